// Stand-in for DevExpress.Utils.SerializableAppearanceObject: the looks of an editor button, kept as set.
namespace DevExpress.Utils
{
    public class SerializableAppearanceObject : AppearanceObject
    {
    }
}
