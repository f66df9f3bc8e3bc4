/*
 * Handles the collapse button of a form that shows report data as outline trees in several grids,
 * one grid per tab. For whichever tabs report themselves selected, the handler lowers that tab's
 * own level counter by one, never below zero, and redraws that grid's tree at the new level. Each
 * counter is a form field that keeps its value between clicks, so the displayed depth steps down
 * one level per click. For most grids, columns 3 onward are hidden at level 0 and shown again at
 * level 1 or deeper. A second handler delegates to MostrarCores.
 */
using System;
using C1.Win.C1Input;   // Para Calendário
using ClasseBelvebex;
using System.Data.OracleClient;
using System.Windows.Forms;
using System.Runtime.InteropServices; // DLLImport
using C1.Win.C1FlexGrid;   // para classe Grid
using C1.Win.C1TrueDBGrid; // para classe Grid
using C1.Win.C1List;
using ComboBelvebex;
using C1.Win.C1Command;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Each tab is tested with its own independent if rather than else-if, so any tab whose
        /// IsSelected is true gets its counter lowered and its grid redrawn. Tabs that are not
        /// selected keep their counters, and their levels are unchanged when the user returns to
        /// them.
        /// </summary>
        private void bt_contrair_Click(System.Object sender, System.EventArgs e)
        {
            if (this.GuiaNotas.IsSelected)
            {
                // The guard keeps the counter at zero or above. A click at level 0 leaves it at 0,
                // and the tree is still redrawn at that level.
                if (this.nivelContraido > 0)
                {
                    this.nivelContraido -= 1;
                }

                // Tree.Show(level) expands nodes down to the given outline level and collapses
                // deeper ones. Passing the updated counter makes the visible tree match the stored
                // value. For example, at level 2 a click gives 1, so only level 0 and level 1
                // nodes stay expanded.
                this.fg.Tree.Show(this.nivelContraido);
            }

            // Uses the same decrement-and-redraw pattern with a separate counter, so this grid's
            // depth is tracked apart from the other tabs.
            if (this.GuiaTipoInsc.IsSelected)
            {
                if (this.nivelContraidoTipoInsc > 0)
                {
                    this.nivelContraidoTipoInsc -= 1;
                }

                this.fgTipoInsc.Tree.Show(this.nivelContraidoTipoInsc);

            }

            // Follows the same pattern with its own counter. No columns are shown or hidden for
            // this grid.
            if (this.GuiaNFProdutosSTIPI.IsSelected)
            {
                if (this.nivelContraidoNFProdutosSTIPI > 0)
                {
                    this.nivelContraidoNFProdutosSTIPI -= 1;
                }

                this.fgProdutoNFSTIPI.Tree.Show(this.nivelContraidoNFProdutosSTIPI);
            }

            // Follows the same pattern with its own counter. This grid also keeps its column
            // visibility unchanged.
            if (this.GuiaCFOP.IsSelected)
            {
                if (this.nivelContraidoCFOP > 0)
                {
                    this.nivelContraidoCFOP -= 1;
                }

                this.fgCFOP.Tree.Show(this.nivelContraidoCFOP);
            }
            // Besides redrawing the tree, this branch ties the visibility of columns 3 to 5 to the
            // new level.
            if (this.GuiaAnaliseFamilia.IsSelected)
            {
                if (this.nivelContraidoFamilia > 0)
                {
                    this.nivelContraidoFamilia -= 1;
                }
                this.fgCurvaFamiliaProduto.Tree.Show(this.nivelContraidoFamilia);

                // The visibility check runs after the decrement, so it sees the new value. A click
                // that takes the level from 1 to 0 hides the three columns. Any level of 1 or more
                // shows them again, so the grid never keeps stale hidden columns after a deeper
                // view.
                if (this.nivelContraidoFamilia < 1)
                {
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

            // This branch toggles five columns, 3 through 7, instead of three. Those indexes must
            // exist in fgEmissao, or the Cols indexer will fail when they are accessed.
            if (this.GuiaPedidosEmissao.IsSelected)
            {
                if (this.nivelContraidoEmissao > 0)
                {
                    this.nivelContraidoEmissao -= 1;
                }
                this.fgEmissao.Tree.Show(this.nivelContraidoEmissao);

                // Level 0 shows only the top-level rows, and columns 3 to 7 are hidden there. At
                // level 1 or deeper they become visible again.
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

            // Applies the same rule as the emission tab, hiding or showing columns 3 to 7 of
            // fgCliente. It uses its own nivelContraidoCliente counter.
            if (this.GuiaPedidosCliente.IsSelected)
            {
                if (this.nivelContraidoCliente > 0)
                {
                    this.nivelContraidoCliente -= 1;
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

            // Uses its own counter and the same five-column rule for fgRepresentante. Columns 3 to
            // 7 are hidden only at level 0.
            if (this.GuiaRepresentante.IsSelected)
            {
                if (this.nivelContraidoRepres > 0)
                {
                    this.nivelContraidoRepres -= 1;
                }
                this.fgRepresentante.Tree.Show(this.nivelContraidoRepres);

                if (this.nivelContraidoRepres < 1)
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

            // Applies the same decrement, redraw and five-column toggle to fgSituacao. It is
            // driven by nivelContraidoSituacao.
            if (this.GuiaPedidosSituacao.IsSelected)
            {
                if (this.nivelContraidoSituacao > 0)
                {
                    this.nivelContraidoSituacao -= 1;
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
            // Applies the same rule for fgCidade, with columns 3 to 7 tied to whether
            // nivelContraidoCidade is below 1.
            if (this.GuiaPedidosCidade.IsSelected)
            {
                if (this.nivelContraidoCidade > 0)
                {
                    this.nivelContraidoCidade -= 1;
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
            // Like the family tab, this branch toggles only columns 3 to 5. They are hidden at
            // level 0 and shown at level 1 or deeper.
            if (this.GuiaCidadeProduto.IsSelected)
            {
                if (this.nivelContraidoCidadeProduto > 0)
                {
                    this.nivelContraidoCidadeProduto -= 1;
                }
                this.fgCidadeProduto.Tree.Show(this.nivelContraidoCidadeProduto);

                if (this.nivelContraidoCidadeProduto < 1)
                {
                    this.fgCidadeProduto.Cols[3].Visible = false;
                    this.fgCidadeProduto.Cols[4].Visible = false;
                    this.fgCidadeProduto.Cols[5].Visible = false;

                }
                else
                {
                    this.fgCidadeProduto.Cols[3].Visible = true;
                    this.fgCidadeProduto.Cols[4].Visible = true;
                    this.fgCidadeProduto.Cols[5].Visible = true;

                }

            }

            // Applies the five-column rule to fgEstado. Columns 3 to 7 are hidden at level 0 and
            // shown from level 1 up.
            if (this.GuiaPedidosEstado.IsSelected)
            {
                if (this.nivelContraidoEstado > 0)
                {
                    this.nivelContraidoEstado -= 1;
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
            // This branch only decrements and redraws the tree. No columns of fgProduto are shown
            // or hidden here.
            if (this.GuiaProdutos.IsSelected)
            {
                if (this.nivelContraidoProduto > 0)
                {
                    this.nivelContraidoProduto -= 1;
                }
                this.fgProduto.Tree.Show(this.nivelContraidoProduto);
            }
        }
        /// <summary>
        /// Does no work of its own. The click is handled entirely by MostrarCores.
        /// </summary>
        private void bt_retirarCores_Click(System.Object sender, System.EventArgs e)
        {
            this.MostrarCores();
        }
    }
}
