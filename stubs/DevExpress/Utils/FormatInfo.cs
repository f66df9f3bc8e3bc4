// Stand-in for DevExpress.Utils.FormatInfo: the display format of a column or summary.
using System;

namespace DevExpress.Utils
{
    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";

        /// <summary>The value as text in this format; a format without braces is a .NET format string.</summary>
        public string Format(object value)
        {
            if (value == null || value == DBNull.Value)
                return "";
            if (FormatType == FormatType.None || string.IsNullOrEmpty(FormatString))
                return Convert.ToString(value);
            string format = FormatString.Contains("{") ? FormatString : "{0:" + FormatString + "}";
            return string.Format(format, value);
        }
    }
}
