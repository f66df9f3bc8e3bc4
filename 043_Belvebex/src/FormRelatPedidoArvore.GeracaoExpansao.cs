/*
 * Handles two commands of a tabbed report form: building the sheet for the active tab, and
 * expanding that tab's tree grid by one outline level. The build handler tests tabs in a fixed
 * order and calls one builder per tab. The expand handler keeps a level counter per tab and raises
 * it by one, up to that tab's maximum plus one. It then asks the tab's FlexGrid to show the tree
 * down to that level. On most tabs it also hides columns from index 3 while the level is below 1
 * and shows them otherwise. The counters and maxima are fields on the form, so the current
 * expansion depth persists between clicks.
 */
#region Imports

using C1.Win.C1FlexGrid;
using System;
using System.Data.OracleClient;
using System.Windows.Forms;

#endregion

namespace Belvebex
{
  public partial class FormRelatPedidoArvore : Form
  {

    #region Metodos


    /// <summary>
    /// Runs exactly one builder per click. The nested else chain stops at the first selected tab,
    /// and the final else builds the product curve sheet whenever none of the tabs named in the
    /// chain is selected.
    /// </summary>
    private void BtGerarConsulta_1_Click(object sender, EventArgs e)
    {
      // The order of these tests only matters if more than one tab reports IsSelected; with a
      // single active tab, the position in the chain does not change which builder runs.
      if (this.GuiaPedidos.IsSelected)
      {
        this.MontaPlanilha();
      }
      else
      {
        if (this.GuiaProdutos.IsSelected)
        {
          this.MontaPlanilhaProdutos();
        }
        else
        {
          if (this.GuiaPedidosCP.IsSelected)
          {
            this.MontaPlanilhaCP();
          }
          else
          {
            if (this.GuiaLiberacoes.IsSelected)
            {
              this.MontaPlanilhaLiberacoes();
            }
            else
            {
              if (this.GuiaAnaliseVendas.IsSelected)
              {
                this.MontaPlanilhaAnaliseVendas();
              }
              else
              {
                if (this.GuiaMetaSegmento.IsSelected)
                {
                  this.MontaPlanilhaMetaSegmento();
                }
                else
                {
                  if (this.GuiaAnaliseFamilia.IsSelected)
                  {
                    this.MontaPlanilhaCurvaFamiliaProduto();
                  }
                  else
                  {
                    if (this.GuiaPedidosEmissao.IsSelected)
                    {
                      this.MontaPlanilhaEmissao();
                    }
                    else
                    {
                      if (this.GuiaPedidosCliente.IsSelected)
                      {
                        this.MontaPlanilhaCliente();
                      }
                      else
                      {
                        if (this.GuiaPedidosSituacao.IsSelected)
                        {
                          this.MontaPlanilhaSituacao();
                        }
                        else
                        {
                          if (this.GuiaPedidosMoeda.IsSelected)
                          {
                            this.MontaPlanilhaMoeda();
                          }
                          else
                          {
                            if (this.GuiaPedidosCidade.IsSelected)
                            {
                              this.MontaPlanilhaCidade();
                            }
                            else
                            {
                              if (this.GuiaPedidosEstado.IsSelected)
                              {
                                this.MontaPlanilhaEstado();
                              }
                              else
                              {
                                if (this.GuiaPedidosRepresentante.IsSelected)
                                {
                                  this.MontaPlanilhaRepresentante();
                                }
                                else
                                {
                                  if (this.GuiaCurvaABCCliente.IsSelected)
                                  {
                                    this.MontaPlanilhaCurvaClientes();
                                  }
                                  else
                                  {
                                    // Any tab not tested above, including one added to the form
                                    // later, lands here. A new tab therefore needs its own test
                                    // placed before this else.
                                    this.MontaPlanilhaCurvaProdutos();
                                  }
                                }
                              }
                            }
                          }
                        }
                      }
                    }
                  }
                }
              }
            }
          }
        }
      }
    }


    /// <summary>
    /// Uses separate ifs rather than an else chain, so every block whose tab reports IsSelected
    /// runs. With one active tab, only one grid is touched per click.
    /// </summary>
    private void bt_expandir_Click(object sender, EventArgs e)
    {
      if (this.GuiaPedidos.IsSelected)
      {
        // Caps the counter at maxNiveis + 1. For example, with maxNiveis = 2 the counter goes 0,
        // 1, 2, 3 and then stays at 3, so further clicks change nothing.
        if (this.nivelContraido < this.maxNiveis + 1)
        {
          this.nivelContraido = this.nivelContraido + 1;
        }
        // Tree.Show is called even when the counter is already at its cap. Each click therefore
        // re-applies the view, expanding nodes down to that level and collapsing deeper ones.
        this.fg.Tree.Show(this.nivelContraido);
      }
      if (this.GuiaAnaliseFamilia.IsSelected)
      {
        if (this.nivelContraidoFamilia < this.maxNiveisFamilia + 1)
        {
          this.nivelContraidoFamilia = this.nivelContraidoFamilia + 1;
        }
        this.fgCurvaFamiliaProduto.Tree.Show(this.nivelContraidoFamilia);
        // The columns stay hidden only while the counter is still below 1 after the step. This
        // happens if the counter started below 0, or if the cap stopped it below 1. Starting from
        // 0, the first click gives 1 and the columns appear.
        if (this.nivelContraidoFamilia < 1)
        {
          // These indices are fixed positions in the family grid. If its column layout is changed,
          // these numbers must be changed with it.
          this.fgCurvaFamiliaProduto.Cols[3].Visible = false;
          this.fgCurvaFamiliaProduto.Cols[4].Visible = false;
          this.fgCurvaFamiliaProduto.Cols[5].Visible = false;
        }
        else
        {
          this.fgCurvaFamiliaProduto.Cols[3].Visible = true;
          this.fgCurvaFamiliaProduto.Cols[4].Visible = true;
          this.fgCurvaFamiliaProduto.Cols[5].Visible = true;
        }
      }
      // Same pattern as the family tab, but this grid toggles five columns, indices 3 through 7,
      // instead of three.
      if (this.GuiaPedidosEmissao.IsSelected)
      {
        // Each tab has its own counter and maximum. Expanding one tab leaves the depth of the
        // other tabs unchanged.
        if (this.nivelContraidoEmissao < this.maxNiveisEmissao + 1)
        {
          this.nivelContraidoEmissao = this.nivelContraidoEmissao + 1;
        }
        this.fgEmissao.Tree.Show(this.nivelContraidoEmissao);
        if (this.nivelContraidoEmissao < 1)
        {
          this.fgEmissao.Cols[3].Visible = false;
          this.fgEmissao.Cols[4].Visible = false;
          this.fgEmissao.Cols[5].Visible = false;
          this.fgEmissao.Cols[6].Visible = false;
          this.fgEmissao.Cols[7].Visible = false;
        }
        else
        {
          this.fgEmissao.Cols[3].Visible = true;
          this.fgEmissao.Cols[4].Visible = true;
          this.fgEmissao.Cols[5].Visible = true;
          this.fgEmissao.Cols[6].Visible = true;
          this.fgEmissao.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle as the emission tab, applied to the client grid and
      // its own counter.
      if (this.GuiaPedidosCliente.IsSelected)
      {
        if (this.nivelContraidoCliente < this.maxNiveisCliente + 1)
        {
          this.nivelContraidoCliente = this.nivelContraidoCliente + 1;
        }
        this.fgCliente.Tree.Show(this.nivelContraidoCliente);
        if (this.nivelContraidoCliente < 1)
        {
          this.fgCliente.Cols[3].Visible = false;
          this.fgCliente.Cols[4].Visible = false;
          this.fgCliente.Cols[5].Visible = false;
          this.fgCliente.Cols[6].Visible = false;
          this.fgCliente.Cols[7].Visible = false;
        }
        else
        {
          this.fgCliente.Cols[3].Visible = true;
          this.fgCliente.Cols[4].Visible = true;
          this.fgCliente.Cols[5].Visible = true;
          this.fgCliente.Cols[6].Visible = true;
          this.fgCliente.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle, applied to the situation grid with its own counter
      // and maximum.
      if (this.GuiaPedidosSituacao.IsSelected)
      {
        if (this.nivelContraidoSituacao < this.maxNiveisSituacao + 1)
        {
          this.nivelContraidoSituacao = this.nivelContraidoSituacao + 1;
        }
        this.fgSituacao.Tree.Show(this.nivelContraidoSituacao);
        if (this.nivelContraidoSituacao < 1)
        {
          this.fgSituacao.Cols[3].Visible = false;
          this.fgSituacao.Cols[4].Visible = false;
          this.fgSituacao.Cols[5].Visible = false;
          this.fgSituacao.Cols[6].Visible = false;
          this.fgSituacao.Cols[7].Visible = false;
        }
        else
        {
          this.fgSituacao.Cols[3].Visible = true;
          this.fgSituacao.Cols[4].Visible = true;
          this.fgSituacao.Cols[5].Visible = true;
          this.fgSituacao.Cols[6].Visible = true;
          this.fgSituacao.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle, applied to the currency grid with its own counter
      // and maximum.
      if (this.GuiaPedidosMoeda.IsSelected)
      {
        if (this.nivelContraidoMoeda < this.maxNiveisMoeda + 1)
        {
          this.nivelContraidoMoeda = this.nivelContraidoMoeda + 1;
        }
        this.fgMoeda.Tree.Show(this.nivelContraidoMoeda);
        if (this.nivelContraidoMoeda < 1)
        {
          this.fgMoeda.Cols[3].Visible = false;
          this.fgMoeda.Cols[4].Visible = false;
          this.fgMoeda.Cols[5].Visible = false;
          this.fgMoeda.Cols[6].Visible = false;
          this.fgMoeda.Cols[7].Visible = false;
        }
        else
        {
          this.fgMoeda.Cols[3].Visible = true;
          this.fgMoeda.Cols[4].Visible = true;
          this.fgMoeda.Cols[5].Visible = true;
          this.fgMoeda.Cols[6].Visible = true;
          this.fgMoeda.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle, applied to the city grid with its own counter and
      // maximum.
      if (this.GuiaPedidosCidade.IsSelected)
      {
        if (this.nivelContraidoCidade < this.maxNiveisCidade + 1)
        {
          this.nivelContraidoCidade = this.nivelContraidoCidade + 1;
        }
        this.fgCidade.Tree.Show(this.nivelContraidoCidade);
        if (this.nivelContraidoCidade < 1)
        {
          this.fgCidade.Cols[3].Visible = false;
          this.fgCidade.Cols[4].Visible = false;
          this.fgCidade.Cols[5].Visible = false;
          this.fgCidade.Cols[6].Visible = false;
          this.fgCidade.Cols[7].Visible = false;
        }
        else
        {
          this.fgCidade.Cols[3].Visible = true;
          this.fgCidade.Cols[4].Visible = true;
          this.fgCidade.Cols[5].Visible = true;
          this.fgCidade.Cols[6].Visible = true;
          this.fgCidade.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle, applied to the state grid with its own counter and
      // maximum.
      if (this.GuiaPedidosEstado.IsSelected)
      {
        if (this.nivelContraidoEstado < this.maxNiveisEstado + 1)
        {
          this.nivelContraidoEstado = this.nivelContraidoEstado + 1;
        }
        this.fgEstado.Tree.Show(this.nivelContraidoEstado);
        if (this.nivelContraidoEstado < 1)
        {
          this.fgEstado.Cols[3].Visible = false;
          this.fgEstado.Cols[4].Visible = false;
          this.fgEstado.Cols[5].Visible = false;
          this.fgEstado.Cols[6].Visible = false;
          this.fgEstado.Cols[7].Visible = false;
        }
        else
        {
          this.fgEstado.Cols[3].Visible = true;
          this.fgEstado.Cols[4].Visible = true;
          this.fgEstado.Cols[5].Visible = true;
          this.fgEstado.Cols[6].Visible = true;
          this.fgEstado.Cols[7].Visible = true;
        }
      }
      // Same step, cap and column 3–7 toggle, applied to the representative grid with its own
      // counter and maximum.
      if (this.GuiaPedidosRepresentante.IsSelected)
      {
        if (this.nivelContraidoRepresentante < this.maxNiveisRepresentante + 1)
        {
          this.nivelContraidoRepresentante = this.nivelContraidoRepresentante + 1;
        }
        this.fgRepresentante.Tree.Show(this.nivelContraidoRepresentante);
        if (this.nivelContraidoRepresentante < 1)
        {
          this.fgRepresentante.Cols[3].Visible = false;
          this.fgRepresentante.Cols[4].Visible = false;
          this.fgRepresentante.Cols[5].Visible = false;
          this.fgRepresentante.Cols[6].Visible = false;
          this.fgRepresentante.Cols[7].Visible = false;
        }
        else
        {
          this.fgRepresentante.Cols[3].Visible = true;
          this.fgRepresentante.Cols[4].Visible = true;
          this.fgRepresentante.Cols[5].Visible = true;
          this.fgRepresentante.Cols[6].Visible = true;
          this.fgRepresentante.Cols[7].Visible = true;
        }
      }
      // The product grid has its own counter but is capped by maxNiveis, the same maximum the
      // orders tab uses. If the two trees have different depths, changing maxNiveis changes both
      // caps. This block leaves the column visibility as it is.
      if (this.GuiaProdutos.IsSelected)
      {
        if (this.nivelContraidoProduto < this.maxNiveis + 1)
        {
          this.nivelContraidoProduto = this.nivelContraidoProduto + 1;
        }
        this.fgProduto.Tree.Show(this.nivelContraidoProduto);
      }
    }
    #endregion

  }
}
