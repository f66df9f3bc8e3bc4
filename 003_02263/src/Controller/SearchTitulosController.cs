/*
 * Lists receivable titulos with situacao 0 or 11 together with the client name, optionally limited
 * to a due-date range and to one client code. The rows fill a ListView. It also fills a combo box
 * with every client from v_coml_cliente, showing the name and holding the code as its value.
 */
using System;
using System.Linq;
using System.Text;
using ClasseBelvebex;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace _02263.Controller
{
    class SearchTitulosController
    {
        private Belvebex.Utilitarium _util;
        private BancoDados _db;


        /// <summary>
        /// Both helper objects share the one connection string.
        /// </summary>
        public SearchTitulosController(string _conn)
        {
            _db = new BancoDados(_conn);
            _util = new Belvebex.Utilitarium(_conn);
        }

        /// <summary>
        /// Doubles single quotes so the value stays inside its quoted literal; null stays null.
        /// </summary>
        private static string Sql(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }


        public void LoadData(ListView lvl, string beginDate, string endDate, string cliente)
        {
            lvl.Items.Clear();

            StringBuilder build = new StringBuilder();
            build.Append(@"SELECT c.nome, a.filial, a.empresa, a.titulo, a.vencto, a.valor, a.saldo
                            FROM crec_titulo a, v_coml_cliente c
                            WHERE a.cliente = c.codigo
                            and a.situacao in (0, 11) ");

            // Both dates must differ from "  /  /" for the range to apply.
            if (!beginDate.Equals("  /  /") && !endDate.Equals("  /  /"))
            {
                // The dates are converted with an explicit day/month/year format, as in the
                // other searches, rather than the session date format of the database.
                build.Append(" and a.vencto between to_date('" + Sql(beginDate) + "', 'DD/MM/RRRR') and to_date('" + Sql(endDate) + "', 'DD/MM/RRRR')");
            }

            // Null or empty means all clients. The value compared is the client code, as held by
            // the combo's value column.
            if (!string.IsNullOrEmpty(cliente))
            {
                build.Append(" and c.codigo = '" + Sql(cliente) + "'");
            }



            // The using statement covers the whole if/else, so the reader is disposed after the
            // rows are read or the warning is shown.
            using (OracleDataReader rd = _db.DataReader(build.ToString()))

            if (!rd.HasRows)
                MessageBox.Show("Não existem registros no periodo selecionado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            else
            {
                while (rd.Read())
                {
                    // The cells follow the order of these Add calls, not the SELECT's, so empresa
                    // comes before filial here.
                    ListViewItem item = new ListViewItem(rd["nome"].ToString());
                    item.SubItems.Add(rd["empresa"].ToString());
                    item.SubItems.Add(rd["filial"].ToString());
                    item.SubItems.Add(rd["titulo"].ToString());

                    try
                    {
                        // A NULL vencto reads as "", which fails conversion and leaves the cell
                        // blank.
                        item.SubItems.Add(Convert.ToDateTime(rd["vencto"].ToString()).Date.ToString("d"));
                    }
                    catch { item.SubItems.Add(""); }                    
                    item.SubItems.Add(rd["valor"].ToString());
                    item.SubItems.Add(rd["saldo"].ToString());
                    lvl.Items.Add(item);
                }
            }

        }


        public void LoadCombos(ComboBox cbx)
        {
            _util.CreateCombo(cbx, "SELECT codigo, nome FROM v_coml_cliente", "nome", "codigo");
        }


    }//fim Titulo
}
