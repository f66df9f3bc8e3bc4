// Stand-in for DevExpress.XtraGrid.GridSummaryItem: a summary (sum, count, ...) of one field over
// a set of rows, shown through DisplayFormat ("{0:c2}", ...).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using DevExpress.Data;

namespace DevExpress.XtraGrid
{
    public class GridSummaryItem
    {
        public GridSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat)
        {
            SummaryType = summaryType;
            FieldName = fieldName;
            DisplayFormat = displayFormat;
        }

        public SummaryItemType SummaryType { get; }
        public string FieldName { get; }
        public string DisplayFormat { get; }

        /// <summary>The summary of the values as DisplayFormat shows it; null for a kind the grid doesn't compute.</summary>
        internal string Text(IEnumerable<object> values)
        {
            List<object> present = values.Where(v => v != null && !(v is DBNull)).ToList();
            object result;
            switch (SummaryType)
            {
                case SummaryItemType.Count: result = present.Count; break;
                case SummaryItemType.Sum: result = present.Sum(v => Convert.ToDecimal(v)); break;
                case SummaryItemType.Average: result = present.Count == 0 ? 0m : present.Average(v => Convert.ToDecimal(v)); break;
                case SummaryItemType.Min: result = present.Min(); break;
                case SummaryItemType.Max: result = present.Max(); break;
                default: return null;
            }
            string format = string.IsNullOrEmpty(DisplayFormat) ? "{0}" : DisplayFormat;
            return string.Format(CultureInfo.CurrentCulture, format, result);
        }
    }
}
