// Stand-in for DevExpress.XtraGrid.Views.Grid.GridView: the columns, sorting, grouping,
// summaries and looks of a grid's rows. Its GridControl lays out and shows them; the view
// collapses and expands the groups, answers hit tests and exports what it shows to XLSX
// (through ClosedXML).
using System;
using System.Drawing;
using System.Linq;
using ClosedXML.Excel;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid.Views.Grid
{
    public partial class GridView : ColumnView
    {
        public GridColumnCollection Columns { get; } = new GridColumnCollection();
        public GridColumnSortInfoCollection SortInfo { get; } = new GridColumnSortInfoCollection();
        public GridSummaryItemCollection GroupSummary { get; } = new GridSummaryItemCollection();
        public int GroupCount { get; set; }
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridViewAppearances AppearancePrint { get; } = new GridViewAppearances();
        public Rectangle CustomizationFormBounds { get; set; }
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();

        public event RowCellStyleEventHandler RowCellStyle;
        public event FooterCellCustomDrawEventHandler CustomDrawFooterCell;

        internal void RaiseRowCellStyle(RowCellStyleEventArgs e) => RowCellStyle?.Invoke(this, e);

        internal void RaiseCustomDrawFooterCell(FooterCellCustomDrawEventArgs e) => CustomDrawFooterCell?.Invoke(this, e);

        /// <summary>The grid that shows this view, or null while it is not the main view.</summary>
        private GridControl Shown => GridControl != null && GridControl.MainView == this ? GridControl : null;

        /// <summary>The handle of the row the cursor is on, or InvalidRowHandle.</summary>
        public int FocusedRowHandle
        {
            get => Shown == null ? detailFocus : Shown.CurrentRow?.Tag is GridRow row ? row.Handle : GridControl.InvalidRowHandle;
            set
            {
                if (Shown == null)
                    FocusDetailRow(value);
                else
                    Shown.FocusRow(value);
            }
        }

        /// <summary>The handle of the data source's record at that index (its index), or InvalidRowHandle.</summary>
        public int GetRowHandle(int dataSourceIndex) =>
            Shown != null && Shown.LaidRows.Any(r => r.Kind == GridRowKind.Data && r.Handle == dataSourceIndex) ? dataSourceIndex : GridControl.InvalidRowHandle;

        /// <summary>The value of a field in the focused data row, or null.</summary>
        public object GetFocusedRowCellValue(string fieldName) =>
            Shown == null ? GetRowCellValue(detailFocus, fieldName) :
            Shown.CurrentRow?.Tag is GridRow row && row.Kind == GridRowKind.Data ? Shown.FieldValue(row, fieldName) : null;

        public void CollapseAllGroups() => Shown?.ShowLevels(1);

        public void ExpandAllGroups() => Shown?.ShowLevels(int.MaxValue);

        public void BestFitColumns() => Shown?.AutoResizeColumns();

        public override void RefreshRow(int rowHandle) => Shown?.RefreshRow(rowHandle);

        public GridHitInfo CalcHitInfo(Point point)
        {
            GridControl grid = Shown;
            return grid == null ? new GridHitInfo(false, GridControl.InvalidRowHandle, null) : grid.CalcHitInfo(point);
        }

        /// <summary>Writes the shown columns' titles, then every row: a group row's text, a data
        /// row's values (numbers and dates as such, texts as text) and the footer summaries.</summary>
        public void ExportToXlsx(string filePath)
        {
            GridControl grid = Shown ?? throw new InvalidOperationException("A view que não está numa grade não pode ser exportada.");
            using (var book = new XLWorkbook())
            {
                IXLWorksheet sheet = book.Worksheets.Add("Sheet1");
                GridColumn[] columns = grid.ShownColumns;
                for (int c = 0; c < columns.Length; c++)
                    sheet.Cell(1, c + 1).SetValue(columns[c].Header);
                sheet.Row(1).Style.Font.Bold = true;
                int r = 2;
                foreach (GridRow row in grid.LaidRows)
                {
                    if (row.Kind == GridRowKind.Group)
                    {
                        sheet.Cell(r, 1).Value = row.Text;
                        sheet.Row(r).Style.Font.Bold = true;
                    }
                    for (int c = 0; c < columns.Length; c++)
                    {
                        object value = row.Kind == GridRowKind.Data ? grid.Value(row, columns[c]) : (object)row.Cell(columns[c]);
                        if (value is string text)
                        {
                            if (!(row.Kind == GridRowKind.Group && c == 0 && text.Length == 0))
                                sheet.Cell(r, c + 1).SetValue(text);
                        }
                        else if (value != null && !(value is DBNull))
                            sheet.Cell(r, c + 1).Value = value;
                    }
                    r++;
                }
                book.SaveAs(filePath);
            }
        }
    }
}
