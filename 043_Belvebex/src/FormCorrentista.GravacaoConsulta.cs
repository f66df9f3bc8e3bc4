/*
 * Loads, edits and saves one correntista record together with one optional role record and that
 * role's detail rows; the role is picked by codigoPrograma, where 247 uses cpag_fornecedor, 4 uses
 * cont_contabilista and 233 uses coml_repres. ConsultaCorrentista clears the shared DataSet ds and
 * refills it through parameterised adapters for the code taken from the search grid. Gravar runs
 * the validators, writes the main and role tables, copies the new key into the detail rows, then
 * writes those. Every navigation, search and close path calls VerificaGravacao before it moves
 * away from a record. The ErrorProvider fields made in declaraErros carry the validation state
 * that ValidaErros reads.
 */
using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1Input;
using System.Data.OracleClient;
using C1.Win.C1TrueDBGrid;
using Belvebex;
using Telerik.WinControls.UI;


namespace Belvebex
{
    public partial class FormCorrentista : Form
    {
        /// <summary>
        /// Fills the search list table consulta_Correntista, which the search grid and the
        /// navigator move through.
        /// </summary>
        private void Preenche()
        {
            adapterConsultaCorrentista.Fill(ds, "consulta_Correntista");
        }
        /// <summary>
        /// Saves the current record. Validation runs again here, so a save started from any caller
        /// still stops on field errors. Parent tables are written before the detail tables so the
        /// detail rows can take the parent's code. Exceptions are not caught here and go up to the
        /// caller.
        /// </summary>
        private void Gravar()
        {
            if (codigoPrograma == 247)
            {
                // For program 247 the supplier tab is shown first, and the basic data tab is
                // brought back to the front after validation.
                GuiaGradeFornecedor.Select();
                GuiaGradeFornecedor.Show();
            }

            ValidaCampos();
            ValidaCPFCNPJ();
            ValidaInscEstadual();
            ValidaPIS();

            GuiaDadosBasicos.Select();
            GuiaDadosBasicos.Show();

            // ValidaErros returns true if any ErrorProvider holds a message or outrosErros is set.
            if (ValidaErros())
            {
                MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro");
                return;
            }
            decimal codigo = 0;

            // An empty code marks a new record. The next code is the largest code below 500000
            // plus one; for example, a maximum of 1200 gives 1201, and an empty table gives
            // nvl(0)+1 = 1.
            if (CorrCodigo.Text.Length < 1)
            {
                Classe.Sessao = Sessao;
                codigo = Classe.RetornaNumero("Select nvl(max(codigo),0)+ 1 from sist_correntista where codigo < 500000");
                CorrCodigo.Text = codigo.ToString();
            }

            // The role record uses the same code as the correntista, and it is only filled in when
            // the role code is still blank.
            if (codigoPrograma == 247)
            {
                if (FornCodigo.Text.Length < 1)
                {
                    FornCodigo.Text = CorrCodigo.Text;
                }
            }
            else if (codigoPrograma == 4)
            {
                if (ContCodigo.Text.Length < 1)
                {
                    ContCodigo.Text = CorrCodigo.Text;
                }
            }
            else if (codigoPrograma == 233)
            {
                if (ReprCodigo.Text.Length < 1)
                {
                    ReprCodigo.Text = CorrCodigo.Text;
                }
            }

            // Audit fields are written into the bound controls before EndCurrentEdit, so they
            // reach the rows that get saved.
            CorrUsuarioCadastro.Text = BelvebexConecta.Default.CodigoUsuario.ToString();
            CorrUltimaAlteracao.Text = System.DateTime.Now.ToString();
            CorrUsuarioAlteracao.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario));
            // EndCurrentEdit pushes pending control values into the current row of each binding;
            // without this step the adapters would not see the last edits.
            cm.EndCurrentEdit();
            cmFornecedor.EndCurrentEdit();
            cmContador.EndCurrentEdit();
            cmRepresentante.EndCurrentEdit();

            // Grid edits that are still in progress are committed to the detail tables before
            // those tables are written.
            AtualizarGrade();

            // Main and role tables are written first, so the rows that the detail tables refer to
            // already exist.
            adapterCorrentista.Update(ds.Tables["sist_correntista"]);
            adapterFornecedor.Update(ds.Tables["cpag_fornecedor"]);
            adapterContador.Update(ds.Tables["cont_contabilista"]);
            adapterRepresentante.Update(ds.Tables["coml_repres"]);

            if (codigoPrograma == 247)
            {
                // New activity rows get the correntista code and, when blank, the currently
                // selected city. Rows that already have values keep them.
                for (int i = 0; i <= ds.Tables["sist_correntista_atividade"].Rows.Count - 1; i++)
                {
                    if (ds.Tables["sist_correntista_atividade"].Rows[i]["correntista"].ToString().Length < 1)
                    {
                        ds.Tables["sist_correntista_atividade"].Rows[i]["correntista"] = CorrCodigo.Text;
                    }
                    if (ds.Tables["sist_correntista_atividade"].Rows[i]["municipio"].ToString().Length < 1)
                    {
                        ds.Tables["sist_correntista_atividade"].Rows[i]["municipio"] = CbCidade.SelectedValue.ToString();
                    }

                }
                // Vehicle and credit rows get the supplier code when blank. A failure on any one
                // row is ignored and the loop continues.
                for (int i = 0; i <= ds.Tables["cpag_fornecedor_veiculo"].Rows.Count - 1; i++)
                {
                    try
                    {
                        if (ds.Tables["cpag_fornecedor_veiculo"].Rows[i]["fornecedor"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_fornecedor_veiculo"].Rows[i]["fornecedor"] = CorrCodigo.Text;
                        }
                    }
                    catch { };
                }
                for (int i = 0; i <= ds.Tables["cpag_fornecedor_baixa_credito"].Rows.Count - 1; i++)
                {
                    try
                    {
                        if (ds.Tables["cpag_fornecedor_baixa_credito"].Rows[i]["fornecedor"].ToString().Length < 1)
                        {
                            ds.Tables["cpag_fornecedor_baixa_credito"].Rows[i]["fornecedor"] = CorrCodigo.Text;
                        }
                    }
                    catch { };
                }
            }

            if (codigoPrograma == 233)
            {
                // Region rows of a representative get its code when the repres column is blank.
                for (int i = 0; i <= ds.Tables["coml_repres_regiao"].Rows.Count - 1; i++)
                {
                    if (ds.Tables["coml_repres_regiao"].Rows[i]["repres"].ToString().Length < 1)
                    {
                        ds.Tables["coml_repres_regiao"].Rows[i]["repres"] = CorrCodigo.Text;
                    }

                }
            }

            // Detail tables are written only after their key columns are filled in.
            adapterAtividadesMunicipais.Update(ds.Tables["sist_correntista_atividade"]);
            adapterVeiculosFornecedor.Update(ds.Tables["cpag_fornecedor_veiculo"]);
            adapterRegiaoRepresentante.Update(ds.Tables["coml_repres_regiao"]);
            adapterFornecedoresCredito.Update(ds.Tables["cpag_fornecedor_baixa_credito"]);

            // All eight tables are marked unchanged so that a later save does not send the same
            // rows again.
            ds.Tables["sist_correntista"].AcceptChanges();
            ds.Tables["cpag_fornecedor"].AcceptChanges();
            ds.Tables["sist_correntista_atividade"].AcceptChanges();
            ds.Tables["cpag_fornecedor_veiculo"].AcceptChanges();
            ds.Tables["cpag_fornecedor_baixa_credito"].AcceptChanges();
            ds.Tables["cont_contabilista"].AcceptChanges();
            ds.Tables["coml_repres"].AcceptChanges();
            ds.Tables["coml_repres_regiao"].AcceptChanges();

            try
            {
                // When parametro292 is "S", a link row between the company and the correntista is
                // inserted. Any failure here is swallowed, so the save still counts as done.
                if (parametro292 == "S")
                {
                    string SQL = "insert into sist_correntista_empresa (empresa, correntista, replicar_registro)  values (" + BelvebexConecta.Default.CodigoEmpresa + ", " + Convert.ToDecimal(CorrCodigo.Text) + ", 'S')";
                    Classe.DBdml(SQL);
                }
            }
            catch { };

            // Clears the error icons and then reports success.
            AnulaErros();
            MessageBox.Show("Cadastro salvo com sucesso");
        }

        /// <summary>
        /// Save button: runs the same validation as Gravar so that errors show before the confirm
        /// prompt. The prompt defaults to No (Button2). Any exception from Gravar is shown in full
        /// in a message box.
        /// </summary>
        private void BtGravar_Click(object sender, System.EventArgs e)
        {
            if (codigoPrograma == 247)
            {
                GuiaGradeFornecedor.Select();
                GuiaGradeFornecedor.Show();
            }
            ValidaCampos();
            ValidaCPFCNPJ();
            ValidaInscEstadual();
            ValidaPIS();

            GuiaDadosBasicos.Select();
            GuiaDadosBasicos.Show();

            if (ValidaErros())
            {
                MessageBox.Show("Não é possível gravar, favor corrigir o(s) erro(s) no cadastro");
                return;
            }


            try
            {
                DialogResult resposta = DialogResult.No;
                resposta = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (resposta == DialogResult.Yes)
                {
                    Gravar();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Loads the record whose code is in codigoSelecionado into ds. When that field is blank,
        /// the code comes from the first column of the current search grid row. A value of "-1"
        /// leaves the form empty after the tables are cleared.
        /// </summary>
        private void ConsultaCorrentista()
        {
            try
            {
                // If the grid has no current row, the exception is swallowed and codigoSelecionado
                // stays blank, so nothing is loaded.
                if (codigoSelecionado.Length < 1)
                { codigoSelecionado = c1TDBGridPesquisa[c1TDBGridPesquisa.Row, 0].ToString(); }
            }
            catch { };

            try
            {
                // Each table is emptied so that the Fill calls below do not add rows next to the
                // previous record's rows. Clear errors are ignored.
                ds.Tables["cpag_fornecedor_veiculo"].Clear();
                ds.Tables["cpag_fornecedor_baixa_credito"].Clear();
                ds.Tables["sist_correntista_atividade"].Clear();
                ds.Tables["cont_contabilista"].Clear();
                ds.Tables["cpag_fornecedor"].Clear();
                ds.Tables["coml_repres_regiao"].Clear();
                ds.Tables["coml_repres"].Clear();
                ds.Tables["sist_correntista"].Clear();
            }
            catch { };
            if (codigoSelecionado != "-1" && codigoSelecionado.Length >= 1)
            {


                try
                {
                    // Every adapter query takes the same code as its parameter, because the role
                    // and detail records share the correntista code.
                    adapterCorrentista.SelectCommand.Parameters[":codigo"].Value = codigoSelecionado;
                    this.adapterCorrentista.Fill(ds, "sist_correntista");

                    if (codigoPrograma == 247)
                    {
                        adapterFornecedor.SelectCommand.Parameters[":codigo"].Value = codigoSelecionado;
                        adapterFornecedor.Fill(ds, "cpag_fornecedor");
                        // After Fill, the bound role code control is blank when no supplier row
                        // exists. In that case the data panels are locked and only the insert
                        // panel is enabled.
                        if (FornCodigo.Text.Length >= 1)
                        {
                            painelDadosBasicos.Enabled = true;
                            painelOutrasInformacoes.Enabled = true;
                            painelClassificacaoFornecedor.Enabled = true;
                            PainelVeiculosTransportador.Enabled = true;
                            PainelFornecedoresCredito.Enabled = true;
                            GuiaVeiculosTransportador.TabVisible = true;
                            PainelInsereFornecedor.Enabled = false;
                            GuiaDadosBasicos.TabVisible = true;
                        }
                        else
                        {
                            painelDadosBasicos.Enabled = false;
                            painelOutrasInformacoes.Enabled = false;
                            painelClassificacaoFornecedor.Enabled = false;
                            PainelVeiculosTransportador.Enabled = false;
                            PainelFornecedoresCredito.Enabled = false;
                            GuiaVeiculosTransportador.TabVisible = false;
                            PainelInsereFornecedor.Enabled = true;
                        }

                        // The activity dropdown is rebuilt for the city of the loaded record, so
                        // the activity grid offers only that city's activities.
                        ComboAtividadeCorrentista.Dispose();
                        ComboAtividadeCorrentista = this.ComboBelvebex.DropDownFiscAtividadeMunicipal(Sessao, BelvebexConecta.Default.MeuEstilo,
                            Convert.ToInt32(CbCidade.SelectedValue), this);
                        c1TDBGridAtividadesMunicipais.Columns["atividade"].DropDown = ComboAtividadeCorrentista;
                        c1TDBGridAtividadesMunicipais.Columns["atividade"].ValueItems.Translate = true;
                        c1TDBGridAtividadesMunicipais.Splits[0].DisplayColumns["atividade"].ButtonAlways = true;
                        adapterAtividadesMunicipais.SelectCommand.Parameters[":correntista"].Value = codigoSelecionado;
                        adapterAtividadesMunicipais.Fill(ds, "sist_correntista_atividade");
                        adapterVeiculosFornecedor.SelectCommand.Parameters[":fornecedor"].Value = codigoSelecionado;
                        adapterVeiculosFornecedor.Fill(ds, "cpag_fornecedor_veiculo");
                        adapterFornecedoresCredito.SelectCommand.Parameters[":fornecedor"].Value = codigoSelecionado;
                        adapterFornecedoresCredito.Fill(ds, "cpag_fornecedor_baixa_credito");


                    }
                    else if (codigoPrograma == 4)
                    {
                        adapterContador.SelectCommand.Parameters[":codigo"].Value = codigoSelecionado;
                        adapterContador.Fill(ds, "cont_contabilista");
                        // Same rule for program 4: a blank contabilista code locks the panels and
                        // enables the insert panel.
                        if (ContCodigo.Text.Length >= 1)
                        {
                            painelDadosBasicos.Enabled = true;
                            painelOutrasInformacoes.Enabled = true;
                            PainelContador.Enabled = true;
                            painelInsereContabilista.Enabled = false;
                            PainelFornecedoresCredito.Enabled = false;
                        }
                        else
                        {
                            painelDadosBasicos.Enabled = false;
                            painelOutrasInformacoes.Enabled = false;
                            PainelContador.Enabled = false;
                            painelInsereContabilista.Enabled = true;
                            PainelFornecedoresCredito.Enabled = false;
                        }

                    }
                    else if (codigoPrograma == 233)
                    {
                        adapterRepresentante.SelectCommand.Parameters[":codigo"].Value = codigoSelecionado;
                        adapterRepresentante.Fill(ds, "coml_repres");
                        // For program 233 the credit panel stays disabled in both branches.
                        PainelFornecedoresCredito.Enabled = false;
                        if (ReprCodigo.Text.Length >= 1)
                        {
                            painelDadosBasicos.Enabled = true;
                            painelOutrasInformacoes.Enabled = true;
                            painelRepresentante.Enabled = true;
                            painelRepresRegiao.Enabled = true;
                            PainelFornecedoresCredito.Enabled = false;
                            painelInsereRepresentante.Enabled = false;


                        }
                        else
                        {
                            painelDadosBasicos.Enabled = false;
                            painelOutrasInformacoes.Enabled = false;
                            painelRepresentante.Enabled = false;
                            painelRepresRegiao.Enabled = false;
                            PainelFornecedoresCredito.Enabled = false;
                            painelInsereRepresentante.Enabled = true;
                        }

                        // Representative regions are loaded whether or not a representative row
                        // exists.
                        adapterRegiaoRepresentante.SelectCommand.Parameters[":repres"].Value = codigoSelecionado;
                        adapterRegiaoRepresentante.Fill(ds, "coml_repres_regiao");
                    }

                }
                catch (Exception v_exception)
                {
                    // A load error is shown with its full exception text. The code is still reset
                    // below.
                    MessageBox.Show(v_exception.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }

                // The code is reset so that the next call reads it from the search grid again,
                // unless a caller sets it first.
                codigoSelecionado = "";

            }
        }

        /// <summary>
        /// Calls UpdateData on each detail grid so its in-progress cell edit reaches the bound
        /// table.
        /// </summary>
        private void AtualizarGrade()
        {
            c1TDBGridAtividadesMunicipais.UpdateData();
            c1TDBGridVeiculosFornecedor.UpdateData();
            c1TDBGridRegioesRepresentante.UpdateData();
            c1TDBGridFornecedoresCredito.UpdateData();

        }


        /// <summary>
        /// Closing runs the pending-save check. The DataSet is released only when closing goes
        /// ahead.
        /// </summary>
        private void FormCorrentista_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The flag is reset first, so a cancel from an earlier close attempt does not carry
            // over.
            cancelaFechamento = false;
            VerificaGravacao();
            // A refused or failed save keeps the form open, so the edits are not lost.
            if (cancelaFechamento)
            {
                e.Cancel = true;
                return;
            }
            ds.Dispose();
        }

        /// <summary>
        /// Before switching records, pending edits are handled, then the record chosen in the combo
        /// is loaded.
        /// </summary>
        private void ComboConsultaCorrentista_RowChange(object sender, EventArgs e)
        {
            VerificaGravacao();
            ConsultaCorrentista();
        }

        /// <summary>
        /// Loads only when the grid's current code differs from codigoSelecionado. Because
        /// ConsultaCorrentista blanks that field after a load, most row changes trigger a reload.
        /// Errors, such as an empty grid, are ignored.
        /// </summary>
        private void c1TDBGridPesquisa_RowColChange(object sender, EventArgs e)
        {
            try
            {
                if (codigoSelecionado != c1TDBGridPesquisa[c1TDBGridPesquisa.Row, 0].ToString())
                {
                    VerificaGravacao();
                    ConsultaCorrentista();
                }
            }
            catch { };
        }

        /// <summary>
        /// A grid filter changes the current row, so the code is blanked to force a read from the
        /// grid after the pending-save check.
        /// </summary>
        private void c1TDBGridPesquisa_Filter(object sender, EventArgs e)
        {
            try
            {
                codigoSelecionado = "";
                VerificaGravacao();
                ConsultaCorrentista();
            }
            catch { };
        }

        /// <summary>
        /// Each navigation button checks for pending edits first and moves only if no validation
        /// error remains afterwards, so a record with errors is not left.
        /// </summary>
        private void BtProximo_Click(object sender, EventArgs e)
        {
            VerificaGravacao();
            if (!ValidaErros())
            {
                NavConsultaCorrentista.Position = NavConsultaCorrentista.Position + 1;
            }
        }

        private void BtPrimeiro_Click(object sender, EventArgs e)
        {
            VerificaGravacao();
            if (!ValidaErros())
            {
                NavConsultaCorrentista.Position = 0;
            }
        }

        private void BtAnterior_Click(object sender, EventArgs e)
        {
            VerificaGravacao();
            if (!ValidaErros())
            {
                NavConsultaCorrentista.Position = NavConsultaCorrentista.Position - 1;
            }
        }

        private void BtUltimo_Click(object sender, EventArgs e)
        {
            VerificaGravacao();
            if (!ValidaErros())
            {
                // Moves to the last row. The target is Count - 1, which is -1 when the list is
                // empty.
                NavConsultaCorrentista.Position = NavConsultaCorrentista.CurrencyManager.Count - 1;
            }
        }

        /// <summary>
        /// New record: the pending-save check runs, then a blank correntista row is added, and
        /// login, audit and date fields are set to the current user and time. The role row for the
        /// active program is added with its defaults. The code stays blank until Gravar assigns
        /// one.
        /// </summary>
        private void BtInserir_Click(object sender, EventArgs e)
        {
            VerificaGravacao();
            cm.AddNew();
            CorrLogin.Text = BelvebexConecta.Default.CodigoUsuario.ToString();
            CorrUsuarioCadastro.Text = BelvebexConecta.Default.CodigoUsuario.ToString();
            CorrBloqueado.Text = "N";
            CorrDataCadastro.Text = System.DateTime.Now.ToString();
            CorrUltimaAlteracao.Text = System.DateTime.Now.ToString();
            CorrCadastradoPor.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario));
            CorrUsuarioAlteracao.Text = Classe.DBNomeUsuario(Convert.ToDecimal(BelvebexConecta.Default.CodigoUsuario));

            // For program 247 the supplier panels and vehicle tab are unlocked, and a new supplier
            // is active and has no own vehicle by default.
            if (codigoPrograma == 247)
            {
                painelDadosBasicos.Enabled = true;
                painelOutrasInformacoes.Enabled = true;
                painelClassificacaoFornecedor.Enabled = true;
                PainelVeiculosTransportador.Enabled = true;
                GuiaVeiculosTransportador.TabVisible = true;
                cmFornecedor.AddNew();
                cbFornAtivo.SelectedValue = "S";
                CbFornVeiculoProprio.SelectedValue = "N";
            }
            else if (codigoPrograma == 4)
            {
                painelDadosBasicos.Enabled = true;
                painelOutrasInformacoes.Enabled = true;
                cmContador.AddNew();
                CbContAtivo.SelectedValue = "S";
                PainelContador.Enabled = true;
                painelInsereContabilista.Enabled = false;

            }
            else if (codigoPrograma == 233)
            {
                // For a representative, every commission and sales quota field starts at "0.00",
                // and vacation starts as "N".
                painelDadosBasicos.Enabled = true;
                painelOutrasInformacoes.Enabled = true;
                painelRepresentante.Enabled = true;
                painelInsereRepresentante.Enabled = false;
                cmRepresentante.AddNew();
                CbReprAtivo.SelectedValue = "S";
                ReprComissao.Text = "0.00";

                ReprComissaoFaturamento.Text = "0.00";
                ReprComissaoFixa.Text = "0.00";
                ReprComissaoLiquidacao.Text = "0.00";
                ReprComissaoReduzida.Text = "0.00";
                ReprCotaVenda.Text = "0.00";
                ReprLogin.Text = BelvebexConecta.Default.CodigoUsuario;
                cbFerias.SelectedValue = "N";
            }

            // Focus goes to the CPF/CNPJ field on the basic data tab, so its Validated event fires
            // when the user leaves it.
            TabelaGuias.SelectedTab = GuiaDadosBasicos;
            CorrCpfCnpj.Focus();


        }

        /// <summary>
        /// Disposes the form once it has closed.
        /// </summary>
        private void FormCorrentista_FormClosed(object sender, FormClosedEventArgs e)
        {

            this.Dispose();
        }


        /// <summary>
        /// Enter moves focus to the next control in tab order. The arguments given are forward,
        /// tabStopOnly false, nested, and wrap from the last control back to the first.
        /// </summary>
        private void FormCorrentista_KeyDown(object sender, KeyEventArgs e)
        {
            Form form = (Form)sender;

            if (e.KeyCode == Keys.Enter)
                this.SelectNextControl(form.ActiveControl, true, false, true, true);
        }



        /// <summary>
        /// When the supplier is set inactive ("N"), the current time is stamped into
        /// FornInativadoEm. Setting it active clears that field and sets the baixa column of the
        /// current supplier row to DBNull. Any exception, such as a missing selection, sets the
        /// combo back to "S".
        /// </summary>
        private void cbFornAtivo_Close(object sender, EventArgs e)
        {
            try
            {
                if (cbFornAtivo.SelectedValue.ToString() == "N")
                {
                    FornInativadoEm.Text = System.DateTime.Now.ToString();
                    cbFornAtivo.SelectedValue = "N";

                }
                else
                { FornInativadoEm.Text = ""; ds.Tables["cpag_fornecedor"].Rows[this.BindingContext[ds, "cpag_fornecedor"].Position]["baixa"] = DBNull.Value; cbFornAtivo.SelectedValue = "S"; };
            }
            catch
            {
                cbFornAtivo.SelectedValue = "S";
            }
        }

        /// <summary>
        /// Adds a supplier role to a correntista that has none: a new supplier row is added, the
        /// supplier panels are unlocked, and the insert panel is locked so the row is not added
        /// twice.
        /// </summary>
        private void BtInserirFornecedor_Click(object sender, EventArgs e)
        {
            cmFornecedor.AddNew();

            painelClassificacaoFornecedor.Enabled = true;
            PainelVeiculosTransportador.Enabled = true;
            PainelInsereFornecedor.Enabled = false;
            GuiaVeiculosTransportador.TabVisible = true;
            cbFornAtivo.SelectedValue = "S";
            CbFornVeiculoProprio.SelectedValue = "N";

        }

        /// <summary>
        /// Adds a contabilista role to the loaded correntista, unlocks its panel and sets it
        /// active.
        /// </summary>
        private void BtInserirContabilista_Click(object sender, EventArgs e)
        {
            cmContador.AddNew();
            PainelContador.Enabled = true;
            painelInsereContabilista.Enabled = false;
            CbContAtivo.SelectedValue = "S";

        }

        /// <summary>
        /// Runs the CPF/CNPJ check when the field is left, so the error icon shows before a save is
        /// attempted.
        /// </summary>
        private void CorrCpfCnpj_Validated(object sender, EventArgs e)
        {
            ValidaCPFCNPJ();
        }

        /// <summary>
        /// Creates the three ErrorProviders with blinking icons to the right of their fields. It
        /// must run before any validator, ValidaErros or AnulaErros, because each of them uses
        /// these fields.
        /// </summary>
        private void declaraErros()
        {
            ErrorProviderCPFCNPJ = new ErrorProvider();
            ErrorProviderCPFCNPJ.SetIconAlignment(CorrCpfCnpj, ErrorIconAlignment.MiddleRight);
            ErrorProviderCPFCNPJ.SetIconPadding(CorrCpfCnpj, 2);
            ErrorProviderCPFCNPJ.BlinkStyle = ErrorBlinkStyle.AlwaysBlink;

            ErrorProviderInscEstadual = new ErrorProvider();
            ErrorProviderInscEstadual.SetIconAlignment(CorrInscEstadual, ErrorIconAlignment.MiddleRight);
            ErrorProviderInscEstadual.SetIconPadding(CorrInscEstadual, 2);
            ErrorProviderInscEstadual.BlinkStyle = ErrorBlinkStyle.AlwaysBlink;

            ErrorProviderPIS = new ErrorProvider();
            ErrorProviderPIS.SetIconAlignment(FornNITINSSPIS, ErrorIconAlignment.MiddleRight);
            ErrorProviderPIS.SetIconPadding(CorrInscEstadual, 2);
            ErrorProviderPIS.BlinkStyle = ErrorBlinkStyle.AlwaysBlink;
        }

        /// <summary>
        /// Checks CPF/CNPJ, then state registration, then PIS, and returns true at the first one
        /// with a non-empty message. When none has a message, the result is the outrosErros flag.
        /// </summary>
        private bool ValidaErros()
        {
            bool codigo = false;

            if (ErrorProviderCPFCNPJ.GetError(CorrCpfCnpj).ToString().Length >= 1)
            {
                codigo = true;
                return codigo;
            }
            if (ErrorProviderInscEstadual.GetError(CorrInscEstadual).ToString().Length >= 1)
            {
                codigo = true;
                return codigo;
            }
            if (ErrorProviderPIS.GetError(FornNITINSSPIS).ToString().Length >= 1)
            {
                codigo = true;
                return codigo;
            }
            if (!codigo)
            {
                codigo = outrosErros;

            }

            return codigo;
        }

        /// <summary>
        /// Blanks the error messages so the icons disappear and ValidaErros no longer finds them.
        /// </summary>
        private void AnulaErros()
        {
            ErrorProviderCPFCNPJ.SetError(CorrCpfCnpj, "");
            ErrorProviderInscEstadual.SetError(CorrInscEstadual, "");
            ErrorProviderPIS.SetError(CorrInscEstadual, "");
        }

        /// <summary>
        /// Checks the CPF/CNPJ through the stored procedure pkgBelvebex.p_valida_cpf_cnpj. The
        /// procedure gets the company, branch, document, current code and state registration, and
        /// sends back a message and a flag. An output of "S" puts the message on the field, where
        /// ValidaErros will find it.
        /// </summary>
        private void ValidaCPFCNPJ()
        {
            string codigo = "";
            string erro = "N";

            // Any previous error is cleared first, so a corrected value removes the icon even when
            // the check is skipped.
            ErrorProviderCPFCNPJ.SetError(CorrCpfCnpj, "");

            // An empty document is not checked and leaves no error.
            if (CorrCpfCnpj.Text.Length >= 1)
            {

                Classe.Sessao = BelvebexConecta.Default.Sessao;
                OracleConnection conn = Classe.ConexaoBanco();
                OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.p_valida_cpf_cnpj");
                cmd.Connection = conn;
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
                cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
                cmd.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = CorrCpfCnpj.Text;
                cmd.Parameters.Add("p_codigo", OracleType.VarChar, 20).Value = CorrCodigo.Text;
                cmd.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = CorrInscEstadual.Text;
                cmd.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output;
                cmd.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output;

                // If the call fails, the exception is shown and the method returns with the error
                // cleared, so ValidaErros does not block a save on this field.
                try
                {
                    conn.Open();
                    cmd.ExecuteNonQuery();
                    conn.Close();

                    codigo = cmd.Parameters["p_mensagem"].Value.ToString();
                    erro = cmd.Parameters["p_erro"].Value.ToString();

                    cmd.Dispose();
                }
                catch (Exception ex)
                {
                    cmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                // Any flag other than "S", including an empty output, counts as valid.
                if (erro == "S")
                {
                    ErrorProviderCPFCNPJ.SetError(CorrCpfCnpj, codigo);

                }
                else
                {
                    ErrorProviderCPFCNPJ.SetError(CorrCpfCnpj, "");
                }



            }
            else
            {
                ErrorProviderCPFCNPJ.SetError(CorrCpfCnpj, "");

            }

        }

        /// <summary>
        /// Runs the state registration check when the field is left.
        /// </summary>
        private void CorrInscEstadual_Validated(object sender, EventArgs e)
        {
            ValidaInscEstadual();
        }

        /// <summary>
        /// Checks the state registration through pkgBelvebex.p_valida_insc_estadual with the
        /// company, branch, registration and the selected city. The same rules apply as for
        /// CPF/CNPJ: a blank field is skipped, a call failure leaves no error, and a flag of "S"
        /// sets the returned message on the field.
        /// </summary>
        private void ValidaInscEstadual()
        {
            string codigo = "";
            string erro = "N";

            ErrorProviderInscEstadual.SetError(CorrInscEstadual, "");

            if (CorrInscEstadual.Text.Length >= 1)
            {

                Classe.Sessao = BelvebexConecta.Default.Sessao;
                OracleConnection conn = Classe.ConexaoBanco();
                OracleCommand cmd = Classe.ConexaoComando("pkgBelvebex.p_valida_insc_estadual");
                cmd.Connection = conn;
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
                cmd.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
                cmd.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = CorrInscEstadual.Text;
                
                cmd.Parameters.Add("out_insc_estadual", OracleType.VarChar, 20).Direction = ParameterDirection.Output;
                cmd.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output;
                cmd.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output;

                // The city comes from CbCidade.SelectedValue as it is at validation time, so
                // changing the city after the field is checked does not run the check again.
                cmd.Parameters.Add("p_cidade", OracleType.Number, 20).Value = CbCidade.SelectedValue;

                try
                {
                    conn.Open();
                    cmd.ExecuteNonQuery();
                    conn.Close();

                    codigo = cmd.Parameters["p_mensagem"].Value.ToString();
                    erro = cmd.Parameters["p_erro"].Value.ToString();

                    cmd.Dispose();
                }
                catch (Exception ex)
                {
                    cmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                // Only "S" marks an error. Every other flag clears the icon.
                if (erro == "S")
                {
                    ErrorProviderInscEstadual.SetError(CorrInscEstadual, codigo);

                }
                else
                {
                    ErrorProviderInscEstadual.SetError(CorrInscEstadual, "");
                }



            }
            else
            {
                ErrorProviderInscEstadual.SetError(CorrInscEstadual, "");

            }

        }
    }
}
