// Stand-in for DevExpress.XtraReports.UI.XtraReport: a report's bands, parameters and data
// source as its designer sets them. Its document is built as plain text (DevExpress's layout
// engine and renderer are not rebuilt): the report's SqlDataSource is filled, a query parameter
// whose ValueInfo is "[Parameters.NAME]" taking that report parameter's value; the report header
// prints with the first row of the data member, the detail band once per row, the report footer
// with the last row. Report scripts are kept by name and not run.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraReports.Parameters;

namespace DevExpress.XtraReports.UI
{
    public class XtraReport : Component, ISupportInitialize
    {
        public string Name { get; set; }
        public List<Band> Bands { get; } = new List<Band>();
        public List<IComponent> ComponentStorage { get; } = new List<IComponent>();
        public List<Parameter> Parameters { get; } = new List<Parameter>();
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public float Dpi { get; set; } = 100F;
        public int PageHeight { get; set; }
        public int PageWidth { get; set; }
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public ReportUnit ReportUnit { get; set; }
        public bool RollPaper { get; set; }
        public float SnapGridSize { get; set; }
        public Color BorderColor { get; set; }
        public Font Font { get; set; }
        public string Version { get; set; }
        public string ScriptsSource { get; set; }
        public string ScriptReferencesString { get; set; }
        public XtraReportScripts Scripts { get; } = new XtraReportScripts();
        public ReportPrintOptions ReportPrintOptions { get; } = new ReportPrintOptions();

        public void BeginInit() { }

        public void EndInit() { }

        /// <summary>Every control of the report's bands, nested ones included, of that type.</summary>
        public IEnumerable<T> AllControls<T>() where T : XRControl
        {
            var pending = new Stack<XRControl>(Bands);
            while (pending.Count > 0)
            {
                XRControl control = pending.Pop();
                if (control is T found)
                    yield return found;
                foreach (XRControl child in control.Controls)
                    pending.Push(child);
            }
        }

        /// <summary>The report's pages as text, one line per printed row.</summary>
        internal List<string> Document()
        {
            if (DataSource is SqlDataSource sql)
            {
                foreach (SqlQuery query in sql.Queries)
                    foreach (QueryParameter parameter in query.Parameters)
                        if (parameter.ValueInfo != null && parameter.ValueInfo.StartsWith("[Parameters."))
                            parameter.Value = Parameters.First(p => "[Parameters." + p.Name + "]" == parameter.ValueInfo).Value;
                sql.Fill();
            }
            List<object> rows = (SqlDataSource.Rows(DataSource, DataMember)?.Cast<object>() ?? new object[0]).ToList();
            var lines = new List<string>();
            foreach (Band band in Bands.OfType<ReportHeaderBand>())
                lines.AddRange(band.Print(this, rows.FirstOrDefault()));
            foreach (Band band in Bands.OfType<DetailBand>())
                foreach (object row in rows.Count > 0 ? rows : Enumerable.Repeat<object>(null, ReportPrintOptions.DetailCountOnEmptyDataSource))
                    lines.AddRange(band.Print(this, row));
            foreach (Band band in Bands.OfType<ReportFooterBand>())
                lines.AddRange(band.Print(this, rows.LastOrDefault()));
            return lines;
        }

        /// <summary>Builds the document and writes it to the file as text.</summary>
        public void ExportToText(string path) => File.WriteAllLines(path, Document());
    }
}
