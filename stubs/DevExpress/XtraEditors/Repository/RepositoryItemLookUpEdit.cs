// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit: where a look-up editor
// takes its items (DataSource, DisplayMember, ValueMember) and how its list drops down.
using System;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemLookUpEdit : RepositoryItemTextEdit
    {
        private object dataSource;

        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
        public string DisplayMember { get; set; } = "";
        public string ValueMember { get; set; } = "";
        public int DropDownRows { get; set; } = 7;
        public bool ImmediatePopup { get; set; }
        public string NullText { get; set; } = "";
        public bool NullValuePromptShowForEmptyValue { get; set; }
        public bool PopupSizeable { get; set; } = true;
        public int PopupWidth { get; set; }
        public System.Drawing.Size PopupFormMinSize { get; set; }
        public TextEditStyles TextEditStyle { get; set; }

        public object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                DataSourceChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal event EventHandler DataSourceChanged;

        /// <summary>Raised when the editor of a grid cell takes another value (the editor is the sender).</summary>
        public event EventHandler EditValueChanged;

        internal void RaiseEditValueChanged(object editor) => EditValueChanged?.Invoke(editor, EventArgs.Empty);

        /// <summary>The form's initialisation is over: the data source is now fully set.</summary>
        public override void EndInit() => DataSourceChanged?.Invoke(this, EventArgs.Empty);
    }
}
