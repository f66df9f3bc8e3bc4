// Part of the Telerik stand-in: the element collections of a command bar (rows, strips, items),
// telling their owner of each element added.
using System;
using System.Collections.ObjectModel;

namespace Telerik.WinControls.UI
{
    public class ElementCollection<T> : Collection<T>
    {
        private readonly Action<T> added;

        internal ElementCollection(Action<T> added)
        {
            this.added = added;
        }

        public void AddRange(T[] elements)
        {
            foreach (T element in elements)
                Add(element);
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            added(item);
        }
    }
}
