/*
 * Generates and removes ledger accounts for the current correntista, checks required fields and
 * the PIS number, switches the accountant and representative active flags, and builds and filters
 * the correntista search grid. ContaContabil and ExcluiContaContabilNaoUsada both set
 * Classe.Sessao before their queries, and both reload CbFornContaContabil so the list matches
 * cont_plano_contas. A search runs BtConsultar_Click, then MontaGradeConsulta, Preenche and
 * ConsultaCorrentista, with codigoSelecionado carrying the chosen code; FiltraGrade narrows the
 * rows already loaded. Registration data can also be filled from a local text file, and external
 * programs are started with command-line switches.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using C1.Win.C1List;
using C1.Win.C1Input;
using SControle;
using System.Diagnostics;

namespace Belvebex
{
    public partial class FormCorrentista : Form
    {
        /// <summary>
        /// Returns a new ledger account code for the current correntista, or "" when no city is
        /// selected or the database call fails. It looks up the state abbreviation of the chosen
        /// city and passes it, with company, branch, parameter number, name and _tipoCorrentista,
        /// to the stored function f_cont_sequencia_contabil. It then reads the function's result.
        /// Example: CbFornContaContabil_Enter passes 279, which is sent as the VarChar "279".
        /// </summary>
        private string ContaContabil(int p_parametro)
        {
            string result;
            // The session comes from the shared connection settings, so ConexaoBanco and
            // DBRetornaValor below run under the logged-in session.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection oracleConnection = Classe.ConexaoBanco();
            string contaGerada = "";
            string siglaEstado = "";
            // A null or empty city stops before any database work, because the stored function
            // needs the state abbreviation derived from the city.
            if (CbCidade.SelectedValue == null || CbCidade.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a cidade do correntista");
                CbCidade.Focus();
                result = contaGerada;
            }
            else
            {
                // upper() makes the abbreviation uppercase before it goes into the two-character
                // p_estado parameter below.
                string sqlText = "select upper(b.sigla) from sist_cidade a, sist_estado b  where a.codigo = " + CbCidade.SelectedValue.ToString() + " and a.estado = b.codigo";
                siglaEstado = Classe.DBRetornaValor(sqlText);
                OracleCommand oracleCommand = Classe.ConexaoComando("f_cont_sequencia_contabil");
                oracleCommand.Connection = oracleConnection;
                oracleCommand.CommandType = CommandType.StoredProcedure;
                oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
                oracleCommand.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
                oracleCommand.Parameters.Add("p_parametro_contabil", OracleType.VarChar, 20).Value = p_parametro;
                oracleCommand.Parameters.Add("p_nome_correntista", OracleType.VarChar, 100).Value = CorrNome.Text;
                oracleCommand.Parameters.Add("p_estado", OracleType.VarChar, 2).Value = siglaEstado;
                oracleCommand.Parameters.Add("p_tipo_correntista", OracleType.VarChar, 1).Value = this._tipoCorrentista;
                // Declared as ReturnValue because the database object is a function; its result is
                // read back by name once the command has executed.
                oracleCommand.Parameters.Add("p_conta_contabil", OracleType.VarChar, 100).Direction = ParameterDirection.ReturnValue;
                try
                {
                    try
                    {
                        oracleConnection.Open();
                        oracleCommand.ExecuteNonQuery();
                        oracleConnection.Close();
                        // The value is read after Close; the parameter collection keeps output
                        // values once the command has run.
                        contaGerada = oracleCommand.Parameters["p_conta_contabil"].Value.ToString();
                    }
                    catch (Exception ex)
                    {
                        // On failure contaGerada stays "", so the caller receives an empty code,
                        // and the full exception text is shown to the user.
                        oracleCommand.Dispose();
                        oracleConnection.Close();
                        oracleConnection.Dispose();
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
                }
                finally
                {
                    oracleCommand.Dispose();
                }
                // The account list is reloaded even when generation failed, so a newly inserted
                // account is in the list when the caller assigns the result to SelectedValue.
                ComboBelvebex.ComboContaContabil(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornContaContabil);
                result = contaGerada;
            }
            return result;
        }

        /// <summary>
        /// Deletes a generated account from cont_plano_contas for the current company, unless it
        /// equals the valor stored in sist_parametro_item for parameter p_parametro, company and
        /// branch. An empty code does nothing. After a delete, the account combo is reloaded so the
        /// removed code no longer appears.
        /// </summary>
        private void ExcluiContaContabilNaoUsada(string p_conta_contabil, int p_parametro)
        {
            string valorParametro = "";
            Classe.Sessao = this.Sessao;
            if (p_conta_contabil.Length >= 1)
            {
                string sqlText = string.Concat(new object[]
                {
                    "Select valor from sist_parametro_item  where empresa = ",
                    BelvebexConecta.Default.CodigoEmpresa,
                    " and filial = ",
                    BelvebexConecta.Default.CodigoFilial,
                    " and campo = ",
                    p_parametro
                });
                valorParametro = Classe.DBRetornaValor(sqlText);
                // This is ordinal string equality, so any difference in case or padding between
                // the stored valor and the account counts as different and leads to the delete.
                if (valorParametro != p_conta_contabil)
                {
                    sqlText = string.Concat(new object[]
                    {
                        "delete from cont_plano_contas where empresa = ",
                        BelvebexConecta.Default.CodigoEmpresa,
                        " and codigo = '",
                        p_conta_contabil.Replace("'", "''"),
                        "'"
                    });
                    Classe.DBdml(sqlText);
                    ComboBelvebex.ComboContaContabil(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, CbFornContaContabil);
                }
            }
        }

        /// <summary>
        /// Runs when the accountant's active combo closes. "N" stamps the inactivation box with the
        /// current local date and time. Any other choice clears that box and sets baixa of the
        /// current cont_contabilista row to DBNull, so the record reads as active.
        /// </summary>
        private void CbContAtivo_Close(object sender, EventArgs e)
        {
            try
            {
                // The last argument false makes this a case-sensitive comparison, so only an
                // uppercase "N" counts as inactive.
                if (Operators.CompareString(CbContAtivo.SelectedValue.ToString(), "N", false) == 0)
                {
                    this.ContInativadoEm.Text = DateTime.Now.ToString();
                    CbContAtivo.SelectedValue = "N";
                    return;
                }
                ContInativadoEm.Text = "";
                ds.Tables["cont_contabilista"].Rows[this.BindingContext[ds, "cont_contabilista"].Position]["baixa"] = DBNull.Value;
                CbContAtivo.SelectedValue = "S";
            }
            catch (Exception)
            {
                // As for the representative, a null SelectedValue or no current row sets the
                // accountant back to active "S".
                CbContAtivo.SelectedValue = "S";
            }
        }

        /// <summary>
        /// Representative counterpart of the accountant handler, working on coml_repres and
        /// ReprInativadoEm with the same steps.
        /// </summary>
        private void CbReprAtivo_Close(object sender, EventArgs e)
        {
            try
            {
                if (Operators.CompareString(CbReprAtivo.SelectedValue.ToString(), "N", false) == 0)
                {
                    this.ReprInativadoEm.Text = DateTime.Now.ToString();
                    CbReprAtivo.SelectedValue = "N";
                }
                else
                {
                    ReprInativadoEm.Text = "";
                    // Position is the current coml_repres row in the form's binding context. When
                    // there is no row it is -1, the row indexer throws, and control lands in the
                    // catch.
                    ds.Tables["coml_repres"].Rows[this.BindingContext[ds, "coml_repres"].Position]["baixa"] = DBNull.Value;
                    CbReprAtivo.SelectedValue = "S";
                }
            }
            catch (Exception)
            {
                // A null SelectedValue makes ToString throw, so any failure falls back to active
                // "S".
                CbReprAtivo.SelectedValue = "S";
            }
        }

        /// <summary>
        /// Opens a new representative record. The edit panel is enabled and the insert panel
        /// disabled, so AddNew can't be pressed again during the edit. The new row then gets
        /// defaults: "0.00" for commissions and sales quota, active "S", vacation "N", and the
        /// current user code as login.
        /// </summary>
        private void BtInserirRepresentante_Click(object sender, EventArgs e)
        {
            this.painelRepresentante.Enabled = true;
            this.painelInsereRepresentante.Enabled = false;
            // AddNew runs before the defaults are set, so the bound controls point at the new row
            // when the values are written.
            this.cmRepresentante.AddNew();
            this.CbReprAtivo.SelectedValue = "S";
            this.ReprComissao.Text = "0.00";
            this.ReprComissaoFaturamento.Text = "0.00";
            this.ReprComissaoFixa.Text = "0.00";
            this.ReprComissaoLiquidacao.Text = "0.00";
            this.ReprComissaoReduzida.Text = "0.00";
            this.ReprCotaVenda.Text = "0.00";
            this.ReprLogin.Text = BelvebexConecta.Default.CodigoUsuario;
            this.cbFerias.SelectedValue = "N";
        }

        /// <summary>
        /// Entering an empty supplier account combo asks whether to generate an account with
        /// parameter 279; answering No leaves the combo empty. If generation fails, "" is assigned
        /// as it is.
        /// </summary>
        private void CbFornContaContabil_Enter(object sender, EventArgs e)
        {
            if (this.CbFornContaContabil.SelectedValue == null || this.CbFornContaContabil.Text.Length == 0)
            {
                if (MessageBox.Show("Deseja usar sequencia padrão parâmetro 279? ", "Conta contábil", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes)
                {
                    this.CbFornContaContabil.SelectedValue = this.ContaContabil(279);
                }
            }
        }

        /// <summary>
        /// Unlike the supplier combo, the representative combo generates an account with parameter
        /// 279 without asking whenever it is entered empty.
        /// </summary>
        private void CbReprContaContabil_Enter(object sender, EventArgs e)
        {
            if (this.CbReprContaContabil.SelectedValue == null || this.CbReprContaContabil.Text.Length == 0)
            {
                this.CbReprContaContabil.SelectedValue = this.ContaContabil(279);
            }
        }

        /// <summary>
        /// Filters the rows already loaded in consulta_correntista by name and loads the
        /// correntista found. An empty search clears the filter and reloads the current grid row.
        /// Otherwise the first matching row is loaded; when nothing matches, the row at the current
        /// binding position is loaded instead. Any exception is swallowed, which leaves the filter
        /// set and codigoSelecionado unchanged.
        /// </summary>
        private void FiltraGrade()
        {
            string inicioFiltro = "";
            string fimFiltro = "";
            if (this.TxtPesquisa.Text.Length < 1)
            {
                this.ds.Tables["consulta_correntista"].DefaultView.RowFilter = null;
                // Position is -1 when the table is empty, so nothing is loaded then.
                if (this.BindingContext[this.ds, "consulta_correntista"].Position >= 0)
                {
                    this.codigoSelecionado = this.ds.Tables["consulta_correntista"].Rows[this.BindingContext[this.ds, "consulta_correntista"].Position]["codigo"].ToString();
                    this.ConsultaCorrentista();
                }
                return;
            }
            inicioFiltro = "nome like '%";
            fimFiltro = "%";
            try
            {
                // Example: typing o'neil builds the filter nome like '%O''NEIL%', a contains match
                // on the uppercased text with the quote doubled.
                this.ds.Tables["consulta_correntista"].DefaultView.RowFilter = inicioFiltro.ToUpper() + this.TxtPesquisa.Text.ToUpper().Replace("'", "''") + fimFiltro + "'";
                if (this.ds.Tables["consulta_correntista"].DefaultView.Count > 0)
                {
                    // ToTable copies the filtered view, so Rows[0] is the first match in view
                    // order, independent of the binding position.
                    DataRow dataRow = this.ds.Tables["consulta_correntista"].DefaultView.ToTable().Rows[0];
                    this.codigoSelecionado = dataRow.Table.Rows[0]["codigo"].ToString();
                    this.ConsultaCorrentista();
                }
                else
                {
                    this.codigoSelecionado = this.ds.Tables["consulta_correntista"].Rows[this.BindingContext[this.ds, "consulta_correntista"].Position]["codigo"].ToString();
                    this.ConsultaCorrentista();
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Checks required fields in a fixed order and stops at the first empty one, showing its
        /// message and setting outrosErros. That flag is the only result, and it is reset on entry
        /// so an earlier failure does not persist. Supplier-specific checks run only when
        /// codigoPrograma is 247.
        /// </summary>
        private void ValidaCampos()
        {
            this.outrosErros = false;
            if (this.CorrCpfCnpj.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CPF/CNPJ");
                this.outrosErros = true;
                return;
            }
            if (this.CorrInscEstadual.Text.Length == 0)
            {
                MessageBox.Show("Favor informar a inscrição estadual");
                this.outrosErros = true;
                return;
            }
            if (this.CorrNome.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o nome do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrEndereco.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o endereço do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrBairro.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o bairro do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrNumero.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o número do correntista");
                this.outrosErros = true;
                return;
            }
            // The city is judged by SelectedValue, not by the text shown in the combo.
            if (this.CbCidade.SelectedValue == null || this.CbCidade.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar a cidade do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrCep.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o CEP do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrDDDFone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o DDD do telefone do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.CorrTelefone.Text.Length == 0)
            {
                MessageBox.Show("Favor informar o telefone do correntista");
                this.outrosErros = true;
                return;
            }
            if (this.codigoPrograma == 247)
            {
                // SelectedValue is null when nothing is chosen, so ToString throws; the catch
                // treats that the same as an empty value.
                try
                {
                    if (this.CbFornContaContabil.SelectedValue.ToString().Length == 0)
                    {
                        MessageBox.Show("Favor informar a conta contábil do fornecedor");
                        this.outrosErros = true;
                        return;
                    }
                }
                catch (Exception)
                {
                    MessageBox.Show("Favor informar a conta contábil do fornecedor");
                    this.outrosErros = true;
                    return;
                }
                try
                {
                    if (this.CbFornTipo.SelectedValue.ToString().Length == 0)
                    {
                        MessageBox.Show("Favor informar o tipo do fornecedor");
                        this.outrosErros = true;
                        return;
                    }
                }
                catch (Exception)
                {
                    MessageBox.Show("Favor informar o tipo do fornecedor");
                    this.outrosErros = true;
                    return;
                }
                try
                {
                    if (this.CbFornCondicaoPagto.SelectedValue.ToString().Length == 0)
                    {
                        MessageBox.Show("Favor informar a condição de pagamento do fornecedor");
                        this.outrosErros = true;
                        return;
                    }
                }
                catch (Exception)
                {
                    MessageBox.Show("Favor informar a condição de pagamento do fornecedor");
                    this.outrosErros = true;
                    return;
                }
                try
                {
                    // This last check has no return because nothing follows it; it still sets
                    // outrosErros.
                    if (this.FornPrazoFrete.Text.Length == 0)
                    {
                        MessageBox.Show("Favor informar o prazo de frete do fornecedor");
                        this.outrosErros = true;
                    }
                }
                catch (Exception)
                {
                    MessageBox.Show("Favor informar o prazo de frete do fornecedor");
                    this.outrosErros = true;
                }
            }
        }

        /// <summary>
        /// Runs only when codigoPrograma is 247. A non-empty PIS is sent to the database function
        /// f_rhum_valida_pis. Only the exact result "FALSE" marks the field with an error and shows
        /// a message; any other result, or an empty PIS, clears the error.
        /// </summary>
        private void ValidaPIS()
        {
            if (this.codigoPrograma == 247)
            {
                if (this.FornNITINSSPIS.Text.Length > 0)
                {
                    if (Operators.CompareString(this.Classe.DBRetornaValor("select f_rhum_valida_pis('" + this.FornNITINSSPIS.Text.Replace("'", "''") + "') from dual"), "FALSE", false) == 0)
                    {
                        this.ErrorProviderPIS.SetError(this.FornNITINSSPIS, "Número do PIS inválido");
                        MessageBox.Show("Número do PIS inválido");
                        return;
                    }
                    this.ErrorProviderPIS.SetError(this.FornNITINSSPIS, "");
                    return;
                }
                else
                {
                    this.ErrorProviderPIS.SetError(this.FornNITINSSPIS, "");
                }
            }
        }

        private void FornNITINSSPIS_Validating(object sender, CancelEventArgs e)
        {
            // The handler never sets e.Cancel, so focus can leave the PIS box even after the
            // number is reported invalid.
            this.ValidaPIS();
        }

        /// <summary>
        /// Runs a new search. VerificaGravacao is called before the dataset tables are cleared. The
        /// code box then becomes codigoConsultar, the query is rebuilt, Preenche runs, and column 0
        /// of the current grid row is taken as the correntista to load.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            this.VerificaGravacao();
            // Child tables are cleared together with their parents, so no rows from the previously
            // shown correntista remain.
            ds.Tables["cpag_fornecedor_veiculo"].Clear();
            ds.Tables["sist_correntista_atividade"].Clear();            
            ds.Tables["cpag_fornecedor_veiculo"].Clear();
            ds.Tables["cont_contabilista"].Clear();
            ds.Tables["coml_repres_regiao"].Clear();
            ds.Tables["coml_repres"].Clear();
            ds.Tables["cpag_fornecedor"].Clear();
            ds.Tables["sist_correntista"].Clear();
            ds.Tables["consulta_Correntista"].Clear();
            ds.Tables["cpag_fornecedor_baixa_credito"].Clear();

            this.codigoConsultar = this.TxtPesquisaCodigo.Text;
            this.MontaGradeConsulta();
            this.Preenche();

            this.codigoSelecionado = this.c1TDBGridPesquisa[this.c1TDBGridPesquisa.Row, 0].ToString();
            this.ConsultaCorrentista();
        }

        /// <summary>
        /// Builds the search query without running it and stores the adapter in
        /// adapterConsultaCorrentista. When parameter 292, read through f_sist_valor_parametrodef,
        /// is "S", the list is limited to correntistas linked to the current company in
        /// SIST_CORRENTISTA_EMPRESA. codigoConsultar must not be null, since its Length is read.
        /// </summary>
        private void MontaGradeConsulta()
        {
            parametro292 = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + BelvebexConecta.Default.CodigoEmpresa + ", " + BelvebexConecta.Default.CodigoFilial + ", 292, 'N') from dual");
            string filtroEmpresa = "";
            if (this.parametro292 == "S")
            {
                filtroEmpresa = "AND a.CODIGO IN (SELECT CORRENTISTA FROM SIST_CORRENTISTA_EMPRESA WHERE EMPRESA = " + BelvebexConecta.Default.CodigoEmpresa + ")";
            }
            string filtroNome = "";
            string filtroCodigo = "";
            if (TxtPesquisa.Text.Length > 0)
            {
                // Name filter is a case-insensitive contains match, since both sides go through
                // upper().
                filtroNome = " and upper(a.nome) like upper('%" + TxtPesquisa.Text.Replace("'", "''") + "%')";
            }
            if (codigoConsultar.Length > 0)
            {
                filtroCodigo = " and a.codigo = '" + codigoConsultar.Replace("'", "''") + "'";
            }
            // The (+) outer joins keep every correntista, even one with no cliente, fornecedor,
            // representante or contabilista row. Each role column reads 'Sim' only when the role
            // row exists and its baixa is null; for example, a supplier row with baixa set shows
            // Fornecedor 'Não'. funcionario is 'Não' only when f_sist_correntista_funcionario
            // returns 'N'.
            string sqlText = string.Concat(new object[]
            {
                "select a.codigo, a.nome, a.endereco||', '||a.numero endereco, ",
                " decode(a.cidade,null,null,f_sist_retorna_cidade_estado(a.cidade)) desc_cidade, ",
                " F_SIST_MASCARA_CPF_CNPJ(a.cpf_cnpj) cpf_cnpj, '('||a.ddd_fone||')'||a.fone telefone, ",
                " decode(b.codigo,null,'Não', decode(b.baixa,null,'Sim', 'Não')) cliente, ",
                " decode(c.codigo,null,'Não', decode(c.baixa,null,'Sim', 'Não')) Fornecedor, ",
                " decode(d.codigo,null,'Não', decode(d.baixa,null,'Sim', 'Não')) representante, ",
                " decode(f.codigo,null,'Não', decode(f.baixa,null,'Sim', 'Não')) contabilista, ",
                " decode(f_sist_correntista_funcionario(",
                BelvebexConecta.Default.CodigoEmpresa,
                ", ",
                BelvebexConecta.Default.CodigoFilial,
                ", a.codigo),'N','Não','Sim') funcionario ",
                " from sist_correntista a, coml_cliente b, cpag_fornecedor c, coml_repres d, cont_contabilista f ",
                " where a.codigo = b.codigo(+) ",
                " and a.codigo = c.codigo(+) ",
                " and a.codigo = d.codigo(+) ",
                " and a.codigo = f.codigo(+) ",
                filtroEmpresa, filtroNome, filtroCodigo,
                " order by a.nome "
            });
            adapterConsultaCorrentista = SControle.SQL_CONSULTA(Sessao, sqlText);
        }

        /// <summary>
        /// Starts an external program at a fixed local path with the CPF/CNPJ after -c and does not
        /// wait for it. Example: 12345678000199 gives the arguments " -c12345678000199". With an
        /// empty CPF/CNPJ only a prompt is shown.
        /// </summary>
        private void btRfb_Click(object sender, EventArgs e)
        {
            if (this.CorrCpfCnpj.Text.Length > 0)
            {
                string fileName = "C:\\belvebex\\erp\\dotnet\\ConsultaCnpjReceita.exe";
                string arguments = " -c" + this.CorrCpfCnpj.Text;
                Process.Start(fileName, arguments);
                return;
            }
            MessageBox.Show("Informe um CNPJ para consulta!");
        }

        /// <summary>
        /// Same pattern with more switches: -x for the state selected in cbEstado, -e company, -f
        /// branch, -u user and -s session. The session is wrapped in double quotes (char 34) so a
        /// value containing spaces stays one argument.
        /// </summary>
        private void btSintegra_Click(object sender, EventArgs e)
        {
            if (this.CorrCpfCnpj.Text.Length > 0)
            {
                string fileName = "C:\\belvebex\\erp\\dotnet\\ConsultaSINTEGRA.exe";
                string arguments = string.Concat(new object[]
                {
                    " -c",
                    this.CorrCpfCnpj.Text,
                    " -x",
                    cbEstado.SelectedValue,
                    " -e",
                    BelvebexConecta.Default.CodigoEmpresa,
                    " -f",
                    BelvebexConecta.Default.CodigoFilial,
                    " -u",
                    BelvebexConecta.Default.CodigoUsuario,
                    " -s",
                    Convert.ToChar(34),
                    BelvebexConecta.Default.Sessao,
                    Convert.ToChar(34)
                });
                Process.Start(fileName, arguments);
                return;
            }
            MessageBox.Show("Informe um CNPJ para consulta!");
        }

        /// <summary>
        /// Same pattern for the CEP, passed after -c.
        /// </summary>
        private void btnCep_Click(object sender, EventArgs e)
        {
            if (this.CorrCep.Text.Length > 0)
            {
                string fileName = "C:\\belvebex\\erp\\dotnet\\ConsultaCep.exe";
                string arguments = " -c" + this.CorrCep.Text;
                Process.Start(fileName, arguments);
                return;
            }
            MessageBox.Show("Informe um CEP para consulta!");
        }

        private void button1_Click(object sender, EventArgs e)
        {
            int numeroLinha = 1;
            string nomeCidade = "";
            string siglaEstado = "";
            string codigoCidade = "";
            try
            {
                StreamReader streamReader = new StreamReader("c:\\Belvebex\\Erp\\Dotnet\\cnpj.txt");
                string linhaLida;
                string valorLinha;

                // numeroLinha is the 1-based line number. Lines 1 and 8 and any line after 10 are
                // ignored. Lines 9 and 10 hold the city name and the state abbreviation.
                while (true)
                {
                    linhaLida = streamReader.ReadLine();
                    valorLinha = linhaLida;
                    if (linhaLida == null)
                    {
                        break;
                    }
                    if (numeroLinha == 2)
                    {
                        CorrNome.Text = valorLinha.Trim();
                    }
                    if (numeroLinha == 3)
                    {
                        CorrNomeFantasia.Text = valorLinha.Trim();
                    }
                    if (numeroLinha == 4)
                    {
                        CorrEndereco.Text = valorLinha.Trim();
                    }
                    if (numeroLinha == 5)
                    {
                        CorrNumero.Text = valorLinha.Trim();
                    }
                    if (numeroLinha == 6)
                    {
                        CorrBairro.Text = valorLinha.Trim();
                    }
                    if (numeroLinha == 7)
                    {
                        CorrCep.Text = valorLinha.Trim().Replace(".", "");
                    }
                    if (numeroLinha == 9)
                    {
                        nomeCidade = valorLinha.Trim();
                    }
                    if (numeroLinha == 10)
                    {
                        siglaEstado = valorLinha.Trim();
                    }
                    valorLinha = string.Empty;
                    numeroLinha++;
                }
                string sqlText = "select to_char(a.codigo) from sist_cidade a, sist_estado b, sist_pais c  where a.estado = b.codigo  and b.pais = c.codigo  and upper(f_sist_translate(a.descricao)) = upper(f_sist_translate('" + nomeCidade.Replace("'", "''") + "'))  and b.sigla = '" + siglaEstado.Replace("'", "''") + "'";
                codigoCidade = Classe.DBRetornaValor(sqlText);
                // A found code is converted to int for SelectedValue; otherwise the "city/state"
                // text is put in the combo for the user to resolve.
                if (codigoCidade != string.Empty)
                {
                    CbCidade.SelectedValue = Convert.ToInt32(codigoCidade);
                }
                else
                {
                    CbCidade.Text = nomeCidade + "/" + siglaEstado;
                }
                streamReader.Close();
                // Because the file is deleted here, a second click without a new file lands in the
                // catch.
                File.Delete("c:\\Belvebex\\Erp\\Dotnet\\cnpj.txt");
            }
            catch (Exception)
            {
                // Every failure, whether a missing file, an unreadable line or a city code that
                // won't convert, shows this same message.
                MessageBox.Show("Arquivo não encontrado, consulte novamente a RFB.");
            }
        }


        #region Protected Methods

        /// <summary>
        /// Disposes the components container when disposing, then the base form; any exception
        /// raised during disposal is swallowed.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && this.components != null)
                {
                    this.components.Dispose();
                }
                base.Dispose(disposing);
            }
            catch (Exception)
            {
            }
        }

        #endregion Protected Methods
    }
}
