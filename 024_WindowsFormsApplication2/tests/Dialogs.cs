using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Belvebex.Tests
{
    /// <summary>
    /// Runs a form of a program in this process as the program's start does and answers each
    /// message box it shows with its default button, keeping the messages in the order shown.
    /// </summary>
    public static class Dialogs
    {
        /// <param name="loaded">run once the form has loaded, at the first tick of the message loop.</param>
        public static List<string> Run(Form form, System.Action loaded = null)
        {
            var messages = new List<string>();
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                System.Action once = loaded;
                loaded = null;
                once?.Invoke();
                foreach (Form aberto in Application.OpenForms.Cast<Form>().ToList())
                    if (aberto.GetType().Name == "MessageBoxForm" && aberto.DialogResult == DialogResult.None)
                    {
                        FieldInfo texto = aberto.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        messages.Add((string)texto.GetValue(aberto));
                        aberto.DialogResult = DialogResult.OK;
                    }
            };
            timer.Start();
            form.ShowInTaskbar = false;
            try
            {
                Application.Run(form);
            }
            catch (System.ObjectDisposedException) when (form.IsDisposed)
            {
                // The form ended the program while loading; the quit it posted is taken here, so
                // that the next form of the test runs.
                Application.DoEvents();
            }
            timer.Stop();
            return messages;
        }

        public static object Call(object target, string method, params object[] arguments)
        {
            return target.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).Invoke(target, arguments);
        }

        public static void Set(object target, string field, object value)
        {
            target.GetType().GetField(field, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).SetValue(target, value);
        }
    }
}
