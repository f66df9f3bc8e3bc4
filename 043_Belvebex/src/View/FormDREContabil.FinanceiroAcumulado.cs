/*
 * Builds an annual income-statement view for the year typed in tbAno on the fg grid. It clears the
 * grid, sets styles and five columns, then runs four Oracle queries in a fixed order: unassigned
 * revenue, revenue per account, expense per account, then unassigned expenses. Each query opens
 * and releases its own connection and adds tab-separated rows. A running total of the rows typed
 * 'S' is carried across all four queries and written as a final RESULTADO row.
 */
using System;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using Telerik.WinControls;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1List;
using System.ServiceProcess;
using System.Data.OracleClient;
using ClasseBelvebex;
using System.Net.Http.Headers;
using System.Net.Http;
using Newtonsoft.Json;
using System.Globalization;
using System.Drawing.Printing;
namespace Belvebex.View
{
    public partial class FormDREContabil : Form
    {
        private void DRE_financeiro()
        {
            int i;
            // Removes rows from the bottom up to row 1, so row 0 (the header) stays and deleting
            // one row never shifts the index of a row still to be removed.
            for (i = fg.Rows.Count - 1; i > 0; i--)
            {
                fg.RemoveItem(i);
            }

            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            fg.Styles.Add("Vermelho").ForeColor = Color.Red;
            fg.Styles.Add("Azul").ForeColor = Color.Blue;
            fg.Styles.Add("Branco2v").BackColor = System.Drawing.Color.White;
            fg.Styles.Add("Branco2v").ForeColor = System.Drawing.Color.Red;
            fg.Styles.Add("Branco2a").BackColor = System.Drawing.Color.White;
            fg.Styles.Add("Branco2a").ForeColor = System.Drawing.Color.Blue;
            fg.Styles.Add("Azul2v").BackColor = System.Drawing.Color.SkyBlue;
            fg.Styles.Add("Azul2v").ForeColor = System.Drawing.Color.Red;
            fg.Styles.Add("Azul2a").BackColor = System.Drawing.Color.SkyBlue;
            fg.Styles.Add("Azul2a").ForeColor = System.Drawing.Color.Blue;
            fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
            fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.SkyBlue;
            // Owner-draw mode sends cell painting through _flex_OwnerDrawCell; the named styles
            // above can be looked up by name from there.
            fg.DrawMode = DrawModeEnum.OwnerDraw;
            fg.OwnerDrawCell += new OwnerDrawCellEventHandler(_flex_OwnerDrawCell);
            fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue;

            // Column 0 is left without a header; every added line starts with a tab, so its first
            // field lands empty in column 0 and the data fills columns 1 to 4.
            fg.Cols.Count = 5;
            fg[0, 1] = "Código";
            fg[0, 2] = "Título";
            fg[0, 3] = "Tipo";
            fg[0, 4] = "Anual";


            fg.Cols[1].Width = 80;
            fg.Cols[2].Width = 250;
            fg.Cols[3].Width = 50;
            fg.Cols[4].Width = 110;

            fg.AllowEditing = false;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            fg.AllowEditing = false;

            string sql;
            string lcLinha;
            int acheiReg = 0;
            // Accumulates across all four queries and is never reset between them, so the
            // RESULTADO row reflects every 'S' row shown.
            double totalGeral = 0;

            // _empresa and _filial are joined into the SQL text, while the year is bound as :ano.
            // With ano 2023 and a day/month/year date format, the range is '01/01/2023' to
            // last_day('01/12/2023'), that is 31/12/2023. Passing 0 as the account code gives the
            // single hard-coded 'Receitas sem Conta de Custos' row from dual.
            sql = "select  0 codigo, 'Receitas sem Conta de Custos' titulo, 'S' tipo_conta,  to_char(f_cust_valor_dre(" + _empresa + "," + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), 0, 1, 2, -1), '999G999G999D99') anual  from dual ";

            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                conexao.Open();
                OracleDataReader oraDR = Classe.DBReader();

                oraDR = cmd.ExecuteReader();
                while (oraDR.Read())
                {
                    lcLinha = "";
                    // AddItem splits this string on tabs, giving an empty column 0, then code,
                    // title, type and the formatted annual value.
                    lcLinha = "\t" + oraDR["codigo"] + "\t" + oraDR["titulo"] + "\t" + oraDR["tipo_conta"] + "\t" + oraDR["anual"];

                    fg.AddItem(lcLinha);

                    acheiReg = 1;

                     if (oraDR["tipo_conta"].ToString() == "S")
                      {
                          // anual arrives as text shaped by '999G999G999D99', so the conversion
                          // relies on the database's group and decimal characters being readable
                          // in the application's current culture.
                          totalGeral = totalGeral + Convert.ToDouble(oraDR["anual"]);
                      }
                     
                   
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: 1 " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();


            // A blank spacer row follows a section only when that section returned at least one
            // row.
            if (acheiReg == 1)
            {
                fg.AddItem("");
            }




            acheiReg = 0;
            // Rows come from cust_plano_contas above level 1. The type is 'A' when the code length
            // equals F_cust_ULTIMO_NIVEL for the company and 'S' otherwise. Accounts whose value
            // with argument 2 is not above zero are dropped. Sorting on to_char(codigo) orders
            // codes as text, so "10" comes before "2".
            sql = "select  codigo, titulo, decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta,  to_char(f_cust_valor_dre(" + _empresa + "," + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1, 2, -1), '999G999G999D99') anual  from cust_plano_contas  where empresa = " + _empresa + " and nivel > 1  and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1,  2, -1) > 0  order by to_char(codigo) ";

            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                conexao.Open();
                OracleDataReader oraDR = Classe.DBReader();

                oraDR = cmd.ExecuteReader();
                while (oraDR.Read())
                {
                    lcLinha = "";
                    lcLinha = "\t" + oraDR["codigo"] + "\t" + oraDR["titulo"] + "\t" + oraDR["tipo_conta"] + "\t" + oraDR["anual"];

                    fg.AddItem(lcLinha);

                    acheiReg = 1;

                   
                        // Only 'S' rows feed the total; rows typed 'A' are listed but not added.
                        if (oraDR["tipo_conta"].ToString() == "S")
                        {
                            totalGeral = totalGeral + Convert.ToDouble(oraDR["anual"]); 
                        }
                   

                   
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: 2 " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            if (acheiReg == 1)
            {
                fg.AddItem("");
            }


            acheiReg = 0;
            // Same query shape as the previous block, but with argument 1 instead of 2. The filter
            // keeps accounts whose raw value is above zero, and the displayed value is multiplied
            // by -1, so every row here shows as negative. Added to totalGeral, these rows
            // subtract: a 5000 'S' total from the earlier rows and a raw 3000 here give 2000.
            sql = "select  codigo, titulo, decode(length(codigo), F_cust_ULTIMO_NIVEL(empresa), 'A', 'S') tipo_conta,  to_char(f_cust_valor_dre(" + _empresa + "," + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1, 1, -1)* -1, '999G999G999D99') anual  from cust_plano_contas  where empresa = " + _empresa + " and nivel > 1  and f_cust_valor_dre(" + _empresa + ", " + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), codigo, 1,  1, -1) > 0  order by to_char(codigo) ";

            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                conexao.Open();
                OracleDataReader oraDR = Classe.DBReader();

                oraDR = cmd.ExecuteReader();
                while (oraDR.Read())
                {
                    lcLinha = "";
                    lcLinha = "\t" + oraDR["codigo"] + "\t" + oraDR["titulo"] + "\t" + oraDR["tipo_conta"] + "\t" + oraDR["anual"];

                    fg.AddItem(lcLinha);

                    acheiReg = 1;

                     if (oraDR["tipo_conta"].ToString() == "S")
                      {
                          totalGeral = totalGeral + Convert.ToDouble(oraDR["anual"]);
                      }
                   
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: 3 " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            if (acheiReg == 1)
            {
                fg.AddItem("");
            }



            acheiReg = 0;
            // The dual row for 'Despesas sem Conta de Custos' uses code 0 with argument 1 and is
            // negated like the expense accounts. It is always typed 'S', so it always reaches the
            // total.
            sql = "select  0 codigo, 'Despesas sem Conta de Custos' titulo, 'S' tipo_conta,  to_char(f_cust_valor_dre(" + _empresa + "," + _filial + ", '01/01/' || :ano, last_day('01/12/' || :ano), 0, 1, 1, -1)* -1, '999G999G999D99') anual  from dual ";

            conexao = Classe.ConexaoBanco();
            cmd = Classe.ConexaoComando(sql);
            cmd.Connection = conexao;
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.AddWithValue("ano", tbAno.Text);
            try
            {
                conexao.Open();
                OracleDataReader oraDR = Classe.DBReader();

                oraDR = cmd.ExecuteReader();
                while (oraDR.Read())
                {
                    lcLinha = "";
                    lcLinha = "\t" + oraDR["codigo"] + "\t" + oraDR["titulo"] + "\t" + oraDR["tipo_conta"] + "\t" + oraDR["anual"];

                    fg.AddItem(lcLinha);

                    acheiReg = 1;

                     if (oraDR["tipo_conta"].ToString() == "S")
                      {
                          totalGeral = totalGeral + Convert.ToDouble(oraDR["anual"]);
                      }
                   
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: 4 " + ex);
                cmd.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            cmd.Dispose();
            conexao.Dispose();
            conexao.Close();

            if (acheiReg == 1)
            {
                fg.AddItem("");
            }




            // The total is formatted with pt-BR "N", giving two decimals, '.' for thousands and
            // ',' for decimals. For example, 1234567.5 becomes "1.234.567,50". The text goes in
            // column 2 and the value in column 4, matching the other rows.
            lcLinha = "\t\tRESULTADO\tS\t" + string.Format(CultureInfo.GetCultureInfo("pt-BR"), "{0:N}", totalGeral);

            fg.AddItem(lcLinha);



        }

    }
}
