namespace Belvebex
{
    partial class BelvebexConecta
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && (components != null))
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(BelvebexConecta));
            this.ToolTipSessao = new System.Windows.Forms.ToolTip(this.components);
            this.btUpdate = new System.Windows.Forms.PictureBox();
            this.Close_button = new Telerik.WinControls.UI.RadButton();
            this.OK_Button = new Telerik.WinControls.UI.RadButton();
            this.TxtUsuario = new Telerik.WinControls.UI.RadTextBox();
            this.TxtSenha = new Telerik.WinControls.UI.RadTextBox();
            this.CbSessao = new System.Windows.Forms.ComboBox();
            this.Cancel_Button = new System.Windows.Forms.Panel();
            this.timermobile = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.btUpdate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.Close_button)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.OK_Button)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtUsuario)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSenha)).BeginInit();
            this.SuspendLayout();
            // 
            // ToolTipSessao
            // 
            this.ToolTipSessao.AutomaticDelay = 1000;
            this.ToolTipSessao.ShowAlways = true;
            // 
            // btUpdate
            // 
            this.btUpdate.BackColor = System.Drawing.Color.Transparent;
            this.btUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btUpdate.Cursor = System.Windows.Forms.Cursors.Hand;
            this.btUpdate.Image = ((System.Drawing.Image)(resources.GetObject("btUpdate.Image")));
            this.btUpdate.Location = new System.Drawing.Point(946, 355);
            this.btUpdate.Name = "btUpdate";
            this.btUpdate.Size = new System.Drawing.Size(42, 42);
            this.btUpdate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.btUpdate.TabIndex = 65;
            this.btUpdate.TabStop = false;
            this.ToolTipSessao.SetToolTip(this.btUpdate, "Atualizar Versão");
            this.btUpdate.WaitOnLoad = true;
            this.btUpdate.Click += new System.EventHandler(this.btUpdate_Click);
            // 
            // Close_button
            // 
            this.Close_button.Font = new System.Drawing.Font("Segoe UI Emoji", 9F, System.Drawing.FontStyle.Bold);
            this.Close_button.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(66)))), ((int)(((byte)(139)))));
            this.Close_button.Location = new System.Drawing.Point(809, 268);
            this.Close_button.Name = "Close_button";
            this.Close_button.Size = new System.Drawing.Size(102, 43);
            this.Close_button.TabIndex = 4;
            this.Close_button.Text = "Cancelar";
            this.Close_button.Click += new System.EventHandler(this.Close_button_Click);
            // 
            // OK_Button
            // 
            this.OK_Button.Font = new System.Drawing.Font("Segoe UI Emoji", 9F, System.Drawing.FontStyle.Bold);
            this.OK_Button.Location = new System.Drawing.Point(700, 268);
            this.OK_Button.Name = "OK_Button";
            this.OK_Button.Size = new System.Drawing.Size(102, 43);
            this.OK_Button.TabIndex = 3;
            this.OK_Button.Text = "Conectar";
            this.OK_Button.Click += new System.EventHandler(this.OK_Button_Click);
            // 
            // TxtUsuario
            // 
            this.TxtUsuario.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.TxtUsuario.Location = new System.Drawing.Point(700, 177);
            this.TxtUsuario.Name = "TxtUsuario";
            this.TxtUsuario.Size = new System.Drawing.Size(211, 21);
            this.TxtUsuario.TabIndex = 1;
            this.TxtUsuario.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtUsuario_KeyDown);
            // 
            // TxtSenha
            // 
            this.TxtSenha.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.TxtSenha.Location = new System.Drawing.Point(700, 227);
            this.TxtSenha.Name = "TxtSenha";
            this.TxtSenha.PasswordChar = '*';
            this.TxtSenha.Size = new System.Drawing.Size(211, 21);
            this.TxtSenha.TabIndex = 2;
            // 
            // CbSessao
            // 
            this.CbSessao.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.CbSessao.FormattingEnabled = true;
            this.CbSessao.Location = new System.Drawing.Point(700, 123);
            this.CbSessao.Name = "CbSessao";
            this.CbSessao.Size = new System.Drawing.Size(211, 23);
            this.CbSessao.TabIndex = 5;
            this.CbSessao.DropDownClosed += new System.EventHandler(this.CbSessao_DropDownClosed);
            // 
            // Cancel_Button
            // 
            this.Cancel_Button.BackColor = System.Drawing.Color.Transparent;
            this.Cancel_Button.BackgroundImage = global::My.Resources.Resources.close;
            this.Cancel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Cancel_Button.Location = new System.Drawing.Point(977, 2);
            this.Cancel_Button.Name = "Cancel_Button";
            this.Cancel_Button.Size = new System.Drawing.Size(20, 19);
            this.Cancel_Button.TabIndex = 29;
            this.Cancel_Button.Click += new System.EventHandler(this.Cancel_Button_Click);
            this.Cancel_Button.Paint += new System.Windows.Forms.PaintEventHandler(this.Cancel_Button_Paint);
            // 
            // timermobile
            // 
            this.timermobile.Enabled = true;
            this.timermobile.Interval = 10000;
            this.timermobile.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // BelvebexConecta
            // 
            this.AcceptButton = this.OK_Button;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.BackColor = System.Drawing.Color.SkyBlue;
            this.BackgroundImage = global::My.Resources.Resources.CapaSistema;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.ClientSize = new System.Drawing.Size(1000, 400);
            this.ControlBox = false;
            this.Controls.Add(this.btUpdate);
            this.Controls.Add(this.Close_button);
            this.Controls.Add(this.Cancel_Button);
            this.Controls.Add(this.OK_Button);
            this.Controls.Add(this.CbSessao);
            this.Controls.Add(this.TxtSenha);
            this.Controls.Add(this.TxtUsuario);
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "BelvebexConecta";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Belvebex";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.BelvebexConecta_FormClosed);
            this.Load += new System.EventHandler(this.BelvebexConecta_Load);
            ((System.ComponentModel.ISupportInitialize)(this.btUpdate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.Close_button)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.OK_Button)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtUsuario)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSenha)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Telerik.WinControls.UI.RadButton OK_Button;
        private Telerik.WinControls.UI.RadTextBox TxtUsuario;
        private System.Windows.Forms.ComboBox CbSessao;
        public Telerik.WinControls.UI.RadTextBox TxtSenha;
        private System.Windows.Forms.Panel Cancel_Button;
        private Telerik.WinControls.UI.RadButton Close_button;
        private System.Windows.Forms.Timer timermobile;
      internal System.Windows.Forms.PictureBox btUpdate;
    }
}
