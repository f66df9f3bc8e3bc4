/*
 * Loads invoice item lines from Oracle into a Telerik grid, filtered by the form's combo boxes and
 * text boxes, and keeps some of those filter controls in step with each other. FillGridCfop turns
 * each filter that is not on its "all" value into SQL conditions. It runs one query for the total
 * invoice value of the matching items, then a second for the item rows, and uses the total to give
 * each row its percentage. Change handlers on the product, client and product group controls
 * reselect or reload the combos that FillGridCfop later reads. The group summary handler sums five
 * numeric cells per grid group into its caption, and the chart button hands a data table and two
 * column names to a chart form.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Telerik.WinControls.Data;
using Telerik.WinControls.UI;
using ClasseBelvebex;
namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// The designer's component container is disposed only on the explicit path, where
        /// disposing is true. The base call runs in both cases.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Clears the grid first, so each call replaces the rows instead of adding to them. A combo
        /// value of -1, or "-1" when compared as text, means no filter. Each condition is appended
        /// to query as text starting with " and ", so it can follow the fixed WHERE clause of both
        /// statements below.
        /// </summary>
        public void FillGridCfop(Telerik.WinControls.UI.RadGridView gridView)
        {
            gridView.Rows.Clear();
            String query = "";
            String queryRepres = "";
            String queryTipoNota = "";            
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                query = query + " and a.filial = " + cbFilial.SelectedValue;
                queryRepres = queryRepres + " and a.filial = " + cbFilial.SelectedValue;
                queryTipoNota = queryTipoNota + " and a.filial = " + cbFilial.SelectedValue;
            }
            // An explicit representative in the combo wins. Only when the combo shows -1 does the
            // repres_parametro list restrict the notes, and with neither set, every representative
            // is kept.
            if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                query = query + " and a.repres = " + cbRepres.SelectedValue;
                queryRepres = queryRepres + " and a.repres = " + cbRepres.SelectedValue;
            }
            else
                if (repres_parametro.Length > 0)
                {
                    query = query + " and a.repres in(" + repres_parametro + ")";
                    queryRepres = queryRepres + " and a.repres in(" + repres_parametro + ")";
                }
            // Family follows the same precedence, and so do segment and product group further
            // down: the combo value comes first, and the parameter list applies only when the
            // combo shows its "all" value.
            if (Convert.ToInt32(cbFamiliaConsulta.SelectedValue) != -1)
            {
                query = query + " and m.familia_produto = " + cbFamiliaConsulta.SelectedValue;
            }
            else
            {
                if (familia_parametro.Length > 0)
                {
                    query = query + " and m.familia_produto in(" + familia_parametro + ")";
                }
            }
            if (Convert.ToInt32(cbMarcaConsulta.SelectedValue) != -1)
            {
                query = query + " and m.marca = " + cbMarcaConsulta.SelectedValue;
            }
            // Region is compared as quoted text, while most other combo values go into the SQL
            // unquoted.
            if (Convert.ToString(cbRegiao.SelectedValue) != "-1")
            {
                query = query + " and c.regiao_cliente = '" + cbRegiao.SelectedValue + "'";
            }
            if (Convert.ToInt32(cbRepresExterno.SelectedValue) != -1)
            {
                query = query + " and a.vendedor_externo = " + cbRepresExterno.SelectedValue;
                queryRepres = queryRepres + " and a.vendedor_externo = " + cbRepresExterno.SelectedValue;
            }
            // Any value other than -1 filters on parameter 4 of the item's CFOP. A value of 1
            // keeps items whose parameter is 'S', and every other value keeps 'N'. Because nvl
            // turns a missing parameter into 'S', a CFOP with no setting counts as 'S'.
            if (Convert.ToInt32(cbConsideraFat.SelectedValue) != -1)
            {
                if (Convert.ToInt32(cbConsideraFat.SelectedValue) == 1)
                {
                    query = query + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'S' ";
                    queryRepres = queryRepres + " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacao, 4),'S') = 'S' ";
                    queryTipoNota = queryTipoNota + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'S' ";
                }
                else
                {
                    query = query + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'N' ";
                    queryRepres = queryRepres + " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacao, 4),'S') = 'N' ";
                    queryTipoNota = queryTipoNota + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'N' ";
                }
            }
            // A value of 1 keeps notes with no linked order, where f_coml_count_pedido_nf returns
            // 0. A value of 2 keeps notes with at least one linked order. Any other value adds no
            // condition.
            if (Convert.ToInt32(cbNotaAvulsa.SelectedValue) == 1)
            {
                query = query + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) = 0";
                queryRepres = queryRepres + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) = 0";
            }
            if (Convert.ToInt32(cbNotaAvulsa.SelectedValue) == 2)
            {
                query = query + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) > 0";
                queryRepres = queryRepres + "and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) > 0";
            }

            // A value of 2 drops three kinds of note: those listed as return notes of type 'P',
            // those referenced by a complementary note marked 'A', and those whose CFOP parameter
            // 4 is 'N'. Other values add nothing.
            if (Convert.ToInt32(cbNotaDevolvida.SelectedValue) == 2)
            {
                query = query + " and a.nota_fiscal not in(select nota_devolucao from coml_nota_devolucao where nota_devolucao = a.nota_fiscal and serie = a.serie and empresa = a.empresa and filial = a.filial and tipo = 'P' ) " +
                " and a.nota_fiscal not in(select complemento_ref_nf from coml_nota where nf_complementar = 'A' " +
                " and serie = a.serie and empresa = a.empresa and filial = a.filial) " +
                " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacaoseq, 4),'S') = 'S' ";
                queryRepres = queryRepres + " and a.nota_fiscal not in(select nota_devolucao from coml_nota_devolucao where nota_devolucao = a.nota_fiscal and serie = a.serie and empresa = a.empresa and filial = a.filial and tipo = 'P' ) " +
                " and a.nota_fiscal not in(select complemento_ref_nf from coml_nota where nf_complementar = 'A' " +
                " and serie = a.serie and empresa = a.empresa and filial = a.filial) " +
                " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacaoseq, 4),'S') = 'S' ";
            }

            // The typed list takes priority over cbTipoNota. Everything except digits and commas
            // is stripped before the text goes into in(...), so " 1, 5, 7" becomes "1,5,7". The
            // decode uses the item's tipo_nota and falls back to the note's when the item has
            // none.
            if (tbTipoNota.Text.Length > 0)
            {
                String tiposNota = Regex.Replace(tbTipoNota.Text, "[^0-9,]", "");
                query = query + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) in(" + tiposNota + ") ";
                queryRepres = queryRepres + " and a.tipo_nota in(" + tiposNota + ") ";
                queryTipoNota = queryTipoNota + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) in(" + tiposNota + ") ";
            }
            else
                if (Convert.ToInt32(cbTipoNota.SelectedValue) != -1)
                {
                    query = query + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) = " + cbTipoNota.SelectedValue;
                    queryRepres = queryRepres + " and a.tipo_nota = " + cbTipoNota.SelectedValue;
                    queryTipoNota = queryTipoNota + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) = " + cbTipoNota.SelectedValue;
                }


            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
            {
                query = query + " and a.cliente = " + cbCliente.SelectedValue;
                queryRepres = queryRepres + " and a.cliente = " + cbCliente.SelectedValue;
            }
            if (Convert.ToString(cbEntradaSaida.SelectedValue) != "-1")
            {
                query = query + " and a.entrada_saida = '" + cbEntradaSaida.SelectedValue + "' ";
                queryRepres = queryRepres + " and a.entrada_saida = '" + cbEntradaSaida.SelectedValue + "' ";
            }
            if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
            {
                query = query + " and c.grupo_economico = " + cbGrupoEconomico.SelectedValue;
                queryRepres = queryRepres + " and c.grupo_economico = " + cbGrupoEconomico.SelectedValue;
            }
            if (Convert.ToString(cbSegmento.SelectedValue) != "-1")
            {
                query = query + " and c.tipo_cliente = " + cbSegmento.SelectedValue;
                queryRepres = queryRepres + " and c.tipo_cliente = " + cbSegmento.SelectedValue;
            }
            else
            {
                if (segmento_parametro.Length > 0)
                {
                    query = query + " and c.tipo_cliente in(" + segmento_parametro + ")";
                    queryRepres = queryRepres + " and c.tipo_cliente in(" + segmento_parametro + ")";
                }
            }
            if (Convert.ToString(cbInscCliente.SelectedValue) != "-1")
            {
                query = query + " and c.tipo_insc_estadual = '" + cbInscCliente.SelectedValue + "' ";
                queryRepres = queryRepres + " and c.tipo_insc_estadual = '" + cbInscCliente.SelectedValue + "' ";
            }
            if (Convert.ToString(cbSituacao.SelectedValue) != "-1")
            {
                query = query + " and a.situacao = " + cbSituacao.SelectedValue;
                queryRepres = queryRepres + " and a.situacao = " + cbSituacao.SelectedValue;
                queryTipoNota = queryTipoNota + " and a.situacao = " + cbSituacao.SelectedValue;
            }
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
            {
                query = query + " and c.cidade = " + cbCidade.SelectedValue;
                queryRepres = queryRepres + " and c.cidade = " + cbCidade.SelectedValue;
                queryTipoNota = queryTipoNota + " and c.cidade = " + cbCidade.SelectedValue;
            }
            if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
            {
                query = query + " and g.estado = " + cbUFCliente.SelectedValue;
                queryRepres = queryRepres + " and g.estado = " + cbUFCliente.SelectedValue;
                queryTipoNota = queryTipoNota + " and g.estado = " + cbUFCliente.SelectedValue;
            }
            // Text typed into these boxes has its single quotes doubled before it is placed
            // between quotes in the SQL.
            if (tbCST.TextLength > 0)
            {
                query = query + " and b.situacao_tributaria = '" + tbCST.Text.Replace("'", "''") + "'";
            }
            if (tbISSQN.TextLength > 0)
            {
                query = query + " and a.cod_issqn = '" + tbISSQN.Text.Replace("'", "''") + "'";
            }
            // A typed product code takes priority. The product combo is used only when the box is
            // empty.
            if (tbProduto.TextLength > 0)
            {
                query = query + " and b.produto = '" + tbProduto.Text.Replace("'", "''") + "'";
                queryTipoNota = queryTipoNota + " and b.produto = '" + tbProduto.Text.Replace("'", "''") + "'";
            }
            else
            {
                if (Convert.ToString(cbProduto.SelectedValue) != "-1")
                {
                    query = query + " and b.produto = '" + cbProduto.SelectedValue + "'";
                    queryTipoNota = queryTipoNota + " and b.produto = '" + cbProduto.SelectedValue + "'";
                }
            }
            // Keeps only the companies and branches of the selected company group, as seen from
            // the current _empresa and _filial. The first subquery also ties each company to the
            // note's own branch.
            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                query = query + " and a.empresa in ( select x.empresa "
                + " from sist_grupo_empresa_item x "
                + " where x.grupo_empresa = " + cbGrupoEmpresas.SelectedValue + " and x.empresa1 = " + _empresa
                + " and x.filial1 = " + _filial + " and x.filial = a.filial)";
                query = query + " and a.filial in ( select y.filial "
                + " from sist_grupo_empresa_item y "
                + " where y.grupo_empresa = " + cbGrupoEmpresas.SelectedValue + " and y.empresa1 = " + _empresa
                + " and y.filial1 = " + _filial + ")";
            }
            // Product group and subgroup use "00000000" as their "all" value. If the group combo
            // has no selection, SelectedValue.ToString() throws a NullReferenceException, and the
            // empty catch skips the group filter, so the query runs without it.
            try
            {
                if (cbGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    query = query + " and m.grupo = '" + cbGrupoProd.SelectedValue.ToString() + "'";
                }
                else
                {
                    if (grupo_parametro.Length > 0)
                        query = query + " and m.grupo in(" + grupo_parametro + ")";
                }
            }
            catch
            {
            }
            // The subgroup filter gets the same treatment. It has no parameter-list fallback, so
            // "00000000" simply adds nothing.
            try
            {
                if (cbSubGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    query = query + " and m.sub_grupo = '" + cbSubGrupoProd.SelectedValue.ToString() + "'";
                }
            }
            catch
            {
            }

            // Sums the row query's valor_nota expression over the same tables, joins, date range,
            // company and filters. So r is the grand total of exactly the rows loaded below, and
            // their percentages add up to 100 apart from rounding. The dates are compared as text
            // against trunc(a.emissao), so the whole final day counts, and the text must fit the
            // session's date format. Outer joins (+) keep notes that have no representative,
            // client type or region. A note whose client, city, state, note type or product is
            // missing is left out.
            String r = Classe.DBRetornaValor("select to_char(sum(b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0)))" +
                     "                      " +
                     "                     from coml_nota a, " +
                     "                     coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, " +
                     "                     fisc_nota_tipo z, v_enge_produto_cadastro m, coml_tipo_cliente x, coml_regiao y " +
                     "                     where a.empresa = b.empresa " +
                     "                     and a.filial = b.filial " +
                     "                     and a.nota_fiscal = b.nota_fiscal " +
                     "                     and a.serie = b.serie " +
                     "                     and a.cliente = c.codigo " +
                     "                     and a.repres = d.codigo(+) " +
                     "                     and c.cidade = g.codigo " +
                     "                     and g.estado = h.codigo " +
                     "                     and a.tipo_nota = z.codigo " +
                     "                     and m.produto = b.produto " +
                     "                     and m.empresa = b.empresa    " +
                     "                     and x.codigo(+) = c.tipo_cliente" +
                     "                     and y.regiao(+) = c.regiao_cliente and trunc(a.emissao) between '" + data_inicial.Text.Replace("'", "''") + "' and '" + data_final.Text.Replace("'", "''") + "' " +
                     " and a.empresa    =  " + _empresa + query);
            // An empty or zero total becomes the SQL word null, so the percentage evaluates to
            // null instead of dividing by zero. Otherwise any decimal comma from to_char is turned
            // into a point to form a numeric literal, so "2000,5" becomes 2000.5. Worked example:
            // r of 2000 and an item valor_nota of 500 give round(500 / 2000 * 100, 4) = 25 in the
            // unaliased percentage column.
            r = String.IsNullOrEmpty(r) || r == "0" ? "null" : r.Replace(",", ".");
            // Grid columns must follow this select order, since rows are added by position. For
            // branches below 500, qtde keeps b.qtde. From 500 up, a note without pre_nota whose
            // tipo_sos is 1, 2 or null gets 0, because nvl makes null into 1; for example, branch
            // 600 with tipo_sos null shows 0. m2 takes that quantity as is for unit M2 and
            // multiplies it by nvl(m.m2,1) otherwise. peso_total_item applies the same zeroing to
            // the item weight. custo multiplies the unit cost chosen by parameter 512 by b.qtde as
            // stored. Rows are sorted by emissao.
            String sql = "select a.empresa, a.filial,  d.nome||' - '||d.codigo nome_repres,  a.emissao, " +
                     "c.nome||' - '||c.codigo nome_cliente,                      " +
                     "a.nota_fiscal||'/'||a.serie nota_fiscal, z.nome tipo_nota, nvl(b.pedido, a.pedido) pedido, decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                     "b.produto,  b.descricao, b.unidade," +
                     "decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null,  decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) qtde," +
                     "decode(b.unidade,'M2', decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null,  decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) , decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null,  decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) * nvl(m.m2,1)) m2," +
                     "b.cfop||'-'||b.cfop_seq cfop," +
                     "round(b.preco_unitario, 2) preco_unitario, b.valor_item valor_venda, " +
                     "b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0) valor_nota, " +
                     "x.descricao segmento, y.nome regiao, h.descricao estado," +
                     "round(((b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0)) /  " + r + ") * 100,4), F_FISC_NCM(b.classif_fiscal) classif_fiscal, nvl(m.materia_prima,'N') materia_prima, b.docto_remessa, a.obs,  decode(f_sist_valor_parametrodef(b.empresa, b.filial, 512, 'CM'), 'UP',  F_CUST_PRECO_CUSTO(b.empresa, b.filial, b.produto),  F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, b.produto, null, 'S')) * b.qtde custo, decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde))) peso_total_item,  a.tipo_sos " +
                     " from coml_nota a, " +
                     "coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, " +
                     "fisc_nota_tipo z, v_enge_produto_cadastro m, coml_tipo_cliente x, coml_regiao y " +
                     "where a.empresa = b.empresa " +
                     "and a.filial = b.filial " +
                     "and a.nota_fiscal = b.nota_fiscal " +
                     "and a.serie = b.serie " +
                     "and a.cliente = c.codigo " +
                     "and a.repres = d.codigo(+) " +
                     "and c.cidade = g.codigo " +
                     "and g.estado = h.codigo " +
                     "and a.tipo_nota = z.codigo " +
                     "and m.produto = b.produto " +
                     "and m.empresa = b.empresa    " +
                     "and x.codigo(+) = c.tipo_cliente " +
                     "and y.regiao(+) = c.regiao_cliente and trunc(a.emissao) between '" + data_inicial.Text.Replace("'", "''") + "' and '" + data_final.Text.Replace("'", "''") + "' " +
                     " and a.empresa    =  " + _empresa + query + " order by 4 ";
            // Each row is read by index into a new object array sized to FieldCount and then added
            // to the grid. Any exception while reading is swallowed by the empty catch, and the
            // rows already added stay in the grid.
            System.Data.OracleClient.OracleDataReader oleReader = _db.DataReader(sql);
            object[] items;
            var fields = 0;
            try
            {
                while (oleReader.Read())
                {
                    items = new object[oleReader.FieldCount];
                    fields = 0;
                    while (fields < oleReader.FieldCount)
                    {
                        items[fields] = oleReader.GetValue(fields);
                        fields = fields + 1;
                    }
                    gridView.Rows.Add(items);
                }
                oleReader.Dispose();
                oleReader.Close();
            }
            catch
            {
            }


        }
        /// <summary>
        /// Opens the chart form for the representative, products curve or clients curve tab. It
        /// passes dtGrafico together with the X and Y column names that tab's chart uses. The ifs
        /// are independent, and on any other tab the form is created but never shown. This handler
        /// does not fill dtGrafico, so it must already hold those columns.
        /// </summary>
        private void BtGrafico_Click(System.Object sender, EventArgs e)
        {
            FormGrafico frm;
            frm = new FormGrafico();
            if (GuiaRepresentante.IsSelected)
            {
                frm.dt = new System.Data.DataTable();
                frm.dt = dtGrafico;
                frm.CampoX = "nome_repres";
                frm.CampoY = "valor_nota";
                frm.Show();
            }
            if (GuiaCurvaProdutos.IsSelected)
            {
                frm.dt = new System.Data.DataTable();
                frm.dt = dtGrafico;
                frm.CampoX = "desc_produto";
                frm.CampoY = "valor_venda";
                frm.Show();
            }
            if (GuiaCurvaABCClientes.IsSelected)
            {
                frm.dt = new System.Data.DataTable();
                frm.dt = dtGrafico;
                frm.CampoX = "nome_cliente";
                frm.CampoY = "valor_venda";
                frm.Show();
            }
        }

        /// <summary>
        /// Typing a code selects the matching product in the combo. If that leaves SelectedValue
        /// null, it is set back to "-1", which FillGridCfop treats as no product filter. Clearing
        /// the box leaves the combo as it was, and FillGridCfop then filters by the combo.
        /// </summary>
        private void tbProduto_TextChanged(System.Object sender, System.EventArgs e)
        {
            if (tbProduto.TextLength > 0)
            {
                cbProduto.SelectedValue = tbProduto.Text;
            }
            if (cbProduto.SelectedValue == null)
            {
                cbProduto.SelectedValue = "-1";
            }
        }

        private void tbCliente_TextChanged(System.Object sender, System.EventArgs e)
        {
            try
            {
                if (tbCliente.TextLength > 0)
                {
                    if ((tbCliente.Text.All(char.IsDigit)))
                    {
                        cbCliente.SelectedValue = tbCliente.Text;
                    }
                    else
                    {
                        // The match is case-insensitive and uses the trade name when nome is null,
                        // so "silva" finds "J SILVA". Quotes in the text are doubled before they
                        // go into the like pattern.
                        String sql = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' nome " +
                        " from v_coml_cliente " +
                        " where baixa is null " +
                        " and upper(decode(nome,null,nome_fantasia,nome)) like upper('%" + tbCliente.Text.Replace("'", "''") + "%') " +
                        " order by 2";
                        Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql);
                    }
                }
                if (tbCliente.TextLength == 0)
                {
                    String sql = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' nome " +
                    " from v_coml_cliente " +
                    " where baixa is null " +
                    " union all " +
                    " select -1 codigo, 'Todos os clientes' nome from dual " +
                    " order by 2";
                    Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql);
                }
            }
            catch
            {
            }
        }

        private void cbGrupoProd_SelectedValueChanged(System.Object sender, System.EventArgs e)
        {
            try
            {
                if (cbGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    String sql = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                        " from admm_sub_grupo b " +
                        " where b.empresa = " + _empresa + " and b.grupo = '" + cbGrupoProd.SelectedValue.ToString() + "' " +
                        " union all select '00000000' codigo, 'Todos' descricao from dual " +
                        " order by 2";
                    Belvebex.Default.PreencherCbo(cbSubGrupoProd, "codigo", "descricao", sql);
                    cbSubGrupoProd.SelectedValue = "00000000";
                }
                else
                {
                    String sql = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                        " from admm_sub_grupo b " +
                        " where b.empresa = " + _empresa +
                        " union all select '00000000' codigo, 'Todos' descricao from dual " +
                        " order by 2";
                    Belvebex.Default.PreencherCbo(cbSubGrupoProd, "codigo", "descricao", sql);
                    cbSubGrupoProd.SelectedValue = "00000000";
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Builds each group's caption from its rows. Five cells are summed as doubles, and the
        /// group header is inserted as {5}. {1:C}, {2:C} and {3:C} use the current culture's
        /// currency format, and {4:F} uses fixed-point format.
        /// </summary>
        private void radGridCfop_GroupSummaryEvaluate(System.Object sender, Telerik.WinControls.UI.GroupSummaryEvaluationEventArgs e)
        {
            try
            {
                double qtde = 0;
                double preco_unitario = 0;
                double venda = 0;
                double nota = 0;
                double percentual = 0;
                string repres;
                repres = e.Group.Header.ToString();
                foreach (Telerik.WinControls.UI.GridViewRowInfo row in e.Group)
                {
                    qtde += System.Convert.ToDouble(row.Cells["column11"].Value);
                    preco_unitario += System.Convert.ToDouble(row.Cells["column13"].Value);
                    venda += System.Convert.ToDouble(row.Cells["column14"].Value);
                    nota += System.Convert.ToDouble(row.Cells["column15"].Value);
                    percentual += System.Convert.ToDouble(row.Cells["column18"].Value);
                }

                // The summary item's name picks only the label word, so column2 gives
                // "Representante:". The totals and the header are the same in every label. A name
                // not listed here leaves FormatString unchanged.
                if (e.SummaryItem.Name == "column2")
                {
                    e.FormatString = string.Format("Representante: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column34")
                {
                    e.FormatString = string.Format("Empresa: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column1")
                {
                    e.FormatString = string.Format("Filial: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column4")
                {
                    e.FormatString = string.Format("Cliente: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column8")
                {
                    e.FormatString = string.Format("Situação: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column9")
                {
                    e.FormatString = string.Format("Produto: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column7")
                {
                    e.FormatString = string.Format("Segmento: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column16")
                {
                    e.FormatString = string.Format("Região: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }
                if (e.SummaryItem.Name == "column17")
                {
                    e.FormatString = string.Format("Estado: {5} - Qtde {0}    Preço Unitario {1:C}    Valor Venda {2:C}    Valor Nota {3:C}    Percentual {4:F}", qtde, preco_unitario, venda, nota, percentual, repres);
                }

            }
            catch
            {
            }
        }
    }
}
