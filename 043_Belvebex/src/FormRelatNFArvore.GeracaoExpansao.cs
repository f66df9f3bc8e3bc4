/*
 * Turns two toolbar clicks into work on whichever report tab is selected. One click builds that
 * tab's sheet, and the other opens the tab's grouping tree one level deeper. Both handlers read
 * the IsSelected flags of the same tab pages, but they branch differently. The build handler stops
 * at the first match and has a catch-all builder, while the expand handler tests every listed tab
 * and does nothing for a tab it does not list. The expand handler reads and writes per-tab level
 * counters and caps that are fields of the form, so their values carry over from one click to the
 * next.
 */
using System;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using ClasseBelvebex;

namespace Belvebex
{
    public partial class FormRelatNFArvore : System.Windows.Forms.Form
    {
        /// <summary>
        /// Builds the sheet for the selected tab only. The checks run in this order and stop at the
        /// first tab that is selected. Any tab not listed below, including the products ABC curve,
        /// falls through to MontaPlanilhaCurvaProdutos.
        /// </summary>
        private void BtGerarConsulta_1_Click(object sender, System.EventArgs e)
        {
            // Each branch returns as soon as its builder finishes, so a click builds one sheet.
            // The returns also stop MontaPlanilhaCurvaProdutos at the end from running after a
            // matched tab. Without one of them, that tab's sheet would be built and the products
            // curve would then be built as well.
            if (GuiaNotas.IsSelected)
            {
                MontaPlanilha();
                return;
            }

            // The order of these checks only matters if more than one tab reports itself selected.
            // In that case the earliest tab in this list wins.
            if (GuiaTipoInsc.IsSelected)
            {
                MontaPlanilhaTipoInsc();
                return;
            }

            if (GuiaPersonalizada.IsSelected)
            {
                MontaPlanilhaPersonalizada();
                return;
            }

            if (GuiaMetaSegmento.IsSelected)
            {
                MontaPlanilhaMetaSegmento();
                return;
            }

            if (GuiaProdutos.IsSelected)
            {
                MontaPlanilhaProdutos();
                return;
            }

            if (GuiaAnaliseFamilia.IsSelected)
            {
                MontaPlanilhaCurvaFamiliaProduto();
                return;
            }

            if (GuiaPedidosEmissao.IsSelected)
            {
                MontaPlanilhaEmissao();
                return;
            }

            if (GuiaPedidosCliente.IsSelected)
            {
                MontaPlanilhaCliente();
                return;
            }

            if (GuiaRepresentante.IsSelected)
            {
                MontaPlanilhaRepresentante();
                return;
            }
            if (GuiaPedidosSituacao.IsSelected)
            {
                MontaPlanilhaSituacao();
                return;
            }

            if (GuiaPedidosCidade.IsSelected)
            {
                MontaPlanilhaCidade();
                return;
            }

            if (GuiaPedidosEstado.IsSelected)
            {
                MontaPlanilhaEstado();
                return;
            }

            if (GuiaNFProdutosSTIPI.IsSelected)
            {
                MontaPlanilhaNFProdutosSTIPI();
                return;
            }

            if (GuiaCurvaABCClientes.IsSelected)
            {
                MontaPlanilhaCurvaClientes();
                return;
            }

            if (GuiaCurvaABCSegmento.IsSelected)
            {
                MontaPlanilhaCurvaSegmento();
                return;
            }

            if (GuiaCurvaGrupoEconomico.IsSelected)
            {
                MontaPlanilhaCurvaGrupoEconomico();
                return;
            }

            if (GuiaCurvaABCRepresentante.IsSelected)
            {
                MontaPlanilhaCurvaRepres();
                return;
            }

            if (GuiaCFOP.IsSelected)
            {
                MontaPlanilhaCFOP();
                return;
            }

            if (GuiaCidadeProduto.IsSelected)
            {
                MontaPlanilhaCidadeProduto();
                return;
            }

            // This runs when none of the tabs above is selected.
            MontaPlanilhaCurvaProdutos();

        }

        /// <summary>
        /// Advances the tree of the selected tab by one level and shows it. Each tab keeps its own
        /// level counter, and a counter only rises while it is at most its maximum, so it stops at
        /// maximum plus one. For example, with a maximum of 2, clicks give levels 1, 2, 3, 3, 3. A
        /// counter is never lowered here, so later clicks just show the same level again.
        /// </summary>
        private void bt_expandir_Click(object sender, System.EventArgs e)
        {
            // These are separate if statements, not an else chain, and none of them returns, so
            // every listed tab that reports itself selected is advanced on the same click. On a
            // tab with no branch below, such as GuiaPersonalizada, GuiaMetaSegmento,
            // GuiaCurvaProdutos or the ABC curve tabs, this click changes nothing.
            if (GuiaNotas.IsSelected)
            {
                // The Notas tab only changes the tree level and never touches column visibility.
                if (nivelContraido < (maxNiveis + 1))
                {
                    nivelContraido++;
                }
                this.fg.Tree.Show(nivelContraido);
            }
            // The TipoInsc, NFProdutosSTIPI and CFOP branches follow the Notas pattern. Each has
            // its own counter, cap and grid, and none changes column visibility.
            if (GuiaTipoInsc.IsSelected)
            {
                if (nivelContraidoTipoInsc < (maxNiveisTipoInsc + 1))
                {
                    nivelContraidoTipoInsc++;
                }
                // Worked example: with maxNiveisTipoInsc at 0 and the counter at 0, the first
                // click raises it to 1 and shows level 1. After that, 1 < 0 + 1 fails, so later
                // clicks stay at 1.
                this.fgTipoInsc.Tree.Show(nivelContraidoTipoInsc);
            }
            if (GuiaNFProdutosSTIPI.IsSelected)
            {
                if (nivelContraidoNFProdutosSTIPI < (maxNiveisNFProdutosSTIPI + 1))
                {
                    nivelContraidoNFProdutosSTIPI++;
                }
                this.fgProdutoNFSTIPI.Tree.Show(nivelContraidoNFProdutosSTIPI);
            }
            // Branch order has no effect on the result, since each branch reads and writes only
            // its own counter, grid and columns.
            if (GuiaCFOP.IsSelected)
            {
                if (nivelContraidoCFOP < (maxNiveisCFOP + 1))
                {
                    nivelContraidoCFOP++;
                }
                this.fgCFOP.Tree.Show(nivelContraidoCFOP);
            }
            if (GuiaAnaliseFamilia.IsSelected)
            {
                if (nivelContraidoFamilia < (maxNiveisFamilia + 1))
                {
                    nivelContraidoFamilia++;
                }
                this.fgCurvaFamiliaProduto.Tree.Show(nivelContraidoFamilia);
                // The counter stays at 0 only when maxNiveisFamilia is below 0, because then 0 <
                // max + 1 fails. In that case columns 3 to 5 stay hidden. After any advance the
                // counter is at least 1, and the columns are shown.
                if (nivelContraidoFamilia < 1)
                {
                    // The family curve grid toggles only columns 3 to 5. Its columns from 6 on are
                    // left as they were.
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
            // Worked example: starting from a counter of 0 with maxNiveisEmissao at 3, the clicks
            // give levels 1, 2, 3, 4, 4. Columns 3 to 7 become visible on the first click and stay
            // visible.
            if (GuiaPedidosEmissao.IsSelected)
            {
                if (nivelContraidoEmissao < (maxNiveisEmissao + 1))
                {
                    nivelContraidoEmissao++;
                }
                this.fgEmissao.Tree.Show(nivelContraidoEmissao);
                // Columns 3 to 7 hold the detail data. They stay hidden while the tree is at level
                // 0, and the level is still 0 only if maxNiveisEmissao is negative. The Cliente,
                // Representante, Situacao, Cidade and Estado tabs below use the same rule on the
                // same column range.
                if (nivelContraidoEmissao < 1)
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
            if (GuiaPedidosCliente.IsSelected)
            {
                if (nivelContraidoCliente < (maxNiveisCliente + 1))
                {
                    nivelContraidoCliente++;
                }
                this.fgCliente.Tree.Show(nivelContraidoCliente);
                // The test reads the counter after the increment above, so the columns follow the
                // level just shown, not the level before the click.
                if (nivelContraidoCliente < 1)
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
            if (GuiaRepresentante.IsSelected)
            {
                if (nivelContraidoRepres < (maxNiveisRepres + 1))
                {
                    nivelContraidoRepres++;
                }
                this.fgRepresentante.Tree.Show(nivelContraidoRepres);
                if (nivelContraidoRepres < 1)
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
            if (GuiaPedidosSituacao.IsSelected)
            {
                if (nivelContraidoSituacao < (maxNiveisSituacao + 1))
                {
                    nivelContraidoSituacao++;
                }
                this.fgSituacao.Tree.Show(nivelContraidoSituacao);
                if (nivelContraidoSituacao < 1)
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
            if (GuiaPedidosCidade.IsSelected)
            {
                if (nivelContraidoCidade < (maxNiveisCidade + 1))
                {
                    nivelContraidoCidade++;
                }
                this.fgCidade.Tree.Show(nivelContraidoCidade);
                if (nivelContraidoCidade < 1)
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

            if (GuiaCidadeProduto.IsSelected)
            {
                // The cap works as on the other tabs, but the columns are shown whatever the
                // level. So even with a negative maxNiveisCidadeProduto, which keeps the counter
                // at 0, columns 3 to 5 become visible.
                if (nivelContraidoCidadeProduto < (maxNiveisCidadeProduto + 1))
                {
                    nivelContraidoCidadeProduto++;
                }
                // Unlike the other tabs, this one shows the detail columns on every click,
                // whatever the level. They are made visible before the tree is shown.
                this.fgCidadeProduto.Cols[3].Visible = true;
                this.fgCidadeProduto.Cols[4].Visible = true;
                this.fgCidadeProduto.Cols[5].Visible = true;
                this.fgCidadeProduto.Tree.Show(nivelContraidoCidadeProduto);
            }

            if (GuiaPedidosEstado.IsSelected)
            {
                if (nivelContraidoEstado < (maxNiveisEstado + 1))
                {
                    nivelContraidoEstado++;
                }
                this.fgEstado.Tree.Show(nivelContraidoEstado);
                if (nivelContraidoEstado < 1)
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
            if (GuiaProdutos.IsSelected)
            {
                // The products grid is bounded by maxNiveis, which the Notas tab also uses, rather
                // than by a maximum of its own.
                if (nivelContraidoProduto < (maxNiveis + 1))
                {
                    // The counter is separate but the cap is shared, so a change to maxNiveis
                    // moves both the Notas tree and this tree. For example, maxNiveis 2 stops both
                    // counters at 3.
                    nivelContraidoProduto++;
                }
                this.fgProduto.Tree.Show(nivelContraidoProduto);
            }
        }
    }
}
