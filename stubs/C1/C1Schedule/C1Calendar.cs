// Stand-in for C1.Win.C1Schedule.C1Calendar: a month calendar; its calendar settings and look
// keep what is set.
using System.Windows.Forms;

namespace C1.Win.C1Schedule
{
    public class C1Calendar : MonthCalendar
    {
        public CalendarInfo CalendarInfo { get; } = new CalendarInfo();

        public UI.VisualStyle VisualStyle { get; set; }

        public BorderStyle BorderStyle { get; set; }
    }
}
