// Stand-in for the calendar settings of a C1Schedule control (C1.C1Schedule.CalendarInfo), kept as
// set.
using System;
using System.Collections.Generic;
using System.Globalization;

namespace C1.Win.C1Schedule
{
    public class CalendarInfo
    {
        public CultureInfo CultureInfo { get; set; } = CultureInfo.CurrentCulture;
        public bool AlternatingWeeks { get; set; }
        public string DateFormatString { get; set; }
        public DateTime FirstCalendarDate { get; set; }
        public DateTime LastCalendarDate { get; set; }
        public TimeSpan Interval { get; set; }
        public string Language { get; set; }
        public DateTime FirstDate { get; set; }
        public DateTime LastDate { get; set; }
        public TimeSpan StartDayTime { get; set; }
        public TimeSpan EndDayTime { get; set; }
        public TimeSpan TimeScale { get; set; }
        public DayOfWeek WeekStart { get; set; }
        public List<DayOfWeek> WorkDays { get; } = new List<DayOfWeek>();
    }
}
