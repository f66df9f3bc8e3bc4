/*
 * Lets the user pick an image file, preview it, optionally shrink it, add a description and store
 * it as a blob in SIST_GED linked to a payable title. Load shows the file in the PictureBox. Save
 * checks the size, encodes the image to GIF bytes and passes them to SaveImageBinary. On a new
 * attachment, SaveImageBinary inserts a metadata row and calls saveBlob to write the bytes, then
 * points CPAG_TITULO.IMAGEM at the new sequence. On an update it only rewrites the row given by
 * code. saveBlob reports success through the shared blobSalvo flag. Closing the form for any
 * reason releases the preview and refreshes the calling form's grid.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Data.OracleClient;
using System.Drawing.Drawing2D;
using Telerik.WinControls.UI;

namespace Belvebex
{
    public class frmAnexaImagemTitulo : Form
    {
        ClasseBelvebex.BancoDados _db;
        ClasseBelvebex.ClasseBelvebex _class;

        String empresa = "";
        String filial = "";
        String titulo = "";
        String code = "";

        FormConsultaTituloPagar frmTitulo;

        private bool isUpdate;

        /// <summary>
        /// Set to false before each saveBlob call on the insert path and set to true only after a
        /// commit, so SaveImageBinary can skip the title update when the blob write failed.
        /// </summary>
        private bool blobSalvo;

        /// <summary>
        /// When _update is true, _code must hold the sequencia of an existing SIST_GED row for this
        /// empresa and filial; that row is overwritten instead of a new one being inserted.
        /// </summary>
        public frmAnexaImagemTitulo(string _coonection, string _empresa, string _filial, ClasseBelvebex.ClasseBelvebex classe, String _titulo, FormConsultaTituloPagar _frm, bool _update = false, String _code = ""){

            _db = new ClasseBelvebex.BancoDados(_coonection);

            this.empresa = _empresa;
            this.filial = _filial;
            this._class = classe;
            this.titulo = _titulo;
            this.frmTitulo = _frm;

            this.isUpdate = _update;
            this.code = _code;

            InitializeComponent();
        }
        #region "Componentes"
        private PictureBox pImagem;
        private TextBox txtCaminho;
        private RadButton btnCarregar;
        private RadButton btnSave;
        private RadButton btnCancel;
        private Label lblSelecionar;
        private OpenFileDialog openImagem;
        private TextBox txtDescricao;
        private Label label1;
        private ImageList imgForm;
        private IContainer components;
        #endregion

        private void btnCarregar_Click(object sender, EventArgs e)
        {
            // The path box is emptied before the dialog, so after a cancelled or failed pick it
            // stays blank even though pImagem keeps any earlier image.
            txtCaminho.Clear();
            openImagem.Title = "Abrir Imagem";
            openImagem.FileName = "";
            openImagem.Filter = "JPG (*.jpg)|*.jpg|All files (*.*)|*.*";
            if (openImagem.ShowDialog() == DialogResult.OK)
            {
                // The Bitmap is decoded from the dialog's file stream; a file that is not a
                // readable image falls into the catch and only shows a message.
                try
                {
                    //Carrega a imagem no PictureBox
                    pImagem.Image = new Bitmap(openImagem.OpenFile());
                    pImagem.SizeMode = PictureBoxSizeMode.StretchImage;                    
                    txtCaminho.Text = openImagem.FileName;
                }
                catch (Exception)
                {
                    MessageBox.Show("Não foi possivel carregar a foto", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            openImagem.Dispose();
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            if (pImagem.Image == null) { MessageBox.Show("Selecione uma imagem antes de salvar!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Information); return; }

            // Either dimension over the limit triggers the prompt, e.g. 1600x900 exceeds the
            // width. Yes replaces the preview with an 800x500 copy, and No closes the form without
            // saving anything.
            if(pImagem.Image.Width > 1280 || pImagem.Image.Height > 1024)
            {
                if(MessageBox.Show("Sua imagem ultrapassa o tamanho máximo de 1280x1024.\n Você deseja comprimir a imagem e prosseguir com o salvamento?", "Atenção", MessageBoxButtons.YesNo, MessageBoxIcon.Information) == DialogResult.Yes)
                {
                    Image imgTeste = EscalaPercentual(pImagem.Image);
                    pImagem.Image = imgTeste;
                }
                else
                {
                    this.Close();
                    return;
                }
            }

            //Converter imagem para byte array
            byte[] imgBin = imageToByteArray(pImagem.Image);

            if (imgBin != null) { SaveImageBinary(imgBin); } else { MessageBox.Show("Antes de salvar, selecione uma imagem", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error); }
        }

        private void frmAnexaImagemTitulo_Load(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// The image is always encoded as GIF, whatever the source format, and the resulting bytes
        /// are what saveBlob stores.
        /// </summary>
        public byte[] imageToByteArray(System.Drawing.Image imageIn)
        {
            MemoryStream ms = new MemoryStream();
            imageIn.Save(ms, System.Drawing.Imaging.ImageFormat.Gif);
            return ms.ToArray();
        }
       
        private void SaveImageBinary(byte[] archive)
        {
            string sql = "";
            // The update path goes straight to saveBlob with the existing key. No row is inserted
            // and the title link is left unchanged.
            if (isUpdate)
            {
                saveBlob(archive, code);
                return;
            }

            // The new key is the table's current highest SEQUENCIA plus one.
            decimal _sequence = _class.RetornaNumero("SELECT MAX(SEQUENCIA+1) FROM SIST_GED");

            // The metadata row is created first with an empty image column, so saveBlob has a row
            // to update. The date is stored as dd/mm/yyyy text from sysdate, and single quotes in
            // the description are doubled.
            sql = "INSERT INTO SIST_GED(EMPRESA, FILIAL, SEQUENCIA, ALTURA,LARGURA, DATA, DESCRICAO) VALUES (" +
            empresa + "," + filial + "," + _sequence + "," + pImagem.Image.Width + "," + pImagem.Image.Height + ",to_char(sysdate,'dd/mm/yyyy'),'" + txtDescricao.Text.Replace("'", "''") + "')";

            if (_db.ExecuteNonQuerry(sql))
            {
                // Reset here so a true value left over from an earlier call cannot let the title
                // update run after a failed write.
                blobSalvo = false;
                saveBlob(archive, _sequence.ToString());
                if (!blobSalvo) return;

                //ATUALIZAR O TITULO

                sql = "UPDATE CPAG_TITULO SET IMAGEM = " + _sequence + " WHERE EMPRESA = " + empresa +
                    " AND FILIAL = " + filial + " AND TITULO = '" + (titulo ?? "").Replace("'", "''") +"'";

                // Reached only after the blob was committed, and it links the title to the new
                // image; the result of this update is not checked.
                _db.ExecuteNonQuerry(sql);

                this.Close();
            }
            else
            {
                MessageBox.Show("Não foi possivel salvar a imagem, tente novamente!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void frmAnexaImagemTitulo_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Runs on every close, including Cancel and the close that saveBlob itself triggers.
            // It frees the preview bitmap and then tells the caller to reload its grid.
            if(pImagem.Image != null)
            {
                pImagem.Image.Dispose();
                pImagem.Image = null;
            }
            this.frmTitulo.atualizaGrid();
        }

        /// <summary>
        /// Writes the bytes in one transaction on a new connection. A temporary BLOB is created and
        /// filled, then bound into an UPDATE of the row keyed by code. Only a successful UPDATE is
        /// committed.
        /// </summary>
        private void saveBlob(byte[] archive, String code)
        {
            //Cria Conexão com BD
            OracleConnection conn = _class.ConexaoBanco();
            conn.Open();

            OracleCommand cmdPlayer = new OracleCommand();

            cmdPlayer = conn.CreateCommand();
            
            //Iniciar Transação
            OracleTransaction txPlayer = conn.BeginTransaction();
            cmdPlayer.Transaction = txPlayer;

            // The anonymous PL/SQL block creates a temporary CLOB and BLOB and returns them
            // through the two output parameters. Only the BLOB is used afterwards.
            cmdPlayer.CommandText =
                    "declare xx clob; yy blob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;  dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";

            cmdPlayer.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction =
                ParameterDirection.Output;

            cmdPlayer.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction =
                ParameterDirection.Output;

            cmdPlayer.ExecuteNonQuery();

            Byte[] BinaryDocument = archive;

            OracleLob BlobLOB = null;
            
            // Index 1 is tempblob because it was the second parameter added.
            BlobLOB = (OracleLob) cmdPlayer.Parameters[1].Value;
            
            // The bytes are written inside a read-write batch so the LOB is opened and closed once
            // around the whole write.
            BlobLOB.BeginBatch(OracleLobOpenMode.ReadWrite);
            BlobLOB.Write(BinaryDocument, 0, BinaryDocument.Length);
            BlobLOB.EndBatch();
            
            // The output parameters are cleared so that only descricao and blb are bound for the
            // UPDATE that reuses the command.
            cmdPlayer.Parameters.Clear();
            
            cmdPlayer.CommandType = CommandType.Text;
            cmdPlayer.CommandText = "UPDATE SIST_GED set descricao = :descricao ,imagem= :blb  where empresa =" + empresa + " and filial = " + filial + " and sequencia = " + code;
            
            // The description is written here as well, so the update path also replaces the stored
            // description with the text box's contents.
            cmdPlayer.Parameters.Add(new OracleParameter("descricao", OracleType.VarChar)).Value = txtDescricao.Text;
            cmdPlayer.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = BlobLOB;

            try
            {
                cmdPlayer.ExecuteNonQuery();

                // The commit happens only after the UPDATE succeeds. On an OracleException a
                // message is shown, nothing is committed and blobSalvo stays false.
                txPlayer.Commit();
                blobSalvo = true;

                MessageBox.Show("A imagem foi atualizada com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                this.Close();

            }
            catch (OracleException)
            {
                MessageBox.Show("Não foi possivel salvar a imagem, tente novamente!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            
            finally
            {
                // These steps run whether the UPDATE succeeded or threw.
                cmdPlayer.Dispose();
                txPlayer.Dispose();
                conn.Close();
            }
        }

        /// <summary>
        /// Draws the whole source image into a fixed 800x500 24-bit bitmap with bicubic
        /// interpolation, keeping the source DPI but not its aspect ratio. For example, a 1600x1200
        /// image has its width halved and its height scaled by 500/1200.
        /// </summary>
        private static Image EscalaPercentual(Image imgFoto)
        {
            int largura = imgFoto.Width;
            int altura = imgFoto.Height;
            int origemX = 0;
            int origemY = 0;
            int destinoX = 0;
            int destinoY = 0;

            int k = 800;
            int j = 500;

            Bitmap bmPhoto = new Bitmap(k, j, System.Drawing.Imaging.PixelFormat.Format24bppRgb);
            bmPhoto.SetResolution(imgFoto.HorizontalResolution, imgFoto.VerticalResolution);


            Graphics grPhoto = Graphics.FromImage(bmPhoto);
            grPhoto.InterpolationMode = InterpolationMode.HighQualityBicubic;

            grPhoto.DrawImage(imgFoto,
                new Rectangle(destinoX, destinoY, k, j),
                new Rectangle(origemX, origemY, largura, altura),
                GraphicsUnit.Pixel);

            grPhoto.Dispose();

            return bmPhoto;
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAnexaImagemTitulo));
            this.pImagem = new System.Windows.Forms.PictureBox();
            this.txtCaminho = new System.Windows.Forms.TextBox();
            this.btnCarregar = new Telerik.WinControls.UI.RadButton();
            this.imgForm = new System.Windows.Forms.ImageList(this.components);
            this.btnSave = new Telerik.WinControls.UI.RadButton();
            this.btnCancel = new Telerik.WinControls.UI.RadButton();
            this.lblSelecionar = new System.Windows.Forms.Label();
            this.openImagem = new System.Windows.Forms.OpenFileDialog();
            this.txtDescricao = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.pImagem)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCarregar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSave)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).BeginInit();
            this.SuspendLayout();
            // 
            // pImagem
            // 
            this.pImagem.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pImagem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pImagem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.pImagem.Location = new System.Drawing.Point(6, 12);
            this.pImagem.Name = "pImagem";
            this.pImagem.Size = new System.Drawing.Size(214, 283);
            this.pImagem.TabIndex = 0;
            this.pImagem.TabStop = false;
            // 
            // txtCaminho
            // 
            this.txtCaminho.Enabled = false;
            this.txtCaminho.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCaminho.Location = new System.Drawing.Point(226, 39);
            this.txtCaminho.Name = "txtCaminho";
            this.txtCaminho.Size = new System.Drawing.Size(453, 22);
            this.txtCaminho.TabIndex = 1;
            // 
            // btnCarregar
            // 
            this.btnCarregar.ImageKey = "folder_open.ico";
            this.btnCarregar.ImageList = this.imgForm;
            this.btnCarregar.Location = new System.Drawing.Point(589, 67);
            this.btnCarregar.Name = "btnCarregar";
            this.btnCarregar.Size = new System.Drawing.Size(90, 24);
            this.btnCarregar.TabIndex = 2;
            this.btnCarregar.Text = "Carregar";
            this.btnCarregar.Click += new System.EventHandler(this.btnCarregar_Click);
            // 
            // imgForm
            // 
            this.imgForm.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imgForm.ImageStream")));
            this.imgForm.TransparentColor = System.Drawing.Color.Transparent;
            this.imgForm.Images.SetKeyName(0, "button_cancel(1).ico");
            this.imgForm.Images.SetKeyName(1, "document_export.ico");
            this.imgForm.Images.SetKeyName(2, "folder_open.ico");
            // 
            // btnSave
            // 
            this.btnSave.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnSave.ImageIndex = 1;
            this.btnSave.ImageKey = "document_export.ico";
            this.btnSave.ImageList = this.imgForm;
            this.btnSave.Location = new System.Drawing.Point(325, 230);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(105, 46);
            this.btnSave.TabIndex = 3;
            this.btnSave.Text = "Salvar";
            this.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            this.btnCancel.ImageIndex = 0;
            this.btnCancel.ImageKey = "button_cancel(1).ico";
            this.btnCancel.ImageList = this.imgForm;
            this.btnCancel.Location = new System.Drawing.Point(436, 230);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(110, 46);
            this.btnCancel.TabIndex = 4;
            this.btnCancel.Text = "Cancelar";
            this.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // lblSelecionar
            // 
            this.lblSelecionar.AutoSize = true;
            this.lblSelecionar.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSelecionar.Location = new System.Drawing.Point(226, 22);
            this.lblSelecionar.Name = "lblSelecionar";
            this.lblSelecionar.Size = new System.Drawing.Size(130, 14);
            this.lblSelecionar.TabIndex = 5;
            this.lblSelecionar.Text = "Selecione a imagem:";
            // 
            // openImagem
            // 
            this.openImagem.FileName = "openFileDialog1";
            // 
            // txtDescricao
            // 
            this.txtDescricao.Location = new System.Drawing.Point(229, 124);
            this.txtDescricao.Multiline = true;
            this.txtDescricao.Name = "txtDescricao";
            this.txtDescricao.Size = new System.Drawing.Size(453, 89);
            this.txtDescricao.TabIndex = 6;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(226, 107);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(64, 14);
            this.label1.TabIndex = 7;
            this.label1.Text = "Descrição";
            // 
            // frmAnexaImagemTitulo
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.ClientSize = new System.Drawing.Size(685, 302);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.txtDescricao);
            this.Controls.Add(this.lblSelecionar);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnSave);
            this.Controls.Add(this.btnCarregar);
            this.Controls.Add(this.txtCaminho);
            this.Controls.Add(this.pImagem);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmAnexaImagemTitulo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Anexar Imagem - Titulo Contas a Pagar";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmAnexaImagemTitulo_FormClosing);
            this.Load += new System.EventHandler(this.frmAnexaImagemTitulo_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pImagem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCarregar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSave)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
