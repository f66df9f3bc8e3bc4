// Stand-in for DevExpress.XtraGrid.Views.Grid.GridView (continued): the rows' values by handle
// (a handle is the record's index in the view's list; the new item row's is the record it adds),
// their editing and deleting, and
// master-detail: a master row opens its level's view (the level's LevelTemplate, one master row
// open a view) on the child rows its data relation gives, and the grid that shows the view lays
// the detail out under that row.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid
{
    public partial class GridView
    {
        private int detailFocus = GridControl.InvalidRowHandle;
        private int expandedRow = GridControl.InvalidRowHandle;
        private IList detailRecords;
        private GridLevelNode level;

        public GridOptionsDetail OptionsDetail { get; } = new GridOptionsDetail();
        public string NewItemRowText { get; set; } = "";

        public event CellValueChangedEventHandler CellValueChanged;

        /// <summary>The grid that lays this view's rows out: its GridControl, or the grid a detail opened in.</summary>
        internal GridControl Host { get; set; }

        /// <summary>The handle of the master row whose detail is open, or InvalidRowHandle.</summary>
        internal int ExpandedRow => expandedRow;

        internal void Collapse() => expandedRow = GridControl.InvalidRowHandle;

        /// <summary>The records shown: the grid's list for its main view, a master row's child rows for a detail view.</summary>
        internal IList Records => Shown != null ? Shown.Records : IsDetailView ? detailRecords : null;

        /// <summary>The detail levels under this view's rows.</summary>
        internal List<GridLevelNode> Levels => Shown != null ? Shown.LevelTree.Nodes : level?.Nodes ?? new List<GridLevelNode>();

        public int DataRowCount => Records?.Count ?? 0;

        /// <summary>The record of a row; the new item row's is the record it adds (made when asked).</summary>
        private object Record(int rowHandle, bool make = false)
        {
            if (rowHandle == GridControl.NewItemRowHandle)
                return Host != null && Host.MainView == this ? Host.AddingRecord(make) : null;
            IList records = Records;
            return records != null && rowHandle >= 0 && rowHandle < records.Count ? records[rowHandle] : null;
        }

        private PropertyDescriptor Field(string fieldName) => ListBindingHelper.GetListItemProperties(Records).Find(fieldName, true);

        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            object record = Record(rowHandle);
            return record == null ? null : Field(fieldName)?.GetValue(record);
        }

        public object GetRowCellValue(int rowHandle, GridColumn column) => GetRowCellValue(rowHandle, column.FieldName);

        /// <summary>Writes a field of a row and raises CellValueChanged.</summary>
        public void SetRowCellValue(int rowHandle, string fieldName, object value)
        {
            object record = Record(rowHandle, true);
            PropertyDescriptor field = record == null ? null : Field(fieldName);
            if (field == null)
                return;
            field.SetValue(record, value ?? DBNull.Value);
            (record as DataRowView)?.EndEdit();
            if (Host != null && !Host.IsDisposed)
                Host.RefreshRow(rowHandle);
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(rowHandle, Columns[fieldName] ?? new GridColumn { FieldName = fieldName }, value));
        }

        public void SetFocusedRowCellValue(string fieldName, object value) => SetRowCellValue(FocusedRowHandle, fieldName, value);

        public void DeleteRow(int rowHandle)
        {
            if (Record(rowHandle) is DataRowView row)
            {
                row.Delete();
                Shown?.Rebuild();
            }
        }

        public bool Focus() => Shown?.Focus() ?? false;

        public void SetMasterRowExpanded(int rowHandle, bool expanded) => SetMasterRowExpanded(rowHandle, 0, expanded);

        public void SetMasterRowExpanded(int rowHandle, int relationIndex, bool expanded)
        {
            GridLevelNode node = Levels.ElementAtOrDefault(relationIndex);
            expandedRow = expanded && Record(rowHandle) is DataRowView ? rowHandle : GridControl.InvalidRowHandle;
            if (expandedRow != GridControl.InvalidRowHandle && node?.LevelTemplate is GridView detail)
            {
                detail.level = node;
                detail.ParentView = this;
                detail.SourceRowHandle = rowHandle;
                detail.detailRecords = ((DataRowView)Record(rowHandle)).CreateChildView(node.RelationName);
                detail.detailFocus = detail.detailRecords.Count > 0 ? 0 : GridControl.InvalidRowHandle;
            }
            if (Host != null && !Host.IsDisposed)
                Host.LayDetail();
        }

        /// <summary>The view open under that master row, or null while the row is not expanded.</summary>
        public BaseView GetDetailView(int rowHandle, int relationIndex)
        {
            BaseView detail = Levels.ElementAtOrDefault(relationIndex)?.LevelTemplate;
            return rowHandle != GridControl.InvalidRowHandle && rowHandle == expandedRow && detail?.ParentView == this && detail.SourceRowHandle == rowHandle ? detail : null;
        }

        /// <summary>Focuses a row of a detail view, which takes the grid's focus.</summary>
        private void FocusDetailRow(int rowHandle)
        {
            detailFocus = rowHandle;
            BaseView root = this;
            while (root.ParentView != null)
                root = root.ParentView;
            root.GridControl?.RaiseFocusedViewChanged(new ViewFocusEventArgs(root, this));
        }
    }
}
