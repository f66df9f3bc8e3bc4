/*
 * Prints, charts and filters the order report form. The print button finds the first selected tab:
 * most tabs print a FlexGrid with a header built from the company label, the period and the order
 * type, while the rad grids open their own print preview. The chart button passes a prepared table
 * to a chart form, but only from the orders tab. The client and product text boxes set or reload
 * their combo boxes, with SQL lists loaded through PreencherCbo. A product group choice reloads
 * the subgroup combo.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            // ExtendLastCol stretches the last column to the page width, and ShowPreviewDialog
            // shows a preview before printing; every FlexGrid branch below shares these flags.
            var printFlags = C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog;
            // These fonts are set on fg's PrintParameters only, so they shape the orders tab
            // printout; the other FlexGrid branches print with their own grid's settings.
            fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);
            string empresa = "";
            // Builds the company label in SQL, e.g. fantasia "Loja", empresa 1, filial 2 gives
            // "Loja(1/2)". The query runs before any tab is checked, so it runs even when no
            // branch prints.
            empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            string Titulo2 = "Tipo de pedido: " + cbTipoPedido.Text;
            // Tabs are tested in this order and only the first selected one acts; if none matches,
            // nothing is printed.
            if (GuiaPedidos.IsSelected)
            {
                // In the header, tabs split the text into left, center and right sections, so
                // "Impresso em" lands on the right. In the footer, {0} and {1} become the page
                // number and page count. Convert.ToDateTime throws if a date box holds unparseable
                // text, and nothing here catches it.
                fg.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosCP.IsSelected)
            {
                // The rad grids open their own preview and receive none of the header, footer or
                // font settings above.
                radGridCP.PrintPreview();
            }
            else if (GuiaLiberacoes.IsSelected)
            {
                radGridLiberacoes.PrintPreview();
            }
            else if (GuiaMetaSegmento.IsSelected)
            {
                radGridMeta.PrintPreview();
            }
            else if (GuiaAnaliseVendas.IsSelected)
            {
                radGridAnalisedeVendas.PrintPreview();
            }
            else if (GuiaProdutos.IsSelected)
            {
                fgProduto.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos agrupados por produto no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCurvaProdutos.IsSelected)
            {
                // Unlike most branches, this one joins "Impresso em" with a single space instead
                // of two tabs, so the print time stays in the same header section as the title.
                fgCurvaProduto.PrintGrid("rel0142", printFlags, empresa + "  [0142] Relatório curva de produtos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaCurvaABCCliente.IsSelected)
            {
                // Same single-space header layout as the product curve branch above.
                fgCurvaClientes.PrintGrid("rel0142", printFlags, empresa + "  [0142] Relatório curva de clientes no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaAnaliseFamilia.IsSelected)
            {
                fgCurvaFamiliaProduto.PrintGrid("rel0142", printFlags, empresa + "  [0142] Análise família de produtos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosEmissao.IsSelected)
            {
                fgEmissao.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos emitidos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosCliente.IsSelected)
            {
                fgCliente.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por cliente no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosSituacao.IsSelected)
            {
                fgSituacao.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por situação no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosMoeda.IsSelected)
            {
                fgMoeda.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por moeda no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosCidade.IsSelected)
            {
                fgCidade.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por cidade no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosEstado.IsSelected)
            {
                fgEstado.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por estado no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaPedidosRepresentante.IsSelected)
            {
                fgRepresentante.PrintGrid("rel0142", printFlags, empresa + "  [0142] Pedidos por representante no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + Titulo2 + " - Página {0} de {1}\tBelvebex Tecnologia");
            }
        }

        private void BtGrafico_Click(object sender, EventArgs e)
        {
            // The chart form is created on every click but shown only when the orders tab is
            // selected.
            var form = new FormGrafico();
            if (this.GuiaPedidos.IsSelected)
            {
                form.dt = new DataTable();
                // form.dt ends up referencing the same dtGrafico object, so the chart reads that
                // table directly. CampoX and CampoY pass its column names as strings:
                // representative name on X, sale value on Y.
                form.dt = this.dtGrafico;
                form.CampoX = "nome_repres";
                form.CampoY = "valor_venda";
                form.Show();
            }
        }

        private void tbProduto_TextChanged(object sender, EventArgs e)
        {
            // Empty text is ignored, so clearing the box keeps the last selected product.
            if (tbProduto.TextLength > 0)
            {
                cbProduto.SelectedValue = tbProduto.Text;
            }
        }

        private void tbCliente_TextChanged(object sender, EventArgs e)
        {
            try
            {
                if (tbCliente.TextLength > 0)
                {
                    // Text made only of digits, e.g. "123", is taken as a client code and selected
                    // directly. Any other character, e.g. "12a", falls through to a name search.
                    if (tbCliente.Text.All(char.IsDigit))
                    {
                        cbCliente.SelectedValue = tbCliente.Text;
                    }
                    else
                    {
                        string sql = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' nome " +
                            " from v_coml_cliente " +
                            " where baixa is null " +
                            " and upper(decode(nome,null,nome_fantasia,nome)) like upper('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                            " order by 2";
                        Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql);
                    }
                }
                if (tbCliente.TextLength == 0)
                {
                    string consulta = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' nome " +
                        " from v_coml_cliente " +
                        " where baixa is null " +
                        " union all " +
                        " select -1 codigo, 'Todos os clientes' nome from dual " +
                        " order by 2";
                    Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", consulta);
                }
            }
            catch { }
        }

        /// <summary>
        /// Any exception, including a null SelectedValue while the combo is still being bound, is
        /// swallowed by the empty catch.
        /// </summary>
        private void cbGrupoProd_SelectedValueChanged(object sender, EventArgs e)
        {
            try
            {
                if (cbGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    string consulta = "select b.sub_grupo codigo, " +
                    "b.nome||' ('||b.sub_grupo||')' descricao " +
                    " from admm_sub_grupo b " +
                    " where b.empresa = " + _empresa +
                    " and b.grupo = '" + cbGrupoProd.SelectedValue.ToString().Replace("'", "''") + "' " +
                    " union all" +
                    " select '00000000' codigo, 'Todos' descricao from dual " +
                    " order by 2";
                    Belvebex.Default.PreencherCbo(cbSubGrupoProd, "codigo", "descricao", consulta);
                    cbSubGrupoProd.SelectedValue = "00000000";
                }
                else
                {
                    string consulta = "select b.sub_grupo codigo, " +
                        "b.nome||' ('||b.sub_grupo||')' descricao " +
                        " from admm_sub_grupo b " +
                        " where b.empresa = " + _empresa + "" +
                        " union all" +
                        " select '00000000' codigo, 'Todos' descricao from dual " +
                        " order by 2";
                    Belvebex.Default.PreencherCbo(cbSubGrupoProd, "codigo", "descricao", consulta);
                    cbSubGrupoProd.SelectedValue = "00000000";
                }
            }
            catch { }
        }

        protected override void Dispose(bool disposing)
        {
            // Designer-created components are released only on an explicit dispose (disposing
            // true), while base.Dispose always runs so the form frees its own handle.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
