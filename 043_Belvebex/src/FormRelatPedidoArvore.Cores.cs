/*
 * Switches the subtotal and grand-total rows of whichever report grid sits on the selected tab
 * between a plain white look and a coloured palette, one switch per call. MostrarCores checks the
 * tab pages in a fixed order and acts only on the first one whose IsSelected is true, so at most
 * one grid changes per call. Each grid has a bool field that records which look the last call
 * applied to it: true sends that grid back to white and clears the flag, and false applies the
 * palette and sets the flag. The work is done by editing the CellStyle objects taken from each
 * grid's Styles collection, so rows that use those styles change without the code touching any
 * row. Text is black and bold in both looks, so the background colour is the only visible
 * difference between them.
 */
using System.Drawing;
using System.Windows.Forms;


using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using System.Data.OracleClient;
using System.Drawing.Printing;
using C1.Win.C1Input;
using System.Data.Sql;


namespace Belvebex {
    public partial class FormRelatPedidoArvore : Form {

        /// <summary>
        /// Takes no argument and returns nothing; its only effects are edits to one grid's styles
        /// and a flip of that grid's flag. When none of the tabs tested below is selected, no
        /// branch runs and every flag keeps its value, so the next call on a listed tab still
        /// starts from that tab's last state. The tabs are tested in order, so if more than one
        /// reported IsSelected, only the first one listed would change.
        /// </summary>
        private void MostrarCores() {
            // Every tab has its own flag, so a toggle on one tab never changes what another tab
            // does on its next call.
            if (GuiaPedidos.IsSelected) {
                // A true flag means the palette is what this method last put on fg, so this branch
                // restores the plain look. Example: with mostraCores true, one call turns all six
                // subtotal levels white and sets the flag false, and a second call takes the else
                // branch and brings the palette back.
                if (mostraCores == true) {
                    // fg and fgProduto style Subtotal0 through Subtotal5 and leave GrandTotal
                    // alone, unlike the later grids. CS is reused for each style in turn, so every
                    // block must fetch its own style before it sets colours, or it would overwrite
                    // the previous level.
                    CellStyle CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    // A new bold Font is built from the grid's current font on every call and in
                    // both looks, so the subtotal rows stay bold either way. A change to fg.Font
                    // between calls is picked up the next time the method runs.
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal5];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    // The flag is cleared only after all six styles have been set, so it describes
                    // the styles as they now stand. The next call on this tab takes the palette
                    // branch.
                    mostraCores = false;
                }
                else {
                    // Palette branch: each subtotal level gets its own background colour in a
                    // fixed order. Because the colour follows the style rather than the data, rows
                    // at the same nesting level share a colour and rows at different levels stand
                    // apart.
                    CellStyle CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    // The order DarkSeaGreen, Tan, Wheat, AntiqueWhite, Khaki, LemonChiffon is the
                    // one used in every branch of this method. If one entry changes here but not
                    // in the matching branches below, the tabs will no longer agree.
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    CS = fg.Styles[(CellStyleEnum)CellStyleEnum.Subtotal5];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fg.Font, FontStyle.Bold);
                    // The flag is set last, so it records the palette as applied, and the next
                    // call on this tab takes the white branch.
                    mostraCores = true;
                }
            }
            else if (GuiaProdutos.IsSelected) {
                // Same styles and palette as the fg branch, applied to fgProduto and driven by its
                // own flag, mostraCoresProdutos.
                if (mostraCoresProdutos == true) {
                    // Only the grid differs from the fg branch. fgProduto's own Styles collection
                    // and Font are used, so nothing here touches fg even though the style names
                    // are the same.
                    CellStyle CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal5];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    // Once this is false, the next call with the product tab selected applies the
                    // palette to fgProduto, whatever state fg is in.
                    mostraCoresProdutos = false;
                }
                else {
                    // Subtotal0 is DarkSeaGreen here as it is in fg, so the two grids show the
                    // same colour at the same subtotal level. Example: Subtotal3 is AntiqueWhite
                    // in both.
                    CellStyle CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    CS = fgProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal5];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgProduto.Font, FontStyle.Bold);
                    // Setting the flag completes the switch for fgProduto, and the next call on
                    // this tab returns it to white.
                    mostraCoresProdutos = true;
                }
            }
            else if (GuiaAnaliseFamilia.IsSelected) {
                // From this tab on, each grid styles GrandTotal plus Subtotal0 to Subtotal4, still
                // six styles, and the palette starts at GrandTotal. The colours therefore move one
                // level: Tan lands on Subtotal0 here but on Subtotal1 in fg.
                if (mostraCoresFamilia == true) {
                    // GrandTotal is reset together with the subtotals, so the plain look leaves no
                    // coloured total row behind. Subtotal5 is never set for this grid, so rows
                    // using it keep whatever style they already had in both looks.
                    CellStyle CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    // The flag is cleared only after GrandTotal and the five subtotal levels are
                    // all white.
                    mostraCoresFamilia = false;
                }
                else {
                    // The palette begins at GrandTotal with DarkSeaGreen. Example: Subtotal2 gets
                    // AntiqueWhite here, while the same style name in fg gets Wheat, because every
                    // colour sits one step earlier in the list of styles.
                    CellStyle CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    // The grand total takes the colour that fg gives its top subtotal level, so
                    // the outermost coloured row looks the same on both kinds of tab.
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    CS = fgCurvaFamiliaProduto.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCurvaFamiliaProduto.Font, FontStyle.Bold);
                    // From now on, the next call with this tab selected turns
                    // fgCurvaFamiliaProduto back to white.
                    mostraCoresFamilia = true;
                }
            }
            else if (GuiaPedidosEmissao.IsSelected) {
                // Same layout as the fgCurvaFamiliaProduto branch: GrandTotal plus Subtotal0 to
                // Subtotal4, controlled only by mostraCoresEmissao.
                if (mostraCoresEmissao == true) {
                    // Each block here reads fgEmissao.Styles and fgEmissao.Font. If a block is
                    // copied from another branch and one grid name is left behind, that other
                    // grid's style would change instead and its flag would get out of step with
                    // it.
                    CellStyle CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    // After this, mostraCoresEmissao says the plain look is on fgEmissao.
                    mostraCoresEmissao = false;
                }
                else {
                    // Palette for fgEmissao. Example: the five subtotal styles get Tan, Wheat,
                    // AntiqueWhite, Khaki and LemonChiffon from Subtotal0 to Subtotal4, and the
                    // grand total gets DarkSeaGreen.
                    CellStyle CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    CS = fgEmissao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEmissao.Font, FontStyle.Bold);
                    // The next call with this tab selected takes the white branch for fgEmissao.
                    mostraCoresEmissao = true;
                }
            }
            else if (GuiaPedidosCliente.IsSelected) {
                // fgCliente follows the six-style layout that starts at GrandTotal. Only
                // mostraCoresCliente decides which look is applied.
                if (mostraCoresCliente == true) {
                    // ForeColor is set to Black in both looks, so only BackColor changes between
                    // them, and text stays readable on every background used here.
                    CellStyle CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    // The flag is cleared after the sixth style, Subtotal4, is set.
                    mostraCoresCliente = false;
                }
                else {
                    // Palette for fgCliente, with the same colours per style name as fgEmissao.
                    // Example: Subtotal4 is LemonChiffon in both.
                    CellStyle CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    CS = fgCliente.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCliente.Font, FontStyle.Bold);
                    // fgCliente now shows the palette, and its flag records that.
                    mostraCoresCliente = true;
                }
            }
            else if (GuiaPedidosSituacao.IsSelected) {
                // fgSituacao has the same six styles and its own flag, mostraCoresSituacao.
                if (mostraCoresSituacao == true) {
                    // Resetting GrandTotal first and then each subtotal level gives the same
                    // result in any order, because every style is set on its own. Only the flag
                    // assignment has to come after the styles.
                    CellStyle CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    // Marks fgSituacao as plain, so the next call on this tab colours it again.
                    mostraCoresSituacao = false;
                }
                else {
                    // Palette for fgSituacao, starting at GrandTotal as in every grid after
                    // fgProduto.
                    CellStyle CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    CS = fgSituacao.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgSituacao.Font, FontStyle.Bold);
                    // Next call on this tab: fgSituacao goes back to white.
                    mostraCoresSituacao = true;
                }
            }
            else if (GuiaPedidosMoeda.IsSelected) {
                // fgMoeda follows the same pattern and is controlled by mostraCoresMoeda.
                // Switching its look never changes the flag of any other tab.
                if (mostraCoresMoeda == true) {
                    // Every style in this branch gets a fresh bold Font built from fgMoeda.Font
                    // rather than from another grid's font, so fgMoeda can keep its own size and
                    // typeface.
                    CellStyle CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    // Records the plain look on fgMoeda.
                    mostraCoresMoeda = false;
                }
                else {
                    // Palette for fgMoeda. Example: GrandTotal DarkSeaGreen, Subtotal0 Tan,
                    // Subtotal1 Wheat.
                    CellStyle CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    CS = fgMoeda.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgMoeda.Font, FontStyle.Bold);
                    // fgMoeda now carries the palette.
                    mostraCoresMoeda = true;
                }
            }
            else if (GuiaPedidosRepresentante.IsSelected) {
                // fgRepresentante uses the six-style layout starting at GrandTotal, controlled by
                // mostraCoresRepresentante.
                if (mostraCoresRepresentante == true) {
                    // White is written to each style explicitly rather than the previous colours
                    // being restored, so whatever background a style had before the palette was
                    // first applied is not brought back.
                    CellStyle CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    // The flag is cleared after all six white assignments.
                    mostraCoresRepresentante = false;
                }
                else {
                    // Palette for fgRepresentante. Subtotal5 is left as it was, just as in the
                    // white branch.
                    CellStyle CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    CS = fgRepresentante.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgRepresentante.Font, FontStyle.Bold);
                    // The next call on this tab returns fgRepresentante to white.
                    mostraCoresRepresentante = true;
                }
            }
            else if (GuiaPedidosCidade.IsSelected) {
                // fgCidade has the same six styles and its own flag, mostraCoresCidade.
                if (mostraCoresCidade == true) {
                    // GrandTotal goes white together with the subtotals, so the whole grid goes
                    // back to one background.
                    CellStyle CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    // Records the plain look on fgCidade.
                    mostraCoresCidade = false;
                }
                else {
                    // Palette for fgCidade. Example: Subtotal3 gets Khaki, the same as in the
                    // other grids whose palette starts at GrandTotal.
                    CellStyle CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    CS = fgCidade.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgCidade.Font, FontStyle.Bold);
                    // fgCidade now shows the palette, and the next call on this tab reverses it.
                    mostraCoresCidade = true;
                }
            }
            else if (GuiaPedidosEstado.IsSelected) {
                // Last tab tested. If GuiaPedidosEstado is not selected either, the method ends
                // without changing anything.
                if (mostraCoresEstado == true) {
                    // fgEstado follows the six-style layout controlled by mostraCoresEstado, the
                    // same as the tabs before it.
                    CellStyle CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.White;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    // Records the plain look on fgEstado, so the next call on this tab applies the
                    // palette.
                    mostraCoresEstado = false;
                }
                else {
                    // Palette for fgEstado. Example: GrandTotal DarkSeaGreen through Subtotal4
                    // LemonChiffon, the same mapping as each grid from fgCurvaFamiliaProduto on.
                    CellStyle CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.GrandTotal];
                    CS.BackColor = Color.DarkSeaGreen;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal0];
                    CS.BackColor = Color.Tan;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal1];
                    CS.BackColor = Color.Wheat;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal2];
                    CS.BackColor = Color.AntiqueWhite;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal3];
                    CS.BackColor = Color.Khaki;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    CS = fgEstado.Styles[(CellStyleEnum)CellStyleEnum.Subtotal4];
                    CS.BackColor = Color.LemonChiffon;
                    CS.ForeColor = Color.Black;
                    CS.Font = new System.Drawing.Font(fgEstado.Font, FontStyle.Bold);
                    // Set after the last style, so the flag matches the grid, and the next call
                    // with this tab selected turns fgEstado white again.
                    mostraCoresEstado = true;
                }
            }
        }
    }
}
