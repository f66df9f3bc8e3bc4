/*
 * Edits the rows of sist_feriado_calendario (description, date, type and city). Classe supplies
 * the grid and search panel that list the rows. Selecting a row reads that record into the edit
 * panel. The toolbar and menu actions enter new or alter mode, save through a stored procedure, or
 * delete. ControleRegistro holds the shared edit state: 0 idle, 1 new, 2 alter. It decides whether
 * leaving a record prompts to save, and it is sent to the save procedure.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using Telerik.WinControls.UI;
using System.Data.OracleClient;



namespace Belvebex {
public partial class Form1791 {
	/// <summary>
	/// Supplies the grid, search panel, toolbar and menu added to this form, and the connection and
	/// command helpers used for reading and saving.
	/// </summary>
	public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

	/// <summary>
	/// 0 when no record is being edited, 1 after NovoRegistro, 2 after AlterarCadastro. It is
	/// passed as p_controle when saving and reset to 0 after a load, save or delete.
	/// </summary>
	public decimal ControleRegistro;
	public Form1791() : base()
	{
		//Esta chamada é exigida pelo Windows Form Designer.
		InitializeComponent();
	}

	private void Form_Load(object sender, System.EventArgs e)
	{
		__Inicializa();
	}

	// Inicializacao do Form
	private void __Inicializa()
	{
		// The session must be on Classe before AlimentaVariaveis and the grid queries run.
		Classe.Sessao = BelvebexConecta.Default.Sessao;

		ControleRegistro = 0;
		Classe.MostraPaineis();
		Classe.MostraProcura();
		AlimentaVariaveis();
		this.Controls.Add(Classe.PainelGrade);
		this.Controls.Add(Classe.PainelPesquisa);
		this.Controls.Add(Classe.ToolStrip1);
		this.Controls.Add(Classe.MenuStrip1);
		this.AutoScaleDimensions = new System.Drawing.SizeF(9.0f, 16.0f);
		this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		this.Font = new System.Drawing.Font("Tahoma", 8.0f, System.Drawing.FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
		this.ForeColor = System.Drawing.Color.Sienna;
		this.BackColor = System.Drawing.Color.White;
		this.ClientSize = new System.Drawing.Size(680, 460);
		ControlBox = true;
		KeyPreview = true;
		Margin = new Padding(4);
		StartPosition = FormStartPosition.CenterScreen;
		this.ResumeLayout(false);
		this.PerformLayout();
		PainelCadastro.Enabled = false;

		Classe.BotaoNovo.Click += __NovoRegistro_Click;
		Classe.MenuNovoRegistro.Click += __NovoRegistro_Click;
		Classe.meuDataGridView.SelectionChanged += meudataGridView_SelectionChanged;
		Classe.BtProcura.Click += btProcura_Click;
		Classe.BotaoSair.Click += __Sair_Click;
		Classe.MenuSair.Click += __Sair_Click;
		Classe.BotaoAlterar.Click += __AlterarRegistro_Click;
		Classe.MenuAlterar.Click += __AlterarRegistro_Click;
		Classe.MenuSalvar.Click += __SalvarRegistro_Click;
		Classe.BotaoSalvar.Click += __SalvarRegistro_Click;
		Classe.MenuExcluirRegistro.Click += __ExcluirRegistro_Click;
		Classe.BotaoExcluir.Click += __ExcluirRegistro_Click;
		// Loads the grid's current row once at start. ControleRegistro is 0 here, so no save
		// prompt appears.
		meudataGridView_SelectionChanged(null, null);
	}

	// Verifica se houve edicao no cadastro antes de sair da inclusão/edição
	private void __TestaEdicao()
	{

		// Only new or alter mode asks to save. The default button is No, and answering No drops
		// the typed values.
		if (ControleRegistro != 0) {
			DialogResult Reposta;

			Reposta = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

			if (Reposta == DialogResult.Yes) {
				SalvarCadastro();
			}
		}
		// Runs whatever the answer or the save result, so the caller always continues with a
		// locked panel in mode 0.
		this.PainelCadastro.Enabled = false;
		ControleRegistro = 0;
	}

	// Chama a rotina de novo cadastro
	private void __NovoRegistro_Click(object sender, System.EventArgs e)
	{
		NovoRegistro();
	}

	//Fecha o cadastro
	private void __Sair_Click(object sender, System.EventArgs e)
	{

		__TestaEdicao();
		Close();
	}

	// Altera o cadastro
	private void __AlterarRegistro_Click(object sender, System.EventArgs e)
	{
		AlterarCadastro();
	}

	// Salva o registro que esta sendo adicionado ou editado
	private void __SalvarRegistro_Click(object sender, System.EventArgs e)
	{
		SalvarCadastro();
	}

	//Excluir o Registro Selecionado
	private void __ExcluirRegistro_Click(object sender, System.EventArgs e)
	{
		ExcluirCadastro();
	}

	//Metodo para Limpar os campos de cadastro
	public void LimpaCampos()
	{
		// Only direct children of the edit panel are reached. Any ComboBox found clears both the
		// city and the type combos.
		foreach (Control obj in this.PainelCadastro.Controls) {
			if (obj is TextBox || obj is MaskedTextBox) {
				obj.Text = "";
			} else if (obj is ComboBox) {
				CbCidade.SelectedItem = null;
				this.CBTipo.SelectedItem = null;
			}
		}
	}

	// Metodo de Novo Registro
	public void NovoRegistro()
	{
		LimpaCampos();
		ControleRegistro = 1;
		PainelCadastro.Enabled = true;
		TxtData.Focus();
	}

	//Alterar o registro do cadastro

	public void AlterarCadastro()
	{
		ControleRegistro = 2;
		PainelCadastro.Enabled = true;
		TxtTitulo.Focus();
	}

	//Metodo de mudar o registro na grade
	private void meudataGridView_SelectionChanged(object sender, System.EventArgs e)
	{
		// Offers to save the record being left, then clears the fields. On an empty grid
		// CurrentRow is null, the exception is swallowed and the fields stay blank.
		__TestaEdicao();
		LimpaCampos();
		try {
			LeCadastro(Classe.meuDataGridView.CurrentRow.Cells["Codigo"].Value.ToString());
		} catch (Exception ex) {
		}
	}

	// Carrega as cidades na combo box e configura a grade
	private void AlimentaVariaveis()
	{
		// The combo values are city codes and the shown text is the description, which lets
		// LeCadastro select a city by its numeric code.
		string strCidade = "select codigo, descricao from v_sist_cidade_estado " + "  order by descricao";
		Belvebex.Default.PreencherCbo(CbCidade, "codigo", "descricao", strCidade);

		//Filtra a grade da planilha de cadastro
		Classe.FiltrarRegistro = " where f_sist_translate(upper(descricao)) like f_sist_translate('%')";
		Classe.Sessao = BelvebexConecta.Default.Sessao;
		Classe.NomeTabela = "sist_feriado_calendario";
		Classe.ColunasTabelas[0] = "descricao";
		Classe.ColunasTabelas[1] = "data";
		Classe.ColunasTabelas[2] = "codigo";
		Classe.OrdenarRegistro = " order by data asc";
		Classe.IniciarCampos(Classe.Sessao, Classe.FiltrarRegistro, Classe.NomeTabela, Classe.ColunasTabelas, Classe.OrdenarRegistro);
	}

	//Evento do botao de procura
	private void btProcura_Click(object sender, System.EventArgs e)
	{
		// Prefix search on the upper-cased description. Each single quote is doubled to stay
		// inside the SQL literal, so typing d'ag gives like f_sist_translate('D''AG%').
		Classe.FiltrarRegistro = " where f_sist_translate(upper(descricao)) like f_sist_translate('" + Classe.TxtProcura.Text.ToUpper().Replace("'", "''") + "%')";
		Classe.MontaGrade(Classe.FiltrarRegistro);
	}

	// Consulta o registro no banco de dados
	private void LeCadastro(string CodigoConsultar)
	{
		ControleRegistro = 0;
		LimpaCampos();
		string strLeCadastro = "select codigo, descricao, data, tipo_feriado, cidade " + " from sist_feriado_calendario " + " where codigo = :codigo";
		var oraConn = Classe.ConexaoBanco();
		OracleCommand oraCmd = Classe.ConexaoComando(strLeCadastro);
		oraCmd.Connection = oraConn;
		oraCmd.CommandType = CommandType.Text;
		oraCmd.Parameters.Add("codigo", OracleType.VarChar).Value = CodigoConsultar;

		try {
			oraConn.Open();
			OracleDataReader oraReader = Classe.DBReader();

			oraReader = oraCmd.ExecuteReader();
			// Each column has its own try, so a NULL value leaves only that box empty. If no row
			// matches, the fields stay as LimpaCampos left them.
			while (oraReader.Read()) {
				try {
					TxtCodigo.Text = oraReader.GetDecimal(0).ToString();
				} catch (Exception ex) {
				}

				try {
					TxtTitulo.Text = oraReader.GetString(1).ToString();
				} catch (Exception ex) {
				}

				try {
					TxtData.Text = oraReader.GetDateTime(2).ToString();
				} catch (Exception ex) {
				}

				try {
					// Only the first letter counts. A value starting with U selects Unico and any
					// other selects Anual; a NULL throws and leaves the combo empty.
					string tipo = oraReader.GetString(3).Substring(0, 1);
					if (tipo == "U") {
						CBTipo.SelectedItem = "Unico";
					} else {
						CBTipo.SelectedItem = "Anual";
					}
				} catch (Exception ex) {
				}

				try {
					CbCidade.SelectedValue = oraReader.GetDecimal(4);
				} catch (Exception ex) {
				}
			}

		} catch (Exception ex) {
			oraCmd.Dispose();
			oraConn.Close();
			oraConn.Dispose();
			MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
			return;
		} finally {
			oraCmd.Dispose();
			oraConn.Close();
			oraConn.Dispose();
		}
		oraCmd.Dispose();
		oraConn.Close();
		oraConn.Dispose();
		this.PainelCadastro.Enabled = false;
	}

	//Salvar o cadastro
	public void SalvarCadastro()
	{
		var oraConn = Classe.ConexaoBanco();
		OracleCommand oraCmd = Classe.ConexaoComando("P_GRAVA_SIST_FERIADO_CALEND");
		oraCmd.Connection = oraConn;
		oraCmd.CommandType = CommandType.StoredProcedure;

		try {
			// An empty code sends 0, as for a new record. Convert.ToInt16 accepts only -32768 to
			// 32767, so a code of 40000 throws and lands in the catch.
			short intC1 = 0;
			if (TxtCodigo.Text.Length > 0) {
				intC1 = Convert.ToInt16(TxtCodigo.Text);
			}

			oraCmd.Parameters.Add("p_controle", OracleType.Int16).Value = ControleRegistro;
			oraCmd.Parameters.Add("p_codigo_in", OracleType.Int16).Value = intC1;
			oraCmd.Parameters.Add("p_descricao", OracleType.VarChar).Value = TxtTitulo.Text;
			oraCmd.Parameters.Add("p_data", OracleType.VarChar).Value = TxtData.Text;
			oraCmd.Parameters.Add("p_tipo", OracleType.VarChar).Value = CBTipo.SelectedItem;
			oraCmd.Parameters.Add("p_cidade", OracleType.Int16).Value = CbCidade.SelectedValue;
			oraCmd.Parameters.Add("p_codigo_out", OracleType.Int16).Direction = ParameterDirection.Output;
			oraConn.Open();
			oraCmd.ExecuteNonQuery();

			oraConn.Close();
		} catch (Exception ex) {
			MessageBox.Show(ex.Message);
			oraConn.Close();
			return;
		}
		ControleRegistro = 0;
		this.PainelCadastro.Enabled = false;
		MessageBox.Show("Cadastro salvo com sucesso");
		// Rebuilds the grid with the current search text, the same filter that btProcura_Click
		// builds.
		Classe.FiltrarRegistro = " where f_sist_translate(upper(descricao)) like f_sist_translate('" + Classe.TxtProcura.Text.ToUpper().Replace("'", "''") + "%')";
		Classe.MontaGrade(Classe.FiltrarRegistro);
	}

	// Excluir o registro passado.
	public void ExcluirCadastro()
	{
		if (this.TxtCodigo.Text.Length == 0) {
			return;
		}
		// The code text is parsed as decimal and handed to Classe together with the delete
		// procedure name. The grid is then rebuilt with the last filter.
		Classe.ExcluirCadastro("P_EXCLUI_SIST_FERIADO_CALEND", decimal.Parse(this.TxtCodigo.Text));
		Classe.MontaGrade(Classe.FiltrarRegistro);
		this.ControleRegistro = 0;
		this.PainelCadastro.Enabled = false;
	}

	private void Form_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
	{
		// Frees Classe's grid panel and grid before disposing the form itself.
		Classe.PainelGrade.Dispose();
		Classe.meuDataGridView.Dispose();
		Dispose();
	}

	private void Form1791_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
	{
	}
}
}
