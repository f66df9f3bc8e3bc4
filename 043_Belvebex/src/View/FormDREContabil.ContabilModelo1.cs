using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;

namespace Belvebex.View
{
    public partial class FormDREContabil : Form
    {
        /// <summary>
        /// Rebuilds the income statement grid from scratch: it clears the data rows, sets up styles
        /// and the seventeen columns, then runs one query per account type in a fixed order. Each
        /// query lists that type's accounts with twelve monthly balances and a year total. The grid
        /// order follows the order of these blocks, not the type numbers: 1, 2, 3, 5, 8, 7, 9, 6,
        /// 4, 10. A final RESULTADO line holds the totals of the summary rows.
        /// </summary>
        private void DRE()
        {
            //Limpa o grid
            int totalitems = fg.Rows.Count - 1;
            // Rows are removed from the last one down to row 1, so removing a row never shifts the
            // index of a row still to be removed. Row 0, the header, is kept.
            for (int cv = totalitems; cv > 0; cv--)
                fg.RemoveItem(cv);
            //Configurações do C1FlexGrid fg
            fg.Styles.Normal.Border.Style = BorderStyleEnum.Raised;
            // Trimming with EllipsisCharacter ends any text wider than its cell with an ellipsis,
            // which is how long account titles behave in the 250-pixel title column set below.
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // These styles are registered by name in fg.Styles and are not applied to any cell in
            // this method, so any code that uses them has to ask for these exact names.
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
            // Branco2 and Azul2 set a background colour only, white or SkyBlue, and no text colour
            // of their own.
            fg.Styles.Add("Branco2").BackColor = Color.White;
            fg.Styles.Add("Azul2").BackColor = Color.SkyBlue;
            // Owner-draw mode makes the grid raise OwnerDrawCell for every cell, so the handler
            // attached next can pick the colours per cell.
            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.OwnerDrawCell += _flex_OwnerDrawCell;
            fg.VisualStyle = VisualStyle.Office2007Blue;

            //Colunas do cabeçalho
            fg.Cols.Count = 17;
            // Column 0 stays unlabeled. Every row string added later starts with a tab, so its
            // first field lands in this column and the code begins in column 1.
            fg[0, 1] = "Código";
            // Header labels go in row 0, the one row the clearing loop keeps, so a second call to
            // DRE writes the same labels over the same cells.
            fg[0, 2] = "Título";
            fg[0, 3] = "Tipo";
            // Janeiro sits in column 4 because column 0 is blank and columns 1 to 3 hold code,
            // title and type; month m therefore lands in column m + 3, so Dezembro is in column
            // 15.
            fg[0, 4] = "Janeiro";
            fg[0, 5] = "Fevereiro";
            fg[0, 6] = "Março";
            fg[0, 7] = "Abril";
            fg[0, 8] = "Maio";
            fg[0, 9] = "Junho";
            fg[0, 10] = "Julho";
            fg[0, 11] = "Agosto";
            fg[0, 12] = "Setembro";
            fg[0, 13] = "Outubro";
            fg[0, 14] = "Novembro";
            fg[0, 15] = "Dezembro";
            // Anual is column 16, the last of the seventeen columns numbered 0 to 16, so
            // Cols.Count must stay at 17 for this index to exist.
            fg[0, 16] = "Anual";

            // The column widths are set by index, so they must keep the same order as the header
            // labels above and the tab-separated fields of each row.
            fg.Cols[1].Width = 80;//Codigo
            // The title column is the widest at 250 pixels; together columns 1 to 16 take 80 + 250
            // + 50 + 13 × 110 = 1810 pixels, before whatever width column 0 keeps.
            fg.Cols[2].Width = 250;//Titulo
            fg.Cols[3].Width = 50;//Tipo conta
            fg.Cols[4].Width = 110;//Janeiro
            fg.Cols[5].Width = 110;//Fevereiro
            fg.Cols[6].Width = 110;//Março
            fg.Cols[7].Width = 110;//Abril
            fg.Cols[8].Width = 110;//Maio
            fg.Cols[9].Width = 110;//Junho
            fg.Cols[10].Width = 110;//Julho
            fg.Cols[11].Width = 110;//Agosto
            fg.Cols[12].Width = 110;//Setembro
            fg.Cols[13].Width = 110;//Outubro
            fg.Cols[14].Width = 110;//Novembro
            fg.Cols[15].Width = 110;//Dezembro
            fg.Cols[16].Width = 110;//Anual

            // The grid is read-only and cannot be sorted. The blank separator rows and the closing
            // RESULTADO line only make sense in the order they were added.
            fg.AllowSorting = AllowSortingEnum.None;
            // With AllowAddNew false the grid shows no empty entry row below RESULTADO, so the
            // totals line stays the last row the user sees.
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            // With editing turned off, every cell keeps the text written by this method: the
            // database's formatted values in account rows and the pt-BR totals in the last one.
            fg.AllowEditing = false;

            // Each block below overwrites this query before using it, so it only ever holds the
            // query of the block that is running.
            string query = ""; //Busca as contas filhas/analiticas
            // Holds one grid row as tab-separated text: an empty first field, then code, title,
            // type, twelve months and the year, which makes seventeen fields for seventeen
            // columns.
            string mostra_grupo = ""; //Mostra o grupo encontrado no loop
            // Set to 1 when a block reads at least one account. Even an account whose year total
            // is zero and so is not shown sets it, so a group can produce a blank separator
            // without any visible rows above it.
            int tem_registro = 0; //Controle para inserir linha em branco quando o grupo tiver contas

            // Running totals for January to December, kept across all blocks. Only rows with
            // tipo_conta 'S' are added, and they are written out in the final RESULTADO line.
            double totsoma1 = 0; double totsoma2 = 0; double totsoma3 = 0; double totsoma4 = 0; double totsoma5 = 0; double totsoma6 = 0;
            // The totals are doubles, so sums can carry binary tails, for example 0.1 + 0.2 gives
            // 0.30000000000000004; the "N" format at the end rounds each total to two decimals, so
            // such tails never show.
            double totsoma7 = 0; double totsoma8 = 0; double totsoma9 = 0; double totsoma10 = 0; double totsoma11 = 0; double totsoma12 = 0;
            // Year total over all 'S' rows of every block, shown in the Anual column of the final
            // line.
            double totsomaanual = 0;

            // Deduções sobre serviços - IRRF - Expense
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 1 = f_cont_tipo_conta(" + _empresa + ",codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Each block opens its own connection and command, and releases both before the next
            // block starts.
            OracleConnection mycon = Classe.ConexaoBanco();
            // The query string is complete before the command is made: _empresa and _filial are
            // written into the SQL text itself, and only the year travels as a bound parameter.
            OracleCommand cmd = Classe.ConexaoComando(query);
            // Each block filters cont_plano_contas by a.empresa = _empresa, leaves out codes whose
            // first character is 1 or 2, and keeps the accounts for which f_cont_tipo_conta
            // returns the block's number. An account whose result matches none of the ten numbers
            // queried, 1 to 10, or is null, appears in no group and in no total.
            cmd.Connection = mycon;
            // CommandType.Text sends the string as a plain SQL statement in which :ano is the only
            // bind variable; every occurrence of it takes the single value added next.
            cmd.CommandType = CommandType.Text;
            // The year text is bound as :ano and appended to '01/MM/' inside the query. For
            // example, 2023 gives '01/03/2023' for March, so the text must complete a date string
            // that F_CONT_SALDO_DRE accepts.
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                // For each account row the query calls F_CONT_SALDO_DRE twenty-four times, twelve
                // for the month columns and twelve more inside the year total, so the work grows
                // with the number of accounts of each type.
                mycon.Open();
                OracleDataReader reader2 = Classe.DBReader();
                // Rows come in ORDER BY to_char(a.codigo), a text comparison, so a code '31' sorts
                // before '4'; the grid keeps that order because nothing re-sorts it.
                reader2 = cmd.ExecuteReader();
                // When the company has no account of this type, the first Read returns false, the
                // loop body never runs and tem_registro stays 0, so no separator is added.
                while (reader2.Read())
                {
                    // Cleared for every account, so an account skipped by the zero test never
                    // leaves the previous account's text behind.
                    mostra_grupo = "";
                    if (Convert.ToDouble(reader2["anual"]) != 0)
                    {
                        // The shown values are the database text itself, not the parsed numbers,
                        // so account rows keep the session's separators and padding; concatenating
                        // a null column yields an empty field, so a missing title shows as an
                        // empty cell instead of failing here.
                        mostra_grupo =   //GRID
                       "\t"
                        + reader2["codigo"] + "\t"
                        + reader2["titulo"] + "\t"
                        + reader2["tipo_conta"] + "\t"
                        + reader2["janeiro"] + "\t"
                        + reader2["fevereiro"] + "\t"
                        + reader2["março"] + "\t"
                        + reader2["abril"] + "\t"
                        + reader2["maio"] + "\t"
                        + reader2["junho"] + "\t"
                        + reader2["julho"] + "\t"
                        + reader2["agosto"] + "\t"
                        + reader2["setembro"] + "\t"
                        + reader2["outubro"] + "\t"
                        + reader2["novembro"] + "\t"
                        + reader2["dezembro"] + "\t"
                        + reader2["anual"];
                        // AddItem splits the string on tabs and fills one column per field,
                        // starting at column 0.
                        fg.AddItem(mostra_grupo);
                    }
                    // This flag is set for every account read, whether or not its row was shown.
                    tem_registro = 1;
                    // Only summary accounts ('S') go into the totals. An account is 'A' when the
                    // length of its code equals F_ULTIMO_NIVEL for the company; otherwise it is
                    // 'S'.
                    if (reader2["tipo_conta"].ToString() == "S")
                    {
                        // The month columns use the same to_char format as the year column.
                        // '999G999G999D99' holds at most nine integer digits, so values must stay
                        // within ±999,999,999.99 to be written as numbers.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader2["janeiro"]);
                        // Rows hidden by the zero test still reach these sums: an 'S' account with
                        // 100 in January and -100 in February has a year total of 0 and is not
                        // shown, yet it adds 100 to totsoma1 and -100 to totsoma2.
                        totsoma2 = totsoma2 + Convert.ToDouble(reader2["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader2["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader2["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader2["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader2["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader2["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader2["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader2["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader2["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader2["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader2["dezembro"]);
                        // The query formats the year column from its own twelve unrounded sums,
                        // while each month is rounded to two decimals on its own, so totsomaanual
                        // can differ from the sum of the month totals: twelve months of 0.004 each
                        // show 0,00 but give a year of 0,05.
                        totsomaanual = totsomaanual + Convert.ToDouble(reader2["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // Leaving through this catch skips the remaining blocks and the RESULTADO line;
                // the grid keeps only the rows added before the error, including any of this
                // block's own accounts.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                // Only ex.Message reaches the user; the exception type and stack trace are neither
                // shown nor kept.
                MessageBox.Show(ex.Message);
                return;
            }
            // On success the command and connection are released here, before the separator is
            // decided, so only one connection of this method is open at a time.
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // After a group that read any account, an empty row is added to separate it from the
            // next group.
            if (tem_registro == 1)
            {
                // An empty string gives a row whose seventeen cells are all empty; it comes from
                // no reader and so never touches the totals.
                fg.AddItem("");
            }

            // The flag is reset so that the next block only adds its separator if it reads
            // accounts of its own.
            tem_registro = 0;

            // Deduções sobre serviços - Pis/cofins - Expense
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 2 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 2. From here on, each block repeats the pattern of the first: the same
            // columns, the same non-zero year filter, the same 'S' totals and the same blank
            // separator. Only the number compared with f_cont_tipo_conta changes.
            mycon = Classe.ConexaoBanco();
            // Reassigning mycon and cmd replaces the references to the first block's objects,
            // already disposed above, with a fresh pair for type 2.
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            // A new command starts with no parameters, so the year has to be added again in each
            // block; without it :ano would stay unbound and the command would fail when executed.
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                // The connection is opened inside the try block, so a failure to connect is
                // handled in the same way as a failure while reading.
                mycon.Open();
                // Each block declares its own reader variable inside its try, so reader2, reader3
                // and the others never clash between blocks.
                OracleDataReader reader3 = Classe.DBReader();
                reader3 = cmd.ExecuteReader();
                while (reader3.Read())
                {
                    mostra_grupo = "";
                    // The same non-zero year rule and culture-dependent parsing as in the first
                    // block apply here.
                    if (Convert.ToDouble(reader3["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader3["codigo"] + "\t"
                        + reader3["titulo"] + "\t"
                        + reader3["tipo_conta"] + "\t"
                        + reader3["janeiro"] + "\t"
                        + reader3["fevereiro"] + "\t"
                        + reader3["março"] + "\t"
                        + reader3["abril"] + "\t"
                        + reader3["maio"] + "\t"
                        + reader3["junho"] + "\t"
                        + reader3["julho"] + "\t"
                        + reader3["agosto"] + "\t"
                        + reader3["setembro"] + "\t"
                        + reader3["outubro"] + "\t"
                        + reader3["novembro"] + "\t"
                        + reader3["dezembro"] + "\t"
                        + reader3["anual"];
                        // AddItem with no index appends at the bottom, so type 2 rows land after
                        // the type 1 rows and their separator.
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Summary rows of this type are added to the same running totals as the
                    // earlier types.
                    if (reader3["tipo_conta"].ToString() == "S")
                    {
                        // Example: if type 1 summary rows left totsoma1 at 500 and a type 2
                        // summary row has January 200,00, totsoma1 becomes 700, since the totals
                        // never restart between blocks.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader3["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader3["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader3["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader3["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader3["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader3["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader3["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader3["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader3["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader3["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader3["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader3["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader3["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // Failing here leaves the type 1 group, its separator and any type 2 rows already
                // added on screen, with no totals line.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 2 group.
            if (tem_registro == 1)
            {
                fg.AddItem("");
            }

            // Resetting after the separator check is what keeps the type 3 block from adding a
            // separator on the strength of type 2 rows.
            tem_registro = 0;

            // OUTRAS DESPESAS GERENCIAIS - Custo variavel - Expense
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 3 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 3.
            mycon = Classe.ConexaoBanco();
            // Type 3 rows follow the type 2 separator, or the type 1 separator when type 2 read no
            // accounts, since an empty group leaves nothing behind.
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            // The same year text is bound in every block, so all ten groups cover the same twelve
            // months, from '01/01/' || :ano to '01/12/' || :ano.
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                // Opens the connection for this block only.
                mycon.Open();
                OracleDataReader reader6 = Classe.DBReader();
                reader6 = cmd.ExecuteReader();
                // If no account has type 3, this block adds neither rows nor a separator, and the
                // grid goes straight from the previous group to the next one.
                while (reader6.Read())
                {
                    // With a format made only of 9s, to_char leaves out the leading zero, so a
                    // year total of 0 arrives as text such as ',00' under comma decimals and
                    // parses to 0, while -0,01 parses to -0.01 and is shown; the test is for
                    // exactly zero, with no tolerance.
                    mostra_grupo = "";
                    // Hides accounts of type 3 whose year total is zero.
                    if (Convert.ToDouble(reader6["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader6["codigo"] + "\t"
                        + reader6["titulo"] + "\t"
                        + reader6["tipo_conta"] + "\t"
                        + reader6["janeiro"] + "\t"
                        + reader6["fevereiro"] + "\t"
                        + reader6["março"] + "\t"
                        + reader6["abril"] + "\t"
                        + reader6["maio"] + "\t"
                        + reader6["junho"] + "\t"
                        + reader6["julho"] + "\t"
                        + reader6["agosto"] + "\t"
                        + reader6["setembro"] + "\t"
                        + reader6["outubro"] + "\t"
                        + reader6["novembro"] + "\t"
                        + reader6["dezembro"] + "\t"
                        + reader6["anual"];
                        // A shown type 3 row looks like any other account row; nothing in the row
                        // itself records which block produced it.
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 3 summary rows to the totals.
                    if (reader6["tipo_conta"].ToString() == "S")
                    {
                        // Worked example of the 'A'/'S' rule: if F_ULTIMO_NIVEL returns 7 for the
                        // company, a seven-character code is 'A' and is left out here, while a
                        // three-character code is 'S' and is added.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader6["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader6["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader6["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader6["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader6["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader6["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader6["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader6["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader6["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader6["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader6["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader6["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader6["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // By the time an error reaches this catch, the type 1 and type 2 groups with their
                // separators are already in the grid.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 3 group.
            if (tem_registro == 1)
            {
                fg.AddItem("");
            }

            // Reset before type 5 so that the next separator depends on type 5 accounts alone.
            tem_registro = 0;

            // Deduções sobre serviços - INSS - Expense
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 5 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 5. It comes before type 8, type 7 and the others, so the grid follows
            // this block order rather than the number order.
            mycon = Classe.ConexaoBanco();
            // Every block asks Classe.ConexaoBanco() for a new connection, so a full run opens up
            // to ten connections in sequence, one per account type.
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader4 = Classe.DBReader();
                reader4 = cmd.ExecuteReader();
                // Read moves forward one account at a time and is never rewound, so each row is
                // seen once by the zero test, the grid and the totals.
                while (reader4.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 5 whose year total is zero.
                    if (Convert.ToDouble(reader4["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader4["codigo"] + "\t"
                        + reader4["titulo"] + "\t"
                        + reader4["tipo_conta"] + "\t"
                        + reader4["janeiro"] + "\t"
                        + reader4["fevereiro"] + "\t"
                        + reader4["março"] + "\t"
                        + reader4["abril"] + "\t"
                        + reader4["maio"] + "\t"
                        + reader4["junho"] + "\t"
                        + reader4["julho"] + "\t"
                        + reader4["agosto"] + "\t"
                        + reader4["setembro"] + "\t"
                        + reader4["outubro"] + "\t"
                        + reader4["novembro"] + "\t"
                        + reader4["dezembro"] + "\t"
                        + reader4["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 5 summary rows to the totals.
                    if (reader4["tipo_conta"].ToString() == "S")
                    {
                        totsoma1 = totsoma1 + Convert.ToDouble(reader4["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader4["fevereiro"]);
                        // The reader is indexed by the select-list aliases, so the name here must
                        // keep the ç of março to find the March column.
                        totsoma3 = totsoma3 + Convert.ToDouble(reader4["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader4["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader4["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader4["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader4["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader4["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader4["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader4["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader4["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader4["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader4["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // A failure in this block leaves the first three groups on screen; the type 5 rows
                // read before the error stay too, with no separator after them.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 5 group.
            if (tem_registro == 1)
            {
                // After this block the grid holds at most four separators, one for each of types
                // 1, 2, 3 and 5 that read accounts.
                fg.AddItem("");
            }

            tem_registro = 0;

            // CUSTO DOS SERVIÇOS - Custo funcional - Expense
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 8 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 8.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            // tbAno.Text is bound exactly as typed, so a year with a blank before it gives '01/07/
            // 2024' for July, and the function receives that text as it is.
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                // If the database cannot be reached, Open throws, the catch disposes the unopened
                // connection and returns, and types 8, 7, 9, 6, 4 and 10 are never read.
                mycon.Open();
                OracleDataReader reader5 = Classe.DBReader();
                reader5 = cmd.ExecuteReader();
                // The group by includes titulo, so if the plan holds one code under two different
                // titles, each title becomes its own row with its own balances.
                while (reader5.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 8 whose year total is zero.
                    if (Convert.ToDouble(reader5["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader5["codigo"] + "\t"
                        + reader5["titulo"] + "\t"
                        + reader5["tipo_conta"] + "\t"
                        + reader5["janeiro"] + "\t"
                        + reader5["fevereiro"] + "\t"
                        + reader5["março"] + "\t"
                        + reader5["abril"] + "\t"
                        + reader5["maio"] + "\t"
                        + reader5["junho"] + "\t"
                        + reader5["julho"] + "\t"
                        + reader5["agosto"] + "\t"
                        + reader5["setembro"] + "\t"
                        + reader5["outubro"] + "\t"
                        + reader5["novembro"] + "\t"
                        + reader5["dezembro"] + "\t"
                        + reader5["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 8 summary rows to the totals.
                    if (reader5["tipo_conta"].ToString() == "S")
                    {
                        // Type 8 summary rows join the same totsoma variables as every other
                        // group; each value is added with the sign the database gave it, so
                        // RESULTADO is a plain signed sum across all groups.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader5["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader5["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader5["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader5["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader5["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader5["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader5["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader5["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader5["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader5["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader5["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader5["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader5["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 8 group.
            if (tem_registro == 1)
            {
                // After this block the grid holds at most five separators, for types 1, 2, 3, 5
                // and 8.
                fg.AddItem("");
            }

            tem_registro = 0;

            // Conta analitica nova = Gratuity or discount
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 7 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 7.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader13 = Classe.DBReader();
                reader13 = cmd.ExecuteReader();
                // Plan rows that repeat the same code and title collapse into one grid row, and
                // sum() adds the function's value once per repeated row, so two identical rows
                // double every balance shown.
                while (reader13.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 7 whose year total is zero.
                    if (Convert.ToDouble(reader13["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader13["codigo"] + "\t"
                        + reader13["titulo"] + "\t"
                        + reader13["tipo_conta"] + "\t"
                        + reader13["janeiro"] + "\t"
                        + reader13["fevereiro"] + "\t"
                        + reader13["março"] + "\t"
                        + reader13["abril"] + "\t"
                        + reader13["maio"] + "\t"
                        + reader13["junho"] + "\t"
                        + reader13["julho"] + "\t"
                        + reader13["agosto"] + "\t"
                        + reader13["setembro"] + "\t"
                        + reader13["outubro"] + "\t"
                        + reader13["novembro"] + "\t"
                        + reader13["dezembro"] + "\t"
                        + reader13["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 7 summary rows to the totals.
                    if (reader13["tipo_conta"].ToString() == "S")
                    {
                        // The comparison with "S" is exact and case-sensitive, so it matches only
                        // because the query's decode produces an upper-case 'S'; changing the
                        // letters in the decode means changing every one of these tests.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader13["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader13["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader13["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader13["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader13["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader13["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader13["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader13["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader13["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader13["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader13["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader13["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader13["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // An error here keeps the groups of types 1, 2, 3, 5 and 8 on screen and discards
                // every total gathered so far, since the totals reach the grid only in the final
                // line.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 7 group.
            if (tem_registro == 1)
            {
                // After type 7 the grid holds at most six separators.
                fg.AddItem("");
            }
            tem_registro = 0;

            //(+-) - Conta analitica nova = Others Leasing assets
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 9 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 9.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader11 = Classe.DBReader();
                reader11 = cmd.ExecuteReader();
                while (reader11.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 9 whose year total is zero.
                    if (Convert.ToDouble(reader11["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader11["codigo"] + "\t"
                        + reader11["titulo"] + "\t"
                        + reader11["tipo_conta"] + "\t"
                        + reader11["janeiro"] + "\t"
                        + reader11["fevereiro"] + "\t"
                        + reader11["março"] + "\t"
                        + reader11["abril"] + "\t"
                        + reader11["maio"] + "\t"
                        + reader11["junho"] + "\t"
                        + reader11["julho"] + "\t"
                        + reader11["agosto"] + "\t"
                        + reader11["setembro"] + "\t"
                        + reader11["outubro"] + "\t"
                        + reader11["novembro"] + "\t"
                        + reader11["dezembro"] + "\t"
                        + reader11["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 9 summary rows to the totals.
                    if (reader11["tipo_conta"].ToString() == "S")
                    {
                        // By this point the totals hold the summary rows of six groups, types 1,
                        // 2, 3, 5, 8 and 7, and this block adds the seventh.
                        totsoma1 = totsoma1 + Convert.ToDouble(reader11["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader11["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader11["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader11["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader11["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader11["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader11["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader11["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader11["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader11["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader11["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader11["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader11["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 9 group.
            if (tem_registro == 1)
            {
                // After type 9 the grid holds at most seven separators.
                fg.AddItem("");
            }

            tem_registro = 0;

            //conta analitica nova = PERDA SOBRE ERRO BAIXA DE ESTOQUE
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 6 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 6.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader10 = Classe.DBReader();
                reader10 = cmd.ExecuteReader();
                while (reader10.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 6 whose year total is zero.
                    if (Convert.ToDouble(reader10["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader10["codigo"] + "\t"
                        + reader10["titulo"] + "\t"
                        + reader10["tipo_conta"] + "\t"
                        + reader10["janeiro"] + "\t"
                        + reader10["fevereiro"] + "\t"
                        + reader10["março"] + "\t"
                        + reader10["abril"] + "\t"
                        + reader10["maio"] + "\t"
                        + reader10["junho"] + "\t"
                        + reader10["julho"] + "\t"
                        + reader10["agosto"] + "\t"
                        + reader10["setembro"] + "\t"
                        + reader10["outubro"] + "\t"
                        + reader10["novembro"] + "\t"
                        + reader10["dezembro"] + "\t"
                        + reader10["anual"];
                        // When type 9 read accounts, type 6 rows appear after its separator,
                        // making type 6 the eighth group in the grid.
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 6 summary rows to the totals.
                    if (reader10["tipo_conta"].ToString() == "S")
                    {
                        totsoma1 = totsoma1 + Convert.ToDouble(reader10["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader10["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader10["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader10["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader10["maio"]);
                        // Each month is parsed and added on its own, so a summary row whose June
                        // text cannot be parsed has already added January to May to the totals
                        // before the exception; the return then discards those totals along with
                        // the rest.
                        totsoma6 = totsoma6 + Convert.ToDouble(reader10["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader10["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader10["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader10["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader10["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader10["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader10["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader10["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // Adds the blank separator after the type 6 group.
            if (tem_registro == 1)
            {
                // This is the last separator added after a single group; the type 4 block that
                // follows has no separator step of its own.
                fg.AddItem("");
            }
            // This is the last reset, so the flag is not cleared between the type 4 and type 10
            // blocks below.
            tem_registro = 0;

            //Conta analitica nova = Lossis on daily net sales
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 4 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 4.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader14 = Classe.DBReader();
                reader14 = cmd.ExecuteReader();
                while (reader14.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 4 whose year total is zero.
                    if (Convert.ToDouble(reader14["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader14["codigo"] + "\t"
                        + reader14["titulo"] + "\t"
                        + reader14["tipo_conta"] + "\t"
                        + reader14["janeiro"] + "\t"
                        + reader14["fevereiro"] + "\t"
                        + reader14["março"] + "\t"
                        + reader14["abril"] + "\t"
                        + reader14["maio"] + "\t"
                        + reader14["junho"] + "\t"
                        + reader14["julho"] + "\t"
                        + reader14["agosto"] + "\t"
                        + reader14["setembro"] + "\t"
                        + reader14["outubro"] + "\t"
                        + reader14["novembro"] + "\t"
                        + reader14["dezembro"] + "\t"
                        + reader14["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    // Type 4 sets the same flag but nothing checks it right after its block, so
                    // its value carries into the type 10 block and into the blank row before
                    // RESULTADO.
                    tem_registro = 1;
                    // Adds the type 4 summary rows to the totals.
                    if (reader14["tipo_conta"].ToString() == "S")
                    {
                        totsoma1 = totsoma1 + Convert.ToDouble(reader14["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader14["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader14["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader14["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader14["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader14["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader14["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader14["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader14["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader14["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader14["novembro"]);
                        totsoma12 = totsoma12 + Convert.ToDouble(reader14["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader14["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            // After these releases the code goes straight to the type 10 query: no blank row
            // follows the type 4 accounts, so they run directly into the type 10 accounts.
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            //Conta analitica nova = Non-operating Expenses
            query = "select codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, to_char(sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/01/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/02/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/03/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/04/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/05/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/06/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/07/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/08/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/09/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/10/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/11/' || :ano, codigo)) + sum(F_CONT_SALDO_DRE(null, a.empresa," + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) not in (1,2)    and 10 = f_cont_tipo_conta(" + _empresa + ", codigo)   group by codigo, titulo, decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') ORDER BY to_char(a.codigo)";
            // Account type 10, the last group before the totals line.
            mycon = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(query);
            cmd.Connection = mycon;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                mycon.Open();
                OracleDataReader reader8 = Classe.DBReader();
                reader8 = cmd.ExecuteReader();
                while (reader8.Read())
                {
                    mostra_grupo = "";
                    // Hides accounts of type 10 whose year total is zero.
                    if (Convert.ToDouble(reader8["anual"]) != 0)
                    {
                        mostra_grupo =   //GRID
                       "\t"
                        + reader8["codigo"] + "\t"
                        + reader8["titulo"] + "\t"
                        + reader8["tipo_conta"] + "\t"
                        + reader8["janeiro"] + "\t"
                        + reader8["fevereiro"] + "\t"
                        + reader8["março"] + "\t"
                        + reader8["abril"] + "\t"
                        + reader8["maio"] + "\t"
                        + reader8["junho"] + "\t"
                        + reader8["julho"] + "\t"
                        + reader8["agosto"] + "\t"
                        + reader8["setembro"] + "\t"
                        + reader8["outubro"] + "\t"
                        + reader8["novembro"] + "\t"
                        + reader8["dezembro"] + "\t"
                        + reader8["anual"];
                        fg.AddItem(mostra_grupo);
                    }
                    tem_registro = 1;
                    // Adds the type 10 summary rows to the totals.
                    if (reader8["tipo_conta"].ToString() == "S")
                    {
                        totsoma1 = totsoma1 + Convert.ToDouble(reader8["janeiro"]);
                        totsoma2 = totsoma2 + Convert.ToDouble(reader8["fevereiro"]);
                        totsoma3 = totsoma3 + Convert.ToDouble(reader8["março"]);
                        totsoma4 = totsoma4 + Convert.ToDouble(reader8["abril"]);
                        totsoma5 = totsoma5 + Convert.ToDouble(reader8["maio"]);
                        totsoma6 = totsoma6 + Convert.ToDouble(reader8["junho"]);
                        totsoma7 = totsoma7 + Convert.ToDouble(reader8["julho"]);
                        totsoma8 = totsoma8 + Convert.ToDouble(reader8["agosto"]);
                        totsoma9 = totsoma9 + Convert.ToDouble(reader8["setembro"]);
                        totsoma10 = totsoma10 + Convert.ToDouble(reader8["outubro"]);
                        totsoma11 = totsoma11 + Convert.ToDouble(reader8["novembro"]);
                        // Example: if the summary rows' December texts across all blocks were
                        // 1.000,00, -250,00 and 40,50, totsoma12 ends at 790.5 and the final line
                        // shows 790,50.
                        totsoma12 = totsoma12 + Convert.ToDouble(reader8["dezembro"]);
                        totsomaanual = totsomaanual + Convert.ToDouble(reader8["anual"]);
                    }
                }
            }
            catch (Exception ex)
            {
                // An error in this last block still loses the totals line, even though the nine
                // earlier groups are already on screen.
                cmd.Dispose();
                mycon.Dispose();
                mycon.Close();
                MessageBox.Show(ex.Message);
                return;
            }
            cmd.Dispose();
            mycon.Dispose();
            mycon.Close();

            // This blank row separates the last group from the RESULTADO line.
            if (tem_registro == 1)
            {
                // Because the flag was not reset after type 4, this row is added when either type
                // 4 or type 10 read any account, which makes nine the most separators the grid can
                // hold.
                fg.AddItem("");
            }

            // The totals are formatted for pt-BR on purpose, whatever the thread culture is. "N"
            // gives two decimals with a dot for thousands and a comma for decimals, so 1234567.5
            // becomes "1.234.567,50".
            CultureInfo ptBR = CultureInfo.GetCultureInfo("pt-BR");
            // The leading "\t\t" leaves column 0 and the code column empty and puts RESULTADO in
            // the title column and S in the type column. The tabs between the pieces place January
            // to December and then the year total in columns 4 to 16.
            string[] tot = { "\t\tRESULTADO\tS\t", totsoma1.ToString("N", ptBR), "\t", totsoma2.ToString("N", ptBR), "\t", totsoma3.ToString("N", ptBR), "\t", totsoma4.ToString("N", ptBR), "\t", totsoma5.ToString("N", ptBR), "\t", totsoma6.ToString("N", ptBR), "\t", totsoma7.ToString("N", ptBR), "\t", totsoma8.ToString("N", ptBR), "\t", totsoma9.ToString("N", ptBR), "\t", totsoma10.ToString("N", ptBR), "\t", totsoma11.ToString("N", ptBR), "\t", totsoma12.ToString("N", ptBR), "\t", totsomaanual.ToString("N", ptBR) };

            // The pieces already carry their tabs, so they are joined with no separator. Adding or
            // removing an element would shift every following value by one column.
            mostra_grupo = string.Concat(tot);
            // The totals line always uses pt-BR separators, while the account rows keep the
            // characters chosen by the database session. Example: if only types 1, 2 and 3 read
            // accounts and show 4, 2 and 5 rows, the grid ends with the header, 11 account rows, 3
            // separators and this line, 16 rows in all.
            fg.AddItem(mostra_grupo);
        }
    }
}
