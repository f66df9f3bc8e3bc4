/*
 * Builds a yearly income-statement style grid from the Oracle chart of accounts, with one column
 * per month and a yearly total per account. DRE_modelo2 first clears and restyles the fg grid,
 * then composes a SQL query whose group filter comes from tbGrupos and whose year comes from
 * tbAno. It reads every account row, shows only accounts with some nonzero balance, and keeps
 * running monthly sums of the 'S' type rows. Those sums become a final RESULTADO row. The two
 * button handlers below run the other report builders, DRE and DRE_financeiro, with the same grid.
 */
using C1.Win.C1FlexGrid;
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace Belvebex.View
{
    public partial class FormDREContabil : Form
    {
        #region Relatorio

        #region Modelo DRE Contabil Ano
        
        /// <summary>
        /// Rebuilds fg from scratch on each call, so the rows, column setup and totals from a
        /// previous run do not carry over. Every account row and the closing RESULTADO row come
        /// from one database pass.
        /// </summary>
        private void DRE_modelo2()
        {
            int i;
            // Walks from the last row down to 1 so that removing a row never shifts the index of a
            // row still to be removed. Row 0 is kept because it holds the column headers.
            for (i = fg.Rows.Count - 1; i > 0; i--)
            {
                fg.RemoveItem(i);
            }
            // Sets the grid appearance and registers several named styles. The names pair a
            // background colour (White, SkyBlue) with a red or blue text colour.
            fg.Styles.Normal.Border.Style = BorderStyleEnum.Flat;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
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
            // Owner-draw mode routes cell painting through _flex_OwnerDrawCell, which is attached
            // here.
            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.OwnerDrawCell += new OwnerDrawCellEventHandler(this._flex_OwnerDrawCell);
            fg.VisualStyle = VisualStyle.Office2010Blue;
            // configurar linhas e colunas
            fg.Cols.Count = 18;
            // Column 0 is left without a header. The data rows and the result row leave it empty
            // as well, because each of their strings starts with a tab.
            fg[0, 1] = "Código";
            fg[0, 2] = "Classificação";
            fg[0, 3] = "Título";
            fg[0, 4] = "Tipo";
            fg[0, 5] = "Janeiro";
            fg[0, 6] = "Fevereiro";
            fg[0, 7] = "Março";
            fg[0, 8] = "Abril";
            fg[0, 9] = "Maio";
            fg[0, 10] = "Junho";
            fg[0, 11] = "Julho";
            fg[0, 12] = "Agosto";
            fg[0, 13] = "Setembro";
            fg[0, 14] = "Outubro";
            fg[0, 15] = "Novembro";
            fg[0, 16] = "Dezembro";
            fg[0, 17] = "Anual";

            // The twelve month columns and the yearly column share the same width of 110.
            fg.Cols[1].Width = 50;
            fg.Cols[2].Width = 80;
            fg.Cols[3].Width = 300;
            fg.Cols[4].Width = 50;
            fg.Cols[5].Width = 110;
            fg.Cols[6].Width = 110;
            fg.Cols[7].Width = 110;
            fg.Cols[8].Width = 110;
            fg.Cols[9].Width = 110;
            fg.Cols[10].Width = 110;
            fg.Cols[11].Width = 110;
            fg.Cols[12].Width = 110;
            fg.Cols[13].Width = 110;
            fg.Cols[14].Width = 110;
            fg.Cols[15].Width = 110;
            fg.Cols[16].Width = 110;
            fg.Cols[17].Width = 110;

            // Turns off sorting, adding, deleting and editing, so the grid is a read-only report
            // and the row order stays as the query returns it.
            fg.Cols[2].TextAlign = TextAlignEnum.LeftCenter; 
            fg.AllowSorting = AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            fg.AllowEditing = false;

            string be = "";
            string texto = "";
            string texto2 = "";
            int emp = 0;
            double total = 0;
            double mes1 = 0;
            double mes2 = 0;
            double mes3 = 0;
            double mes4 = 0;
            double mes5 = 0;
            double mes6 = 0;
            double mes7 = 0;
            double mes8 = 0;
            double mes9 = 0;
            double mes10 = 0;
            double mes11 = 0;
            double mes12 = 0;

            // Splits the comma-separated group list from tbGrupos. Each entry later becomes a bind
            // variable, so the number of groups can vary.
            string[] grupos = tbGrupos.Text.Split(',');
            string gruposSql = "";
            // Builds one placeholder per group. For the input "3,4" this gives ":g0, :g1", which
            // fills the IN list on substr(codigo,1,1), so only accounts whose code starts with 3
            // or 4 are selected.
            for (int g = 0; g < grupos.Length; g++)
                gruposSql += (g > 0 ? ", " : "") + ":g" + g;

            // The decode indents each title by nivel: level 1 gets no space, levels 2 to 5 get one
            // to four spaces, and any other level gets five. Each month column sums
            // F_CONT_SALDO_DRE for the first day of that month, built as '01/MM/' joined to :ano.
            // The anual column adds the same twelve monthly sums together. tipo_conta is 'A' when
            // the code length equals F_ULTIMO_NIVEL for the company, and 'S' otherwise. to_char
            // returns the amounts as formatted text.
            texto = " select a.reduzido, codigo, " +
                    "         decode(nivel, 1, titulo,  " +
                    "                       2, ' '||titulo,  " +
                    "                       3, '  '||titulo, " +
                    "                       4, '   '||titulo, " +
                    "                       5, '    '||titulo, '     '||titulo) titulo, " +
                    "         decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S') tipo_conta,  a.nivel, " +                 
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, "+ _filial+",'01/01/' || :ano, codigo)), '999G999G999D99') janeiro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/02/' || :ano, codigo)), '999G999G999D99') fevereiro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/03/' || :ano, codigo)), '999G999G999D99') março, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/04/' || :ano, codigo)), '999G999G999D99') abril, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/05/' || :ano, codigo)), '999G999G999D99') maio, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/06/' || :ano, codigo)), '999G999G999D99') junho, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/07/' || :ano, codigo)), '999G999G999D99') julho, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/08/' || :ano, codigo)), '999G999G999D99') agosto, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/09/' || :ano, codigo)), '999G999G999D99') setembro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/10/' || :ano, codigo)), '999G999G999D99') outubro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/11/' || :ano, codigo)), '999G999G999D99') novembro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') dezembro, " +
                     "to_char(sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/01/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/02/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/03/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/04/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/05/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/06/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/07/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/08/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/09/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/10/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/11/' || :ano, codigo)) + " +
                     " sum(F_CONT_SALDO_DRE(null, a.empresa, " + _filial + ",'01/12/' || :ano, codigo)), '999G999G999D99') anual " +


                    "from cont_plano_contas a where a.empresa =  " + _empresa + "  and substr(codigo,1,1) in (" + gruposSql + ") " +
                    "group by a.reduzido, codigo, decode(nivel, 1, titulo,  " +
                    "                                           2, ' '||titulo,  " +
                    "                                           3, '  '||titulo,  " +
                    "                                           4, '   '||titulo,  " +
                    "                                           5, '    '||titulo, '     '||titulo), " +
                    "         decode(length(codigo), F_ULTIMO_NIVEL(a.empresa), 'A', 'S'), a.nivel " +
                    "ORDER BY to_char(a.codigo)";

            // The connection and the command come from Classe helpers. The command text is
            // attached here, and the connection is opened later inside the try block.
            System.Data.OracleClient.OracleConnection Conn = Classe.ConexaoBanco();
            System.Data.OracleClient.OracleCommand cmd = Classe.ConexaoComando(texto);
            cmd.Connection = Conn;
            cmd.CommandType = System.Data.CommandType.Text;
            // The year is bound by name, so the text in tbAno is joined to every '01/MM/' prefix
            // in the query.
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            // Binds g0, g1 and so on in the same order as the placeholders. Each value has
            // surrounding spaces and single quotes trimmed, so "'3', '4'" binds the same values as
            // "3,4".
            for (int g = 0; g < grupos.Length; g++)
                cmd.Parameters.AddWithValue("g" + g, grupos[g].Trim().Trim('\''));

            // Any failure while opening, reading or converting values shows the message. Rows
            // already added to the grid stay there, and the code after the catch still runs.
            try
            {
                Conn.Open();
                System.Data.OracleClient.OracleDataReader Ler = Classe.DBReader();
                Ler = cmd.ExecuteReader();

                // Each record is one account. be is reset so that a skipped account leaves no text
                // from the previous record.
                while (Ler.Read())
                {
                    be = "";
                    // The thirteen amounts are converted to double only to test them for zero. The
                    // grid row further down shows the text that to_char returned.
                    double anual = System.Convert.ToDouble(Ler["anual"]);
                    double janeiro = System.Convert.ToDouble(Ler["janeiro"]);
                    double fevereiro = System.Convert.ToDouble(Ler["fevereiro"]);
                    double mar = System.Convert.ToDouble(Ler["março"]);
                    double abril = System.Convert.ToDouble(Ler["abril"]);
                    double maio = System.Convert.ToDouble(Ler["maio"]);
                    double junho = System.Convert.ToDouble(Ler["junho"]);
                    double julho = System.Convert.ToDouble(Ler["julho"]);
                    double agosto = System.Convert.ToDouble(Ler["agosto"]);
                    double setembro = System.Convert.ToDouble(Ler["setembro"]);
                    double outubro = System.Convert.ToDouble(Ler["outubro"]);
                    double novembro = System.Convert.ToDouble(Ler["novembro"]);
                    double dezembro = System.Convert.ToDouble(Ler["dezembro"]);

                    // An account is shown only if at least one of its thirteen amounts is nonzero.
                    // If all of them are zero, nothing is added for it.
                    if (anual != 0 || 
                         janeiro != 0 ||
                         fevereiro != 0 ||
                         mar != 0 ||
                         abril != 0 ||
                         maio != 0 ||
                         junho != 0 ||
                         julho != 0 ||
                         agosto != 0 ||
                         setembro != 0 ||
                         outubro != 0 ||
                         novembro != 0 ||
                         dezembro != 0
                        )
                    {
                        // Builds a tab-separated row. The leading tab keeps column 0 empty, so
                        // reduzido lands in column 1 and anual lands in column 17, matching the
                        // headers.
                        be = "\t" + Ler["reduzido"] + "\t" +
                            Ler["codigo"] + "\t" +
                            Ler["titulo"] + "\t" +
                            Ler["tipo_conta"] + "\t" +
                            Ler["janeiro"] + "\t" +
                            Ler["fevereiro"] + "\t" +
                            Ler["março"] + "\t" +
                            Ler["abril"] + "\t" +
                            Ler["maio"] + "\t" +
                            Ler["junho"] + "\t" +
                            Ler["julho"] + "\t" +
                            Ler["agosto"] + "\t" +
                            Ler["setembro"] + "\t" +
                            Ler["outubro"] + "\t" +
                            Ler["novembro"] + "\t" +
                            Ler["dezembro"] + "\t" +
                            Ler["anual"] ;
                        // AddItem appends the row below the existing ones, in the order the query
                        // returns the accounts, which is by code.
                        fg.AddItem(be);
                    }

                    // Marks that at least one record was read, even when that record was not
                    // shown.
                    emp = 1;
                    
                    // Only 'S' accounts feed the monthly and yearly totals. Hidden 'S' rows add
                    // nothing to them, because all of their values are zero.
                    if (Ler["tipo_conta"].ToString() == "S")
                    {
                        mes1 = mes1 + System.Convert.ToDouble(Ler["janeiro"]);
                        mes2 = mes2 + System.Convert.ToDouble(Ler["fevereiro"]);
                        mes3 = mes3 + System.Convert.ToDouble(Ler["março"]);
                        mes4 = mes4 + System.Convert.ToDouble(Ler["abril"]);
                        mes5 = mes5 + System.Convert.ToDouble(Ler["maio"]);
                        mes6 = mes6 + System.Convert.ToDouble(Ler["junho"]);
                        mes7 = mes7 + System.Convert.ToDouble(Ler["julho"]);
                        mes8 = mes8 + System.Convert.ToDouble(Ler["agosto"]);
                        mes9 = mes9 + System.Convert.ToDouble(Ler["setembro"]);
                        mes10 = mes10 + System.Convert.ToDouble(Ler["outubro"]);
                        mes11 = mes11 + System.Convert.ToDouble(Ler["novembro"]);
                        mes12 = mes12 + System.Convert.ToDouble(Ler["dezembro"]);
                        total = total + System.Convert.ToDouble(Ler["anual"]);
                    }

                }
            }
            catch (Exception ex)
            {
                // Shows the error message and releases the command and the connection.
                MessageBox.Show(ex.Message);
                cmd.Dispose();
                Conn.Dispose();
                Conn.Close();
            }

            // Releases the command and the connection after a normal read.
            cmd.Dispose();
            Conn.Dispose();
            Conn.Close();

            // Adds a row built from texto2 before the result row. This happens only when the query
            // returned at least one record.
            if (emp == 1)
                fg.AddItem(texto2);

            // The two leading tabs put "RESULTADO" in column 2, leave columns 3 and 4 blank, and
            // place the totals in columns 5 to 17. The pt-BR "N" format uses a dot for thousands,
            // a comma for decimals and two decimal places, so 1234.5 is shown as "1.234,50".
            texto = "\t\t"+
                    "RESULTADO" + "\t" +
                    " " + "\t" +
                    " " + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes1 ) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes2) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes3) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes4) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes5) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes6) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes7) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes8) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes9) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes10) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes11) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", mes12) + "\t" +
                    string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", total);
            // The result row is always added last, even when no accounts were read, in which case
            // every total shows as zero.
            fg.AddItem(texto);
        }
        #endregion
        
        #region Modelo2
        /// <summary>
        /// Shows the wait cursor, on the form and as Cursor.Current, while DRE() builds the report,
        /// and then sets both back to the default.
        /// </summary>
        private void BtGerarConsulta_1_Click(System.Object sender, System.EventArgs e)
        {
            Cursor = Cursors.WaitCursor;
            Cursor.Current = this.Cursor;
            DRE();
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
        }
        #endregion
        #endregion

        /// <summary>
        /// Builds the report through DRE_financeiro.
        /// </summary>
        private void btDREFinanceiro_Click(object sender, EventArgs e)
        {
            DRE_financeiro();
        }
    }
}
