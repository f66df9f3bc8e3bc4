/*
 * Maintains access profiles and user accounts in one Windows form backed by a single DataSet.
 * Form_Load fills the profile table and its three child tables (parameters, programs, companies).
 * It keys each child table by a padded ChavePk string, relates all three to sist_perfil.codigo,
 * and binds the child grids through those relations so they follow the selected profile. Selecting
 * a profile row sets PerfilConsultado and rebuilds a checkbox tree of programs, and checking or
 * unchecking a program adds or deletes rows in the programs table. Lookup dropdowns check each
 * pick against the loaded tables and fill key columns, and the Gravar buttons send pending rows
 * through the adapters before everything is reloaded.
 */
using ClasseBelvebex;

using C1.Win.C1TrueDBGrid;

using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Data.OracleClient;
using System.Windows.Forms;
using System.Drawing.Printing;


namespace Belvebex
{
	/// <summary>
	/// Every handler in this form works on the shared ds and on the grids' current rows. Grid cells
	/// are often addressed by column number, so those numbers depend on the column order returned
	/// by the adapter queries and the lookup selects in Preenche.
	/// </summary>
	public class Form0001 : Form
	{
		
		#region als
		/// <summary>
		/// Shared helper: it builds the grids and dropdowns, returns panel and tab styles, prints
		/// grids and opens the database connections and commands used below. Form_Load copies the
		/// session into it before any grid is created.
		/// </summary>
		public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
		public SControladoria.SControladoria SControladoria = new SControladoria.SControladoria();
		/// <summary>
		/// Source of the OracleDataAdapter objects that load and save the profile, child and user
		/// tables, and of the SQL_CONSULTA adapters for lookups; every call passes the current
		/// session string.
		/// </summary>
		public SControle.SControle SControle = new SControle.SControle();
		#endregion
		
		/// <summary>
		/// Holds every table on the form: sist_perfil, its three child tables, sist_usuario and the
		/// seven sist_combo_* lookup tables. Tables and columns are found by name strings
		/// throughout, so renaming a column in a query breaks the matching lookups only at run
		/// time.
		/// </summary>
		DataSet ds = new DataSet();
		
		#region atributos
		public decimal ControleRegistro;
		/// <summary>
		/// Code of the profile whose tree and child rows are being edited, set by MontaPerfil from
		/// column 0 of the selected profile row. It is the four-digit prefix of every ChavePk built
		/// here, and the value -1 makes MontaArvore leave the tree empty.
		/// </summary>
		public decimal PerfilConsultado;
		string Sessao;
		
		private System.ComponentModel.Container components;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelPerfilEmpresas;
		internal TreeView ArvoreProgramas;
		/// <summary>
		/// True while MontaArvore is filling the tree, so the AfterCheck events raised by its own
		/// Checked assignments do not reach the programs table through ChecarPrograma.
		/// </summary>
		private bool MontandoArvore;
		private C1.Win.C1InputPanel.InputDataNavigator NavSist_empresas;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelPerfilParametros;
		private C1.Win.C1InputPanel.InputDataNavigator navSistPerfilParametros;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelPerfilProgramas;
		private C1.Win.C1InputPanel.InputDataNavigator NavSist_programas;
		private C1.Win.C1InputPanel.C1InputPanel c1InputPanel2;
		private C1.Win.C1InputPanel.InputDataNavigator NavSist_perfil;
		private C1.Win.C1InputPanel.InputButton BtGravar;
		private C1.Win.C1InputPanel.InputButton BtRefresh;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelUsuario;
		private C1.Win.C1InputPanel.InputDataNavigator NavSist_Usuario;
		private C1.Win.C1InputPanel.InputButton BtGravarUsuario;
		private C1.Win.C1InputPanel.InputButton BtRefreshUsuario;
		/// <summary>
		/// Company and branch codes from the connection settings, used only as arguments to the
		/// print routine.
		/// </summary>
		private int _empresa;
		private int _filial;
		private C1.Win.C1Command.C1DockingTab c1GuiaGeral;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaGeralUsuario;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaGeralPerfil;
		private Panel panel1;
		private C1.Win.C1Command.C1DockingTab c1GuiaPerfilItens;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaPerfilItensArvore;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaPerfilItensEmpresas;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaPerfilItensParametros;
		private C1.Win.C1Command.C1DockingTabPage c1GuiaPerfilItensProgramas;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelGradeUsuario;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelPerfil;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelEmpresas;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelParametros;
		private C1.Win.C1InputPanel.C1InputPanel c1PainelProgramas;
		private C1.Win.C1InputPanel.InputCheckBox CheckListaInativos;
		private C1.Win.C1InputPanel.InputButton BtImprimirUsuario;
		private C1.Win.C1InputPanel.InputButton BtCopiarPerfil;
		private string tituloPrograma = "";
		private OracleDataAdapter adapterComboEmpresaUsuario;
		private OracleDataAdapter adapterComboEmpresas;
		private OracleDataAdapter adapterComboParametros;
		private OracleDataAdapter adapterComboPerfilUsuario;
		private OracleDataAdapter adapterComboProgramas;
		private OracleDataAdapter adapterComboRepresUsuario;
		private OracleDataAdapter adapterComboSetorUsuario;
		private OracleDataAdapter adapterEmpresas;
		private OracleDataAdapter adapterParametros;
		private OracleDataAdapter adapterPerfil;
		private OracleDataAdapter adapterProgramas;
		private OracleDataAdapter adapterUsuarios;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBComboEmpresaUsuario;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBComboPerfilUsuario;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBComboRepresUsuario;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBComboSetorUsuario;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownEmpresa;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownEmpresaPerfil;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownParametro;
		private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownPrograma;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEmpresas;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridParametros;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridPerfil;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridUsuario;
		private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBProgramas;
		/// <summary>
		/// Scratch reference to the display columns of whichever grid or dropdown was configured
		/// last. Each setup method reassigns it before use, so code must never read it expecting an
		/// earlier grid's columns.
		/// </summary>
		private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
		#endregion

		#region designer
		/// <summary>
		/// Releases the designer components; the base call sits in finally so the form is torn down
		/// even if disposing a component throws.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Builds the designer layout: a Usuário tab with a toolbar and an empty grid panel, and a
		/// Perfil tab with a toolbar, a profile panel and four sub-tabs (tree, companies,
		/// parameters, programs). The grids and dropdowns are not created here; Form_Load creates
		/// them and puts them into these panels. At this point the only events wired are the tree's
		/// AfterCheck, the toolbar buttons, the inactive-list checkbox, and the form's Load and
		/// FormClosed events.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form0001));
			this.ArvoreProgramas = new System.Windows.Forms.TreeView();
			this.c1PainelPerfilEmpresas = new C1.Win.C1InputPanel.C1InputPanel();
			this.NavSist_empresas = new C1.Win.C1InputPanel.InputDataNavigator();
			this.c1PainelPerfilParametros = new C1.Win.C1InputPanel.C1InputPanel();
			this.navSistPerfilParametros = new C1.Win.C1InputPanel.InputDataNavigator();
			this.c1PainelPerfilProgramas = new C1.Win.C1InputPanel.C1InputPanel();
			this.NavSist_programas = new C1.Win.C1InputPanel.InputDataNavigator();
			this.c1InputPanel2 = new C1.Win.C1InputPanel.C1InputPanel();
			this.NavSist_perfil = new C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravar = new C1.Win.C1InputPanel.InputButton();
			this.BtRefresh = new C1.Win.C1InputPanel.InputButton();
			this.BtCopiarPerfil = new C1.Win.C1InputPanel.InputButton();
			this.c1PainelUsuario = new C1.Win.C1InputPanel.C1InputPanel();
			this.NavSist_Usuario = new C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarUsuario = new C1.Win.C1InputPanel.InputButton();
			this.BtRefreshUsuario = new C1.Win.C1InputPanel.InputButton();
			this.BtImprimirUsuario = new C1.Win.C1InputPanel.InputButton();
			this.CheckListaInativos = new C1.Win.C1InputPanel.InputCheckBox();
			this.c1GuiaGeral = new C1.Win.C1Command.C1DockingTab();
			this.c1GuiaGeralUsuario = new C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeUsuario = new C1.Win.C1InputPanel.C1InputPanel();
			this.c1GuiaGeralPerfil = new C1.Win.C1Command.C1DockingTabPage();
			this.c1GuiaPerfilItens = new C1.Win.C1Command.C1DockingTab();
			this.c1GuiaPerfilItensArvore = new C1.Win.C1Command.C1DockingTabPage();
			this.c1GuiaPerfilItensEmpresas = new C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelEmpresas = new C1.Win.C1InputPanel.C1InputPanel();
			this.c1GuiaPerfilItensParametros = new C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelParametros = new C1.Win.C1InputPanel.C1InputPanel();
			this.c1GuiaPerfilItensProgramas = new C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelProgramas = new C1.Win.C1InputPanel.C1InputPanel();
			this.panel1 = new System.Windows.Forms.Panel();
			this.c1PainelPerfil = new C1.Win.C1InputPanel.C1InputPanel();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilEmpresas)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilParametros)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilProgramas)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1InputPanel2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelUsuario)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.c1GuiaGeral)).BeginInit();
			this.c1GuiaGeral.SuspendLayout();
			this.c1GuiaGeralUsuario.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelGradeUsuario)).BeginInit();
			this.c1GuiaGeralPerfil.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1GuiaPerfilItens)).BeginInit();
			this.c1GuiaPerfilItens.SuspendLayout();
			this.c1GuiaPerfilItensArvore.SuspendLayout();
			this.c1GuiaPerfilItensEmpresas.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelEmpresas)).BeginInit();
			this.c1GuiaPerfilItensParametros.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelParametros)).BeginInit();
			this.c1GuiaPerfilItensProgramas.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelProgramas)).BeginInit();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfil)).BeginInit();
			this.SuspendLayout();
			// 
			// ArvoreProgramas
			// 
			this.ArvoreProgramas.CausesValidation = false;
			this.ArvoreProgramas.CheckBoxes = true;
			this.ArvoreProgramas.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ArvoreProgramas.Location = new System.Drawing.Point(0, 0);
			this.ArvoreProgramas.Name = "ArvoreProgramas";
			this.ArvoreProgramas.ShowLines = false;
			this.ArvoreProgramas.Size = new System.Drawing.Size(1272, 423);
			this.ArvoreProgramas.TabIndex = 0;
			this.ArvoreProgramas.AfterCheck += new System.Windows.Forms.TreeViewEventHandler(this.ArvoreProgramas_AfterCheck);
			// 
			// c1PainelPerfilEmpresas
			// 
			this.c1PainelPerfilEmpresas.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelPerfilEmpresas.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelPerfilEmpresas.Items.Add(this.NavSist_empresas);
			this.c1PainelPerfilEmpresas.Location = new System.Drawing.Point(0, 0);
			this.c1PainelPerfilEmpresas.Name = "c1PainelPerfilEmpresas";
			this.c1PainelPerfilEmpresas.Size = new System.Drawing.Size(1272, 41);
			this.c1PainelPerfilEmpresas.TabIndex = 32;
			// 
			// NavSist_empresas
			// 
			this.NavSist_empresas.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.AddNewImage")));
			this.NavSist_empresas.AddNewToolTip = "Novo";
			this.NavSist_empresas.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.ApplyImage")));
			this.NavSist_empresas.ApplyToolTip = "Aplicar alterações";
			this.NavSist_empresas.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavSist_empresas.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.CancelImage")));
			this.NavSist_empresas.CancelToolTip = "Cancelar alterações";
			this.NavSist_empresas.CountLabelFormat = "de {0}";
			this.NavSist_empresas.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.DeleteImage")));
			this.NavSist_empresas.DeleteToolTip = "Excluir";
			this.NavSist_empresas.Height = 35;
			this.NavSist_empresas.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.MoveFirstImage")));
			this.NavSist_empresas.MoveFirstToolTip = "Primeiro";
			this.NavSist_empresas.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.MoveLastImage")));
			this.NavSist_empresas.MoveLastToolTip = "Último";
			this.NavSist_empresas.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.MoveNextImage")));
			this.NavSist_empresas.MoveNextToolTip = "Próximo";
			this.NavSist_empresas.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSist_empresas.MovePreviousImage")));
			this.NavSist_empresas.MovePreviousToolTip = "Anterior";
			this.NavSist_empresas.Name = "NavSist_empresas";
			this.NavSist_empresas.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(959));
			this.NavSist_empresas.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// c1PainelPerfilParametros
			// 
			this.c1PainelPerfilParametros.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelPerfilParametros.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelPerfilParametros.Items.Add(this.navSistPerfilParametros);
			this.c1PainelPerfilParametros.Location = new System.Drawing.Point(0, 0);
			this.c1PainelPerfilParametros.Name = "c1PainelPerfilParametros";
			this.c1PainelPerfilParametros.Size = new System.Drawing.Size(1272, 41);
			this.c1PainelPerfilParametros.TabIndex = 32;
			// 
			// navSistPerfilParametros
			// 
			this.navSistPerfilParametros.AddNewImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.AddNewImage")));
			this.navSistPerfilParametros.AddNewToolTip = "Novo";
			this.navSistPerfilParametros.ApplyImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.ApplyImage")));
			this.navSistPerfilParametros.ApplyToolTip = "Aplicar alterações";
			this.navSistPerfilParametros.Break = C1.Win.C1InputPanel.BreakType.None;
			this.navSistPerfilParametros.CancelImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.CancelImage")));
			this.navSistPerfilParametros.CancelToolTip = "Cancelar alterações";
			this.navSistPerfilParametros.CountLabelFormat = "de {0}";
			this.navSistPerfilParametros.DeleteImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.DeleteImage")));
			this.navSistPerfilParametros.DeleteToolTip = "Excluir";
			this.navSistPerfilParametros.Height = 35;
			this.navSistPerfilParametros.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.MoveFirstImage")));
			this.navSistPerfilParametros.MoveFirstToolTip = "Primeiro";
			this.navSistPerfilParametros.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.MoveLastImage")));
			this.navSistPerfilParametros.MoveLastToolTip = "Último";
			this.navSistPerfilParametros.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.MoveNextImage")));
			this.navSistPerfilParametros.MoveNextToolTip = "Próximo";
			this.navSistPerfilParametros.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("navSistPerfilParametros.MovePreviousImage")));
			this.navSistPerfilParametros.MovePreviousToolTip = "Anterior";
			this.navSistPerfilParametros.Name = "navSistPerfilParametros";
			this.navSistPerfilParametros.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(959));
			this.navSistPerfilParametros.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// c1PainelPerfilProgramas
			// 
			this.c1PainelPerfilProgramas.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelPerfilProgramas.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelPerfilProgramas.Items.Add(this.NavSist_programas);
			this.c1PainelPerfilProgramas.Location = new System.Drawing.Point(0, 0);
			this.c1PainelPerfilProgramas.Name = "c1PainelPerfilProgramas";
			this.c1PainelPerfilProgramas.Size = new System.Drawing.Size(1272, 41);
			this.c1PainelPerfilProgramas.TabIndex = 31;
			this.c1PainelPerfilProgramas.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black;
			// 
			// NavSist_programas
			// 
			this.NavSist_programas.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.AddNewImage")));
			this.NavSist_programas.AddNewToolTip = "Novo";
			this.NavSist_programas.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.ApplyImage")));
			this.NavSist_programas.ApplyToolTip = "Aplicar alterações";
			this.NavSist_programas.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavSist_programas.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.CancelImage")));
			this.NavSist_programas.CancelToolTip = "Cancelar alterações";
			this.NavSist_programas.CountLabelFormat = "de {0}";
			this.NavSist_programas.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.DeleteImage")));
			this.NavSist_programas.DeleteToolTip = "Excluir";
			this.NavSist_programas.Height = 35;
			this.NavSist_programas.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.MoveFirstImage")));
			this.NavSist_programas.MoveFirstToolTip = "Primeiro";
			this.NavSist_programas.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.MoveLastImage")));
			this.NavSist_programas.MoveLastToolTip = "Último";
			this.NavSist_programas.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.MoveNextImage")));
			this.NavSist_programas.MoveNextToolTip = "Próximo";
			this.NavSist_programas.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSist_programas.MovePreviousImage")));
			this.NavSist_programas.MovePreviousToolTip = "Anterior";
			this.NavSist_programas.Name = "NavSist_programas";
			this.NavSist_programas.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(959));
			this.NavSist_programas.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// c1InputPanel2
			// 
			this.c1InputPanel2.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1InputPanel2.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1InputPanel2.Items.Add(this.NavSist_perfil);
			this.c1InputPanel2.Items.Add(this.BtGravar);
			this.c1InputPanel2.Items.Add(this.BtRefresh);
			this.c1InputPanel2.Items.Add(this.BtCopiarPerfil);
			this.c1InputPanel2.Location = new System.Drawing.Point(0, 0);
			this.c1InputPanel2.Name = "c1InputPanel2";
			this.c1InputPanel2.Size = new System.Drawing.Size(1274, 70);
			this.c1InputPanel2.TabIndex = 10;
			this.c1InputPanel2.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Office2007Black;
			// 
			// NavSist_perfil
			// 
			this.NavSist_perfil.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.AddNewImage")));
			this.NavSist_perfil.AddNewToolTip = "Novo";
			this.NavSist_perfil.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.ApplyImage")));
			this.NavSist_perfil.ApplyToolTip = "Aplicar alterações";
			this.NavSist_perfil.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavSist_perfil.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.CancelImage")));
			this.NavSist_perfil.CancelToolTip = "Cancelar alterações";
			this.NavSist_perfil.CountLabelFormat = "de {0}";
			this.NavSist_perfil.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.DeleteImage")));
			this.NavSist_perfil.DeleteToolTip = "Excluir";
			this.NavSist_perfil.Height = 35;
			this.NavSist_perfil.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.MoveFirstImage")));
			this.NavSist_perfil.MoveFirstToolTip = "Primeiro";
			this.NavSist_perfil.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.MoveLastImage")));
			this.NavSist_perfil.MoveLastToolTip = "Último";
			this.NavSist_perfil.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.MoveNextImage")));
			this.NavSist_perfil.MoveNextToolTip = "Próximo";
			this.NavSist_perfil.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSist_perfil.MovePreviousImage")));
			this.NavSist_perfil.MovePreviousToolTip = "Anterior";
			this.NavSist_perfil.Name = "NavSist_perfil";
			this.NavSist_perfil.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(831));
			this.NavSist_perfil.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravar
			// 
			this.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
			this.BtGravar.Name = "BtGravar";
			this.BtGravar.Text = "Gravar";
			this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefresh
			// 
			this.BtRefresh.Image = ((System.Drawing.Image)(resources.GetObject("BtRefresh.Image")));
			this.BtRefresh.Name = "BtRefresh";
			this.BtRefresh.Text = "Refresh";
			this.BtRefresh.Click += new System.EventHandler(this.BtRefresh_Click);
			// 
			// BtCopiarPerfil
			// 
			this.BtCopiarPerfil.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtCopiarPerfil.Name = "BtCopiarPerfil";
			this.BtCopiarPerfil.Text = "Copiar Perfil";
			this.BtCopiarPerfil.Click += new System.EventHandler(this.BtCopiarPerfil_Click);
			// 
			// c1PainelUsuario
			// 
			this.c1PainelUsuario.Dock = System.Windows.Forms.DockStyle.Top;
			this.c1PainelUsuario.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelUsuario.Items.Add(this.NavSist_Usuario);
			this.c1PainelUsuario.Items.Add(this.BtGravarUsuario);
			this.c1PainelUsuario.Items.Add(this.BtRefreshUsuario);
			this.c1PainelUsuario.Items.Add(this.BtImprimirUsuario);
			this.c1PainelUsuario.Items.Add(this.CheckListaInativos);
			this.c1PainelUsuario.Location = new System.Drawing.Point(0, 0);
			this.c1PainelUsuario.Name = "c1PainelUsuario";
			this.c1PainelUsuario.Size = new System.Drawing.Size(1274, 41);
			this.c1PainelUsuario.TabIndex = 12;
			this.c1PainelUsuario.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
			// 
			// NavSist_Usuario
			// 
			this.NavSist_Usuario.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.AddNewImage")));
			this.NavSist_Usuario.AddNewToolTip = "Novo";
			this.NavSist_Usuario.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.ApplyImage")));
			this.NavSist_Usuario.ApplyToolTip = "Aplicar alterações";
			this.NavSist_Usuario.Break = C1.Win.C1InputPanel.BreakType.None;
			this.NavSist_Usuario.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.CancelImage")));
			this.NavSist_Usuario.CancelToolTip = "Cancelar alterações";
			this.NavSist_Usuario.CountLabelFormat = "de {0}";
			this.NavSist_Usuario.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.DeleteImage")));
			this.NavSist_Usuario.DeleteToolTip = "Excluir";
			this.NavSist_Usuario.Height = 35;
			this.NavSist_Usuario.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.MoveFirstImage")));
			this.NavSist_Usuario.MoveFirstToolTip = "Primeiro";
			this.NavSist_Usuario.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.MoveLastImage")));
			this.NavSist_Usuario.MoveLastToolTip = "Último";
			this.NavSist_Usuario.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.MoveNextImage")));
			this.NavSist_Usuario.MoveNextToolTip = "Próximo";
			this.NavSist_Usuario.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavSist_Usuario.MovePreviousImage")));
			this.NavSist_Usuario.MovePreviousToolTip = "Anterior";
			this.NavSist_Usuario.Name = "NavSist_Usuario";
			this.NavSist_Usuario.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(831));
			this.NavSist_Usuario.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarUsuario
			// 
			this.BtGravarUsuario.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarUsuario.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarUsuario.Image")));
			this.BtGravarUsuario.Name = "BtGravarUsuario";
			this.BtGravarUsuario.Text = "Gravar";
			this.BtGravarUsuario.Click += new System.EventHandler(this.BtGravarUsuario_Click);
			// 
			// BtRefreshUsuario
			// 
			this.BtRefreshUsuario.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtRefreshUsuario.Image = ((System.Drawing.Image)(resources.GetObject("BtRefreshUsuario.Image")));
			this.BtRefreshUsuario.Name = "BtRefreshUsuario";
			this.BtRefreshUsuario.Text = "Atualizar tela";
			this.BtRefreshUsuario.Click += new System.EventHandler(this.BtRefreshUsuario_Click);
			// 
			// BtImprimirUsuario
			// 
			this.BtImprimirUsuario.Break = C1.Win.C1InputPanel.BreakType.None;
			this.BtImprimirUsuario.Image = global::My.Resources.Resources.printer;
			this.BtImprimirUsuario.Name = "BtImprimirUsuario";
			this.BtImprimirUsuario.Text = "Imprimir";
			this.BtImprimirUsuario.Click += new System.EventHandler(this.BtImprimirUsuario_Click);
			// 
			// CheckListaInativos
			// 
			this.CheckListaInativos.Break = C1.Win.C1InputPanel.BreakType.None;
			this.CheckListaInativos.CheckAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.CheckListaInativos.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CheckListaInativos.HorizontalAlignment = ((C1.Win.C1InputPanel.ContentAlignment)(2));
			this.CheckListaInativos.Name = "CheckListaInativos";
			this.CheckListaInativos.Text = "Lista inativos";
			this.CheckListaInativos.Width = 101;
			this.CheckListaInativos.CheckedChanged += new System.EventHandler(this.CheckListaInativos_CheckedChanged);
			// 
			// c1GuiaGeral
			// 
			this.c1GuiaGeral.Controls.Add(this.c1GuiaGeralUsuario);
			this.c1GuiaGeral.Controls.Add(this.c1GuiaGeralPerfil);
			this.c1GuiaGeral.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaGeral.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1GuiaGeral.Indent = 1;
			this.c1GuiaGeral.Location = new System.Drawing.Point(0, 0);
			this.c1GuiaGeral.Name = "c1GuiaGeral";
			this.c1GuiaGeral.SelectedTabBold = true;
			this.c1GuiaGeral.Size = new System.Drawing.Size(1276, 754);
			this.c1GuiaGeral.TabIndex = 14;
			this.c1GuiaGeral.TabsSpacing = 5;
			this.c1GuiaGeral.TabStyle = ((C1.Win.C1Command.TabStyleEnum)(6));
			this.c1GuiaGeral.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
			this.c1GuiaGeral.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
			// 
			// c1GuiaGeralUsuario
			// 
			this.c1GuiaGeralUsuario.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
			this.c1GuiaGeralUsuario.Controls.Add(this.c1PainelGradeUsuario);
			this.c1GuiaGeralUsuario.Controls.Add(this.c1PainelUsuario);
			this.c1GuiaGeralUsuario.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaGeralUsuario.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaGeralUsuario.Name = "c1GuiaGeralUsuario";
			this.c1GuiaGeralUsuario.Size = new System.Drawing.Size(1274, 729);
			this.c1GuiaGeralUsuario.TabIndex = 0;
			this.c1GuiaGeralUsuario.Text = "Usuário";
			// 
			// c1PainelGradeUsuario
			// 
			this.c1PainelGradeUsuario.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeUsuario.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelGradeUsuario.Location = new System.Drawing.Point(0, 41);
			this.c1PainelGradeUsuario.Name = "c1PainelGradeUsuario";
			this.c1PainelGradeUsuario.Size = new System.Drawing.Size(1274, 688);
			this.c1PainelGradeUsuario.TabIndex = 13;
			// 
			// c1GuiaGeralPerfil
			// 
			this.c1GuiaGeralPerfil.Controls.Add(this.c1GuiaPerfilItens);
			this.c1GuiaGeralPerfil.Controls.Add(this.panel1);
			this.c1GuiaGeralPerfil.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaGeralPerfil.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaGeralPerfil.Name = "c1GuiaGeralPerfil";
			this.c1GuiaGeralPerfil.Size = new System.Drawing.Size(1274, 729);
			this.c1GuiaGeralPerfil.TabIndex = 1;
			this.c1GuiaGeralPerfil.Text = "Perfil";
			// 
			// c1GuiaPerfilItens
			// 
			this.c1GuiaPerfilItens.Controls.Add(this.c1GuiaPerfilItensArvore);
			this.c1GuiaPerfilItens.Controls.Add(this.c1GuiaPerfilItensEmpresas);
			this.c1GuiaPerfilItens.Controls.Add(this.c1GuiaPerfilItensParametros);
			this.c1GuiaPerfilItens.Controls.Add(this.c1GuiaPerfilItensProgramas);
			this.c1GuiaPerfilItens.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1GuiaPerfilItens.Indent = 1;
			this.c1GuiaPerfilItens.Location = new System.Drawing.Point(0, 281);
			this.c1GuiaPerfilItens.Name = "c1GuiaPerfilItens";
			this.c1GuiaPerfilItens.SelectedTabBold = true;
			this.c1GuiaPerfilItens.Size = new System.Drawing.Size(1274, 448);
			this.c1GuiaPerfilItens.TabIndex = 12;
			this.c1GuiaPerfilItens.TabsSpacing = 5;
			this.c1GuiaPerfilItens.TabStyle = ((C1.Win.C1Command.TabStyleEnum)(6));
			this.c1GuiaPerfilItens.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black;
			this.c1GuiaPerfilItens.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Black;
			// 
			// c1GuiaPerfilItensArvore
			// 
			this.c1GuiaPerfilItensArvore.Controls.Add(this.ArvoreProgramas);
			this.c1GuiaPerfilItensArvore.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaPerfilItensArvore.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaPerfilItensArvore.Name = "c1GuiaPerfilItensArvore";
			this.c1GuiaPerfilItensArvore.Size = new System.Drawing.Size(1272, 423);
			this.c1GuiaPerfilItensArvore.TabIndex = 0;
			this.c1GuiaPerfilItensArvore.Text = "Árvore de Programas";
			// 
			// c1GuiaPerfilItensEmpresas
			// 
			this.c1GuiaPerfilItensEmpresas.Controls.Add(this.c1PainelEmpresas);
			this.c1GuiaPerfilItensEmpresas.Controls.Add(this.c1PainelPerfilEmpresas);
			this.c1GuiaPerfilItensEmpresas.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaPerfilItensEmpresas.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaPerfilItensEmpresas.Name = "c1GuiaPerfilItensEmpresas";
			this.c1GuiaPerfilItensEmpresas.Size = new System.Drawing.Size(1272, 423);
			this.c1GuiaPerfilItensEmpresas.TabIndex = 1;
			this.c1GuiaPerfilItensEmpresas.Text = "Empresas";
			// 
			// c1PainelEmpresas
			// 
			this.c1PainelEmpresas.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1PainelEmpresas.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelEmpresas.Location = new System.Drawing.Point(0, 41);
			this.c1PainelEmpresas.Name = "c1PainelEmpresas";
			this.c1PainelEmpresas.Size = new System.Drawing.Size(1272, 382);
			this.c1PainelEmpresas.TabIndex = 33;
			// 
			// c1GuiaPerfilItensParametros
			// 
			this.c1GuiaPerfilItensParametros.Controls.Add(this.c1PainelParametros);
			this.c1GuiaPerfilItensParametros.Controls.Add(this.c1PainelPerfilParametros);
			this.c1GuiaPerfilItensParametros.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaPerfilItensParametros.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaPerfilItensParametros.Name = "c1GuiaPerfilItensParametros";
			this.c1GuiaPerfilItensParametros.Size = new System.Drawing.Size(1272, 423);
			this.c1GuiaPerfilItensParametros.TabIndex = 2;
			this.c1GuiaPerfilItensParametros.Text = "Parâmetros";
			// 
			// c1PainelParametros
			// 
			this.c1PainelParametros.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1PainelParametros.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelParametros.Location = new System.Drawing.Point(0, 41);
			this.c1PainelParametros.Name = "c1PainelParametros";
			this.c1PainelParametros.Size = new System.Drawing.Size(1272, 382);
			this.c1PainelParametros.TabIndex = 33;
			// 
			// c1GuiaPerfilItensProgramas
			// 
			this.c1GuiaPerfilItensProgramas.Controls.Add(this.c1PainelProgramas);
			this.c1GuiaPerfilItensProgramas.Controls.Add(this.c1PainelPerfilProgramas);
			this.c1GuiaPerfilItensProgramas.Cursor = System.Windows.Forms.Cursors.Default;
			this.c1GuiaPerfilItensProgramas.Location = new System.Drawing.Point(1, 24);
			this.c1GuiaPerfilItensProgramas.Name = "c1GuiaPerfilItensProgramas";
			this.c1GuiaPerfilItensProgramas.Size = new System.Drawing.Size(1272, 423);
			this.c1GuiaPerfilItensProgramas.TabIndex = 3;
			this.c1GuiaPerfilItensProgramas.Text = "Programas";
			// 
			// c1PainelProgramas
			// 
			this.c1PainelProgramas.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1PainelProgramas.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelProgramas.Location = new System.Drawing.Point(0, 41);
			this.c1PainelProgramas.Name = "c1PainelProgramas";
			this.c1PainelProgramas.Size = new System.Drawing.Size(1272, 382);
			this.c1PainelProgramas.TabIndex = 32;
			// 
			// panel1
			// 
			this.panel1.Controls.Add(this.c1PainelPerfil);
			this.panel1.Controls.Add(this.c1InputPanel2);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(1274, 281);
			this.panel1.TabIndex = 11;
			// 
			// c1PainelPerfil
			// 
			this.c1PainelPerfil.Dock = System.Windows.Forms.DockStyle.Fill;
			this.c1PainelPerfil.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.c1PainelPerfil.Location = new System.Drawing.Point(0, 70);
			this.c1PainelPerfil.Name = "c1PainelPerfil";
			this.c1PainelPerfil.Size = new System.Drawing.Size(1274, 211);
			this.c1PainelPerfil.TabIndex = 11;
			// 
			// Form0001
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoScroll = true;
			this.ClientSize = new System.Drawing.Size(1276, 754);
			this.Controls.Add(this.c1GuiaGeral);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "Form0001";
			this.Text = "Cadastro de perfil de acesso";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Form_FormClosed);
			this.Load += new System.EventHandler(this.Form_Load);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilEmpresas)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilParametros)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfilProgramas)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1InputPanel2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1PainelUsuario)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.c1GuiaGeral)).EndInit();
			this.c1GuiaGeral.ResumeLayout(false);
			this.c1GuiaGeralUsuario.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelGradeUsuario)).EndInit();
			this.c1GuiaGeralPerfil.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1GuiaPerfilItens)).EndInit();
			this.c1GuiaPerfilItens.ResumeLayout(false);
			this.c1GuiaPerfilItensArvore.ResumeLayout(false);
			this.c1GuiaPerfilItensEmpresas.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelEmpresas)).EndInit();
			this.c1GuiaPerfilItensParametros.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelParametros)).EndInit();
			this.c1GuiaPerfilItensProgramas.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelProgramas)).EndInit();
			this.panel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.c1PainelPerfil)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion


		#region formulario
		/// <summary>
		/// Only builds the designer layout; all grid creation and data loading happen in Form_Load.
		/// </summary>
		public Form0001()
		{
			InitializeComponent();
		}
		
		/// <summary>
		/// Sets up the form in a fixed order. Grids are created and wired, adapters are built, and
		/// Preenche loads the tables. Primary keys and relations come next and need those tables to
		/// exist. Child grids can bind to the 'sist_perfil.PerfilX' paths only after the relations
		/// exist. AlimentaCombo attaches dropdowns to columns of those bound grids, so it runs
		/// after them. The SelChange handlers are attached last, once every dropdown has its data
		/// source.
		/// </summary>
		void Form_Load(object sender, EventArgs e)
		{
			// The session string goes to Classe and to every adapter factory call below.
			Sessao = BelvebexConecta.Default.Sessao;
			Classe.Sessao = Sessao;
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			_filial = BelvebexConecta.Default.CodigoFilial;
			tituloPrograma = Belvebex.Default.DescricaoPrograma;
			this.Text = tituloPrograma;
			// Grids come from Classe.CriaGrade with the user's style setting and are placed into
			// the designer's empty panels next.
			c1TDBGridUsuario = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			c1TDBGridPerfil = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			c1TDBGridEmpresas = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			c1TDBGridParametros = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
			c1TDBProgramas = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);

			c1PainelGradeUsuario.Controls.Add(c1TDBGridUsuario);
			c1PainelPerfil.Controls.Add(c1TDBGridPerfil);
			c1PainelEmpresas.Controls.Add(c1TDBGridEmpresas);
			c1PainelParametros.Controls.Add(c1TDBGridParametros);
			c1PainelProgramas.Controls.Add(c1TDBProgramas);
			// Grid events are wired here rather than in the designer because the grid objects
			// exist only from this point on.
			c1TDBGridUsuario.OnAddNew += c1TDBGridUsuario_OnAddNew;
			c1TDBGridUsuario.AfterColUpdate += c1TDBGridUsuario_AfterColUpdate;
			c1TDBGridPerfil.OnAddNew += c1TDBGridPerfil_OnAddNew;
            c1TDBGridPerfil.RowColChange += new RowColChangeEventHandler(c1TDBGridPerfil_RowColChange);
            c1TDBGridParametros.AfterColEdit += c1TDBGridParametros_AfterColEdit;
			c1TDBGridParametros.BeforeUpdate += c1TDBGridParametros_BeforeUpdate;
			c1TDBProgramas.OnAddNew += c1TDBProgramas_OnAddNew;
			c1TDBProgramas.AfterColUpdate += c1TDBProgramas_AfterColUpdate;
			// Dropdowns are created the same way and added to the form's Controls before
			// AlimentaCombo and AlimentaComboUsuario attach them to grid columns.
			c1TDBDropDownPrograma = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBDropDownParametro = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBDropDownEmpresaPerfil = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBDropDownEmpresa = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBComboRepresUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBComboEmpresaUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBComboSetorUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			c1TDBComboPerfilUsuario = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo);
			//
			// Inserindo o dropdown nos itens do formulário
			//
			this.Controls.Add(c1TDBDropDownPrograma);
			this.Controls.Add(c1TDBDropDownParametro);
			this.Controls.Add(c1TDBDropDownEmpresaPerfil); 
			this.Controls.Add(c1TDBDropDownEmpresa);
			this.Controls.Add(c1TDBComboRepresUsuario);
			this.Controls.Add(c1TDBComboEmpresaUsuario);
			this.Controls.Add(c1TDBComboSetorUsuario);
			this.Controls.Add(c1TDBComboPerfilUsuario);
			/// /// /// ///
			/// Declaração das instâncias e seleções de dados 
			/// /// /// ///
			adapterPerfil = SControle.SIST_PERFIL(Sessao);
			// Each adapter's filter parameter is set to DBNull before the first Fill; the programs
			// and companies adapters get the same treatment for :perfil below.
			adapterPerfil.SelectCommand.Parameters[":codigo"].Value = System.DBNull.Value;
			
			// The column aliased descricao holds the parameter code, not its text; the dropdown
			// set up in AlimentaCombo translates that code into the description. ChavePK joins the
			// profile padded to 4 digits and the parameter padded to 10, so profile 12 with
			// parameter 5 gives '0012' + '0000000005'. The column order fixes the indices used by
			// the parameter handlers: 1 parametro, 2 descricao, 3 valor, 5 ChavePK.
			string cmmd = "select b.perfil, a.codigo parametro, a.codigo descricao, b.valor, b.parametro parametro_orig,  lpad(to_char(b.perfil),4,'0')||lpad(to_char(a.codigo),10,'0') ChavePK  from sist_usuario_parametro a, sist_perfil_parametros b  where a.codigo = b.parametro  order by a.descricao";
			adapterParametros = SControle.SIST_PERFIL_PARAMETROS(Sessao, cmmd);
			
			adapterProgramas = SControle.SIST_PERFIL_PROGRAMAS(Sessao);
			adapterProgramas.SelectCommand.Parameters[":perfil"].Value = System.DBNull.Value;
			
			adapterEmpresas = SControle.SIST_PERFIL_EMPRESAS(Sessao);
			adapterEmpresas.SelectCommand.Parameters[":perfil"].Value = System.DBNull.Value;
			// Loads the four profile tables and all lookup tables into ds; the primary keys and
			// relations below need those tables to exist.
			Preenche();
			
			//
			// Chaves primárias
			//
			DataColumn[] PrimaryKeyColumnsProg = new DataColumn[1];
			// ChavePk finds the query's ChavePK column because DataColumnCollection falls back to
			// a case-insensitive name match. Rows.Find on these tables uses this single-column
			// key, so every key built in this form must use exactly the same padding as the stored
			// values.
			PrimaryKeyColumnsProg[0] = ds.Tables["sist_perfil_programas"].Columns["ChavePk"];
			ds.Tables["sist_perfil_programas"].PrimaryKey = PrimaryKeyColumnsProg;
			// The view is sorted by programa, so DataView.Find on it, as used in ChecarPrograma,
			// compares against programa and not against ChavePk.
			ds.Tables["sist_perfil_programas"].DefaultView.Sort = "programa";   
			PrimaryKeyColumnsProg[0] = ds.Tables["sist_perfil_empresas"].Columns["ChavePk"];
			ds.Tables["sist_perfil_empresas"].PrimaryKey = PrimaryKeyColumnsProg;
			ds.Tables["sist_perfil_empresas"].DefaultView.Sort = "empresafilial";   
			PrimaryKeyColumnsProg[0] = ds.Tables["sist_perfil_parametros"].Columns["ChavePk"];
			ds.Tables["sist_perfil_parametros"].PrimaryKey = PrimaryKeyColumnsProg;
			ds.Tables["sist_perfil_parametros"].DefaultView.Sort = "descricao";   
			
			//
			// Relacionamentos
			//
			try { ds.Relations.Add("PerfilParametros", ds.Tables["sist_perfil"].Columns["codigo"], ds.Tables["sist_perfil_parametros"].Columns["perfil"]); }
			catch { System.Windows.Forms.MessageBox.Show("Existe parametros do perfil sem o perfil mestre"); }
			
			// By default Relations.Add also creates a foreign-key constraint, so it throws when a
			// child row refers to a profile code missing from sist_perfil. The catch only reports
			// this and loading continues. The relation names are the paths the child grids and
			// navigators bind to.
			try { ds.Relations.Add("PerfilProgramas", ds.Tables["sist_perfil"].Columns["codigo"], ds.Tables["sist_perfil_programas"].Columns["perfil"]); }
			catch { System.Windows.Forms.MessageBox.Show("Existe programas do perfil sem o perfil mestre"); }
			
			try { ds.Relations.Add("PerfilEmpresas", ds.Tables["sist_perfil"].Columns["codigo"], ds.Tables["sist_perfil_empresas"].Columns["perfil"]); }
			catch { System.Windows.Forms.MessageBox.Show("Existe empresas do perfil sem o perfil mestre"); }
			
			//
			//Permissão grid
			//
			c1TDBGridPerfil.SetDataBinding(ds, "sist_perfil");
			// The navigator binds to the same table as the grid, so moving with either changes the
			// current profile row that the child grids and MontaPerfil follow.
			NavSist_perfil.SetDataBinding(ds, "sist_perfil");
			// From here Cols refers to the profile grid's display columns.
			Cols = c1TDBGridPerfil.Splits[0].DisplayColumns;
			c1TDBGridPerfil.Columns["codigo"].Caption = "Código";
			c1TDBGridPerfil.Columns["descricao"].Caption = "Descrição";
			c1TDBGridPerfil.Columns["data_criacao"].Caption = "Data Criação";
			c1TDBGridPerfil.Columns["tipo_liberacao"].Caption = "Tipo Liberação";
			c1TDBGridPerfil.Columns["empresa"].Caption = "Empresa";
			c1TDBGridPerfil.Columns["empresafilial"].Caption = "Empresa/Filial";
			c1TDBGridPerfil.Columns["filial"].Caption = "Filial";
			c1TDBGridPerfil.Columns["permite_chat"].Caption = "Permite Chat";
			c1TDBGridPerfil.Columns["inativa_correntista"].Caption = "Inativa Correntista";
			c1TDBGridPerfil.Columns["possui_privilegios"].Caption = "Possui privilégios";
			Cols["empresafilial"].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["empresafilial"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			c1TDBGridPerfil.ExtendRightColumn = true;
			
			// tipo_liberacao stays bound but hidden. filial and Empresa are hidden as well, and
			// the empresafilial dropdown's SelChange writes their values.
			Cols["tipo_liberacao"].Visible = false;
			
			Cols["codigo"].Width = 90;
			Cols["descricao"].Width = 200;
			// codigo and data_criacao are read-only. OnAddNew fills data_criacao, and codigo stays
			// empty on new rows, which is how MontaPerfil recognises an unsaved profile.
			Cols["codigo"].Locked = true;
			Cols["data_criacao"].Locked = true;
			Cols["empresafilial"].Width = 250;
			Cols["data_criacao"].Width = 80;
			Cols["filial"].Width = 100;
			Cols["permite_chat"].Width = 150;
			Cols["inativa_correntista"].Width = 150;
			Cols["possui_privilegios"].Width = 150;
			Cols["filial"].Visible = false;
			Cols["Empresa"].Visible = false;
			
			// With Translate on, the table stores 'N' or 'S' while the cell shows 'Não' or 'Sim'
			// in a combo. The same pattern repeats for each yes/no column on both grids.
			C1.Win.C1TrueDBGrid.ValueItems itens = c1TDBGridPerfil.Columns["permite_chat"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			itens = c1TDBGridPerfil.Columns["inativa_correntista"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			itens = c1TDBGridPerfil.Columns["possui_privilegios"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			// ButtonAlways shows the combo button on every row instead of only on the cell being
			// edited.
			c1TDBGridPerfil.Splits[0].DisplayColumns["permite_chat"].ButtonAlways = true;
      		c1TDBGridPerfil.Splits[0].DisplayColumns["inativa_correntista"].ButtonAlways = true;
      		c1TDBGridPerfil.Splits[0].DisplayColumns["possui_privilegios"].ButtonAlways = true;
			
			// MontaPerfil runs once here so the tree and the add-new flags match the first profile
			// row. The three Alimenta calls then bind the child grids through the relations, and
			// AlimentaCombo attaches dropdowns to their columns.
			MontaPerfil();
			AlimentaEmpresas();
			AlimentaParametros();
			AlimentaProgramas();
			AlimentaCombo();
			
			
			// The user grid does not take part in the profile relations. PreencheUsuario loads it
			// with the active-only filter unless the checkbox is set, and then it is bound and
			// given its dropdowns.
			adapterUsuarios = SControle.SIST_USUARIO(Sessao);
			adapterUsuarios.SelectCommand.Parameters[":codigo"].Value = System.DBNull.Value;
			PreencheUsuario();
			AlimentaGradeUsuarios();
			AlimentaComboUsuario();
			
			// Styles are applied after every panel and tab exists.
			MeuEstilo();
			// SelChange on the profile's company dropdown copies the chosen company into the
			// profile row. DropDownClose then adds that company to the profile's companies
			// sub-grid if it is missing.
			c1TDBDropDownEmpresaPerfil.SelChange += new CancelEventHandler(c1TDBDropDownEmpresaPerfil_SelChange);
			c1TDBDropDownEmpresaPerfil.DropDownClose += c1TDBDropDownEmpresaPerfil_DropDownClose;
			c1TDBDropDownEmpresa.SelChange += new CancelEventHandler(c1TDBDropDownEmpresa_SelChange);
			c1TDBDropDownParametro.SelChange += new CancelEventHandler(c1TDBDropDownParametro_SelChange);
			c1TDBDropDownPrograma.SelChange += new CancelEventHandler(c1TDBDropDownPrograma_SelChange);
			c1TDBComboEmpresaUsuario.SelChange += new CancelEventHandler(c1TDBComboEmpresaUsuario_SelChange);
			c1TDBComboPerfilUsuario.SelChange += new CancelEventHandler(c1TDBComboPerfilUsuario_SelChange);
		}
		
		/// <summary>
		/// Binds the companies sub-grid and its navigator to the PerfilEmpresas path, so they show
		/// only rows whose perfil equals the selected profile's codigo. The hidden *_orig and
		/// chavepk columns stay in each row, and VerificaEmpresaLiberada writes chavepk by index.
		/// </summary>
		void AlimentaEmpresas()
		{
			c1TDBGridEmpresas.SetDataBinding(ds, "sist_perfil.PerfilEmpresas");
			NavSist_empresas.SetDataBinding(ds, "sist_perfil.PerfilEmpresas");
			Cols = c1TDBGridEmpresas.Splits[0].DisplayColumns;
			
			Cols["perfil"].Visible = false;
			Cols["empresa_orig"].Visible = false;
			Cols["filial_orig"].Visible = false;
			Cols["chavepk"].Visible = false;
			// empresa and filial are locked; only the empresafilial dropdown sets them, through
			// VerificaEmpresaLiberada.
			Cols["empresa"].Locked = true;
			Cols["filial"].Locked = true;
			
			c1TDBGridEmpresas.Columns["empresafilial"].Caption = "Nome da empresa";
			c1TDBGridEmpresas.Columns["empresa"].Caption = "Empresa";
			c1TDBGridEmpresas.Columns["filial"].Caption = "Filial";
			c1TDBGridEmpresas.ExtendRightColumn = true;
			Cols[0].Width = 100;
		}
		/// <summary>
		/// Binds the parameters sub-grid to PerfilParametros. parametro is locked and descricao
		/// carries the code behind the dropdown, so a parameter is chosen only through that
		/// dropdown, which writes the code into both columns.
		/// </summary>
		void AlimentaParametros()
		{
			c1TDBGridParametros.SetDataBinding(ds, "sist_perfil.PerfilParametros");
			navSistPerfilParametros.SetDataBinding(ds, "sist_perfil.PerfilParametros");
			Cols = c1TDBGridParametros.Splits[0].DisplayColumns;
			Cols["perfil"].Visible = false;
			Cols["parametro_orig"].Visible = false;
			Cols["chavepk"].Visible = false;
			c1TDBGridParametros.Columns["parametro"].Caption = "Parâmetro";
			c1TDBGridParametros.Columns["descricao"].Caption = "Descrição";
			c1TDBGridParametros.Columns["valor"].Caption = "Valor";
			c1TDBGridParametros.ExtendRightColumn = true;
			Cols["parametro"].Width = 90;
			Cols["parametro"].Locked = true;
			Cols["descricao"].Width = 500;
			Cols["descricao"].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["descricao"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			
		}
		/// <summary>
		/// Binds the programs sub-grid to PerfilProgramas. data_permissao and login are locked
		/// because OnAddNew, ChecarPrograma and VerificaProgramaLiberado fill them with the current
		/// time and user.
		/// </summary>
		void AlimentaProgramas()
		{
			c1TDBProgramas.SetDataBinding(ds, "sist_perfil.PerfilProgramas");
			NavSist_programas.SetDataBinding(ds, "sist_perfil.PerfilProgramas");
			Cols = c1TDBProgramas.Splits[0].DisplayColumns;
			
			//
			//Permissão grid
			//
			Cols["perfil"].Visible = false;
			Cols["ChavePk"].Visible = false;
			Cols["programa_orig"].Visible = false;
			Cols["login"].Visible = false;
			c1TDBProgramas.Columns["programa"].Caption = "Programa";
			c1TDBProgramas.Columns["data_permissao"].Caption = "Data Permissão";
			c1TDBProgramas.Columns["titulo"].Caption = "Descrição do programa";
			c1TDBProgramas.Columns["login"].Caption = "Login";
			c1TDBProgramas.ExtendRightColumn = true;
			Cols["programa"].Width = 90;
			Cols["data_permissao"].Width = 90;
			Cols["data_permissao"].Locked = true;
			Cols["login"].Width = 90;
			Cols["login"].Locked = true;
			Cols["data_permissao"].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["data_permissao"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
		}
		#endregion		
		
		
		#region Grade Usuario
		/// <summary>
		/// Binds sist_usuario to its grid and navigator and sets up yes/no combos, captions and
		/// widths. The user handlers address cells by number: 4 profile code, 5 company key, 13 and
		/// 14 company and branch codes, 9 and 10 in AfterColUpdate. Reordering the adapter's
		/// columns would shift all of these.
		/// </summary>
		void AlimentaGradeUsuarios()
		{
			c1TDBGridUsuario.SetDataBinding(ds, "sist_usuario");
			NavSist_Usuario.SetDataBinding(ds, "sist_usuario");
			C1.Win.C1TrueDBGrid.ValueItems itens = c1TDBGridUsuario.Columns["permite_chat"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["permite_chat"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["inativa_correntista"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["acesso_completo"].ButtonAlways = true;
      		c1TDBGridUsuario.Splits[0].DisplayColumns["ativo"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["replica_sales"].ButtonAlways = true;


            itens = c1TDBGridUsuario.Columns["exclui_chat"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			c1TDBGridUsuario.Splits[0].DisplayColumns["exclui_chat"].ButtonAlways = true;
			
			itens = c1TDBGridUsuario.Columns["inativa_correntista"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;

            itens = c1TDBGridUsuario.Columns["replica_sales"].ValueItems;
            itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
            itens.Values.Clear();
            itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
            itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
            itens.Translate = true;

            itens = c1TDBGridUsuario.Columns["acesso_completo"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			itens = c1TDBGridUsuario.Columns["ativo"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			itens = c1TDBGridUsuario.Columns["permite_cupom"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
			itens.Translate = true;
			
			// This column maps 'O' to Operador and 'S' to Supervisor, unlike the yes/no columns.
			itens = c1TDBGridUsuario.Columns["tipo_usuario_cupom"].ValueItems;
			itens.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
			itens.Values.Clear();
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("O", "Operador"));
			itens.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Supervisor"));
			itens.Translate = true;
			
			c1TDBGridUsuario.Splits[0].DisplayColumns["permite_cupom"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["tipo_usuario_cupom"].ButtonAlways = true;
			
			
			Cols = c1TDBGridUsuario.Splits[0].DisplayColumns;
			
			// The cell editor of the user grid gets its own colours so the cell being edited
			// stands out.
			c1TDBGridUsuario.Splits[0].EditorStyle.BackColor = Color.Beige;
			c1TDBGridUsuario.Splits[0].EditorStyle.ForeColor = Color.Black;
			
			Cols["empresa"].Visible = false;
			Cols["filial"].Visible = false;
			// senha stays in each row but is never shown.
			Cols["senha"].Visible = false;
			
			c1TDBGridUsuario.Columns["codigo"].Caption = "Código";
			c1TDBGridUsuario.Columns["login"].Caption = "Login";
			c1TDBGridUsuario.Columns["nome_usuario"].Caption = "Nome";
			c1TDBGridUsuario.Columns["email"].Caption = "E-mail";
			c1TDBGridUsuario.Columns["perfil_acesso"].Caption = "Perfil";
			c1TDBGridUsuario.Columns["empresafilial"].Caption = "Empresa/Filial Padrão";
			c1TDBGridUsuario.Columns["acesso_completo"].Caption = "Possui privilégios";
			c1TDBGridUsuario.Columns["repres"].Caption = "Vincular ao Representante";
			c1TDBGridUsuario.Columns["inativa_correntista"].Caption = "Inativa Correntista";
			c1TDBGridUsuario.Columns["setor"].Caption = "Setor";
			c1TDBGridUsuario.Columns["permite_chat"].Caption = "Permite Chat";
			c1TDBGridUsuario.Columns["data_inativo"].Caption = "Data Inativo";
			c1TDBGridUsuario.Columns["ativo"].Caption = "Ativo";
			c1TDBGridUsuario.Columns["exclui_chat"].Caption = "Exclui Chat";
			c1TDBGridUsuario.Columns["ddd_fone"].Caption = "DDD";
			c1TDBGridUsuario.Columns["fone"].Caption = "Telefone";
			c1TDBGridUsuario.Columns["permite_cupom"].Caption = "Permite cupom";
			c1TDBGridUsuario.Columns["tipo_usuario_cupom"].Caption = "Quanto ao cupom";
			c1TDBGridUsuario.Columns["replica_sales"].Caption = "Replica Sales";
			
			c1TDBGridUsuario.ExtendRightColumn = true;
			
			Cols["codigo"].Width = 60;
			Cols["login"].Width = 80;
			Cols["email"].Width = 200;
			Cols["repres"].Width = 200;
			
			Cols["setor"].Width = 200;
			Cols["nome_usuario"].Width = 200;
			Cols["empresafilial"].Width = 200;
			Cols["perfil"].Width = 200;
			Cols["permite_chat"].Width = 70;
			Cols["ativo"].Width = 60;
			Cols["data_inativo"].Width = 70;
			Cols["exclui_chat"].Width = 70;
			Cols["ddd_fone"].Width = 70;
			Cols["fone"].Width = 100;
			Cols["permite_cupom"].Width = 90;
			Cols["tipo_usuario_cupom"].Width = 100;
			Cols["replica_sales"].Width = 100;
			Cols["data_inativo"].Locked = true;
			Cols["data_inativo"].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["data_inativo"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["setor"].Style.HorizontalAlignment = AlignHorzEnum.Center;
      		Cols["setor"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["perfil"].Style.HorizontalAlignment = AlignHorzEnum.Center;
      		Cols["perfil"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols["repres"].Style.HorizontalAlignment = AlignHorzEnum.Center;
      		Cols["repres"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

		}
		/// <summary>
		/// Attaches lookup dropdowns to the profile grid and its sub-grids. For each one,
		/// ValueMember is the stored code and DisplayMember the text, and ValueTranslate together
		/// with ValueItems.Translate make the cell show the text while the row keeps the code. The
		/// Cols[n] positions follow the lookup queries in Preenche.
		/// </summary>
		void AlimentaCombo()
		{
			/// /// ///
			/// Combo programas
			/// /// ///
			DataColumn[] PrimaryKeyColumnsProg = new DataColumn[1];
			// The programs lookup needs a key on codigo because VerificaProgramaLiberado finds
			// programs in it with Rows.Find.
			PrimaryKeyColumnsProg[0] = ds.Tables["sist_combo_programas"].Columns["codigo"];
			ds.Tables["sist_combo_programas"].PrimaryKey = PrimaryKeyColumnsProg;
			ds.Tables["sist_combo_programas"].DefaultView.Sort = "titulo";
			c1TDBDropDownPrograma.Width = 500;
			c1TDBDropDownPrograma.DataSource = ds.Tables["sist_combo_programas"];
			c1TDBProgramas.Columns["titulo"].DropDown = c1TDBDropDownPrograma;
			c1TDBDropDownPrograma.ValueMember = "codigo";
			c1TDBDropDownPrograma.DisplayMember = "titulo";
			(c1TDBProgramas.Columns["titulo"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBDropDownPrograma.ValueTranslate = true;
			c1TDBDropDownPrograma.ExtendRightColumn = true;
			Cols = c1TDBDropDownPrograma.DisplayColumns;
			Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].Width = 90;
			Cols[1].Width = 500;
			c1TDBDropDownPrograma.Columns["codigo"].Caption = "Código";
			c1TDBDropDownPrograma.Columns["titulo"].Caption = "Descrição";
			/// /// ///
			/// Combo parametros
			/// /// ///
			c1TDBDropDownParametro.Width = 500;
			c1TDBDropDownParametro.DataSource = ds.Tables["sist_combo_parametros"];
			c1TDBGridParametros.Columns["descricao"].DropDown = c1TDBDropDownParametro;
			c1TDBDropDownParametro.ValueMember = "codigo";
			c1TDBDropDownParametro.DisplayMember = "descricao";
			(c1TDBGridParametros.Columns["descricao"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBDropDownParametro.ValueTranslate = true;
			c1TDBDropDownParametro.ExtendRightColumn = true;
			Cols = c1TDBDropDownParametro.DisplayColumns;
			Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].Width = 90;
			Cols[1].Width = 500;
			c1TDBDropDownParametro.Columns["codigo"].Caption = "Código";
			c1TDBDropDownParametro.Columns["descricao"].Caption = "Descrição";
			/// /// ///
			/// Combo empresas
			/// /// ///
			c1TDBDropDownEmpresa.Width = 500;
			// Both company dropdowns share sist_combo_empresa; one serves the companies sub-grid
			// and the other the profile grid's EmpresaFilial column.
			c1TDBDropDownEmpresa.DataSource = ds.Tables["sist_combo_empresa"];
			c1TDBDropDownEmpresaPerfil.Width = 500;
			c1TDBDropDownEmpresaPerfil.DataSource = ds.Tables["sist_combo_empresa"];
			Cols = c1TDBDropDownEmpresa.DisplayColumns;
			Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].Width = 90;
			Cols[1].Width = 90;
			Cols[2].Width = 500;
			// Column 3 is the six-digit EmpresaFilial key. It is hidden, but
			// c1TDBDropDownEmpresaPerfil_SelChange still reads it through Columns[3].
			Cols[3].Visible = false;
			c1TDBDropDownEmpresa.Columns["Empresa"].Caption = "Empresa";
			c1TDBDropDownEmpresa.Columns["filial"].Caption = "Filial";
			c1TDBDropDownEmpresa.Columns["fantasia"].Caption = "Nome da Empresa";
			
			Cols = c1TDBDropDownEmpresaPerfil.DisplayColumns;
			Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far;
			Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;
			Cols[0].Width = 90;
			Cols[1].Width = 90;
			Cols[2].Width = 500;
			Cols[3].Visible = false;
			c1TDBDropDownEmpresaPerfil.Columns["Empresa"].Caption = "Empresa";
			c1TDBDropDownEmpresaPerfil.Columns["filial"].Caption = "Filial";
			c1TDBDropDownEmpresaPerfil.Columns["fantasia"].Caption = "Nome da Empresa";
			
			// The stored value is EmpresaFilial: company 1 and branch 2 give '001' + '002' =
			// '001002', the same format that OnAddNew writes.
			c1TDBGridEmpresas.Columns["empresafilial"].DropDown = c1TDBDropDownEmpresa;
			c1TDBDropDownEmpresa.ValueMember = "EmpresaFilial";
			c1TDBDropDownEmpresa.DisplayMember = "fantasia";
			(c1TDBGridEmpresas.Columns["empresafilial"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBDropDownEmpresa.ValueTranslate = true;
			c1TDBDropDownEmpresa.ExtendRightColumn = true;
			
			c1TDBGridPerfil.Columns["EmpresaFilial"].DropDown = c1TDBDropDownEmpresaPerfil;
			c1TDBDropDownEmpresaPerfil.ValueMember = "EmpresaFilial";
			c1TDBDropDownEmpresaPerfil.DisplayMember = "fantasia";
			(c1TDBGridPerfil.Columns["EmpresaFilial"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBDropDownEmpresaPerfil.ValueTranslate = true;
			c1TDBDropDownEmpresaPerfil.ExtendRightColumn = true;
			
			 //permite edição da coluna - mas só ao clicar não na coluna toda			
      		c1TDBGridPerfil.Splits[0].DisplayColumns["empresafilial"].ButtonAlways = true;
      		c1TDBGridEmpresas.Splits[0].DisplayColumns["empresafilial"].ButtonAlways = true;
      		c1TDBGridParametros.Splits[0].DisplayColumns["descricao"].ButtonAlways = true;      		
      		c1TDBProgramas.Splits[0].DisplayColumns["titulo"].ButtonAlways = true;

			

		}
		/// <summary>
		/// Attaches the company, representative, profile and sector dropdowns to the user grid. The
		/// profile dropdown's hidden columns still feed c1TDBComboPerfilUsuario_SelChange by index,
		/// in the order of its Preenche query.
		/// </summary>
		void AlimentaComboUsuario()
		{	
			/// /// ///
			/// Combo empresas Usuario
			/// /// ///
			c1TDBComboEmpresaUsuario.Width = 500;
			// In this lookup, fantasia has '(empresa/filial)' appended, so the display text shows
			// the codes as well.
			c1TDBComboEmpresaUsuario.DataSource = ds.Tables["sist_combo_empresa_usuario"];
			Cols = c1TDBComboEmpresaUsuario.DisplayColumns;
			Cols[0].Width = 90;
			Cols[1].Width = 90;
			Cols[2].Width = 500;
			Cols["EmpresaFilial"].Visible = false;
			c1TDBComboEmpresaUsuario.Columns["Empresa"].Caption = "Empresa";
			c1TDBComboEmpresaUsuario.Columns["filial"].Caption = "Filial";
			c1TDBComboEmpresaUsuario.Columns["fantasia"].Caption = "Nome da Empresa";
			c1TDBGridUsuario.Columns["empresafilial"].DropDown = c1TDBComboEmpresaUsuario;
			c1TDBComboEmpresaUsuario.ValueMember = "EmpresaFilial";
			c1TDBComboEmpresaUsuario.DisplayMember = "fantasia";
			(c1TDBGridUsuario.Columns["empresafilial"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBComboEmpresaUsuario.ValueTranslate = true;
			c1TDBComboEmpresaUsuario.ExtendRightColumn = true;
			/// /// ///
			/// Combo representantes Usuario
			/// /// ///
			c1TDBComboRepresUsuario.Width = 500;
			// Representatives come from v_coml_repres, limited to rows whose baixa is null.
			c1TDBComboRepresUsuario.DataSource = ds.Tables["sist_combo_repres_usuario"];
			Cols = c1TDBComboRepresUsuario.DisplayColumns;
			Cols[0].Width = 90;
			Cols[1].Width = 500;
			c1TDBComboRepresUsuario.Columns["codigo"].Caption = "Código";
			c1TDBComboRepresUsuario.Columns["nome"].Caption = "Nome do representante";
			c1TDBGridUsuario.Columns["repres"].DropDown = c1TDBComboRepresUsuario;
			c1TDBComboRepresUsuario.ValueMember = "codigo";
			c1TDBComboRepresUsuario.DisplayMember = "nome";
			(c1TDBGridUsuario.Columns["repres"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBComboRepresUsuario.ValueTranslate = true;
			c1TDBComboRepresUsuario.ExtendRightColumn = true;
			
			/// /// ///
			/// Combo perfil Usuario
			/// /// ///
			c1TDBComboPerfilUsuario.Width = 500;
			c1TDBComboPerfilUsuario.DataSource = ds.Tables["sist_combo_perfil_usuario"];
			Cols = c1TDBComboPerfilUsuario.DisplayColumns;
			Cols[0].Width = 90;
			Cols[1].Width = 500;
			// These columns stay in the lookup only so SelChange can copy them into the user row.
			Cols["possui_privilegios"].Visible = false;
			Cols["empresa"].Visible = false;
			Cols["filial"].Visible = false;
			Cols["empresafilial"].Visible = false;
			Cols["inativa_correntista"].Visible = false;
			Cols["permite_chat"].Visible = false;
			c1TDBComboPerfilUsuario.Columns["codigo"].Caption = "Código";
			c1TDBComboPerfilUsuario.Columns["descricao"].Caption = "Descrição";
			c1TDBGridUsuario.Columns["perfil_acesso"].DropDown = c1TDBComboPerfilUsuario;
			c1TDBComboPerfilUsuario.ValueMember = "codigo";
			// DisplayMember is the query column "descricao".
			c1TDBComboPerfilUsuario.DisplayMember = "descricao";
			(c1TDBGridUsuario.Columns["perfil_acesso"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBComboPerfilUsuario.ValueTranslate = true;
			c1TDBComboPerfilUsuario.ExtendRightColumn = true;
			/// /// ///
			/// Combo setor Usuario
			/// /// ///
			c1TDBComboSetorUsuario.Width = 500;
			c1TDBComboSetorUsuario.DataSource = ds.Tables["sist_combo_setor_usuario"];
			Cols = c1TDBComboSetorUsuario.DisplayColumns;
			Cols[0].Width = 90;
			Cols[1].Width = 500;
			c1TDBComboSetorUsuario.Columns["codigo"].Caption = "Código";
			c1TDBComboSetorUsuario.Columns["descricao"].Caption = "Descrição";
			c1TDBGridUsuario.Columns["setor"].DropDown = c1TDBComboSetorUsuario;
			c1TDBComboSetorUsuario.ValueMember = "codigo";
			c1TDBComboSetorUsuario.DisplayMember = "descricao";
			(c1TDBGridUsuario.Columns["setor"] as C1DataColumn).ValueItems.Translate = true;
			c1TDBComboSetorUsuario.ValueTranslate = true;
			c1TDBComboSetorUsuario.ExtendRightColumn = true;
			
			 //permite edição da coluna - mas só ao clicar não na coluna toda			
      		c1TDBGridUsuario.Splits[0].DisplayColumns["setor"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["perfil_acesso"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["repres"].ButtonAlways = true;
			c1TDBGridUsuario.Splits[0].DisplayColumns["empresafilial"].ButtonAlways = true;
		}
		#endregion

		/// <summary>
		/// After the form closes, disposes the tree, the DataSet and finally the form itself.
		/// </summary>
		void Form_FormClosed(object sender, FormClosedEventArgs e)
		{
			ArvoreProgramas.Dispose();
			ds.Dispose();
			
			this.Dispose();
		}

		/// <summary>
		/// Rebuilds the three-level program tree (module, type, program) for PerfilConsultado from
		/// one query ordered by module, type label and title. Rows arrive grouped, so the loop
		/// opens a new node only when the module text or the type prefix differs from the previous
		/// row. A program is checked when the outer join found a sist_perfil_programas row for this
		/// profile.
		/// </summary>
		public void MontaArvore()
		{
			string SettTreeViewPropertiesUi = "";
			string SettTreeViewPropertiesUt = "";
			TreeNode treePai = null;
			TreeNode treeFilho = null;
			TreeNode treeNeto;
      		string TituloTipoEstrutura = "";
			// Temporary DataSet used only for this query; it is cleared and disposed after the
			// loop.
			DataSet zzggddDs = new DataSet();
			ArvoreProgramas.Nodes.Clear();
			// A profile of -1 leaves the tree cleared and runs no query.
			if (PerfilConsultado == -1 ) {} else {
			MontandoArvore = true;
				OracleConnection _ConexaoBd = Classe.ConexaoBanco();
				OracleDataAdapter _ConexaoDbSettTreeViewProperties;
				// /// /// /// /// /// ///
				// Monta os nós da árvore
				// /// /// /// /// /// ///
				string CmdSettTreeViewProperties = "select z.codigo codigo_modulo, z.descricao desc_modulo, a.tipo,  decode(a.tipo, 'P','Cadastros e Processos','C','Consultas','R','Relatórios','G','Relatórios') tipo_programa,  a.codigo, lpad(to_char(a.codigo),4,'0')||'-'||ltrim(a.titulo) titulo,  decode(d.perfil, null, 'N', 'S') Programa_liberado, d.perfil  from sist_modulos_05 z, sist_programas a, sist_solrotec_modulos c, sist_perfil_programas d  where z.codigo = a.modulo_05  and z.codigo = c.modulo  and :cnpj_contrato = c.cnpj_contrato  and a.codigo = d.programa(+)  and :perfil = d.perfil(+)  order by z.descricao, decode(a.tipo, 'P','Cadastros e Processos','C','Consultas','R','Relatórios','G','Relatórios'), a.titulo";
				// Only modules tied to the contract CNPJ from the settings are listed. decode
				// turns P, C, R and G into labels, with both R and G becoming 'Relatórios'. titulo
				// is the code padded to four digits, a dash and the title, for example
				// '0012-Clientes'.
				try {
					_ConexaoBd.Open();
					_ConexaoDbSettTreeViewProperties = new OracleDataAdapter(CmdSettTreeViewProperties, _ConexaoBd);
					// A null CNPJ setting is sent as DBNull, which equals nothing in SQL, so no
					// module matches.
					_ConexaoDbSettTreeViewProperties.SelectCommand.Parameters.AddWithValue(":cnpj_contrato", (object) BelvebexConecta.Default.CnpjContrato ?? System.DBNull.Value);
					_ConexaoDbSettTreeViewProperties.SelectCommand.Parameters.AddWithValue(":perfil", PerfilConsultado);
					_ConexaoDbSettTreeViewProperties.Fill(zzggddDs, "sist_programas");

					// The connection closes right after Fill; the tree loop reads only the
					// in-memory table.
					_ConexaoBd.Close();
					// BeginUpdate stops repainting while nodes are added; the matching EndUpdate
					// runs after the try block.
					ArvoreProgramas.BeginUpdate();
					for (int _rwSettTreeViewProperties = 0; _rwSettTreeViewProperties <= zzggddDs.Tables["sist_programas"].Rows.Count - 1; _rwSettTreeViewProperties++) {
						
						// A change of module text starts a new module node and resets the type
						// tracker. The first type under each module therefore gets its own node
						// even when it equals the last type of the previous module.
						if (SettTreeViewPropertiesUi == "" || SettTreeViewPropertiesUi != zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["desc_modulo"].ToString()) {
							SettTreeViewPropertiesUi = Convert.ToString(zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["desc_modulo"].ToString());
							SettTreeViewPropertiesUt = "";
							
							treePai = ArvoreProgramas.Nodes.Add(zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["desc_modulo"].ToString());
						
						
							// Tags hold a three-letter prefix plus a code: MOD for modules, TIP
							// for types, PRG for programs. ArvoreProgramas_AfterCheck touches the
							// table only for PRG.
							treePai.Tag = "MOD" + zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["codigo_modulo"];
							treePai.Text = zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["desc_modulo"].ToString();
							treePai.ForeColor = Color.Olive;
						}
						
						try {
							// Types are grouped by the first three letters of the label, so R and
							// G programs share one 'Rel' node. A label shorter than three
							// characters, such as the empty label of an unmapped tipo, throws
							// here. The error is shown and TituloTipoEstrutura keeps its previous
							// value.
							TituloTipoEstrutura = zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["tipo_programa"].ToString().Substring(0, 3);
						}catch(Exception ex){
							MessageBox.Show("Programa: " + zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["codigo"] + "-" + ex ,"ERRO na seleção Tipo Tabela: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
						}
						
						if (SettTreeViewPropertiesUt == "" || SettTreeViewPropertiesUt != TituloTipoEstrutura) {
							try {
								SettTreeViewPropertiesUt = TituloTipoEstrutura;
								
								treeFilho = treePai.Nodes.Add(TituloTipoEstrutura);
							
								treeFilho.Tag = "TIP" + zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["tipo"];
								treeFilho.Text = zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["tipo_programa"].ToString();
								treeFilho.ForeColor = Color.Olive;
							} catch(Exception ex) {
								MessageBox.Show(ex + zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["codigo"].ToString(),"ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
							}
						}
						
						// Each row adds exactly one program node under the current type node.
						treeNeto = treeFilho.Nodes.Add(zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["titulo"].ToString());
						
						treeNeto.Tag = "PRG" + zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["codigo"];
						treeNeto.Text = zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["titulo"].ToString();
						treeNeto.ForeColor = Color.Black;
						
						// Setting Checked raises AfterCheck. Its parent and child propagation
						// still runs during the build, while MontandoArvore stops only
						// ChecarPrograma.
						if (zzggddDs.Tables["sist_programas"].Rows[_rwSettTreeViewProperties]["programa_liberado"].ToString() == "S") {
							treeNeto.Checked = true;
						} else {
							treeNeto.Checked = false;
						}
					}
				} catch(Exception ex) {
					_ConexaoBd.Close();
					_ConexaoBd.Dispose();
					MessageBox.Show(ex.ToString(), "ERRO: ",MessageBoxButtons.OK, MessageBoxIcon.Hand);
				} finally {
					_ConexaoBd.Close();
					_ConexaoBd.Dispose();
					// The flag is reset in finally, so later clicks reach ChecarPrograma even when
					// the build failed.
					MontandoArvore = false;
				}

				zzggddDs.Clear();
				zzggddDs.Dispose();
				ArvoreProgramas.EndUpdate();
			}
		}
		/// <summary>
		/// Mirrors one program check box into sist_perfil_programas for PerfilConsultado. The key
		/// is the profile padded to 4 digits plus the program padded to 5: profile 12 and program
		/// 345 give '0012' + '00345' = '001200345'. Unchecking an existing row marks it deleted,
		/// and checking a missing one appends a row through the programs grid. Nothing reaches the
		/// database until BtGravar.
		/// </summary>
		private void ChecarPrograma(decimal Programa, bool checado, string Titulo)
		{
			if (!MontandoArvore) {
				string _chave = PerfilConsultado.ToString().PadLeft(4, '0') + Programa.ToString().PadLeft(5, '0');
				DataRow findRow = ds.Tables["sist_perfil_programas"].Rows.Find(_chave);
				// A hit from either lookup counts as present, so checking never adds a row when
				// either lookup already matches.
				int procurar = ds.Tables["sist_perfil_programas"].DefaultView.Find(_chave);
				if (findRow != null || procurar != -1) {
					if (checado == false) {
						try {
							// Delete marks the row deleted so the adapter removes it on save.
							// When procurar matched but findRow is null, this throws and the
							// exception is swallowed.
							findRow.Delete();
						} catch {
							
						}
					}
				} else {
					if (checado == true) {
						// MoveLast followed by Row + 1 puts the grid on its add-new row, so the
						// values written below go into a new row of the profile's programs view.
						c1TDBProgramas.MoveLast();
						c1TDBProgramas.Row += 1;
						
						c1TDBProgramas.Select();
						c1TDBProgramas.Columns["ChavePk"].Text = _chave;
						c1TDBProgramas.Columns["programa"].Text = Programa.ToString();
						c1TDBProgramas.Columns["data_permissao"].Text = System.DateTime.Now.ToString();
						c1TDBProgramas.Columns["titulo"].Text = Titulo;
						c1TDBProgramas.Columns["login"].Text = BelvebexConecta.Default.CodigoUsuario;
					}
				}
			}
		}

		/// <summary>
		/// Runs on every row or column move in the profile grid, so each move calls MontaPerfil
		/// and, for a saved profile, runs the tree query again.
		/// </summary>
		void c1TDBGridPerfil_RowColChange(object sender, RowColChangeEventArgs e)
		{
			MontaPerfil();
		}
		
		/// <summary>
		/// Decides from the current profile row whether child editing is allowed. Column 0 is
		/// codigo and column 1 descricao. An empty code with a description is a profile typed but
		/// not yet saved, so adding is turned off on all four grids and the tree is emptied. A code
		/// such as '7' turns adding back on, sets PerfilConsultado to 7 and rebuilds the tree. A
		/// row with neither value changes nothing.
		/// </summary>
		void MontaPerfil()
		{
			if(((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 0]).ToString().Length==0 && ((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 1]).ToString().Length!=0){
				c1TDBGridPerfil.AllowAddNew = false;
				c1TDBGridParametros.AllowAddNew = false;
		      	c1TDBGridEmpresas.AllowAddNew = false;
		      	c1TDBProgramas.AllowAddNew = false;
				ArvoreProgramas.Nodes.Clear();
			}else{
				if(((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 0]).ToString().Length!=0){
					c1TDBGridPerfil.AllowAddNew = true;
					c1TDBGridParametros.AllowAddNew = true;
				    c1TDBGridEmpresas.AllowAddNew = true;
				    c1TDBProgramas.AllowAddNew = true;
					// Convert.ToDecimal throws if the code cell holds non-numeric text.
					PerfilConsultado = Convert.ToDecimal(((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 0]).ToString());
					MontaArvore();
				}
			}
		}
		/// <summary>
		/// Handles check box changes in the tree. PRG nodes are first mirrored into the programs
		/// table. Checking a node then checks its children, and checks its parent once every
		/// sibling is checked; unchecking a node unchecks its parent and all of its children. Each
		/// child change re-enters this handler, so checking a module cascades through its types
		/// down to the programs.
		/// </summary>
		void ArvoreProgramas_AfterCheck(object sender, TreeViewEventArgs e)
		{
			
			decimal Programa;
			string Titulo;
			if (e.Node.Tag.ToString().Substring(0, 3) == "PRG") {
				// Tag 'PRG345' yields program 345. Dropping the first five characters of the text
				// '0345-Clientes' removes the padded code and dash from the query's titulo,
				// leaving 'Clientes'.
				Programa = decimal.Parse(e.Node.Tag.ToString().Substring(3, e.Node.Tag.ToString().Length - 3));
				Titulo = e.Node.Text.Substring(5, e.Node.Text.Length - 5);
				ChecarPrograma(Programa, e.Node.Checked, Titulo);
			}

			if (e.Node.Checked) {
				//Buscar Filhos
				if (e.Node.Nodes.Count > 0) {
					foreach (TreeNode itemFilho in e.Node.Nodes) {
						if (!itemFilho.Checked) {
							itemFilho.Checked = true;
						}
					}
				}
				//Atualizar Pai
				if (e.Node.Parent != null) {
					bool TodosFilhos = true;
					foreach (TreeNode itemBrother in e.Node.Parent.Nodes) {
						if (!itemBrother.Checked) {
							TodosFilhos = false;
							break;
						}
					}
					if (TodosFilhos) {
						// The handler is detached while the parent is checked, so this code does
						// not run for the parent; the parent's children are not revisited and the
						// grandparent is not re-evaluated.
						ArvoreProgramas.AfterCheck -= new TreeViewEventHandler(this.ArvoreProgramas_AfterCheck);

						e.Node.Parent.Checked = true;

						ArvoreProgramas.AfterCheck += new TreeViewEventHandler(this.ArvoreProgramas_AfterCheck);
					}
				}
			} else {
				//Desmarcar Pais
				if (e.Node.Parent != null) {
					// With the handler detached, unchecking the parent neither unchecks this
					// node's siblings nor propagates any higher.
					ArvoreProgramas.AfterCheck -= new TreeViewEventHandler(this.ArvoreProgramas_AfterCheck);

					e.Node.Parent.Checked = false;

					ArvoreProgramas.AfterCheck += new TreeViewEventHandler(this.ArvoreProgramas_AfterCheck);
				}
				//Buscar Filhos
				if (e.Node.Nodes.Count > 0) {
					// Each child uncheck re-enters this handler, so the program rows under a type
					// or module node are deleted one at a time.
					foreach (TreeNode itemFilho in e.Node.Nodes) {
						if (itemFilho.Checked) {
							itemFilho.Checked = false;
						}
					}
				}
			}
		}
		
		#region Perfil Cadastro
		
		/// <summary>
		/// After a Yes answer, sends the profile table first and then the parameter, program and
		/// company tables through their adapters, so new profile rows reach the database before the
		/// rows that refer to them. An exception stops the sequence and is shown; tables already
		/// sent stay sent. Everything is then reloaded through BtRefresh_Click.
		/// </summary>
		void BtGravar_Click(object sender, EventArgs e)
		{
			try {
				DialogResult r = DialogResult.No;
				r = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				if (r == DialogResult.Yes) {
					adapterPerfil.Update(ds.Tables["sist_perfil"]);
					adapterParametros.Update(ds.Tables["sist_perfil_parametros"]);
					adapterProgramas.Update(ds.Tables["sist_perfil_programas"]);
					adapterEmpresas.Update(ds.Tables["sist_perfil_empresas"]);
					
					// AcceptChanges marks the remaining rows as unchanged; the refresh that
					// follows clears and refills these tables anyway.
					ds.Tables["sist_perfil_empresas"].AcceptChanges();
					ds.Tables["sist_perfil_programas"].AcceptChanges();
					ds.Tables["sist_perfil_parametros"].AcceptChanges();
					ds.Tables["sist_perfil"].AcceptChanges();
					BtRefresh_Click(null, null);
					//liberando após preenchimento para que não salve registros vazios.
					c1TDBGridPerfil.AllowAddNew = true;
					c1TDBGridParametros.AllowAddNew = true;
					c1TDBGridEmpresas.AllowAddNew = true;
					c1TDBProgramas.AllowAddNew = true;
					MessageBox.Show("Cadastro salvo com sucesso");
				}
			} catch(Exception ex) {
				MessageBox.Show(ex.ToString(), "ERRO: ",MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}
		/// <summary>
		/// Fills the four profile tables from the adapters built in Form_Load, then creates a new
		/// SQL_CONSULTA adapter for each lookup and fills its sist_combo_* table. Fill adds rows to
		/// a table that already exists; on keyed tables a matching key overwrites the row instead.
		/// For that reason every caller after Form_Load clears the tables first.
		/// </summary>
		void Preenche()
		{
			adapterPerfil.Fill(ds, "sist_perfil");
			adapterParametros.Fill(ds, "sist_perfil_parametros");
			adapterProgramas.Fill(ds, "sist_perfil_programas");
			adapterEmpresas.Fill(ds, "sist_perfil_empresas");
			String cmm = "";
			cmm = "select a.empresa, a.filial,  a.fantasia||' ('||trim(a.empresa)||'/'||trim(a.filial)||') ' fantasia,  lpad(to_char(a.empresa),3,'0')||lpad(to_char(a.filial),3,'0') EmpresaFilial  from sist_empresa a  order by a.fantasia ";
			adapterComboEmpresaUsuario = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboEmpresaUsuario.Fill(ds, "sist_combo_empresa_usuario");
			cmm = "select codigo, nome  from v_coml_repres  where baixa is null  order by nome ";
			adapterComboRepresUsuario = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboRepresUsuario.Fill(ds, "sist_combo_repres_usuario");
			// This lookup carries the columns that c1TDBComboPerfilUsuario_SelChange copies into a
			// user row, in the order that handler reads them by index.
			cmm = "select codigo, descricao, possui_privilegios, empresa, filial,  lpad(to_char(empresa),3,'0')||lpad(to_char(filial),3,'0') EmpresaFilial,  inativa_correntista, permite_chat  from sist_perfil  order by descricao ";
			adapterComboPerfilUsuario = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboPerfilUsuario.Fill(ds, "sist_combo_perfil_usuario");
			cmm = "select codigo, descricao  from rhum_setor  order by descricao ";
			adapterComboSetorUsuario = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboSetorUsuario.Fill(ds, "sist_combo_setor_usuario");
			cmm = "select codigo, titulo from sist_programas  order by titulo ";
			adapterComboProgramas = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboProgramas.Fill(ds, "sist_combo_programas");
			cmm = "select codigo, descricao from sist_usuario_parametro  order by descricao ";
			adapterComboParametros = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboParametros.Fill(ds, "sist_combo_parametros");
			cmm = "select empresa, filial, fantasia, lpad(to_char(empresa), 3,'0')||lpad(to_char(filial),3,'0') Empresafilial from sist_empresa  order by fantasia ";
			adapterComboEmpresas = SControle.SQL_CONSULTA(Sessao, cmm);
			adapterComboEmpresas.Fill(ds, "sist_combo_empresa");
		}
		/// <summary>
		/// Panels and tabs take their visual style from the user's style setting through Classe.
		/// </summary>
		void MeuEstilo()
		{
			//estilo
			c1PainelPerfilParametros.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);
			c1InputPanel2.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);
			c1PainelPerfilProgramas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);
			c1PainelPerfilEmpresas.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);
			c1PainelUsuario.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo);
			c1GuiaGeral.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo);
			c1GuiaPerfilItens.VisualStyle = Classe.EstiloGuia(BelvebexConecta.Default.MeuEstilo);
		}
		/// <summary>
		/// Reloads sist_usuario. With 'Lista inativos' checked, :ativo is sent as DBNull; otherwise
		/// it is 'S'. The Clear is wrapped because on the first call from Form_Load the table does
		/// not exist yet, and the lookup returns null.
		/// </summary>
		void PreencheUsuario()
		{
			if (CheckListaInativos.Checked) {
				adapterUsuarios.SelectCommand.Parameters[":ativo"].Value = System.DBNull.Value;
			} else {
				adapterUsuarios.SelectCommand.Parameters[":ativo"].Value = "S";
			}
			try
			{
				ds.Tables["sist_usuario"].Clear();
			}
			catch
			{
			}
			adapterUsuarios.Fill(ds, "sist_usuario");
		}
		/// <summary>
		/// Child tables are cleared before sist_perfil because the relations' foreign-key
		/// constraints refuse to clear a parent table that still has child rows. The lookups are
		/// cleared too, then Preenche refills everything and MontaPerfil reads the current profile
		/// row again. Unsaved edits in these tables are lost.
		/// </summary>
		void BtRefresh_Click(object sender, EventArgs e)
		{
			ds.Tables["sist_perfil_empresas"].Clear();
			ds.Tables["sist_perfil_programas"].Clear();
			ds.Tables["sist_perfil_parametros"].Clear();
			ds.Tables["sist_perfil"].Clear();
			ds.Tables["sist_combo_empresa_usuario"].Clear();
			ds.Tables["sist_combo_repres_usuario"].Clear();
			ds.Tables["sist_combo_perfil_usuario"].Clear();
			ds.Tables["sist_combo_setor_usuario"].Clear();
			ds.Tables["sist_combo_programas"].Clear();
			ds.Tables["sist_combo_parametros"].Clear();
			ds.Tables["sist_combo_empresa"].Clear();
			Preenche();
			MontaPerfil();
			//liberando após preenchimento para que não salve registros vazios.
			c1TDBGridPerfil.AllowAddNew = true;
			c1TDBGridParametros.AllowAddNew = true;
		    c1TDBGridEmpresas.AllowAddNew = true;
		    c1TDBProgramas.AllowAddNew = true;
		}
		/// <summary>
		/// Fills defaults on a new profile row by column index: 2 the creation time as text, 4 the
		/// session's company/branch key, 5 and 6 the raw codes, and 'S', 'N', 'N' in 7 to 9.
		/// Company 1 with branch 2 gives the key '001' + '002' = '001002'. Adding is then turned
		/// off on all four grids until MontaPerfil reaches a saved profile or a save or refresh
		/// turns it back on.
		/// </summary>
		void c1TDBGridPerfil_OnAddNew(object sender, EventArgs e)
		{
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 2] = System.DateTime.Now.ToString();
			string _empfil = BelvebexConecta.Default.CodigoEmpresa.ToString().PadLeft(3,'0') + BelvebexConecta.Default.CodigoFilial.ToString().PadLeft(3,'0');
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 4] = _empfil;
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 5] = BelvebexConecta.Default.CodigoEmpresa;
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 6] = BelvebexConecta.Default.CodigoFilial;
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 7] = "S";
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 8] = "N";
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 9] = "N";
			c1TDBGridPerfil.UpdateData();
			c1TDBGridPerfil.AllowAddNew = false;
		    c1TDBGridParametros.AllowAddNew = false;
		    c1TDBGridEmpresas.AllowAddNew = false;
		    c1TDBProgramas.AllowAddNew = false;
		}		
		/// <summary>
		/// Fills defaults on a new user row by index: 5 the session's company/branch key, 13 and 14
		/// the raw codes, 'S' in 6, 9 and 16, and 'N' in 7 and 8. UpdateData writes them into the
		/// row immediately.
		/// </summary>
		void c1TDBGridUsuario_OnAddNew(object sender, EventArgs e)
		{
			//adicionado empfil
			string _empfil = BelvebexConecta.Default.CodigoEmpresa.ToString().PadLeft(3,'0') + BelvebexConecta.Default.CodigoFilial.ToString().PadLeft(3,'0');
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 5] = _empfil;
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 6] = "S";
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 7] = "N";
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 8] = "N";
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 9] = "S";
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 16] = "S";
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 13] = BelvebexConecta.Default.CodigoEmpresa;
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 14] = BelvebexConecta.Default.CodigoFilial;
			c1TDBGridUsuario.UpdateData();
		}
		/// <summary>
		/// The key joins profile, company and branch, each padded to 4 digits: profile 12, company
		/// 1, branch 2 give '001200010002'. The six-digit EmpresaFilial ('001002') is built
		/// separately. Convert.ToInt16 throws for codes above 32767 before the check runs. The
		/// locals _empresa and _filial hide the fields of the same name and leave the fields
		/// unchanged.
		/// </summary>
		void c1TDBDropDownEmpresa_SelChange(object sender, CancelEventArgs e)
		{
			//validando empresa repetida e preenchendo chave primaria da relação
			string _chave = PerfilConsultado.ToString().PadLeft(4, '0') +
				((object) c1TDBDropDownEmpresa.Columns[0].CellValue(c1TDBDropDownEmpresa.Row)).ToString().PadLeft(4, '0') +
				((object) c1TDBDropDownEmpresa.Columns[1].CellValue(c1TDBDropDownEmpresa.Row)).ToString().PadLeft(4, '0');
			string _empresafilial = ((object) c1TDBDropDownEmpresa.Columns[0].CellValue(c1TDBDropDownEmpresa.Row)).ToString().PadLeft(3, '0') +
				((object) c1TDBDropDownEmpresa.Columns[1].CellValue(c1TDBDropDownEmpresa.Row)).ToString().PadLeft(3, '0');
			int _empresa = Convert.ToInt16( (object) c1TDBDropDownEmpresa.Columns[0].CellValue(c1TDBDropDownEmpresa.Row));
			int _filial = Convert.ToInt16( (object) c1TDBDropDownEmpresa.Columns[1].CellValue(c1TDBDropDownEmpresa.Row));
			VerificaEmpresaLiberada(_empresa, _filial, _chave, _empresafilial);
		}
		/// <summary>
		/// The key uses the same 4 + 10 padding as the query's ChavePK: profile 12 with parameter 5
		/// gives '00120000000005'.
		/// </summary>
		void c1TDBDropDownParametro_SelChange(object sender, CancelEventArgs e)
		{
			//validando parametro repetido e preenchendo chave primaria da relação
			string _chave = PerfilConsultado.ToString().PadLeft(4, '0') +
				((object) c1TDBDropDownParametro.Columns[0].CellValue(c1TDBDropDownParametro.Row)).ToString().PadLeft(10, '0');
			int _codigo = Convert.ToInt16((object) c1TDBDropDownParametro.Columns[0].CellValue(c1TDBDropDownParametro.Row));
			VerificaParametroLiberado(_codigo, _chave);
		}
		/// <summary>
		/// The key uses the same 4 + 5 padding as ChecarPrograma, so picks from the tree and from
		/// the dropdown find the same rows.
		/// </summary>
		void c1TDBDropDownPrograma_SelChange(object sender, CancelEventArgs e)
		{
			//validando programa repetido e preenchendo chave primaria da relação
			string _chave = PerfilConsultado.ToString().PadLeft(4, '0') +
				((object) c1TDBDropDownPrograma.Columns[0].CellValue(c1TDBDropDownPrograma.Row)).ToString().PadLeft(5, '0');
			int _programa = Convert.ToInt16((object) c1TDBDropDownPrograma.Columns[0].CellValue(c1TDBDropDownPrograma.Row));
			VerificaProgramaLiberado(_programa, _chave);
		}


		/// <summary>
		/// Copies the chosen company into the profile row: dropdown column 3 (EmpresaFilial) into
		/// grid column 4, column 0 (empresa) into 5 and column 1 (filial) into 6.
		/// </summary>
		void c1TDBDropDownEmpresaPerfil_SelChange(object sender, CancelEventArgs e)
		{
			//liberando filial e empresa na migrida do perfil
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 4] = c1TDBDropDownEmpresaPerfil.Columns[3].CellValue(c1TDBDropDownEmpresaPerfil.Row);
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 5] = c1TDBDropDownEmpresaPerfil.Columns[0].CellValue(c1TDBDropDownEmpresaPerfil.Row);
			c1TDBGridPerfil[c1TDBGridPerfil.Row, 6] = c1TDBDropDownEmpresaPerfil.Columns[1].CellValue(c1TDBDropDownEmpresaPerfil.Row);
			c1TDBGridPerfil.UpdateData();
		}
		/// <summary>
		/// Column 3 is valor; typed text is stored in upper case, so 'sim' becomes 'SIM'.
		/// </summary>
		void c1TDBGridParametros_AfterColEdit(object sender, ColEventArgs e)
		{
			//virando o valor para caixa alta
			if (e.ColIndex == 3) {
				string _val = "";
				_val = c1TDBGridParametros.Columns[e.ColIndex].Text.ToUpper();
				c1TDBGridParametros.Columns[e.ColIndex].Text = _val;
			}
		}
		
		/// <summary>
		/// Checks a program picked for the current programs grid row. The code must exist in
		/// sist_combo_programas and the key must be absent from sist_perfil_programas. When both
		/// hold, the row gets the key in column 4, the code in column 1, the current time, the
		/// title in column 3 and the current user. An unknown or duplicate code shows a message and
		/// deletes the grid row. Exceptions are ignored, and UpdateData runs in every case.
		/// </summary>
		void VerificaProgramaLiberado(int _programa, string _chave)
		{
			try {
				//verifica se existe programa cadastrado
				//se existir verifica se no povoado já existe codigo do programa e chave_programa
				//se não tiver libera programa e chave_programa e cria registro no combo
				//se tiver já cadastrado exibe msg e deleta registro na tabela de relação
				DataRow findRow_pro = ds.Tables["sist_combo_programas"].Rows.Find(_programa);
				if (findRow_pro != null) {
					findRow_pro = ds.Tables["sist_perfil_programas"].Rows.Find(_chave);
					if (findRow_pro == null) {
						c1TDBProgramas[c1TDBProgramas.Row, 4] = _chave;
						c1TDBProgramas[c1TDBProgramas.Row, 1] = _programa;
						c1TDBProgramas.Columns["data_permissao"].Text = System.DateTime.Now.ToString();
						// The title is looked up again using the code just written to column 1.
						c1TDBProgramas[c1TDBProgramas.Row, 3] = ds.Tables["sist_combo_programas"].Rows.Find(c1TDBProgramas[c1TDBProgramas.Row, 1])["titulo"];
						c1TDBProgramas.Columns["login"].Text = BelvebexConecta.Default.CodigoUsuario;
					} else {
						MessageBox.Show("O programa já consta na tabela como liberado. ");
						c1TDBProgramas.Delete();
					}
				} else {
					MessageBox.Show("Programa não cadastrado");
					c1TDBProgramas.Delete();
				}
			} catch {
			}
			c1TDBProgramas.UpdateData();
		}
		
		/// <summary>
		/// If the key is new in sist_perfil_empresas, writes the key to column 6, EmpresaFilial to
		/// 3, the company to 1 and the branch to 2 of the current row. Otherwise it shows a message
		/// and deletes the grid row; UpdateData runs in both cases.
		/// </summary>
		void VerificaEmpresaLiberada(int _empresa, int _filial, string _chave, string _empresafilial)
		{
			//verifica se a empresa já existe cadastro
			//se não exibir msg
			//se tiver na tabela resgitro combo vinculado faz a validação
			try {
				DataRow findRow_pro = ds.Tables["sist_perfil_empresas"].Rows.Find(_chave);
				if (findRow_pro == null) {
					c1TDBGridEmpresas[c1TDBGridEmpresas.Row, 6] = _chave;
					c1TDBGridEmpresas[c1TDBGridEmpresas.Row, 3] = _empresafilial;
					c1TDBGridEmpresas[c1TDBGridEmpresas.Row, 1] = _empresa;
					c1TDBGridEmpresas[c1TDBGridEmpresas.Row, 2] = _filial;
				} else {
					MessageBox.Show("A empresa já consta na tabela como liberada. ");
					c1TDBGridEmpresas.Delete();
				}
			} catch {
			}
			c1TDBGridEmpresas.UpdateData();
		}
		
		/// <summary>
		/// Writes the key to column 5 and the code to both column 1 (parametro) and column 2
		/// (descricao, shown as text by the dropdown). Unlike the other two checks it does not call
		/// UpdateData. When the row is committed, c1TDBGridParametros_BeforeUpdate still requires a
		/// valor.
		/// </summary>
		void VerificaParametroLiberado(int _codigo, string _chave)
		{
			//verifica se o parametro já existe cadastro
			//se não exibir msg
			//se tiver na tabela resgitro combo vinculado faz a validação
			try {
				DataRow findRow_pro = ds.Tables["sist_perfil_parametros"].Rows.Find(_chave);
				if (findRow_pro == null) {
					c1TDBGridParametros[c1TDBGridParametros.Row, 5] = _chave;
					c1TDBGridParametros[c1TDBGridParametros.Row, 1] = _codigo;
					c1TDBGridParametros[c1TDBGridParametros.Row, 2] = _codigo;
				} else {
					MessageBox.Show("O parâmetro já consta na tabela ");
					c1TDBGridParametros.Delete();
				}
			} catch {
			}
		}
		
		/// <summary>
		/// Gives a new program row a provisional key with a zero program part: profile 12 gives
		/// '0012' + '00000' = '001200000'. VerificaProgramaLiberado replaces it once a program is
		/// chosen, while the date and login are filled at once.
		/// </summary>
		void c1TDBProgramas_OnAddNew(object sender, EventArgs e)
		{
			c1TDBProgramas.Columns["data_permissao"].Text = System.DateTime.Now.ToString();
			string chave = PerfilConsultado.ToString().PadLeft(4, '0') + "00000";
			c1TDBProgramas[c1TDBProgramas.Row, 4] = chave;
			c1TDBProgramas.Columns["login"].Text = BelvebexConecta.Default.CodigoUsuario;
			c1TDBProgramas.UpdateData();
		}
		
		/// <summary>
		/// Makes sure the company chosen on the profile row is listed among that profile's
		/// companies. The key is built from PerfilConsultado and columns 5 and 6 of the profile
		/// row, each padded to 4 digits. When the key is absent, a row is started on the companies
		/// grid's add-new row with the key, company and branch.
		/// </summary>
		void LiberaEmpresadoPerfil()
		{
			//pegando a empresa para poder liberar na aba de empresas do perfil
			//verifica se existe na aba de perfil, libera na aba de empresa da adm de usuarios
			string _chave = PerfilConsultado.ToString().PadLeft(4, '0') +
				((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 5]).ToString().PadLeft(4, '0') +
				((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 6]).ToString().PadLeft(4, '0');
			DataRow findRow_pro = ds.Tables["sist_perfil_empresas"].Rows.Find(_chave);
			if (findRow_pro == null) {
				c1TDBGridEmpresas.MoveLast();
				c1TDBGridEmpresas.Row += 1;
				c1TDBGridEmpresas.Columns["chavepk"].Text = _chave;
				c1TDBGridEmpresas.Columns["empresa"].Text = ((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 5]).ToString() ;
				c1TDBGridEmpresas.Columns["filial"].Text = ((object) c1TDBGridPerfil[c1TDBGridPerfil.Row, 6]).ToString();
				
			}
		}
		
		/// <summary>
		/// The order matters. The first UpdateData commits the values SelChange wrote into columns
		/// 5 and 6 before LiberaEmpresadoPerfil reads them. The last UpdateData commits any
		/// companies row it started.
		/// </summary>
		void c1TDBDropDownEmpresaPerfil_DropDownClose(object sender, EventArgs e)
		{
			c1TDBGridPerfil.UpdateData();
			LiberaEmpresadoPerfil();
			c1TDBGridEmpresas.UpdateData();
		}		
		#endregion

		#region Usuario
		
		/// <summary>
		/// Reloads the user list; unsaved user edits are lost.
		/// </summary>
		void BtRefreshUsuario_Click(object sender, EventArgs e)
		{
			ds.Tables["sist_usuario"].Clear();
			PreencheUsuario();			
		}	
		/// <summary>
		/// After confirmation, sends sist_usuario changes through the adapter and reloads. On error
		/// the message is shown and no reload happens.
		/// </summary>
		void BtGravarUsuario_Click(object sender, EventArgs e)
		{
			try {
				DialogResult r = DialogResult.No;
				r = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				if (r == DialogResult.Yes) {
					
					adapterUsuarios.Update(ds.Tables["sist_usuario"]);
					ds.Tables["sist_usuario"].AcceptChanges();
					BtRefreshUsuario_Click(null, null);
					MessageBox.Show("Cadastro salvo com sucesso");
				}
			} catch(Exception ex) {
				MessageBox.Show(ex.ToString(), "ERRO: ",MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}
		/// <summary>
		/// Copies the chosen profile and its defaults into the user row: profile code to 4,
		/// EmpresaFilial to 5, permite_chat to 6, inativa_correntista to 7, possui_privilegios to
		/// 8, company to 13 and branch to 14. It reads the lookup columns in the order of their
		/// Preenche query.
		/// </summary>
		void c1TDBComboPerfilUsuario_SelChange(object sender, CancelEventArgs e)
		{
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 4] = c1TDBComboPerfilUsuario.Columns[0].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 5] = c1TDBComboPerfilUsuario.Columns[5].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 6] = c1TDBComboPerfilUsuario.Columns[7].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 7] = c1TDBComboPerfilUsuario.Columns[6].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 8] = c1TDBComboPerfilUsuario.Columns[2].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 13] = c1TDBComboPerfilUsuario.Columns[3].CellValue(c1TDBComboPerfilUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 14] = c1TDBComboPerfilUsuario.Columns[4].CellValue(c1TDBComboPerfilUsuario.Row);
		}
		/// <summary>
		/// When a code is typed straight into column 1, builds the same 4 + 5 key and runs the same
		/// check as a dropdown pick; an empty cell is skipped.
		/// </summary>
		void c1TDBProgramas_AfterColUpdate(object sender, ColEventArgs e)
		{
			if (e.ColIndex == 1 && ((object) c1TDBProgramas[c1TDBProgramas.Row, 1]).ToString().Length != 0) {
				string _chave = PerfilConsultado.ToString().PadLeft(4, '0') +
					((object) c1TDBProgramas[c1TDBProgramas.Row, 1]).ToString().PadLeft(5, '0');
				VerificaProgramaLiberado(Convert.ToInt16((object) c1TDBProgramas[c1TDBProgramas.Row, 1]), _chave);
			}
		}


		/// <summary>
		/// Setting column 9 to 'N' stamps the current time into column 10; any other value clears
		/// column 10 to DBNull.
		/// </summary>
		void c1TDBGridUsuario_AfterColUpdate(object sender, ColEventArgs e)
		{
			if (e.ColIndex==9) {
				if(((object) c1TDBGridUsuario[c1TDBGridUsuario.Row, 9]).ToString()=="N"){
					c1TDBGridUsuario[c1TDBGridUsuario.Row, 10] = System.DateTime.Now;
				}else{
					c1TDBGridUsuario[c1TDBGridUsuario.Row, 10] = System.DBNull.Value;
				}
			}
		}
		/// <summary>
		/// Copies dropdown column 3 (EmpresaFilial) into user column 5, and columns 0 and 1 into 13
		/// and 14, then commits the row.
		/// </summary>
		void c1TDBComboEmpresaUsuario_SelChange(object sender, CancelEventArgs e)
		{
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 5] = c1TDBComboEmpresaUsuario.Columns[3].CellValue(c1TDBComboEmpresaUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 13] = c1TDBComboEmpresaUsuario.Columns[0].CellValue(c1TDBComboEmpresaUsuario.Row);
			c1TDBGridUsuario[c1TDBGridUsuario.Row, 14] = c1TDBComboEmpresaUsuario.Columns[1].CellValue(c1TDBComboEmpresaUsuario.Row);
			c1TDBGridUsuario.UpdateData();
		}
		/// <summary>
		/// Stops a parameter row with an empty valor from being committed: it cancels the update
		/// and puts the cursor on column 3 so a value can be typed.
		/// </summary>
		void c1TDBGridParametros_BeforeUpdate(object sender, CancelEventArgs e)
		{
			//validando se valor está em branco
			if (c1TDBGridParametros.Columns["valor"].Text.Length == 0) {
				MessageBox.Show("Favor informar o valor do parâmetro");
				c1TDBGridParametros.SetActiveCell(c1TDBGridParametros.Row, 3);
				e.Cancel = true;
			}
		}		
		#endregion

		#region Botões
		/// <summary>
		/// Toggling the box reloads the user list with or without inactive users, which drops
		/// unsaved user edits.
		/// </summary>
		void CheckListaInativos_CheckedChanged(object sender, EventArgs e)
		{
			PreencheUsuario();
		}		
		#endregion

		#region Imprimir
		/// <summary>
		/// Hides the detail columns, prints the user grid through Classe.ImprimeGrade with the
		/// session's company, branch and title, then shows the same columns again.
		/// </summary>
		void BtImprimirUsuario_Click(object sender, EventArgs e)
		{
			Cols = c1TDBGridUsuario.Splits[0].DisplayColumns;
			Cols["email"].Visible = false;
			Cols["empresafilial"].Visible = false;
			Cols["acesso_completo"].Visible = false;
			Cols["repres"].Visible = false;
			Cols["inativa_correntista"].Visible = false;
			Cols["setor"].Visible = false;
			Cols["permite_chat"].Visible = false;
			Cols["data_inativo"].Visible = false;
			Cols["exclui_chat"].Visible = false;
			Cols["ddd_fone"].Visible = false;
			Cols["fone"].Visible = false;
			
			Cols["permite_cupom"].Visible = false;
			Cols["tipo_usuario_cupom"].Visible = false;
			
			Classe.ImprimeGrade(c1TDBGridUsuario, _empresa, _filial, tituloPrograma, true);
			
			Cols["email"].Visible = true;
			Cols["empresafilial"].Visible = true;
			Cols["acesso_completo"].Visible = true;
			Cols["repres"].Visible = true;
			Cols["inativa_correntista"].Visible = true;
			Cols["setor"].Visible = true;
			Cols["permite_chat"].Visible = true;
			Cols["data_inativo"].Visible = true;
			Cols["exclui_chat"].Visible = true;
			Cols["ddd_fone"].Visible = true;
			Cols["fone"].Visible = true;
			
			Cols["permite_cupom"].Visible = true;
			Cols["tipo_usuario_cupom"].Visible = true;
		}		
		#endregion
		
		/// <summary>
		/// Asks for confirmation, then runs the stored procedure P_INSERE_PERFIL with
		/// PerfilConsultado as p_perfil_modelo and reads the new code from the output
		/// p_perfil_criado. The profile and lookup tables are then cleared children first and
		/// reloaded, as in BtRefresh_Click, so the copy shows in the grid. After a database error
		/// the message is shown and the reload still runs, and the reported code stays empty.
		/// </summary>
		void BtCopiarPerfil_Click(object sender, EventArgs e)
		{
			string perfil = string.Empty;
			
			try {
				DialogResult r = DialogResult.No;
				r = MessageBox.Show("Deseja copiar o perfil: " + PerfilConsultado + " ?", "Copiar Perfil", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				if (r == DialogResult.Yes) {
					OracleConnection [] _banco = new OracleConnection[1];
					_banco[0] = Classe.ConexaoBanco();
					OracleCommand cmd = Classe.ConexaoComando("P_INSERE_PERFIL");
					
					try {
						cmd.Connection = _banco[0];
						cmd.CommandType = CommandType.StoredProcedure;
						
						// The model code goes in as its decimal text to a Number parameter of size
						// 15.
						cmd.Parameters.Add("p_perfil_modelo", OracleType.Number, 15).Value = PerfilConsultado.ToString();
						cmd.Parameters.Add("p_perfil_criado", OracleType.Number, 15).Direction = ParameterDirection.Output;
						
						_banco[0].Open();
						cmd.ExecuteNonQuery();
						_banco[0].Close();
						// The output is read only after ExecuteNonQuery has returned without
						// error.
						perfil = cmd.Parameters["p_perfil_criado"].Value.ToString();
					} catch(Exception ex) {
						MessageBox.Show("Erro: " + ex);
						cmd.Dispose();
						_banco[0].Dispose();
						_banco[0].Close();
					}
					cmd.Dispose();
					_banco[0].Dispose();
					_banco[0].Close();
					
					MessageBox.Show("Novo perfil criado: " + perfil);
					ds.Tables["sist_perfil_empresas"].Clear();
					ds.Tables["sist_perfil_programas"].Clear();
					ds.Tables["sist_perfil_parametros"].Clear();
					ds.Tables["sist_perfil"].Clear();
					ds.Tables["sist_combo_empresa_usuario"].Clear();
					ds.Tables["sist_combo_repres_usuario"].Clear();
					ds.Tables["sist_combo_perfil_usuario"].Clear();
					ds.Tables["sist_combo_setor_usuario"].Clear();
					ds.Tables["sist_combo_programas"].Clear();
					ds.Tables["sist_combo_parametros"].Clear();
					ds.Tables["sist_combo_empresa"].Clear();
					Preenche();
					MontaPerfil();
					//liberando após preenchimento para que não salve registros vazios.
					c1TDBGridPerfil.AllowAddNew = true;
					c1TDBGridParametros.AllowAddNew = true;
					c1TDBGridEmpresas.AllowAddNew = true;
					c1TDBProgramas.AllowAddNew = true;
				}
			} catch(Exception ex) {
				MessageBox.Show(ex.ToString(), "ERRO: ",MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}

		}
	}
}
