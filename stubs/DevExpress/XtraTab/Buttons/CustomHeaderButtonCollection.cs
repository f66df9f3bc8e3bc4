// Stand-in for DevExpress.XtraTab.Buttons.CustomHeaderButtonCollection.
using System.Collections.Generic;

namespace DevExpress.XtraTab.Buttons
{
    public class CustomHeaderButtonCollection : List<CustomHeaderButton>
    {
    }
}
