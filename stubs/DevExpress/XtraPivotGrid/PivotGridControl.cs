// Stand-in for DevExpress.XtraPivotGrid.PivotGridControl: a DataGridView that shows the rows of
// its DataSource/DataMember summed by the visible row-area fields (one line per value) and
// column-area fields (one block of data columns per value, then the totals), with a grand-total
// line; values are ordered by their own order or, for a Custom field, by CustomFieldSort. It lays
// the rows out again whenever the SqlDataSource it shows is filled. CollapseAll leaves the grand
// total alone, ExpandAll shows every line again; ExportToXlsx writes what is shown (ClosedXML).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ClosedXML.Excel;
using DevExpress.DataAccess.Sql;

namespace DevExpress.XtraPivotGrid
{
    /// <summary>
    /// Unlike DevExpress, where PivotGridControl paints its own pivot layout, this stub is a
    /// read-only DataGridView whose rows and columns Rebuild clears and refills.
    /// </summary>
    public class PivotGridControl : DataGridView
    {
        private object dataSource;
        private string dataMember = "";
        private SqlDataSource watched;

        public PivotGridControl()
        {
            ReadOnly = true;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            RowHeadersVisible = false;
        }

        public PivotGridFieldCollection Fields { get; } = new PivotGridFieldCollection();

        public event PivotGridCustomFieldSortEventHandler CustomFieldSort;

        public new object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                Rebuild();
            }
        }

        public new string DataMember
        {
            get => dataMember;
            set
            {
                dataMember = value ?? "";
                Rebuild();
            }
        }

        private void Refilled(object sender, EventArgs e) => Rebuild();

        private PivotGridField[] In(PivotArea area) =>
            Fields.Where(f => f.Visible && f.Area == area).OrderBy(f => f.AreaIndex).ToArray();

        /// <summary>Lays the data out again: a line per row-area value, a data column per column-area value and data field.</summary>
        internal void Rebuild()
        {
            SqlDataSource behind = SqlDataSource.Behind(dataSource);
            if (behind != watched)
            {
                if (watched != null)
                    watched.Filled -= Refilled;
                watched = behind;
                if (watched != null)
                    watched.Filled += Refilled;
            }
            Rows.Clear();
            Columns.Clear();
            IList list = SqlDataSource.Rows(dataSource, dataMember);
            if (list == null)
                return;
            PropertyDescriptorCollection columns = ListBindingHelper.GetListItemProperties(list);
            Func<int, PivotGridField, object> value = (row, field) => columns.Find(field.FieldName, true)?.GetValue(list[row]);
            PivotGridField[] rowFields = In(PivotArea.RowArea), columnFields = In(PivotArea.ColumnArea), dataFields = In(PivotArea.DataArea);
            int[] all = Enumerable.Range(0, list.Count).ToArray();
            List<int[]> lines = Groups(all, rowFields, value, list, columns);
            List<int[]> blocks = Groups(all, columnFields, value, list, columns);

            Columns.Add("", string.Join(" / ", rowFields.Select(f => f.Header)));
            foreach (int[] block in blocks)
                foreach (PivotGridField data in dataFields)
                    Columns.Add("", string.Join(" / ", columnFields.Select(f => f.CellFormat.Format(value(block[0], f)))) + " | " + data.Header);
            foreach (PivotGridField data in dataFields)
                Columns.Add("", "Total | " + data.Header);
            foreach (DataGridViewColumn column in Columns)
                column.SortMode = DataGridViewColumnSortMode.NotSortable;

            foreach (int[] line in lines)
                AddLine(string.Join(" / ", rowFields.Select(f => f.CellFormat.Format(value(line[0], f)))), line, blocks, dataFields, value, columnFields);
            // The grand-total caption is fixed text here, while DevExpress takes it from its
            // localizer.
            AddLine("Total Geral", all, blocks, dataFields, value, columnFields);
        }

        private void AddLine(string title, int[] rows, List<int[]> blocks, PivotGridField[] dataFields, Func<int, PivotGridField, object> value, PivotGridField[] columnFields)
        {
            var cells = new List<object> { title };
            foreach (int[] block in blocks)
            {
                int[] both = rows.Intersect(block).ToArray();
                foreach (PivotGridField data in dataFields)
                    cells.Add(both.Length == 0 ? "" : data.CellFormat.Format(Sum(both, data, value)));
            }
            foreach (PivotGridField data in dataFields)
                cells.Add(data.CellFormat.Format(Sum(rows, data, value)));
            Rows.Add(cells.ToArray());
        }

        /// <summary>
        /// Every data cell here is a plain sum of the non-null values, whereas DevExpress applies
        /// each data field's SummaryType, with Sum only as its default.
        /// </summary>
        private static decimal Sum(int[] rows, PivotGridField data, Func<int, PivotGridField, object> value) =>
            rows.Select(r => value(r, data)).Where(v => v != null && !(v is DBNull)).Sum(v => Convert.ToDecimal(v));

        /// <summary>The data rows parted by the fields' values, in the fields' order.</summary>
        private List<int[]> Groups(int[] rows, PivotGridField[] fields, Func<int, PivotGridField, object> value, IList list, PropertyDescriptorCollection columns)
        {
            var groups = new List<int[]> { rows };
            foreach (PivotGridField field in fields)
            {
                var next = new List<int[]>();
                foreach (int[] group in groups)
                {
                    List<int[]> parts = group.GroupBy(r => value(r, field)).Select(g => g.ToArray()).ToList();
                    parts.Sort((a, b) => Compare(field, a[0], b[0], value, list, columns));
                    next.AddRange(parts);
                }
                groups = next;
            }
            return groups;
        }

        private int Compare(PivotGridField field, int row1, int row2, Func<int, PivotGridField, object> value, IList list, PropertyDescriptorCollection columns)
        {
            if (field.SortMode == PivotSortMode.Custom && CustomFieldSort != null)
            {
                var e = new PivotGridCustomFieldSortEventArgs(field, list, columns, row1, row2);
                CustomFieldSort(this, e);
                if (e.Handled)
                    return e.Result;
            }
            return Comparer.Default.Compare(Plain(value(row1, field)), Plain(value(row2, field)));
        }

        private static object Plain(object value) => value is DBNull ? null : value;

        /// <summary>Leaves only the grand total line.</summary>
        public void CollapseAll()
        {
            // DevExpress collapses field values into their totals, but this stub hides every line
            // except the last one, the grand total.
            CurrentCell = null;
            for (int i = 0; i < Rows.Count - 1; i++)
                Rows[i].Visible = false;
        }

        public void ExpandAll()
        {
            foreach (DataGridViewRow row in Rows)
                row.Visible = true;
        }

        /// <summary>Writes the column titles, then each shown line.</summary>
        public void ExportToXlsx(string filePath)
        {
            using (var book = new XLWorkbook())
            {
                IXLWorksheet sheet = book.Worksheets.Add("Sheet1");
                for (int c = 0; c < Columns.Count; c++)
                    sheet.Cell(1, c + 1).Value = Columns[c].HeaderText;
                sheet.Row(1).Style.Font.Bold = true;
                int r = 2;
                foreach (DataGridViewRow row in Rows)
                {
                    if (!row.Visible)
                        continue;
                    for (int c = 0; c < Columns.Count; c++)
                        sheet.Cell(r, c + 1).Value = Convert.ToString(row.Cells[c].Value);
                    r++;
                }
                book.SaveAs(filePath);
            }
        }
    }
}
