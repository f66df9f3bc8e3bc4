/*
 * Shows financial indicators for the company and branch held in the connection settings, and opens
 * chart windows with the detail behind them. On load, scalar queries fill three labels with totals
 * for payable titles, receivable titles and their difference. Clicking one of those labels, or the
 * button, runs a grouped query and passes the result to a new FormGrafico, naming the X and Y
 * columns to plot. Every chart query fills the same table named Grafico in the shared DataSet and
 * keeps it in dtGrafico, so each handler first empties that table before filling it again.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormIndicadores : Form
    {
        public FormIndicadores()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Charts invoice totals per representative per month for company 1, opening the chart as a
        /// child of this form's MDI parent.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            // After the first fill dtGrafico is ds.Tables["Grafico"], so this removes its old
            // rows; the columns from earlier queries stay in the table.
            dtGrafico.Clear();
            var con = Classe.ConexaoBanco();

            // The label is month/year, the representative's fantasy name (or plain name when that
            // is null) and the code in parentheses. Each row's value is item value plus IPI, ICMS
            // substitution and surcharge, minus discount and SUFRAMA, with nvl turning null parts
            // into 0.
            var sqlGrafico = "select decode(d.nome_fantasia, null, to_char(a.emissao,'mm/yyyy')||' '||d.nome, to_char(a.emissao,'mm/yyyy')||' '||d.nome_fantasia)||' ('||a.repres||')' nome_repres, " +
                                  " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota " +
                                  " from coml_nota a, " +
                                  " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                                  " where a.empresa = 1 " +
                                  " and a.empresa = b.empresa " +
                                  " and a.filial = b.filial " +
                                  " and a.nota_fiscal = b.nota_fiscal " +
                                  " and a.serie = b.serie " +
                                  " and a.cliente = c.codigo " +
                                  " and a.repres = d.codigo " +
                                  " and c.cidade = g.codigo " +
                                  " and g.estado = h.codigo " +
                                  " and a.tipo_nota = z.codigo " +
                                  " and m.produto = b.produto " +
                                  " and m.empresa = b.empresa " +
                                  " and trunc(a.emissao) between '01/01/2014' and '31/12/2017' " +
                                  " group by decode(d.nome_fantasia, null, to_char(a.emissao,'mm/yyyy')||' '||d.nome, to_char(a.emissao,'mm/yyyy')||' '||d.nome_fantasia)||' ('||a.repres||')'  " +
                                  " order by 1";

            // The adapter opens and closes the connection itself when it finds it closed, so Fill
            // below still works after this Open and Close.
            con.Open();

            OracleCommand selectCommand = null;

            selectCommand = new OracleCommand(sqlGrafico, con)
            {
                CommandType = CommandType.Text
            };

            adapterGrafico = new OracleDataAdapter
            {
                SelectCommand = selectCommand
            };

            con.Close();

            // Fill adds these rows to the existing Grafico table, and adds any of this query's
            // columns that the table does not have yet.
            adapterGrafico.Fill(ds, "Grafico");
            dtGrafico = ds.Tables["Grafico"];
            // This is a text sort, so labels order by month digits before year.
            dtGrafico.DefaultView.Sort = "nome_repres";

            var p = new FormGrafico();
            p.MdiParent = this.MdiParent;
            p.dt = new DataTable();
            p.dt = dtGrafico;
            p.CampoX = "nome_repres";
            p.CampoY = "valor_nota";

            p.Show();
        }

        private void FormIndicadores_Load(object sender, EventArgs e)
        {
            // The session must be set before DBRetornaValor runs any query below.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // For empresa 1 and filial 2 this returns the fantasy name followed by "(1/2)", which
            // is added to the title.
            var empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            Text = this.Text + " - " + empresa + " - Versão: " + Application.ProductVersion.Trim();

            // In this to_char mask, G and D are the group and decimal separators taken from the
            // Oracle session settings. The string date bounds are also converted using the session
            // date format.
            var sql = "select to_char(sum(valor),'99G999G999G990D99')\r\n" +
                      "                           from cpag_titulo\r\n" +
                      "                           where emissao between '01/01/2016' and '31/03/2016'";

            tbCPdiario.Text = Classe.DBRetornaValor(sql);

            sql = "select to_char(sum(valor),'99G999G999G990D99')\r\n" +
                  "                           from crec_titulo\r\n" +
                  "                           where emissao between '01/01/2016' and '31/03/2016'";

            tbReceberDiario.Text = Classe.DBRetornaValor(sql);

            // Receivables minus payables. nvl makes a side with no titles count as 0, so the
            // difference still has a value when one table has no rows in the range.
            sql = "select to_char(nvl((select sum(a.valor) from crec_titulo a where a.emissao between '01/01/2016' and '31/03/2016'),0)\r\n" +
                  "                           - nvl((select sum(b.valor) from cpag_titulo b where b.emissao between '01/01/2016' and '31/03/2016'),0),'99G999G999G990D99')\r\n" +
                  "                           from dual";

            tbPagarReceberDiario.Text = Classe.DBRetornaValor(sql);
        }

        /// <summary>
        /// Charts payable titles, one point per day.
        /// </summary>
        private void tbCPdiario_Click(object sender, EventArgs e)
        {
            dtGrafico.Clear();
            var con = Classe.ConexaoBanco();

            // trunc drops the time part, so all titles issued on the same calendar day fall into
            // one row.
            var sqlGrafico = "select trunc(emissao) nome, sum(valor) valor\r\n" +
                             "                       from cpag_titulo\r\n" +
                             "                       where emissao between '01/01/2016' and '31/03/2016'\r\n" +
                             "                       group by trunc(emissao)";

            con.Open();

            OracleCommand selectCommand = null;

            selectCommand = new OracleCommand(sqlGrafico, con)
            {
                CommandType = CommandType.Text
            };

            adapterGrafico = new OracleDataAdapter
            {
                SelectCommand = selectCommand
            };

            con.Close();

            adapterGrafico.Fill(ds, "Grafico");
            dtGrafico = ds.Tables["Grafico"];
            dtGrafico.DefaultView.Sort = "nome";

            var p = new FormGrafico();
            p.dt = new DataTable();
            p.dt = dtGrafico;
            p.CampoX = "nome";
            p.CampoY = "valor";

            p.Show();
        }

        /// <summary>
        /// Same as the payable chart, but reads receivable titles.
        /// </summary>
        private void tbReceberDiario_Click(object sender, EventArgs e)
        {
            dtGrafico.Clear();
            var con = Classe.ConexaoBanco();

            var sqlGrafico = "select trunc(emissao) nome, sum(valor) valor\r\n" +
                             "                       from crec_titulo\r\n" +
                             "                       where emissao between '01/01/2016' and '31/03/2016'\r\n" +
                             "                       group by trunc(emissao)";

            con.Open();

            OracleCommand selectCommand = null;

            selectCommand = new OracleCommand(sqlGrafico, con)
            {
                CommandType = CommandType.Text
            };

            adapterGrafico = new OracleDataAdapter
            {
                SelectCommand = selectCommand
            };

            con.Close();

            adapterGrafico.Fill(ds, "Grafico");
            dtGrafico = ds.Tables["Grafico"];
            dtGrafico.DefaultView.Sort = "nome";

            var p = new FormGrafico();
            p.dt = new DataTable();
            p.dt = dtGrafico;
            p.CampoX = "nome";
            p.CampoY = "valor";

            p.Show();
        }

        /// <summary>
        /// Charts two bars, total receivable against total payable.
        /// </summary>
        private void tbPagarReceberDiario_Click(object sender, EventArgs e)
        {
            dtGrafico.Clear();
            var con = Classe.ConexaoBanco();

            // union all returns exactly two rows, one labelled 'Receber' and one labelled 'Pagar'.
            // Sorting by nome puts Pagar first.
            var sqlGrafico =
                "select 'Receber' nome, sum(valor) valor\r\n                      from crec_TITULO\r\n                      where emissao between '01/01/2016' and '31/03/2016'\r\n                      union all\r\n                      select 'Pagar' nome, sum(valor) valor\r\n                      from cpag_titulo\r\n                      where emissao between '01/01/2016' and '31/03/2016'";

            // Dropping the table means it is rebuilt with only this query's two columns, instead
            // of keeping columns left over from earlier charts.
            if (ds.Tables.Contains("Grafico"))
                ds.Tables.Remove("Grafico");

            con.Open();

            OracleCommand selectCommand = null;

            selectCommand = new OracleCommand(sqlGrafico, con)
            {
                CommandType = CommandType.Text
            };

            adapterGrafico = new OracleDataAdapter
            {
                SelectCommand = selectCommand
            };

            con.Close();

            adapterGrafico.Fill(ds, "Grafico");
            dtGrafico = ds.Tables["Grafico"];
            dtGrafico.DefaultView.Sort = "nome";

            var p = new FormGrafico();
            p.dt = new DataTable();
            p.dt = dtGrafico;
            p.CampoX = "nome";
            p.CampoY = "valor";

            p.Show();
        }
    }
}
