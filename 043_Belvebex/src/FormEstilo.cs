/*
 * Lets the user pick a theme and a background picture, previews them on this form and stores both
 * in the user's sist_usuario row. On load it fills the two combo boxes from literal queries,
 * preselects the shared theme and the stored wallpaper, then calls AplicaEstilo. Closing either
 * drop-down writes the theme choice into the shared BelvebexConecta.Default.MeuEstilo and applies
 * the look again. Gravar writes both codes to the database, and the static Default property keeps
 * one reusable instance of the form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Belvebex
{
	/// <summary>
	/// Summary description for FormEstilo.
	/// </summary>
	public class FormEstilo : System.Windows.Forms.Form
	{
		#region Declaração de Variáveis
			private System.ComponentModel.IContainer components;
			private C1.Win.C1InputPanel.C1InputPanel c1PainelNavProgramas;
			private C1.Win.C1InputPanel.InputDataNavigator NavSIST_PROGRAMAS;
			private C1.Win.C1InputPanel.InputButton BtGravar;
			private C1.Win.C1Command.C1DockingTab c1Guia;
			private C1.Win.C1Command.C1DockingTabPage c1Guia1;
			/// <summary>
			/// Holds theme codes 1 to 3; its value is copied into MeuEstilo when a drop-down closes
			/// or on Gravar.
			/// </summary>
			private ComboBox comboBox1;
			private C1.Win.C1Input.C1Label c1Label1;
			private C1.Win.C1Schedule.C1Calendar c1Calendar1;
			private C1.Win.C1Input.C1Label c1Label2;
			/// <summary>
			/// Holds wallpaper codes 1 to 8; its value chooses the picture in AplicaEstilo and is
			/// saved as meuwallpaper.
			/// </summary>
			private ComboBox cbWall;
			
			/// <summary>
			/// Runs the queries and style lookups for this form; its Sessao is set in Load and set
			/// again in BtGravar_Click before the update.
			/// </summary>
			private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

			private string Sessao= "";

		#endregion

		
		#region Construtor e Instanciador

			public FormEstilo()
			{
				//
				// Required for Windows Form Designer support
				//
				InitializeComponent();

				// The first form built, whether through Default or with new, becomes the default
				// instance; later forms leave it unchanged.
				if (defaultInstance == null)
				{
					defaultInstance = this;
				}
			}
		#endregion
		
		#region Propriedade Default
			private static FormEstilo defaultInstance;

			/// <summary>
			/// Added by the VB.Net to C# Converter to support default instance behavour in C#
			/// </summary>
			public static FormEstilo Default
			{
				get
				{
					// Builds the form on first access and hooks FormClosed, so after it closes the
					// next access creates a new form instead of returning the closed one.
					if (defaultInstance == null)
					{
						defaultInstance = new FormEstilo();
						defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
					}
					
					return defaultInstance;
				}
			}

			static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
			{
				defaultInstance = null;
			}
		#endregion

		#region Eventos do Form
			private void FormEstilo_Load(object sender, EventArgs e)
			{
				// The session is read from the shared connection object and handed to Classe
				// before any query below runs through it.
				Sessao = BelvebexConecta.Default.Sessao;
				this.Classe.Sessao = this.Sessao;
				
				// PREENCHE O CBO ESTILOS
				string sql ="select 1 codigo, 'Belvebex Sky Blue' descricao from dual union all select 2 codigo, 'Belvebex Dark Forest' descricao from dual union all select 3 codigo, 'Belvebex Silver Moon' descricao from dual  order by 2 ";
				// The rows come from literal selects on dual with codes 1 to 3, listed by
				// description (column 2); the list must be filled first because the SelectedValue
				// assignment on the next line can only match a code already in it.
				Belvebex.Default.PreencherCbo(comboBox1 , "codigo", "descricao" , sql );
				comboBox1.SelectedValue = BelvebexConecta.Default.MeuEstilo;
				
				// PREENCHE O CBO WALLPAPER
				sql ="select 1 codigo, 'Fundo 1' descricao from dual union all select 2 codigo, 'Fundo 2' descricao from dual union all select 3 codigo, 'Fundo 3' descricao from dual union all select 4 codigo, 'Fundo 4' descricao from dual union all select 5 codigo, 'Fundo 5' descricao from dual union all select 6 codigo, 'Fundo 6' descricao from dual union all select 7 codigo, 'Fundo 7' descricao from dual union all select 8 codigo, 'Fundo 8' descricao from dual  order by 2 ";
				Belvebex.Default.PreencherCbo(cbWall , "codigo", "descricao" , sql );
				
				// NVL returns 8 when the user has no stored wallpaper, so such a user starts at
				// code 8.
				sql = "SELECT NVL(meuwallpaper, 8) FROM sist_usuario where codigo = " + BelvebexConecta.Default.CodigoUsuario;
				int wall = Convert.ToInt32( this.Classe.RetornaNumero(sql));
				cbWall.SelectedValue = wall;
				
				// Runs last because it reads cbWall.SelectedValue, which is only set on the line
				// above.
				AplicaEstilo();

			}
			
			/// <summary>
			/// The theme comes from the shared BelvebexConecta.Default.MeuEstilo, not from
			/// comboBox1, and the picture comes from cbWall. A null selection converts to 0,
			/// matches no branch and leaves the current picture.
			/// </summary>
			private void AplicaEstilo()
			{
            // ESTILO DO PAINEL
            c1Label1.VisualStyle = this.Classe.EstiloLabel (BelvebexConecta.Default.MeuEstilo);
            c1Calendar1.VisualStyle = this.Classe.EstiloCalendario (BelvebexConecta.Default.MeuEstilo);
				c1Guia.VisualStyle = this.Classe.EstiloGuia (BelvebexConecta.Default.MeuEstilo);
				c1PainelNavProgramas.VisualStyle = this.Classe.EstiloPainel ( BelvebexConecta.Default.MeuEstilo);
				
				c1Label1.BackColor = this.Classe.EstiloCorFundo ( BelvebexConecta.Default.MeuEstilo);
				c1Guia1.BackColor = this.Classe.EstiloCorFundo ( BelvebexConecta.Default.MeuEstilo);

            c1Label1.ForeColor = this.Classe.EstiloCorLetra ( BelvebexConecta.Default.MeuEstilo);
				c1Label1.TextDetached = true;
				c1Label1.BorderStyle =  BorderStyle.None;

            c1Label2.VisualStyle = this.Classe.EstiloLabel (BelvebexConecta.Default.MeuEstilo);
            c1Label2.BackColor = this.Classe.EstiloCorFundo (BelvebexConecta.Default.MeuEstilo);
            c1Label2.ForeColor = this.Classe.EstiloCorLetra (BelvebexConecta.Default.MeuEstilo);
            c1Label2.TextDetached = true;
            c1Label2.BorderStyle = BorderStyle.None;
				
				// DEFINE A IMAGEM DO FUNDO
				if (Convert.ToDecimal(cbWall.SelectedValue) == 1)
            {
                // Each test converts the selected value again; a selected value of 3, for example,
                // matches only the third test and loads wall3.
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall1;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 2)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall2;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 3)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall3;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 4)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall4;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 5)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall5;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 6)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall6;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 7)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall7;
            }
            if (Convert.ToDecimal(cbWall.SelectedValue) == 8)
            {
                c1Guia1.BackgroundImage = global::My.Resources.Resources.wall1;
            }
			}
			
			private void BtGravar_Click(System.Object sender, System.EventArgs e)
			{
				string sql;
				// The theme is taken from comboBox1's current value, when one is selected, and the
				// background from cbWall.
				if (comboBox1.SelectedValue != null)
				{
					// The theme goes into the shared MeuEstilo first, so both AplicaEstilo and the
					// update below use the new code.
					BelvebexConecta.Default.MeuEstilo = Convert.ToDecimal(comboBox1.SelectedValue);
					this.AplicaEstilo();
				}
				// Both codes are concatenated into the statement as numbers; with no wallpaper
				// selected, the ToString call throws and nothing is saved.
				sql = "update sist_usuario set meuestilo = " + BelvebexConecta.Default.MeuEstilo + ", meuwallpaper = " + cbWall.SelectedValue.ToString() + " where codigo = " + BelvebexConecta.Default.CodigoUsuario;
				// The session is read again here instead of reusing the copy taken in Load.
				this.Classe.Sessao = BelvebexConecta.Default.Sessao;
				this.Classe.DBdml(sql);
				
				// The user is told to close and reopen the program for the background change.
				MessageBox.Show("Fechar e abrir novamente o Belvebex para alterar o fundo do programa" ,"Alteração de Estilo");
			}

			private void comboBox1_DropDownClosed(object sender, EventArgs e)
			{
				// Changes the shared theme at once, before anything is saved; a cleared selection
				// converts to 0.
				BelvebexConecta.Default.MeuEstilo = Convert.ToDecimal(comboBox1.SelectedValue);
				this.AplicaEstilo();
				
			}

			private void cbWall_DropDownClosed(object sender, EventArgs e)
			{
				// Also rewrites the theme from comboBox1, then AplicaEstilo reads the new cbWall
				// value to change the picture on this tab.
				BelvebexConecta.Default.MeuEstilo = Convert.ToDecimal(comboBox1.SelectedValue);
				this.AplicaEstilo();
			}
		#endregion
		
		#region Funções e Procedimentos

		#endregion

		#region Windows Form Designer generated code
			/// <summary>
			/// Clean up any resources being used.
			/// </summary>
			protected override void Dispose( bool disposing )
			{
				// Components are disposed only on an explicit Dispose call, when disposing is
				// true; base.Dispose runs in both cases.
				if( disposing )
				{
					if(components != null)
					{
						components.Dispose();
					}
				}
				base.Dispose( disposing );
			}

			/// <summary>
			/// Required method for Designer support - do not modify
			/// the contents of this method with the code editor.
			/// </summary>
			private void InitializeComponent()
			{
				System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormEstilo));
			this.c1PainelNavProgramas = new C1.Win.C1InputPanel.C1InputPanel();
			this.NavSIST_PROGRAMAS = new C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravar = new C1.Win.C1InputPanel.InputButton();
			this.c1Guia = new C1.Win.C1Command.C1DockingTab();
			this.c1Guia1 = new C1.Win.C1Command.C1DockingTabPage();
			this.c1Label2 = new C1.Win.C1Input.C1Label();
			this.cbWall = new System.Windows.Forms.ComboBox();
			this.c1Calendar1 = new C1.Win.C1Schedule.C1Calendar();
			this.comboBox1 = new System.Windows.Forms.ComboBox();
			this.c1Label1 = new C1.Win.C1Input.C1Label();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelNavProgramas)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1Guia)).BeginInit();
			this.c1Guia.SuspendLayout();
			this.c1Guia1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1Label2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1Label1)).BeginInit();
			this.SuspendLayout();
			// 
			// c1PainelNavProgramas
			// 
			this.c1PainelNavProgramas.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelNavProgramas.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelNavProgramas.Items.AddRange(new C1.Win.C1InputPanel.InputComponent[] {
			this.NavSIST_PROGRAMAS,
			this.BtGravar});
			this.c1PainelNavProgramas.Location = new System.Drawing.Point(0, 0);
			this.c1PainelNavProgramas.Name = "c1PainelNavProgramas";
			this.c1PainelNavProgramas.Size = new System.Drawing.Size(757, 39);
			this.c1PainelNavProgramas.TabIndex = 102;
			this.c1PainelNavProgramas.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom;
			// 
			// NavSIST_PROGRAMAS
			// 
			this.NavSIST_PROGRAMAS.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.AddNewImage")));
			this.NavSIST_PROGRAMAS.AddNewToolTip = "Novo";
			this.NavSIST_PROGRAMAS.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.ApplyImage")));
			this.NavSIST_PROGRAMAS.ApplyToolTip = "Aplicar alterações";
			this.NavSIST_PROGRAMAS.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavSIST_PROGRAMAS.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.CancelImage")));
			this.NavSIST_PROGRAMAS.CancelToolTip = "Cancelar alterações";
			this.NavSIST_PROGRAMAS.CountLabelFormat = "de {0}";
			this.NavSIST_PROGRAMAS.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.DeleteImage")));
			this.NavSIST_PROGRAMAS.DeleteToolTip = "Excluir";
			this.NavSIST_PROGRAMAS.Height = 35;
			this.NavSIST_PROGRAMAS.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.MoveFirstImage")));
			this.NavSIST_PROGRAMAS.MoveFirstToolTip = "Primeiro";
			this.NavSIST_PROGRAMAS.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.MoveLastImage")));
			this.NavSIST_PROGRAMAS.MoveLastToolTip = "Último";
			this.NavSIST_PROGRAMAS.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.MoveNextImage")));
			this.NavSIST_PROGRAMAS.MoveNextToolTip = "Próximo";
			this.NavSIST_PROGRAMAS.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSIST_PROGRAMAS.MovePreviousImage")));
			this.NavSIST_PROGRAMAS.MovePreviousToolTip = "Anterior";
			this.NavSIST_PROGRAMAS.Name = "NavSIST_PROGRAMAS";
			this.NavSIST_PROGRAMAS.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(((((((C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious) 
			| C1.Win.C1InputPanel.InputNavigatorItems.MoveNext) 
			| C1.Win.C1InputPanel.InputNavigatorItems.MoveLast) 
			| C1.Win.C1InputPanel.InputNavigatorItems.AddNew) 
			| C1.Win.C1InputPanel.InputNavigatorItems.Delete))));
			this.NavSIST_PROGRAMAS.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravar
			// 
			this.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
			this.BtGravar.Name = "BtGravar";
			this.BtGravar.Text = "Gravar";
			this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
			// 
			// c1Guia
			// 
			this.c1Guia.Controls.Add(this.c1Guia1);
			this.c1Guia.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1Guia.Location = new System.Drawing.Point(0, 39);
			this.c1Guia.Name = "c1Guia";
			this.c1Guia.SelectedTabBold = true;
			this.c1Guia.Size = new System.Drawing.Size(757, 399);
			this.c1Guia.TabIndex = 103;
			this.c1Guia.TabsSpacing = 5;
			this.c1Guia.TabStyle = C1.Win.C1Command.TabStyleEnum.OneNote;
			this.c1Guia.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue;
			this.c1Guia.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue;
			// 
			// c1Guia1
			// 
			this.c1Guia1.BackColor = System.Drawing.Color.White;
			this.c1Guia1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.c1Guia1.Controls.Add(this.c1Label2);
			this.c1Guia1.Controls.Add(this.cbWall);
			this.c1Guia1.Controls.Add(this.c1Calendar1);
			this.c1Guia1.Controls.Add(this.comboBox1);
			this.c1Guia1.Controls.Add(this.c1Label1);
			this.c1Guia1.Location = new System.Drawing.Point(1, 24);
			this.c1Guia1.Name = "c1Guia1";
			this.c1Guia1.Size = new System.Drawing.Size(755, 374);
			this.c1Guia1.TabIndex = 0;
			this.c1Guia1.Text = "Estilos";
			// 
			// c1Label2
			// 
			this.c1Label2.AutoSize = true;
			this.c1Label2.BackColor = System.Drawing.Color.Transparent;
			this.c1Label2.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.c1Label2.ForeColor = System.Drawing.Color.Black;
			this.c1Label2.Location = new System.Drawing.Point(11, 122);
			this.c1Label2.Name = "c1Label2";
			this.c1Label2.Size = new System.Drawing.Size(112, 13);
			this.c1Label2.TabIndex = 110;
			this.c1Label2.Tag = null;
			this.c1Label2.Text = "Meu Fundo de Tela";
			this.c1Label2.TextDetached = true;
			this.c1Label2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			// 
			// cbWall
			// 
			this.cbWall.FormattingEnabled = true;
			this.cbWall.Location = new System.Drawing.Point(129, 119);
			this.cbWall.Name = "cbWall";
			this.cbWall.Size = new System.Drawing.Size(220, 21);
			this.cbWall.TabIndex = 109;
			this.cbWall.DropDownClosed += new System.EventHandler(this.cbWall_DropDownClosed);
			// 
			// c1Calendar1
			// 
			this.c1Calendar1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.c1Calendar1.BoldedDates = new System.DateTime[0];
			this.c1Calendar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.c1Calendar1.CalendarInfo.AlternatingWeeks = false;
			this.c1Calendar1.CalendarInfo.CultureInfo = new System.Globalization.CultureInfo("pt-BR");
			this.c1Calendar1.CalendarInfo.DateFormatString = "d/M/yyyy";
			this.c1Calendar1.CalendarInfo.EndDayTime = System.TimeSpan.Parse("19:00:00");
			this.c1Calendar1.CalendarInfo.FirstCalendarDate = new System.DateTime(2008, 2, 16, 0, 0, 0, 0);
			this.c1Calendar1.CalendarInfo.FirstDate = new System.DateTime(2008, 2, 16, 0, 0, 0, 0);
			this.c1Calendar1.CalendarInfo.Interval = System.TimeSpan.Parse("7.00:00:00");
			this.c1Calendar1.CalendarInfo.LastCalendarDate = new System.DateTime(2008, 2, 22, 0, 0, 0, 0);
			this.c1Calendar1.CalendarInfo.LastDate = new System.DateTime(2010, 2, 16, 0, 0, 0, 0);
			this.c1Calendar1.CalendarInfo.Language = "";
			this.c1Calendar1.CalendarInfo.StartDayTime = System.TimeSpan.Parse("07:00:00");
			this.c1Calendar1.CalendarInfo.TimeScale = System.TimeSpan.Parse("00:30:00");
			this.c1Calendar1.CalendarInfo.WeekStart = System.DayOfWeek.Sunday;
			this.c1Calendar1.CalendarInfo.WorkDays.AddRange(new System.DayOfWeek[] {
			System.DayOfWeek.Monday,
			System.DayOfWeek.Tuesday,
			System.DayOfWeek.Wednesday,
			System.DayOfWeek.Thursday,
			System.DayOfWeek.Friday} );
			this.c1Calendar1.Location = new System.Drawing.Point(544, 70);
			this.c1Calendar1.Name = "c1Calendar1";
			this.c1Calendar1.Size = new System.Drawing.Size(200, 200);
			this.c1Calendar1.TabIndex = 108;
			// 
			// comboBox1
			// 
			this.comboBox1.FormattingEnabled = true;
			this.comboBox1.Location = new System.Drawing.Point(129, 70);
			this.comboBox1.Name = "comboBox1";
			this.comboBox1.Size = new System.Drawing.Size(220, 21);
			this.comboBox1.TabIndex = 106;
			this.comboBox1.DropDownClosed += new System.EventHandler(this.comboBox1_DropDownClosed);
			// 
			// c1Label1
			// 
			this.c1Label1.AutoSize = true;
			this.c1Label1.BackColor = System.Drawing.Color.Transparent;
			this.c1Label1.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.c1Label1.ForeColor = System.Drawing.Color.Black;
			this.c1Label1.Location = new System.Drawing.Point(58, 73);
			this.c1Label1.Name = "c1Label1";
			this.c1Label1.Size = new System.Drawing.Size(65, 13);
			this.c1Label1.TabIndex = 107;
			this.c1Label1.Tag = null;
			this.c1Label1.Text = "Meu estilo";
			this.c1Label1.TextDetached = true;
			this.c1Label1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue;
			// 
			// FormEstilo
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(757, 438);
			this.Controls.Add(this.c1Guia);
			this.Controls.Add(this.c1PainelNavProgramas);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormEstilo";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Estilos";
			this.Load += new System.EventHandler(this.FormEstilo_Load);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelNavProgramas)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1Guia)).EndInit();
			this.c1Guia.ResumeLayout(false);
			this.c1Guia1.ResumeLayout(false);
			this.c1Guia1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1Label2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1Label1)).EndInit();
			this.ResumeLayout(false);

			}
		#endregion
	}
}
