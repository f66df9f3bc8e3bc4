// Stand-in for DevExpress.XtraEditors.RadioGroup: a radio button for each of Properties.Items
// (laid out in Properties.Columns columns once the form's initialisation ends); EditValue is the
// chosen item's value.
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class RadioGroup : Panel
    {
        private object editValue;

        public RadioGroup()
        {
            // Buttons are laid out only when Properties.EndInit runs, in fixed 110 by 22 pixel
            // cells, whereas DevExpress's RadioGroup updates as Items change and spreads the items
            // over its own size.
            Properties.ItemsChanged += (s, e) => Lay();
        }

        public RepositoryItemRadioGroup Properties { get; } = new RepositoryItemRadioGroup();

        public object EditValue
        {
            get => editValue;
            set
            {
                editValue = value;
                foreach (RadioButton button in Controls.OfType<RadioButton>())
                    button.Checked = Equals(button.Tag, value);
            }
        }

        /// <summary>The index of the chosen item, or -1.</summary>
        public int SelectedIndex
        {
            get => Properties.Items.FindIndex(i => Equals(i.Value, EditValue));
            set => EditValue = value >= 0 ? Properties.Items[value].Value : null;
        }

        private void Lay()
        {
            Controls.Clear();
            int columns = Properties.Columns > 0 ? Properties.Columns : Properties.Items.Count, width = 110;
            for (int i = 0; i < Properties.Items.Count; i++)
            {
                var button = new RadioButton
                {
                    Text = Properties.Items[i].Description,
                    Tag = Properties.Items[i].Value,
                    Checked = Equals(Properties.Items[i].Value, editValue),
                    Left = i % columns * width,
                    Top = i / columns * 22,
                    Width = width
                };
                button.CheckedChanged += (s, e) =>
                {
                    if (button.Checked)
                        editValue = button.Tag;
                };
                Controls.Add(button);
            }
        }
    }
}
