// Stand-in for C1.Win.C1InputPanel.InputComponentCollection: the items of an input panel; an item
// added shows its control on the panel.
using System.Collections.ObjectModel;

namespace C1.Win.C1InputPanel
{
    public class InputComponentCollection : Collection<InputComponent>
    {
        private readonly C1InputPanel panel;

        internal InputComponentCollection(C1InputPanel panel)
        {
            this.panel = panel;
        }

        public void AddRange(InputComponent[] items)
        {
            foreach (InputComponent item in items)
            {
                Add(item);
            }
        }

        protected override void InsertItem(int index, InputComponent item)
        {
            base.InsertItem(index, item);
            panel.Controls.Add(item.Control);
            panel.Controls.SetChildIndex(item.Control, index);
        }

        protected override void RemoveItem(int index)
        {
            panel.Controls.Remove(this[index].Control);
            base.RemoveItem(index);
        }
    }
}
