/*
 * Builds a yearly financial result report in the fg grid, with one column per month of the year
 * typed in tbAno plus a whole-year column. The single method first clears the data rows and sets
 * up styles, owner drawing and seventeen columns. It then runs four Oracle queries one after
 * another, each on its own connection and command from Classe. Every result row is added to the
 * grid as tab-separated text, and every row typed 'S' is parsed back into numbers and added to
 * thirteen running totals shared by all four blocks. Expense amounts are negated in SQL, so those
 * totals end as revenues minus expenses and fill the closing RESULTADO row.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.ServiceProcess;
using System.Security.Cryptography;
using System.Globalization;
using System.Linq;

namespace Belvebex.View
{
    public partial class FormDREContabil : Form
    {
        /// <summary>
        /// Fills the grid with one row per account plus the no-account lines, a blank separator
        /// after each non-empty block, and a final RESULTADO row for the year typed in tbAno.
        /// Blocks run in a fixed order: revenues without an account, revenue accounts, expense
        /// accounts, expenses without an account. Each block opens and closes its own connection.
        /// </summary>
        private void DRE_financeiro_anual()
        {

            // Formatação do Grid
            for (int i = ((RowColCollection)fg.Rows).Count - 1; i > 0; i--)
            {
                // Rows are removed from the last one up to row 1, so header row 0 survives and the
                // indexes not yet visited keep their positions while the grid shrinks.
                fg.RemoveItem(i);
            }
            // Changes to the Normal style reach every cell that has no style of its own. Long
            // titles are cut with an ellipsis instead of spilling into the next column.
            fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Each name gets its colours over two calls, one for back colour and one for fore
            // colour. Names ending in v pair with red text and names ending in a with blue text,
            // on a white or sky blue background.
            fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            fg.Styles.Add("Azul").ForeColor = Color.Blue;
            fg.Styles.Add("Branco2v").BackColor = Color.White;
            fg.Styles.Add("Branco2v").ForeColor = Color.Red;
            fg.Styles.Add("Branco2a").BackColor = Color.White;
            fg.Styles.Add("Branco2a").ForeColor = Color.Blue;
            fg.Styles.Add("Azul2v").BackColor = Color.SkyBlue;
            fg.Styles.Add("Azul2v").ForeColor = Color.Red;
            fg.Styles.Add("Azul2a").BackColor = Color.SkyBlue;
            fg.Styles.Add("Azul2a").ForeColor = Color.Blue;
            fg.Styles.Add("Branco2").BackColor = Color.White;
            fg.Styles.Add("Azul2").BackColor = Color.SkyBlue;
            // The grid is drawn by _flex_OwnerDrawCell, so the named styles above only show
            // through whatever that handler applies.
            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.OwnerDrawCell += new OwnerDrawCellEventHandler(_flex_OwnerDrawCell);
            // This theme differs from the Office2010Blue one set by DRE_modelo2, so the two
            // reports look different in the same grid.
            fg.VisualStyle = VisualStyle.Office2007Blue;
            // Seventeen columns: column 0 is the grid's fixed column and the report uses 1 to 16.
            // Each row text starts with a tab so its first value lands in column 1, not column 0.
            fg.Cols.Count = 17;
            fg[0, 1] = "C\u00f3digo";
            fg[0, 2] = "T\u00edtulo";
            fg[0, 3] = "Tipo";
            // Columns 4 to 15 take January to December in calendar order and column 16 takes the
            // year. Every row built below appends the reader fields in exactly this order.
            fg[0, 4] = "Janeiro";
            fg[0, 5] = "Fevereiro";
            fg[0, 6] = "Mar\u00e7o";
            fg[0, 7] = "Abril";
            fg[0, 8] = "Maio";
            fg[0, 9] = "Junho";
            fg[0, 10] = "Julho";
            fg[0, 11] = "Agosto";
            fg[0, 12] = "Setembro";
            fg[0, 13] = "Outubro";
            fg[0, 14] = "Novembro";
            fg[0, 15] = "Dezembro";
            fg[0, 16] = "Anual";
            // Only the title column is wide. The thirteen amount columns share one width so the
            // figures line up.
            fg.Cols[1].Width = 80; //codigo
            fg.Cols[2].Width = 250;  //titulo
            fg.Cols[3].Width = 50;  //tipo
            fg.Cols[4].Width = 110;  //jan
            fg.Cols[5].Width = 110;  //fev
            fg.Cols[6].Width = 110;  //mar
            fg.Cols[7].Width = 110;  //abril
            fg.Cols[8].Width = 110;  //maio
            fg.Cols[9].Width = 110;  //junho
            fg.Cols[10].Width = 110;  //julho
            fg.Cols[11].Width = 110;  //agosto
            fg.Cols[12].Width = 110;  //setembro
            fg.Cols[13].Width = 110;  //outubro
            fg.Cols[14].Width = 110;  //novembro
            fg.Cols[15].Width = 110;  //dezembro
            fg.Cols[16].Width = 110;  //Anual
            // With editing, adding and deleting off, users can only read the report.
            fg.AllowEditing = false;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            fg.AllowEditing = false;

            // bold stays empty, so adding it as an item gives the blank separator row.
            string sql = "";
            string bold = "";
            // tamanho is a 0/1 flag for whether the current block added any row. It is reset
            // before each block.
            int tamanho = 0;

            //***********************************
            //Trazendo contas "SEM COLOCAÇÃO" na DRE
            //***********************************

            double totalizador = 0;

            // Running totals of every row typed 'S' across all four blocks, one per month plus the
            // year. Expense values reach them already negated, so each total is revenues minus
            // expenses.
            double totalizador_jan = 0;
            double totalizador_fev = 0;
            double totalizador_mar = 0;
            double totalizador_abr = 0;
            double totalizador_mai = 0;
            double totalizador_jun = 0;
            double totalizador_jul = 0;
            double totalizador_ago = 0;
            double totalizador_set = 0;
            double totalizador_out = 0;
            double totalizador_nov = 0;
            double totalizador_dez = 0;
            // The year total adds each block's anual column. The SQL gets that column from one
            // call spanning 1 January to the last day of December, not from the twelve month
            // columns added here.
            double totalizador_ano = 0;

            // One row from dual with account code 0, which stands for revenues that have no cost
            // account. Each month spans from the first day to last_day of that month; for ano
            // 2024, February runs from '01/02/2024' to 29/02/2024. The annual column spans 01/01
            // to the last day of December. The row is hard-typed 'S', so it always counts toward
            // the result.
            sql = "select  0 codigo, 'Receitas sem Conta de Custos' titulo, 'S' tipo_conta, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/01/' || :ano), 0, 1, 2, -1), '999G999G999D99') janeiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/02/' || :ano, last_day('01/02/' || :ano), 0, 1, 2, -1), '999G999G999D99') fevereiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/03/' || :ano, last_day('01/03/' || :ano), 0, 1, 2, -1), '999G999G999D99') março, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/04/' || :ano, last_day('01/04/' || :ano), 0, 1, 2, -1), '999G999G999D99') abril, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/05/' || :ano, last_day('01/05/' || :ano), 0, 1, 2, -1), '999G999G999D99') maio, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/06/' || :ano, last_day('01/06/' || :ano), 0, 1, 2, -1), '999G999G999D99') junho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/07/' || :ano, last_day('01/07/' || :ano), 0, 1, 2, -1), '999G999G999D99') julho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/08/' || :ano, last_day('01/08/' || :ano), 0, 1, 2, -1), '999G999G999D99') agosto, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/09/' || :ano, last_day('01/09/' || :ano), 0, 1, 2, -1), '999G999G999D99') setembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/10/' || :ano, last_day('01/10/' || :ano), 0, 1, 2, -1), '999G999G999D99') outubro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/11/' || :ano, last_day('01/11/' || :ano), 0, 1, 2, -1), '999G999G999D99') novembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/12/' || :ano, last_day('01/12/' || :ano), 0, 1, 2, -1), '999G999G999D99') dezembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), 0, 1, 2, -1), '999G999G999D99') anual " +
                " from dual ";
            // ConexaoBanco supplies the connection and ConexaoComando the command for this SQL,
            // and joining them here lets ExecuteReader run. Each later block fetches a fresh pair
            // and binds its parameters again, because the parameters belong to the command object.
            OracleConnection oConn = Classe.ConexaoBanco();
            OracleCommand oCmd = Classe.ConexaoComando(sql);
            oCmd.Connection = oConn;
            oCmd.CommandType = CommandType.Text;
            // Parameters bind by name, so :empresa, :filial and :ano may repeat in the SQL with
            // one value each. ano is passed as the raw text of tbAno and concatenated into the
            // date strings.
            oCmd.Parameters.AddWithValue("empresa", _empresa);
            // DRE_modelo2 concatenates _filial and _empresa into its SQL text, but this report
            // sends them as bound values.
            oCmd.Parameters.AddWithValue("filial", _filial);
            // For tbAno "2024", '01/02/' || :ano builds '01/02/2024', which Oracle turns into a
            // date under the session's date format. A blank or non-year entry makes that
            // conversion fail, and the block ends in its catch.
            oCmd.Parameters.AddWithValue("ano", tbAno.Text);

            try
            {
                // Opening inside the try means a connection failure is reported as block 1 in the
                // catch, and the method still goes on to the next block.
                oConn.Open();
                OracleDataReader reader = Classe.DBReader();
                reader = oCmd.ExecuteReader();
                // A select from dual gives one row, so on success this loop runs once. tamanho
                // then always turns to 1, and the separator below is added.
                while (reader.Read())
                {
                    string texto = "";
                    // The leading tab leaves column 0 empty and each further tab moves to the next
                    // column, so these seventeen fields fill columns 0 to 16 under the headers.
                    // Amounts are shown as the text to_char returned, not reformatted.
                    texto = "\t" + reader["codigo"] + "\t" + reader["titulo"] + "\t" + reader["tipo_conta"] + "\t" + reader["janeiro"] + "\t" + reader["fevereiro"] + "\t" + reader["março"] + "\t" + reader["abril"] + "\t" + reader["maio"] + "\t" + reader["junho"] + "\t" + reader["julho"] + "\t" + reader["agosto"] + "\t" + reader["setembro"] + "\t" + reader["outubro"] + "\t" + reader["novembro"] + "\t" + reader["dezembro"] + "\t" + reader["anual"];
                    // AddItem appends after the last row, so the blocks appear in the order they
                    // run.
                    fg.AddItem(texto);
                    tamanho = 1;
                    if (reader["tipo_conta"].ToString() == "S")
                    {
                        totalizador_jan = totalizador_jan + Convert.ToDouble(reader["janeiro"]);
                        totalizador_fev = totalizador_fev + Convert.ToDouble(reader["fevereiro"]);
                        totalizador_mar = totalizador_mar + Convert.ToDouble(reader["março"]);
                        totalizador_abr = totalizador_abr + Convert.ToDouble(reader["abril"]);
                        totalizador_mai = totalizador_mai + Convert.ToDouble(reader["maio"]);
                        totalizador_jun = totalizador_jun + Convert.ToDouble(reader["junho"]);
                        totalizador_jul = totalizador_jul + Convert.ToDouble(reader["julho"]);
                        totalizador_ago = totalizador_ago + Convert.ToDouble(reader["agosto"]);
                        totalizador_set = totalizador_set + Convert.ToDouble(reader["setembro"]);
                        totalizador_out = totalizador_out + Convert.ToDouble(reader["outubro"]);
                        totalizador_nov = totalizador_nov + Convert.ToDouble(reader["novembro"]);
                        totalizador_dez = totalizador_dez + Convert.ToDouble(reader["dezembro"]);
                        // The totals add the values as the mask rounded them to two decimals.
                        // RESULTADO therefore adds the figures the rows display, not the
                        // function's unrounded results.
                        totalizador_ano = totalizador_ano + Convert.ToDouble(reader["anual"]);

                    }
                }

            }
            catch (Exception ex)
            {
                // The number after "Erro:" tells which of the four blocks failed. Execution then
                // continues with the next block, so the grid and totals can hold only part of a
                // block.
                System.Windows.Forms.MessageBox.Show("Erro: 1 " + ex);
                oCmd.Dispose();
                oConn.Dispose();
                oConn.Close();
            }
            // These lines run after the try on both paths, since the catch neither returns nor
            // rethrows.
            oCmd.Dispose();
            oConn.Dispose();
            oConn.Close();

            //se pelo menos um item foi exibido na tela então exibe linha em branco para separar
            if (tamanho == 1)
            {
                // The empty string gives a row whose cells are all blank, which marks where one
                // block ends.
                fg.AddItem(bold);
            }

            //***********************************
            //Trazendo contas de RECEITAS na DRE
            //***********************************

            tamanho = 0;

            // Revenue accounts pass 2 where the expense queries pass 1; otherwise the SQL matches
            // the expense block. tipo_conta is 'A' when the code length equals F_cust_ULTIMO_NIVEL
            // for the company and 'S' otherwise. Only 'S' rows are summed.
            sql = "select  codigo, titulo, decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/01/' || :ano), codigo, 1, 2, -1), '999G999G999D99') janeiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/02/' || :ano, last_day('01/02/' || :ano), codigo, 1, 2, -1), '999G999G999D99') fevereiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/03/' || :ano, last_day('01/03/' || :ano), codigo, 1, 2, -1), '999G999G999D99') março, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/04/' || :ano, last_day('01/04/' || :ano), codigo, 1, 2, -1), '999G999G999D99') abril, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/05/' || :ano, last_day('01/05/' || :ano), codigo, 1, 2, -1), '999G999G999D99') maio, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/06/' || :ano, last_day('01/06/' || :ano), codigo, 1, 2, -1), '999G999G999D99') junho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/07/' || :ano, last_day('01/07/' || :ano), codigo, 1, 2, -1), '999G999G999D99') julho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/08/' || :ano, last_day('01/08/' || :ano), codigo, 1, 2, -1), '999G999G999D99') agosto, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/09/' || :ano, last_day('01/09/' || :ano), codigo, 1, 2, -1), '999G999G999D99') setembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/10/' || :ano, last_day('01/10/' || :ano), codigo, 1, 2, -1), '999G999G999D99') outubro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/11/' || :ano, last_day('01/11/' || :ano), codigo, 1, 2, -1), '999G999G999D99') novembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/12/' || :ano, last_day('01/12/' || :ano), codigo, 1, 2, -1), '999G999G999D99') dezembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1, 2, -1), '999G999G999D99') anual " +
                " from cust_plano_contas " +
                " where empresa = :empresa " +
                " and nivel > 1 " +
                " and f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1,  2, -1) > 0 " +
                " order by to_char(codigo) ";
            // Block 2 reuses the variables oConn and oCmd with a new connection and command,
            // binding the same three values.
            oConn = Classe.ConexaoBanco();
            oCmd = Classe.ConexaoComando(sql);
            oCmd.Connection = oConn;
            oCmd.CommandType = CommandType.Text;
            oCmd.Parameters.AddWithValue("empresa", _empresa);
            oCmd.Parameters.AddWithValue("filial", _filial);
            oCmd.Parameters.AddWithValue("ano", tbAno.Text);

            try
            {
                oConn.Open();
                OracleDataReader reader = Classe.DBReader();
                reader = oCmd.ExecuteReader();
                // The SQL filters on the whole-year call alone. It keeps only accounts above level
                // 1 whose year value is above zero, whatever their month columns hold. Rows come
                // ordered by the code as text, so '10' sorts before '2'.
                while (reader.Read())
                {
                    string texto = "";
                    texto = "\t" + reader["codigo"] + "\t" + reader["titulo"] + "\t" + reader["tipo_conta"] + "\t" + reader["janeiro"] + "\t" + reader["fevereiro"] + "\t" + reader["março"] + "\t" + reader["abril"] + "\t" + reader["maio"] + "\t" + reader["junho"] + "\t" + reader["julho"] + "\t" + reader["agosto"] + "\t" + reader["setembro"] + "\t" + reader["outubro"] + "\t" + reader["novembro"] + "\t" + reader["dezembro"] + "\t" + reader["anual"];
                    fg.AddItem(texto);
                    // Any row, 'A' or 'S', is enough to earn the block its separator.
                    tamanho = 1;
                    // Summing only 'S' rows follows the type rule of the query above. If a parent
                    // and its child were both typed 'S', the same amount would be summed twice.
                    if (reader["tipo_conta"].ToString() == "S")
                    {
                        // Revenue values are added as returned, so positive ones raise the totals.
                        totalizador_jan = totalizador_jan + Convert.ToDouble(reader["janeiro"]);
                        totalizador_fev = totalizador_fev + Convert.ToDouble(reader["fevereiro"]);
                        totalizador_mar = totalizador_mar + Convert.ToDouble(reader["março"]);
                        totalizador_abr = totalizador_abr + Convert.ToDouble(reader["abril"]);
                        totalizador_mai = totalizador_mai + Convert.ToDouble(reader["maio"]);
                        totalizador_jun = totalizador_jun + Convert.ToDouble(reader["junho"]);
                        totalizador_jul = totalizador_jul + Convert.ToDouble(reader["julho"]);
                        totalizador_ago = totalizador_ago + Convert.ToDouble(reader["agosto"]);
                        totalizador_set = totalizador_set + Convert.ToDouble(reader["setembro"]);
                        totalizador_out = totalizador_out + Convert.ToDouble(reader["outubro"]);
                        totalizador_nov = totalizador_nov + Convert.ToDouble(reader["novembro"]);
                        totalizador_dez = totalizador_dez + Convert.ToDouble(reader["dezembro"]);
                        totalizador_ano = totalizador_ano + Convert.ToDouble(reader["anual"]);

                    }
                }
            }
            catch (Exception ex)
            {
                // "Erro: 2" marks the revenue-account block.
                System.Windows.Forms.MessageBox.Show("Erro: 2 " + ex);
                oCmd.Dispose();
                oConn.Dispose();
                oConn.Close();
            }
            oCmd.Dispose();
            oConn.Dispose();
            oConn.Close();

            //se pelo menos um item foi exibido na tela então exibe linha em branco para separar
            if (tamanho == 1)
            {
                fg.AddItem(bold);
            }

            //****************************
            //Trazendo contas de CUSTOS na DRE
            //****************************

            tamanho = 0;

            // Expense values are multiplied by -1 in SQL, so they display negative and subtract
            // from the totals without any sign handling in C#. The filter further down tests the
            // un-negated annual value, so it keeps accounts whose raw year value is above zero.
            sql = "select  codigo, titulo, decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/01/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') janeiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/02/' || :ano, last_day('01/02/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') fevereiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/03/' || :ano, last_day('01/03/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') março, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/04/' || :ano, last_day('01/04/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') abril, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/05/' || :ano, last_day('01/05/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') maio, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/06/' || :ano, last_day('01/06/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') junho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/07/' || :ano, last_day('01/07/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') julho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/08/' || :ano, last_day('01/08/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') agosto, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/09/' || :ano, last_day('01/09/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') setembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/10/' || :ano, last_day('01/10/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') outubro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/11/' || :ano, last_day('01/11/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') novembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/12/' || :ano, last_day('01/12/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') dezembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') anual " +
                " from cust_plano_contas " +
                " where empresa = :empresa " +
                " and nivel > 1 " +
                " and f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1,  1, -1) > 0 " +
                " order by to_char(codigo) ";
            oConn = Classe.ConexaoBanco();
            oCmd = Classe.ConexaoComando(sql);
            oCmd.Connection = oConn;
            oCmd.CommandType = CommandType.Text;
            oCmd.Parameters.AddWithValue("empresa", _empresa);
            oCmd.Parameters.AddWithValue("filial", _filial);
            oCmd.Parameters.AddWithValue("ano", tbAno.Text);

            try
            {
                oConn.Open();
                OracleDataReader reader = Classe.DBReader();
                reader = oCmd.ExecuteReader();
                // Only accounts with a raw year value above zero pass the filter, so the anual
                // column of every row here shows as negative, or as zero after rounding.
                while (reader.Read())
                {
                    string texto = "";
                    texto = "\t" + reader["codigo"] + "\t" + reader["titulo"] + "\t" + reader["tipo_conta"] + "\t" + reader["janeiro"] + "\t" + reader["fevereiro"] + "\t" + reader["março"] + "\t" + reader["abril"] + "\t" + reader["maio"] + "\t" + reader["junho"] + "\t" + reader["julho"] + "\t" + reader["agosto"] + "\t" + reader["setembro"] + "\t" + reader["outubro"] + "\t" + reader["novembro"] + "\t" + reader["dezembro"] + "\t" + reader["anual"];
                    fg.AddItem(texto);
                    tamanho = 1;
                    if (reader["tipo_conta"].ToString() == "S")
                    {
                        // Adding these negated values lowers the totals. With January revenue of
                        // 1.000,00 and expense of 300,00, totalizador_jan becomes 1000 + (-300) =
                        // 700.
                        totalizador_jan = totalizador_jan + Convert.ToDouble(reader["janeiro"]);
                        totalizador_fev = totalizador_fev + Convert.ToDouble(reader["fevereiro"]);
                        totalizador_mar = totalizador_mar + Convert.ToDouble(reader["março"]);
                        totalizador_abr = totalizador_abr + Convert.ToDouble(reader["abril"]);
                        totalizador_mai = totalizador_mai + Convert.ToDouble(reader["maio"]);
                        totalizador_jun = totalizador_jun + Convert.ToDouble(reader["junho"]);
                        totalizador_jul = totalizador_jul + Convert.ToDouble(reader["julho"]);
                        totalizador_ago = totalizador_ago + Convert.ToDouble(reader["agosto"]);
                        totalizador_set = totalizador_set + Convert.ToDouble(reader["setembro"]);
                        totalizador_out = totalizador_out + Convert.ToDouble(reader["outubro"]);
                        totalizador_nov = totalizador_nov + Convert.ToDouble(reader["novembro"]);
                        totalizador_dez = totalizador_dez + Convert.ToDouble(reader["dezembro"]);
                        totalizador_ano = totalizador_ano + Convert.ToDouble(reader["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // "Erro: 3" marks the expense-account block.
                System.Windows.Forms.MessageBox.Show("Erro: 3 " + ex);
                oCmd.Dispose();
                oConn.Dispose();
                oConn.Close();
            }
            oCmd.Dispose();
            oConn.Dispose();
            oConn.Close();

            //se pelo menos um item foi exibido na tela então exibe linha em branco para separar
            if (tamanho == 1)
            {
                fg.AddItem(bold);
            }

            //***********************************
            //Trazendo contas "SEM COLOCAÇÃO" na DRE
            //***********************************

            tamanho = 0;

            // Counterpart of the first block for expenses without a cost account (code 0). It is
            // negated like the expense accounts and always typed 'S'.
            sql = "select  0 codigo, 'Despesas sem Conta de Custos' titulo, 'S' tipo_conta, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/01/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') janeiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/02/' || :ano, last_day('01/02/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') fevereiro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/03/' || :ano, last_day('01/03/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') março, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/04/' || :ano, last_day('01/04/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') abril, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/05/' || :ano, last_day('01/05/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') maio, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/06/' || :ano, last_day('01/06/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') junho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/07/' || :ano, last_day('01/07/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') julho, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/08/' || :ano, last_day('01/08/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') agosto, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/09/' || :ano, last_day('01/09/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') setembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/10/' || :ano, last_day('01/10/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') outubro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/11/' || :ano, last_day('01/11/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') novembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/12/' || :ano, last_day('01/12/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') dezembro, " +
                " to_char(f_cust_valor_dre(:empresa, :filial, '01/01/' || :ano, last_day('01/12/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') anual " +
                " from dual ";
            // Block 4 reuses oConn and oCmd once more, with the same three parameter values.
            oConn = Classe.ConexaoBanco();
            oCmd = Classe.ConexaoComando(sql);
            oCmd.Connection = oConn;
            oCmd.CommandType = CommandType.Text;
            oCmd.Parameters.AddWithValue("empresa", _empresa);
            oCmd.Parameters.AddWithValue("filial", _filial);
            oCmd.Parameters.AddWithValue("ano", tbAno.Text);

            try
            {

                oConn.Open();
                OracleDataReader reader = Classe.DBReader();
                reader = oCmd.ExecuteReader();
                // Blocks 2 and 3 filter their rows, but this query has no filter. The row is added
                // even when every amount is zero, and it always gets a separator.
                while (reader.Read())
                {
                    string texto = "";
                    texto = "\t" + reader["codigo"] + "\t" + reader["titulo"] + "\t" + reader["tipo_conta"] + "\t" + reader["janeiro"] + "\t" + reader["fevereiro"] + "\t" + reader["março"] + "\t" + reader["abril"] + "\t" + reader["maio"] + "\t" + reader["junho"] + "\t" + reader["julho"] + "\t" + reader["agosto"] + "\t" + reader["setembro"] + "\t" + reader["outubro"] + "\t" + reader["novembro"] + "\t" + reader["dezembro"] + "\t" + reader["anual"];
                    fg.AddItem(texto);
                    tamanho = 1;
                    // This is always true here, since the SQL types the row 'S', so its negated
                    // amounts always reach the totals.
                    if (reader["tipo_conta"].ToString() == "S")
                    {
                        totalizador_jan = totalizador_jan + Convert.ToDouble(reader["janeiro"]);
                        totalizador_fev = totalizador_fev + Convert.ToDouble(reader["fevereiro"]);
                        totalizador_mar = totalizador_mar + Convert.ToDouble(reader["março"]);
                        totalizador_abr = totalizador_abr + Convert.ToDouble(reader["abril"]);
                        totalizador_mai = totalizador_mai + Convert.ToDouble(reader["maio"]);
                        totalizador_jun = totalizador_jun + Convert.ToDouble(reader["junho"]);
                        totalizador_jul = totalizador_jul + Convert.ToDouble(reader["julho"]);
                        totalizador_ago = totalizador_ago + Convert.ToDouble(reader["agosto"]);
                        totalizador_set = totalizador_set + Convert.ToDouble(reader["setembro"]);
                        totalizador_out = totalizador_out + Convert.ToDouble(reader["outubro"]);
                        totalizador_nov = totalizador_nov + Convert.ToDouble(reader["novembro"]);
                        totalizador_dez = totalizador_dez + Convert.ToDouble(reader["dezembro"]);
                        totalizador_ano = totalizador_ano + Convert.ToDouble(reader["anual"]);
                    }
                }

            }
            catch (Exception ex)
            {
                // "Erro: 4" marks the block for expenses without an account.
                System.Windows.Forms.MessageBox.Show("Erro: 4 " + ex);
                oCmd.Dispose();
                oConn.Dispose();
                oConn.Close();
            }
            oCmd.Dispose();
            oConn.Dispose();
            oConn.Close();

            //se pelo menos um item foi exibido na tela então exibe linha em branco para separar
            if (tamanho == 1)
            {
                // This last separator sits just above RESULTADO. If block 4 adds no row, RESULTADO
                // follows the previous block's last row or separator directly.
                fg.AddItem(bold);
            }

            //*********************
            //Totalizador do RESULTADO
            //*********************

            string texto_2 = "\t\t" + "RESULTADO" + "\t" + "S" + "\t" + string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_jan) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_fev) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_mar) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_abr) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_mai) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_jun) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_jul) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_ago) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_set) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_out) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_nov) + "\t" +
                string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_dez) + "\t" +
               string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalizador_ano);
            string negrito = texto_2;


            negrito = texto_2;
            // RESULTADO puts its label in column 2 under Título and 'S' under Tipo, leaving the
            // code column blank. Each total uses the pt-BR N format, with two decimals, '.' for
            // thousands and ',' for decimals, so 700 shows as "700,00" and 1234.5 as "1.234,50".
            // This is the last row the method adds.
            fg.AddItem(negrito);

        }
    }
}
