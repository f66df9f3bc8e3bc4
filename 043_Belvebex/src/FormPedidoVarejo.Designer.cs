using System;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormPedidoVarejo
    {
        private string _parametroFaturar = "";
        private string _ipLibera = "";

        /// <summary>
        /// The plainest form that holds the controls the code uses, each by its name, in rows; the
        /// item grid goes into painelGrid (InicializaFlex).
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.painelPedido = new System.Windows.Forms.Panel();
            this.LblCPFCnpj = new System.Windows.Forms.Label();
            this.LblPedido = new System.Windows.Forms.Label();
            this.pdCPFCNPJ = new C1.Win.C1Input.C1TextBox();
            this.gpTipoPedido = new System.Windows.Forms.GroupBox();
            this.RBBonificado = new System.Windows.Forms.RadioButton();
            this.RBVenda = new System.Windows.Forms.RadioButton();
            this.gpCliente = new System.Windows.Forms.GroupBox();
            this.LblNome = new System.Windows.Forms.Label();
            this.pdNomeCliente = new C1.Win.C1Input.C1TextBox();
            this.pdEndereco = new C1.Win.C1Input.C1TextBox();
            this.LblEndereco = new System.Windows.Forms.Label();
            this.pdNumeroEndereco = new C1.Win.C1Input.C1TextBox();
            this.LblNumero = new System.Windows.Forms.Label();
            this.pdBairro = new C1.Win.C1Input.C1TextBox();
            this.LblBairro = new System.Windows.Forms.Label();
            this.CbCidade = new C1.Win.C1List.C1Combo();
            this.LblCidade = new System.Windows.Forms.Label();
            this.pdCEP = new C1.Win.C1Input.C1TextBox();
            this.LblCep = new System.Windows.Forms.Label();
            this.LblInscEstadual = new System.Windows.Forms.Label();
            this.LblEmail = new System.Windows.Forms.Label();
            this.pdInscEstadual = new C1.Win.C1Input.C1TextBox();
            this.pdEmail = new C1.Win.C1Input.C1TextBox();
            this.pdDDDFone = new C1.Win.C1Input.C1TextBox();
            this.pdFone = new C1.Win.C1Input.C1TextBox();
            this.LblTelefone = new System.Windows.Forms.Label();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.gpProdutos = new System.Windows.Forms.GroupBox();
            this.LblClassifFiscal = new System.Windows.Forms.Label();
            this.LblValorItem = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pdPrecoUnitario = new C1.Win.C1Input.C1TextBox();
            this.LblQtde = new System.Windows.Forms.Label();
            this.pdQtde = new C1.Win.C1Input.C1TextBox();
            this.LblUnidade = new System.Windows.Forms.Label();
            this.pdProduto = new C1.Win.C1Input.C1TextBox();
            this.btAddProduto = new System.Windows.Forms.Button();
            this.btGravar = new System.Windows.Forms.Button();
            this.c1PainelAplicacao = new C1.Win.C1InputPanel.C1InputPanel();
            this.btCancelar = new System.Windows.Forms.Button();
            this.btNovoPedido = new System.Windows.Forms.Button();
            this.btImprimir = new System.Windows.Forms.Button();
            this.btConsultaPedido = new System.Windows.Forms.Button();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.pdPercDesconto = new C1.Win.C1Input.C1TextBox();
            this.pdDesconto = new C1.Win.C1Input.C1TextBox();
            this.CorrOBS = new C1.Win.C1Input.C1TextBox();
            this.label9 = new System.Windows.Forms.Label();
            this.pdDescontoItem = new C1.Win.C1Input.C1TextBox();
            this.pdEmissao = new System.Windows.Forms.DateTimePicker();
            this.gpFatura = new System.Windows.Forms.GroupBox();
            this.pdVencto = new System.Windows.Forms.DateTimePicker();
            this.label12 = new System.Windows.Forms.Label();
            this.label11 = new System.Windows.Forms.Label();
            this.pdParcelas = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cbFormaPagto = new C1.Win.C1List.C1Combo();
            this.LblRepresentante = new System.Windows.Forms.Label();
            this.cbRepres = new C1.Win.C1List.C1Combo();
            this.cbFaturar = new C1.Win.C1List.C1Combo();
            this.LblFaturar = new System.Windows.Forms.Label();
            this.pdDescSituacao = new System.Windows.Forms.Label();
            this.pdUnidade = new System.Windows.Forms.Label();
            this.pdValorItem = new System.Windows.Forms.Label();
            this.pdValorComDesconto = new System.Windows.Forms.Label();
            this.pdTotal = new System.Windows.Forms.Label();
            this.pdNumero = new C1.Win.C1Input.C1TextBox();
            this.btConsultarCliente = new System.Windows.Forms.Button();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.painelItens = new System.Windows.Forms.Panel();
            this.btConsultaProduto = new System.Windows.Forms.Button();
            this.pdDescProduto = new C1.Win.C1Input.C1TextBox();
            this.btFinalizar = new System.Windows.Forms.Button();
            this.TxtQtdeItens = new System.Windows.Forms.Label();
            this.bt_reabrir = new System.Windows.Forms.Button();
            this.cbTabelaPreco = new C1.Win.C1List.C1Combo();
            this.LblTabelaPreco = new System.Windows.Forms.Label();
            this.RBFidelidade = new System.Windows.Forms.RadioButton();
            this.LblEstoque = new System.Windows.Forms.Label();
            this.pdEstoqueAtual = new System.Windows.Forms.Label();
            this.btBoleto = new System.Windows.Forms.Button();
            this.pdComplemento = new C1.Win.C1Input.C1TextBox();
            this.label13 = new System.Windows.Forms.Label();
            this.button1 = new System.Windows.Forms.Button();
            this.label14 = new System.Windows.Forms.Label();
            this.button2 = new System.Windows.Forms.Button();
            this.btnICli = new System.Windows.Forms.Button();
            this.btnLCli = new System.Windows.Forms.Button();
            this.label15 = new System.Windows.Forms.Label();
            this.pdPrazos = new C1.Win.C1Input.C1TextBox();
            this.btCupom = new System.Windows.Forms.Button();
            this.pdCupom = new System.Windows.Forms.Label();
            this.btRepres = new System.Windows.Forms.Button();
            this.tbPontos = new C1.Win.C1Input.C1TextBox();
            this.painelOBS = new System.Windows.Forms.Panel();
            this.pdOBS = new C1.Win.C1Input.C1TextBox();
            this.LblObs = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.TxtPedidoGravar = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.pdCodigoCliente = new System.Windows.Forms.Label();
            this.FiguraProduto = new C1.Win.C1Input.C1PictureBox();
            this.btClientePadrao = new System.Windows.Forms.Button();
            this.RBOrcamento = new System.Windows.Forms.RadioButton();
            this.btImprAuxiliar = new System.Windows.Forms.Button();
            this.label10 = new System.Windows.Forms.Label();
            this.lbMesa = new System.Windows.Forms.Label();
            this.btUltimasCompras = new System.Windows.Forms.Button();
            this.label16 = new System.Windows.Forms.Label();
            this.pdObsProduto = new C1.Win.C1Input.C1TextBox();
            this.btClearObs = new DevExpress.XtraEditors.SimpleButton();
            this.btAddObs = new DevExpress.XtraEditors.SimpleButton();
            this.cbObs = new System.Windows.Forms.ComboBox();
            this.lblAdicionais = new System.Windows.Forms.Label();
            this.label17 = new System.Windows.Forms.Label();
            this.btLimpaCod = new System.Windows.Forms.Button();
            this.SuspendLayout();
            this.painelPedido.Name = "painelPedido";
            this.painelPedido.Location = new System.Drawing.Point(8, 8);
            this.painelPedido.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.painelPedido);
            this.LblCPFCnpj.Name = "LblCPFCnpj";
            this.LblCPFCnpj.Location = new System.Drawing.Point(158, 8);
            this.LblCPFCnpj.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblCPFCnpj);
            this.LblPedido.Name = "LblPedido";
            this.LblPedido.Location = new System.Drawing.Point(308, 8);
            this.LblPedido.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblPedido);
            this.pdCPFCNPJ.Name = "pdCPFCNPJ";
            this.pdCPFCNPJ.Location = new System.Drawing.Point(458, 8);
            this.pdCPFCNPJ.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdCPFCNPJ);
            this.gpTipoPedido.Name = "gpTipoPedido";
            this.gpTipoPedido.Location = new System.Drawing.Point(608, 8);
            this.gpTipoPedido.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.gpTipoPedido);
            this.RBBonificado.Name = "RBBonificado";
            this.RBBonificado.Location = new System.Drawing.Point(758, 8);
            this.RBBonificado.Size = new System.Drawing.Size(140, 24);
            this.RBBonificado.Text = "RBBonificado";
            this.Controls.Add(this.RBBonificado);
            this.RBVenda.Name = "RBVenda";
            this.RBVenda.Location = new System.Drawing.Point(908, 8);
            this.RBVenda.Size = new System.Drawing.Size(140, 24);
            this.RBVenda.Text = "RBVenda";
            this.Controls.Add(this.RBVenda);
            this.gpCliente.Name = "gpCliente";
            this.gpCliente.Location = new System.Drawing.Point(1058, 8);
            this.gpCliente.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.gpCliente);
            this.LblNome.Name = "LblNome";
            this.LblNome.Location = new System.Drawing.Point(8, 38);
            this.LblNome.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblNome);
            this.pdNomeCliente.Name = "pdNomeCliente";
            this.pdNomeCliente.Location = new System.Drawing.Point(158, 38);
            this.pdNomeCliente.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdNomeCliente);
            this.pdEndereco.Name = "pdEndereco";
            this.pdEndereco.Location = new System.Drawing.Point(308, 38);
            this.pdEndereco.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdEndereco);
            this.LblEndereco.Name = "LblEndereco";
            this.LblEndereco.Location = new System.Drawing.Point(458, 38);
            this.LblEndereco.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblEndereco);
            this.pdNumeroEndereco.Name = "pdNumeroEndereco";
            this.pdNumeroEndereco.Location = new System.Drawing.Point(608, 38);
            this.pdNumeroEndereco.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdNumeroEndereco);
            this.LblNumero.Name = "LblNumero";
            this.LblNumero.Location = new System.Drawing.Point(758, 38);
            this.LblNumero.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblNumero);
            this.pdBairro.Name = "pdBairro";
            this.pdBairro.Location = new System.Drawing.Point(908, 38);
            this.pdBairro.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdBairro);
            this.LblBairro.Name = "LblBairro";
            this.LblBairro.Location = new System.Drawing.Point(1058, 38);
            this.LblBairro.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblBairro);
            this.CbCidade.Name = "CbCidade";
            this.CbCidade.Location = new System.Drawing.Point(8, 68);
            this.CbCidade.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.CbCidade);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Location = new System.Drawing.Point(158, 68);
            this.LblCidade.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblCidade);
            this.pdCEP.Name = "pdCEP";
            this.pdCEP.Location = new System.Drawing.Point(308, 68);
            this.pdCEP.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdCEP);
            this.LblCep.Name = "LblCep";
            this.LblCep.Location = new System.Drawing.Point(458, 68);
            this.LblCep.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblCep);
            this.LblInscEstadual.Name = "LblInscEstadual";
            this.LblInscEstadual.Location = new System.Drawing.Point(608, 68);
            this.LblInscEstadual.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblInscEstadual);
            this.LblEmail.Name = "LblEmail";
            this.LblEmail.Location = new System.Drawing.Point(758, 68);
            this.LblEmail.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblEmail);
            this.pdInscEstadual.Name = "pdInscEstadual";
            this.pdInscEstadual.Location = new System.Drawing.Point(908, 68);
            this.pdInscEstadual.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdInscEstadual);
            this.pdEmail.Name = "pdEmail";
            this.pdEmail.Location = new System.Drawing.Point(1058, 68);
            this.pdEmail.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdEmail);
            this.pdDDDFone.Name = "pdDDDFone";
            this.pdDDDFone.Location = new System.Drawing.Point(8, 98);
            this.pdDDDFone.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdDDDFone);
            this.pdFone.Name = "pdFone";
            this.pdFone.Location = new System.Drawing.Point(158, 98);
            this.pdFone.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdFone);
            this.LblTelefone.Name = "LblTelefone";
            this.LblTelefone.Location = new System.Drawing.Point(308, 98);
            this.LblTelefone.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblTelefone);
            this.gpItens.Name = "gpItens";
            this.gpItens.Location = new System.Drawing.Point(458, 98);
            this.gpItens.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.gpItens);
            this.gpProdutos.Name = "gpProdutos";
            this.gpProdutos.Location = new System.Drawing.Point(608, 98);
            this.gpProdutos.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.gpProdutos);
            this.LblClassifFiscal.Name = "LblClassifFiscal";
            this.LblClassifFiscal.Location = new System.Drawing.Point(758, 98);
            this.LblClassifFiscal.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblClassifFiscal);
            this.LblValorItem.Name = "LblValorItem";
            this.LblValorItem.Location = new System.Drawing.Point(908, 98);
            this.LblValorItem.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblValorItem);
            this.label2.Name = "label2";
            this.label2.Location = new System.Drawing.Point(1058, 98);
            this.label2.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label2);
            this.pdPrecoUnitario.Name = "pdPrecoUnitario";
            this.pdPrecoUnitario.Location = new System.Drawing.Point(8, 128);
            this.pdPrecoUnitario.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdPrecoUnitario);
            this.LblQtde.Name = "LblQtde";
            this.LblQtde.Location = new System.Drawing.Point(158, 128);
            this.LblQtde.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblQtde);
            this.pdQtde.Name = "pdQtde";
            this.pdQtde.Location = new System.Drawing.Point(308, 128);
            this.pdQtde.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdQtde);
            this.LblUnidade.Name = "LblUnidade";
            this.LblUnidade.Location = new System.Drawing.Point(458, 128);
            this.LblUnidade.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblUnidade);
            this.pdProduto.Name = "pdProduto";
            this.pdProduto.Location = new System.Drawing.Point(608, 128);
            this.pdProduto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdProduto);
            this.btAddProduto.Name = "btAddProduto";
            this.btAddProduto.Location = new System.Drawing.Point(758, 128);
            this.btAddProduto.Size = new System.Drawing.Size(140, 24);
            this.btAddProduto.Text = "btAddProduto";
            this.Controls.Add(this.btAddProduto);
            this.btGravar.Name = "btGravar";
            this.btGravar.Location = new System.Drawing.Point(908, 128);
            this.btGravar.Size = new System.Drawing.Size(140, 24);
            this.btGravar.Text = "btGravar";
            this.Controls.Add(this.btGravar);
            this.c1PainelAplicacao.Name = "c1PainelAplicacao";
            this.c1PainelAplicacao.Location = new System.Drawing.Point(1058, 128);
            this.c1PainelAplicacao.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.c1PainelAplicacao);
            this.btCancelar.Name = "btCancelar";
            this.btCancelar.Location = new System.Drawing.Point(8, 158);
            this.btCancelar.Size = new System.Drawing.Size(140, 24);
            this.btCancelar.Text = "btCancelar";
            this.Controls.Add(this.btCancelar);
            this.btNovoPedido.Name = "btNovoPedido";
            this.btNovoPedido.Location = new System.Drawing.Point(158, 158);
            this.btNovoPedido.Size = new System.Drawing.Size(140, 24);
            this.btNovoPedido.Text = "btNovoPedido";
            this.Controls.Add(this.btNovoPedido);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.Location = new System.Drawing.Point(308, 158);
            this.btImprimir.Size = new System.Drawing.Size(140, 24);
            this.btImprimir.Text = "btImprimir";
            this.Controls.Add(this.btImprimir);
            this.btConsultaPedido.Name = "btConsultaPedido";
            this.btConsultaPedido.Location = new System.Drawing.Point(458, 158);
            this.btConsultaPedido.Size = new System.Drawing.Size(140, 24);
            this.btConsultaPedido.Text = "btConsultaPedido";
            this.Controls.Add(this.btConsultaPedido);
            this.panel1.Name = "panel1";
            this.panel1.Location = new System.Drawing.Point(608, 158);
            this.panel1.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.panel1);
            this.pdPercDesconto.Name = "pdPercDesconto";
            this.pdPercDesconto.Location = new System.Drawing.Point(758, 158);
            this.pdPercDesconto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdPercDesconto);
            this.pdDesconto.Name = "pdDesconto";
            this.pdDesconto.Location = new System.Drawing.Point(908, 158);
            this.pdDesconto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdDesconto);
            this.CorrOBS.Name = "CorrOBS";
            this.CorrOBS.Location = new System.Drawing.Point(1058, 158);
            this.CorrOBS.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.CorrOBS);
            this.label9.Name = "label9";
            this.label9.Location = new System.Drawing.Point(8, 188);
            this.label9.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label9);
            this.pdDescontoItem.Name = "pdDescontoItem";
            this.pdDescontoItem.Location = new System.Drawing.Point(158, 188);
            this.pdDescontoItem.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdDescontoItem);
            this.pdEmissao.Name = "pdEmissao";
            this.pdEmissao.Location = new System.Drawing.Point(308, 188);
            this.pdEmissao.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdEmissao);
            this.gpFatura.Name = "gpFatura";
            this.gpFatura.Location = new System.Drawing.Point(458, 188);
            this.gpFatura.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.gpFatura);
            this.pdVencto.Name = "pdVencto";
            this.pdVencto.Location = new System.Drawing.Point(608, 188);
            this.pdVencto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdVencto);
            this.label12.Name = "label12";
            this.label12.Location = new System.Drawing.Point(758, 188);
            this.label12.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label12);
            this.label11.Name = "label11";
            this.label11.Location = new System.Drawing.Point(908, 188);
            this.label11.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label11);
            this.pdParcelas.Name = "pdParcelas";
            this.pdParcelas.Location = new System.Drawing.Point(1058, 188);
            this.pdParcelas.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdParcelas);
            this.label1.Name = "label1";
            this.label1.Location = new System.Drawing.Point(8, 218);
            this.label1.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label1);
            this.cbFormaPagto.Name = "cbFormaPagto";
            this.cbFormaPagto.Location = new System.Drawing.Point(158, 218);
            this.cbFormaPagto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.cbFormaPagto);
            this.LblRepresentante.Name = "LblRepresentante";
            this.LblRepresentante.Location = new System.Drawing.Point(308, 218);
            this.LblRepresentante.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblRepresentante);
            this.cbRepres.Name = "cbRepres";
            this.cbRepres.Location = new System.Drawing.Point(458, 218);
            this.cbRepres.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.cbRepres);
            this.cbFaturar.Name = "cbFaturar";
            this.cbFaturar.Location = new System.Drawing.Point(608, 218);
            this.cbFaturar.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.cbFaturar);
            this.LblFaturar.Name = "LblFaturar";
            this.LblFaturar.Location = new System.Drawing.Point(758, 218);
            this.LblFaturar.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblFaturar);
            this.pdDescSituacao.Name = "pdDescSituacao";
            this.pdDescSituacao.Location = new System.Drawing.Point(908, 218);
            this.pdDescSituacao.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdDescSituacao);
            this.pdUnidade.Name = "pdUnidade";
            this.pdUnidade.Location = new System.Drawing.Point(1058, 218);
            this.pdUnidade.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdUnidade);
            this.pdValorItem.Name = "pdValorItem";
            this.pdValorItem.Location = new System.Drawing.Point(8, 248);
            this.pdValorItem.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdValorItem);
            this.pdValorComDesconto.Name = "pdValorComDesconto";
            this.pdValorComDesconto.Location = new System.Drawing.Point(158, 248);
            this.pdValorComDesconto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdValorComDesconto);
            this.pdTotal.Name = "pdTotal";
            this.pdTotal.Location = new System.Drawing.Point(308, 248);
            this.pdTotal.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdTotal);
            this.pdNumero.Name = "pdNumero";
            this.pdNumero.Location = new System.Drawing.Point(458, 248);
            this.pdNumero.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdNumero);
            this.btConsultarCliente.Name = "btConsultarCliente";
            this.btConsultarCliente.Location = new System.Drawing.Point(608, 248);
            this.btConsultarCliente.Size = new System.Drawing.Size(140, 24);
            this.btConsultarCliente.Text = "btConsultarCliente";
            this.Controls.Add(this.btConsultarCliente);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Location = new System.Drawing.Point(758, 248);
            this.painelCabecalho.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.painelCabecalho);
            this.painelItens.Name = "painelItens";
            this.painelItens.Location = new System.Drawing.Point(908, 248);
            this.painelItens.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.painelItens);
            this.btConsultaProduto.Name = "btConsultaProduto";
            this.btConsultaProduto.Location = new System.Drawing.Point(1058, 248);
            this.btConsultaProduto.Size = new System.Drawing.Size(140, 24);
            this.btConsultaProduto.Text = "btConsultaProduto";
            this.Controls.Add(this.btConsultaProduto);
            this.pdDescProduto.Name = "pdDescProduto";
            this.pdDescProduto.Location = new System.Drawing.Point(8, 278);
            this.pdDescProduto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdDescProduto);
            this.btFinalizar.Name = "btFinalizar";
            this.btFinalizar.Location = new System.Drawing.Point(158, 278);
            this.btFinalizar.Size = new System.Drawing.Size(140, 24);
            this.btFinalizar.Text = "btFinalizar";
            this.Controls.Add(this.btFinalizar);
            this.TxtQtdeItens.Name = "TxtQtdeItens";
            this.TxtQtdeItens.Location = new System.Drawing.Point(308, 278);
            this.TxtQtdeItens.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.TxtQtdeItens);
            this.bt_reabrir.Name = "bt_reabrir";
            this.bt_reabrir.Location = new System.Drawing.Point(458, 278);
            this.bt_reabrir.Size = new System.Drawing.Size(140, 24);
            this.bt_reabrir.Text = "bt_reabrir";
            this.Controls.Add(this.bt_reabrir);
            this.cbTabelaPreco.Name = "cbTabelaPreco";
            this.cbTabelaPreco.Location = new System.Drawing.Point(608, 278);
            this.cbTabelaPreco.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.cbTabelaPreco);
            this.LblTabelaPreco.Name = "LblTabelaPreco";
            this.LblTabelaPreco.Location = new System.Drawing.Point(758, 278);
            this.LblTabelaPreco.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblTabelaPreco);
            this.RBFidelidade.Name = "RBFidelidade";
            this.RBFidelidade.Location = new System.Drawing.Point(908, 278);
            this.RBFidelidade.Size = new System.Drawing.Size(140, 24);
            this.RBFidelidade.Text = "RBFidelidade";
            this.Controls.Add(this.RBFidelidade);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Location = new System.Drawing.Point(1058, 278);
            this.LblEstoque.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblEstoque);
            this.pdEstoqueAtual.Name = "pdEstoqueAtual";
            this.pdEstoqueAtual.Location = new System.Drawing.Point(8, 308);
            this.pdEstoqueAtual.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdEstoqueAtual);
            this.btBoleto.Name = "btBoleto";
            this.btBoleto.Location = new System.Drawing.Point(158, 308);
            this.btBoleto.Size = new System.Drawing.Size(140, 24);
            this.btBoleto.Text = "btBoleto";
            this.Controls.Add(this.btBoleto);
            this.pdComplemento.Name = "pdComplemento";
            this.pdComplemento.Location = new System.Drawing.Point(308, 308);
            this.pdComplemento.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdComplemento);
            this.label13.Name = "label13";
            this.label13.Location = new System.Drawing.Point(458, 308);
            this.label13.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label13);
            this.button1.Name = "button1";
            this.button1.Location = new System.Drawing.Point(608, 308);
            this.button1.Size = new System.Drawing.Size(140, 24);
            this.button1.Text = "button1";
            this.Controls.Add(this.button1);
            this.label14.Name = "label14";
            this.label14.Location = new System.Drawing.Point(758, 308);
            this.label14.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label14);
            this.button2.Name = "button2";
            this.button2.Location = new System.Drawing.Point(908, 308);
            this.button2.Size = new System.Drawing.Size(140, 24);
            this.button2.Text = "button2";
            this.Controls.Add(this.button2);
            this.btnICli.Name = "btnICli";
            this.btnICli.Location = new System.Drawing.Point(1058, 308);
            this.btnICli.Size = new System.Drawing.Size(140, 24);
            this.btnICli.Text = "btnICli";
            this.Controls.Add(this.btnICli);
            this.btnLCli.Name = "btnLCli";
            this.btnLCli.Location = new System.Drawing.Point(8, 338);
            this.btnLCli.Size = new System.Drawing.Size(140, 24);
            this.btnLCli.Text = "btnLCli";
            this.Controls.Add(this.btnLCli);
            this.label15.Name = "label15";
            this.label15.Location = new System.Drawing.Point(158, 338);
            this.label15.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label15);
            this.pdPrazos.Name = "pdPrazos";
            this.pdPrazos.Location = new System.Drawing.Point(308, 338);
            this.pdPrazos.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdPrazos);
            this.btCupom.Name = "btCupom";
            this.btCupom.Location = new System.Drawing.Point(458, 338);
            this.btCupom.Size = new System.Drawing.Size(140, 24);
            this.btCupom.Text = "btCupom";
            this.Controls.Add(this.btCupom);
            this.pdCupom.Name = "pdCupom";
            this.pdCupom.Location = new System.Drawing.Point(608, 338);
            this.pdCupom.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdCupom);
            this.btRepres.Name = "btRepres";
            this.btRepres.Location = new System.Drawing.Point(758, 338);
            this.btRepres.Size = new System.Drawing.Size(140, 24);
            this.btRepres.Text = "btRepres";
            this.Controls.Add(this.btRepres);
            this.tbPontos.Name = "tbPontos";
            this.tbPontos.Location = new System.Drawing.Point(908, 338);
            this.tbPontos.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.tbPontos);
            this.painelOBS.Name = "painelOBS";
            this.painelOBS.Location = new System.Drawing.Point(1058, 338);
            this.painelOBS.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.painelOBS);
            this.pdOBS.Name = "pdOBS";
            this.pdOBS.Location = new System.Drawing.Point(8, 368);
            this.pdOBS.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdOBS);
            this.LblObs.Name = "LblObs";
            this.LblObs.Location = new System.Drawing.Point(158, 368);
            this.LblObs.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.LblObs);
            this.label4.Name = "label4";
            this.label4.Location = new System.Drawing.Point(308, 368);
            this.label4.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label4);
            this.TxtPedidoGravar.Name = "TxtPedidoGravar";
            this.TxtPedidoGravar.Location = new System.Drawing.Point(458, 368);
            this.TxtPedidoGravar.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.TxtPedidoGravar);
            this.label3.Name = "label3";
            this.label3.Location = new System.Drawing.Point(608, 368);
            this.label3.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label3);
            this.pdCodigoCliente.Name = "pdCodigoCliente";
            this.pdCodigoCliente.Location = new System.Drawing.Point(758, 368);
            this.pdCodigoCliente.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdCodigoCliente);
            this.FiguraProduto.Name = "FiguraProduto";
            this.FiguraProduto.Location = new System.Drawing.Point(908, 368);
            this.FiguraProduto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.FiguraProduto);
            this.btClientePadrao.Name = "btClientePadrao";
            this.btClientePadrao.Location = new System.Drawing.Point(1058, 368);
            this.btClientePadrao.Size = new System.Drawing.Size(140, 24);
            this.btClientePadrao.Text = "btClientePadrao";
            this.Controls.Add(this.btClientePadrao);
            this.RBOrcamento.Name = "RBOrcamento";
            this.RBOrcamento.Location = new System.Drawing.Point(8, 398);
            this.RBOrcamento.Size = new System.Drawing.Size(140, 24);
            this.RBOrcamento.Text = "RBOrcamento";
            this.Controls.Add(this.RBOrcamento);
            this.btImprAuxiliar.Name = "btImprAuxiliar";
            this.btImprAuxiliar.Location = new System.Drawing.Point(158, 398);
            this.btImprAuxiliar.Size = new System.Drawing.Size(140, 24);
            this.btImprAuxiliar.Text = "btImprAuxiliar";
            this.Controls.Add(this.btImprAuxiliar);
            this.label10.Name = "label10";
            this.label10.Location = new System.Drawing.Point(308, 398);
            this.label10.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label10);
            this.lbMesa.Name = "lbMesa";
            this.lbMesa.Location = new System.Drawing.Point(458, 398);
            this.lbMesa.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.lbMesa);
            this.btUltimasCompras.Name = "btUltimasCompras";
            this.btUltimasCompras.Location = new System.Drawing.Point(608, 398);
            this.btUltimasCompras.Size = new System.Drawing.Size(140, 24);
            this.btUltimasCompras.Text = "btUltimasCompras";
            this.Controls.Add(this.btUltimasCompras);
            this.label16.Name = "label16";
            this.label16.Location = new System.Drawing.Point(758, 398);
            this.label16.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label16);
            this.pdObsProduto.Name = "pdObsProduto";
            this.pdObsProduto.Location = new System.Drawing.Point(908, 398);
            this.pdObsProduto.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.pdObsProduto);
            this.btClearObs.Name = "btClearObs";
            this.btClearObs.Location = new System.Drawing.Point(1058, 398);
            this.btClearObs.Size = new System.Drawing.Size(140, 24);
            this.btClearObs.Text = "btClearObs";
            this.Controls.Add(this.btClearObs);
            this.btAddObs.Name = "btAddObs";
            this.btAddObs.Location = new System.Drawing.Point(8, 428);
            this.btAddObs.Size = new System.Drawing.Size(140, 24);
            this.btAddObs.Text = "btAddObs";
            this.Controls.Add(this.btAddObs);
            this.cbObs.Name = "cbObs";
            this.cbObs.Location = new System.Drawing.Point(158, 428);
            this.cbObs.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.cbObs);
            this.lblAdicionais.Name = "lblAdicionais";
            this.lblAdicionais.Location = new System.Drawing.Point(308, 428);
            this.lblAdicionais.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.lblAdicionais);
            this.label17.Name = "label17";
            this.label17.Location = new System.Drawing.Point(458, 428);
            this.label17.Size = new System.Drawing.Size(140, 24);
            this.Controls.Add(this.label17);
            this.btLimpaCod.Name = "btLimpaCod";
            this.btLimpaCod.Location = new System.Drawing.Point(608, 428);
            this.btLimpaCod.Size = new System.Drawing.Size(140, 24);
            this.btLimpaCod.Text = "btLimpaCod";
            this.Controls.Add(this.btLimpaCod);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Location = new System.Drawing.Point(8, 458);
            this.painelGrid.Size = new System.Drawing.Size(1190, 320);
            this.Controls.Add(this.painelGrid);
            this.RBVenda.Checked = true;
            this.pdProduto.Validating += new System.ComponentModel.CancelEventHandler(this.pdProduto_Validating);
            this.pdProduto.KeyDown += new KeyEventHandler(this.pdProduto_KeyDown);
            this.pdQtde.Validating += new System.ComponentModel.CancelEventHandler(this.pdQtde_Validating);
            this.pdPercDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdPercDesconto_Validating);
            this.pdDesconto.Validating += new System.ComponentModel.CancelEventHandler(this.pdDesconto_Validating);
            this.pdDescontoItem.Validating += new System.ComponentModel.CancelEventHandler(this.pdDescontoItem_Validating);
            this.pdPrecoUnitario.Validating += new System.ComponentModel.CancelEventHandler(this.pdPrecoUnitario_Validating);
            this.btGravar.Click += new System.EventHandler(this.btGravar_Click);
            this.btConsultarCliente.Click += new System.EventHandler(this.btConsultarCliente_Click);
            this.btConsultaProduto.Click += new System.EventHandler(this.btConsultaProduto_Click);
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            this.btFinalizar.Click += new System.EventHandler(this.btFinalizar_Click);
            this.btAddProduto.Click += new System.EventHandler(this.btAddProduto_Click);
            this.btCancelar.Click += new System.EventHandler(this.btCancelar_Click);
            this.bt_reabrir.Click += new System.EventHandler(this.bt_reabrir_Click);
            this.cbTabelaPreco.Validated += new System.EventHandler(this.cbTabelaPreco_Validated);
            this.pdCPFCNPJ.Validating += new System.ComponentModel.CancelEventHandler(this.pdCPFCNPJ_Validating);
            this.pdCPFCNPJ.KeyPress += new KeyPressEventHandler(this.pdCPFCNPJ_KeyPress);
            this.btBoleto.Click += new System.EventHandler(this.btBoleto_Click);
            this.button1.Click += new System.EventHandler(this.button1_Click);
            this.button2.Click += new System.EventHandler(this.button2_Click);
            this.btnLCli.Click += new System.EventHandler(this.btnLCli_Click);
            this.btnICli.Click += new System.EventHandler(this.btnICli_Click);
            this.pdPercDesconto.Leave += new System.EventHandler(this.pdPercDesconto_Leave);
            this.pdDesconto.Leave += new System.EventHandler(this.pdDesconto_Leave);
            this.btCupom.Click += new System.EventHandler(this.btCupom_Click);
            this.pdNumeroEndereco.KeyPress += new KeyPressEventHandler(this.pdNumeroEndereco_KeyPress);
            this.btClientePadrao.Click += new System.EventHandler(this.btClientePadrao_Click);
            this.btRepres.Click += new System.EventHandler(this.btRepres_Click);
            this.RBVenda.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            this.btNovoPedido.Click += new System.EventHandler(this.btNovoPedido_Click);
            this.btImprAuxiliar.Click += new System.EventHandler(this.btImprAuxiliar_Click);
            this.btUltimasCompras.Click += new System.EventHandler(this.btUltimasCompras_Click);
            this.btAddObs.Click += new System.EventHandler(this.btAddObs_Click);
            this.btClearObs.Click += new System.EventHandler(this.btClearObs_Click);
            this.btLimpaCod.Click += new System.EventHandler(this.btLimpaCod_Click);
            this.btConsultaPedido.Click += new System.EventHandler(this.button3_Click);
            this.RBOrcamento.CheckedChanged += new System.EventHandler(this.RBVenda_CheckedChanged);
            this.ClientSize = new System.Drawing.Size(1210, 788);
            this.KeyPreview = true;
            this.Name = "FormPedidoVarejo";
            this.Text = "Pedido de venda varejo";
            this.Load += new System.EventHandler(this.FormPedidoVarejo_Load);
            this.KeyDown += new KeyEventHandler(this.FormPedidoVarejo_KeyDown);
            this.Shown += new System.EventHandler(this.FormPedidoVarejo_Shown);
            this.SizeChanged += new System.EventHandler(this.FormPedidoVarejo_SizeChanged);
            this.MaximumSizeChanged += new System.EventHandler(this.FormPedidoVarejo_MaximumSizeChanged);
            this.ResumeLayout(false);
        }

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

            Belvebex.Default.PreencherCbo(cbObs, "codigo", "nome", _sql);
            cbObs.SelectedValue=-1;

            fg.Cols.Count = 27;
            fg.Rows.Count = 1;

            // VisualStyle
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            ProgramaExecutar = Belvebex.Default.PathPrograma;
 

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
                ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false);
            else
                ComboBelvebex.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbRepres, false);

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

            ComboBelvebex.ComboFaturar(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFaturar);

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

            ComboBelvebex.ComboCidade(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, CbCidade);

            _sql = "select to_char(cidade) from sist_empresa " +
                      " where empresa = " + _empresa + " and filial = " + _filial;
            cidadeEmpresa = Classe.DBRetornaValor(_sql);

            int cidade_padrao = CbCidade.FindString("(" + cidadeEmpresa + ")");
            CbCidade.SelectedIndex = cidade_padrao;
            CbCidade.SelectedValue = cidadeEmpresa;

            ComboBelvebex.ComboComlCondicoesPagto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbFormaPagto, false);

            try
            {
                cbFormaPagto.SelectedValue = 5;
            }
            catch
            {
                cbFormaPagto.SelectedValue = 1;
            }

            ComboBelvebex.ComboTabelaPreco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbTabelaPreco);

            cbTabelaPreco.SelectedValue = 0;

            fg.Click += new EventHandler(this.fg_Click);
            fg.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_AfterEdit);
            fg.BeforeEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.fg_BeforeEdit);


            // Carrega Combo do Pedido 

            AlimentaComboConsultaPedido();
            c1TDBGridConsultaPedido = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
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

            c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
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
