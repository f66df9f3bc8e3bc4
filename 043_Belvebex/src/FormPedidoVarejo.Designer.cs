using System;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormPedidoVarejo
    {
        private void FormPedidoVarejo_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;

            String verifica_finaliza = "S", _ValidaPedVenda = "S", verifica_cancela = "S", _sql = "";


            // BUSCA EMPRESA E FILIAL 

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            String nomeEmp = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            Text = Text + " - " + nomeEmp + " - Versão: " + Application.ProductVersion.Trim();



            // VERIFICA SE PODE FINALIZAR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 65, 'S') from dual";
                verifica_finaliza = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                verifica_finaliza = "S";
            }

            if (verifica_finaliza == "N")
            {
                btFinalizar.Enabled = false;
                bt_reabrir.Enabled = false;
            }


            // VERIFICA SE PODE REABRIR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 126, 'S') from dual";
                _ValidaPedVenda = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                _ValidaPedVenda = "S";
            }

            if (_ValidaPedVenda == "N")
            {
                bt_reabrir.Enabled = false;
            }

            // VERIFICA SE PODE CANCELAR UM PEDIDO 

            try
            {
                _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 127, 'S') from dual";
                verifica_cancela = Classe.DBRetornaValor(_sql);
            }
            catch
            {
                verifica_cancela = "S";
            }
            if (verifica_cancela == "N")
            {
                btCancelar.Enabled = false;
            }


            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 920,'N')) from dual ";
            _mostraLote = Classe.DBRetornaValor(_sql);
            _mostraLote = "N";


            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 322," + _filial + ")) from dual ";
            _filialTabelaPreco = Convert.ToInt32(Classe.DBRetornaValor(_sql));



            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 345," + _filial + ")) from dual ";
            _filialEstoque = Convert.ToInt32(Classe.DBRetornaValor(_sql));


          _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1033, 'N')) from dual ";
          permite_desconto_total =  Classe.DBRetornaValor(_sql);
          
           


            _sql = "select b.codigo,  b.nome from fisc_obs_nota b  union all  select -1 codigo, '' nome from dual  order by 2";

            myCombo.PreencherCbo(cbObs, "codigo", "nome", _sql);
            cbObs.SelectedValue=-1;

            fg.Cols.Count = 27;
            fg.Rows.Count = 1;

            // VisualStyle
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            descricaoPrograma = myCombo.DescricaoPrograma;
            ProgramaExecutar = myCombo.PathPrograma;
 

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


            // DEFINE PROPRIEDADE NAS COLUNAS DO GRID 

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


            fg.Cols[0].Visible = false;
            fg.Cols[11].Visible = false;
            fg.Cols[12].Visible = false;
            fg.Cols[13].Visible = false;
            fg.Cols[14].Visible = false;
            fg.Cols[15].Visible = false;
            fg.Cols[16].Visible = false;
            fg.Cols[19].Visible = false;
            fg.Cols[22].Visible = false;
            fg.Cols[23].Visible = false;
           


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

            fg.Cols[17].AllowEditing = true;
            fg.Cols[18].AllowEditing = true;




            if (_mostraLote == "N")
            {
                fg.Cols[17].Visible = false;
                fg.Cols[18].Visible = false;
                fg.Cols[19].Visible = false;
            }

            fg.Cols[10].ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter;

            fg.Dock = DockStyle.Fill;

            // VisualStyle

            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            // Formatação mascara

            fg.Cols[5].Format = "###,###,##0.00000";
            fg.Cols[6].Format = "###,###,##0.00";
            fg.Cols[7].Format = "###,###,##0.00";
            fg.Cols[8].Format = "###,###,##0.00";
            fg.Cols[9].Format = "###,###,##0.00";

            Desabilita();

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 1134, 'S')) from dual ";
            filtra_representante = Classe.DBRetornaValor(_sql);

            if (filtra_representante == "N")
                myCombo.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
            else
                myCombo.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbRepres, false);

            _sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 355) from dual ";
            _representantePrincipal = Classe.DBRetornaValor(_sql);
            cbRepres.SelectedValue = _representantePrincipal;


            // Verifica se o comando do caixa é pedido 

            if (BelvebexConecta.Default.mesa.ToString() != "")
            {
                lbMesa.Text = BelvebexConecta.Default.mesa.ToString();

                btFinalizar.Enabled = false;
                bt_reabrir.Enabled = false;
                btConsultaPedido.Enabled = false;
                btImprAuxiliar.Enabled = false;
            }

            myCombo.ComboFaturar(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFaturar);

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 930,'S')) from dual ";
            _parametroFaturar = Classe.DBRetornaValor(_sql);
            if (_parametroFaturar == "S")

                _parametroFaturar = "1";
            else if (_parametroFaturar == "C")
                _parametroFaturar = "C";

            else
                _parametroFaturar = "3";

            cbFaturar.SelectedValue = _parametroFaturar;


            // EMISAO CUPOM NFC-E 

            // VERIFICA SE A VENDA EH CUPOM FISCAL E EMITE O MESMO 

            String _ipOrigem = Classe.EnderecoIP();

            _sql = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 959,'1.1.1.1')) from dual ";
            _ipLibera = Classe.DBRetornaValor(_sql);

            if ((_filialPedido < 500) && (cbFaturar.SelectedValue.ToString() == "C") && (_ipOrigem == _ipLibera))
            {

                String txtCaminho = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) + " -p" + ProgramaExecutar + " -e" + _empresa + " -f" + _filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario + " -c" + TxtPedidoGravar.Text;

                try
                {
                    String PEdN = Application.StartupPath + @"\";
                    System.Diagnostics.Process.Start(PEdN + "webcupom.exe", " " + txtCaminho);
                }
                catch
                {
                    MessageBox.Show("O programa Webcupom.exe não foi encontrado no sistema operacional");
                }
            }

            // Carrega Cidade 

            myCombo.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, CbCidade);

            _sql = "select to_char(cidade) from sist_empresa " +
                      " where empresa = " + _empresa + " and filial = " + _filial;
            cidadeEmpresa = Classe.DBRetornaValor(_sql);

            int cidade_padrao = CbCidade.FindString("(" + cidadeEmpresa + ")");
            CbCidade.SelectedIndex = cidade_padrao;
            CbCidade.SelectedValue = cidadeEmpresa;

            myCombo.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);

            try
            {
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }

            myCombo.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbTabelaPreco);

            cbTabelaPreco.SelectedValue = 0;

            fg.Click += new EventHandler(this.fg_Click);
            fg.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_AfterEdit);
            fg.BeforeEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_BeforeEdit);


            // Carrega Combo do Pedido 

            AlimentaComboConsultaPedido();
            c1TDBGridConsultaPedido = myCombo.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaPedido);
            c1TDBGridConsultaPedido.Width = 900;
            c1TDBGridConsultaPedido.DataSource = ds.Tables["sist_combo_pedido"];

            Cols = c1TDBGridConsultaPedido.Splits[0].DisplayColumns;

            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Right;

            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Right;

            Cols[0].Width = 70;
            Cols[1].Width = 70;
            Cols[2].Width = 400;
            Cols[3].Width = 100;
            Cols[4].Width = 100;
            Cols[5].Width = 90;
            Cols[6].Width = 250;
            Cols[7].Width = 70;

            // INCLUSAO ANALISE 

            c1TDBGridConsultaPedido.Columns["pedido"].Caption = "Pedido";
            c1TDBGridConsultaPedido.Columns["emissao"].Caption = "Emissão";
            c1TDBGridConsultaPedido.Columns["nome_cliente"].Caption = "Nome do cliente";
            c1TDBGridConsultaPedido.Columns["tipo_venda"].Caption = "Tipo venda";
            c1TDBGridConsultaPedido.Columns["situacao_pedido"].Caption = "Situação";
            c1TDBGridConsultaPedido.Columns["valor"].Caption = "Valor";
            c1TDBGridConsultaPedido.Columns["nome_repres"].Caption = "Representante";
            c1TDBGridConsultaPedido.Columns["filial"].Caption = "Filial";

            c1TDBGridConsultaPedido.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaPedido_MouseDoubleClick);
            c1TDBGridConsultaPedido.LostFocus += new System.EventHandler(this.c1TDBGridConsultaPedido_LostFocus);
            c1TDBGridConsultaPedido.AllowFilter = true;
            c1TDBGridConsultaPedido.FilterBar = true;
            c1TDBGridConsultaPedido.AllowDelete = false;
            c1TDBGridConsultaPedido.AllowAddNew = false;
            c1TDBGridConsultaPedido.AllowUpdate = false;


            // Carrega Combo do Produto

            AlimentaComboConsultaProduto();

            String _pishowExpress = "";
            _sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 44, 'N') from dual";
            _pishowExpress = Classe.DBRetornaValor(_sql);

            c1TDBGridConsultaProduto = myCombo.CriaGrade(BelvebexConecta.Default.MeuEstilo);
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
            
            // INCLUSAO ANALISE 

            c1TDBGridConsultaProduto.Columns["nome"].Caption = "Descrição produto";
            c1TDBGridConsultaProduto.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaProduto.Columns["unidade"].Caption = "UN";
            c1TDBGridConsultaProduto.Columns["qtde"].Caption = "Qtde Estoque";
            c1TDBGridConsultaProduto.Columns["preco_venda"].Caption = "Preço venda";
            c1TDBGridConsultaProduto.Columns["preco_custo"].Caption = "Preço custo";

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
            if (_pishowExpress == "N")
            {

                Cols[5].Visible = false;
            }


            c1TDBGridConsultaProduto.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaProduto_MouseDoubleClick);
            c1TDBGridConsultaProduto.LostFocus += new System.EventHandler(this.c1TDBGridConsultaProduto_LostFocus);
            c1TDBGridConsultaProduto.KeyDown += new System.Windows.Forms.KeyEventHandler(this.c1TDBGridConsultaProduto_Enter);
            c1TDBGridConsultaProduto.FilterBar = true;
            c1TDBGridConsultaProduto.AllowFilter = true;
            c1TDBGridConsultaProduto.AllowDelete = false;
            c1TDBGridConsultaProduto.AllowAddNew = false;
            c1TDBGridConsultaProduto.AllowUpdate = false;

            // Carrega Combo do Cliente 

            c1TDBGridConsultaCliente = myCombo.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaCliente);

            c1TDBGridConsultaCliente.Width = 900;
            c1TDBGridConsultaCliente.DataSource = ds.Tables["sist_combo_cliente"];
            Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;

             Cols = c1TDBGridConsultaCliente.Splits[0].DisplayColumns;

            Cols[0].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[0].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[1].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[2].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[2].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[3].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[3].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[6].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;
            Cols[6].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Left;

            Cols[0].Width = 250;
            Cols[1].Width = 100;
            Cols[2].Width = 70;
            Cols[3].Width = 90;
            Cols[4].Width = 90;
            Cols[5].Width = 90;
            Cols[6].Width = 240;
            Cols[7].Width = 100;

            // INCLUSAO ANALISE 

            c1TDBGridConsultaCliente.Columns["nome"].Caption = "Cliente";
            c1TDBGridConsultaCliente.Columns["cpf_cnpj"].Caption = "CPF/CNPJ";
            c1TDBGridConsultaCliente.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaCliente.Columns["pedidos"].Caption = "Total Pedidos";
            c1TDBGridConsultaCliente.Columns["valor_faturado"].Caption = "Total faturado";
            c1TDBGridConsultaCliente.Columns["ultima_compra"].Caption = "Última compra";
            c1TDBGridConsultaCliente.Columns["razao"].Caption = "Razão Social";
            c1TDBGridConsultaCliente.Columns["fone"].Caption = "Telefone";


            c1TDBGridConsultaCliente.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.c1TDBGridConsultaCliente_MouseDoubleClick);
            c1TDBGridConsultaCliente.LostFocus += new System.EventHandler(this.c1TDBGridConsultaCliente_LostFocus);
            c1TDBGridConsultaCliente.AllowFilter = true;
            c1TDBGridConsultaCliente.FilterBar = true;
            c1TDBGridConsultaCliente.AllowDelete = false;
            c1TDBGridConsultaCliente.AllowAddNew = false;
            c1TDBGridConsultaCliente.AllowUpdate = false;

            c1TDBGridConsultaCliente.Visible = false;


            c1TDBGridConsultaPedido.Visible = false;


            // Botão de Emissão do Boleto apenas em alguns clientes 

            String _visualizaBoleto = "";

            _visualizaBoleto = Classe.DBRetornaValor("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ",916, 'N') from dual");

            if (_visualizaBoleto == "S")
            {
                btBoleto.Visible = false;
            }

            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            if (BelvebexConecta.Default.pedido != "")
            {

                pdNumero.Text = BelvebexConecta.Default.pedido;
                btNovoPedido.Enabled = false;
                ConsultouCliente = true;
                DialogResult result1 = DialogResult.No;

                if (inserirClicado == true)
                {
                    result1 = MessageBox.Show("O pedido não foi gravado. Deseja gravar ? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                    if (result1 == DialogResult.Yes)
                    {
                        this.btGravar_Click(null, null);
                    }

                }
                if (pdNumero.Text.Length == 0)
                {

                    this.LimpaDados();

                    c1TDBGridConsultaPedido.BringToFront();
                    c1TDBGridConsultaPedido.Show();
                }
                else
                {


                    LimpaDados();

                    _filialPedido = _filial;


                    ConsultaPedido();
                    ConsultaPedidoItens();

                    btConsultaPedido.Focus();
                }
            }


        }


    }
}
