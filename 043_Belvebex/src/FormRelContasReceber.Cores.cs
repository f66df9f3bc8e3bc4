/*
 * Switches the grid on the currently selected tab between two looks for its total rows: a plain
 * look with white backgrounds and a colored look with one tint per level. The styles changed are
 * the grid's GrandTotal style and its Subtotal0 through Subtotal4 named styles, which the grid
 * uses to draw total rows by level. MostrarCores tests the tab pages in a fixed order and acts
 * only on the first one found selected. Each grid has its own boolean flag, which the method both
 * reads and flips, so every tab remembers its look separately.
 */
#region

using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.UI.Docking;
using DataTable = System.Data.DataTable;

#endregion

namespace Belvebex
{
    public partial class FormRelContasReceber : Form
    {
        /// <summary>
        /// Takes no arguments and returns nothing; everything it uses comes from form fields: each
        /// tab page's IsSelected, the matching grid's Styles and Font, and that grid's flag. One
        /// call changes at most one grid. Calling it twice on the same tab returns that grid to
        /// where it started; for example colored, then white, then colored again. If none of the
        /// nine tab pages tested below is selected, no style and no flag is touched.
        /// </summary>
        private void MostrarCores()
        {
            // The tests run from GuiaVencto down to GuiaContaReceita and stop at the first true
            // IsSelected. If two pages both reported selected, only the earlier one in this chain
            // would be restyled.
            if (GuiaVencto.IsSelected)
            {
                // After any call through this method, mostraCoresVencto is true exactly when
                // fgVencto's totals carry the colored palette. So a true value here sends control
                // to the reset branch, and a false value sends it to the painting branch further
                // down.
                if (mostraCoresVencto)
                {
                    // estilo is reused as a handle. Each assignment fetches one named style object
                    // from the grid's Styles collection, and the lines after it edit that object
                    // in place. Every row the grid draws with that style therefore changes look,
                    // with no per-row work.
                    CellStyle estilo;
                    // GrandTotal is the style for the overall total row. The five Subtotal styles
                    // that follow cover levels 0 to 4. Between them these six styles are the only
                    // ones this method changes.
                    estilo = fgVencto.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    // The Font(Font, FontStyle) constructor copies the family and size of
                    // fgVencto.Font and replaces its style with Bold alone. An italic or
                    // underlined grid font would therefore come out bold only. Because the base
                    // font is read at call time, a font change made to the grid earlier carries
                    // into the total rows.
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // Subtotal0 gets the same white, black and bold as the grand total. In the
                    // plain look no level keeps a tint from the colored look.
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // Subtotal4 is the last level handled here. Any named style not listed in this
                    // block keeps whatever look it already had.
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // The flag is cleared only after all six styles are reset. The next call on
                    // this tab then takes the colored branch.
                    mostraCoresVencto = false;
                }
                else
                {
                    // Colored look, one background per style: DarkSeaGreen for the grand total,
                    // then Tan, Wheat, AntiqueWhite, Khaki and LemonChiffon for Subtotal0 through
                    // Subtotal4. The same six colors are repeated in every colored branch below.
                    // Changing one here alters only the Vencto tab.
                    CellStyle estilo;
                    estilo = fgVencto.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    // ForeColor is Black in both looks and the font is bold in both. Only the
                    // background color differs between the plain and the colored look.
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    estilo = fgVencto.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // Recording true here keeps the invariant from the first test. The next call
                    // on this tab resets fgVencto to white.
                    mostraCoresVencto = true;
                }
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                // Same two looks as the Vencto branch, applied to fgCurvaABC and toggled by its
                // own flag. Switching here leaves fgVencto and mostraCoresVencto as they were.
                if (mostraCoresCurvaABC)
                {
                    // The plain look sets each style to White explicitly rather than restoring
                    // saved values. A background given to these styles anywhere else is not
                    // brought back by switching the colors off.
                    CellStyle estilo;
                    estilo = fgCurvaABC.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    // A new bold Font is built from fgCurvaABC.Font on every call. Since the base
                    // font is read fresh each time, repeated toggling keeps the same family and
                    // size.
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    // Trace with the flag true on entry: all six styles become white, the flag
                    // becomes false, and the next call on this tab paints the palette.
                    mostraCoresCurvaABC = false;
                }
                else
                {
                    // Palette for the CurvaABC grid, matching every other tab. Keeping the six
                    // colors in the same order per level gives each subtotal level the same tint
                    // on every tab.
                    CellStyle estilo;
                    estilo = fgCurvaABC.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    estilo = fgCurvaABC.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    // Set only after the last style is painted, so this grid's flag describes the
                    // six styles just written.
                    mostraCoresCurvaABC = true;
                }
            }
            else if (GuiaEmissao.IsSelected)
            {
                // mostraCoresEmissao is read only when GuiaEmissao is the first selected page in
                // the chain. Otherwise this grid's look and flag stay untouched by the call.
                if (mostraCoresEmissao)
                {
                    // The reset touches the grand total and every subtotal level of fgEmissao, so
                    // no tint from an earlier colored call survives at any of these levels.
                    CellStyle estilo;
                    estilo = fgEmissao.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    // False here means the next call on the Emissao tab applies the palette.
                    mostraCoresEmissao = false;
                }
                else
                {
                    // Paints fgEmissao's total styles. Each style gets its own new bold Font built
                    // from the grid's current font.
                    CellStyle estilo;
                    estilo = fgEmissao.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    estilo = fgEmissao.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    // Marks fgEmissao as colored, so another call with this tab selected resets it
                    // to white.
                    mostraCoresEmissao = true;
                }
            }
            else if (GuiaContaBanco.IsSelected)
            {
                // The ContaBanco grid follows the same toggle. Its flag is independent, so the tab
                // can be colored while another tab is plain.
                if (mostraCoresContaBanco)
                {
                    // Plain look for fgContaBanco: white background, black text and bold font on
                    // all six total styles.
                    CellStyle estilo;
                    estilo = fgContaBanco.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    // Cleared together with the reset so that flag and styles agree on the next
                    // call.
                    mostraCoresContaBanco = false;
                }
                else
                {
                    // Colored look for fgContaBanco. Only the background differs from the plain
                    // look just above.
                    CellStyle estilo;
                    estilo = fgContaBanco.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    estilo = fgContaBanco.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    // True records that the palette is on for this grid.
                    mostraCoresContaBanco = true;
                }
            }
            else if (GuiaCliente.IsSelected)
            {
                // Reached only when none of the earlier pages is selected and GuiaCliente is. The
                // grid fgCliente and the flag mostraCoresCliente are used together here.
                if (mostraCoresCliente)
                {
                    // Because the styles are edited in place, the reset applies at once to every
                    // total row of fgCliente that uses them. The rows are not rebuilt.
                    CellStyle estilo;
                    estilo = fgCliente.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    // With the flag false, a second call on the Cliente tab restores the palette
                    // below.
                    mostraCoresCliente = false;
                }
                else
                {
                    // Same six colors per level as the other tabs: DarkSeaGreen for the grand
                    // total, then Tan through LemonChiffon for levels 0 to 4.
                    CellStyle estilo;
                    estilo = fgCliente.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    estilo = fgCliente.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    // Flag and styles now both say colored for fgCliente.
                    mostraCoresCliente = true;
                }
            }
            else if (GuiaRepresentante.IsSelected)
            {
                // GuiaRepresentante pairs with fgRepresentante and mostraCoresRepresentante.
                // Renaming any of the three means keeping the pairing in this branch.
                if (mostraCoresRepresentante)
                {
                    // Plain look for fgRepresentante. It writes White over whatever background
                    // each style had before.
                    CellStyle estilo;
                    estilo = fgRepresentante.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    // Reset done; the next call on this tab colors the grid.
                    mostraCoresRepresentante = false;
                }
                else
                {
                    // Colored look for fgRepresentante. The grand total stands apart from the five
                    // subtotal levels with its DarkSeaGreen background.
                    CellStyle estilo;
                    estilo = fgRepresentante.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    estilo = fgRepresentante.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgRepresentante.Font, FontStyle.Bold);
                    // True means this grid now shows the palette.
                    mostraCoresRepresentante = true;
                }
            }
            else if (GuiaCidade.IsSelected)
            {
                // The Cidade branch keeps the same state machine: true leads to white and false,
                // false leads to colored and true.
                if (mostraCoresCidade)
                {
                    // The bold font is recreated here as well as in the colored branch. Switching
                    // to the plain look does not remove bold from the total rows.
                    CellStyle estilo;
                    estilo = fgCidade.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    // After this, mostraCoresCidade is false and fgCidade shows white totals.
                    mostraCoresCidade = false;
                }
                else
                {
                    // Palette for fgCidade. Each style also gets its own bold Font built from
                    // fgCidade.Font at call time.
                    CellStyle estilo;
                    estilo = fgCidade.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    estilo = fgCidade.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    // Flag set last, after all six styles are written.
                    mostraCoresCidade = true;
                }
            }
            else if (GuiaCobranca.IsSelected)
            {
                // The Cobranca tab is the second to last in the chain. It is reached only if none
                // of the pages tested above is selected.
                if (mostraCoresCobranca)
                {
                    // Plain look for fgCobranca's grand total and its subtotal levels 0 to 4.
                    CellStyle estilo;
                    estilo = fgCobranca.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    // False sends the next call on this tab to the coloring branch.
                    mostraCoresCobranca = false;
                }
                else
                {
                    // Colored look for fgCobranca. The palette and its order match the other tabs,
                    // so a level looks the same everywhere.
                    CellStyle estilo;
                    estilo = fgCobranca.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    estilo = fgCobranca.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    // Records the colored state for fgCobranca.
                    mostraCoresCobranca = true;
                }
            }
            else if (GuiaContaReceita.IsSelected)
            {
                // The page tested is GuiaContaReceita, but the grid styled is fgContaCusto and the
                // flag read and flipped is mostraCoresContaCusto. These three names belong
                // together for this last tab.
                if (mostraCoresContaCusto)
                {
                    // Plain look for fgContaCusto. It is applied only when GuiaContaReceita is the
                    // first selected page in the chain.
                    CellStyle estilo;
                    estilo = fgContaCusto.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.White;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    // With this cleared, the next call while GuiaContaReceita is selected colors
                    // fgContaCusto.
                    mostraCoresContaCusto = false;
                }
                else
                {
                    // Colored look for fgContaCusto with the same six backgrounds as the other
                    // tabs. If no page in the chain was selected, the method ends without reaching
                    // any branch.
                    CellStyle estilo;
                    estilo = fgContaCusto.Styles[CellStyleEnum.GrandTotal];
                    estilo.BackColor = Color.DarkSeaGreen;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal0];
                    estilo.BackColor = Color.Tan;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal1];
                    estilo.BackColor = Color.Wheat;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal2];
                    estilo.BackColor = Color.AntiqueWhite;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal3];
                    estilo.BackColor = Color.Khaki;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    estilo = fgContaCusto.Styles[CellStyleEnum.Subtotal4];
                    estilo.BackColor = Color.LemonChiffon;
                    estilo.ForeColor = Color.Black;
                    estilo.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    // Last state change in the method. Every branch ends with its own grid's flag
                    // inverted and nothing else modified.
                    mostraCoresContaCusto = true;
                }
            }
        }
    }
}
