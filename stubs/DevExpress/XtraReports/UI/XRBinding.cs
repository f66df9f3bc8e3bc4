// Stand-in for DevExpress.XtraReports.UI.XRBinding: binds a control's property to a field of the
// report's data member ("Query.FIELD"), shown through its format string.
using System;
using System.Data;
using System.Globalization;

namespace DevExpress.XtraReports.UI
{
    public class XRBinding
    {
        public XRBinding(string propertyName, object dataSource, string dataMember) : this(propertyName, dataSource, dataMember, "")
        {
        }

        public XRBinding(string propertyName, object dataSource, string dataMember, string formatString)
        {
            PropertyName = propertyName;
            DataSource = dataSource;
            DataMember = dataMember;
            FormatString = formatString;
        }

        public string PropertyName { get; }
        public object DataSource { get; }
        public string DataMember { get; }
        public string FormatString { get; }

        /// <summary>The field's value in the row, formatted; empty where the row lacks it.</summary>
        internal string Value(object row)
        {
            string field = DataMember.Substring(DataMember.LastIndexOf('.') + 1);
            if (!(row is DataRowView view) || !view.Row.Table.Columns.Contains(field) || view[field] == DBNull.Value)
                return "";
            return string.Format(CultureInfo.GetCultureInfo("pt-BR"), string.IsNullOrEmpty(FormatString) ? "{0}" : FormatString, view[field]);
        }
    }
}
