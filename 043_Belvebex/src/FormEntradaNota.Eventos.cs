/*
 * Keeps a supplier invoice entry (a numbered notice) on one screen: the header fields, an item
 * grid, and the totals worked out from them. Entries are saved to admm_aviso and admm_aviso_itens,
 * listed and reloaded, and moved between states by stored procedures; the screen can also print an
 * entry and start boleto printing. Every SQL call goes through Comando, so the company, the branch
 * and the number in pdNumero are always bound as :empresa, :filial and :aviso. The load event must
 * run first, since it creates the ds tables that the search grids are bound to. inserirClicado
 * marks unsaved work, and pdSituacao (0 means open) decides what may be edited, saved, finalised,
 * reopened or cancelled.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Globalization;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormEntradaNota : Form
    {
        /// <summary>
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Takes the company, branch and session of the login, as the other screens do, lays out the
        /// item grid, fills the combos and builds the supplier, product and entry search grids.
        /// </summary>
        private void FormEntradaNota_Load(object sender, EventArgs e)
        {
            // These login values feed the :empresa and :filial parameters of every query built by
            // Comando, so they are set before any combo or search table is loaded.
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            Text = descricaoPrograma;
            // Column 0 keeps the item's sequence; the others are what the user sees of each item.
            fg.Cols.Count = 10;
            // Only the title row is kept; item rows are added later with AddItem, and row 0 is
            // skipped by every loop over the items.
            fg.Rows.Count = 1;
            string[] titulos = { "Seq", "Produto", "Descrição", "UN", "Qtde", "Preço unit.", "Valor item", "% desc.", "% ICMS", "% IPI" };
            for (int c = 0; c < titulos.Length; c++)
            {
                fg[0, c] = titulos[c];
            }
            fg.Cols[0].Visible = false;
            fg.AllowEditing = false;
            ComboBelvebex.ComboTransportadora(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbTransp);
            ComboBelvebex.ComboFrete(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFrete);
            // These defaults only hold for a new entry; ConsultaNota later overwrites the combos
            // with the stored values.
            cbFrete.SelectedValue = "CIF";
            ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);
            ComboBelvebex.ComboSimNao(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbIPIFrete);
            cbIPIFrete.SelectedValue = "N";
            ComboBelvebex.ComboSQLAvulso(Sessao, BelvebexConecta.Default.MeuEstilo, "select codigo, descricao from fisc_nota_tipo order by codigo", cbTipoNota);
            // A combo of its own, so that its table doesn't take the place of the note types'.
            new global::ComboBelvebex.ComboBelvebex().ComboSQLAvulso(Sessao, BelvebexConecta.Default.MeuEstilo,
                "select 'E' codigo, 'Data de entrada' descricao from dual union all select 'M', 'Data de emissão' from dual " +
                "union all select 'S', 'Data de estoque' from dual", cbDataCusto);
            cbDataCusto.SelectedValue = "E";
            // Each table is filled before CriaConsulta binds a grid to it, because CriaConsulta
            // reads ds.Tables[tabela] by name and looks up its columns by index.
            Preenche("sist_combo_fornecedor", "select nome, cpf_cnpj, codigo from v_cpag_fornecedor order by nome");
            c1TDBGridConsultafornecedor = CriaConsulta("sist_combo_fornecedor", new[] { "Fornecedor", "CPF/CNPJ", "Código" }, c1TDBGridConsultafornecedor_MouseDoubleClick);
            AlimentaComboConsultaProduto();
            c1TDBGridConsultaProduto = CriaConsulta("sist_combo_produto", new[] { "Descrição produto", "Código", "UN", "Qtde Estoque", "Preço custo" }, c1TDBGridConsultaProduto_MouseDoubleClick);
            AtualizaConsultaNota();
            c1TDBGridConsultanota = CriaConsulta("sist_combo_nota", new[] { "Aviso", "Nota fiscal", "Série", "Entrada", "Fornecedor", "Situação", "Valor" }, c1TDBGridConsultanota_MouseDoubleClick);
            // The grid and the fields start out in their empty state, with dates set to today and
            // the item panel enabled as for an open entry.
            LimpaDados();
        }

        /// <summary>Fills (or fills again) the table of ds with the rows of sql.</summary>
        private void Preenche(string tabela, string sql)
        {
            // The table is cleared rather than replaced, so a search grid bound to it stays bound.
            // Fill appends to an existing table, and without the Clear each refresh would repeat
            // every row.
            if (ds.Tables.Contains(tabela))
            {
                ds.Tables[tabela].Clear();
            }
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                // Comando always binds :empresa, :filial and :aviso, so the SQL here can use them
                // without passing any values.
                new OracleDataAdapter(Comando(conn, null, sql)).Fill(ds, tabela);
            }
        }

        /// <summary>
        /// A command of sql with the login's company and branch as :empresa and :filial, the entry's
        /// number as :aviso and the other values as name and value pairs.
        /// </summary>
        private OracleCommand Comando(OracleConnection conn, OracleTransaction tx, string sql, params object[] valores)
        {
            OracleCommand cmd = new OracleCommand(sql, conn, tx);
            cmd.Parameters.Add("empresa", OracleType.Number).Value = _empresa;
            cmd.Parameters.Add("filial", OracleType.Number).Value = _filial;
            // An empty notice number is bound as DBNull. A query that compares with :aviso then
            // matches no rows until pdNumero holds a number.
            cmd.Parameters.Add("aviso", OracleType.Number).Value = pdNumero.Text.Length > 0 ? (object)pdNumero.Text : DBNull.Value;
            // valores is read two at a time as name then value. For example ("produto", "123")
            // adds a parameter named produto with the value "123".
            for (int i = 0; i < valores.Length; i += 2)
            {
                // A null value is bound as DBNull, so a caller can pass null to make that
                // comparison match nothing.
                cmd.Parameters.Add(new OracleParameter((string)valores[i], valores[i + 1] ?? DBNull.Value));
            }
            return cmd;
        }

        /// <summary>
        /// Runs sql on its own connection and returns a new table each time, so callers read rows
        /// without touching ds.
        /// </summary>
        private DataTable Consulta(string sql, params object[] valores)
        {
            DataTable tabela = new DataTable();
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                new OracleDataAdapter(Comando(conn, null, sql, valores)).Fill(tabela);
            }
            return tabela;
        }

        /// <summary>A number typed on the screen (in the user's culture); 0 when empty or not a number.</summary>
        private static double Numero(object texto)
        {
            double valor;
            // NumberStyles.Any with the current culture accepts grouping and currency signs. Under
            // a comma-decimal culture "1.234,50" gives 1234.5. Blank or unparsable text becomes 0,
            // so the totals never fail on an empty field.
            return double.TryParse(Convert.ToString(texto), NumberStyles.Any, CultureInfo.CurrentCulture, out valor) ? valor : 0;
        }

        /// <summary>
        /// A search grid on the header panel over a table of ds, hidden until its button shows it; a
        /// double click picks the row, as the order screens' searches do.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid CriaConsulta(string tabela, string[] titulos, MouseEventHandler escolhe)
        {
            // The grid is placed on the header panel and stays hidden until a search button brings
            // it to the front.
            C1.Win.C1TrueDBGrid.C1TrueDBGrid grade = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(grade);
            grade.Width = 900;
            grade.DataSource = ds.Tables[tabela];
            for (int c = 0; c < titulos.Length; c++)
            {
                // Captions are set by position, so titulos must not have more entries than the
                // SELECT feeding the table has columns.
                grade.Columns[c].Caption = titulos[c];
            }
            grade.MouseDoubleClick += escolhe;
            // Losing focus hides the grid unless focus has only moved to a control inside it, so
            // clicking into its filter bar keeps it open.
            grade.LostFocus += (s, e) => grade.Visible = grade.ContainsFocus;
            grade.AllowFilter = true;
            grade.FilterBar = true;
            grade.AllowDelete = false;
            grade.AllowAddNew = false;
            grade.AllowUpdate = false;
            grade.Visible = false;
            return grade;
        }

        private void AlimentaComboConsultaProduto()
        {
            // Only products without data_inativo are listed, sorted by description and then by
            // code. The column order matters because the double-click handler reads the code from
            // column 1.
            Preenche("sist_combo_produto", "select a.desc_produto nome, a.produto codigo, nvl(a.unidade, a.unidade_uso) unidade, " +
                " f_esto_qtde(a.empresa, :filial, 1, a.produto) qtde, f_cust_preco_custo(a.empresa, :filial, a.produto) preco_custo " +
                " from v_enge_produto_cadastro a where a.empresa = :empresa and a.data_inativo is null order by 1, 2");
        }

        private void AtualizaConsultaNota()
        {
            // decode turns situations 0, 1 and 3 into text, and any other value shows as empty.
            // The newest notice comes first, and column 0 (aviso) is what a double click loads.
            Preenche("sist_combo_nota", "select a.aviso, a.docto_entrada, a.serie, a.data_entrada, f.nome, " +
                " decode(a.situacao, 0, 'Normal', 1, 'Cancelada', 3, 'Entregue') situacao, a.valor_nota " +
                " from admm_aviso a left join sist_correntista f on f.codigo = a.fornecedor " +
                " where a.empresa = :empresa and a.filial = :filial order by a.aviso desc");
        }

        /// <summary>Clears the screen for a new entry: no supplier, no items, today's dates, open.</summary>
        private void LimpaDados()
        {
            // pdNumero is cleared with the rest, so from here on Comando binds :aviso as DBNull
            // until a number is set again.
            foreach (Control campo in new Control[] { pdNumero, pdCPFCNPJ, pdCodigoFornecedor, pdNomeFornecedor, pdNotaFiscal, pdSerie,
                pdModelo, pdChaveNfe, pdCfop, pdSequencia, pdValorFrete, pdICMSFrete, pdIPIFrete, pdAcrescimo, pdDescontoNota,
                pdValorNota, pdParcelas, pdOBS, pdDesconto, pdPercDesconto, pdProduto, pdDescProduto, pdQtde, pdPrecoUnitario,
                pdDescontoItem, pdPercICMS, pdPercIPI, pdUnidade, pdValorItem, pdEstoqueAtual })
            {
                campo.Text = "";
            }
            pdEmissao.Value = pdEntrada.Value = pdEstoque.Value = pdVencto.Value = DateTime.Today;
            fg.Rows.Count = 1;
            // Resetting the sequence lets the next AddItem or load number items from 1 again.
            sequenciaItem = 0;
            codigoProduto = "";
            _tituloPadrao = "";
            Consultoufornecedor = false;
            // A cleared screen counts as saved; btNovonota_Click marks it as unsaved only after
            // this call.
            inserirClicado = false;
            MostraSituacao(0);
            // With no rows, the totals go back to zero apart from the leftover freight and other
            // header values, which were also just cleared.
            SomaValorNota();
        }

        private void MostraSituacao(decimal situacao)
        {
            // Takes a decimal because ConsultaNota passes the stored situation through
            // Convert.ToDecimal. For example 3 shows "Entregue" and 5 shows "Situação 5".
            pdSituacao = situacao;
            pdDescSituacao.Text = situacao == 0 ? "Normal" : situacao == 1 ? "Cancelada" : situacao == 3 ? "Entregue" : "Situação " + situacao;
            // Only an open entry takes items.
            gpProdutos.Enabled = situacao == 0;
        }

        private void FormEntradaNota_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter is turned into Tab so the user moves through the fields with it; suppressing
            // the key press keeps it from reaching the focused control.
            if (e.KeyCode == Keys.Return)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                SendKeys.Send("{TAB}");
            }
            // F6 follows the same path as the New button, including the offer to save unsaved
            // work.
            if (e.KeyCode == Keys.F6)
            {
                btNovonota_Click(null, null);
            }
        }

        /// <summary>The description column takes the width the other columns leave in the item panel.</summary>
        private void CalculaFG()
        {
            try
            {
                int soma = 0;
                // Starts at column 1 so the hidden sequence column adds no width. The description
                // column itself is left out of the sum.
                for (int c = 1; c < fg.Cols.Count; c++)
                {
                    soma += c == 2 ? 0 : fg.Cols[c].Width;
                }
                // For example, a panel 1000 wide with the other columns taking 600 gives the
                // description 1000 - 600 - 10 = 390. A narrow panel still leaves it 220 wide.
                fg.Cols[2].Width = Math.Max(220, painelItens.Width - soma - 10);
            }
            catch
            {
            }
        }

        private void FormEntradaNota_MaximumSizeChanged(object sender, EventArgs e)
        {
            CalculaFG();
        }

        private void FormEntradaNota_Shown(object sender, EventArgs e)
        {
            CalculaFG();
        }

        private void FormEntradaNota_SizeChanged(object sender, EventArgs e)
        {
            CalculaFG();
        }

        private void btNovonota_Click(object sender, EventArgs e)
        {
            // Unsaved work triggers the question. Answering No discards it. Answering Yes saves
            // it, and a failed save keeps the screen as it is so nothing is lost.
            if (inserirClicado && MessageBox.Show("A nota não foi gravada. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo,
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes && !GravarNota())
            {
                return;
            }
            LimpaDados();
            // The new entry is marked unsaved at once, so leaving it later will ask whether to
            // save.
            inserirClicado = true;
            pdCPFCNPJ.Focus();
        }

        private void btConsultarfornecedor_Click(object sender, EventArgs e)
        {
            // Setting the flag first stops the CPF/CNPJ field's Validating from running its own
            // lookup while focus moves to the grid.
            Consultoufornecedor = true;
            c1TDBGridConsultafornecedor.BringToFront();
            c1TDBGridConsultafornecedor.Show();
            c1TDBGridConsultafornecedor.Select();
        }

        private void c1TDBGridConsultafornecedor_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // Column 2 of sist_combo_fornecedor is the supplier code, as ordered in the load
            // SELECT.
            string codigo = c1TDBGridConsultafornecedor.Columns[2].CellValue(c1TDBGridConsultafornecedor.Row).ToString();
            c1TDBGridConsultafornecedor.Visible = false;
            ConsultaFornecedor(codigo, "");
        }

        /// <summary>
        /// Shows the supplier of the code or of the CPF/CNPJ; one that no supplier has is refused and
        /// leaves the entry without a supplier.
        /// </summary>
        private void ConsultaFornecedor(string codigo, string cpfCnpj)
        {
            // An empty code is bound as null, so that comparison matches nothing and only the
            // CPF/CNPJ can select a row. If several rows match, the first one is used.
            DataTable fornecedor = Consulta("select codigo, nome, cpf_cnpj from v_cpag_fornecedor where codigo = :codigo or cpf_cnpj = :cpf_cnpj",
                "codigo", codigo.Length > 0 ? (object)codigo : null, "cpf_cnpj", cpfCnpj);
            // Fields are cleared before the result is checked, so an unknown document leaves the
            // entry with no supplier.
            pdCodigoFornecedor.Text = "";
            pdNomeFornecedor.Text = "";
            if (fornecedor.Rows.Count == 0)
            {
                MessageBox.Show("Fornecedor não cadastrado para o CPF/CNPJ " + cpfCnpj);
                return;
            }
            pdCodigoFornecedor.Text = fornecedor.Rows[0]["codigo"].ToString();
            pdNomeFornecedor.Text = fornecedor.Rows[0]["nome"].ToString();
            // The stored CPF/CNPJ replaces what was typed, so a lookup by code also fills in the
            // document.
            pdCPFCNPJ.Text = fornecedor.Rows[0]["cpf_cnpj"].ToString();
            _cpfCnpj = pdCPFCNPJ.Text;
            // Choosing a supplier counts as an unsaved change.
            inserirClicado = true;
        }

        private void pdCPFCNPJ_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Consultoufornecedor stops a repeat lookup; KeyPress resets it once the document is edited.
            if (pdCPFCNPJ.Text.Length > 0 && !Consultoufornecedor)
            {
                Consultoufornecedor = true;
                ConsultaFornecedor("", pdCPFCNPJ.Text);
            }
        }

        private void pdCPFCNPJ_KeyPress(object sender, KeyPressEventArgs e)
        {
            Consultoufornecedor = false;
        }

        private void btConsultaProduto_Click(object sender, EventArgs e)
        {
            // Reloaded so that the stock shown is the current one.
            AlimentaComboConsultaProduto();
            c1TDBGridConsultaProduto.BringToFront();
            c1TDBGridConsultaProduto.Show();
            c1TDBGridConsultaProduto.Select();
        }

        private void c1TDBGridConsultaProduto_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // A row is only picked while FilterActive is false.
            if (c1TDBGridConsultaProduto.FilterActive == false)
            {
                // Column 1 of sist_combo_produto is the product code.
                pdProduto.Text = c1TDBGridConsultaProduto.Columns[1].CellValue(c1TDBGridConsultaProduto.Row).ToString();
                c1TDBGridConsultaProduto.Visible = false;
                ChecarProduto();
                pdQtde.Focus();
            }
        }

        /// <summary>Loads the description, unit, last purchase price and stock of the product typed in pdProduto.</summary>
        private void ChecarProduto()
        {
            // Cleared first so an unknown or empty code leaves no product chosen, which
            // btAddProduto_Click then refuses.
            codigoProduto = "";
            if (pdProduto.Text.Length == 0)
            {
                return;
            }
            DataTable produto = Consulta("select desc_produto, nvl(unidade, unidade_uso) unidade, f_cust_preco_custo(empresa, :filial, produto) preco, " +
                " f_esto_qtde(empresa, :filial, 1, produto) qtde from v_enge_produto_cadastro where empresa = :empresa and produto = :produto",
                "produto", pdProduto.Text);
            if (produto.Rows.Count == 0)
            {
                MessageBox.Show("Produto " + pdProduto.Text + " não cadastrado");
                pdDescProduto.Text = "";
                return;
            }
            codigoProduto = pdProduto.Text;
            descProduto = produto.Rows[0]["desc_produto"].ToString();
            pdDescProduto.Text = descProduto;
            pdUnidade.Text = produto.Rows[0]["unidade"].ToString();
            // The price suggested is the cost price from f_cust_preco_custo, with five decimals.
            // The user may type over it before adding the item.
            pdPrecoUnitario.Text = Numero(produto.Rows[0]["preco"]).ToString("###,###,##0.00000");
            estoqueAtual = Numero(produto.Rows[0]["qtde"]);
            pdEstoqueAtual.Text = estoqueAtual.ToString();
            // Recomputes the item value with the new price and whatever quantity and discount are
            // already typed.
            CalculaValorItem();
        }

        private void pdProduto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The product is reloaded only when the code has changed since the last successful
            // check; otherwise an edited price would be overwritten by the cost price.
            if (pdProduto.Text != codigoProduto)
            {
                ChecarProduto();
            }
        }

        /// <summary>The item's value: quantity times unit price, less its discount percentage.</summary>
        private void CalculaValorItem()
        {
            // For example, quantity 10 at 2.50 with a 10 discount gives 10 × 2.5 × 0.9 = 22.50. An
            // empty discount reads as 0, so no discount applies.
            pdValorItem.Text = (Numero(pdQtde.Text) * Numero(pdPrecoUnitario.Text) * (1 - Numero(pdDescontoItem.Text) / 100)).ToString("###,###,##0.00");
        }

        private void pdQtde_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaValorItem();
        }

        private void pdPrecoUnitario_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaValorItem();
        }

        private void pdDescontoItem_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            CalculaValorItem();
        }

        private void btAddProduto_Click(object sender, EventArgs e)
        {
            // Checks a code that was typed but never validated, such as when the button is clicked
            // straight from the product field.
            if (pdProduto.Text != codigoProduto)
            {
                ChecarProduto();
            }
            if (codigoProduto.Length == 0)
            {
                MessageBox.Show("Favor informar o produto");
                pdProduto.Focus();
                return;
            }
            // Quantity and price must both be above zero; text that cannot be parsed reads as 0
            // and is refused here.
            if (Numero(pdQtde.Text) <= 0 || Numero(pdPrecoUnitario.Text) <= 0)
            {
                MessageBox.Show("Favor informar a quantidade e o preço unitário");
                pdQtde.Focus();
                return;
            }
            // Recomputed here so column 6 holds the value for the current quantity, price and
            // discount even if no Validating ran.
            CalculaValorItem();
            sequenciaItem++;
            // Tab-separated values fill the columns in the order of the load titles. Column 0
            // takes the sequence, and column 6 takes the already formatted item value that
            // SomaValorNota parses back.
            fg.AddItem(sequenciaItem + "\t" + codigoProduto + "\t" + pdDescProduto.Text + "\t" + pdUnidade.Text + "\t" + Numero(pdQtde.Text) +
                "\t" + Numero(pdPrecoUnitario.Text).ToString("###,###,##0.00000") + "\t" + pdValorItem.Text + "\t" + Numero(pdDescontoItem.Text).ToString("0.00") +
                "\t" + Numero(pdPercICMS.Text).ToString("0.00") + "\t" + Numero(pdPercIPI.Text).ToString("0.00"));
            // Only the item entry fields are cleared; the header and the grid are kept for the
            // next item.
            foreach (Control campo in new Control[] { pdProduto, pdDescProduto, pdQtde, pdPrecoUnitario, pdDescontoItem, pdPercICMS, pdPercIPI, pdUnidade, pdValorItem, pdEstoqueAtual })
            {
                campo.Text = "";
            }
            codigoProduto = "";
            inserirClicado = true;
            SomaValorNota();
            pdProduto.Focus();
        }

        /// <summary>
        /// Totals the items; the invoice's value is the items less their discount, plus their IPI, the
        /// freight, its IPI and the additions, less the invoice's discount.
        /// </summary>
        private void SomaValorNota()
        {
            double total = 0;
            double ipi = 0;
            for (int x = 1; x < fg.Rows.Count; x++)
            {
                // Column 6 already has the item discount taken off, so total is the net value of
                // all items.
                total += Numero(fg[x, 6]);
                // IPI is a percentage of each item's net value. For example, items of 100 at 10%
                // and 50 at 0% give total 150 and IPI 10.
                ipi += Numero(fg[x, 6]) * Numero(fg[x, 9]) / 100;
            }
            double valor = total - Numero(pdDesconto.Text);
            pdTotal.Text = total.ToString("###,###,##0.00");
            pdValorComDesconto.Text = valor.ToString("###,###,##0.00");
            TxtQtdeItens.Text = (fg.Rows.Count - 1).ToString();
            // Continuing the example with a 15 discount and 20 freight gives 150 - 15 + 10 + 20 =
            // 165. pdIPIFrete is added as an amount, not as a percentage.
            pdValorNota.Text = (valor + ipi + Numero(pdValorFrete.Text) + Numero(pdIPIFrete.Text) + Numero(pdAcrescimo.Text) - Numero(pdDescontoNota.Text)).ToString("###,###,##0.00");
        }

        private void pdPercDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // For example, a total of 200 and 5% gives a discount of 10.00.
            pdDesconto.Text = (Numero(pdTotal.Text) * Numero(pdPercDesconto.Text) / 100).ToString("0.00");
            SomaValorNota();
        }

        private void pdDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The percentage is only derived when there is a total, which avoids dividing by zero.
            // For example, 10 off 200 gives 5.00.
            if (Numero(pdTotal.Text) > 0)
            {
                pdPercDesconto.Text = (Numero(pdDesconto.Text) * 100 / Numero(pdTotal.Text)).ToString("0.00");
            }
            SomaValorNota();
        }

        private void btGravar_Click(object sender, EventArgs e)
        {
            if (GravarNota())
            {
                // GravarNota may have just assigned a new notice number, so the message shows the
                // number actually saved.
                MessageBox.Show("Aviso " + pdNumero.Text + " gravado");
            }
        }

        /// <summary>
        /// Writes the open entry as the screen shows it, header and items, in one transaction; a new
        /// entry takes the next notice number of its company and branch.
        /// </summary>
        private bool GravarNota()
        {
            // Only open entries (situation 0) can be written. A finalised or cancelled one must be
            // reopened first.
            if (pdSituacao != 0)
            {
                MessageBox.Show("Somente notas em aberto podem ser alteradas");
                return false;
            }
            if (pdCodigoFornecedor.Text.Length == 0 || pdNotaFiscal.Text.Length == 0 || fg.Rows.Count == 1)
            {
                MessageBox.Show("Favor informar o fornecedor, a nota fiscal e os itens");
                return false;
            }
            // Totals are recomputed so the stored valor_nota matches the current fields.
            SomaValorNota();
            if (pdNumero.Text.Length == 0)
            {
                // A new entry takes the highest notice number of its company and branch plus one,
                // or 1 if there is none. It is set in pdNumero before the transaction so every
                // later command binds it as :aviso.
                pdNumero.Text = Consulta("select nvl(max(aviso), 0) + 1 from admm_aviso where empresa = :empresa and filial = :filial").Rows[0][0].ToString();
            }
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                OracleTransaction tx = conn.BeginTransaction(IsolationLevel.ReadCommitted);
                try
                {
                    // The entry is rewritten as a whole, so items removed from the grid also
                    // disappear from the database. For a new number the deletes simply find
                    // nothing.
                    Comando(conn, tx, "delete from admm_aviso_itens where empresa = :empresa and filial = :filial and aviso = :aviso").ExecuteNonQuery();
                    Comando(conn, tx, "delete from admm_aviso where empresa = :empresa and filial = :filial and aviso = :aviso").ExecuteNonQuery();
                    // The situation is always written as 0 because only open entries reach this
                    // point.
                    Comando(conn, tx, "insert into admm_aviso (empresa, filial, aviso, fornecedor, chave_nfe, docto_entrada, serie, modelo, data_emissao, " +
                        " data_entrada, data_estoque, situacao, tipo_nota, nat_operacao, nat_operacao_seq, transportador, frete, valor_frete, " +
                        " perc_icms_frete, valor_ipi_frete, ipi_frete, valor_acrescimo, valor_desconto_nota, perc_desconto, valor_desconto, valor_nota, " +
                        " condicao_pagto, parcelas, vencto_primeira, data_custo, obs, login) values (:empresa, :filial, :aviso, :fornecedor, :chave_nfe, " +
                        " :docto_entrada, :serie, :modelo, :data_emissao, :data_entrada, :data_estoque, 0, :tipo_nota, :nat_operacao, :nat_operacao_seq, " +
                        " :transportador, :frete, :valor_frete, :perc_icms_frete, :valor_ipi_frete, :ipi_frete, :valor_acrescimo, :valor_desconto_nota, " +
                        " :perc_desconto, :valor_desconto, :valor_nota, :condicao_pagto, :parcelas, :vencto_primeira, :data_custo, :obs, :login)",
                        "fornecedor", pdCodigoFornecedor.Text, "chave_nfe", pdChaveNfe.Text, "docto_entrada", Numero(pdNotaFiscal.Text),
                        "serie", pdSerie.Text, "modelo", pdModelo.Text, "data_emissao", pdEmissao.Value.Date, "data_entrada", pdEntrada.Value.Date,
                        "data_estoque", pdEstoque.Value.Date, "tipo_nota", cbTipoNota.SelectedValue, "nat_operacao", pdCfop.Text,
                        "nat_operacao_seq", Numero(pdSequencia.Text), "transportador", cbTransp.SelectedValue, "frete", cbFrete.SelectedValue,
                        "valor_frete", Numero(pdValorFrete.Text), "perc_icms_frete", Numero(pdICMSFrete.Text), "valor_ipi_frete", Numero(pdIPIFrete.Text),
                        "ipi_frete", cbIPIFrete.SelectedValue, "valor_acrescimo", Numero(pdAcrescimo.Text), "valor_desconto_nota", Numero(pdDescontoNota.Text),
                        "perc_desconto", Numero(pdPercDesconto.Text), "valor_desconto", Numero(pdDesconto.Text), "valor_nota", Numero(pdValorNota.Text),
                        "condicao_pagto", cbFormaPagto.SelectedValue, "parcelas", Math.Max(1, Numero(pdParcelas.Text)), "vencto_primeira", pdVencto.Value.Date,
                        "data_custo", cbDataCusto.SelectedValue, "obs", pdOBS.Text, "login", BelvebexConecta.Default.CodigoUsuario).ExecuteNonQuery();
                    // Items are numbered by their grid row, 1 to n, on every save, whatever
                    // sequence column 0 holds.
                    for (int x = 1; x < fg.Rows.Count; x++)
                    {
                        double valor = Numero(fg[x, 6]);
                        // The purchase and usage units take the same grid unit with factor 1, and
                        // every item takes the header's CFOP and sequence. ICMS and IPI amounts
                        // are rounded to two decimals; for example 22.50 at 18% gives 4.05.
                        Comando(conn, tx, "insert into admm_aviso_itens (empresa, filial, aviso, item, produto, qtde, unidade_compra, unidade_uso, " +
                            " fator_conversao, preco_unitario, perc_desconto, valor_total, perc_icms, valor_icms, perc_ipi, valor_ipi, valor_icms_sub, " +
                            " valor_frete, valor_iss, valor_pis, valor_cofins, cfop, cfop_seq) values (:empresa, :filial, :aviso, :item, :produto, :qtde, " +
                            " :unidade, :unidade, 1, :preco_unitario, :perc_desconto, :valor_total, :perc_icms, :valor_icms, :perc_ipi, :valor_ipi, 0, 0, 0, 0, 0, " +
                            " :cfop, :cfop_seq)",
                            "item", x, "produto", fg[x, 1], "qtde", Numero(fg[x, 4]), "unidade", fg[x, 3], "preco_unitario", Numero(fg[x, 5]),
                            "perc_desconto", Numero(fg[x, 7]), "valor_total", valor, "perc_icms", Numero(fg[x, 8]),
                            "valor_icms", Math.Round(valor * Numero(fg[x, 8]) / 100, 2), "perc_ipi", Numero(fg[x, 9]),
                            "valor_ipi", Math.Round(valor * Numero(fg[x, 9]) / 100, 2), "cfop", pdCfop.Text, "cfop_seq", Numero(pdSequencia.Text)).ExecuteNonQuery();
                    }
                    // Header and items are committed together. Any failure before this rolls back
                    // every delete and insert of this save.
                    tx.Commit();
                }
                catch (Exception er)
                {
                    tx.Rollback();
                    MessageBox.Show("Erro: " + er.Message);
                    return false;
                }
            }
            // Only a successful save clears the unsaved mark and refreshes the notice search.
            inserirClicado = false;
            AtualizaConsultaNota();
            return true;
        }

        private void button3_Click(object sender, EventArgs e)
        {
            if (inserirClicado && MessageBox.Show("A nota não foi gravada. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo,
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes && !GravarNota())
            {
                return;
            }
            // With no notice number the entries are listed to choose from; with one, it is loaded.
            if (pdNumero.Text.Length == 0)
            {
                // LimpaDados runs after the search refresh, so the list is ready and the screen is
                // empty while the user chooses.
                AtualizaConsultaNota();
                LimpaDados();
                c1TDBGridConsultanota.BringToFront();
                c1TDBGridConsultanota.Show();
                c1TDBGridConsultanota.Select();
            }
            else
            {
                ConsultaNota(pdNumero.Text);
            }
        }

        private void c1TDBGridConsultanota_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            // Column 0 of sist_combo_nota is the notice number.
            string aviso = c1TDBGridConsultanota.Columns[0].CellValue(c1TDBGridConsultanota.Row).ToString();
            c1TDBGridConsultanota.Visible = false;
            ConsultaNota(aviso);
        }

        /// <summary>Shows the entry of the notice number with its supplier, header, items and state.</summary>
        private void ConsultaNota(string aviso)
        {
            // Clearing first also empties pdNumero, so the number is set again right after. That
            // must happen before the queries, because they read :aviso from pdNumero.
            LimpaDados();
            pdNumero.Text = aviso;
            DataTable nota = Consulta("select a.*, f.nome, f.cpf_cnpj from admm_aviso a left join sist_correntista f on f.codigo = a.fornecedor " +
                " where a.empresa = :empresa and a.filial = :filial and a.aviso = :aviso");
            if (nota.Rows.Count == 0)
            {
                MessageBox.Show("Aviso " + aviso + " não encontrado");
                pdNumero.Text = "";
                return;
            }
            DataRow r = nota.Rows[0];
            pdCodigoFornecedor.Text = r["fornecedor"].ToString();
            pdNomeFornecedor.Text = r["nome"].ToString();
            pdCPFCNPJ.Text = r["cpf_cnpj"].ToString();
            // The supplier came from the entry, so leaving the CPF/CNPJ field will not look it up
            // again.
            Consultoufornecedor = true;
            pdNotaFiscal.Text = r["docto_entrada"].ToString();
            pdSerie.Text = r["serie"].ToString();
            pdModelo.Text = r["modelo"].ToString();
            pdChaveNfe.Text = r["chave_nfe"].ToString();
            pdCfop.Text = r["nat_operacao"].ToString();
            pdSequencia.Text = r["nat_operacao_seq"].ToString();
            pdValorFrete.Text = r["valor_frete"].ToString();
            pdICMSFrete.Text = r["perc_icms_frete"].ToString();
            pdIPIFrete.Text = r["valor_ipi_frete"].ToString();
            pdAcrescimo.Text = r["valor_acrescimo"].ToString();
            pdDescontoNota.Text = r["valor_desconto_nota"].ToString();
            pdPercDesconto.Text = r["perc_desconto"].ToString();
            pdDesconto.Text = r["valor_desconto"].ToString();
            pdParcelas.Text = r["parcelas"].ToString();
            pdOBS.Text = r["obs"].ToString();
            cbTipoNota.SelectedValue = r["tipo_nota"].ToString();
            cbTransp.SelectedValue = r["transportador"].ToString();
            cbFrete.SelectedValue = r["frete"].ToString();
            cbIPIFrete.SelectedValue = r["ipi_frete"].ToString();
            cbFormaPagto.SelectedValue = r["condicao_pagto"].ToString();
            cbDataCusto.SelectedValue = r["data_custo"].ToString();
            DateTimePicker[] datas = { pdEmissao, pdEntrada, pdEstoque, pdVencto };
            string[] colunas = { "data_emissao", "data_entrada", "data_estoque", "vencto_primeira" };
            for (int i = 0; i < datas.Length; i++)
            {
                // A date missing in the row keeps the today's value that LimpaDados set.
                if (r[colunas[i]] != DBNull.Value)
                {
                    datas[i].Value = Convert.ToDateTime(r[colunas[i]]);
                }
            }
            // The standard title stored on the entry is kept for boleto printing.
            _tituloPadrao = r["titulo_padrao"].ToString();
            foreach (DataRow item in Consulta("select b.item, b.produto, p.desc_produto, b.unidade_compra, b.qtde, b.preco_unitario, b.valor_total, " +
                " b.perc_desconto, b.perc_icms, b.perc_ipi from admm_aviso_itens b left join v_enge_produto_cadastro p on p.empresa = b.empresa " +
                " and p.produto = b.produto where b.empresa = :empresa and b.filial = :filial and b.aviso = :aviso order by b.item").Rows)
            {
                // The sequence restarts from the 0 set by LimpaDados, so loaded items are numbered
                // 1 to n.
                sequenciaItem++;
                fg.AddItem(sequenciaItem + "\t" + item["produto"] + "\t" + item["desc_produto"] + "\t" + item["unidade_compra"] + "\t" + Numero(item["qtde"]) +
                    "\t" + Numero(item["preco_unitario"]).ToString("###,###,##0.00000") + "\t" + Numero(item["valor_total"]).ToString("###,###,##0.00") +
                    "\t" + Numero(item["perc_desconto"]).ToString("0.00") + "\t" + Numero(item["perc_icms"]).ToString("0.00") + "\t" + Numero(item["perc_ipi"]).ToString("0.00"));
            }
            SomaValorNota();
            // Set after the items are added, so the item panel is enabled only when the loaded
            // entry is open.
            MostraSituacao(Convert.ToDecimal(r["situacao"]));
            // Filling the fields from the database is not an unsaved change.
            inserirClicado = false;
        }

        private void btFinalizar_Click(object sender, EventArgs e)
        {
            if (pdSituacao != 0)
            {
                MessageBox.Show("Somente notas em aberto podem ser finalizadas");
                return;
            }
            // The entry is saved first; finalising only runs if that save succeeded, so the
            // procedure sees what the screen shows.
            if (MessageBox.Show("Confirma a finalização da nota? ", "Finalizar nota", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) == DialogResult.Yes && GravarNota())
            {
                MudaSituacaoNota("FinalizaAviso", 3);
            }
        }

        private void bt_reabrir_Click(object sender, EventArgs e)
        {
            // Any state other than 0, finalised or cancelled, can be reopened.
            if (pdSituacao == 0)
            {
                MessageBox.Show("Esta nota já está aberta");
            }
            else if (MessageBox.Show("Confirma a reabertura da nota? ", "Reabrir nota", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                MudaSituacaoNota("ReabreAviso", 0);
            }
        }

        private void btCancelar_Click(object sender, EventArgs e)
        {
            // An entry with no number was never saved, so there is nothing to cancel. Both open
            // and finalised entries may be cancelled.
            if (pdSituacao == 1 || pdNumero.Text.Length == 0)
            {
                MessageBox.Show(pdNumero.Text.Length == 0 ? "Nenhuma nota gravada" : "Esta nota já está cancelada");
            }
            else if (MessageBox.Show("Confirma o cancelamento da nota? ", "Cancelar nota", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                MudaSituacaoNota("CancelaAviso", 1);
            }
        }

        /// <summary>
        /// Finalises (FinalizaAviso, situation 3: stock in, payables under one standard title), reopens
        /// (ReabreAviso, 0) or cancels (CancelaAviso, 1) the entry; reopening and cancelling undo what
        /// finalising did. The screen follows only on return code 0.
        /// </summary>
        private void MudaSituacaoNota(string procedimento, int situacao)
        {
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand comm = Classe.ConexaoComando(procedimento);
            try
            {
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                // The notice number goes as the text of pdNumero into a number parameter.
                comm.Parameters.Add("p_aviso", OracleType.Number, 10).Value = pdNumero.Text;
                comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                // Only finalising has a standard-title output, so the parameter is added just for
                // situation 3.
                if (situacao == 3)
                {
                    comm.Parameters.Add("p_titulo_padrao_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                }
                comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                conn.Open();
                comm.ExecuteNonQuery();
                // The output parameters are read after the connection is closed; their values stay
                // on the command's parameters.
                conn.Close();

                string msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());
                // On any nonzero code the screen keeps its state and only the procedure's message
                // is shown.
                if (codretorno == 0)
                {
                    // Reopening or cancelling clears the standard title, so a later boleto print
                    // starts with no title.
                    _tituloPadrao = situacao == 3 ? comm.Parameters["p_titulo_padrao_retorno"].Value.ToString() : "";
                    MostraSituacao(situacao);
                    AtualizaConsultaNota();
                }
                MessageBox.Show(codretorno + "-" + msgretorno + (codretorno == 0 && _tituloPadrao.Length > 0 ? ". Título padrão: " + _tituloPadrao : "."));
            }
            catch (Exception er)
            {
                // Any exception, from opening, executing or reading the outputs, is reported and
                // the screen's state is left unchanged.
                MessageBox.Show("Erro: " + er);
            }
            comm.Dispose();
            conn.Dispose();
        }

        /// <summary>Saves an open entry and prints it through the report runtime, as the order print does.</summary>
        private void btImprimir_Click(object sender, EventArgs e)
        {
            // An open entry is saved first so the report reads what the screen shows and a new
            // entry gets its number. Other states print as stored, and a failed save stops the
            // print.
            if (pdSituacao == 0 && !GravarNota())
            {
                return;
            }
            Classe.GeraRelatorioReports(" module='" + Classe.PathBelvebex() + "rel9862.rep' USERID='" + Belvebex.Default.StringConexao +
                "'" + "  p_empresa=" + _empresa + "  p_filial=" + _filial + "  p_aviso=" + pdNumero.Text +
                " p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa=" + Convert.ToChar(34) + descricaoPrograma + Convert.ToChar(34) + " ");
        }

        private void btBoleto_Click(object sender, EventArgs e)
        {
            FormGrade pesq = new FormGrade();
            // Only this company's accounts with a nonzero cnb and no inactivation date are
            // offered.
            pesq.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and cnb <> 0  and data_inativo is null";
            pesq.Sessao = Classe.Sessao;
            pesq._empresa = _empresa;
            pesq._filial = _filial;

            // ShowDialog blocks until the grid closes, so the selection fields are read only after
            // the user has finished.
            pesq.ShowDialog();

            if (pesq.Erros == true)
            {
                pesq.Dispose();
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }

            // The grid can close without error yet with no code chosen, so this stops before the
            // code is converted to an account number.
            if (pesq._codigoSelecionado.Length == 0)
            {
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }

            FormBoleto form = new FormBoleto();
            // The chosen code is converted to a number here, after the empty case has already
            // returned.
            form._contaCorrente = Convert.ToInt32(pesq._codigoSelecionado);
            form._filialConta = pesq._filialSelecionada;
            form._empresa = _empresa;
            form._filial = _filial;
            // The title comes from finalising or from the loaded entry, and is empty for an entry
            // that was never finalised.
            form.tituloPadrao = _tituloPadrao;
            form.Sessao = Classe.Sessao;
            form._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
            form.StringConexao = Belvebex.Default.StringConexao;
            form.tituloPrograma = "Impressão de boletos";
            form.gerarPDF = false;
            // The path is named after the invoice number, for example
            // Relatorios\Boletonota123.pdf, even though gerarPDF is false.
            form.localPDF = Classe.PathBelvebex() + @"Relatorios\" + @"Boletonota" + pdNumero.Text + ".pdf";
            form.ImprimeBackground();

            pesq.Dispose();
        }
    }
}
