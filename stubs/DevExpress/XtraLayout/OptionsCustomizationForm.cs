// Stand-in for DevExpress.XtraLayout's customization form options: the stand-in has no
// customization form, so the designer's saved position is only kept.
namespace DevExpress.XtraLayout
{
    public class OptionsCustomizationForm
    {
        public System.Drawing.Rectangle DesignTimeCustomizationFormPositionAndSize { get; set; }
    }
}
