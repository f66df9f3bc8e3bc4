// Stand-in for C1.Win.C1TrueDBGrid.PrintInfo. The print settings are kept as set; PrintPreview
// shows the framework's print preview of the page header and the grid's rows as text lines, not
// ComponentOne's renderer.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public class PrintInfo
    {
        private readonly DataGridView grid;

        internal PrintInfo(DataGridView grid)
        {
            this.grid = grid;
        }

        public Style PageHeaderStyle { get; } = new Style();
        public Style PageFooterStyle { get; } = new Style();
        public string PageHeader { get; set; } = "";
        /// <summary>
        /// PageFooter is kept but never printed here, whereas ComponentOne prints it at the foot of
        /// each page.
        /// </summary>
        public string PageFooter { get; set; } = "";
        public int PageHeaderHeight { get; set; }
        public int PageFooterHeight { get; set; }
        public string ProgressCaption { get; set; } = "";
        public bool ShowProgressForm { get; set; }
        public bool ShowOptionsDialog { get; set; }
        /// <summary>
        /// Kept as set but unread by PrintPreview, which prints the column titles only once, while
        /// ComponentOne repeats them on each page when this is true.
        /// </summary>
        public bool RepeatColumnHeaders { get; set; }
        public bool UseGridColors { get; set; }
        private PageSettings pageSettings = new PageSettings();

        public PageSettings PageSettings
        {
            get => pageSettings;
            set => pageSettings = value ?? new PageSettings();
        }

        /// <summary>The lines the preview prints: the header, the column titles and each row.</summary>
        internal string[] Lines()
        {
            var visible = grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
            var lines = PageHeader.Split('\r').Select(l => l.Trim()).ToList();
            lines.Add(string.Join("\t", visible.Select(c => c.HeaderText)));
            foreach (DataGridViewRow row in grid.Rows)
                if (!row.IsNewRow)
                    lines.Add(string.Join("\t", visible.Select(c => Convert.ToString(row.Cells[c.Index].FormattedValue))));
            return lines.ToArray();
        }

        public void PrintPreview()
        {
            string[] lines = Lines();
            int next = 0;
            var document = new PrintDocument { DefaultPageSettings = PageSettings };
            document.BeginPrint += (s, e) => next = 0;
            document.PrintPage += (s, e) =>
            {
                float y = e.MarginBounds.Top;
                float height = PageHeaderStyle.Font.GetHeight(e.Graphics);
                while (next < lines.Length && y + height < e.MarginBounds.Bottom)
                {
                    e.Graphics.DrawString(lines[next++], PageHeaderStyle.Font, Brushes.Black, e.MarginBounds.Left, y);
                    y += height;
                }
                e.HasMorePages = next < lines.Length;
            };
            using (var preview = new PrintPreviewDialog { Document = document })
                preview.ShowDialog();
        }
    }
}
