// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup: a radio group's items
// and columns; its editor lays them out when the form's initialisation ends.
using System;
using System.Collections.Generic;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemRadioGroup : RepositoryItem
    {
        public List<RadioGroupItem> Items { get; } = new List<RadioGroupItem>();
        public int Columns { get; set; }

        internal event EventHandler ItemsChanged;

        public override void EndInit() => ItemsChanged?.Invoke(this, EventArgs.Empty);
    }
}
