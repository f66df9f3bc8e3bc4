/*
 * Toggles coloured backgrounds on the total and subtotal styles of the grid behind the selected
 * tab. It also holds the handlers for the revenue and sector options and the form's Dispose.
 * MostrarCores picks one grid by tab: _flex, fgFinanceiro, fgAgrupador, or fg as the fallback. It
 * then reads a flag, rewrites the GrandTotal and Subtotal0 to Subtotal4 entries of that grid's
 * Styles collection, and flips the flag. Analitico, Financeiro and the fallback share mostraCores,
 * while Agrupador has mostraCoresAgrupado. The subtotal and double-click code compares the "S"/"N"
 * value in mostraSetor to choose its column positions.
 */
namespace Belvebex
{
    #region usings
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Windows.Forms;
    using C1.Win.C1TrueDBGrid;
    using C1.Win.C1FlexGrid;
    using System.Data.OracleClient;
    #endregion
    public partial class FormReceitaDespesa : Form
    {
        #region Methods

        /// <summary>
        /// Toggles coloured highlighting on the grid behind the selected tab. Each press repaints
        /// the grand-total style and subtotal levels 0 to 4 and flips one flag. Any other style of
        /// the grid keeps its look.
        /// </summary>
        private void MostrarCores()
        {
            // The tab tests run in the order Analitico, Financeiro, Agrupador, and only the first
            // one that reports IsSelected is handled. When none of the three is selected, the
            // final else styles fg.
            if (GuiaAnalitico.IsSelected)
            {
                // mostraCores is read and written by the Analitico, Financeiro and fallback
                // branches alike. Which branch runs therefore depends on the last press on any of
                // those three tabs, not on the colours this grid shows now.
                if (mostraCores == true)
                {
                    // The CellStyle taken from Styles is changed in place, so every row using it
                    // repaints with no further call. The off state is white on black in bold, not
                    // the grid's earlier style, so totals stay bold after switching off.
                    CellStyle estiloBrancoPreto = this._flex.Styles[CellStyleEnum.GrandTotal];
                    // ForeColor is Black in both branches, but it is still written on every press.
                    // That resets any fore colour set elsewhere on these styles, so both states
                    // look the same no matter what came before.
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    // The font is rebuilt from the grid's current Font on every press, so a font
                    // change on the grid is picked up by the next toggle.
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);

                    // The same local is pointed at the next entry of Styles. Each entry is a
                    // separate style object, so the GrandTotal changes above stay in place when
                    // the variable moves on.
                    estiloBrancoPreto = this._flex.Styles[CellStyleEnum.Subtotal0];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);

                    estiloBrancoPreto = this._flex.Styles[CellStyleEnum.Subtotal1];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);

                    estiloBrancoPreto = this._flex.Styles[CellStyleEnum.Subtotal2];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);

                    estiloBrancoPreto = this._flex.Styles[CellStyleEnum.Subtotal3];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);

                    // Subtotal4 is the deepest level touched here. Any style past it, and every
                    // non-total style, keeps whatever look it had.
                    estiloBrancoPreto = this._flex.Styles[CellStyleEnum.Subtotal4];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this._flex.Font, FontStyle.Bold);
                    // The flag flips only after all six styles have been written. If a style or
                    // font call threw before this point, the flag would keep its value and the
                    // next press would take this same branch again.
                    mostraCores = false;
                }
                else
                {
                    // Each level gets its own back colour so nesting depth can be told apart.
                    // DarkSeaGreen marks the grand total, then Tan, Wheat, AntiqueWhite and Khaki,
                    // down to LemonChiffon for Subtotal4. Fore colour and bold match the off
                    // state, so only the background changes.
                    CellStyle estilo01 = this._flex.Styles[CellStyleEnum.GrandTotal];
                    estilo01.BackColor = Color.DarkSeaGreen;
                    estilo01.ForeColor = Color.Black;
                    // All three properties are written on each press instead of only BackColor.
                    // This way the result does not depend on what any other code did to the style
                    // between presses.
                    estilo01.Font = new Font(this._flex.Font, FontStyle.Bold);

                    CellStyle estilo02 = this._flex.Styles[CellStyleEnum.Subtotal0];
                    estilo02.BackColor = Color.Tan;
                    estilo02.ForeColor = Color.Black;
                    estilo02.Font = new Font(this._flex.Font, FontStyle.Bold);

                    CellStyle estilo03 = this._flex.Styles[CellStyleEnum.Subtotal1];
                    estilo03.BackColor = Color.Wheat;
                    estilo03.ForeColor = Color.Black;
                    estilo03.Font = new Font(this._flex.Font, FontStyle.Bold);

                    CellStyle estilo04 = this._flex.Styles[CellStyleEnum.Subtotal2];
                    estilo04.BackColor = Color.AntiqueWhite;
                    estilo04.ForeColor = Color.Black;
                    estilo04.Font = new Font(this._flex.Font, FontStyle.Bold);

                    CellStyle estilo05 = this._flex.Styles[CellStyleEnum.Subtotal3];
                    estilo05.BackColor = Color.Khaki;
                    estilo05.ForeColor = Color.Black;
                    estilo05.Font = new Font(this._flex.Font, FontStyle.Bold);

                    // LemonChiffon on Subtotal4 is the lightest colour in the sequence, so the
                    // deepest subtotal level stands out least from plain rows.
                    CellStyle estilo06 = this._flex.Styles[CellStyleEnum.Subtotal4];
                    estilo06.BackColor = Color.LemonChiffon;
                    estilo06.ForeColor = Color.Black;
                    estilo06.Font = new Font(this._flex.Font, FontStyle.Bold);
                    // With the flag now true, the next press on Analitico, Financeiro or any other
                    // unlisted tab takes the white branch, whichever grid it is on.
                    mostraCores = true;
                }
            }

            else if (GuiaFinanceiro.IsSelected)
            {
                // This tests the same mostraCores as the Analitico branch. Example: colours are
                // switched on in Analitico, so the flag becomes true. The first press here then
                // takes the white branch, even if fgFinanceiro was never coloured, and that press
                // appears to do nothing.
                if (mostraCores == true)
                {
                    // The styles come from fgFinanceiro's own Styles collection. Its colours
                    // therefore change apart from _flex's, even though the flag deciding the
                    // branch is shared.
                    CellStyle estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.GrandTotal];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    // The bold font is built from fgFinanceiro.Font and not from _flex's, so each
                    // grid stays bold in its own typeface and size.
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal0];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal1];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal2];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal3];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal4];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);
                    // Clearing the shared flag here means the next press on Analitico or on the
                    // fallback tab will colour that grid.
                    mostraCores = false;
                }
                else
                {
                    // This is the same colour order as the analytic grid, so a subtotal level
                    // looks the same on both tabs whenever both are coloured.
                    CellStyle estilo01 = this.fgFinanceiro.Styles[CellStyleEnum.GrandTotal];
                    estilo01.BackColor = Color.DarkSeaGreen;
                    estilo01.ForeColor = Color.Black;
                    estilo01.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    CellStyle estilo02 = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal0];
                    estilo02.BackColor = Color.Tan;
                    estilo02.ForeColor = Color.Black;
                    estilo02.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    CellStyle estilo03 = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal1];
                    estilo03.BackColor = Color.Wheat;
                    estilo03.ForeColor = Color.Black;
                    estilo03.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    CellStyle estilo04 = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal2];
                    estilo04.BackColor = Color.AntiqueWhite;
                    estilo04.ForeColor = Color.Black;
                    estilo04.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    CellStyle estilo05 = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal3];
                    estilo05.BackColor = Color.Khaki;
                    estilo05.ForeColor = Color.Black;
                    estilo05.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);

                    CellStyle estilo06 = this.fgFinanceiro.Styles[CellStyleEnum.Subtotal4];
                    estilo06.BackColor = Color.LemonChiffon;
                    estilo06.ForeColor = Color.Black;
                    estilo06.Font = new Font(this.fgFinanceiro.Font, FontStyle.Bold);
                    // Setting the shared flag here also decides the branch for the next press on
                    // Analitico or the fallback tab.
                    mostraCores = true;
                }
            }

            else if (GuiaAgrupador.IsSelected)
            {
                // Agrupador keeps its own flag, so presses on the other tabs never change which
                // branch runs here, and presses here never affect them.
                if (mostraCoresAgrupado == true)
                {
                    // Only fgAgrupador's styles change in this branch. mostraCores is neither read
                    // nor written, so the other tabs' next press follows their own earlier state.
                    CellStyle estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.GrandTotal];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.Subtotal0];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.Subtotal1];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.Subtotal2];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.Subtotal3];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fgAgrupador.Styles[CellStyleEnum.Subtotal4];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);
                    // After this the grouped grid shows white totals, and the next press on
                    // Agrupador colours it again.
                    mostraCoresAgrupado = false;
                }
                else
                {
                    // After the grouped sheet is rebuilt, its builder sets mostraCoresAgrupado to
                    // false and calls this method. Example: right after a rebuild the flag is
                    // false, so this coloured branch runs and sets it true. The user's first press
                    // on the button then turns the colours off.
                    CellStyle estilo01 = this.fgAgrupador.Styles[CellStyleEnum.GrandTotal];
                    estilo01.BackColor = Color.DarkSeaGreen;
                    estilo01.ForeColor = Color.Black;
                    estilo01.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    CellStyle estilo02 = this.fgAgrupador.Styles[CellStyleEnum.Subtotal0];
                    estilo02.BackColor = Color.Tan;
                    estilo02.ForeColor = Color.Black;
                    estilo02.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    CellStyle estilo03 = this.fgAgrupador.Styles[CellStyleEnum.Subtotal1];
                    estilo03.BackColor = Color.Wheat;
                    estilo03.ForeColor = Color.Black;
                    estilo03.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    CellStyle estilo04 = this.fgAgrupador.Styles[CellStyleEnum.Subtotal2];
                    estilo04.BackColor = Color.AntiqueWhite;
                    estilo04.ForeColor = Color.Black;
                    estilo04.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    CellStyle estilo05 = this.fgAgrupador.Styles[CellStyleEnum.Subtotal3];
                    estilo05.BackColor = Color.Khaki;
                    estilo05.ForeColor = Color.Black;
                    estilo05.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);

                    CellStyle estilo06 = this.fgAgrupador.Styles[CellStyleEnum.Subtotal4];
                    estilo06.BackColor = Color.LemonChiffon;
                    estilo06.ForeColor = Color.Black;
                    estilo06.Font = new Font(this.fgAgrupador.Font, FontStyle.Bold);
                    // mostraCoresAgrupado is written only in the two Agrupador branches and in the
                    // sheet builder that resets it to false before its own call.
                    mostraCoresAgrupado = true;
                }
            }
            else
            {
                // Any tab other than the three named ones styles fg and shares mostraCores with
                // Analitico and Financeiro.
                if (mostraCores == true)
                {
                    // fg gets the same white-on-black bold off state as the other three grids,
                    // with the font rebuilt from fg.Font.
                    CellStyle estiloBrancoPreto = this.fg.Styles[CellStyleEnum.GrandTotal];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fg.Styles[CellStyleEnum.Subtotal0];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fg.Styles[CellStyleEnum.Subtotal1];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fg.Styles[CellStyleEnum.Subtotal2];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fg.Styles[CellStyleEnum.Subtotal3];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);

                    estiloBrancoPreto = this.fg.Styles[CellStyleEnum.Subtotal4];
                    estiloBrancoPreto.BackColor = Color.White;
                    estiloBrancoPreto.ForeColor = Color.Black;
                    estiloBrancoPreto.Font = new Font(this.fg.Font, FontStyle.Bold);
                    // This is the third place that clears mostraCores, so a press here also
                    // changes what the next Analitico or Financeiro press does.
                    mostraCores = false;
                }
                else
                {
                    // The same six colours, from DarkSeaGreen down to LemonChiffon, are applied to
                    // fg's total and subtotal styles.
                    CellStyle estilo01 = this.fg.Styles[CellStyleEnum.GrandTotal];
                    estilo01.BackColor = Color.DarkSeaGreen;
                    estilo01.ForeColor = Color.Black;
                    estilo01.Font = new Font(this.fg.Font, FontStyle.Bold);

                    CellStyle estilo02 = this.fg.Styles[CellStyleEnum.Subtotal0];
                    estilo02.BackColor = Color.Tan;
                    estilo02.ForeColor = Color.Black;
                    estilo02.Font = new Font(this.fg.Font, FontStyle.Bold);

                    CellStyle estilo03 = this.fg.Styles[CellStyleEnum.Subtotal1];
                    estilo03.BackColor = Color.Wheat;
                    estilo03.ForeColor = Color.Black;
                    estilo03.Font = new Font(this.fg.Font, FontStyle.Bold);

                    CellStyle estilo04 = this.fg.Styles[CellStyleEnum.Subtotal2];
                    estilo04.BackColor = Color.AntiqueWhite;
                    estilo04.ForeColor = Color.Black;
                    estilo04.Font = new Font(this.fg.Font, FontStyle.Bold);

                    CellStyle estilo05 = this.fg.Styles[CellStyleEnum.Subtotal3];
                    estilo05.BackColor = Color.Khaki;
                    estilo05.ForeColor = Color.Black;
                    estilo05.Font = new Font(this.fg.Font, FontStyle.Bold);

                    CellStyle estilo06 = this.fg.Styles[CellStyleEnum.Subtotal4];
                    estilo06.BackColor = Color.LemonChiffon;
                    estilo06.ForeColor = Color.Black;
                    estilo06.Font = new Font(this.fg.Font, FontStyle.Bold);
                    // With the flag true, a later press on Analitico or Financeiro takes the white
                    // branch for its own grid.
                    mostraCores = true;
                }
            }
        }

        /// <summary>
        /// The revenue option redraws the expense sheet only while Analitico is selected. On any
        /// other tab this handler does nothing.
        /// </summary>
        private void Check_receitas_CheckedChanged(object sender, EventArgs e)
        {
            // IsSelected is read when the box changes. A change made while another tab is selected
            // does not redraw the analytic grid, and selecting Analitico later does not run this
            // handler.
            if (GuiaAnalitico.IsSelected)
            {
                // The subtotal code reads Check_receitas.Checked while rebuilding. When the box is
                // checked it adds no Total Geral row, so this redraw changes both the rows and the
                // totals shown.
                PlanilhaDespesas();
            }
        }


        /// <summary>
        /// Stores the sector option as "S" or "N" in mostraSetor. The subtotal and double-click
        /// code compare it with "N": the value columns are 11 and 15 for "N" and 12 and 16
        /// otherwise. This handler only sets the string and rebuilds no grid, so the new column
        /// layout takes effect on the next build.
        /// </summary>
        private void check_setor_CheckedChanged(object sender, EventArgs e)
        {
            // Only "S" and "N" are ever written here. Because the readers test for "N", any other
            // value would be treated as the sector column being shown.
            if (check_setor.Checked == true)
            {
                mostraSetor = "S";
            }
            else
            {
                mostraSetor = "N";
            }
        }
        /// <summary>
        /// components is null when there is nothing in the container, hence the check before
        /// disposing it. The base call always runs so the form's own handles are released.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is false on the finalizer path, and managed components must not be touched
            // then. In that case only the base call runs.
            if (disposing && (components != null))
            {
                // Disposing the container disposes the components that were added to it.
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion Methods 
    }
}
