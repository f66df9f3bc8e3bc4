// Stand-in for DevExpress.XtraEditors.TextEdit: a TextBox whose EditValue is null until a value
// is given or typed, then the text.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class TextEdit : TextBox
    {
        private object editValue;
        private bool showing;

        public TextEdit() : this(new RepositoryItemTextEdit()) { }

        internal TextEdit(RepositoryItemTextEdit properties)
        {
            Properties = properties;
        }

        public RepositoryItemTextEdit Properties { get; }

        public virtual object EditValue
        {
            get => editValue;
            set
            {
                editValue = value;
                showing = true;
                Text = ToText(value);
                showing = false;
            }
        }

        /// <summary>The text the editor shows for a value.</summary>
        protected virtual string ToText(object value) => Convert.ToString(value);

        /// <summary>The value of text the user typed.</summary>
        protected virtual object FromText(string text) => text;

        protected override void OnTextChanged(EventArgs e)
        {
            if (!showing)
                editValue = FromText(Text);
            base.OnTextChanged(e);
        }
    }
}
