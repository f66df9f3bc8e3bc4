// Stand-in for DevExpress.XtraReports.Parameters.Parameter: a named, typed value of a report or
// query; until the code gives it a value it holds ValueInfo, the designer's default as text, in
// its Type.
using System;
using System.Globalization;
using DevExpress.Data;

namespace DevExpress.XtraReports.Parameters
{
    public class Parameter : System.ComponentModel.Component, IParameter
    {
        private object value;
        private bool valueSet;

        public string Name { get; set; }
        public string Description { get; set; }
        public Type Type { get; set; } = typeof(string);
        public string ValueInfo { get; set; }

        public object Value
        {
            get
            {
                if (valueSet || ValueInfo == null)
                    return value;
                return Type == typeof(string) ? ValueInfo : Convert.ChangeType(ValueInfo, Type, CultureInfo.InvariantCulture);
            }
            set
            {
                this.value = value;
                valueSet = true;
            }
        }
    }
}
