// Stand-in for DevExpress.XtraPrinting.PrintableComponentLink: lays a grid (its Component) out
// in pages of the given paper, orientation and margins, each with the header texts (left,
// centre, right; "[Page # of Pages #]" and "[Date Printed]" filled in), the column titles, the
// rows the grid shows as lines of text, and the footer texts. ShowRibbonPreview shows those
// pages as text in a window of its own (named "PrintPreview"), not DevExpress's renderer; it
// needs no printer.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraPrinting
{
    public class PrintableComponentLink
    {
        public PrintableComponentLink(PrintingSystem printingSystem)
        {
            PrintingSystem = printingSystem;
        }

        public PrintingSystem PrintingSystem { get; }
        public object Component { get; set; }
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        public bool Landscape { get; set; }
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public object PageHeaderFooter { get; set; } = new PageHeaderFooter();

        /// <summary>The shown rows of the grid, cells parted by tabs.</summary>
        private List<string> Rows(out string titles)
        {
            var lines = new List<string>();
            titles = "";
            if (Component is DataGridView grid)
            {
                var columns = grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
                titles = string.Join("\t", columns.Select(c => c.HeaderText));
                foreach (DataGridViewRow row in grid.Rows)
                    if (row.Visible)
                        lines.Add(string.Join("\t", columns.Select(c => Convert.ToString(row.Cells[c.Index].Value))));
            }
            return lines;
        }

        private static string Band(PageHeaderArea area, int page, int pages) =>
            string.Join("    ", area.Content.Cast<string>().Where(t => !string.IsNullOrEmpty(t)).Select(t =>
                t.Replace("[Page # of Pages #]", page + " / " + pages).Replace("[Date Printed]", DateTime.Today.ToShortDateString())));

        /// <summary>The pages as text: rows per page from the paper's printable height, at the header font's line height.</summary>
        internal List<string> Pages()
        {
            var headerFooter = (PageHeaderFooter)PageHeaderFooter;
            List<string> rows = Rows(out string titles);
            Size paper = PaperKind == PaperKind.A4 ? new Size(827, 1169) : new Size(850, 1100);
            int height = (Landscape ? paper.Width : paper.Height) - Margins.Top - Margins.Bottom;
            int perPage = Math.Max(1, (int)(height / (headerFooter.Header.Font.SizeInPoints * 100 / 72 * 1.2)) - 4);
            int pages = Math.Max(1, (rows.Count + perPage - 1) / perPage);
            var text = new List<string>();
            for (int page = 1; page <= pages; page++)
            {
                var lines = new List<string> { Band(headerFooter.Header, page, pages), titles };
                lines.AddRange(rows.Skip((page - 1) * perPage).Take(perPage));
                lines.Add(Band(headerFooter.Footer, page, pages));
                text.Add(string.Join(Environment.NewLine, lines));
            }
            return text;
        }

        public void ShowRibbonPreview(UserLookAndFeel lookAndFeel)
        {
            using (var preview = new Form { Name = "PrintPreview", Text = "Visualizar impressão", ClientSize = new Size(900, 600), StartPosition = FormStartPosition.CenterScreen })
            {
                preview.Controls.Add(new TextBox
                {
                    Multiline = true,
                    ReadOnly = true,
                    ScrollBars = ScrollBars.Both,
                    WordWrap = false,
                    Dock = DockStyle.Fill,
                    Font = new Font(FontFamily.GenericMonospace, 9F),
                    Text = string.Join(Environment.NewLine + new string('-', 80) + Environment.NewLine, Pages())
                });
                preview.ShowDialog();
            }
        }
    }
}
