/*
 * Prints or charts the result grid of whichever tab is selected, and refills the customer combo
 * from the search box. The print and chart handlers test the tabs in the same fixed order and act
 * only on the first one selected. Each tab has its own grid, or its own chart table and column
 * pair. The customer handlers build Oracle queries that embed tbCliente's text and hand them to
 * PreencherCbo to reload cbCliente. The fantasy-name and legal-name buttons also record the chosen
 * mode in nomecliente.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid;
using ClasseBelvebex;

namespace Belvebex
{
    public partial class FormRelContasReceber : Form
    {
        /// <summary>
        /// Looks up the company label once, then sends the selected tab's grid to the printer with
        /// that label, the date filter and the print time in the header. If none of the listed tabs
        /// is selected, nothing is printed.
        /// </summary>
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {

            // The same flags are used for every tab. FitToPageWidth shrinks a grid wider than the
            // page so that all its columns fit across one page.
            C1.Win.C1FlexGrid.PrintGridFlags flags = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | PrintGridFlags.GridStyle | PrintGridFlags.ExportDataMap;
            string sEmpresa = "";

            // _empresa and _filial are joined into the SQL text as they are, so they must hold
            // plain numeric codes. The result has the form fantasia(empresa/filial) and starts
            // every page header.
            sEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            if (GuiaVencto.IsSelected)
            {
                // The cast value 3 is GraphicsUnit.Point, so the header is 6-point bold and the
                // footer below is 6-point italic.
                fgVencto.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgVencto.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));

                // Convert.ToDateTime throws if data_inicial or data_final does not hold text that
                // parses as a date, so printing stops before anything is sent. The tabs in the
                // header and footer split them into left, centre and right sections, and {0} and
                // {1} become the page number and page count. Convert.ToDateTime(DateTime.Now)
                // returns the same value, which is then written in the current culture's
                // date-and-time format.
                fgVencto.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaEmissao.IsSelected)
            {
                fgEmissao.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgEmissao.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgEmissao.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                fgCurvaABC.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgCurvaABC.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgCurvaABC.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaContaBanco.IsSelected)
            {
                fgContaBanco.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgContaBanco.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgContaBanco.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCliente.IsSelected)
            {
                fgCliente.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgCliente.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgCliente.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaRepresentante.IsSelected)
            {
                fgRepresentante.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgRepresentante.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgRepresentante.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCidade.IsSelected)
            {
                fgCidade.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgCidade.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgCidade.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCobranca.IsSelected)
            {
                fgCobranca.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgCobranca.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgCobranca.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaContaReceita.IsSelected)
            {

                // The revenue-account tab prints fgContaCusto, which is the grid InicializaFlex
                // docks into painelContaReceita.
                fgContaCusto.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Bold))), ((System.Drawing.GraphicsUnit)(3)));
                fgContaCusto.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6F, ((System.Drawing.FontStyle)((System.Drawing.FontStyle.Italic))), ((System.Drawing.GraphicsUnit)(3)));
                fgContaCusto.PrintGrid("rel0952", flags, sEmpresa + "  [0952] Contas a receber no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +
                    " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now),
                    "\t - Página {0} de {1}\tBelvebex Tecnologia");
            }
        }

        /// <summary>
        /// Opens a new, non-modal chart window on each click. The window gets the cached chart
        /// table of the selected tab and the names of the columns to plot.
        /// </summary>
        private void BtGrafico_Click(object sender, EventArgs e)
        {
            FormGrafico frm = new FormGrafico();
            if (GuiaVencto.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtVenctoGrafico;
                // CampoX and CampoY must match column names in the table passed in dt. Every tab
                // plots valor_aberto on the Y axis.
                frm.CampoX = "vencto";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaEmissao.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtEmissaoGrafico;
                frm.CampoX = "emissao";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaCurvaABC.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtCurvaABCGrafico;
                // The Curva ABC tab also uses emissao for the X axis, so dtCurvaABCGrafico must
                // contain an emissao column.
                frm.CampoX = "emissao";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaContaBanco.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtContaBancoGrafico;
                // This tab plots by bank account, so dtContaBancoGrafico must contain a
                // conta_banco column.
                frm.CampoX = "conta_banco";
                frm.CampoY = "valor_aberto";
                frm.Show();

            }
            else if (GuiaCliente.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtClienteGrafico;
                frm.CampoX = "nome_cliente";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaRepresentante.IsSelected)
            {
                frm.dt = new DataTable();
                frm.dt = dtRepresentanteGrafico;
                frm.CampoX = "nome_repres";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaCidade.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtCidadeGrafico;
                frm.CampoX = "desc_cidade";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaCobranca.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtCobrancaGrafico;
                frm.CampoX = "desc_cobranca";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
            else if (GuiaContaReceita.IsSelected)
            {

                frm.dt = new DataTable();
                frm.dt = dtContaCustoGrafico;
                // The revenue-account tab charts dtContaCustoGrafico and uses its desc_conta_custo
                // column for the X axis.
                frm.CampoX = "desc_conta_custo";
                frm.CampoY = "valor_aberto";
                frm.Show();
            }
        }

        /// <summary>
        /// Runs a database query on every change to the text, including when the box is cleared.
        /// The combo is reloaded with active customers (baixa is null) whose displayed name
        /// contains the text.
        /// </summary>
        private void tbCliente_TextChanged(object sender, EventArgs e)
        {
            string qrRetorno = " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome  " +
                               " from v_coml_cliente " +
                               " where baixa is null " +
                               " and decode(nome_fantasia,null,nome,nome_fantasia) like upper('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                               " union all "+
                               " select -1 codigo, 'Todos os clientes' nome from dual " +
                               " order by 2";
            // PreencherCbo binds the value to the codigo column and the display to the nome
            // column, so the select aliases must keep those names.
            Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", qrRetorno);
        }

        /// <summary>
        /// Matches the text anywhere in cpf_cnpj, without upper-casing, and shows the document
        /// number in parentheses instead of the code. This list has no -1 row, so the "all
        /// customers" option is gone until another search adds it back.
        /// </summary>
        private void btPesqCliCnpj_Click(object sender, EventArgs e)
        {
            // With an empty box the pattern is '%%', which lists every active customer whose
            // cpf_cnpj is not null.
            string qrRetorno = " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||cpf_cnpj||')' nome  " +
                               " from v_coml_cliente " +
                               " where baixa is null " +
                               " and cpf_cnpj like ('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                               " order by 2";
            Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", qrRetorno);
        }

        private void btPesqCliFant_Click(object sender, EventArgs e)
        {
            // The mode is set to 2 before the length check, so it changes even when the box is
            // empty and the list is left as it is.
            nomecliente = 2;
            // An empty search box skips the query, and cbCliente keeps its current contents.
            if (tbCliente.Text.Length > 0)
            {
                // Same name rule as the text-changed search, but without the -1 row, so only
                // matching customers remain selectable.
                string qrRetorno = " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome  " +
                                  " from v_coml_cliente " +
                                  " where baixa is null " +
                                  " and decode(nome_fantasia,null,nome,nome_fantasia) like upper('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                                  " order by 2";
                Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", qrRetorno);
            }

        }

        private void btPesqCliRaz_Click(object sender, EventArgs e)
        {
            // Sets mode 1, the counterpart of the 2 set by the fantasy-name button.
            nomecliente = 1;
            if (tbCliente.Text.Length > 0)
            {
                // Reverses the preference: it shows and matches nome, and falls back to
                // nome_fantasia only when nome is null.
                string qrRetorno = " select codigo, decode( nome, null, nome_fantasia, nome)||' ('||codigo||')' nome  " +
                                  " from v_coml_cliente " +
                                  " where baixa is null " +
                                  " and decode( nome, null, nome_fantasia, nome) like upper('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                                  " order by 2";
                Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", qrRetorno);
            }
        }
    }
}
