/*
 * Toggles the subtotal and grand-total row colours of the report grid on whichever tab is
 * selected, switching between a plain white look and a tinted palette. MostrarCores checks the
 * tabs in a fixed order and acts on the first selected one, so one call changes at most one grid,
 * and none if no listed tab is selected. Each tab has its own boolean field that records which
 * look it showed last. The method reads that field, rewrites six row styles, and then flips it.
 * Text stays black and bold in both looks, so only the background colour changes.
 */
using System.Drawing;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using System.Net.Http;
using SFinanceiro;
using SControle;

namespace Belvebex {
    public partial class FormRelContasPagar : Form {

        /// <summary>
        /// Método Mostrar Cores
        /// </summary>
        private void MostrarCores() {
            // The tab checks run top to bottom and stop at the first selected tab. With Vencto
            // selected, only fgVencto and mostraCoresVencto are touched, and every other grid and
            // flag keeps its state.
            if(GuiaVencto.IsSelected) {
                // A true flag means the tinted palette is showing, because the else branch below
                // sets it to true after applying the colours, so this branch turns them back to
                // white. The flag's value before the first call decides which look that first call
                // gives.
                if(mostraCoresVencto) {
                    // The style taken from fgVencto.Styles is the grid's own style object, so
                    // editing it restyles every row that uses it without walking the rows.
                    // GrandTotal covers the grand-total row, and Subtotal0 to Subtotal4 cover
                    // subtotal rows at levels 0 to 4.
                    CellStyle cs = fgVencto.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    // The bold font is built from the grid's font as it is at this moment, so a
                    // later change to fgVencto.Font does not reach these rows until the method
                    // runs again.
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // The single variable cs is reused for each level; each assignment points it
                    // at a different style before that style's three property writes.
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // Subtotal4 is the deepest level changed here; rows styled by any deeper
                    // subtotal level keep whatever colours they already had.
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // Setting the flag last records the white look, so the next call on this tab
                    // takes the else branch. Example: with the flag true, the first click gives
                    // white and sets false, and a second click gives colours and sets true.
                    mostraCoresVencto = false;
                }
                else {
                    // Tinted palette: the grand total gets DarkSeaGreen, then levels 0 to 4 get
                    // Tan, Wheat, AntiqueWhite, Khaki and LemonChiffon, so each subtotal level can
                    // be told apart by its background.
                    CellStyle cs = fgVencto.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    // ForeColor is written as black in both looks, so after any toggle all six
                    // styles share black text, whatever colour they had before.
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // As in the white branch, Subtotal4 is the last level written; the palette
                    // stops there.
                    cs = fgVencto.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgVencto.Font, FontStyle.Bold);
                    // True now records the tinted look, so the next call on this tab resets the
                    // colours to white.
                    mostraCoresVencto = true;
                }
            }
            else if(GuiaEmissao.IsSelected) {
                // This check is reached only when the Vencto tab is not selected. It uses its own
                // flag, mostraCoresEmissao, so the Emissao grid can show colours while the Vencto
                // grid shows white, or the reverse.
                if(mostraCoresEmissao) {
                    // These are the same six styles as in the Vencto branch, but taken from
                    // fgEmissao.Styles. Each grid owns its style collection, so these writes leave
                    // fgVencto unchanged.
                    CellStyle cs = fgEmissao.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    // Bold is rebuilt from fgEmissao.Font, not from the Vencto grid, so each grid
                    // keeps its own font family and size in its total rows.
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    // The flag goes false only after all six styles are written. If a write threw
                    // partway through, this line would not run and the flag would keep its old
                    // value, so the next call would try the same look again.
                    mostraCoresEmissao = false;
                }
                else {
                    // The colour for each level is the same on every tab, so the palette looks
                    // identical whichever report tab the user toggles.
                    CellStyle cs = fgEmissao.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    cs = fgEmissao.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgEmissao.Font, FontStyle.Bold);
                    // The Emissao flag changes only here and in the white branch above; toggling
                    // Vencto never alters it.
                    mostraCoresEmissao = true;
                }
            }
            else if(GuiaCurvaABC.IsSelected) {
                // Worked trace: with the CurvaABC tab selected and mostraCoresCurvaABC false, the
                // else branch paints GrandTotal DarkSeaGreen through Subtotal4 LemonChiffon and
                // sets the flag to true. The next call takes this branch, paints all six white and
                // sets it to false.
                if(mostraCoresCurvaABC) {
                    // Only fgCurvaABC's styles are read and written in this branch, and the white
                    // look sets every level, including GrandTotal, to the same background.
                    CellStyle cs = fgCurvaABC.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    // After this, fgCurvaABC shows white totals until the method is called again
                    // with the CurvaABC tab selected.
                    mostraCoresCurvaABC = false;
                }
                else {
                    // Grand total first, then levels 0 to 4 in order; the order of these writes
                    // does not matter, because each touches a separate style.
                    CellStyle cs = fgCurvaABC.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    cs = fgCurvaABC.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCurvaABC.Font, FontStyle.Bold);
                    // Recording true here is what makes the next CurvaABC toggle go back to white.
                    mostraCoresCurvaABC = true;
                }
            }
            else if(GuiaContaBanco.IsSelected) {
                // The ContaBanco tab follows the same pattern with its own grid, fgContaBanco, and
                // its own flag, mostraCoresContaBanco.
                if(mostraCoresContaBanco) {
                    // In white mode the grand total is not set apart by colour from the subtotal
                    // levels; only the bold font, which both looks share, marks those rows.
                    CellStyle cs = fgContaBanco.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    // False records the white look for ContaBanco alone; the flags of the other
                    // tabs are left as they were.
                    mostraCoresContaBanco = false;
                }
                else {
                    // The tinted look for ContaBanco uses the same six colours, level for level,
                    // as every other branch in this method.
                    CellStyle cs = fgContaBanco.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    cs = fgContaBanco.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaBanco.Font, FontStyle.Bold);
                    // The ContaBanco toggle state is saved here for the next call.
                    mostraCoresContaBanco = true;
                }
            }
            else if(GuiaCliente.IsSelected) {
                // Cliente tab: this reads and flips mostraCoresCliente, and changes only
                // fgCliente's styles.
                if(mostraCoresCliente) {
                    CellStyle cs = fgCliente.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    // A new bold Font is created from fgCliente.Font on every toggle, in both
                    // looks, so the total rows follow the grid's current font each time.
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    // The flag is set to false after the six white backgrounds are applied, so the
                    // next Cliente call paints the palette.
                    mostraCoresCliente = false;
                }
                else {
                    // The palette is applied to fgCliente, GrandTotal first and then Subtotal0 to
                    // Subtotal4.
                    CellStyle cs = fgCliente.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    cs = fgCliente.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCliente.Font, FontStyle.Bold);
                    // True marks the palette as showing on the Cliente grid.
                    mostraCoresCliente = true;
                }
            }
            else if(GuiaCidade.IsSelected) {
                // Cidade tab: the same toggle, with state held in mostraCoresCidade and changes
                // made only to fgCidade.
                if(mostraCoresCidade) {
                    CellStyle cs = fgCidade.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    // After this, the Cidade grid's total rows have white backgrounds and the flag
                    // points the next call at the palette.
                    mostraCoresCidade = false;
                }
                else {
                    // The palette is written to fgCidade's styles; because these style objects are
                    // shared by the rows, the new colours show on the grid's existing total rows.
                    CellStyle cs = fgCidade.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    cs = fgCidade.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCidade.Font, FontStyle.Bold);
                    // True records that fgCidade now shows the palette.
                    mostraCoresCidade = true;
                }
            }
            else if(GuiaCobranca.IsSelected) {
                // Cobranca tab: the toggle state lives in mostraCoresCobranca, and only fgCobranca
                // is changed.
                if(mostraCoresCobranca) {
                    CellStyle cs = fgCobranca.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    // False here sends the next Cobranca call to the palette branch.
                    mostraCoresCobranca = false;
                }
                else {
                    // The palette for fgCobranca matches the other tabs level for level,
                    // DarkSeaGreen to LemonChiffon.
                    CellStyle cs = fgCobranca.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    cs = fgCobranca.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgCobranca.Font, FontStyle.Bold);
                    // True records the palette for Cobranca; a further call restores white.
                    mostraCoresCobranca = true;
                }
            }
            else if(GuiaContaReceita.IsSelected) {
                // This is the last check. When GuiaContaReceita is selected, the branch reads and
                // flips mostraCoresContaCusto and restyles fgContaCusto. If none of the listed
                // tabs is selected, the method returns without changing any grid or flag.
                if(mostraCoresContaCusto) {
                    // As in the other white branches, all six styles get a white background and
                    // black bold text, here on fgContaCusto.
                    CellStyle cs = fgContaCusto.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.White;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    // False records the white look in mostraCoresContaCusto, the flag this branch
                    // reads.
                    mostraCoresContaCusto = false;
                }
                else {
                    // The palette is applied to fgContaCusto's grand-total style and subtotal
                    // levels 0 to 4.
                    CellStyle cs = fgContaCusto.Styles[CellStyleEnum.GrandTotal];
                    cs.BackColor = Color.DarkSeaGreen;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal0];
                    cs.BackColor = Color.Tan;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal1];
                    cs.BackColor = Color.Wheat;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal2];
                    cs.BackColor = Color.AntiqueWhite;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal3];
                    cs.BackColor = Color.Khaki;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    cs = fgContaCusto.Styles[CellStyleEnum.Subtotal4];
                    cs.BackColor = Color.LemonChiffon;
                    cs.ForeColor = System.Drawing.Color.Black;
                    cs.Font = new Font(fgContaCusto.Font, FontStyle.Bold);
                    // True records the palette; this is the final assignment the method can make,
                    // since every branch ends by flipping its own tab's flag.
                    mostraCoresContaCusto = true;
                }
            }
        }
    }
}
