/*
 * Reads an Oracle session profile from an XML file, turns it into connection strings, and wraps
 * queries, DML, stored procedures and DataAdapter saves for Windows Forms screens. The main path
 * fills a read-only DataGridView. IniciarCampos stores session, table, columns, filter and order,
 * then MontaGrade calls MinhaGrade, which runs MontaLista, TestaTabelaColuna,
 * configuraDataGridView and preencheDataGridView in turn, each reading fields an earlier step set.
 * Database helpers open and close their own connection per call, most from a connection string
 * cached in the instance. Other members build menus, tool strips and search panels, map style
 * numbers to ComponentOne themes and colors, and hide, fill, report or print.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Net;
using System.Threading;
using System.Windows.Forms;
using My.Resources;
using C1.Win.C1Command;
using C1.Win.C1Input;
using C1.Win.C1InputPanel;
using C1.Win.C1List;
using C1.Win.C1Schedule;
using C1.Win.C1TrueDBGrid;

namespace ClasseBelvebex
{
	public class ClasseBelvebex
	{
		public Panel Painel = new Panel();

		public DataGridView meuDataGridView = new DataGridView();

		public Button incluiNovaLinhaButton = new Button();

		public Button deletaLinhaButton = new Button();

		public TextBox pesquisaNoGrid = new TextBox();

		public Button pesquisa = new Button();

		/// <summary>
		/// Comma-separated initcap column names gathered by configuraDataGridView and spliced into
		/// the SELECT of preencheDataGridView; the first column read replaces the initial space.
		/// </summary>
		public string Colunas = " ";

		/// <summary>
		/// Requested column names. IniciarCampos copies slots 0 to 29, so slot 30 stays null unless
		/// set directly. MontaLista skips empty strings but turns a null slot into an empty
		/// literal.
		/// </summary>
		public string[] ColunasTabelas = new string[31];

		public string[] ColunasGrade = new string[31];

		/// <summary>
		/// Quoted, uppercased IN-list built by MontaLista, for example 'CODIGO', 'NOME'. An empty
		/// value means no column filter in TestaTabelaColuna and configuraDataGridView.
		/// </summary>
		public string ListaColunas = "";

		/// <summary>
		/// Cached connection string. ConexaoBanco fills it on first use and then reuses it, so
		/// while it is non-empty, changing Sessao does not redirect connections made through
		/// ConexaoBanco.
		/// </summary>
		public string jaLeuStringConexao = "";

		public IPAddress IP;

		public string DBUsuario;

		public string DBSenha;

		public string DBBanco;

		/// <summary>
		/// Receives the full exception text when DBdml or ExecutaDML rolls back. It is not cleared
		/// on success, so it can still hold an earlier error.
		/// </summary>
		public string DBErro;

		public string DBSid;

		public string DBPorta;

		public string DBIP;

		public string NomeTabela;

		/// <summary>
		/// Column count from TestaTabelaColuna. configuraDataGridView uses it as ColumnCount, and
		/// preencheDataGridView uses it as the length of each row array; zero makes MinhaGrade stop
		/// with a warning.
		/// </summary>
		public int NumeroColunas;

		/// <summary>
		/// Holds the last SQL text built by configuraDataGridView or preencheDataGridView; each
		/// call overwrites it.
		/// </summary>
		public string strsql;

		/// <summary>
		/// Raw SQL tail appended after the table name, so it must carry its own WHERE keyword. It
		/// must be non-null because preencheDataGridView reads its Length. OrdenarRegistro follows
		/// the same rules for ORDER BY.
		/// </summary>
		public string FiltrarRegistro;

		public string OrdenarRegistro;

		/// <summary>
		/// Key looked up in the Nome column of the session XML by ConexaoString, PathBelvebex and
		/// UsuarioBanco.
		/// </summary>
		public string Sessao;

		public string PastaObjetos;

		public MenuStrip MenuStrip1;

		public ToolStripMenuItem OpcoesToolStripMenuItem;

		public ToolStripMenuItem MenuNovoRegistro;

		public ToolStripMenuItem MenuExcluirRegistro;

		public ToolStripMenuItem MenuSair;

		public ToolStripMenuItem MenuSobreAjuda;

		public ToolStripMenuItem MenuAjuda;

		public ToolStripMenuItem MenuSalvar;

		public ToolStripMenuItem MenuAlterar;

		public ToolStrip ToolStrip1;

		public ToolStripButton ToolStripButton1;

		internal ToolStripSeparator ToolStripSeparator1;

		internal ToolStripSeparator ToolStripSeparator2;

		internal ToolStripSeparator ToolStripSeparator3;

		internal ToolStripSeparator ToolStripSeparator4;

		internal ToolStripSeparator ToolStripSeparator5;

		public ToolStripButton BotaoAjuda;

		public ToolStripButton BotaoSalvar;

		public ToolStripButton BotaoAlterar;

		public Label LblProcura;

		public TextBox TxtProcura;

		public Button BtProcura;

		public ComboBox CbProcura;

		public MaskedTextBox TxtDataInicial;

		public MaskedTextBox TxtDataFinal;

		public ToolStripButton BotaoNovo = new ToolStripButton();

		public ToolStripButton BotaoExcluir = new ToolStripButton();

		public ToolStripButton BotaoSair = new ToolStripButton();

		public Panel PainelGrade = new Panel();

		public Panel PainelPesquisa = new Panel();

		public Label LblDataInicial = new Label();

		public Label LblDataFinal = new Label();

		/// <summary>
		/// VerificaArquivoDBA checks this folder and then the next one for the file named in
		/// NomeXml.
		/// </summary>
		public string LocalXML01 = "h:\\belvebex\\tabelas\\";

		public string LocalXML02 = "c:\\belvebex\\erp\\tabelas\\";

		public string NomeXml = "sessaodba.xml";

		public string CaminhoRegistro = "HKEY_CURRENT_USER\\HKEY_LOCAL_MACHINE\\belvebex";

		/// <summary>
		/// Runs the four grid steps in dependency order: MontaLista feeds ListaColunas to the count
		/// query, the count sizes the grid, and configuraDataGridView fills Colunas for the data
		/// query. Returns the grid, or null after a warning when the count is zero. A failed count
		/// query leaves NumeroColunas at its previous value.
		/// </summary>
		public DataGridView MinhaGrade()
		{
			DataGridView result = null;
			this.MontaLista();
			this.TestaTabelaColuna();
			if (this.NumeroColunas == 0)
			{
				MessageBox.Show("Tabela e campos informados não existem para compor a grade", null, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			}
			else
			{
				this.configuraDataGridView();
				this.preencheDataGridView();
				result = this.meuDataGridView;
			}
			return result;
		}

		/// <summary>
		/// Builds ListaColunas from ColunasTabelas. Each non-empty name has its apostrophes doubled
		/// and is wrapped in quotes, the names are joined with commas, and the whole list is
		/// uppercased. Example: {"codigo", "", "o'nome"} gives 'CODIGO', 'O''NOME'. A null slot
		/// passes the != "" test and adds '', which matches no column name.
		/// </summary>
		public void MontaLista()
		{
			string listaColunas = "";
			foreach (string coluna in this.ColunasTabelas)
			{
				if (coluna != "")
				{
					string literal = (coluna ?? string.Empty).Replace("'", "''");
					if (listaColunas == "")
					{
						listaColunas = "'" + literal + "'";
					}
					else
					{
						listaColunas = listaColunas + ", '" + literal + "'";
					}
				}
			}
			this.ListaColunas = listaColunas.ToUpper();
		}

		/// <summary>
		/// Returns the first local address whose text is shorter than 16 characters. Every dotted
		/// IPv4 address fits that limit, which is at most 15 characters, and most IPv6 addresses do
		/// not. With no such address it returns the loopback text, and a DNS error gives the same
		/// 127.0.0.1.
		/// </summary>
		public string EnderecoIP()
		{
			string result;
			try
			{
				IPHostEntry hostEntry = Dns.GetHostEntry(Dns.GetHostName());
				foreach (IPAddress endereco in hostEntry.AddressList)
				{
					if (endereco.ToString().Length < 16)
					{
						result = endereco.ToString();
						return result;
					}
				}
				result = IPAddress.Loopback.ToString();
			}
			catch
			{
				result = "127.0.0.1";
			}
			return result;
		}

		/// <summary>
		/// Loads the session XML and makes Nome the primary key, so that Rows.Find can look up
		/// Sessao. It copies the matching row's TNS alias, user, SID, port and host into the DB
		/// fields, and decodes the stored password with CriptaSenha mode D before it goes into the
		/// string. When no row matches, the fields keep their old values and an empty string is
		/// returned.
		/// </summary>
		public string ConexaoString()
		{
			string text = "";
			DataSet dataSet = new DataSet();
			DataRow dataRow = null;
			// When neither XML location exists, this path is empty, ReadXml throws, and the
			// exception leaves the method; PathBelvebex and UsuarioBanco behave the same way.
			string fileName = this.VerificaArquivoDBA();
			dataSet.ReadXml(fileName);
			DataTable dataTable = dataSet.Tables[0];
			DataColumn[] primaryKey = new DataColumn[]
			{
				dataSet.Tables[0].Columns["Nome"]
			};
			dataTable.PrimaryKey = primaryKey;
			dataRow = dataSet.Tables[0].Rows.Find(this.Sessao);
			bool flag = dataRow != null;
			if (flag)
			{
				this.DBBanco = dataRow["APELIDO_TNSNAMES"].ToString();
				this.DBUsuario = dataRow["USUARIO_BANCO"].ToString();
				this.DBSid = dataRow["SID"].ToString();
				this.DBPorta = dataRow["PORTA"].ToString();
				this.DBIP = dataRow["IP"].ToString();
				this.DBSenha = this.CriptaSenha(dataRow["SENHA_BANCO"].ToString(), "D");
				text = string.Concat(new string[]
				{
					"DATA SOURCE= (DESCRIPTION = (ADDRESS = (PROTOCOL = TCP)(HOST = ",
					dataRow["IP"].ToString(),
					")(PORT = ",
					dataRow["PORTA"].ToString(),
					")) (CONNECT_DATA =  (SERVER = DEDICATED) (SERVICE_NAME = ",
					dataRow["SID"].ToString(),
					")  ) ); Persist Security Info=True;User ID=",
					dataRow["USUARIO_BANCO"].ToString(),
					";Password=",
					this.DBSenha
				});
				// The returned descriptor wraps the address in ADDRESS_LIST and passes the SID
				// column both as SID and as SERVICE_NAME.
				text = string.Concat(new string[]
				{
					"DATA SOURCE= (DESCRIPTION = (ADDRESS_LIST = (ADDRESS = (PROTOCOL = TCP)(HOST = ",
					dataRow["IP"].ToString(),
					")(PORT = ",
					dataRow["PORTA"].ToString(),
					" ))) (CONNECT_DATA = (SID = ",
					dataRow["SID"].ToString(),
					")(SERVER = DEDICATED)  (SERVICE_NAME = ",
					dataRow["SID"].ToString(),
					" ))); Persist Security Info=True;User ID=",
					dataRow["USUARIO_BANCO"].ToString(),
					";Password=",
					this.DBSenha
				});
			}
			return text;
		}

		/// <summary>
		/// Uses the same XML lookup as ConexaoString and returns PASTA_OBJETOS trimmed, with a
		/// trailing backslash. Returns an empty string when Sessao has no row. VariaveisAmbiente
		/// builds CLASSPATH and ORACLE_PATH from this value.
		/// </summary>
		public string PathBelvebex()
		{
			string caminho = "";
			DataSet dataSet = new DataSet();
			DataRow dataRow = null;
			string fileName = this.VerificaArquivoDBA();
			dataSet.ReadXml(fileName);
			DataTable dataTable = dataSet.Tables[0];
			DataColumn[] primaryKey = new DataColumn[]
			{
				dataSet.Tables[0].Columns["Nome"]
			};
			dataTable.PrimaryKey = primaryKey;
			dataRow = dataSet.Tables[0].Rows.Find(this.Sessao);
			if (dataRow != null)
			{
				this.PastaObjetos = dataRow["PASTA_OBJETOS"].ToString();
				caminho = this.PastaObjetos.Trim() + "\\";
			}
			return caminho;
		}

		/// <summary>
		/// Uses the same XML lookup and returns only USUARIO_BANCO. DBUsuario is cleared first, so
		/// a missing session leaves it empty rather than holding a previous user. The metadata
		/// queries use this value as the owner filter.
		/// </summary>
		public string UsuarioBanco()
		{
			DataSet dataSet = new DataSet();
			DataRow dataRow = null;
			this.DBUsuario = "";
			string fileName = this.VerificaArquivoDBA();
			dataSet.ReadXml(fileName);
			DataTable dataTable = dataSet.Tables[0];
			DataColumn[] primaryKey = new DataColumn[]
			{
				dataSet.Tables[0].Columns["Nome"]
			};
			dataTable.PrimaryKey = primaryKey;
			dataRow = dataSet.Tables[0].Rows.Find(this.Sessao);
			if (dataRow != null)
			{
				this.DBUsuario = dataRow["USUARIO_BANCO"].ToString();
			}
			return this.DBUsuario;
		}

		/// <summary>
		/// Builds an unopened connection to the given host with a fixed port, service name and
		/// account. It does not depend on the session XML or on the cached string.
		/// </summary>
		public OracleConnection ConexaoAtualiza(string IP)
		{
			string text = "1521";
			string text2 = "WTS";
			string text3 = "atualizacao";
			string text4 = "<senha>";
			string connectionString = string.Concat(new string[]
			{
				"DATA SOURCE= (DESCRIPTION = (ADDRESS = (PROTOCOL = TCP)(HOST = ",
				IP,
				")(PORT = ",
				text,
				")) (CONNECT_DATA =  (SERVER = DEDICATED) (SERVICE_NAME = ",
				text2,
				")  ) ); Persist Security Info=True;User ID=",
				text3,
				";Password=",
				text4
			});
			return new OracleConnection(connectionString);
		}

		/// <summary>
		/// Returns a new, unopened connection on each call; the caller opens and closes it. An
		/// empty result from ConexaoString does not count as cached, so the XML is read again on
		/// the next call.
		/// </summary>
		public OracleConnection ConexaoBanco()
		{
			if (this.jaLeuStringConexao.Length == 0)
			{
				this.jaLeuStringConexao = this.ConexaoString();
			}
			return new OracleConnection(this.jaLeuStringConexao);
		}

		/// <summary>
		/// Creates a command with no connection; each caller sets Connection and CommandType before
		/// executing it.
		/// </summary>
		public OracleCommand ConexaoComando(string StrSQL)
		{
			return new OracleCommand(StrSQL);
		}

		public OracleType DBTipo()
		{
			return default(OracleType);
		}

		/// <summary>
		/// Returns null; each caller overwrites the variable with the result of ExecuteReader right
		/// away.
		/// </summary>
		public OracleDataReader DBReader()
		{
			return null;
		}

		public OracleDataAdapter DBDataAdapter(OracleCommand cmd)
		{
			return new OracleDataAdapter(cmd);
		}

		/// <summary>
		/// Runs one statement inside a ReadCommitted transaction on a fresh connection built from
		/// ConexaoString, bypassing the cache. A commit yields true; an exception during execution
		/// rolls back, stores the text in DBErro and yields false. Open and BeginTransaction run
		/// before the try, so a failure there propagates instead of returning false.
		/// </summary>
		public bool DBdml(string Strsql)
		{
			OracleConnection oracleConnection = new OracleConnection(this.ConexaoString());
			oracleConnection.Open();
			OracleCommand oracleCommand = oracleConnection.CreateCommand();
			OracleTransaction oracleTransaction = oracleConnection.BeginTransaction(IsolationLevel.ReadCommitted);
			oracleCommand.Transaction = oracleTransaction;
			bool result;
			try
			{
				oracleCommand.CommandText = Strsql;
				oracleCommand.ExecuteNonQuery();
				oracleTransaction.Commit();
				oracleTransaction.Dispose();
				result = true;
			}
			catch (Exception ex)
			{
				oracleTransaction.Rollback();
				oracleConnection.Close();
				oracleConnection.Dispose();
				oracleTransaction.Dispose();
				this.DBErro = Convert.ToString(ex);
				result = false;
			}
			finally
			{
				oracleCommand.Dispose();
				oracleTransaction.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return result;
		}

		/// <summary>
		/// Uses the same transaction pattern on a connection the caller supplies. The method opens
		/// it itself and closes and disposes it after executing. The caller must therefore pass a
		/// closed connection and cannot reuse the object afterward.
		/// </summary>
		public bool ExecutaDML(OracleConnection conn, string Strsql)
		{
			conn.Open();
			OracleCommand oracleCommand = conn.CreateCommand();
			OracleTransaction oracleTransaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);
			oracleCommand.Transaction = oracleTransaction;
			bool result;
			try
			{
				oracleCommand.CommandText = Strsql;
				oracleCommand.ExecuteNonQuery();
				oracleTransaction.Commit();
				oracleTransaction.Dispose();
				result = true;
			}
			catch (Exception ex)
			{
				oracleTransaction.Rollback();
				conn.Close();
				conn.Dispose();
				oracleTransaction.Dispose();
				this.DBErro = Convert.ToString(ex);
				result = false;
			}
			finally
			{
				oracleCommand.Dispose();
				oracleTransaction.Dispose();
				conn.Close();
				conn.Dispose();
			}
			return result;
		}

		/// <summary>
		/// Opens a fresh connection from ConexaoString and returns the first column of the last row
		/// read, as a string. Returns an empty string when no row comes back. Errors are swallowed
		/// and whatever was read before them is returned, so a non-text first column, which makes
		/// GetString throw, yields an empty string.
		/// </summary>
		public string DBRetornaValor(string Strsql)
		{
			string result = "";
			OracleConnection oracleConnection = new OracleConnection(this.ConexaoString());
			OracleCommand oracleCommand = this.ConexaoComando(Strsql);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = oracleDataReader.GetString(0);
				}
			}
			catch (Exception)
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return result;
		}

		/// <summary>
		/// Counts the dba_tab_columns rows for NomeTabela and the session user, both uppercased in
		/// the SQL, and stores the count in NumeroColunas. Table and owner are bound as parameters,
		/// while the column list is spliced in as the quoted literals from MontaLista. An error
		/// shows a message box and leaves NumeroColunas unchanged.
		/// </summary>
		public void TestaTabelaColuna()
		{
			string consulta = "select count(*) from dba_tab_columns where table_name = UPPER(:tabela) and owner = UPPER(:dono)";
			string dono = this.UsuarioBanco();
			if (this.ListaColunas.Length != 0)
			{
				consulta = consulta + " and upper(column_name) in (" + this.ListaColunas + ")";
			}
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(consulta);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			oracleCommand.Parameters.AddWithValue("tabela", this.NomeTabela ?? string.Empty);
			oracleCommand.Parameters.AddWithValue("dono", dono ?? string.Empty);
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					// COUNT(*) arrives as an Oracle NUMBER, so it is read as a decimal and
					// narrowed to int.
					this.NumeroColunas = (int)oracleDataReader.GetDecimal(0);
				}
			}
			catch (Exception ex)
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
				MessageBox.Show(Convert.ToString(ex), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
		}

		/// <summary>
		/// Queries the initcap names, lengths and types of NomeTabela's NUMBER, VARCHAR2 and DATE
		/// columns and shapes the grid from them. The grid gets NumeroColunas columns up front.
		/// Each returned row then names the next column by position, sets its header through
		/// TituloColuna and extends Colunas. On an error it shows the message and returns before
		/// the selection settings at the end are applied.
		/// </summary>
		public void configuraDataGridView()
		{
			this.strsql = "select initcap(column_name) coluna, data_length, data_type from dba_tab_columns where table_name = UPPER(:tabela) and owner = UPPER(:dono) and data_type in ('NUMBER', 'VARCHAR2', 'DATE')";
			string dono = this.UsuarioBanco();
			if (this.ListaColunas.Length != 0)
			{
				this.strsql = this.strsql + " and upper(column_name) in (" + this.ListaColunas + ")";
			}
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(this.strsql);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			oracleCommand.Parameters.AddWithValue("tabela", this.NomeTabela ?? string.Empty);
			oracleCommand.Parameters.AddWithValue("dono", dono ?? string.Empty);
			this.meuDataGridView.ColumnHeadersDefaultCellStyle.BackColor = Color.Tomato;
			this.meuDataGridView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White;
			this.meuDataGridView.ColumnHeadersDefaultCellStyle.Font = new Font(this.meuDataGridView.Font, FontStyle.Bold);
			this.meuDataGridView.ColumnCount = this.NumeroColunas;
			this.meuDataGridView.Name = "meuDataGridView";
			this.meuDataGridView.Location = new Point(8, 8);
			this.meuDataGridView.Dock = DockStyle.Fill;
			this.meuDataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
			this.meuDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells;
			this.meuDataGridView.AllowUserToOrderColumns = true;
			this.meuDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders;
			this.meuDataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single;
			this.meuDataGridView.BorderStyle = BorderStyle.None;
			this.meuDataGridView.RowHeadersVisible = false;
			this.meuDataGridView.ReadOnly = true;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				int indiceColuna = 0;
				while (oracleDataReader.Read())
				{
					this.meuDataGridView.Columns[indiceColuna].Name = oracleDataReader.GetString(0).ToString();
					this.meuDataGridView.Columns[indiceColuna].HeaderText = this.TituloColuna(oracleDataReader.GetString(0).ToString());
					// The first row replaces Colunas instead of appending to it, which discards
					// the previous grid's list. Two columns Codigo and Nome produce Codigo, Nome.
					if (indiceColuna > 0)
					{
						this.Colunas = this.Colunas + ", " + oracleDataReader.GetString(0).ToString();
					}
					else
					{
						this.Colunas = oracleDataReader.GetString(0).ToString();
					}
					// Column 2 of the metadata row is data_type; only NUMBER columns are
					// right-aligned.
					if (oracleDataReader.GetString(2).ToString() == "NUMBER")
					{
						this.meuDataGridView.Columns[indiceColuna].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
					}
					indiceColuna++;
				}
			}
			catch (Exception ex)
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
				MessageBox.Show(Convert.ToString(ex), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				return;
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			oracleCommand.Dispose();
			oracleConnection.Close();
			oracleConnection.Dispose();
			this.meuDataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
			this.meuDataGridView.MultiSelect = false;
		}

		/// <summary>
		/// Selects Colunas from NomeTabela with the filter and order tails and adds one grid row
		/// per result row. Each value is read with a getter chosen by the column's type name and
		/// turned into text in the current culture. A failed read or an unmatched type name leaves
		/// the cell null, so database NULLs show as empty cells. A query error shows a message box
		/// and ends the fill.
		/// </summary>
		public void preencheDataGridView()
		{
			// Example: Colunas Codigo, Nome, table cliente and filter where ativo = 'S' give
			// select Codigo, Nome from cliente where ativo = 'S'.
			this.strsql = "select " + this.Colunas + " from " + this.NomeTabela;
			if (this.FiltrarRegistro.Length != 0)
			{
				this.strsql = this.strsql + " " + this.FiltrarRegistro;
			}
			if (this.OrdenarRegistro.Length != 0)
			{
				this.strsql = this.strsql + " " + this.OrdenarRegistro;
			}
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(this.strsql);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					// The array length comes from NumeroColunas, so a result wider than that
					// throws at the index. The surrounding catch absorbs this, and the remaining
					// cells stay empty.
					string[] valores = new string[this.NumeroColunas];
					try
					{
						for (int i = 0; i <= oracleDataReader.FieldCount - 1; i++)
						{
							// NUMBER, DATE and VARCHAR2 are compared without regard to case;
							// Int32, Double and Int64 must match exactly. NUMBER values go through
							// GetDecimal, so fractions use the culture's decimal separator, for
							// example 12,5 under pt-BR.
							if (oracleDataReader.GetDataTypeName(i).ToString().ToUpper() == "NUMBER")
							{
								try
								{
									valores[i] = oracleDataReader.GetDecimal(i).ToString();
								}
								catch (Exception)
								{
								}
							}
							else
							{
								if (oracleDataReader.GetDataTypeName(i).ToString() == "Int32")
								{
									try
									{
										valores[i] = oracleDataReader.GetDecimal(i).ToString();
									}
									catch (Exception)
									{
									}
								}
								else
								{
									if (oracleDataReader.GetDataTypeName(i).ToString().ToUpper() == "DATE")
									{
										try
										{
											valores[i] = oracleDataReader.GetDateTime(i).ToString();
										}
										catch (Exception)
										{
										}
									}
									else
									{
										if (oracleDataReader.GetDataTypeName(i).ToString() == "Double")
										{
											try
											{
												valores[i] = oracleDataReader.GetDecimal(i).ToString();
											}
											catch (Exception)
											{
											}
										}
										else
										{
											if (oracleDataReader.GetDataTypeName(i).ToString().ToUpper() == "VARCHAR2")
											{
												try
												{
													valores[i] = oracleDataReader.GetString(i);
												}
												catch (Exception)
												{
												}
											}
											else
											{
												if (oracleDataReader.GetDataTypeName(i).ToString() == "Int64")
												{
													try
													{
														valores[i] = oracleDataReader.GetDecimal(i).ToString();
													}
													catch (Exception)
													{
													}
												}
											}
										}
									}
								}
							}
						}
					}
					catch (Exception)
					{
					}
					// Rows.Add takes the array as one value per column, in the same order as
					// Colunas.
					this.meuDataGridView.Rows.Add(valores);
				}
			}
			catch (Exception ex)
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
				MessageBox.Show(Convert.ToString(ex), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			oracleCommand.Dispose();
			oracleConnection.Close();
			oracleConnection.Dispose();
		}

		/// <summary>
		/// Creates fresh menu items on every call and stores them in the public fields, so handlers
		/// must be attached after this runs. The Opções menu holds new, delete, change, save and
		/// exit, with Ctrl+N, E, A, S and R; Ajuda holds one item on Ctrl+J. Layout is suspended
		/// while the items are added.
		/// </summary>
		public MenuStrip MenuBelvebex()
		{
			this.MenuStrip1 = new MenuStrip();
			this.OpcoesToolStripMenuItem = new ToolStripMenuItem();
			this.MenuNovoRegistro = new ToolStripMenuItem();
			this.MenuExcluirRegistro = new ToolStripMenuItem();
			this.MenuSair = new ToolStripMenuItem();
			this.MenuSobreAjuda = new ToolStripMenuItem();
			this.MenuSalvar = new ToolStripMenuItem();
			this.MenuAjuda = new ToolStripMenuItem();
			this.MenuAlterar = new ToolStripMenuItem();
			this.MenuStrip1.SuspendLayout();
			this.MenuStrip1.Items.AddRange(new ToolStripItem[]
			{
				this.OpcoesToolStripMenuItem,
				this.MenuSobreAjuda
			});
			this.MenuStrip1.Location = new Point(0, 0);
			this.MenuStrip1.Name = "MenuStrip1";
			this.MenuStrip1.Size = new Size(679, 24);
			this.MenuStrip1.TabIndex = 0;
			this.MenuStrip1.Text = "MenuStrip1";
			this.OpcoesToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[]
			{
				this.MenuNovoRegistro,
				this.MenuExcluirRegistro,
				this.MenuAlterar,
				this.MenuSalvar,
				this.MenuSair
			});
			this.OpcoesToolStripMenuItem.Name = "OpcoesToolStripMenuItem";
			this.OpcoesToolStripMenuItem.Size = new Size(78, 20);
			this.OpcoesToolStripMenuItem.Text = "&Opções";
			this.MenuNovoRegistro.AutoToolTip = true;
			this.MenuNovoRegistro.Name = "MenuNovoRegistro";
			this.MenuNovoRegistro.ShortcutKeys = (Keys.Control | Keys.N);
			this.MenuNovoRegistro.Size = new Size(168, 22);
			this.MenuNovoRegistro.Text = "&Novo Cadastro";
			this.MenuExcluirRegistro.AutoToolTip = true;
			this.MenuExcluirRegistro.Name = "MenuExcluirRegistro";
			this.MenuExcluirRegistro.ShortcutKeys = (Keys.Control | Keys.E);
			this.MenuExcluirRegistro.Size = new Size(168, 22);
			this.MenuExcluirRegistro.Text = "&Excluir Cadastro";
			this.MenuAlterar.AutoToolTip = true;
			this.MenuAlterar.Name = "MenuAlterarRegistro";
			this.MenuAlterar.ShortcutKeys = (Keys.Control | Keys.A);
			this.MenuAlterar.Size = new Size(168, 22);
			this.MenuAlterar.Text = "&Alterar Cadastro";
			this.MenuSalvar.AutoToolTip = true;
			this.MenuSalvar.Name = "MenuSalvar";
			this.MenuSalvar.ShortcutKeys = (Keys.Control | Keys.S);
			this.MenuSalvar.Size = new Size(168, 22);
			this.MenuSalvar.Text = "&Salvar";
			this.MenuSair.AutoToolTip = true;
			this.MenuSair.Name = "MenuSair";
			this.MenuSair.ShortcutKeys = (Keys.Control | Keys.R);
			this.MenuSair.Size = new Size(168, 22);
			this.MenuSair.Text = "Sai&r";
			this.MenuSobreAjuda.DropDownItems.AddRange(new ToolStripItem[]
			{
				this.MenuAjuda
			});
			this.MenuSobreAjuda.Name = "MenuSobreAjuda";
			this.MenuSobreAjuda.Size = new Size(47, 20);
			this.MenuSobreAjuda.Text = "A&juda";
			this.MenuAjuda.AutoToolTip = true;
			this.MenuAjuda.Name = "MenuAjuda";
			this.MenuAjuda.ShortcutKeys = (Keys.Control | Keys.J);
			this.MenuAjuda.Size = new Size(168, 22);
			this.MenuAjuda.Text = "A&juda";
			this.MenuStrip1.ResumeLayout(false);
			this.MenuStrip1.PerformLayout();
			return this.MenuStrip1;
		}

		/// <summary>
		/// Creates a fresh tool strip and buttons that replace the field instances, so click
		/// handlers have to be wired after this call. The buttons appear as Novo, Excluir, Alterar,
		/// Salvar, Ajuda, Sair, with a separator between each pair. Their images come from the
		/// project resources.
		/// </summary>
		public ToolStrip TooStripBelvebex()
		{
			System.ComponentModel.ComponentResourceManager componentResourceManager = new System.ComponentModel.ComponentResourceManager(typeof(ClasseBelvebex));
			this.ToolStripSeparator1 = new ToolStripSeparator();
			this.ToolStripSeparator2 = new ToolStripSeparator();
			this.ToolStripSeparator3 = new ToolStripSeparator();
			this.ToolStripSeparator4 = new ToolStripSeparator();
			this.ToolStripSeparator5 = new ToolStripSeparator();
			this.ToolStrip1 = new ToolStrip();
			this.ToolStripButton1 = new ToolStripButton();
			this.BotaoNovo = new ToolStripButton();
			this.BotaoExcluir = new ToolStripButton();
			this.BotaoSair = new ToolStripButton();
			this.BotaoAjuda = new ToolStripButton();
			this.BotaoSalvar = new ToolStripButton();
			this.BotaoAlterar = new ToolStripButton();
			this.ToolStrip1.SuspendLayout();
			this.ToolStrip1.ResumeLayout(false);
			this.ToolStrip1.PerformLayout();
			// Each button image is drawn at 32x32 in the strip, whatever the size of the source
			// image.
			this.ToolStrip1.ImageScalingSize = new Size(32, 32);
			this.ToolStrip1.Items.AddRange(new ToolStripItem[]
			{
				this.BotaoNovo,
				this.ToolStripSeparator1,
				this.BotaoExcluir,
				this.ToolStripSeparator2,
				this.BotaoAlterar,
				this.ToolStripSeparator3,
				this.BotaoSalvar,
				this.ToolStripSeparator4,
				this.BotaoAjuda,
				this.ToolStripSeparator5,
				this.BotaoSair
			});
			this.ToolStrip1.Location = new Point(0, 0);
			this.ToolStrip1.Name = "ToolStrip1";
			this.ToolStrip1.Size = new Size(692, 37);
			this.ToolStrip1.TabIndex = 1;
			this.ToolStrip1.Text = "ToolStrip1";
			this.BotaoNovo.Image = Resources.Novo;
			this.BotaoNovo.ImageTransparentColor = Color.Magenta;
			this.BotaoNovo.Name = "nbtn1";
			this.BotaoNovo.Size = new Size(45, 45);
			this.BotaoNovo.ToolTipText = "Novo Cadastro";
			this.ToolStripSeparator1.Name = "ToolStripSeparator1";
			this.ToolStripSeparator1.Size = new Size(6, 37);
			this.BotaoExcluir.Image = Resources.Lixeira;
			this.BotaoExcluir.ImageTransparentColor = Color.Magenta;
			this.BotaoExcluir.Name = "dbtn";
			this.BotaoExcluir.Size = new Size(45, 45);
			this.BotaoExcluir.ToolTipText = "Excluir Cadastro";
			this.ToolStripSeparator2.Name = "ToolStripSeparator2";
			this.ToolStripSeparator2.Size = new Size(6, 37);
			this.BotaoSair.Image = Resources.Sair;
			this.BotaoSair.ImageTransparentColor = Color.Magenta;
			this.BotaoSair.Name = "xbtn";
			this.BotaoSair.Size = new Size(34, 34);
			this.BotaoSair.ToolTipText = "Sair";
			this.ToolStripSeparator3.Name = "ToolStripSeparator3";
			this.ToolStripSeparator3.Size = new Size(6, 37);
			this.BotaoAjuda.Image = Resources.Ajuda;
			this.BotaoAjuda.ImageTransparentColor = Color.Magenta;
			this.BotaoAjuda.Name = "BotaoAjuda";
			this.BotaoAjuda.Size = new Size(34, 34);
			this.BotaoAjuda.ToolTipText = "Ajuda";
			this.ToolStripSeparator4.Name = "ToolStripSeparator4";
			this.ToolStripSeparator4.Size = new Size(6, 37);
			this.BotaoSalvar.Image = Resources.Salvar;
			this.BotaoSalvar.ImageTransparentColor = Color.Magenta;
			this.BotaoSalvar.Name = "BotaoSalvar";
			this.BotaoSalvar.Size = new Size(34, 34);
			this.BotaoSalvar.ToolTipText = "Salvar Cadastro";
			this.ToolStripSeparator5.Name = "ToolStripSeparator5";
			this.ToolStripSeparator5.Size = new Size(6, 37);
			this.BotaoAlterar.Image = Resources.Alterar;
			this.BotaoAlterar.ImageTransparentColor = Color.Magenta;
			this.BotaoAlterar.Name = "BotaoAlterar";
			this.BotaoAlterar.Size = new Size(34, 34);
			this.BotaoAlterar.ToolTipText = "Alterar Cadastro";
			return this.ToolStrip1;
		}

		/// <summary>
		/// Asks for confirmation, then runs the named stored procedure with a single NUMBER
		/// parameter p_codigo_in set to the code. Declining does nothing, and an error shows its
		/// message and closes the connection. The grid contents are not refreshed here.
		/// </summary>
		public void ExcluirCadastro(string ProcedimentoBanco, decimal CodigoExcluir)
		{
			if (MessageBox.Show("Confirma a exclusão deste cadastro", "Excluir Cadastro", MessageBoxButtons.YesNo) == DialogResult.Yes)
			{
				OracleConnection oracleConnection = this.ConexaoBanco();
				OracleCommand oracleCommand = this.ConexaoComando(ProcedimentoBanco);
				oracleCommand.Connection = oracleConnection;
				oracleCommand.CommandType = CommandType.StoredProcedure;
				try
				{
					oracleCommand.Parameters.Add("p_codigo_in", OracleType.Number).Value = CodigoExcluir;
					oracleConnection.Open();
					oracleCommand.ExecuteNonQuery();
					oracleConnection.Close();
				}
				catch (Exception ex)
				{
					MessageBox.Show(ex.Message.ToString());
					oracleConnection.Close();
				}
			}
		}

		/// <summary>
		/// Looks up a display title in sist_colunas by the uppercased field name and falls back to
		/// the name itself. Example: Codigo with no matching row, or with a lookup error, returns
		/// Codigo; with several rows the last one read wins. configuraDataGridView calls this once
		/// per column, opening a connection each time.
		/// </summary>
		public string TituloColuna(string Campo)
		{
			string consulta = "select titulo  from sist_colunas  where upper(campo) = :campo";
			string titulo = "";
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(consulta);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			oracleCommand.Parameters.AddWithValue("campo", Campo.ToUpper());
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					titulo = oracleDataReader.GetString(0);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			oracleCommand.Dispose();
			oracleConnection.Close();
			oracleConnection.Dispose();
			string result;
			if (titulo.Length == 0)
			{
				result = Campo;
			}
			else
			{
				result = titulo;
			}
			return result;
		}

		/// <summary>
		/// Reversible digit encoding of a password. Mode E turns each character into its code times
		/// the text length, left-padded to four digits. Mode D splits the text into four-digit
		/// chunks and divides each by length/4, which is the original length. Example: E on ab
		/// (length 2) gives 0194 and 0196, so 01940196. D on that (length 8, divisor 2) gives 97
		/// and 98, back to ab. Any other mode returns an empty string.
		/// </summary>
		public string CriptaSenha(string SenhaString, string TipoCripta)
		{
			string text = "";
			decimal d = Convert.ToDecimal(SenhaString.Length);
			bool flag = TipoCripta == "E";
			if (flag)
			{
				decimal num = 0m;
				while (num <= d - 1m)
				{
					string value = SenhaString.Substring(Convert.ToInt32(num), 1);
					int num2 = Convert.ToChar(value);
					// Decoding relies on every product fitting in four digits. A product of 10000
					// or more makes a longer chunk and shifts all the chunks that follow it.
					decimal num3 = num2 * d;
					value = num3.ToString();
					value = value.ToString().PadLeft(4, '0');
					text += value;
					num += 1m;
				}
			}
			else
			{
				bool flag2 = TipoCripta == "D";
				if (flag2)
				{
					decimal num = 0m;
					while (num <= d - 1m)
					{
						string value = SenhaString.Substring(Convert.ToInt32(num), 4);
						// The division must be exact: a remainder puts a decimal separator into
						// the text and int.Parse throws. A length that is not a multiple of four
						// makes Substring throw on the last chunk.
						value = (Convert.ToDecimal(value) / (d / 4m)).ToString();
						char result = (char)int.Parse(value);
						value = Convert.ToString(result);
						text += value;
						num += 4m;
					}
				}
			}
			return text;
		}

		/// <summary>
		/// Returns the full path of the first existing copy of the session file, checking
		/// LocalXML01 before LocalXML02. Returns an empty string when neither exists.
		/// </summary>
		public string VerificaArquivoDBA()
		{
			string result = "";
			if (File.Exists(this.LocalXML01 + this.NomeXml))
			{
				result = this.LocalXML01 + this.NomeXml;
			}
			else
			{
				if (File.Exists(this.LocalXML02 + this.NomeXml))
				{
					result = this.LocalXML02 + this.NomeXml;
				}
			}
			return result;
		}

		/// <summary>
		/// Stores the grid parameters and builds the grid at once through MontaGrade, so
		/// MostraPaineis must have run before this. ColunasTabelas must have at least 30 entries,
		/// because slots 0 to 29 are copied unconditionally. FiltrarRegistro and OrdenarRegistro
		/// must be non-null, with an empty string meaning none.
		/// </summary>
		public void IniciarCampos(string Sessao, string FiltrarRegistro, string NomeTabela, string[] ColunasTabelas, string OrdenarRegistro)
		{
			this.Sessao = Sessao;
			this.FiltrarRegistro = FiltrarRegistro;
			this.NomeTabela = NomeTabela;
			for (int i = 0; i <= 29; i++)
			{
				this.ColunasTabelas[i] = ColunasTabelas[i];
			}
			this.OrdenarRegistro = OrdenarRegistro;
			this.MontaGrade(this.FiltrarRegistro);
		}

		/// <summary>
		/// Builds the menu and tool strip and replaces both panels with new ones docked to the top.
		/// Call it before MostraProcura, MostraCBProcura and MontaGrade, which add controls to
		/// these panels; calling it later leaves those controls on the discarded panels. Nothing is
		/// added to a form here.
		/// </summary>
		public void MostraPaineis()
		{
			this.MenuStrip1 = this.MenuBelvebex();
			this.ToolStrip1 = this.TooStripBelvebex();
			this.PainelGrade = new Panel();
			this.PainelPesquisa = new Panel();
			this.PainelGrade.Dock = DockStyle.Top;
			this.PainelGrade.Location = new Point(0, 29);
			this.PainelGrade.Name = "PainelGrade";
			this.PainelGrade.Size = new Size(642, 432);
			this.PainelGrade.TabIndex = 3;
			this.PainelPesquisa.Dock = DockStyle.Top;
			this.PainelPesquisa.Location = new Point(0, 0);
			this.PainelPesquisa.Name = "PainelPesquisa";
			this.PainelPesquisa.Size = new Size(642, 29);
			this.PainelPesquisa.TabIndex = 4;
		}

		/// <summary>
		/// Adds a label, an uppercase-only text box and a search button to PainelPesquisa. The
		/// button gets no handler here, so the screen wires the search itself.
		/// </summary>
		public void MostraProcura()
		{
			this.LblProcura = new Label();
			this.TxtProcura = new TextBox();
			this.BtProcura = new Button();
			this.TxtProcura.Location = new Point(133, 2);
			this.TxtProcura.Size = new Size(278, 20);
			this.TxtProcura.CharacterCasing = CharacterCasing.Upper;
			this.TxtProcura.Text = "";
			this.TxtProcura.TabIndex = 0;
			this.BtProcura.Location = new Point(415, 2);
			this.BtProcura.Size = new Size(110, 25);
			this.BtProcura.Text = "&Procurar";
			this.BtProcura.TabIndex = 1;
			this.LblProcura.Text = "Filtrar Nome";
			this.LblProcura.Location = new Point(32, 3);
			this.LblProcura.Size = new Size(100, 13);
			this.PainelPesquisa.Controls.Add(this.LblProcura);
			this.PainelPesquisa.Controls.Add(this.TxtProcura);
			this.PainelPesquisa.Controls.Add(this.BtProcura);
		}

		/// <summary>
		/// Variant that uses a drop-down list instead of a text box. When MostraPeriodo is true it
		/// also adds start and end date boxes masked as 00/00/0000, prefilled with the first and
		/// last day of the current month, and moves the button further right. Otherwise the button
		/// sits beside the combo.
		/// </summary>
		public void MostraCBProcura(bool MostraPeriodo)
		{
			this.LblProcura = new Label();
			this.CbProcura = new ComboBox();
			this.BtProcura = new Button();
			this.LblProcura.Text = "Filtrar Nome";
			this.LblProcura.Location = new Point(32, 3);
			this.LblProcura.Size = new Size(100, 13);
			this.LblProcura.Anchor = AnchorStyles.Left;
			this.CbProcura.Location = new Point(133, 2);
			this.CbProcura.Size = new Size(278, 20);
			this.CbProcura.Anchor = AnchorStyles.Left;
			this.CbProcura.TabIndex = 0;
			this.CbProcura.DropDownStyle = ComboBoxStyle.DropDownList;
			if (MostraPeriodo)
			{
				this.LblDataInicial = new Label();
				this.LblDataFinal = new Label();
				this.TxtDataInicial = new MaskedTextBox();
				this.TxtDataFinal = new MaskedTextBox();
				this.LblDataInicial.Text = "Data inicial";
				this.LblDataInicial.Location = new Point(415, 3);
				this.LblDataInicial.Size = new Size(95, 20);
				this.LblDataInicial.Anchor = AnchorStyles.Left;
				this.TxtDataInicial.Location = new Point(515, 2);
				this.TxtDataInicial.Size = new Size(105, 20);
				this.TxtDataInicial.Mask = "00/00/0000";
				this.TxtDataInicial.TabIndex = 1;
				this.LblDataFinal.Text = "Data final";
				this.LblDataFinal.Location = new Point(640, 3);
				this.LblDataFinal.Size = new Size(95, 20);
				this.LblDataFinal.Anchor = AnchorStyles.Left;
				this.TxtDataFinal.Location = new Point(740, 2);
				this.TxtDataFinal.Size = new Size(105, 20);
				this.TxtDataFinal.Mask = "00/00/0000";
				this.TxtDataFinal.TabIndex = 2;
				this.BtProcura.Location = new Point(870, 2);
				this.BtProcura.Size = new Size(110, 25);
				this.BtProcura.Text = "&Procurar";
				this.BtProcura.Anchor = AnchorStyles.Left;
				this.BtProcura.TabIndex = 3;
				this.TxtDataInicial.Text = this.PrimeiroDiadoMes();
				this.TxtDataFinal.Text = this.UltimoDiadoMes();
				this.PainelPesquisa.Controls.Add(this.LblDataInicial);
				this.PainelPesquisa.Controls.Add(this.LblDataFinal);
				this.PainelPesquisa.Controls.Add(this.TxtDataInicial);
				this.PainelPesquisa.Controls.Add(this.TxtDataFinal);
				this.PainelPesquisa.AutoSize = true;
			}
			else
			{
				this.BtProcura.Location = new Point(415, 2);
				this.BtProcura.Size = new Size(110, 25);
				this.BtProcura.Text = "&Procurar";
				this.BtProcura.Anchor = AnchorStyles.Left;
				this.BtProcura.TabIndex = 3;
			}
			this.PainelPesquisa.Controls.Add(this.LblProcura);
			this.PainelPesquisa.Controls.Add(this.CbProcura);
			this.PainelPesquisa.Controls.Add(this.BtProcura);
			this.PainelPesquisa.AutoSize = true;
		}

		/// <summary>
		/// Rebuilds the grid with a new filter tail: clearing the columns also drops the old rows,
		/// and MinhaGrade refills both. The same grid object is reused and placed in PainelGrade,
		/// so existing references to it stay valid.
		/// </summary>
		public void MontaGrade(string MeuFiltro)
		{
			this.FiltrarRegistro = MeuFiltro;
			this.meuDataGridView.Columns.Clear();
			this.MinhaGrade();
			this.PainelGrade.Controls.Add(this.meuDataGridView);
			this.meuDataGridView.TabIndex = 0;
			this.PainelGrade.TabIndex = 0;
		}

		/// <summary>
		/// Returns the database server's SYSDATE, or the local clock when the query fails or
		/// returns no row.
		/// </summary>
		public DateTime DataHoraServidor()
		{
			DateTime result = DateTime.Now;
			string consulta = "select sysdate from dual";
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(consulta);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = oracleDataReader.GetDateTime(0);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return result;
		}

		/// <summary>
		/// The format is dd/MM/yyyy, where the slash stands for the current culture's date
		/// separator; under the pt-BR culture set by VariaveisAmbiente that separator is a slash.
		/// </summary>
		public string PrimeiroDiadoMes()
		{
			DateTime now = DateTime.Now;
			return string.Format("{0:dd/MM/yyyy}", new DateTime(now.Year, now.Month, 1));
		}

		/// <summary>
		/// Takes the first day of the next month and subtracts one day, which yields 28, 29, 30 or
		/// 31 as needed. December is handled separately because month 13 is invalid, so it uses
		/// January 1 of the following year.
		/// </summary>
		public string UltimoDiadoMes()
		{
			DateTime now = DateTime.Now;
			string result;
			if (now.Month == 12)
			{
				now = DateTime.Now;
				result = string.Format("{0:dd/MM/yyyy}", new DateTime(now.Year + 1, 1, 1).AddDays(-1.0));
			}
			else
			{
				now = DateTime.Now;
				int year = now.Year;
				now = DateTime.Now;
				result = string.Format("{0:dd/MM/yyyy}", new DateTime(year, now.Month + 1, 1).AddDays(-1.0));
			}
			return result;
		}

		/// <summary>
		/// Gets the client's IP from the server through IPRemoto and returns true when sist_check
		/// has a row with that value. An error, no row, or an empty IP yields false; Oracle treats
		/// the empty bind as NULL, which equals nothing.
		/// </summary>
		public bool IPPermitido()
		{
			bool result = false;
			string ipRemoto = this.IPRemoto();
			string text = "select ip from sist_check  where ip = :ip";
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(text);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			oracleCommand.Parameters.AddWithValue("ip", ipRemoto ?? string.Empty);
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = true;
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return result;
		}

		/// <summary>
		/// Returns the value of the database function f_sist_ip, or an empty string on an error or
		/// when no row comes back.
		/// </summary>
		public string IPRemoto()
		{
			string result = "";
			string text = "select f_sist_ip from dual ";
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(text);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = oracleDataReader.GetString(0);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return result;
		}

		/// <summary>
		/// Uses each digit of Codigo as an index into the fixed character table. The character
		/// picked for position 1 is appended as it is. For every other position, the character's
		/// numeric code is written in decimal and its second digit appended, so a character with
		/// code 72 contributes 2. The result has one character per input digit.
		/// </summary>
		public string CalculaChaveAtualizacao(string Codigo)
		{
			string text = "";
			string text2 = "AYRUWFVGHK";
			string result = "";
			for (int i = 0; i <= Codigo.Length - 1; i++)
			{
				// A non-digit character makes int.Parse throw here, outside the try below, so the
				// exception leaves the method.
				int startIndex = int.Parse(Codigo.Substring(i, 1));
				char c = char.Parse(text2.Substring(startIndex, 1));
				bool flag = i == 1;
				if (flag)
				{
					text += c;
				}
				else
				{
					try
					{
						// A code below 10 has a one-digit text, so Substring throws and the
						// message box reports it; that position then adds nothing.
						int c2 = c;
						result = Convert.ToString(c2);
						result = result.Substring(1, 1);
						text += result;
					}
					catch (Exception ex)
					{
						MessageBox.Show("Cálculo chave de atualizacao: " + ex.Message.ToString());
					}
				}
			}
			return text;
		}

		/// <summary>
		/// Sets the calling thread's culture to pt-BR with a dd/MM/yyyy short date, and comma
		/// decimal and dot group separators for currency. It then sets CLASSPATH, ORACLE_PATH and
		/// PATH for this process from PathBelvebex and fixed folders. PATH is replaced rather than
		/// extended. GeraRelatorioReports starts its program by bare name and so depends on this
		/// PATH.
		/// </summary>
		public void VariaveisAmbiente()
		{
			CultureInfo cultura = new CultureInfo("pt-BR");
			Thread.CurrentThread.CurrentCulture = cultura;
			Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy";
			Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ",";
			Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ".";
			string variavel = "";
			string valor = "";
			variavel = "CLASSPATH";
			valor = this.PathBelvebex() + "java;c:\\belvebex\\Oracle\\tools\\common60\\java\\importer.jar";
			Environment.SetEnvironmentVariable(variavel, valor);
			variavel = "ORACLE_PATH";
			valor = "C:\\belvebex\\oracle\\bin;" + this.PathBelvebex() + ";c:\\belvebex\\erp";
			Environment.SetEnvironmentVariable(variavel, valor);
			variavel = "PATH";
			valor = "C:\\belvebex\\oracle\\bin;c:\\belvebex\\java\\bin\\client;c:\\belvebex\\java\\bin;C:\\WINDOWS;C:\\WINDOWS\\system32";
			Environment.SetEnvironmentVariable(variavel, valor);
		}

		/// <summary>
		/// Asks whether to save the changed rows and, on Yes, passes everything to SaveData and
		/// shows its message. The DataTable da takes precedence over dsOrigem, and for a DataSet
		/// only Tables[0] is counted. With neither, or with no changes, no prompt appears and
		/// nothing is saved. No is the default button, so pressing Enter skips the save.
		/// </summary>
		public void Salva(string Sessao, OracleDataAdapter adapter, DataSet dsOrigem, DataTable da)
		{
			DataSet dataSet = null;
			DataTable dataTable = null;
			DialogResult dialogResult = DialogResult.No;
			string mensagem = "";
			if (da != null)
			{
				dataTable = da.GetChanges();
				if (dataTable != null)
				{
					dialogResult = MessageBox.Show("Deseja gravar " + dataTable.Rows.Count + " linha(s)? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				}
			}
			else
			{
				if (dsOrigem == null)
				{
					return;
				}
				dataSet = dsOrigem.GetChanges();
				if (dataSet != null)
				{
					dialogResult = MessageBox.Show("Deseja gravar " + dataSet.Tables[0].Rows.Count + " linha(s)? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
				}
			}
			if (dialogResult == DialogResult.Yes)
			{
				try
				{
					mensagem = this.SaveData(Sessao, adapter, dsOrigem, da);
				}
				catch (Exception ex)
				{
					mensagem = "Erro ao salvar dados.\r\n\r\n" + ex.Message.ToString();
				}
				finally
				{
					MessageBox.Show(mensagem, "Salva Dados", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
				}
			}
			dataSet = null;
		}

		/// <summary>
		/// Saves pending changes in one transaction. It opens a connection, attaches it and the
		/// transaction to the adapter's insert, update and delete commands that exist, runs Update
		/// on da or on oDS.Tables[0], and commits. The returned text gives the updated count, or
		/// the error after a rollback. Sessao is set first, but ConexaoBanco rereads the XML only
		/// when no connection string is cached.
		/// </summary>
		public string SaveData(string Sessao, OracleDataAdapter adapter, DataSet oDS, DataTable da)
		{
			string mensagem = "";
			OracleTransaction oracleTransaction = null;
			this.Sessao = Sessao;
			OracleConnection oracleConnection = this.ConexaoBanco();
			try
			{
				oracleConnection.Open();
				oracleTransaction = oracleConnection.BeginTransaction();
				// The commands must run on this connection and transaction so that the commit and
				// the rollback cover every change Update sends.
				foreach (OracleCommand oracleCommand in new OracleCommand[] { adapter.InsertCommand, adapter.UpdateCommand, adapter.DeleteCommand })
				{
					if (oracleCommand != null)
					{
						oracleCommand.Connection = oracleConnection;
						oracleCommand.Transaction = oracleTransaction;
					}
				}
				long registrosAtualizados;
				if (da == null)
				{
					registrosAtualizados = adapter.Update(oDS.Tables[0]);
				}
				else
				{
					registrosAtualizados = adapter.Update(da);
				}
				oracleTransaction.Commit();
				mensagem = string.Concat(new object[]
				{
					registrosAtualizados,
					" registros foram atualizados"
				});
			}
			catch (Exception ex)
			{
				oracleTransaction.Rollback();
				mensagem = "Os registros não foram atualizados.\r\n" + ex.Message.ToString();
			}
			finally
			{
				oracleTransaction = null;
				oracleConnection.Close();
				oracleConnection = null;
			}
			return mensagem;
		}

		/// <summary>
		/// Returns the user's display name for the given code, or the login when the name is NULL.
		/// The code is concatenated into the SQL as decimal text. No row gives an empty string; an
		/// error is shown and returns whatever was read before it.
		/// </summary>
		public string DBNomeUsuario(decimal CodigoUsuario)
		{
			string nomeUsuario = "";
			string consulta = "select decode(nome_usuario, null, login, nome_usuario) desc_usuario  from sist_usuario  where codigo = " + CodigoUsuario;
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(consulta);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					nomeUsuario = oracleDataReader.GetString(0);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: (DBNomeUsuario) " + ex.Message.ToString());
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return nomeUsuario;
		}

		/// <summary>
		/// Same lookup, returning only the login column.
		/// </summary>
		public string DBNomeLogin(decimal CodigoUsuario)
		{
			string login = "";
			string consulta = "select login  from sist_usuario  where codigo = " + CodigoUsuario;
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(consulta);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					login = oracleDataReader.GetString(0);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: (DBNomeLogin) " + ex.Message.ToString());
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			return login;
		}

		/// <summary>
		/// Runs any SQL text and returns the first column of the last row as a string typed as
		/// object; with no rows it returns the initial empty string. A non-text column makes
		/// GetString throw, and the error is shown.
		/// </summary>
		public object RetornoSelect(string SQL)
		{
			object result = "";
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(SQL);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = oracleDataReader.GetString(0);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: " + ex.Message.ToString());
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			oracleCommand.Dispose();
			oracleConnection.Close();
			oracleConnection.Dispose();
			return result;
		}

		/// <summary>
		/// Same pattern for a numeric first column; returns 0 when no row comes back or after an
		/// error message.
		/// </summary>
		public decimal RetornaNumero(string SQL)
		{
			decimal result = 0m;
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(SQL);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					result = oracleDataReader.GetDecimal(0);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: " + ex.Message.ToString());
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Close();
				oracleConnection.Dispose();
			}
			oracleCommand.Dispose();
			oracleConnection.Close();
			oracleConnection.Dispose();
			return result;
		}

		/// <summary>
		/// Builds a hidden ComponentOne drop-down styled from MeuEstilo through the Estilo helpers.
		/// Even and odd rows both take the EstiloLinhaImpar colors.
		/// </summary>
		public C1TrueDBDropdown CriaCombo(decimal MeuEstilo)
		{
			return new C1TrueDBDropdown
			{
				AllowColMove = true,
				AllowColSelect = true,
				AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows,
				AlternatingRows = true,
				ColumnCaptionHeight = 17,
				ColumnFooterHeight = 17,
				FetchRowStyles = false,
				Location = new Point(178, 60),
				Name = "c1TDBDropDown1",
				RowDivider = 
				{
					Color = this.EstiloDivisaoLinha(MeuEstilo),
					Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
				},
				RowSubDividerColor = this.EstiloDivisaoLinha(MeuEstilo),
				ScrollTips = false,
				Size = new Size(350, 200),
				TabIndex = 38,
				Visible = false,
				EvenRowStyle = 
				{
					BackColor = this.EstiloLinhaImparFundo(MeuEstilo),
					ForeColor = this.EstiloLinhaImparLetra(MeuEstilo)
				},
				OddRowStyle = 
				{
					BackColor = this.EstiloLinhaImparFundo(MeuEstilo),
					ForeColor = this.EstiloLinhaImparLetra(MeuEstilo)
				},
				VisualStyle = this.EstiloGrade(MeuEstilo),
				Width = 500
			};
		}

		/// <summary>
		/// Builds a ComponentOne grid docked to fill its parent, with a filter bar, adding and
		/// deleting allowed, and single selection. Even, odd and highlighted rows are colored by
		/// the Estilo helpers for MeuEstilo.
		/// </summary>
		public C1TrueDBGrid CriaGrade(decimal MeuEstilo)
		{
			return new C1TrueDBGrid
			{
				AllowAddNew = true,
				AllowDelete = true,
				AllowDrag = true,
				AllowHorizontalSplit = true,
				AlternatingRows = true,
				BackColor = Color.White,
				CellTipsDelay = 100,
				Dock = DockStyle.Fill,
				FetchRowStyles = true,
				FilterBar = true,
				Location = new Point(0, 45),
				MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell,
				MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None,
				Name = "c1TDBGrid1",
				PreviewInfo = 
				{
					Location = new Point(0, 0),
					Size = new Size(0, 0),
					ZoomFactor = 75.0
				},
				Size = new Size(766, 234),
				SpringMode = true,
				TabAcrossSplits = true,
				TabAction = C1.Win.C1TrueDBGrid.TabActionEnum.ColumnNavigation,
				TabIndex = 10,
				TabStop = false,
				VisualStyle = this.EstiloGrade(MeuEstilo),
				RowDivider = 
				{
					Color = this.EstiloDivisaoLinha(MeuEstilo),
					Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
				},
				RowSubDividerColor = this.EstiloDivisaoLinha(MeuEstilo),
				EvenRowStyle = 
				{
					BackColor = this.EstiloLinhaImparFundo(MeuEstilo),
					ForeColor = this.EstiloLinhaImparLetra(MeuEstilo)
				},
				OddRowStyle = 
				{
					BackColor = this.EstiloLinhaParFundo(MeuEstilo),
					ForeColor = this.EstiloLinhaParLetra(MeuEstilo)
				},
				HighLightRowStyle = 
				{
					BackColor = this.EstiloDestaqueFundo(MeuEstilo),
					ForeColor = this.EstiloDestaqueLetra(MeuEstilo)
				}
			};
		}

		/// <summary>
		/// The theme helpers here share one mapping: 1 gives the Office 2007 blue variant, 2 the
		/// black one, and any other value, including 0, the silver one.
		/// </summary>
		public C1.Win.C1Input.VisualStyle EstiloLabel(decimal MeuEstilo)
		{
			C1.Win.C1Input.VisualStyle result;
			if (MeuEstilo == 1m)
			{
				result = C1.Win.C1Input.VisualStyle.Office2007Blue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = C1.Win.C1Input.VisualStyle.Office2007Black;
				}
				else
				{
					result = C1.Win.C1Input.VisualStyle.Office2007Silver;
				}
			}
			return result;
		}

		public C1.Win.C1Schedule.UI.VisualStyle EstiloCalendario(decimal MeuEstilo)
		{
			C1.Win.C1Schedule.UI.VisualStyle result;
			if (MeuEstilo == 1m)
			{
				result = C1.Win.C1Schedule.UI.VisualStyle.Office2007Blue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = C1.Win.C1Schedule.UI.VisualStyle.Office2007Black;
				}
				else
				{
					result = C1.Win.C1Schedule.UI.VisualStyle.Office2007Silver;
				}
			}
			return result;
		}

		public C1.Win.C1InputPanel.VisualStyle EstiloPainel(decimal MeuEstilo)
		{
			C1.Win.C1InputPanel.VisualStyle result;
			if (MeuEstilo == 1m)
			{
				result = C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = C1.Win.C1InputPanel.VisualStyle.Office2007Black;
				}
				else
				{
					result = C1.Win.C1InputPanel.VisualStyle.Office2007Silver;
				}
			}
			return result;
		}

		public C1.Win.C1TrueDBGrid.VisualStyle EstiloGrade(decimal MeuEstilo)
		{
			C1.Win.C1TrueDBGrid.VisualStyle result;
			if (MeuEstilo == 1m)
			{
				result = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Black;
				}
				else
				{
					result = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Silver;
				}
			}
			return result;
		}

		public C1.Win.C1Command.VisualStyle EstiloGuia(decimal MeuEstilo)
		{
			C1.Win.C1Command.VisualStyle result;
			if (MeuEstilo == 1m)
			{
				result = C1.Win.C1Command.VisualStyle.Office2007Blue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = C1.Win.C1Command.VisualStyle.Office2007Black;
				}
				else
				{
					result = C1.Win.C1Command.VisualStyle.Office2007Silver;
				}
			}
			return result;
		}

		/// <summary>
		/// The color helpers use the same 1, 2, other scheme; for the highlighted-row background, 1
		/// is RoyalBlue, 2 BurlyWood and any other value DimGray.
		/// </summary>
		public Color EstiloDestaqueFundo(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.RoyalBlue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.BurlyWood;
				}
				else
				{
					result = Color.DimGray;
				}
			}
			return result;
		}

		public Color EstiloDestaqueLetra(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.White;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.Black;
				}
				else
				{
					result = Color.White;
				}
			}
			return result;
		}

		/// <summary>
		/// Odd-row background; EstiloDivisaoLinha returns the same three colors for row dividers.
		/// </summary>
		public Color EstiloLinhaImparFundo(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.LightSteelBlue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.DarkGray;
				}
				else
				{
					result = Color.DarkSalmon;
				}
			}
			return result;
		}

		/// <summary>
		/// Returns Black for every style value, as EstiloLinhaParLetra also does;
		/// EstiloLinhaParFundo returns White for every value.
		/// </summary>
		public Color EstiloLinhaImparLetra(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.Black;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.Black;
				}
				else
				{
					result = Color.Black;
				}
			}
			return result;
		}

		public Color EstiloLinhaParFundo(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.White;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.White;
				}
				else
				{
					result = Color.White;
				}
			}
			return result;
		}

		public Color EstiloLinhaParLetra(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.Black;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.Black;
				}
				else
				{
					result = Color.Black;
				}
			}
			return result;
		}

		public Color EstiloDivisaoLinha(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.LightSteelBlue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.DarkGray;
				}
				else
				{
					result = Color.DarkSalmon;
				}
			}
			return result;
		}

		/// <summary>
		/// Form background: 1 is a light blue from RGB 234, 241, 250, 2 is Gainsboro, and any other
		/// value is Silver.
		/// </summary>
		public Color EstiloCorFundo(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.FromArgb(234, 241, 250);
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.Gainsboro;
				}
				else
				{
					result = Color.Silver;
				}
			}
			return result;
		}

		public Color EstiloCorLetra(decimal MeuEstilo)
		{
			Color result;
			if (MeuEstilo == 1m)
			{
				result = Color.SteelBlue;
			}
			else
			{
				if (MeuEstilo == 2m)
				{
					result = Color.Black;
				}
				else
				{
					result = Color.Black;
				}
			}
			return result;
		}

		/// <summary>
		/// Calls the package procedure with the program number and reads the returned ref cursor.
		/// For each row whose mostrar column is N, it hides the controls named in campo and
		/// campo_label anywhere on the form. Names that match no control change nothing. Errors
		/// show the full exception text.
		/// </summary>
		public void EsconderCampos(int programa, Form Formulario)
		{
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando("pkgBELVEBEX.TAB_PROGRAMAS_CAMPOS");
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.StoredProcedure;
			oracleCommand.Parameters.Add("p_programa", OracleType.Number, 5).Value = programa;
			// Because the procedure returns an output cursor parameter, ExecuteReader can read the
			// procedure's result set directly.
			oracleCommand.Parameters.Add("cur_campos", OracleType.Cursor).Direction = ParameterDirection.Output;
			try
			{
				oracleConnection.Open();
				OracleDataReader oracleDataReader = this.DBReader();
				oracleDataReader = oracleCommand.ExecuteReader();
				while (oracleDataReader.Read())
				{
					if (oracleDataReader["mostrar"].ToString() == "N")
					{
						this.FindControl(oracleDataReader["campo"].ToString(), Formulario);
						this.FindControl(oracleDataReader["campo_label"].ToString(), Formulario);
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show("Erro: " + ex.ToString());
			}
			finally
			{
				oracleCommand.Dispose();
				oracleConnection.Dispose();
				oracleConnection.Close();
			}
			oracleCommand.Dispose();
			oracleConnection.Dispose();
			oracleConnection.Close();
		}

		/// <summary>
		/// Searches depth-first by Name, ignoring case, and hides matches as it goes. At each level
		/// it stops at the first direct child that matches and does not look inside it. Subtrees of
		/// earlier siblings are searched before that, so matches in several branches are all
		/// hidden. A control whose exact type is C1DockingTabPage loses its tab; any other control
		/// gets Visible false.
		/// </summary>
		private Control FindControl(string Target, Control Parent)
		{
			Control control = new Control();
			foreach (Control controleFilho in Parent.Controls)
			{
				if (controleFilho.Name.ToUpper() == Target.ToUpper())
				{
					if (controleFilho.GetType() == typeof(C1DockingTabPage))
					{
						C1DockingTabPage c1DockingTabPage = new C1DockingTabPage();
						c1DockingTabPage = (C1DockingTabPage)controleFilho;
						c1DockingTabPage.TabVisible = false;
					}
					else
					{
						controleFilho.Visible = false;
					}
					control = controleFilho;
					break;
				}
				if (controleFilho.Controls.Count > 0)
				{
					control = this.FindControl(Target, controleFilho);
				}
			}
			return control;
		}

		/// <summary>
		/// Runs StrSql into a DataTable and binds it to the combo, with pChave as the value member
		/// and pDescricao as the display member. The layout code after the try assumes at least two
		/// result columns: the first, the code, is hidden, and the second, the name, is shown 350
		/// wide.
		/// </summary>
		public void PreencherC1Combo(C1Combo pCombo, string pChave, string pDescricao, string StrSql)
		{
			OracleConnection oracleConnection = this.ConexaoBanco();
			OracleCommand oracleCommand = this.ConexaoComando(StrSql);
			oracleCommand.Connection = oracleConnection;
			oracleCommand.CommandType = CommandType.Text;
			try
			{
				// The connection is opened before Fill, and the adapter leaves an open connection
				// open, so the finally block closes it.
				oracleConnection.Open();
				OracleDataAdapter oracleDataAdapter = this.DBDataAdapter(oracleCommand);
				DataTable dataTable = new DataTable();
				oracleDataAdapter.Fill(dataTable);
				pCombo.ValueMember = pChave;
				pCombo.DisplayMember = pDescricao;
				pCombo.DataSource = dataTable;
			}
			catch (Exception ex)
			{
				MessageBox.Show(Convert.ToString(ex), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
			finally
			{
				oracleConnection.Close();
				oracleConnection.Dispose();
				oracleCommand.Dispose();
			}
			pCombo.Splits[0].DisplayColumns[0].Width = 80;
			pCombo.Splits[0].DisplayColumns[0].Visible = false;
			pCombo.Splits[0].DisplayColumns[1].Width = 350;
			pCombo.Columns[0].Caption = "Código";
			pCombo.Columns[1].Caption = "Nome";
			pCombo.DropDownWidth = 450;
			pCombo.DropdownPosition = default(C1.Win.C1List.DropdownPositionEnum);
			pCombo.ExtendRightColumn = true;
			pCombo.MaxDropDownItems = 15;
		}

		/// <summary>
		/// Starts the report runner by bare name with the given arguments plus PARAMFORM='NO', so
		/// the program is found through the process search path that VariaveisAmbiente sets. Launch
		/// errors show in a message box. The method does not wait for the report to finish.
		/// </summary>
		public void GeraRelatorioReports(string ProgramaParametros)
		{
			string fileName = "rwrun60.exe";
			ProgramaParametros += " PARAMFORM='NO'";
			try
			{
				Process.Start(fileName, ProgramaParametros);
			}
			catch (Exception ex)
			{
				MessageBox.Show(Convert.ToString(ex), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
			}
		}

		/// <summary>
		/// Sets the grid's print header, footer, margins and orientation and opens a print preview.
		/// The header combines the company's fantasia name with empresa/filial from sist_empresa
		/// and the program description. The two integers are concatenated into that SQL. In the
		/// footer, \p and \P are filled in by the grid's print engine with the page number and the
		/// page count.
		/// </summary>
		public void ImprimeGrade(C1TrueDBGrid Grade, int Empresa, int Filial, string DescPrograma, bool Paisagem)
		{
			Grade.PrintInfo.PageHeaderStyle.Font = new Font(Grade.PrintInfo.PageHeaderStyle.Font.Name, Grade.PrintInfo.PageHeaderStyle.Font.Size, FontStyle.Italic);
			string nomeEmpresa = this.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + Empresa + " and filial = " + Filial);
			Grade.PrintInfo.ProgressCaption = "Aguarde, montando relatório";
			Grade.PrintInfo.PageFooterHeight = 30;
			Grade.PrintInfo.PageSettings.Landscape = Paisagem;
			Grade.PrintInfo.PageSettings.Margins.Bottom = 10;
			Grade.PrintInfo.PageSettings.Margins.Top = 20;
			Grade.PrintInfo.ShowProgressForm = true;
			Grade.PrintInfo.PageHeader = nomeEmpresa + " \r" + DescPrograma;
			Grade.PrintInfo.RepeatColumnHeaders = true;
			Grade.PrintInfo.PageFooter = "\t\tPágina: \\p de \\P       Belvebex Tecnologia";
			Grade.PrintInfo.UseGridColors = false;
			Grade.PrintInfo.ShowOptionsDialog = false;
			Grade.PrintInfo.PrintPreview();
		}
	}
}
