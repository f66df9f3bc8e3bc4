/*
 * Shows the image stored for a title record and lets the user print it or swap it. On load,
 * LoadImage reads the IMAGEM column of SIST_GED for the company, branch and sequence given to the
 * constructor. byteArrayToImage writes those bytes to a fixed file in the working directory, and
 * the load handler reads that file back into the picture box and sizes the form around it.
 * Printing draws the picture box itself, and the change button opens frmAnexaImagemTitulo with the
 * same keys.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using System.IO;
using System.Net.Mail;
using System.Net.Mime;
using Telerik.WinControls.UI;
using System.Data.OracleClient;
using System.Globalization;
using ClasseBelvebex;
using System.Data.SqlClient;

namespace Belvebex
{
    public class frmConsultaImagemTitulo : Form
    {
        /// <summary>
        /// The keys are stored before InitializeComponent, and the Load handler later uses them to
        /// find the row.
        /// </summary>
        public frmConsultaImagemTitulo(string _coonection, string _empresa, string _filial, string _sequencia,ClasseBelvebex.ClasseBelvebex classe, FormConsultaTituloPagar _frm,string titulo)
        {
            _db = new ClasseBelvebex.BancoDados(_coonection);
            this.empresa = _empresa;
            this.filial = _filial;
            this.sequencia = _sequencia;
            this._classe = classe;
            this.frmTitulo = _frm;
            this._titulo = titulo;
            InitializeComponent();
        }

        ClasseBelvebex.BancoDados _db;
        string empresa = "";
        string filial = "";
        string sequencia = "";
        string _titulo = "";
        FormConsultaTituloPagar frmTitulo;
        ClasseBelvebex.ClasseBelvebex _classe;

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.PictureBox pictureBox1;
        private Telerik.WinControls.UI.RadCommandBar radCommandBar1;
        private Telerik.WinControls.UI.CommandBarRowElement cmdElement;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElement;
        private Telerik.WinControls.UI.CommandBarButton btnAlterar;
        private Telerik.WinControls.UI.CommandBarButton btnPrint;

        /// <summary>
        /// Only a value that parses as a long is written into the SQL, re-rendered with the
        /// invariant culture. For example "0012" becomes "12", while "" or "12a" becomes NULL,
        /// which matches no row, so LoadImage returns null.
        /// </summary>
        private static string ValorNumerico(string valor)
        {
            long numero;
            if (long.TryParse(valor, NumberStyles.Integer, CultureInfo.InvariantCulture, out numero))
            {
                return numero.ToString(CultureInfo.InvariantCulture);
            }
            return "NULL";
        }

        private byte[] LoadImage()
        {
            byte[] retorno = null;

            string imagem = "SELECT IMAGEM FROM SIST_GED WHERE EMPRESA = " + ValorNumerico(empresa) + " AND FILIAL = " + ValorNumerico(filial) + " AND SEQUENCIA = " + ValorNumerico(sequencia);
            OracleDataReader dr = _db.DataReader(imagem);

            try
            {
                // With several matching rows the last one read wins; with none, retorno stays
                // null.
                while (dr.Read())
                {
                    retorno = (byte[])dr["IMAGEM"];
                }
                return retorno;
            }
            catch
            {
                if (MessageBox.Show("Não existe uma imagem válida cadastrada, você deseja cadastrar uma agora?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                {
                    // Opened with the ClasseBelvebex connection string, false and an empty
                    // sequence, whereas the change button passes true and the current sequence.
                    frmAnexaImagemTitulo frm = new frmAnexaImagemTitulo(_classe.ConexaoString(), empresa, filial, _classe, _titulo,frmTitulo,false,"");
                    frm.ShowDialog();
                    return null;
                }
                else
                {
                    Close();
                    return null;
                }
            }
        }

        /// <summary>
        /// The bytes are decoded with Image.FromStream and saved under a relative name in the
        /// working directory, the same file the Load handler reads afterwards.
        /// </summary>
        private void byteArrayToImage(byte[] byteArrayIn)
        {
            string filename = "yourfilename.jpg"; //the filepath with extension you want to save the image to

            if (byteArrayIn != null)
            {
                using (var ms = new MemoryStream(byteArrayIn))
                {
                    var imageIn = Image.FromStream(ms);
                    imageIn.Save(filename);
                }
            }
            else
            {
                MessageBox.Show("A imagem não existe ou foi corrompida!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        private void frmConsultaImagemTitulo_Load(object sender, EventArgs e)
        {
            byte[] files = LoadImage();

            if (files != null)
            {
                byteArrayToImage(files);
            }
            else
            {
                this.Close();
            }
            try
            {
                // Image.FromFile keeps the file open until the image is disposed, which
                // FormClosing does. The form adds 5 px of width and 55 px of height for its
                // borders and command bar, so an 800x600 image gives an 805x655 form.
                Image img = Image.FromFile(@"yourfilename.jpg");
                this.Size = new Size(img.Width + 5, img.Height + 55);
                pictureBox1.Size = new Size(img.Width, img.Height);
                pictureBox1.SizeMode = PictureBoxSizeMode.StretchImage;
                pictureBox1.Image = img;
                this.CenterToScreen();
            }
            catch
            {
                MessageBox.Show("Erro ao carregar imagem", "Erro");
            }
        }

        private void frmConsultaImagemTitulo_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Disposing the image releases the lock Image.FromFile holds, so the next viewer can
            // overwrite the file.
            if (pictureBox1.Image != null)
            {
                pictureBox1.Image.Dispose();
                pictureBox1.Image = null;
            }
        }

        private void btnPrint_Click(object sender, EventArgs e)
        {
            System.Drawing.Printing.PrintDocument doc = new System.Drawing.Printing.PrintDocument();
            PrintDialog dialog = new PrintDialog();

            // A new document and handler are made on each click. The handler never sets
            // HasMorePages, so one page is printed.
            doc.PrintPage += new System.Drawing.Printing.PrintPageEventHandler(this.myPrintDocument2_PrintPage);
            dialog.Document = doc;
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                doc.Print();
            }
        }

        private void myPrintDocument2_PrintPage(object sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            // Captures the picture box as it appears on screen, at its current size and with its
            // stretch mode, rather than the stored bytes, and draws it at the page origin.
            System.Drawing.Bitmap bmp = new System.Drawing.Bitmap(pictureBox1.Width, pictureBox1.Height);
            pictureBox1.DrawToBitmap(bmp, new System.Drawing.Rectangle(0, 0, pictureBox1.Width, pictureBox1.Height));
            e.Graphics.DrawImage(bmp, 0, 0);
            bmp.Dispose();
        }

        private void btnAlterar_Click(object sender, EventArgs e)
        {
            // After the attach dialog closes, this form is only hidden, not closed.
            frmAnexaImagemTitulo frm = new frmAnexaImagemTitulo(null,empresa,filial,_classe, _titulo,frmTitulo,true,sequencia);
            frm.ShowDialog();
            this.Hide();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmConsultaImagemTitulo));
            this.radCommandBar1 = new Telerik.WinControls.UI.RadCommandBar();
            this.cmdElement = new Telerik.WinControls.UI.CommandBarRowElement();
            this.cmdBarElement = new Telerik.WinControls.UI.CommandBarStripElement();
            this.btnAlterar = new Telerik.WinControls.UI.CommandBarButton();
            this.btnPrint = new Telerik.WinControls.UI.CommandBarButton();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.radCommandBar1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // radCommandBar1
            // 
            this.radCommandBar1.Dock = System.Windows.Forms.DockStyle.Top;
            this.radCommandBar1.Location = new System.Drawing.Point(0, 0);
            this.radCommandBar1.Name = "radCommandBar1";
            this.radCommandBar1.Rows.AddRange(new Telerik.WinControls.UI.CommandBarRowElement[] {
            this.cmdElement});
            this.radCommandBar1.Size = new System.Drawing.Size(764, 32);
            this.radCommandBar1.TabIndex = 1;
            this.radCommandBar1.Text = "radCommandBar1";
            // 
            // cmdElement
            // 
            this.cmdElement.MinSize = new System.Drawing.Size(25, 25);
            this.cmdElement.Strips.AddRange(new Telerik.WinControls.UI.CommandBarStripElement[] {
            this.cmdBarElement});
            // 
            // cmdBarElement
            // 
            this.cmdBarElement.DisplayName = "Barra de Tarefas de Exibição de Imagens";
            this.cmdBarElement.Items.AddRange(new Telerik.WinControls.UI.RadCommandBarBaseItem[] {
            this.btnAlterar,
            this.btnPrint});
            this.cmdBarElement.Name = "commandBarStripElement1";
            // 
            // btnAlterar
            // 
            this.btnAlterar.AccessibleDescription = "Alterar Imagem";
            this.btnAlterar.AccessibleName = "Alterar Imagem";
            this.btnAlterar.DisplayName = "Alterar";
            this.btnAlterar.DrawText = true;
            this.btnAlterar.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnAlterar.Image = global::My.Resources.Resources.update;
            this.btnAlterar.Name = "btnAlterar";
            this.btnAlterar.Text = "Alterar Imagem";
            this.btnAlterar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btnAlterar.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.btnAlterar.Click += new System.EventHandler(this.btnAlterar_Click);
            // 
            // btnPrint
            // 
            this.btnPrint.AccessibleDescription = "Imprimir Imagem";
            this.btnPrint.AccessibleName = "Imprimir Imagem";
            this.btnPrint.DisplayName = "Imprimir Imagem";
            this.btnPrint.DrawText = true;
            this.btnPrint.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnPrint.Image = global::My.Resources.Resources.printer1_1_;
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Text = "Imprimir Imagem";
            this.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btnPrint.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.btnPrint.Click += new System.EventHandler(this.btnPrint_Click);
            // 
            // pictureBox1
            // 
            this.pictureBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pictureBox1.Location = new System.Drawing.Point(0, 29);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(764, 466);
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            // 
            // frmConsultaImagemTitulo
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.ClientSize = new System.Drawing.Size(764, 495);
            this.Controls.Add(this.radCommandBar1);
            this.Controls.Add(this.pictureBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmConsultaImagemTitulo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Imagem - Titulo Contas á Pagar";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmConsultaImagemTitulo_FormClosing);
            this.Load += new System.EventHandler(this.frmConsultaImagemTitulo_Load);
            ((System.ComponentModel.ISupportInitialize)(this.radCommandBar1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
