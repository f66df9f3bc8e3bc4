// Stand-in for DevExpress.XtraEditors.ComboBoxEdit: a drop-down list of Properties.Items whose
// EditValue is the chosen item; a value given before the items is chosen once they come.
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class ComboBoxEdit : ComboBox
    {
        private object editValue;

        public ComboBoxEdit()
        {
            DropDownStyle = ComboBoxStyle.DropDownList;
            Properties.Items.Changed += (s, e) =>
            {
                Items.Clear();
                foreach (object item in Properties.Items)
                    Items.Add(item);
                SelectedIndex = Items.IndexOf(editValue);
            };
        }

        public RepositoryItemComboBox Properties { get; } = new RepositoryItemComboBox();

        public object EditValue
        {
            get => editValue;
            set
            {
                editValue = value;
                SelectedIndex = Items.IndexOf(value);
            }
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            if (SelectedIndex >= 0)
                editValue = SelectedItem;
            base.OnSelectedIndexChanged(e);
        }
    }
}
