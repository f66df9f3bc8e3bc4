// Stand-in for DevExpress.XtraSplashScreen.SplashScreenManager: the default wait form is a small
// window with the caption and description, shown until CloseDefaultWaitForm.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    public static class SplashScreenManager
    {
        private static Form waitForm;

        public static void ShowDefaultWaitForm(string caption, string description)
        {
            CloseDefaultWaitForm();
            waitForm = new Form
            {
                Text = caption,
                FormBorderStyle = FormBorderStyle.FixedToolWindow,
                StartPosition = FormStartPosition.CenterScreen,
                ShowInTaskbar = false,
                TopMost = true,
                ClientSize = new Size(240, 60)
            };
            waitForm.Controls.Add(new Label { Text = description, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
            waitForm.Show();
            waitForm.Refresh();
        }

        public static void CloseDefaultWaitForm()
        {
            waitForm?.Close();
            waitForm = null;
        }
    }
}
