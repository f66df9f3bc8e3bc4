/*
 * Prepares the delivery order form when it loads. It reads the session and the company/branch
 * codes from BelvebexConecta.Default and hands the session to Classe, so every
 * Classe.DBRetornaValor query below runs on it. It then reads user-level and branch-level
 * parameters to enable or disable buttons and pick defaults, and fills the combos. It lays out the
 * item grid fg, which starts with only its header row. It also creates three read-only search
 * grids (orders, products, clients) bound to tables in ds and wires their events. The order
 * matters: Sessao and Classe.Sessao come first, and each search grid is bound only after the calls
 * that fill ds.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using ComboBelvebex;
using SControladoria;
using ClasseBelvebex;
using SEngenharia;
using System.Linq;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        /// <summary>
        /// Handles the form's Load event. The whole setup happens in this one handler, so an
        /// exception from any query or conversion stops every step after it.
        /// </summary>
        private void FormPedidoDelivery_Load(object sender, EventArgs e)
        {
            //Variaveis
            Sessao = BelvebexConecta.Default.Sessao;
            // Classe must carry the session before the first DBRetornaValor call just below.
            Classe.Sessao = Sessao;
            var sql = "";
            // These flags default to "S", so a button is disabled only when its lookup returns
            // exactly "N".
            var mostrarSistemaCliente = "S";
            var mostraClienteReabrir = "S";
            var mostraClienteCancelar = "S";

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // The window title gets the trade name with "(empresa/filial)" appended. For example,
            // name X, company 1 and branch 2 give "X(1/2)". That text and the product version are
            // added to the existing Text.
            var nomeEmpresa =
                Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " +
                                      _empresa + " and filial = " + _filial);
            Text = Text + " - " + nomeEmpresa + " - Versão: " + Application.ProductVersion.Trim();

            // Each user parameter is read inside its own try block. If the query throws, the value
            // falls back to "S" and the related button stays enabled.
            try
            {
                sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                      ", 65, 'S') from dual";
                mostrarSistemaCliente = Classe.DBRetornaValor(sql);
            }
            catch
            {
                mostrarSistemaCliente = "S";
            }

            // "N" for parameter 65 disables both finalize and reopen. Parameter 126 below can also
            // disable reopen, so "N" in either one turns it off.
            if (mostrarSistemaCliente == "N")
            {
                btFinalizar.Enabled = false;
                bt_reabrir.Enabled = false;
            }

            try
            {
                sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                      ", 126, 'S') from dual";
                mostraClienteReabrir = Classe.DBRetornaValor(sql);
            }
            catch
            {
                mostraClienteReabrir = "S";
            }

            if (mostraClienteReabrir == "N")
            {
                bt_reabrir.Enabled = false;
            }

            try
            {
                sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                      ", 127, 'S') from dual";
                mostraClienteCancelar = Classe.DBRetornaValor(sql);
            }
            catch
            {
                mostraClienteCancelar = "S";
            }

            if (mostraClienteCancelar == "N")
            {
                btCancelar.Enabled = false;
            }

            // Branch parameters are read through F_SIST_VALOR_PARAMETRODEF, whose last argument is
            // the default passed to the database function. to_char makes the result come back as
            // text.
            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial +
                  ", 920,'N')) from dual ";
            _mostraLote = Classe.DBRetornaValor(sql);
            _mostraLote = "N";

            // Parameters 322 and 345 default to the current branch code, and the text is turned
            // into an int by Convert.ToInt32. A result that is not numeric raises FormatException,
            // which escapes Load.
            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 322," + _filial +
                  ")) from dual ";
            _filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(sql));

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 345," + _filial +
                  ")) from dual ";
            _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(sql));

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1033" +
                  ", 'N')) from dual ";
            // permite_desconto_total keeps the returned text as it is, with no mapping.
            permite_desconto_total = Classe.DBRetornaValor(sql);

            //observação
            sql = "select b.codigo,  b.nome from fisc_obs_nota b  union all  select -1 codigo, '' nome from dual  order by 2";
            // The union adds a row with code -1 and an empty name, so the combo has a blank
            // choice. The next line selects that row as the default.
            Belvebex.Default.PreencherCbo(cbObs, "codigo", "nome", sql);
            cbObs.SelectedValue = -1;

            //quantidade de colunas da grid
            fg.Cols.Count = 27;
            // The grid has 27 columns (indexes 0 to 26) and only header row 0, so item rows are
            // added after load. Columns 22 and 23 get no title and are hidden below.
            fg.Rows.Count = 1;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;

            //titulo das colunas
            fg[0, 1] = "Produto";
            fg[0, 2] = "Descrição";
            fg[0, 3] = "UN";
            fg[0, 4] = "Qtde";
            fg[0, 5] = "Preço unit.";
            fg[0, 6] = "Valor item";
            fg[0, 7] = "% desc.";
            fg[0, 8] = "% ICMS";
            fg[0, 9] = "% IPI";
            fg[0, 10] = "Excluir";
            fg[0, 11] = "Seq";
            fg[0, 12] = "Valor custo";
            fg[0, 13] = "ControleItem";
            fg[0, 14] = "Valor origem";
            fg[0, 15] = "Qtde anterior";
            fg[0, 16] = "valor tabela";
            fg[0, 17] = "Lote";
            fg[0, 18] = "Validade";
            fg[0, 19] = "Fabricação";
            fg[0, 20] = "Ordem Compra";
            fg[0, 21] = "Item Ordem Compra";
            fg[0, 24] = "Pontos";
            fg[0, 25] = "Pontos Kit";
            fg[0, 26] = "Obs";


            //largura das colunas
            fg.Cols[1].Width = 60;
            fg.Cols[2].Width = 220;
            fg.Cols[3].Width = 25;
            fg.Cols[4].Width = 50;
            fg.Cols[5].Width = 75;
            fg.Cols[6].Width = 75;
            fg.Cols[7].Width = 60;
            fg.Cols[8].Width = 60;
            fg.Cols[9].Width = 40;
            fg.Cols[10].Width = 50;
            fg.Cols[17].Width = 70;
            fg.Cols[18].Width = 70;
            fg.Cols[20].Width = 90;
            fg.Cols[21].Width = 110;
            fg.Cols[24].Width = 90;
            fg.Cols[25].Width = 90;
            fg.Cols[26].Width = 110;

            //não mostra coluna 0
            fg.Cols[0].Visible = false;
            // Column 11 (Seq) holds data but is hidden from the user.
            fg.Cols[11].Visible = false;

            //não mostra colunas não usadas
            fg.Cols[12].Visible = false;
            // The cost, control, origin value, previous quantity and table value columns stay in
            // the grid for internal use, but are never shown.
            fg.Cols[13].Visible = false;
            fg.Cols[14].Visible = false;
            fg.Cols[15].Visible = false;
            fg.Cols[16].Visible = false;
            fg.Cols[19].Visible = false;
            fg.Cols[22].Visible = false;
            fg.Cols[23].Visible = false;

            // Of the visible columns, the user can edit description, quantity and discount
            // percentage. The others shown here are locked.
            fg.Cols[1].AllowEditing = false;
            fg.Cols[2].AllowEditing = true;
            fg.Cols[3].AllowEditing = false;
            fg.Cols[4].AllowEditing = true;
            fg.Cols[11].AllowEditing = false;
            fg.Cols[12].AllowEditing = false;
            fg.Cols[13].AllowEditing = false;
            fg.Cols[6].AllowEditing = false;
            fg.Cols[7].AllowEditing = true;
            fg.Cols[8].AllowEditing = false;
            fg.Cols[9].AllowEditing = false;
            fg.Cols[17].AllowEditing = false;
            fg.Cols[18].AllowEditing = false;
            fg.Cols[26].AllowEditing = false;

            // These assignments come after the false ones just above, so lot and validity end up
            // editable whenever they are visible.
            fg.Cols[17].AllowEditing = true;
            fg.Cols[18].AllowEditing = true;


            // When lots are off, lot, validity and manufacture are hidden. Column 19 is already
            // hidden above either way.
            if (_mostraLote == "N")
            {
                fg.Cols[17].Visible = false;
                fg.Cols[18].Visible = false;
                fg.Cols[19].Visible = false;
            }

            //coluna do botão excluir
            fg.Cols[10].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;

            // The item grid fills its parent container.
            fg.Dock = DockStyle.Fill;
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            // Unit price shows five decimals, while item value, discount, ICMS and IPI show two,
            // with group separators. The separator characters follow the current culture.
            fg.Cols[5].Format = "###,###,##0.00000";
            fg.Cols[6].Format = "###,###,##0.00";
            fg.Cols[7].Format = "###,###,##0.00";
            fg.Cols[8].Format = "###,###,##0.00";
            fg.Cols[9].Format = "###,###,##0.00";

            // Desabilita runs only after the grid columns exist.
            Desabilita();

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial +
                  ", 1134, 'S')) from dual ";
            filtra_representante = Classe.DBRetornaValor(sql);

            // Parameter 1134 chooses the representative list. "N" loads the company-wide list, and
            // any other value calls the Pedidos variant, which also receives the branch.
            if (filtra_representante == "N")
            {
                ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
            }
            else
            {
                ComboBelvebex.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial,
                    cbRepres,
                    false);
            }
            //representante
            sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 355) from dual ";
            // The value of parameter 355 becomes the representative selected by default.
            _representantePrincipal = Classe.DBRetornaValor(sql);
            cbRepres.SelectedValue = _representantePrincipal;
            BelvebexConecta.Default.programa = "";

            //combo frete
            sql =
                "select 'CIF' codigo, 'Entregar' nome from dual  union all  select 'FOB' codigo, 'Retirar' nome from dual  order by 2";
            // The freight combo gets two fixed rows, CIF shown as "Entregar" and FOB shown as
            // "Retirar", and CIF is the default.
            Belvebex.Default.PreencherCbo(cbFrete, "codigo", "nome", sql);
            cbFrete.SelectedValue = "CIF";


            ComboBelvebex.ComboFaturar(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFaturar);

            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial +
                  ", 930,'S')) from dual ";
            // Parameter 930 is mapped to a cbFaturar value: "S" becomes "1", "C" stays "C", and
            // anything else (null included) becomes "3". For example, "N" selects "3".
            var faturarDuplicata = Classe.DBRetornaValor(sql);
            if (faturarDuplicata == "S")
            {
                faturarDuplicata = "1";
            }
            else if (faturarDuplicata == "C")
            {
                faturarDuplicata = "C";
            }
            else
            {
                faturarDuplicata = "3";
            }
            cbFaturar.SelectedValue = faturarDuplicata;

            var IP = Classe.EnderecoIP();
            sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial +
                  ", 959,'1.1.1.1')) from dual ";
            var IPS = Classe.DBRetornaValor(sql);
            //impressão cupom do ecf
            if (_filialPedido < 500 && cbFaturar.SelectedValue.ToString() == "C" && IP == IPS)
            {
                // The arguments are built as -s with the session in double quotes (char 34), then
                // -p program, -e company, -f order branch, -u user and -c the text of
                // TxtPedidoGravar.
                var valores = "-s" + (char) 34 + BelvebexConecta.Default.Sessao + (char) 34 + " -p" + ProgramaExecutar + " -e" +
                              _empresa + " -f" + _filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario + " -c" +
                              TxtPedidoGravar.Text;

                try
                {
                    // webcupom.exe is expected in the application's startup folder. If
                    // Process.Start throws, a message box is shown and loading goes on.
                    var str_caminho_programa = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                    Process.Start(str_caminho_programa + "webcupom.exe", " " + valores);
                }
                catch
                {
                    MessageBox.Show("O programa Webcupom.exe não foi encontrado no sistema operacional");
                }
            }

            //combo cidade
            ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, CbCidade);

            // The company's city code is read as text. FindString looks for "(code)" in the combo
            // item texts and returns -1 when none matches, and SelectedValue is then also set to
            // that code.
            sql = "select to_char(cidade) from sist_empresa  where empresa = " + _empresa + " and filial = " +
                  _filial;
            cidadeEmpresa = Classe.DBRetornaValor(sql);
            var i = CbCidade.FindString("(" + cidadeEmpresa + ")");
            CbCidade.SelectedIndex = i;
            CbCidade.SelectedValue = cidadeEmpresa;

            //condição pagto
            ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);
            // Payment condition 5 is tried first. If setting it throws, condition 1 is selected
            // instead.
            try
            {
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }

            //tabela de preço
            ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbTabelaPreco);
            // Price table 0 is selected by default.
            cbTabelaPreco.SelectedValue = 0;

            //eventos da grid
            fg.Click += fg_Click;
            fg.AfterEdit += fg_AfterEdit;
            fg.BeforeEdit += fg_BeforeEdit;

            //Combo de busca pedidos
            AlimentaComboConsultaPedido();
            // Classe.CriaGrade creates the order search grid at run time and adds it to
            // painelCabecalho. It starts hidden near the end of this method.
            c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaPedido);
            c1TDBGridConsultaPedido.Width = 900;
            c1TDBGridConsultaPedido.DataSource = ds.Tables["sist_combo_pedido"];
            Cols = c1TDBGridConsultaPedido.Splits[0].DisplayColumns;
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Right;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Right;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[0].Width = 70;
            Cols[1].Width = 70;
            Cols[2].Width = 400;
            Cols[3].Width = 100;
            Cols[4].Width = 100;
            Cols[5].Width = 90;
            Cols[6].Width = 250;
            Cols[7].Width = 70;

            // Captions are set by column name, unlike the widths above, which go by position.
            c1TDBGridConsultaPedido.Columns["pedido"].Caption = "Pedido";
            c1TDBGridConsultaPedido.Columns["emissao"].Caption = "Emissão";
            c1TDBGridConsultaPedido.Columns["nome_cliente"].Caption = "Nome do cliente";
            c1TDBGridConsultaPedido.Columns["tipo_venda"].Caption = "Tipo venda";
            c1TDBGridConsultaPedido.Columns["situacao_pedido"].Caption = "Situação";
            c1TDBGridConsultaPedido.Columns["valor"].Caption = "Valor";
            c1TDBGridConsultaPedido.Columns["nome_repres"].Caption = "Representante";
            c1TDBGridConsultaPedido.Columns["filial"].Caption = "Filial";

            // This grid is read-only apart from its filter bar. Selection is made by double-click,
            // and losing focus has its own handler.
            c1TDBGridConsultaPedido.MouseDoubleClick += c1TDBGridConsultaPedido_MouseDoubleClick;
            c1TDBGridConsultaPedido.LostFocus += c1TDBGridConsultaPedido_LostFocus;
            c1TDBGridConsultaPedido.AllowFilter = true;
            c1TDBGridConsultaPedido.FilterBar = true;
            c1TDBGridConsultaPedido.AllowDelete = false;
            c1TDBGridConsultaPedido.AllowAddNew = false;
            c1TDBGridConsultaPedido.AllowUpdate = false;

            //Combo de busca produtos
            AlimentaComboConsultaProduto();

            // User parameter 44 defaults to 'N'. "N" hides display column 5 of the product grid,
            // again chosen by position.
            var estoque_disponivel = "";
            sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario +
                  ", 44, 'N') from dual";
            estoque_disponivel = Classe.DBRetornaValor(sql);

            // The product grid goes into painelPedido, not the header panel, and is bound to
            // ds.Tables["sist_combo_product"] after AlimentaComboConsultaProduto.
            c1TDBGridConsultaProduto = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelPedido.Controls.Add(c1TDBGridConsultaProduto);
            c1TDBGridConsultaProduto.Width = 900;
            c1TDBGridConsultaProduto.DataSource = ds.Tables["sist_combo_produto"];
            Cols = c1TDBGridConsultaProduto.Splits[0].DisplayColumns;

            Cols[0].Width = 400;
            Cols[1].Width = 90;
            Cols[2].Width = 50;
            Cols[3].Width = 90;
            Cols[4].Width = 90;
            Cols[5].Width = 90;

            c1TDBGridConsultaProduto.Columns["nome"].Caption = "Descrição produto";
            c1TDBGridConsultaProduto.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaProduto.Columns["unidade"].Caption = "UN";
            c1TDBGridConsultaProduto.Columns["qtde"].Caption = "Qtde Estoque";
            c1TDBGridConsultaProduto.Columns["preco_venda"].Caption = "Preço venda";
            c1TDBGridConsultaProduto.Columns["preco_custo"].Caption = "Preço custo";
            // The lot columns 6 to 9 and their captions are set only when _mostraLote is "S". In
            // that case the product table must contain qtde_lote, lot, fabricacao and validade.
            if (_mostraLote == "S")
            {
                Cols[6].Width = 90;
                Cols[7].Width = 100;
                Cols[8].Width = 70;
                Cols[9].Width = 70;
                c1TDBGridConsultaProduto.Columns["qtde_lote"].Caption = "Qtde do lote";
                c1TDBGridConsultaProduto.Columns["lote"].Caption = "Lote";
                c1TDBGridConsultaProduto.Columns["fabricacao"].Caption = "Fabricação";
                c1TDBGridConsultaProduto.Columns["validade"].Caption = "Validade";
            }

            if (estoque_disponivel == "N")
            {
                Cols[5].Visible = false;
            }

            c1TDBGridConsultaProduto.MouseDoubleClick += c1TDBGridConsultaProduto_MouseDoubleClick;
            c1TDBGridConsultaProduto.LostFocus += c1TDBGridConsultaProduto_LostFocus;
            // KeyDown is routed to c1TDBGridConsultaProduto_Enter, so that handler receives every
            // key press in the product grid.
            c1TDBGridConsultaProduto.KeyDown += c1TDBGridConsultaProduto_Enter;
            c1TDBGridConsultaProduto.FilterBar = true;
            c1TDBGridConsultaProduto.AllowFilter = true;
            c1TDBGridConsultaProduto.AllowDelete = false;
            c1TDBGridConsultaProduto.AllowAddNew = false;
            c1TDBGridConsultaProduto.AllowUpdate = false;

            // The client search grid shares painelCabecalho with the order grid and is bound to
            // ds.Tables["sist_combo_cliente"].
            c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaCliente);
            c1TDBGridConsultaCliente.Width = 900;
            c1TDBGridConsultaCliente.DataSource = ds.Tables["sist_combo_cliente"];
            Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;

            Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;
            // Columns 0 to 3 and 6 are left-aligned in both cells and headings. The others keep
            // the grid's default alignment.
            Cols[0].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[0].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[1].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[1].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[2].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[2].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[3].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[3].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[6].Style.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[6].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Left;
            Cols[0].Width = 250;
            Cols[1].Width = 100;
            Cols[2].Width = 70;
            Cols[3].Width = 90;
            Cols[4].Width = 90;
            Cols[5].Width = 90;
            Cols[6].Width = 240;
            Cols[7].Width = 100;

            // As with the other grids, captions are matched by column name and fail if the table
            // lacks one.
            c1TDBGridConsultaCliente.Columns["nome"].Caption = "Cliente";
            c1TDBGridConsultaCliente.Columns["cpf_cnpj"].Caption = "CPF/CNPJ";
            c1TDBGridConsultaCliente.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaCliente.Columns["pedidos"].Caption = "Total Pedidos";
            c1TDBGridConsultaCliente.Columns["valor_faturado"].Caption = "Total faturado";
            c1TDBGridConsultaCliente.Columns["ultima_compra"].Caption = "Última compra";
            c1TDBGridConsultaCliente.Columns["razao"].Caption = "Razão Social";
            c1TDBGridConsultaCliente.Columns["fone"].Caption = "Telefone";
            c1TDBGridConsultaCliente.MouseDoubleClick += c1TDBGridConsultaCliente_MouseDoubleClick;
            c1TDBGridConsultaCliente.LostFocus += c1TDBGridConsultaCliente_LostFocus;
            c1TDBGridConsultaCliente.AllowFilter = true;
            c1TDBGridConsultaCliente.FilterBar = true;
            c1TDBGridConsultaCliente.AllowDelete = false;
            c1TDBGridConsultaCliente.AllowAddNew = false;
            c1TDBGridConsultaCliente.AllowUpdate = false;

            // Both header search grids start hidden. The product grid's Visible is not changed
            // here.
            c1TDBGridConsultaCliente.Visible = false;
            c1TDBGridConsultaPedido.Visible = false;
            var mostraBoletoDelivery =
                Classe.DBRetornaValor("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial +
                                      ",916, 'N') from dual");
            // btBoleto is hidden when parameter 916 returns "S". Any other value, including the
            // default 'N', leaves it as designed.
            if (mostraBoletoDelivery == "S")
            {
                btBoleto.Visible = false;
            }
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
        }
    }
}
