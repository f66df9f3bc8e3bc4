// Stand-in for DevExpress.XtraEditors.Repository.RepositoryItem: the settings of an editor
// (its Properties), with its appearance and buttons.
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItem : ISupportInitialize
    {
        public string Name { get; set; }
        public bool AutoHeight { get; set; } = true;
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
        public bool ReadOnly { get; set; }

        public virtual void BeginInit() { }
        public virtual void EndInit() { }
    }
}
