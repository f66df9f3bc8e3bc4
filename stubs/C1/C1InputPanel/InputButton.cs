// Stand-in for C1.Win.C1InputPanel.InputButton: a button of an input panel.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1InputPanel
{
    public class InputButton : InputComponent
    {
        public InputButton() : base(new Button { AutoSize = true, TextImageRelation = TextImageRelation.ImageBeforeText })
        {
        }

        public Image Image
        {
            get => ((Button)Control).Image;
            set => ((Button)Control).Image = value;
        }

        public event EventHandler Click
        {
            add => Control.Click += value;
            remove => Control.Click -= value;
        }

        /// <summary>Whether a click toggles the button, kept as set.</summary>
        public bool CheckOnClick { get; set; }

        public void PerformClick() => ((Button)Control).PerformClick();
    }
}
