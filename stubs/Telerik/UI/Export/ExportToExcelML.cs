// Stands in for Telerik.WinControls.UI.Export.ExportToExcelML: writes a grid's visible columns,
// header row first, into an Excel XML spreadsheet (SpreadsheetML 2003) that Excel opens. Each cell
// goes through ExcelCellFormatting, and a style the handler gives it is written as the cell's style.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Xml;
using Telerik.WinControls.UI.Export.ExcelML;

namespace Telerik.WinControls.UI.Export
{
    public class ExportToExcelML
    {
        private const string Ss = "urn:schemas-microsoft-com:office:spreadsheet";
        private readonly RadGridView grid;

        public ExportToExcelML(RadGridView grid)
        {
            this.grid = grid;
        }

        public event ExcelCellFormattingEventHandler ExcelCellFormatting;

        /// <summary>
        /// RunExport never reads ExportVisualSettings in this stub, whereas in Telerik, true
        /// carries the grid's visual settings into the file.
        /// </summary>
        public bool ExportVisualSettings { get; set; }

        public string SheetName { get; set; } = "Sheet1";

        public void RunExport(string fileName)
        {
            List<GridViewDataColumn> columns = grid.Columns.Where(c => c.IsVisible).ToList();
            var styles = new List<ExcelStyleElement>();
            var rows = new List<string[]>();
            var types = new List<string[]>();
            var styleIds = new List<string[]>();

            void AddRow(Type rowType, Func<GridViewDataColumn, object> value)
            {
                var texts = new string[columns.Count];
                var kinds = new string[columns.Count];
                var ids = new string[columns.Count];
                for (int c = 0; c < columns.Count; c++)
                {
                    object v = value(columns[c]);
                    // Telerik formats each column by its ExcelExportType; this stub never reads
                    // that property, and each value's own type alone picks the cell's Data type.
                    kinds[c] = v is DateTime ? "DateTime" : IsNumber(v) ? "Number" : "String";
                    texts[c] = v is DateTime d ? d.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
                        : kinds[c] == "Number" ? Convert.ToString(v, CultureInfo.InvariantCulture) : Convert.ToString(v, CultureInfo.CurrentCulture);
                    var args = new ExcelCellFormattingEventArgs(rowType, rows.Count, c);
                    ExcelCellFormatting?.Invoke(this, args);
                    if (!args.ExcelStyleElement.IsEmpty)
                    {
                        styles.Add(args.ExcelStyleElement);
                        ids[c] = "s" + styles.Count;
                    }
                }
                rows.Add(texts);
                types.Add(kinds);
                styleIds.Add(ids);
            }

            AddRow(typeof(GridViewTableHeaderRowInfo), c => c.HeaderText);
            foreach (GridViewRowInfo row in grid.Rows)
                AddRow(typeof(GridViewRowInfo), c => row.Cells[c.Index].Value);

            var settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            using (XmlWriter xml = XmlWriter.Create(fileName, settings))
            {
                xml.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                xml.WriteStartElement("Workbook", Ss);
                xml.WriteAttributeString("xmlns", "ss", null, Ss);
                xml.WriteStartElement("Styles", Ss);
                for (int i = 0; i < styles.Count; i++)
                    WriteStyle(xml, "s" + (i + 1), styles[i]);
                xml.WriteEndElement();
                xml.WriteStartElement("Worksheet", Ss);
                xml.WriteAttributeString("Name", Ss, SheetName);
                xml.WriteStartElement("Table", Ss);
                for (int r = 0; r < rows.Count; r++)
                {
                    xml.WriteStartElement("Row", Ss);
                    for (int c = 0; c < columns.Count; c++)
                    {
                        xml.WriteStartElement("Cell", Ss);
                        if (styleIds[r][c] != null)
                            xml.WriteAttributeString("StyleID", Ss, styleIds[r][c]);
                        xml.WriteStartElement("Data", Ss);
                        xml.WriteAttributeString("Type", Ss, types[r][c]);
                        xml.WriteString(rows[r][c] ?? "");
                        xml.WriteEndElement();
                        xml.WriteEndElement();
                    }
                    xml.WriteEndElement();
                }
                xml.WriteEndElement();
                xml.WriteEndElement();
                xml.WriteEndElement();
            }
        }

        private static bool IsNumber(object v) =>
            v is decimal || v is double || v is float || v is int || v is long || v is short;

        private static void WriteStyle(XmlWriter xml, string id, ExcelStyleElement style)
        {
            xml.WriteStartElement("Style", Ss);
            xml.WriteAttributeString("ID", Ss, id);
            if (style.AlignmentElement.WrapText)
            {
                xml.WriteStartElement("Alignment", Ss);
                xml.WriteAttributeString("WrapText", Ss, "1");
                xml.WriteEndElement();
            }
            if (style.Borders.Count > 0)
            {
                xml.WriteStartElement("Borders", Ss);
                foreach (BorderStyles border in style.Borders)
                {
                    xml.WriteStartElement("Border", Ss);
                    xml.WriteAttributeString("Position", Ss, border.PositionType.ToString());
                    xml.WriteAttributeString("LineStyle", Ss, border.LineStyle.ToString());
                    xml.WriteAttributeString("Weight", Ss, border.Weight.ToString(CultureInfo.InvariantCulture));
                    xml.WriteAttributeString("Color", Ss, ColorTranslator.ToHtml(border.Color));
                    xml.WriteEndElement();
                }
                xml.WriteEndElement();
            }
            if (!style.InteriorStyle.Color.IsEmpty)
            {
                xml.WriteStartElement("Interior", Ss);
                xml.WriteAttributeString("Color", Ss, ColorTranslator.ToHtml(style.InteriorStyle.Color));
                xml.WriteAttributeString("Pattern", Ss, "Solid");
                xml.WriteEndElement();
            }
            xml.WriteEndElement();
        }
    }
}
