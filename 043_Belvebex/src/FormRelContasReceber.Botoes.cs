/*
 * Holds the button handlers of the receivables report form, where each tab (a Guia* control) owns
 * its own C1FlexGrid and all handlers branch on whichever tab is selected. Generating a query
 * hands off to the matching MontaPlanilha* builder. EstiloVencto paints in red the rows whose flag
 * column holds "V". The contract and expand buttons move a per-tab level counter (nivelContraido*)
 * between 0 and that tab's maxNiveis* plus one, then show the grid's tree at that level. Export
 * writes the selected tab's grid to an .xls file chosen through the shared DialogoBox, using the
 * same file flags for every tab.
 */
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;

using DataTree;
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;


namespace Belvebex
{
	public partial class FormRelContasReceber : System.Windows.Forms.Form
	{
        /// <summary>
        /// Tests the tabs in a fixed order and builds only the first selected one, returning right
        /// after the call. If none of the nine listed tabs is selected, the click does nothing. The
        /// GuiaContaReceita tab is built by MontaPlanilhaContaCusto, which pairs it with the
        /// fgContaCusto grid used for that tab everywhere else in this class.
        /// </summary>
        private void BtGerarConsulta_1_Click(object sender, System.EventArgs e)
        {
            if (GuiaVencto.IsSelected)
            {
                MontaPlanilhaVencto();
                return;
            }

            if (GuiaEmissao.IsSelected)
            {
                MontaPlanilhaEmissao();
                return;
            }

            if (GuiaCurvaABC.IsSelected)
            {
                MontaPlanilhaCurvaABC();
                return;
            }

            if (GuiaContaBanco.IsSelected)
            {
                MontaPlanilhaContaBanco();
                return;
            }

            if (GuiaCliente.IsSelected)
            {
                MontaPlanilhaCliente();
                return;
            }

            if (GuiaRepresentante.IsSelected)
            {
                MontaPlanilhaRepresentante();
                return;
            }

            if (GuiaCidade.IsSelected)
            {
                MontaPlanilhaCidade();
                return;
            }

            if (GuiaCobranca.IsSelected)
            {
                MontaPlanilhaCobranca();
                return;
            }

            // The tab name and the builder name differ: GuiaContaReceita is paired with the
            // ContaCusto builder and grid throughout this class.
            if (GuiaContaReceita.IsSelected)
            {
                MontaPlanilhaContaCusto();
                return;
            }
        }



		/// <summary>
		/// Passes the click straight to MostrarCores; the handler does no other work.
		/// </summary>
		private void bt_retirarCores_Click(object sender, System.EventArgs e)
		{
			this.MostrarCores();
        }

        /// <summary>
        /// Colours red every row of the selected tab's grid whose flag cell holds exactly the
        /// string "V". The flag column is not the same in every grid: it is 19 for Vencto, Emissao
        /// and CurvaABC, 18 for ContaBanco, Cliente, Representante, Cidade and ContaCusto, and 17
        /// for Cobranca. A column added or moved in one of those grids must be matched by the index
        /// here. Because this is an else-if chain, only the first selected tab is styled.
        /// </summary>
        private void EstiloVencto()
        {
            if (this.GuiaVencto.IsSelected)
            {    
                // Registers the "vermelho" style with a red ForeColor on this grid. Each matching
                // row is then given the style looked up by that same name, so every marked row
                // shares this one style object.
                CellStyle cellStyleAux = this.fgVencto.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;
                
                int i;
                // The loop starts at 1, so row 0 is never tested or recoloured. Every row after
                // it, up to Rows.Count - 1, is checked.
                for (i = 1; i < this.fgVencto.Rows.Count; i++)
                {
		            // An empty cell comes back from the indexer as null, so ToString throws. The
		            // empty catch swallows that, and any other error on the row, and the row is
		            // left uncoloured while the loop goes on.
		            try
			        {
			            if (this.fgVencto[i, 19].ToString() == "V")
			            {
                            // The range runs from column 1 to the last column, so column 0 keeps
                            // its own style. For example, with 21 columns, cells 1 to 20 of row i
                            // turn red.
                            CellRange cellRangeAux = this.fgVencto.GetCellRange(i, 1, i, this.fgVencto.Cols.Count - 1);
                            cellRangeAux.Style = this.fgVencto.Styles["vermelho"];
			            }
			        }
			        catch
			        {
			        }
                }
            }
            else if (this.GuiaEmissao.IsSelected)
            {
                // Same colouring as the Vencto branch, applied to fgEmissao with the flag in
                // column 19.
                CellStyle cellStyleAux = this.fgEmissao.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;

                int i;
                for (i = 1; i < this.fgEmissao.Rows.Count; i++)
                {
                    try
                    {
                        if (this.fgEmissao[i, 19].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgEmissao.GetCellRange(i, 1, i, this.fgEmissao.Cols.Count - 1);
                            cellRangeAux.Style = this.fgEmissao.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaCurvaABC.IsSelected)
            {
                // Same colouring applied to fgCurvaABC, with the flag in column 19.
                CellStyle cellStyleAux = this.fgCurvaABC.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;
                
                int i;
                for (i = 1; i < this.fgCurvaABC.Rows.Count; i++)
                {
                    try
                    {
                        if (this.fgCurvaABC[i, 19].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgCurvaABC.GetCellRange(i, 1, i, this.fgCurvaABC.Cols.Count - 1);
                            cellRangeAux.Style = this.fgCurvaABC.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }

            else if (this.GuiaContaBanco.IsSelected)
            {
                // From this branch on, the flag sits in column 18 instead of 19.
                CellStyle cellStyleAux = this.fgContaBanco.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;

                int i;
                for (i = 1; i < this.fgContaBanco.Rows.Count; i++)
                {
                    try
                    {
                        // Column 18 holds the flag for fgContaBanco.
                        if (this.fgContaBanco[i, 18].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgContaBanco.GetCellRange(i, 1, i, this.fgContaBanco.Cols.Count - 1);
                            cellRangeAux.Style = this.fgContaBanco.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaCliente.IsSelected)
            {
                CellStyle cellStyleAux = this.fgCliente.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;

                int i;
                for (i = 1; i < this.fgCliente.Rows.Count; i++)
                {
                    try
                    {
                        // Column 18 holds the flag for fgCliente as well.
                        if (this.fgCliente[i, 18].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgCliente.GetCellRange(i, 1, i, this.fgCliente.Cols.Count - 1);
                            cellRangeAux.Style = this.fgCliente.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaRepresentante.IsSelected)
            {
                CellStyle cellStyleAux = this.fgRepresentante.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;
                
                int i;
                for (i = 1; i < this.fgRepresentante.Rows.Count; i++)
                {
                    try
                    {
                        if (this.fgRepresentante[i, 18].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgRepresentante.GetCellRange(i, 1, i, this.fgRepresentante.Cols.Count - 1);
                            cellRangeAux.Style = this.fgRepresentante.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaCidade.IsSelected)
            {
                CellStyle cellStyleAux = this.fgCidade.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;
                
                int i;
                for (i = 1; i < this.fgCidade.Rows.Count; i++)
                {
                    try
                    {
                        // fgCidade also reads its flag from column 18.
                        if (this.fgCidade[i, 18].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgCidade.GetCellRange(i, 1, i, this.fgCidade.Cols.Count - 1);
                            cellRangeAux.Style = this.fgCidade.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaCobranca.IsSelected)
            {
                CellStyle cellStyleAux = this.fgCobranca.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;
                
                int i;
                for (i = 1; i < this.fgCobranca.Rows.Count; i++)
                {
                    try
                    {
                        // Cobranca is the only grid whose flag is in column 17.
                        if (this.fgCobranca[i, 17].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgCobranca.GetCellRange(i, 1, i, this.fgCobranca.Cols.Count - 1);
                            cellRangeAux.Style = this.fgCobranca.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }
            else if (this.GuiaContaReceita.IsSelected)
            {
                // The GuiaContaReceita tab styles fgContaCusto, with the flag in column 18.
                CellStyle cellStyleAux = this.fgContaCusto.Styles.Add("vermelho");
                cellStyleAux.ForeColor = System.Drawing.Color.Red;

                int i;
                for (i = 1; i < this.fgContaCusto.Rows.Count; i++)
                {
                    try
                    {
                        if (this.fgContaCusto[i, 18].ToString() == "V")
                        {
                            CellRange cellRangeAux = this.fgContaCusto.GetCellRange(i, 1, i, this.fgContaCusto.Cols.Count - 1);
                            cellRangeAux.Style = this.fgContaCusto.Styles["vermelho"];
                        }
                    }
                    catch
                    {
                    }
                }
            }	  
        }

        /// <summary>
        /// Collapses the selected tab's tree by one level. Each tab keeps its own counter, so
        /// switching tabs leaves the other grids' levels as they were. The counter never goes below
        /// 0. At 0, Show(0) is still called with the same level. For example, a counter of 2 drops
        /// to 1 and the tree is shown at level 1. GuiaCurvaABC has no branch, so the button does
        /// nothing on that tab.
        /// </summary>
        private void bt_contrair_Click(object sender, System.EventArgs e)
        {
            if (this.GuiaEmissao.IsSelected)
            {
                // This guard keeps the counter at 0 or above, so Tree.Show is never given a
                // negative level.
                if (this.nivelContraidoEmissao > 0)
                    this.nivelContraidoEmissao--;
                this.fgEmissao.Tree.Show(this.nivelContraidoEmissao);
                return;
            }

            if (this.GuiaVencto.IsSelected)
			{
				if (this.nivelContraidoVencto > 0)
					this.nivelContraidoVencto--;
				this.fgVencto.Tree.Show(this.nivelContraidoVencto);
                return;
			}

            if (this.GuiaContaBanco.IsSelected)
            {
                if (this.nivelContraidoContaBanco > 0)
                    this.nivelContraidoContaBanco--;
                this.fgContaBanco.Tree.Show(this.nivelContraidoContaBanco);
                return;
            }

            if (this.GuiaCliente.IsSelected)
            {
                if (this.nivelContraidoCliente > 0)
                    this.nivelContraidoCliente--;
                this.fgCliente.Tree.Show(this.nivelContraidoCliente);
                return;
            }

            if (this.GuiaRepresentante.IsSelected)
            {
                if (this.nivelContraidoRepresentante > 0)
                    this.nivelContraidoRepresentante--;
                this.fgRepresentante.Tree.Show(this.nivelContraidoRepresentante);
                return;
            }

            if (this.GuiaCidade.IsSelected)
            {
                if (this.nivelContraidoCidade > 0)
                    this.nivelContraidoCidade--;
                this.fgCidade.Tree.Show(this.nivelContraidoCidade);
                return;
            }

            if (this.GuiaCobranca.IsSelected)
            {
                if (this.nivelContraidoCobranca > 0)
                    this.nivelContraidoCobranca--;
                this.fgCobranca.Tree.Show(this.nivelContraidoCobranca);
                return;
            }

            if (this.GuiaContaReceita.IsSelected)
            {
                if (this.nivelContraidoContaCusto > 0)
                    this.nivelContraidoContaCusto--;
                this.fgContaCusto.Tree.Show(this.nivelContraidoContaCusto);
                return;
            }	
		}

		/// <summary>
		/// Expands the selected tab's tree by one level. The ceiling is that tab's maxNiveis* plus
		/// one, read at click time. For example, with maxNiveisVencto = 2 the counter climbs 0, 1,
		/// 2, 3 and then stays at 3. Further clicks keep calling Show(3) without any change. As in
		/// the contract handler, GuiaCurvaABC is not handled.
		/// </summary>
		private void bt_expandir_Click(object sender, System.EventArgs e)
		{
            if (this.GuiaEmissao.IsSelected)
            {
                // Increments only while below maxNiveisEmissao + 1, so the counter can reach the
                // max plus one but never go past it.
                if (this.nivelContraidoEmissao < this.maxNiveisEmissao + 1)
                    this.nivelContraidoEmissao++;
                this.fgEmissao.Tree.Show(this.nivelContraidoEmissao);
                return;
            }

            if (this.GuiaVencto.IsSelected)
			{
				if (this.nivelContraidoVencto < this.maxNiveisVencto + 1)
					this.nivelContraidoVencto++;
				this.fgVencto.Tree.Show(this.nivelContraidoVencto);
                return;
			}

            if (this.GuiaContaBanco.IsSelected)
            {
                if (this.nivelContraidoContaBanco < this.maxNiveisContaBanco + 1)
                    this.nivelContraidoContaBanco++;
                this.fgContaBanco.Tree.Show(this.nivelContraidoContaBanco);
                return;
            }

            if (this.GuiaCliente.IsSelected)
            {
                if (this.nivelContraidoCliente < this.maxNiveisCliente + 1)
                    this.nivelContraidoCliente++;
                this.fgCliente.Tree.Show(this.nivelContraidoCliente);
                return;
            }

            if (this.GuiaRepresentante.IsSelected)
            {
                if (this.nivelContraidoRepresentante < this.maxNiveisRepresentante + 1)
                    this.nivelContraidoRepresentante++;
                this.fgRepresentante.Tree.Show(this.nivelContraidoRepresentante);
                return;
            }

            if (this.GuiaCidade.IsSelected)
            {
                if (this.nivelContraidoCidade < this.maxNiveisCidade + 1)
                    this.nivelContraidoCidade++;
                this.fgCidade.Tree.Show(this.nivelContraidoCidade);
                return;
            }

            if (this.GuiaCobranca.IsSelected)
            {
                if (this.nivelContraidoCobranca < this.maxNiveisCobranca + 1)
                    this.nivelContraidoCobranca++;
                this.fgCobranca.Tree.Show(this.nivelContraidoCobranca);
                return;
            }

            if (this.GuiaContaReceita.IsSelected)
            {
                if (this.nivelContraidoContaCusto < this.maxNiveisContaCusto + 1)
                    this.nivelContraidoContaCusto = this.nivelContraidoContaCusto + 1;
                this.fgContaCusto.Tree.Show(this.nivelContraidoContaCusto);
                return;
            }	
		}

		/// <summary>
		/// The flags are built once and used for every tab. IncludeFixedCells also writes the fixed
		/// rows and columns. VisibleOnly leaves out rows and columns that are hidden, so the file
		/// follows what the grid is currently showing.
		/// </summary>
		private void BtExportarExcel_1_Click(object sender, System.EventArgs e)
		{
			C1.Win.C1FlexGrid.FileFlags arquivoFlag = C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells | C1.Win.C1FlexGrid.FileFlags.VisibleOnly;
			if (this.GuiaVencto.IsSelected)
			{
				try
				{
					// The default name is set again on each export, replacing whatever name the
					// shared dialog last held, so each tab proposes its own file. The filter lists
					// only .xls files.
					this.DialogoBox.FileName = "Vencto.xls";
					this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
					// Saving happens only when the user confirms the dialog and the path is not
					// empty. Cancelling leaves without any message.
					if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
					{
						// The grid is written to the path the user chose, and the success message
						// appears only if SaveExcel returns without throwing.
						this.fgVencto.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
						MessageBox.Show("Relatório exportado com sucesso");
					}
				}
				catch
				{
					// Any exception in the try block, from the dialog or from SaveExcel, ends here
					// and produces the same folder-permission message. The exception itself is
					// discarded.
					MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
				}
            }
            else if (this.GuiaEmissao.IsSelected)
            {
                try
                {
                    // Same export flow as the Vencto branch, proposing Emissao.xls and saving
                    // fgEmissao.
                    this.DialogoBox.FileName = "Emissao.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgEmissao.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaCurvaABC.IsSelected)
            {
                try
                {
                    // CurvaABC has an export branch even though the contract and expand buttons do
                    // not handle it.
                    this.DialogoBox.FileName = "CurvaABC.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgCurvaABC.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }

            else if (this.GuiaContaBanco.IsSelected)
            {
                try
                {
                    // From this tab on, the proposed file names start with "Receber".
                    this.DialogoBox.FileName = "ReceberContaBanco.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgContaBanco.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaCliente.IsSelected)
            {
                try
                {
                    // Saves fgCliente, proposing ReceberCliente.xls.
                    this.DialogoBox.FileName = "ReceberCliente.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgCliente.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaRepresentante.IsSelected)
            {
                try
                {
                    // Saves fgRepresentante, proposing ReceberRepresentante.xls.
                    this.DialogoBox.FileName = "ReceberRepresentante.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgRepresentante.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaCidade.IsSelected)
            {
                try
                {
                    // Saves fgCidade, proposing ReceberCidade.xls.
                    this.DialogoBox.FileName = "ReceberCidade.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgCidade.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaCobranca.IsSelected)
            {
                try
                {
                    // Saves fgCobranca, proposing ReceberCobranca.xls.
                    this.DialogoBox.FileName = "ReceberCobranca.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgCobranca.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaContaReceita.IsSelected)
            {
                try
                {
                    // The file name follows the tab (ContaReceita), but the grid written out is
                    // fgContaCusto, the same pairing used by the other handlers.
                    this.DialogoBox.FileName = "ReceberContaReceita.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) && this.DialogoBox.FileName.Length > 0)
                    {
                        this.fgContaCusto.SaveExcel(this.DialogoBox.FileName, arquivoFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }	
		}
    }
}
