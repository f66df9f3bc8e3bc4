/*
 * Keeps a ProgressBar over one panel of a StatusBar: setting the panel index shows or hides the
 * bar, and each resize or owner-drawn panel repaint moves it back onto that panel's current
 * bounds.
 */
namespace Belvebex
{
    using System;
    using System.Windows.Forms;

    /// <summary>
    /// A status bar that shows a progress bar inside one of its panels: setProgressBar is the index
    /// of that panel.
    /// </summary>
    public class ProgressStatus : StatusBar
    {
        public ProgressBar progressBar = new ProgressBar();
        private int _painelProgresso = -1;

        public ProgressStatus()
        {
            progressBar.Hide();
            Controls.Add(progressBar);
        }

        public int setProgressBar
        {
            get { return _painelProgresso; }
            set
            {
                _painelProgresso = value;
                progressBar.Visible = value >= 0;
                PosicionaBarra();
            }
        }

        private void PosicionaBarra()
        {
            if (_painelProgresso < 0 || _painelProgresso >= Panels.Count) return;
            int esquerda = 0;
            // The left edge is the sum of the widths of the panels before the chosen one: with
            // panels 100 and 150 pixels wide and index 2, the bar starts at 250.
            for (int i = 0; i <= _painelProgresso - 1; i++)
            {
                esquerda += Panels[i].Width;
            }
            progressBar.SetBounds(esquerda, 2, Panels[_painelProgresso].Width, Height - 4);
        }

        protected override void OnDrawItem(StatusBarDrawItemEventArgs sbdievent)
        {
            base.OnDrawItem(sbdievent);
            PosicionaBarra();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            PosicionaBarra();
        }
    }
}
