using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ClosedXML.Excel;

namespace Belvebex.Telas.Tests
{
    /// <summary>
    /// Opens a report screen as the main program starts it (session BELVEBEX, user 1, company 1,
    /// branch 1, as its -s -u -e -f arguments give them), clicks its buttons and answers the
    /// dialogs it opens: message boxes are read and closed, the save dialog gets ArquivoSalvar,
    /// a print preview's text is kept and the preview closed. Shared by the tests of the DevExpress screen programs.
    /// </summary>
    internal sealed class Tela : IDisposable
    {
        private readonly Timer respostas = new Timer { Interval = 50 };

        public Tela(Form form, string usuario = "1", string empresa = "1", string filial = "1", bool abrir = true)
        {
            Form = form;
            Define("sessaoAmbiente", "BELVEBEX");
            Define("usuarioAmbiente", usuario);
            Define("empresaAmbiente", empresa);
            Define("filialAmbiente", filial);
            respostas.Tick += (s, e) => Responde();
            respostas.Start();
            if (abrir)
                Form.Show();
        }

        public Form Form { get; }
        public List<string> Mensagens { get; } = new List<string>();
        public string ArquivoSalvar { get; set; }
        public string Impressao { get; private set; }

        private void Define(string campo, string valor) => Form.GetType().GetField(campo).SetValue(Form, valor);

        public T Campo<T>(string nome) => (T)Form.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(Form);

        private static object Privado(object dono, string nome) =>
            dono.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(dono)
            ?? dono.GetType().BaseType.GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(dono);

        public void Clica(string botao) => Campo<Button>(botao).PerformClick();

        /// <summary>Runs a handler of the form as its event would.</summary>
        public void Chama(string metodo) =>
            Form.GetType().GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Form, new object[] { Form, EventArgs.Empty });

        private void Responde()
        {
            foreach (Form aberto in Application.OpenForms.Cast<Form>().ToList())
            {
                if (aberto.GetType().Name == "MessageBoxForm")
                {
                    Mensagens.Add((string)Privado(aberto, "msgbox_text"));
                    aberto.DialogResult = DialogResult.OK;
                }
                else if (aberto.Name == "PrintPreview")
                {
                    Impressao = aberto.Controls[0].Text;
                    aberto.DialogResult = DialogResult.Cancel;
                }
            }
            var salvar = Form.GetType().GetField("saveFileDialog", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(Form) as FileDialog;
            if (salvar != null && Privado(salvar, "form") is Form dialogo && dialogo.Visible)
            {
                ((ComboBox)Privado(salvar, "fileNameComboBox")).Text = ArquivoSalvar;
                typeof(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(salvar, new object[] { salvar, EventArgs.Empty });
            }
        }

        /// <summary>The texts of a grid's shown rows, cells parted by "|".</summary>
        public List<string> Linhas(string grade) =>
            Campo<DataGridView>(grade).Rows.Cast<DataGridViewRow>().Where(r => r.Visible)
                .Select(r => string.Join("|", r.Cells.Cast<DataGridViewCell>().Select(c => Convert.ToString(c.Value)))).ToList();

        /// <summary>Exports through the Excel button and reads the sheet back, a row a line.</summary>
        public List<string> Excel(string botao = "BtExcel")
        {
            ArquivoSalvar = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "tela-" + Guid.NewGuid().ToString("N") + ".xlsx");
            Clica(botao);
            using (var planilha = new XLWorkbook(ArquivoSalvar))
                return planilha.Worksheet(1).RowsUsed().Select(r => string.Join("|", r.Cells(1, r.LastCellUsed().Address.ColumnNumber).Select(c => c.GetString()))).ToList();
        }

        public void Dispose()
        {
            respostas.Stop();
            Form.Dispose();
        }
    }
}
