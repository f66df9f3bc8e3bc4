// Stands in for Telerik.WinControls.UI.GroupSummaryEvaluationEventArgs and its handler: the summary
// of a group of rows, whose text the handler may set.
using System;
using System.Collections.Generic;

namespace Telerik.WinControls.UI
{
    public delegate void GroupSummaryEvaluateEventHandler(object sender, GroupSummaryEvaluationEventArgs e);

    public class GroupSummaryEvaluationEventArgs : EventArgs
    {
        public GroupSummaryEvaluationEventArgs(GridViewSummaryItem summaryItem, DataGroup group)
        {
            SummaryItem = summaryItem;
            Group = group;
        }

        public GridViewSummaryItem SummaryItem { get; }

        public DataGroup Group { get; }

        public string FormatString { get; set; }
    }

    /// <summary>The rows of a group and the value they share.</summary>
    public class DataGroup : List<GridViewRowInfo>
    {
        public object Header { get; set; }
    }
}
