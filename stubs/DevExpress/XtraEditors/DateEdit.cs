// Stand-in for DevExpress.XtraEditors.DateEdit: a text editor holding a date (EditValue a
// DateTime, or null while empty), shown and typed in the current culture's short date form.
using System;
using System.Globalization;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class DateEdit : TextEdit
    {
        public DateEdit() : base(new RepositoryItemDateEdit()) { }

        public new RepositoryItemDateEdit Properties => (RepositoryItemDateEdit)base.Properties;

        /// <summary>The date, or DateTime.MinValue while the editor is empty.</summary>
        public DateTime DateTime
        {
            get => EditValue is DateTime date ? date : DateTime.MinValue;
            set => EditValue = value;
        }

        protected override string ToText(object value) =>
            value is DateTime date ? date.ToString("d", CultureInfo.CurrentCulture) : "";

        protected override object FromText(string text) =>
            DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, out DateTime date) ? (object)date : null;
    }
}
