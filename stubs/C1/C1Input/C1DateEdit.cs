// Stand-in for C1.Win.C1Input.C1DateEdit: a text box that holds a date as text; its drop-down
// calendar and look keep what is set.
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1DateEdit : C1TextBox
    {
        public CalendarSettings Calendar { get; } = new CalendarSettings();

        public FormatTypeEnum FormatType { get; set; }

        public bool MouseClickPassThrough { get; set; }

        public Cursor ButtonCursor { get; set; }

        /// <summary>The look of the drop-down calendar, kept as set.</summary>
        public class CalendarSettings
        {
            public int DayNameLength { get; set; }
            public Font DayNamesFont { get; set; }
            public Font Font { get; set; }
            public Font TitleFont { get; set; }
        }
    }
}
