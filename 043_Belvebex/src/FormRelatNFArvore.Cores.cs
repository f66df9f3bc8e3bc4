/*
 * Recolours the subtotal and grand-total row styles of one report grid per call, switching between
 * a six-colour palette and plain white. MostrarCores is reached from bt_retirarCores_Click and
 * walks an else-if chain over the tab controls, so only the first selected tab in that chain is
 * handled, unlike bt_contrair_Click, whose separate ifs act on every selected tab. Each grid is
 * paired with its own bool field, which the form keeps between calls; the method reads it to pick
 * the direction and flips it after the last style of that branch is written. The first five grids
 * in the chain restyle Subtotal0 to Subtotal5, and the rest restyle GrandTotal plus Subtotal0 to
 * Subtotal4, which shifts the palette by one place.
 */
using System.Drawing;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1Command;
using C1.Win.C1List;
using ComboBelvebex;
using Telerik.WinControls.UI;
using System.Windows.Forms.DataVisualization.Charting;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Toggles the subtotal colouring of the grid whose tab is open, and leaves every other
        /// grid as it is. Each grid has a bool that is true while its coloured palette is shown:
        /// when it is true the styles go back to white, and when it is false they get the palette.
        /// Both states set bold black text on the same styles, so only the background colour tells
        /// them apart. If none of the listed tabs is selected, no style and no flag changes.
        /// </summary>
        private void MostrarCores()
        {
            // One variable is reused for every style in turn, so each block must assign it before
            // setting colours; a block that skips that step would restyle the previous level
            // instead.
            C1.Win.C1FlexGrid.CellStyle oCell;

            // The tabs are tested in this order and only the first selected one is handled, so one
            // call never restyles more than one grid.
            if (GuiaNotas.IsSelected)
            {
                // True means this grid currently shows the coloured palette, so this branch
                // switches it back to white.
                if (mostraCores)
                {
                    // Styles fetched from the grid's Styles collection are the ones the grid uses
                    // to draw its subtotal rows, so changing them recolours rows that already
                    // exist without rebuilding the subtotals.
                    oCell = fg.Styles[CellStyleEnum.Subtotal0];

                    // The off state sets an explicit white background rather than restoring an
                    // earlier value, so any colour these styles had before the first toggle is not
                    // brought back.
                    oCell.BackColor = Color.White;
                    // Black text is set in both states, so switching the palette never changes the
                    // text colour.
                    oCell.ForeColor = Color.Black;
                    // Font(prototype, style) keeps the grid's current family and size and sets
                    // only Bold, so italic or underline on the grid font is not carried over. The
                    // font is read from the grid at each toggle, so a later change to the grid
                    // font reaches these rows only on the next toggle.
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Subtotal1 is the style used by subtotal rows at level 1, one step inside
                    // Subtotal0. oCell now points at it, so the three setters below no longer
                    // touch Subtotal0.
                    oCell = fg.Styles[CellStyleEnum.Subtotal1];

                    // Level 1 also goes to white here. After this branch every level from 0 to 5
                    // shares one background, and only the tree structure tells the levels apart.
                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    // Each assignment builds a fresh Font from fg.Font, so the six styles end up
                    // with separate Font objects of the same family and size, not one shared
                    // instance.
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // All six levels get identical values in this branch, so reordering these
                    // blocks would not change the result of the white state.
                    oCell = fg.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Subtotal3 follows the same three setters. A grid whose subtotals use fewer
                    // levels has no rows drawn with the deeper styles, so writing them has no
                    // visible effect there.
                    oCell = fg.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Subtotal4 and then Subtotal5 complete the range 0 to 5. That is the same
                    // range the coloured branch paints, so both states of this grid touch the same
                    // six styles.
                    oCell = fg.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Subtotal5 closes the white branch. Trace: with mostraCores true, one call
                    // whitens Subtotal0 to Subtotal5 and leaves mostraCores false. The next call
                    // on this tab paints them DarkSeaGreen through LemonChiffon and sets it true
                    // again.
                    oCell = fg.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // The flag flips only after all six styles are set; if a setter throws first,
                    // the flag keeps its value and the next call tries the same direction again.
                    mostraCores = false;
                }
                else
                {
                    // Coloured palette for grids styled from Subtotal0 to Subtotal5: levels 0 to 5
                    // get DarkSeaGreen, Tan, Wheat, AntiqueWhite, Khaki and LemonChiffon. The
                    // GrandTotal style is not touched in this branch.
                    oCell = fg.Styles[CellStyleEnum.Subtotal0];

                    // Level 0, the outermost subtotal groups, takes DarkSeaGreen, the first colour
                    // of the sequence.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // oCell moves on to Subtotal1 before any colour is set, so Tan lands on level
                    // 1 and DarkSeaGreen stays on level 0.
                    oCell = fg.Styles[CellStyleEnum.Subtotal1];

                    // Tan for level 1. Example: a row subtotalled at level 1 in fg now draws with
                    // a Tan background and bold black text.
                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Level 2 takes Wheat. Each colour is tied to a level only by its position in
                    // this sequence, so inserting a colour earlier would shift every deeper level
                    // by one.
                    oCell = fg.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // AntiqueWhite is a very pale named colour, so at level 3 the two toggle
                    // states look much alike. The difference shows most on levels 0 to 2.
                    oCell = fg.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Level 4 takes Khaki, between the pale AntiqueWhite above it and LemonChiffon
                    // below it.
                    oCell = fg.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // Subtotal5, the deepest level styled for this grid, takes LemonChiffon, the
                    // last colour. The whole palette is written again on every coloured toggle and
                    // is not cached between calls.
                    oCell = fg.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fg.Font, FontStyle.Bold);

                    // From here on, the next call on this tab takes the white branch.
                    mostraCores = true;
                }
            }
            else if (GuiaTipoInsc.IsSelected)
            {
                // This tab has its own flag, so toggling it does not change the next action on any
                // other tab.
                if (mostraCoresTipoInsc)
                {
                    // Same six levels, Subtotal0 to Subtotal5, as the first tab. Any subtotal
                    // level beyond these keeps whatever style it already had.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal0];

                    // As on the first tab, the white branch writes all three properties, so
                    // whatever was set on these styles before is overwritten, font included.
                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // Subtotal1 of fgTipoInsc. These styles belong to this grid alone, so the
                    // first tab's grid keeps its own colours.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // Subtotal5 of fgTipoInsc is reset last. The font prototype in this whole
                    // block is fgTipoInsc.Font, the same grid whose styles are written, so each
                    // grid's bold text follows its own font size.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // Cleared only for this grid. The next call from this tab paints the palette,
                    // and the flag of the first tab is left unchanged.
                    mostraCoresTipoInsc = false;
                }
                else
                {
                    // Same palette as the first tab, applied level by level, so both grids show
                    // the same colour at a given subtotal level.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal0];

                    // From here the three setters repeat for each level, with only the target
                    // style and the colour changing. A copy of this block for another grid needs
                    // both the Styles source and the Font prototype switched to that grid.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // Level 1 gets Tan, matching level 1 of the first tab.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // LemonChiffon closes the palette on level 5 for this grid.
                    oCell = fgTipoInsc.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgTipoInsc.Font, FontStyle.Bold);

                    // Set only after all six levels are coloured, as in the other branches.
                    mostraCoresTipoInsc = true;
                }
            }
            else if (GuiaNFProdutosSTIPI.IsSelected)
            {
                // Own flag, and the same six levels, Subtotal0 to Subtotal5, with no GrandTotal.
                if (mostraCoresNFProdutosSTIPI)
                {
                    // The white branch for fgProdutoNFSTIPI starts at level 0. If the grid has no
                    // subtotal rows yet, these writes still change the styles, and rows created
                    // afterwards draw with whatever the styles hold at that time.
                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    // Only mostraCoresNFProdutosSTIPI flips, because no two grids share a flag.
                    // Example: if both flags start false, two clicks here and one on the first tab
                    // leave this grid white and the first grid coloured.
                    mostraCoresNFProdutosSTIPI = false;
                }
                else
                {
                    // Subtotal0 to Subtotal5 take the six colours in order, starting with
                    // DarkSeaGreen at level 0.
                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal0];

                    // Level 0 of the STIPI grid takes DarkSeaGreen, the same colour it gets on the
                    // first two grids.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    // Level 5, LemonChiffon, is the last style painted before this grid's flag is
                    // set.
                    oCell = fgProdutoNFSTIPI.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProdutoNFSTIPI.Font, FontStyle.Bold);

                    mostraCoresNFProdutosSTIPI = true;
                }
            }
            else if (GuiaCFOP.IsSelected)
            {
                // Own flag, and the same Subtotal0 to Subtotal5 set as the tabs above.
                if (mostraCoresCFOP)
                {
                    // White branch of the CFOP grid. Like the tabs above it, it resets six
                    // subtotal levels and leaves GrandTotal alone, so a grand-total row on this
                    // grid keeps the look it had before the toggle.
                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    // bt_contrair_Click also has a block for GuiaCFOP, but that block changes only
                    // the tree depth. Collapsing and recolouring can therefore be used in any
                    // order on this grid.
                    mostraCoresCFOP = false;
                }
                else
                {
                    // Same level-to-colour mapping as the first tab, DarkSeaGreen at Subtotal0
                    // through LemonChiffon at Subtotal5.
                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal0];

                    // Level 0 of fgCFOP gets DarkSeaGreen.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    oCell = fgCFOP.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCFOP.Font, FontStyle.Bold);

                    mostraCoresCFOP = true;
                }
            }
            else if (GuiaProdutos.IsSelected)
            {
                // Last grid that uses the Subtotal0 to Subtotal5 layout. The branches after this
                // one style GrandTotal instead of Subtotal5.
                if (mostraCoresProdutos)
                {
                    // White branch of fgProduto, same six-level pattern. GuiaProdutos is tested
                    // fifth here but last in bt_contrair_Click, which matters only if more than
                    // one tab reports IsSelected.
                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    // Cleared after Subtotal5. Neither this method nor bt_contrair_Click changes
                    // fgProduto's column visibility, so only colour and depth vary on this grid.
                    mostraCoresProdutos = false;
                }
                else
                {
                    // DarkSeaGreen starts at Subtotal0 here, as in the four branches above.
                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal0];

                    // DarkSeaGreen on level 0 of fgProduto, the last grid that uses this unshifted
                    // mapping.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    oCell = fgProduto.Styles[CellStyleEnum.Subtotal5];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgProduto.Font, FontStyle.Bold);

                    mostraCoresProdutos = true;
                }
            }
            else if (GuiaAnaliseFamilia.IsSelected)
            {
                // From this tab on, the six styles changed are GrandTotal plus Subtotal0 to
                // Subtotal4. Subtotal5 is never touched for these grids, so rows at that level
                // keep their previous look in both states.
                if (mostraCoresFamilia)
                {
                    // GrandTotal is reset with the subtotal levels, so the grand-total row turns
                    // white together with them.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.GrandTotal];

                    // White on GrandTotal. The grand-total row of fgCurvaFamiliaProduto goes back
                    // to plain white with bold black text, together with the subtotal rows below.
                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // In this layout Subtotal0 is the second of the six styles written, not the
                    // first.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // Subtotal4 is the last style reset here. The six writes run GrandTotal first,
                    // then levels 0 to 4.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // Cleared after the five subtotal levels. Hiding columns 3 to 5 in
                    // bt_contrair_Click does not depend on this flag, so a grid collapsed to level
                    // 0 keeps those columns hidden in either colour state.
                    mostraCoresFamilia = false;
                }
                else
                {
                    // The same six colours are applied in the same order, but the first goes to
                    // GrandTotal, so each subtotal level is one colour later than on the first
                    // five grids. For example, Subtotal0 is Tan here but DarkSeaGreen there, and
                    // Subtotal4 is LemonChiffon here but Khaki there.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.GrandTotal];

                    // Trace with mostraCoresFamilia false: this call paints GrandTotal
                    // DarkSeaGreen, Subtotal0 Tan, Subtotal1 Wheat, Subtotal2 AntiqueWhite,
                    // Subtotal3 Khaki and Subtotal4 LemonChiffon, then sets the flag true.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // Tan on Subtotal0, so a level-0 row here has the colour of a level-1 row on
                    // the first five grids.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // Subtotal4 takes LemonChiffon, which the first five grids give to Subtotal5.
                    oCell = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);

                    // Flipped only after GrandTotal and all five subtotal levels are set.
                    mostraCoresFamilia = true;
                }
            }
            else if (GuiaPedidosEmissao.IsSelected)
            {
                // Own flag, and the GrandTotal plus Subtotal0 to Subtotal4 layout, so Subtotal5 is
                // left alone.
                if (mostraCoresEmissao)
                {
                    // White branch of fgEmissao, starting with GrandTotal as on the family grid.
                    oCell = fgEmissao.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    // Subtotal0 of fgEmissao is whitened next. It is the first of the five
                    // subtotal levels this grid's set covers.
                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    // Cleared after Subtotal4. The column rule for this grid in bt_contrair_Click,
                    // which shows or hides columns 3 to 7, is not tied to this flag.
                    mostraCoresEmissao = false;
                }
                else
                {
                    // Shifted palette: GrandTotal is DarkSeaGreen, and Subtotal0 to Subtotal4 run
                    // from Tan to LemonChiffon.
                    oCell = fgEmissao.Styles[CellStyleEnum.GrandTotal];

                    // GrandTotal of fgEmissao gets DarkSeaGreen, so its grand-total row carries
                    // the first colour.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    oCell = fgEmissao.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEmissao.Font, FontStyle.Bold);

                    mostraCoresEmissao = true;
                }
            }
            else if (GuiaPedidosCliente.IsSelected)
            {
                // Own flag, and the same GrandTotal plus Subtotal0 to Subtotal4 layout as the tabs
                // above.
                if (mostraCoresCliente)
                {
                    // White branch of fgCliente: GrandTotal is reset first, then levels 0 to 4.
                    oCell = fgCliente.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    // Cleared, so the next call from GuiaPedidosCliente paints the shifted
                    // palette. The flag is read again at the start of every call.
                    mostraCoresCliente = false;
                }
                else
                {
                    // GrandTotal takes the first colour, so Subtotal0 starts at Tan.
                    oCell = fgCliente.Styles[CellStyleEnum.GrandTotal];

                    // The grand-total row of fgCliente takes DarkSeaGreen.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    oCell = fgCliente.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCliente.Font, FontStyle.Bold);

                    mostraCoresCliente = true;
                }
            }
            else if (GuiaRepresentante.IsSelected)
            {
                // Own flag, and GrandTotal with Subtotal0 to Subtotal4. Subtotal5 is not restyled.
                if (mostraCoresRepres)
                {
                    // White branch of fgRepresentante, beginning with its GrandTotal style.
                    oCell = fgRepresentante.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    // Cleared after Subtotal4. The depth for this grid lives in
                    // nivelContraidoRepres, a separate field, so the colour state and the collapse
                    // state of this grid never affect each other.
                    mostraCoresRepres = false;
                }
                else
                {
                    // Shifted palette, the same as the other GrandTotal-based grids, so matching
                    // levels look alike across these tabs.
                    oCell = fgRepresentante.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on fgRepresentante's GrandTotal, then the other five colours on
                    // levels 0 to 4.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    oCell = fgRepresentante.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgRepresentante.Font, FontStyle.Bold);

                    mostraCoresRepres = true;
                }
            }
            else if (GuiaPedidosSituacao.IsSelected)
            {
                // Own flag, and the same six styles, GrandTotal plus Subtotal0 to Subtotal4.
                if (mostraCoresSituacao)
                {
                    // White branch of fgSituacao, GrandTotal first.
                    oCell = fgSituacao.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    // Cleared right after Subtotal4. Subtotal5 is not part of this grid's set, so
                    // no write follows it.
                    mostraCoresSituacao = false;
                }
                else
                {
                    // GrandTotal is DarkSeaGreen, and Subtotal0 to Subtotal4 are Tan, Wheat,
                    // AntiqueWhite, Khaki and LemonChiffon.
                    oCell = fgSituacao.Styles[CellStyleEnum.GrandTotal];

                    // The grand total of fgSituacao takes DarkSeaGreen.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    oCell = fgSituacao.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgSituacao.Font, FontStyle.Bold);

                    mostraCoresSituacao = true;
                }
            }
            else if (GuiaPedidosCidade.IsSelected)
            {
                // Own flag, and GrandTotal with Subtotal0 to Subtotal4.
                if (mostraCoresCidade)
                {
                    // White branch of fgCidade. GuiaPedidosCidade comes after GuiaPedidosSituacao
                    // in the chain, so this branch runs only when none of the earlier tabs reports
                    // IsSelected.
                    oCell = fgCidade.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    // Cleared. The next click on this tab recolours the grid, because the flag is
                    // checked fresh on each call.
                    mostraCoresCidade = false;
                }
                else
                {
                    // Shifted palette, with DarkSeaGreen on the grand-total row rather than on the
                    // first subtotal level.
                    oCell = fgCidade.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen for fgCidade's grand-total row.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    oCell = fgCidade.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidade.Font, FontStyle.Bold);

                    mostraCoresCidade = true;
                }
            }
            else if (GuiaCidadeProduto.IsSelected)
            {
                // Own flag, and the same GrandTotal plus Subtotal0 to Subtotal4 layout.
                if (mostraCoresCidadeProduto)
                {
                    // White branch of fgCidadeProduto, GrandTotal first. Its collapse rule in
                    // bt_contrair_Click covers only columns 3 to 5, but its colour set is the same
                    // six styles used by the grids with five toggled columns.
                    oCell = fgCidadeProduto.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    // Cleared after Subtotal4. A level-5 subtotal row on this grid would keep its
                    // look through both states.
                    mostraCoresCidadeProduto = false;
                }
                else
                {
                    // Subtotal0 starts at Tan here because GrandTotal takes DarkSeaGreen.
                    oCell = fgCidadeProduto.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on fgCidadeProduto's GrandTotal.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    oCell = fgCidadeProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCidadeProduto.Font, FontStyle.Bold);

                    mostraCoresCidadeProduto = true;
                }
            }
            else if (GuiaPedidosEstado.IsSelected)
            {
                // Own flag, and GrandTotal with Subtotal0 to Subtotal4; Subtotal5 keeps its look.
                if (mostraCoresEstado)
                {
                    // White branch of fgEstado: GrandTotal, then Subtotal0 to Subtotal4.
                    oCell = fgEstado.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    // Cleared. GuiaPedidosEstado is the last tab in this chain that
                    // bt_contrair_Click can also collapse. The five curve tabs after it are
                    // handled only here.
                    mostraCoresEstado = false;
                }
                else
                {
                    // Shifted palette, the same as the other GrandTotal-based grids.
                    oCell = fgEstado.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on fgEstado's grand total.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    oCell = fgEstado.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgEstado.Font, FontStyle.Bold);

                    mostraCoresEstado = true;
                }
            }
            else if (GuiaCurvaABCClientes.IsSelected)
            {
                // Own flag, and the same six styles as the other GrandTotal-based grids.
                if (mostraCoresCurvaClientes)
                {
                    // fgCurvaClientes has no block in bt_contrair_Click, so within this file this
                    // toggle is the only change made to it.
                    oCell = fgCurvaClientes.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    // Cleared after the five subtotal levels. The next call on this tab paints the
                    // palette again.
                    mostraCoresCurvaClientes = false;
                }
                else
                {
                    // GrandTotal is DarkSeaGreen, then Subtotal0 to Subtotal4 from Tan to
                    // LemonChiffon.
                    oCell = fgCurvaClientes.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen for the grand-total row of fgCurvaClientes.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    oCell = fgCurvaClientes.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaClientes.Font, FontStyle.Bold);

                    mostraCoresCurvaClientes = true;
                }
            }
            else if (GuiaCurvaABCSegmento.IsSelected)
            {
                // Own flag, and GrandTotal plus Subtotal0 to Subtotal4.
                if (mostraCoresCurvaSegmento)
                {
                    // White branch of fgCurvaSegmento, GrandTotal first. This grid is also absent
                    // from bt_contrair_Click.
                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    // Cleared. GuiaCurvaABCSegmento is reached only when no earlier tab in the
                    // chain is selected.
                    mostraCoresCurvaSegmento = false;
                }
                else
                {
                    // Shifted palette, so the grand-total row takes the first colour.
                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.GrandTotal];

                    // The grand-total row of fgCurvaSegmento takes DarkSeaGreen.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    oCell = fgCurvaSegmento.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaSegmento.Font, FontStyle.Bold);

                    mostraCoresCurvaSegmento = true;
                }
            }
            else if (GuiaCurvaABCRepresentante.IsSelected)
            {
                // Own flag, and the same GrandTotal plus Subtotal0 to Subtotal4 layout.
                if (mostraCoresCurvaRepresentante)
                {
                    // White branch of fgCurvaRepresentante. This is a different grid from
                    // fgRepresentante and keeps its own flag, so the two never toggle together.
                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    // Only mostraCoresCurvaRepresentante is cleared here. The flag of
                    // fgRepresentante, mostraCoresRepres, keeps its value.
                    mostraCoresCurvaRepresentante = false;
                }
                else
                {
                    // Subtotal0 is Tan and Subtotal4 is LemonChiffon, one place later than on the
                    // Subtotal0 to Subtotal5 grids.
                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on fgCurvaRepresentante's GrandTotal.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    oCell = fgCurvaRepresentante.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaRepresentante.Font, FontStyle.Bold);

                    mostraCoresCurvaRepresentante = true;
                }
            }
            else if (GuiaCurvaGrupoEconomico.IsSelected)
            {
                // Own flag, and GrandTotal with Subtotal0 to Subtotal4.
                if (mostraCoresCurvaGrupoEconomico)
                {
                    // White branch of fgCurvaGrupoEconomico, starting with GrandTotal.
                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    // Cleared after Subtotal4. The next call from this tab paints the shifted
                    // palette.
                    mostraCoresCurvaGrupoEconomico = false;
                }
                else
                {
                    // Shifted palette, the same as the other GrandTotal-based grids.
                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on this grid's grand total.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    oCell = fgCurvaGrupoEconomico.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaGrupoEconomico.Font, FontStyle.Bold);

                    mostraCoresCurvaGrupoEconomico = true;
                }
            }
            else if (GuiaCurvaProdutos.IsSelected)
            {
                // Last tab in the chain. If it is not selected either, the call changes nothing.
                if (mostraCoresCurvaProduto)
                {
                    // White branch of fgCurvaProduto. This grid is separate from fgProduto and is
                    // toggled by mostraCoresCurvaProduto, not mostraCoresProdutos, so it uses the
                    // GrandTotal layout while fgProduto uses the Subtotal0 to Subtotal5 one.
                    oCell = fgCurvaProduto.Styles[CellStyleEnum.GrandTotal];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.White;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    // Cleared after Subtotal4. This is the last place in the chain where a flag
                    // can change.
                    mostraCoresCurvaProduto = false;
                }
                else
                {
                    // GrandTotal is DarkSeaGreen, and Subtotal0 to Subtotal4 take the remaining
                    // five colours in order.
                    oCell = fgCurvaProduto.Styles[CellStyleEnum.GrandTotal];

                    // DarkSeaGreen on fgCurvaProduto's GrandTotal. After it, Subtotal0 to
                    // Subtotal4 take Tan through LemonChiffon.
                    oCell.BackColor = Color.DarkSeaGreen;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal0];

                    oCell.BackColor = Color.Tan;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal1];

                    oCell.BackColor = Color.Wheat;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal2];

                    oCell.BackColor = Color.AntiqueWhite;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal3];

                    oCell.BackColor = Color.Khaki;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    // Subtotal4 takes LemonChiffon, the last colour in the palette.
                    oCell = fgCurvaProduto.Styles[CellStyleEnum.Subtotal4];

                    oCell.BackColor = Color.LemonChiffon;
                    oCell.ForeColor = Color.Black;
                    oCell.Font = new Font(fgCurvaProduto.Font, FontStyle.Bold);

                    // Set only after GrandTotal and all five subtotal levels are coloured.
                    mostraCoresCurvaProduto = true;
                }
            }
        }
    }
}
