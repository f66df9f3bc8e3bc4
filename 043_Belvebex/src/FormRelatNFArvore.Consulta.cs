/*
 * Builds and runs the note report for whichever tab of the form is selected, using one Oracle
 * connection and DataSets kept as form fields. GetDataSource first turns the filter controls into
 * SQL condition strings, one string per group of queries, chosen by which table aliases those
 * queries join. It then writes the main query and, for some tabs, a chart query and a receivables
 * query. Each text is wrapped in an OracleCommand, and AdicionaParametros binds the date range and
 * the typed text filters through AdicionaParametro. The method then fills the tab's DataSet, sets
 * the grid sort on the table's DefaultView and returns that table. The chart table is left in the
 * shared dtGrafico field and the receivables table in dtTitulos, so callers read those fields
 * after the call rather than getting them from the return value.
 */
using System;
using System.Data;
using System.Text.RegularExpressions;
using Telerik.WinControls.UI;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormRelatNFArvore : System.Windows.Forms.Form
    {

        /// <summary>
        /// Builds the SQL for whichever tab is selected, fills that tab's DataSet and returns its
        /// DataTable. Only the first selected tab in the chain below is used, so exactly one report
        /// query runs per call. The chart query runs only for the representative tab and the two
        /// ABC curve tabs, and the receivables query runs only for the issue-date tab.
        /// </summary>
        private DataTable GetDataSource()
        {
            // This one connection object backs the main command, the chart command and the
            // receivables command built later in this method. It is opened and closed around each
            // command setup and closed once more after the fills.
            OracleConnection OracleConn = Classe.ConexaoBanco();
            // Filtro holds conditions for the queries joined on coml_nota a, coml_nota_itens b,
            // v_coml_cliente c, sist_cidade g and v_enge_produto_cadastro m. It must only
            // reference aliases that every one of those queries defines.
            String Filtro = "";
            // Filtro2 feeds only the receivables query sql2, which has a, c, x, y, z, w and s but
            // no b, g or m. That is why filters on items, products or state never go into it.
            String Filtro2 = "";
            // Filtro3 feeds only the third-party entry branch of the CFOP union (admm_aviso a,
            // admm_aviso_itens b, supplier c, g, h). That branch has no repres, cliente or tax
            // fields, so only branch, billing, note type, status, city, state and product filters
            // reach it.
            String Filtro3 = "";
            // Filtro4 filters on alias e, which only the product-based queries join. It is
            // appended after Filtro and never used alone.
            String Filtro4 = "";
            // Main report query for the selected tab. It stays empty if no tab in the branch chain
            // below matches.
            String sql = "";
            // Chart query. Only the representative, product-curve and client-curve branches assign
            // it; every other branch leaves it empty.
            String sql1 = "";
            // Receivables query. Only the issue-date branch assigns it, and it reads crec_titulo
            // and its payments for the same notes the main query lists.
            String sql2 = "";

            //Filiais parametro
            
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                // The value -1 in each combo box is the "all" choice and adds no condition. Any
                // other value is spliced into the text as a number; for example, branch 3 gives "
                // and a.filial = 3". Every fragment starts with " and " because it is appended
                // after the fixed where clauses of each query.
                Filtro = Filtro + " and a.filial = " + cbFilial.SelectedValue;
                Filtro2 = Filtro2 + " and a.filial = " + cbFilial.SelectedValue;
                Filtro3 = Filtro3 + " and a.filial = " + cbFilial.SelectedValue;
            }
            else
            {
                // With no single branch chosen, every query is restricted to the branches linked
                // to the current user for this company.
                Filtro = Filtro + " and a.filial in (select b.filial from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + ")";
                // Inside this subquery the names a and b refer to sist_empresa_usuario and
                // sist_empresa, not to the outer note alias, so the subquery does not depend on
                // the current row. Only the outer a.filial in (...) compares against the note's
                // branch.
                Filtro2 = Filtro2 + " and a.filial in (select b.filial from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + ")";
                Filtro3 = Filtro3 + " and a.filial in (select b.filial from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + ")";
            }

            //Representantes Parametro

            if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                // When a representative is picked in the combo, the repres_parametro list is
                // ignored. The else-if falls back to that list only while the combo stays on -1.
                Filtro = Filtro + " and a.repres = " + cbRepres.SelectedValue;
                Filtro2 = Filtro2 + " and a.repres = " + cbRepres.SelectedValue;
            }
            else if (repres_parametro.Length > 0)
            {
                // repres_parametro is pasted between the parentheses exactly as it is, so it has
                // to be a comma-separated list that SQL accepts; for example, 3,7 gives " and
                // a.repres in(3,7)". An empty string adds nothing, and notes of every
                // representative pass.
                Filtro = Filtro + " and a.repres in(" + repres_parametro + ")";
                Filtro2 = Filtro2 + " and a.repres in(" + repres_parametro + ")";
            }

            //Familias Parametro

            if (Convert.ToInt32(cbFamiliaConsulta.SelectedValue) != -1)
            {
                // m and e are both v_enge_produto_cadastro joined on the same empresa and produto.
                // Where Filtro and Filtro4 are both appended, the two family conditions select the
                // same rows.
                Filtro = Filtro + " and m.familia_produto = " + cbFamiliaConsulta.SelectedValue;
                Filtro4 = Filtro4 + " and e.familia_produto = " + cbFamiliaConsulta.SelectedValue;
            }
            else if (familia_parametro.Length > 0)
            {
                // The family list follows the same rule as the representative list. A non-empty
                // familia_parametro is pasted into in(...) for both m and e, and only when the
                // family combo is on -1.
                Filtro = Filtro + " and m.familia_produto in(" + familia_parametro + ")";
                Filtro4 = Filtro4 + " and e.familia_produto in(" + familia_parametro + ")";
            }

            //Marca do Produto Parametro

            if (Convert.ToInt32(cbMarcaConsulta.SelectedValue) != -1)
            {
                // Brand has no fallback list, unlike family and representative, so -1 leaves brand
                // unfiltered. The condition is added for both m and e for the same reason as
                // family: m appears in every item query, e only in the product-based ones.
                Filtro = Filtro + " and m.marca = " + cbMarcaConsulta.SelectedValue;
                Filtro4 = Filtro4 + " and e.marca = " + cbMarcaConsulta.SelectedValue;
            }

            //Regiao de Cliente Parametro
            
            if (Convert.ToString(cbRegiao.SelectedValue) != "-1")
            {
                // Region is the one client filter compared as quoted text. Its "all" test is made
                // on the string "-1" rather than through Convert.ToInt32, so a non-numeric region
                // code never reaches a number conversion.
                Filtro = Filtro + " and c.regiao_cliente = '" + cbRegiao.SelectedValue + "'";
            }

            //Representante Externo Parametro

            if (Convert.ToInt32(cbRepresExterno.SelectedValue) != -1)
            {
                // The external seller is a column of the note itself, so it can go into Filtro2 as
                // well. Filtro3 rows come from admm_aviso and get no external-seller condition.
                Filtro = Filtro + " and a.vendedor_externo = " + cbRepresExterno.SelectedValue;
                Filtro2 = Filtro2 + " and a.vendedor_externo = " + cbRepresExterno.SelectedValue;
            }

            //COnsiderar Faturamento

            if (Convert.ToInt32(cbConsideraFat.SelectedValue) != -1)
            {
                // F_FISC_CFOP_PARAMETRO is evaluated per item row with that item's own CFOP and
                // sequence. A note whose items use different CFOPs can therefore keep some items
                // and lose others in the item-level reports.
                if (Convert.ToInt32(cbConsideraFat.SelectedValue) == 1)
                {
                    // The nvl default of 'S' means a CFOP with no value for parameter 4 is treated
                    // as counting toward billing. Choosing 1 keeps those, and any other value
                    // keeps only CFOPs flagged 'N'.
                    Filtro = Filtro + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'S' ";
                    // The receivables query has no item row, so the note-level nat_operacao is
                    // passed as both the CFOP and its sequence.
                    Filtro2 = Filtro2 + " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacao, 4),'S') = 'S' ";
                    // Here b is admm_aviso_itens, which also carries cfop and cfop_seq. That lets
                    // the third-party branch use the same item-level test as Filtro.
                    Filtro3 = Filtro3 + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'S' ";
                }
                else
                {
                    Filtro = Filtro + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'N' ";
                    Filtro2 = Filtro2 + " and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacao, 4),'S') = 'N' ";
                    Filtro3 = Filtro3 + " and nvl(F_FISC_CFOP_PARAMETRO(b.empresa, b.filial, b.cfop, b.cfop_seq, 4),'S') = 'N' ";
                }
            }

            //Se não for considerar notas de devolucaoa

            if (Convert.ToInt32(cbNotaDevolvida.SelectedValue) == 2)
            {
                // Return notes are dropped when they are listed in coml_nota_devolucao with tipo
                // 'P' and the note they point to is not cancelled (situacao 1). Notes referenced
                // by a complementary note of type 'A' are dropped as well, and only billing CFOPs
                // are kept. Filtro2 below repeats the same condition so the receivables list
                // matches the note list.
                Filtro = Filtro + " and a.nota_fiscal not in(select y.nota_devolucao from coml_nota_devolucao y                           where y.nota_devolucao = a.nota_fiscal and y.serie = a.serie                             and y.empresa = a.empresa and y.filial = a.filial and y.tipo = 'P'                            and y.nota_fiscal not in(select nota_fiscal from coml_nota where empresa = y.empresa and filial = y.filial                                                      and nota_fiscal = y.nota_fiscal and serie = y.serie and situacao = 1))  and a.nota_fiscal not in(select complemento_ref_nf from coml_nota where nf_complementar = 'A'  and serie = a.serie and empresa = a.empresa and filial = a.filial)  and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacaoseq, 4),'S') = 'S' ";

                // Filtro3 gets no return-note condition, so this option leaves the third-party
                // entries of the CFOP tab unchanged.
                Filtro2 = Filtro2 + " and a.nota_fiscal not in(select y.nota_devolucao from coml_nota_devolucao y                           where y.nota_devolucao = a.nota_fiscal and y.serie = a.serie                             and y.empresa = a.empresa and y.filial = a.filial and y.tipo = 'P'                            and y.nota_fiscal not in(select nota_fiscal from coml_nota where empresa = y.empresa and filial = y.filial                                                      and nota_fiscal = y.nota_fiscal and serie = y.serie and situacao = 1))  and a.nota_fiscal not in(select complemento_ref_nf from coml_nota where nf_complementar = 'A'  and serie = a.serie and empresa = a.empresa and filial = a.filial)  and nvl(F_FISC_CFOP_PARAMETRO(a.empresa, a.filial, a.nat_operacao, a.nat_operacaoseq, 4),'S') = 'S' ";
            }

            //Se não for considerar Notas Avulsas

            if (Convert.ToInt32(cbNotaAvulsa.SelectedValue) == 1)
            {
                // Option 1 keeps only notes that no order refers to, as counted by
                // f_coml_count_pedido_nf. Option 2 below keeps only notes that have at least one
                // order.
                Filtro = Filtro + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) = 0";
                // Filtro3 is not narrowed by the loose-note options, so third-party entries still
                // appear in full in the CFOP tab.
                Filtro2 = Filtro2 + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) = 0";
            }

            //Se for considerar somente notas Avulsas

            if (Convert.ToInt32(cbNotaAvulsa.SelectedValue) == 2)
            {
                // Options 1 and 2 are separate values of one combo box, so at most one of these
                // two blocks runs. Any other value, including -1, counts notes with and without
                // orders alike.
                Filtro = Filtro + " and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) > 0";
                Filtro2 = Filtro2 + "and f_coml_count_pedido_nf(a.empresa, a.filial, a.nota_fiscal, a.serie) > 0";
            }

            //Tipo de Nota de Faturamento

            if (tbTipoNota.Text.Length > 0 && Regex.IsMatch(tbTipoNota.Text, @"^[0-9,\s]+$"))
            {
                // An item-level tipo_nota overrides the note's own tipo_nota. Only when the item
                // has none does the note value decide.
                Filtro = Filtro + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) in(" + tbTipoNota.Text + ") ";
                // Filtro2 has no item alias, so here only the note-level type is compared.
                Filtro2 = Filtro2 + " and a.tipo_nota in(" + tbTipoNota.Text + ") ";
                // The regex admits only digits, commas and whitespace, so typed text such as "1,
                // 5" goes in as " in(1, 5) ". Text containing any other character skips this
                // block, and the combo box below decides instead.
                Filtro3 = Filtro3 + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) in(" + tbTipoNota.Text + ") ";
            }
            else if (Convert.ToInt32(cbTipoNota.SelectedValue) != -1)
            {
                // This branch is reached when the text box is empty or fails the regex. The single
                // combo value is compared with = rather than in(...).
                Filtro = Filtro + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) = " + cbTipoNota.SelectedValue;
                Filtro2 = Filtro2 + " and a.tipo_nota = " + cbTipoNota.SelectedValue;
                Filtro3 = Filtro3 + " and decode(b.tipo_nota, null, a.tipo_nota, b.tipo_nota) = " + cbTipoNota.SelectedValue;
            }


            //Cliente

            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
            {
                // The "all" test is made on the string form against "-1" rather than through
                // Convert.ToInt32. The value itself is placed unquoted, so the client code is
                // compared as a number.
                Filtro = Filtro + " and a.cliente = " + cbCliente.SelectedValue;
                Filtro2 = Filtro2 + " and a.cliente = " + cbCliente.SelectedValue;
            }


            //Tipo de Entrada ou Saida

            if (Convert.ToString(cbEntradaSaida.SelectedValue) != "-1")
            {
                // Entry/exit is compared as quoted text. The CFOP tab labels 'S' as SAIDAS and
                // every other value as own-issued entries, so choosing 'S' leaves only the SAIDAS
                // group in that tab's first branch.
                Filtro = Filtro + " and a.entrada_saida = '" + cbEntradaSaida.SelectedValue + "' ";
                Filtro2 = Filtro2 + " and a.entrada_saida = '" + cbEntradaSaida.SelectedValue + "' ";
            }

            //Grupo Economico

            if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
            {
                // Client-level filters (economic group, segment, registration type) go into Filtro
                // and Filtro2 because both queries join v_coml_cliente as c. In Filtro3, c is the
                // supplier view, and none of these client filters is applied there.
                Filtro = Filtro + " and c.grupo_economico = " + cbGrupoEconomico.SelectedValue;
                Filtro2 = Filtro2 + " and c.grupo_economico = " + cbGrupoEconomico.SelectedValue;
            }

            //Segmento do Cliente

            if (Convert.ToString(cbSegmento.SelectedValue) != "-1")
            {
                // A chosen segment replaces the segmento_parametro list. The list is used only
                // when the combo is on "-1" and the list is non-empty, the same way as for
                // representative and family.
                Filtro = Filtro + " and c.tipo_cliente = " + cbSegmento.SelectedValue;
                Filtro2 = Filtro2 + " and c.tipo_cliente = " + cbSegmento.SelectedValue;
            }
            else if (segmento_parametro.Length > 0)
            {
                Filtro = Filtro + " and c.tipo_cliente in(" + segmento_parametro + ")";
                Filtro2 = Filtro2 + " and c.tipo_cliente in(" + segmento_parametro + ")";
            }


            //Inscricao Estadual

            if (Convert.ToString(cbInscCliente.SelectedValue) != "-1")
            {
                Filtro = Filtro + " and c.tipo_insc_estadual = '" + cbInscCliente.SelectedValue + "' ";
                Filtro2 = Filtro2 + " and c.tipo_insc_estadual = '" + cbInscCliente.SelectedValue + "' ";
            }


            //Situacao

            if (Convert.ToString(cbSituacao.SelectedValue) != "-1")
            {
                // Situation is matched as a number against both coml_nota and admm_aviso. The note
                // queries label 0 NORMAL and 1 CANCELADA and show 3 as 'SITUAÇÃO 3', while the
                // third-party branch decodes 3 as 'Entregue'.
                Filtro = Filtro + " and a.situacao = " + cbSituacao.SelectedValue;
                Filtro2 = Filtro2 + " and a.situacao = " + cbSituacao.SelectedValue;
                Filtro3 = Filtro3 + " and a.situacao = " + cbSituacao.SelectedValue;
            }

            //Cidade
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
            {
                // In Filtro3, c is the supplier from v_cpag_fornecedor, so there this tests the
                // supplier's city. In the CFOP tab's first branch, g is joined on the note's
                // a.cidade_ent instead of c.cidade. There the state filter below tests the
                // delivery city while this one tests the client's city.
                Filtro = Filtro + " and c.cidade = " + cbCidade.SelectedValue;
                Filtro2 = Filtro2 + " and c.cidade = " + cbCidade.SelectedValue;
                Filtro3 = Filtro3 + " and c.cidade = " + cbCidade.SelectedValue;
            }

            //UF
            if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
            {
                // The state filter goes through the city alias g, which sql2 lacks. For that
                // reason it is left out of Filtro2.
                Filtro = Filtro + " and g.estado = " + cbUFCliente.SelectedValue;
                // In the third-party branch, g is joined on c.cidade, the supplier's city, so
                // there the state filter tests the supplier's state.
                Filtro3 = Filtro3 + " and g.estado = " + cbUFCliente.SelectedValue;
            }

            //CST - Cod Situacao Tributaria

            if (tbCST.TextLength > 0)
            {
                // CST, ISSQN, product code and product description are bound as parameters.
                // AdicionaParametro attaches each one only if its placeholder appears in the final
                // SQL text.
                Filtro = Filtro + " and b.situacao_tributaria = :cst";
            }

            //Cod ISSQN

            if (tbISSQN.TextLength > 0)
            {
                // This placeholder is added only when the box has text. With an empty box, :issqn
                // appears in no query, and AdicionaParametro binds nothing for it.
                Filtro = Filtro + " and a.cod_issqn = :issqn";
            }

          
            //Produto
            if (tbProduto.TextLength > 0)
            {
                // Code, description and combo are tried in that order, and only the first one that
                // is set is used. A typed code therefore wins over a typed description, and both
                // win over the combo box.
                Filtro = Filtro + " and b.produto = :produto";
                Filtro3 = Filtro3 + " and b.produto = :produto";
            }
            else if (tbDescProduto.TextLength > 0)
            {
                // The description is matched case-insensitively with '%' on both sides. For
                // example "paraf" matches "PARAFUSO M6".
                Filtro = Filtro + " and upper(b.descricao) like upper('%' || :desc_produto || '%') ";
                Filtro3 = Filtro3 + " and upper(b.descricao) like upper('%' || :desc_produto || '%') ";
            }
            else if (Convert.ToString(cbProduto.SelectedValue) != "-1")
            {
                // The combo's product code is quoted as text. This matches the :produto case
                // above, where the typed code is bound as a string.
                Filtro = Filtro + " and b.produto = '" + cbProduto.SelectedValue + "'";
                Filtro3 = Filtro3 + " and b.produto = '" + cbProduto.SelectedValue + "'";
            }

            //Considerar grupo de empresas

            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                // Every query also fixes a.empresa to _empresa. With a group chosen, a row
                // therefore passes this condition only when sist_grupo_empresa_item has a row for
                // that group with empresa1 = _empresa, filial1 = _filial and filial = a.filial,
                // and that row's empresa equals _empresa.
                Filtro = Filtro + " and a.empresa in ( select x.empresa " +
                           " from sist_grupo_empresa_item x " +
                           " where x.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                           " and x.empresa1 = " + _empresa +
                           " and x.filial1 = " + _filial +
                           " and x.filial = a.filial)";

                // The second subquery lists every branch of the group for the form's company and
                // branch without tying it to a.empresa, and both conditions must hold. Neither
                // condition goes into Filtro2 or Filtro3.
                Filtro = Filtro + " and a.filial in ( select y.filial " +
                                  " from sist_grupo_empresa_item y " +
                                  " where y.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                                  " and y.empresa1 = " + _empresa +
                                  " and y.filial1 = " + _filial + ")";
            }

            //Grupo Produto Parametro
            try
            {
                // "00000000" is this combo's "all" value. If SelectedValue is null, ToString
                // throws, and the empty catch lets the method go on with no group filter.
                if (cbGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    Filtro = Filtro + " and m.grupo = '" + cbGrupoProd.SelectedValue.ToString() + "'";
                }
                else if (grupo_parametro.Length > 0)
                {
                    // The single value above is quoted, so grupo_parametro, which is pasted into
                    // in(...) as it stands, needs its own quotes around each code.
                    Filtro = Filtro + " and m.grupo in(" + grupo_parametro + ")";
                }
            }
            catch
            {
                   
            }

            //SubGrupo Produto Parametro
            try
            {
                // Subgroup uses the same "00000000" sentinel and the same null handling as group,
                // but it has no list fallback.
                if (cbSubGrupoProd.SelectedValue.ToString() != "00000000")
                {
                    Filtro = Filtro + " and m.sub_grupo = '" + cbSubGrupoProd.SelectedValue.ToString() + "'";
                }
            }
            catch
            {

            }
            
            // Each branch below assigns sql, and only some of them also assign sql1 or sql2.
            // Anything a branch does not assign stays the empty string set here.
            sql = "";
            sql1 = "";
            sql2 = "";
            
            // The branches are tested in a fixed order, and the first selected tab wins. If no
            // listed tab is selected, sql stays empty, no fill below runs, and the return chain
            // hands back dtCurvaProduto.
            if (GuiaNotas.IsSelected)
             {
                 // DataAdapter.Fill appends rows to an existing table of the same name. Each tab
                 // clears its DataSet first so a second run does not duplicate rows.
                 ds.Clear();
                 // The quantity expression keeps b.qtde for branch numbers below 500, because sign
                 // gives -1 there. At 500 and above it keeps b.qtde when pre_nota is set. When
                 // pre_nota is null it gives 0 for tipo_sos 1 or 2, with null counted as 1, and
                 // b.qtde otherwise. For example, branch 120 keeps 5 units, and branch 600 with no
                 // pre_nota and null tipo_sos gives 0. peso_total_item follows the same rule,
                 // taking the weight from peso_total_item or else from peso_bruto × qtde.
                 dt.Clear();

                 // One row per note item. "percent" carries valor_item, the same value as
                 // valor_venda, under its own column name. valor_nota is item + IPI − discount −
                 // SUFRAMA + surcharge + ICMS-ST. For example 100 + 10 − 5 − 0 + 2 + 3 = 110.
                 sql = "select '' vazio, " +
                       " 'Representante: '||d.nome||' Fone: '||d.ddd_fone||'-'||d.fone nome_repres, " +
                       " to_char(a.emissao,'yyyy/mm') mes_ano, " +
                       " 'Cliente: '||c.nome nome_cliente, " +
                       " 'NF: '||a.nota_fiscal||'-'||a.serie||' emitida em: '||a.emissao||' Tipo de nota: '||z.nome||' - '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " + 
                       " b.produto, " +
                       " b.descricao, a.perc_comissao_2 comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) qtde, " + 
                       " round(b.preco_unitario, 2) preco_unitario, b.valor_item valor_venda, " +
                       " b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0) valor_nota, " + 
                       " b.valor_item percent, " +
                       " a.emissao data_emissao, " +
                       " decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde))) peso_total_item " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " + 
                       " and trunc(a.emissao) between :data_inicial and :data_final "  
                       + Filtro + " order by 2,3,4, a.emissao, b.descricao ";

              
                
            }
             else if (GuiaTipoInsc.IsSelected)
             {
                 // Same item-level rows and value formulas as the notes tab, but the display is
                 // grouped by the client's state registration type instead of by representative.
                 dsTipoInsc.Clear();
                 dtTipoInsc.Clear();

                 // nvl turns a missing type into 'T'. 'T' is not among the decoded letters, so it
                 // shows as 'Não Informado', like any other unknown letter. Clients show their
                 // trade name when they have one, and their legal name otherwise.
                 sql = "select '' vazio, "+ 
                       " decode(nvl(c.tipo_insc_estadual, 'T'), 'C', 'Contribuinte', 'N', 'Não Contribuinte', 'I', 'Isento', 'Não Informado') tipo_insc_estadual, " + 
                       " to_char(a.emissao,'yyyy/mm') mes_ano, " +
                       " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " +
                       " 'NF: '||a.nota_fiscal||'-'||a.serie||' emitida em: '||a.emissao||' Tipo de nota: '||z.nome||' - '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " + 
                       " b.produto, " +
                       " b.descricao, a.perc_comissao_2 comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) qtde, " + 
                       " round(b.preco_unitario, 2) preco_unitario, b.valor_item valor_venda, " +
                       " b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0) valor_nota, " + 
                       " b.valor_item percent, " +
                       " a.emissao data_emissao " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " order by 2,3,4, a.emissao, b.descricao ";



             }
             else if (GuiaCFOP.IsSelected)
             {
                 // order by 2,3,4,5,6 refers to the output positions tipo, cfop, sigla_uf, ano_mes
                 // and data_docto, which both branches provide. Oracle takes the result column
                 // names from the first branch, so the second branch's "peso" column is read as
                 // peso_total_item.
                 dsCFOP.Clear();
                 // The CFOP label joins e.descricao through an outer join. When fisc_nat_operacao
                 // has no match, Oracle treats the null as empty in ||, so the label ends in " -
                 // ". nvl falls back to the note's cfop_servico when an item has no CFOP.
                 dtCFOP.Clear();

                 // The first branch reads own-issued notes. The second branch, after union all,
                 // reads third-party entries from admm_aviso and labels them 'ENTRADAS -
                 // TERCEIROS'. Both branches must keep the same column count and the same types in
                 // the same positions, because union all matches columns by position.
                 sql = "select '' vazio, decode(a.entrada_saida, 'S', 'SAIDAS', 'ENTRADAS - EMISSAO PROPRIA') tipo, " +
                       " nvl(b.cfop, a.cfop_servico)||' - '||e.descricao cfop, " +
                       " h.sigla sigla_uf, " +
                       " to_char(a.emissao, 'yyyy/mm') ano_mes, " + 
                       " a.emissao data_docto, " +
                       " a.nota_fiscal||'-'||a.serie nf, c.nome nome_cliente, " +
                       " decode(a.situacao,0,'Normal',1,'Cancelado','Situacao '||a.situacao) situacao, " + 
                       " b.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(b.empresa, b.produto), " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " + 
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " b.unidade, " +
                       " sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)))) peso_total_item, " +
                       " sum(b.valor_item) valor_venda, sum(b.valor_icms) valor_icms, sum(b.valor_ipi) valor_ipi, sum(b.valor_icms_sub) valor_icms_sub, " +
                       " nvl(sum(b.valor_iss),0) valor_iss, b.situacao_tributaria, sum(b.valor_frete) valor_frete, " +
                       " sum(b.valor_pis) valor_pis , sum(b.valor_cofins) valor_cofins, b.unidade unidade_compra, 1 fator_conversao, m.tipo_produto, null lote " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, fisc_nat_operacao e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +    
                       " where a.empresa = b.empresa " + 
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and b.cfop = e.codigo(+) " +
                       " and b.cfop_SEQ  = e.sequencial(+) " +
                       " and a.cidade_ent = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and a.empresa = " + _empresa + 
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by decode(a.entrada_saida, 'S', 'SAIDAS', 'ENTRADAS - EMISSAO PROPRIA'), " +
                       " b.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(b.empresa, b.produto), " +
                       " nvl(b.cfop, a.cfop_servico)||' - '||e.descricao, " +
                       " h.sigla, " + 
                       " to_char(a.emissao, 'yyyy/mm'), a.nota_fiscal||'-'||a.serie, a.emissao, c.nome, " + 
                       " decode(a.situacao,0,'Normal',1,'Cancelado','Situacao '||a.situacao), b.unidade, " +
                       " b.situacao_tributaria, m.tipo_produto" +
                       " union all " +
                       " select '' vazio, 'ENTRADAS - TERCEIROS' tipo, " +
                       " a.nat_operacao||' - '||e.descricao cfop, " +
                       " h.sigla, " +
                       " to_char(a.data_entrada, 'yyyy/mm') ano_mes, " +  
                       " a.data_entrada data_docto, a.docto_entrada||'-'||a.serie nf, c.nome nome_cliente, " +
                       " decode(a.situacao,0,'Normal',1,'Cancelado',3,'Entregue','Situacao '||a.situacao) situacao, " + 
                       " b.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(b.empresa, b.produto), " +
                       " sum(b.qtde) qtde, b.unidade_uso unidade, sum(nvl(m.peso_bruto,0) * b.qtde) peso, " +
                       " sum(b.valor_total) valor_venda, sum(b.valor_icms) valor_icms, sum(b.valor_ipi) valor_ipi, sum(b.valor_icms_sub) valor_icms_sub, " +
                       " nvl(sum(b.valor_iss),0) valor_iss, '.' situacao_tributaria, sum(b.valor_frete) valor_frete, " +
                       " sum(b.valor_pis) valor_pis , sum(b.valor_cofins) valor_cofins, b.unidade_compra, b.fator_conversao, m.tipo_produto, b.lote " +
                       " from admm_aviso a, " +
                       " admm_aviso_itens b, v_cpag_fornecedor c, fisc_nat_operacao e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = b.empresa " + 
                       " and a.filial = b.filial " +
                       " and a.aviso = b.aviso " +
                       " and b.cfop = e.codigo(+) " +
                       " and b.cfop_seq = e.sequencial(+) " +
                       " and a.nat_operacao is not null " +
                       " and a.fornecedor = c.codigo " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and a.empresa = " + _empresa +
                       " and trunc(a.data_entrada) between :data_inicial and :data_final "
                       + Filtro3 + " group by 'ENTRADAS - TERCEIROS', " +
                       " b.produto||' - '||F_SIST_RETORNA_NOME_PRODUTO(b.empresa, b.produto), " +
                       " a.nat_operacao||' - '||e.descricao, " +
                       " h.sigla, " +
                       " to_char(a.data_entrada, 'yyyy/mm'), " +
                       " a.docto_entrada||'-'||a.serie, a.data_entrada, c.nome, " +
                       " decode(a.situacao,0,'Normal',1,'Cancelado',3,'Entregue','Situacao '||a.situacao), b.unidade_uso, b.unidade_compra, b.fator_conversao " + 
                       " , m.tipo_produto, b.lote order by 2,3,4,5,6 ";



             }
             else if (GuiaNFProdutosSTIPI.IsSelected)
             {

                 // valor_produto here adds only IPI and ICMS-ST to the item value, leaving out the
                 // discount, SUFRAMA and surcharge that valor_nota uses elsewhere; for example,
                 // 100 + 10 + 3 = 113.
                 dsNFProdutosSTIPI.Clear();
                 // Rows stay one per item and are ordered by date, note and description, and the
                 // grid sort after filling repeats that order.
                 dtNFProdutosSTIPI.Clear();

                 // Company from the form and the note's a.filial are passed to the order lookup.
                 // The lookup is called twice: once to test for null and once to print the order
                 // list.
                 sql = "select '' vazio, " +
                       " 'Emissão: '||trunc(a.emissao) emissao, " +
                       " 'NF: '||a.nota_fiscal||'-'||a.serie||' Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||decode(f_coml_retorna_pedido_nf(" + _empresa + ", a.filial, a.nota_fiscal, a.serie),null,'',' Pedidos: '||f_coml_retorna_pedido_nf(" + _empresa + ", a.filial, a.nota_fiscal, a.serie))||' Situação NF: '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " +
                       " b.produto, " +
                       " b.descricao, " +
                       " decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) qtde, " +
                       " b.preco_unitario, " +
                       " b.valor_item valor_venda, b.valor_icms, b.valor_ipi, b.valor_icms_sub, b.valor_item + nvl(b.valor_ipi,0) + nvl(b.valor_icms_sub,0) valor_produto, " +
                       " a.emissao data_emissao " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " order by a.emissao, a.nota_fiscal, b.descricao ";

             }
             
             else if (GuiaPedidosEmissao.IsSelected)
             {
                 // For this tab dsEmissao holds two tables, PEDIDOSEMISSAO and TITULOS, so both
                 // the notes and the titles are cleared before refilling.
                 dsEmissao.Clear();
                 // chave is built by the same zero-padded expression in both queries, 4 + 4 + 10 +
                 // 10 + 2 = 30 characters. For example, company 1, branch 2, standard title 35,
                 // note 1234 and series 1 give 0001, 0002, 0000000035, 0000001234 and 01 run
                 // together with no spaces. A title row and its note row therefore carry equal
                 // chave values.
                 dtEmissao.Clear();
                 // Each withheld tax is base × rate / 100, with nulls counted as 0. INSS prefers
                 // perc_inss_ret and falls back to perc_inss; for example, a base of 1000 at 11
                 // gives 110. These are note-level columns listed in the group by and not summed,
                 // so multiple item rows do not multiply them.
                 dsTitulos.Clear();
                 // In the receivables query, each title sums its payments as paid + interest +
                 // fine + expenses − discounts; for example, 500 + 5 + 2 + 0 − 7 = 500.
                 // max(data_baixa) gives the latest payment date. carteira_banco reads 'Emitido
                 // boleto' once nosso_numero is set, and 'Em carteira' before that.
                 dtTitulos.Clear();

                 // One row per note, with its items summed. The quantity rule is applied after
                 // summing, so a zeroed note shows 0 for its whole quantity.
                 sql = "select '' vazio, " +
                       "  'Emissão: '||trunc(a.emissao) data_emissao, a.nota_fiscal||'-'||a.serie nota_fiscal, " + 
                       " c.nome||' ('||a.cliente||')' nome_cliente, " +
                       " d.nome||' ('||a.repres||')' nome_repres, " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, a.prazos, " + 
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, " +
                       " a.emissao data_emissao, lpad(a.empresa,4,'0')||lpad(a.filial,4,'0')||lpad(a.titulo_padrao,10,'0')||lpad(a.nota_fiscal,10,'0')||lpad(a.serie,2,'0') chave, " +
                       " nvl(a.margem_contribuicao,0), sum(nvl(b.valor_frete,0)) valor_frete, f_sist_retorna_forma_pagto(a.forma_pagto, a.empresa) forma_pagto, " +
                       " x.descricao, nvl(a.valor_retido,0) iss, " +
                       " nvl(a.base_inss,0) * nvl(nvl(a.perc_inss_ret, a.perc_inss),0) /100 inss, " +
                       " nvl(a.base_irrf,0) * nvl(a.perc_irrf,0) /100 irrf, " +
                       " nvl(a.base_csll_ret,0) * nvl(a.perc_csll_ret,0) /100 csll, " +
                       " nvl(a.base_pis_ret,0) * nvl(a.perc_pis_ret,0) /100 pis, " +
                       " nvl(a.base_cofins_ret,0) * nvl(a.perc_cofins_ret,0) /100 cofins, " +
                       " f_coml_retorna_data_pedido_nf2(a.empresa, a.filial, a.nota_fiscal, a.serie) data_pedido, " +
                       " f_coml_retorna_pedido_nf2(a.empresa, a.filial, a.nota_fiscal, a.serie) pedido " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, coml_tipo_cliente x, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and x.codigo(+) = c.tipo_cliente " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " + 
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by 'Emissão: '||trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " +
                       " d.nome||' ('||a.repres||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " +
                       " a.emissao, a.tipo_sos, a.pre_nota, a.sos, " + 
                       " a.prazos, a.titulo_padrao, a.empresa, a.filial, nvl(a.margem_contribuicao,0), f_sist_retorna_forma_pagto(a.forma_pagto, a.empresa), x.descricao, " +
                       " a.valor_retido, " +
                       " a.base_inss, a.perc_inss_ret, a.perc_inss, " + 
                       " a.base_irrf,a.perc_irrf, " +
                       " a.base_csll_ret,a.perc_csll_ret, " +
                       " a.base_pis_ret,a.perc_pis_ret, " +
                       " a.base_cofins_ret,a.perc_cofins_ret, " +
                       " f_coml_retorna_data_pedido_nf2(a.empresa, a.filial, a.nota_fiscal, a.serie), f_coml_retorna_pedido_nf2(a.empresa, a.filial, a.nota_fiscal, a.serie) " +
                       " order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)";


                 //Tabela de Titulo
                 sql2 = "select lpad(x.empresa,4,'0')||lpad(x.filial,4,'0')||lpad(x.titulo_padrao,10,'0')||lpad(x.nota_fiscal,10,'0')||lpad(x.serie,2,'0') chave, " +
                        " x.titulo, x.vencto, x.valor, x.saldo, s.nome situacao_titulo, " +
                        " decode(x.nosso_numero,null,'Em carteira','Emitido boleto') carteira_banco, x.banco, " +
                        " max(y.data_baixa) ultimo_pagto, sum(y.valor_pago + nvl(y.juros,0) + nvl(y.multa,0) + nvl(y.despesas,0) - nvl(y.descontos,0)) valor_pago, w.nome conta_banco " +
                        " from coml_nota a, crec_titulo x, crec_titulo_pagto y, fisc_nota_tipo z, cont_conta_banco w, crec_titulo_situacao s, v_coml_cliente c " +
                        " where a.empresa = " + _empresa +
                        " and a.cliente = c.codigo " +
                        " and a.empresa = x.empresa(+) " +
                        " and a.filial = x.filial(+) " +
                        " and a.tipo_nota = z.codigo " +
                        " and a.titulo_padrao = x.titulo_padrao(+) " +
                        " and a.nota_fiscal = x.nota_fiscal(+) " +
                        " and a.serie = x.serie(+) " +
                        " and x.empresa = y.empresa(+) " +
                        " and x.filial = y.filial(+) " +
                        " and x.titulo = y.titulo(+) " +
                        " and x.empresa = w.empresa(+) " +
                        " and x.filial = w.filial(+) " +
                        " and x.conta_banco = w.codigo(+) " +
                        " and x.situacao = s.codigo(+) " +
                        " and x.situacao < 20 " +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        Filtro2 + " group by  x.empresa, x.filial, " +
                        " x.titulo_padrao, x.nota_fiscal, x.serie, x.titulo, x.vencto, x.valor, x.situacao, x.nosso_numero, x.banco, x.saldo, s.nome, w.nome " +
                        " order by x.vencto";

             }
             else if (GuiaPedidosCliente.IsSelected)
             {
                 // One row per note for the client tab. The client label with city and phone is
                 // the grid's first sort key, so notes of the same client sit together.
                 dsPedidoCliente.Clear();
                 dtPedidoCliente.Clear();

                 // The client label embeds city and phone, and it is repeated verbatim in group
                 // by. Changing one without the other makes Oracle reject the query.
                 sql = "select '' vazio,  " +
                       " c.nome||' ('||a.cliente||')'||' Cidade: '||f_sist_retorna_cidade_estado(c.cidade)||' Fone: '||c.ddd_fone||'-'||c.fone nome_cliente, " +
                       " trunc(a.emissao) data_emissao, " +
                       " a.nota_fiscal||'-'||a.serie nota_fiscal, " + 
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                       " d.nome||' ('||a.repres||')' nome_repres, " + 
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, nvl(a.margem_contribuicao,0) " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " c.nome||' ('||a.cliente||')'||' Cidade: '||f_sist_retorna_cidade_estado(c.cidade)||' Fone: '||c.ddd_fone||'-'||c.fone, " +
                       " d.nome||' ('||a.repres||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " +
                       " a.emissao, a.tipo_sos, a.filial, a.pre_nota, a.sos, nvl(a.margem_contribuicao,0) order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)";


             }
             else if (GuiaRepresentante.IsSelected)
             {
                 // The chart query below groups by a label that starts with the emission month as
                 // mm/yyyy, followed by the representative name and code, so each representative
                 // gets one bar per month. Its order by 1 sorts that text, which puts the month
                 // digits ahead of the year.
                 dsRepresentante.Clear();
                 dtRepresentante.Clear();
                 dtGrafico.Clear();

                 // Inner join on representative, unlike most tabs. Notes without a representative
                 // are left out of this report and out of its chart.
                 sql = "select '' vazio,  " +
                       " decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||a.repres||')'||' Cidade: '||f_sist_retorna_cidade_estado(d.cidade)||' Fone: '||d.ddd_fone||'-'||d.fone nome_repres, " +
                       " trunc(a.emissao) data_emissao, " +
                       " a.nota_fiscal||'-'||a.serie nota_fiscal, " + 
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                       " c.nome||' ('||a.cliente||')' nome_cliente, " +
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, nvl(a.margem_contribuicao,0) " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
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
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||a.repres||')'||' Cidade: '||f_sist_retorna_cidade_estado(d.cidade)||' Fone: '||d.ddd_fone||'-'||d.fone, " +
                       " c.nome||' ('||a.cliente||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, " +
                       " a.emissao, a.tipo_sos, a.filial, a.pre_nota, a.sos, " +
                       " d.nome_fantasia, d.nome, nvl(a.margem_contribuicao,0) order by a.emissao, decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)";

                 //Sql do grafico representante

                 sql1 = "select decode(d.nome_fantasia, null, to_char(a.emissao,'mm/yyyy')||' '||d.nome, to_char(a.emissao,'mm/yyyy')||' '||d.nome_fantasia)||' ('||a.repres||')' nome_repres, " +
                        " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota " +
                        " from coml_nota a, " +
                        " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                        " where a.empresa = " + _empresa +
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
                        " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by decode(d.nome_fantasia, null, to_char(a.emissao,'mm/yyyy')||' '||d.nome, to_char(a.emissao,'mm/yyyy')||' '||d.nome_fantasia)||' ('||a.repres||')' " +
                       " order by 1";


             }
             else if (GuiaPedidosCidade.IsSelected)
             {
                 // The city name comes from g.descricao, which in this query is the client's city
                 // because g is joined on c.cidade.
                 dsCidade.Clear();
                 dtCidade.Clear();

                 // Grouped and ordered by city name, then client. The grid's DefaultView sort
                 // below sets the final display order.
                 sql = "select '' vazio, g.descricao nome_cidade, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " +
                       " trunc(a.emissao) data_emissao, " +
                       " a.nota_fiscal||'-'||a.serie nota_fiscal, " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                       " d.nome||' ('||a.repres||')' nome_repres, " +
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, nvl(a.margem_contribuicao,0) " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by g.descricao, trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " +
                       " d.nome||' ('||a.repres||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " +
                       " trunc(a.emissao), a.tipo_sos, a.filial, a.pre_nota, a.sos, nvl(a.margem_contribuicao,0) " + 
                       " order by g.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) ";



             }
             else if (GuiaPedidosEstado.IsSelected)
             {
                 // The state name comes from h.descricao through the client's city.
                 // margem_contribuicao is a note-level column, so it is grouped on rather than
                 // summed.
                 dsEstado.Clear();
                 dtEstado.Clear();

                 // The group by names a.filial twice. Oracle accepts a repeated expression.
                 sql = "select '' vazio, h.descricao nome_estado, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " +
                       " trunc(a.emissao) data_emissao, " +
                       " a.nota_fiscal||'-'||a.serie nota_fiscal, " + 
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                       " d.nome||' ('||a.repres||')' nome_repres, " +
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, nvl(a.margem_contribuicao,0) " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by h.descricao, trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " +
                       " d.nome||' ('||a.repres||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " +
                       " trunc(a.emissao), a.filial, a.tipo_sos, a.filial, a.pre_nota, a.sos, nvl(a.margem_contribuicao,0) " + 
                       " order by h.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) ";

             }
             else if (GuiaPedidosSituacao.IsSelected)
             {
                 // order by 2 sorts on the situation label text, so 'CANCELADA' comes before
                 // 'NORMAL', and numbered 'SITUAÇÃO n' labels come last.
                 dsSituacao.Clear();
                 dtSituacao.Clear();

                 // Totals per note are computed after grouping by the note keys.
                 // avg(a.perc_comissao_2) returns the note's own rate, because every item row of a
                 // note carries the same note-level value.
                 sql = "select '' vazio,  " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " +
                       " trunc(a.emissao) data_emissao, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " +
                       " a.nota_fiscal||'-'||a.serie nota_fiscal, " + 
                       " d.nome||' ('||a.repres||')' nome_repres, " +
                       " avg(a.perc_comissao_2) comissao_liquidacao, " + 
                       " decode(sign(a.filial-500),-1, sum(b.qtde), decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,sum(b.qtde)), sum(b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, nvl(a.margem_contribuicao,0) " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + " group by trunc(a.emissao), a.nota_fiscal, a.serie, " +
                       " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " +
                       " d.nome||' ('||a.repres||')', " +
                       " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " +
                       " a.emissao, a.tipo_sos, a.filial, a.pre_nota, a.sos, nvl(a.margem_contribuicao,0) " + 
                       " order by 2, a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) ";

             }
             else if (GuiaProdutos.IsSelected)
             {
                 // horas_pcp passes each item's adjusted quantity, worked out with the same branch
                 // and pre_nota rule as qtde, to F_ENGE_carimbo_ficha_horas together with the
                 // product.
                 dsProduto.Clear();
                 dtProduto.Clear();

                 // Product name comes from alias e, so this tab appends Filtro4 as well as Filtro.
                 sql = "select '' vazio, " +
                        " 'Produto: '||e.desc_produto||' ('||b.produto||')' desc_produto, " +
                        " 'Representante: '||d.nome nome_repres, " +
                        " to_char(a.emissao,'yyyy/mm') mes_ano, " +
                        " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " +
                        " 'NF: '||a.nota_fiscal||'-'||a.serie||' emitida em: '||a.emissao||' Tipo de nota: '||z.nome||' - '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " + 
                        " a.perc_comissao_2 comissao_liquidacao, b.unidade, " + 
                        " decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                        " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde)) qtde, " +
                        " b.valor_item valor_venda, b.valor_item + nvl(b.valor_ipi,0) - nvl(b.valor_desconto,0) - nvl(b.valor_suframa,0) + nvl(b.valor_acrescimo,0) + nvl(b.valor_icms_sub,0) valor_nota, " + 
                        " b.valor_item percent, " +
                        " a.emissao data_emissao, b.valor_icms, b.valor_ipi, b.valor_icms_sub, F_ENGE_carimbo_ficha_horas( b.empresa, b.produto, decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                        " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) horas_pcp " +
                        " from coml_nota a, " +
                        " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa " +
                        " and a.filial = b.filial " +
                        " and a.nota_fiscal = b.nota_fiscal " +
                        " and a.serie = b.serie " +
                        " and a.cliente = c.codigo " +
                        " and a.repres = d.codigo(+) " +
                        " and b.empresa = e.empresa " +
                        " and b.produto = e.produto " +
                        " and c.cidade = g.codigo " +
                        " and g.estado = h.codigo " +
                        " and a.tipo_nota = z.codigo " +
                        " and m.produto = b.produto " +
                        " and m.empresa = b.empresa " +
                        " and trunc(a.emissao) between :data_inicial and :data_final "
                        + Filtro + Filtro4 
                        + " order by e.desc_produto, to_char(a.emissao,'yyyy/mm') ";

             }
             else if (GuiaCurvaProdutos.IsSelected)
             {
                 // The column positions are desc_produto, primeira_venda, ultima_venda, qtde and
                 // valor_venda, so order by 5 desc ranks products by item value.
                 dsCurvaProduto.Clear();
                 dtCurvaProduto.Clear();
                 dtGrafico.Clear();

                 // One row per product for the ABC curve, with first and last sale dates in the
                 // period. venda_kg, like percent, carries valor_item here.
                 sql = "select e.desc_produto||' ('||b.produto||')' desc_produto, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, " +
                       " sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)))) peso_total_item, " +
                       " sum(b.valor_item) venda_kg " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4 
                       + " group by e.desc_produto||' ('||b.produto||')' " +
                       " order by 5 desc, 1 ";

                 //Sql do grafico Curva Produtos

                 sql1 = "select e.desc_produto||' ('||b.produto||')' desc_produto, " +
                        " sum(b.valor_item) valor_venda " +
                        " from coml_nota a, " +
                        " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa " +
                        " and a.filial = b.filial " +
                        " and a.nota_fiscal = b.nota_fiscal " +
                        " and a.serie = b.serie " +
                        " and a.cliente = c.codigo " +
                        " and a.repres = d.codigo(+) " +
                        " and b.empresa = e.empresa " +
                        " and b.produto = e.produto " +
                        " and c.cidade = g.codigo " +
                        " and g.estado = h.codigo " +
                        " and a.tipo_nota = z.codigo " +
                        " and m.produto = b.produto " +
                        " and m.empresa = b.empresa " +
                        " and trunc(a.emissao) between :data_inicial and :data_final "
                        + Filtro + Filtro4
                        + " group by e.desc_produto||' ('||b.produto||')' " +
                        " order by 2 desc ";



             }
             else if (GuiaCurvaABCClientes.IsSelected)
             {
                 // Here cpf_cnpj takes position 2, so order by 5 desc ranks clients by qtde rather
                 // than by valor_venda. The grid sort set after filling orders them by
                 // valor_venda.
                 dsCurvaClientes.Clear();
                 // The chart query below groups only by the client label, while the table also
                 // groups by CPF/CNPJ, segment and city. One chart bar can therefore sum several
                 // table rows of the same client.
                 dtCurvaClientes.Clear();
                 dtGrafico.Clear();

                 // The client is shown with a masked CPF/CNPJ. Segment and city are in the group
                 // by, so a client keeps one row as long as those do not vary.
                 sql = "select c.nome||' ('||c.codigo||')' nome_cliente, " +
                       " f_sist_mascara_cpf_cnpj(c.cpf_cnpj) cpf_cnpj, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, x.descricao, F_SIST_RETORNA_CIDADE_ESTADO(c.cidade) cidade " +  
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, coml_tipo_cliente x, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and x.codigo(+) = c.tipo_cliente " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4 + " group by c.nome||' ('||c.codigo||')', f_sist_mascara_cpf_cnpj(c.cpf_cnpj), x.descricao, F_SIST_RETORNA_CIDADE_ESTADO(c.cidade) " +
                       " order by 5 desc, 1 ";

                 //Sql do grafico Curva Clientes

                 sql1 = "select c.nome||' ('||c.codigo||')' nome_cliente, " +
                        " sum(b.valor_item) valor_venda " +
                        " from coml_nota a, " +
                        " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, coml_tipo_cliente x, v_enge_produto_cadastro m " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa " +
                        " and a.filial = b.filial " +
                        " and a.nota_fiscal = b.nota_fiscal " +
                        " and a.serie = b.serie " +
                        " and a.cliente = c.codigo " +
                        " and a.repres = d.codigo(+) " +
                        " and b.empresa = e.empresa " +
                        " and b.produto = e.produto " +
                        " and c.cidade = g.codigo " +
                        " and g.estado = h.codigo " +
                        " and a.tipo_nota = z.codigo " +
                        " and x.codigo(+) = c.tipo_cliente " +
                        " and m.produto = b.produto " +
                        " and m.empresa = b.empresa " +
                        " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4
                       + " group by c.nome||' ('||c.codigo||')' " +
                       " order by 2 desc, 1 ";

             }
             else if (GuiaCurvaABCSegmento.IsSelected)
             {
                 // The columns are segmento, null, primeira_venda, ultima_venda and qtde, so order
                 // by 5 desc ranks segments by quantity, and the grid later sorts them by
                 // valor_venda. This tab builds no chart query.
                 dsCurvaSegmento.Clear();
                 dtCurvaSegmento.Clear();

                 // Clients with no segment are grouped under 'Não Informado'. The second column is
                 // null so the column layout lines up with the other curves.
                 sql = "select nvl(x.descricao, 'Não Informado') segmento, null, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, coml_tipo_cliente x, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and x.codigo(+) = c.tipo_cliente " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4
                       + " group by nvl(x.descricao, 'Não Informado') " +
                       " order by 5 desc, 1 ";

             }
             else if (GuiaCurvaGrupoEconomico.IsSelected)
             {
                 // The first column is the group code, with -1 standing in for clients without a
                 // group. order by 5 desc sorts on qtde, while the grid sort uses valor_venda and
                 // then the description.
                 dsCurvaGrupoEconomico.Clear();
                 dtCurvaGrupoEconomico.Clear();

                 // Clients with no economic group are folded into -1 and labelled 'SEM GRUPO', so
                 // they form one row.
                 sql = "select nvl(c.grupo_economico,-1), nvl(y.descricao, 'SEM GRUPO') descricao, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, sist_grupo_economico y, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and y.codigo(+) = c.grupo_economico " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4
                       + " group by nvl(c.grupo_economico,-1), nvl(y.descricao, 'SEM GRUPO') " +
                       " order by 5 desc, 1 ";

             }
             else if (GuiaCidadeProduto.IsSelected)
             {
                 // order by 2,3 is nome_cidade, then desc_produto. a.filial is grouped but not
                 // selected, so rows from different branches can look the same apart from their
                 // totals.
                 dsCidadeProduto.Clear();
                 dtCidadeProduto.Clear();

                 // Grouped by city/state, product, note type, CFOP and branch. The same product
                 // can therefore appear on several rows for one city.
                 sql = "select '' vazio, " +
                       " g.descricao||'/'||h.sigla nome_cidade, " +
                       " e.desc_produto||' ('||b.produto||')' desc_produto, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, " +
                       " a.tipo_nota, b.cfop " + 
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4 
                       + " group by g.descricao||'/'||h.sigla, e.desc_produto||' ('||b.produto||')', a.tipo_nota, b.cfop, a.filial " +
                       " order by 2,3";


             }
             else if (GuiaCurvaABCRepresentante.IsSelected)
             {
                 // The columns are nome_repres, primeira_venda, ultima_venda, qtde and
                 // valor_venda, so order by 5 desc ranks representatives by item value, the same
                 // as the grid sort.
                 dsCurvaRepres.Clear();
                 dsCurvaRepres.Clear();

                 // Inner join on representative, so unrepresented notes are not in this curve.
                 // valor_total is valor_nota plus freight, for example 110 + 8 = 118.
                 sql = "select decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||d.codigo||')' nome_repres, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_frete) valor_frete,  " +
                       "  (sum(b.valor_item) + sum(b.valor_frete) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_total, sum(b.valor_item) percent " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4 + " group by decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||d.codigo||')' " +
                       " order by 5 desc, 1 ";



             }
             else if (GuiaAnaliseFamilia.IsSelected)
             {
                 // custo calls f_sist_valor_parametrodef with 512 and 'CM' for each item. When
                 // that returns 'UP' it uses F_CUST_PRECO_CUSTO, and otherwise
                 // F_CUST_CUSTO_MEDIO_COMPRA_DATA, then multiplies by the raw b.qtde. margem is
                 // the summed F_COML_VALOR_NOTA minus custo. perc_margem divides margem by the
                 // summed note value, with zero items counted as 1, multiplies by 100 and
                 // truncates to 2 places; for example, 1000 − 750 = 250 gives 25.00.
                 dsCurvaFamiliaProduto.Clear();
                 // rxkg divides valor_nota by the total weight. The outer decode returns 0 when
                 // the weight, summed with peso_bruto defaulting to 0, is zero. The divisor sums
                 // the weight with peso_bruto defaulting to 1 and turns 0 into 1. For example, 500
                 // over 200 kg gives 2.50.
                 dtCurvaFamiliaProduto.Clear();

                 // Products with no family are labelled ' Sem família'. The leading space makes
                 // that label sort before named families.
                 sql = "select '' vazio, decode(f.nome,null,' Sem família', f.nome||' ('||e.familia_produto||')') desc_familia_produto, " +
                       " e.desc_produto||' ('||b.produto||')' desc_produto, " +
                       " min(trunc(a.emissao)) primeira_venda, " +
                       " max(trunc(a.emissao)) ultima_venda, " +
                       " sum(decode(sign(a.filial-500),-1, b.qtde, decode(a.pre_nota, null, " +
                       " decode(nvl(a.tipo_sos,1),2,0,1,0,b.qtde), b.qtde))) qtde, " +
                       " sum(b.valor_item) valor_venda, " +
                       " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0)) valor_nota, " + 
                       " sum(b.valor_item) percent, " +
                       " sum(decode(f_sist_valor_parametrodef(b.empresa, b.filial, 512, 'CM'), 'UP', " +
                       " F_CUST_PRECO_CUSTO(b.empresa, b.filial, b.produto), " +
                       " F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, b.produto, null, 'S')) * b.qtde) custo, " +
                       " sum(F_COML_VALOR_NOTA(b.empresa, b.filial, b.nota_fiscal, b.serie, b.ROWID)) - " +
                       " sum(decode(f_sist_valor_parametrodef(b.empresa, b.filial, 512, 'CM'), 'UP', " +
                       " F_CUST_PRECO_CUSTO(b.empresa, b.filial, b.produto), " +
                       " F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, b.produto, null, 'S')) * b.qtde) margem, " +
                       " trunc(((sum(F_COML_VALOR_NOTA(b.empresa, b.filial, b.nota_fiscal, b.serie, b.ROWID)) " +
                       " - sum(decode(f_sist_valor_parametrodef(b.empresa, b.filial, 512, 'CM'), 'UP', " +
                       " F_CUST_PRECO_CUSTO(b.empresa, b.filial, b.produto), " +
                       " F_CUST_CUSTO_MEDIO_COMPRA_DATA( b.empresa, b.filial, b.produto, null, 'S')) * b.qtde)) / " +
                       " sum(decode(F_COML_VALOR_NOTA(b.empresa, b.filial, b.nota_fiscal, b.serie, b.ROWID),0,1,F_COML_VALOR_NOTA(b.empresa, b.filial, b.nota_fiscal, b.serie, b.ROWID)))) * 100,2) perc_margem, " +
                       " null filial, " +
                       " decode(e.pilha, null, '-', F_DESCRICAO_PILHA(e.empresa, a.filial, e.pilha)) pilha, " +
                       " sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)))) peso_total_item, " +
                       " decode(sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,0) * b.qtde)))),0,0, " +
                       " round(((sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) - sum(nvl(b.valor_desconto,0)) - sum(nvl(b.valor_suframa,0)) + sum(nvl(b.valor_acrescimo,0)) + sum(nvl(b.valor_icms_sub,0))) / " +
                       " decode(sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde)), nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde)))),0,1, " +
                       " sum(decode(sign(a.filial-500),-1, nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde), decode(a.pre_nota, null, decode(nvl(a.tipo_sos,1),2,0,1,0,nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde))," +
                       " nvl(b.peso_total_item, nvl(m.peso_bruto,1) * b.qtde))))) " +
                       " ,2)) rxkg " +
                       " from coml_nota a, " +
                       " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, admm_familia_produto f, sist_cidade g, sist_estado h, fisc_nota_tipo z, v_enge_produto_cadastro m " +
                       " where a.empresa = " + _empresa +
                       " and a.empresa = b.empresa " +
                       " and a.filial = b.filial " +
                       " and a.nota_fiscal = b.nota_fiscal " +
                       " and a.serie = b.serie " +
                       " and a.cliente = c.codigo " +
                       " and a.repres = d.codigo(+) " +
                       " and b.empresa = e.empresa " +
                       " and b.produto = e.produto " +
                       " and e.empresa = f.empresa(+) " +
                       " and e.familia_produto = f.codigo(+) " +
                       " and c.cidade = g.codigo " +
                       " and g.estado = h.codigo " +
                       " and a.tipo_nota = z.codigo " +
                       " and m.produto = b.produto " +
                       " and m.empresa = b.empresa " +
                       " and trunc(a.emissao) between :data_inicial and :data_final "
                       + Filtro + Filtro4 + " group by f.nome, e.familia_produto, e.desc_produto||' ('||b.produto||')', " +
                       " decode(e.pilha, null, '-', F_DESCRICAO_PILHA(e.empresa, a.filial, e.pilha)) " +
                       " order by 2,3 ";


             }

            // The command and adapter are only prepared here; nothing runs yet. Fill opens the
            // closed connection itself and closes it again, which is why the connection can be
            // closed right after.
            OracleConn.Open();
            OracleCommand comando = null;
            // A new OracleCommand is built on every call. AdicionaParametros then reads its text
            // to decide which parameters to add.
            comando = new OracleCommand(sql, OracleConn);
            comando.CommandType = CommandType.Text;
            AdicionaParametros(comando);
            // The adapter field is replaced on every call. On the issue-date tab it is replaced
            // again below by the receivables adapter.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comando;
            OracleConn.Close();

            //Carrega Grafico Representante

            OracleConn.Open();
            // sql1 is empty for tabs without a chart. AdicionaParametro then binds nothing, and
            // adapterGrafico is filled only on the representative and curve tabs.
            comando = null;
            // The chart command is created even when sql1 is empty. Only the representative and
            // curve branches below fill from it.
            comando = new OracleCommand(sql1, OracleConn);
            comando.CommandType = CommandType.Text;
            AdicionaParametros(comando);
            adapterGrafico = new OracleDataAdapter();
            adapterGrafico.SelectCommand = comando;
            OracleConn.Close();

            // This chain mirrors the one that built sql and fills only the DataSet of the selected
            // tab. The issue-date tab also fills the receivables table, and three tabs also fill
            // the chart table.
            if (GuiaNotas.IsSelected)
            {

                // The table is looked up after Fill because Fill creates it on the first run and
                // reuses it on later runs, and dt is then pointed at it.
                adapter.Fill(ds, "NOTAS");
                dt = ds.Tables["NOTAS"];
                // DefaultView.Sort controls the grid order regardless of the SQL order by. Every
                // column named here must exist in the query for this tab, or setting Sort throws.
                dt.DefaultView.Sort = "nome_repres, mes_ano, nome_cliente, data_emissao, nota_fiscal, descricao";
            }
            else if (GuiaTipoInsc.IsSelected)
            {

                adapter.Fill(dsTipoInsc, "TipoInsc");
                dtTipoInsc = dsTipoInsc.Tables["TipoInsc"];
                // The first sort key is the decoded registration type, so the groups appear in
                // text order: 'Contribuinte', 'Isento', 'Não Contribuinte', 'Não Informado'.
                dtTipoInsc.DefaultView.Sort = "tipo_insc_estadual, mes_ano, nome_cliente, data_emissao, nota_fiscal, descricao";

            }
            else if (GuiaPedidosEmissao.IsSelected)
            {

                adapter.Fill(dsEmissao, "PEDIDOSEMISSAO");
                dtEmissao = dsEmissao.Tables["PEDIDOSEMISSAO"];
                // The query returns two columns named data_emissao: the 'Emissão: ' label and
                // a.emissao. Fill renames the second one to data_emissao1, so this sort runs on
                // the actual date.
                dtEmissao.DefaultView.Sort = "data_emissao1, nome_cliente";

                // Receivables use the same closed connection; Fill opens and closes it. The
                // adapter field now holds the title query, not the note query.
                comando = null;
                comando = new OracleCommand(sql2, OracleConn);
                comando.CommandType = CommandType.Text;
                AdicionaParametros(comando);
                adapter = new OracleDataAdapter();
                adapter.SelectCommand = comando;
                // Both tables go into dsEmissao, and each TITULOS row carries the same chave as
                // its note in PEDIDOSEMISSAO.
                adapter.Fill(dsEmissao, "TITULOS");
                dtTitulos = dsEmissao.Tables["TITULOS"];
                // Titles are sorted by due date across all notes, not within each note.
                dtTitulos.DefaultView.Sort = "vencto";
            }
            else if (GuiaCFOP.IsSelected)
            {

                adapter.Fill(dsCFOP,"NFCFOP");
                dtCFOP = dsCFOP.Tables["NFCFOP"];
                // Sorting on tipo first keeps SAIDAS, own-issued entries and third-party entries
                // in separate blocks. The trailing space in the sort string has no effect.
                dtCFOP.DefaultView.Sort = "tipo, cfop, sigla_uf, ano_mes, data_docto ";


            }
            else if (GuiaPedidosCliente.IsSelected)
            {

                adapter.Fill(dsPedidoCliente, "PEDIDOSCLIENTE");
                dtPedidoCliente = dsPedidoCliente.Tables["PEDIDOSCLIENTE"];
                dtPedidoCliente.DefaultView.Sort = "nome_cliente, data_emissao ";

            }
            else if (GuiaRepresentante.IsSelected)
            {

                adapter.Fill(dsRepresentante, "PORREPRESENTANTE");
                dtRepresentante = dsRepresentante.Tables["PORREPRESENTANTE"];
                // nome_repres begins with the trade or legal name, so the grid groups by
                // representative before sorting on the date.
                dtRepresentante.DefaultView.Sort = "nome_repres, data_emissao ";

                // Chart tables go into the shared ds under a different name per tab, so they never
                // mix with the NOTAS table. dtGrafico was cleared when the tab's query was built.
                adapterGrafico.Fill(ds, "RepresGrafico");
                dtGrafico = ds.Tables["RepresGrafico"];
                // The chart rows are sorted on the month-first label, the same text the SQL
                // ordered by.
                dtGrafico.DefaultView.Sort = "nome_repres";
            }
            else if (GuiaPedidosSituacao.IsSelected)
            {

                adapter.Fill(dsSituacao, "PEDIDOSSITUACAO");
                dtSituacao = dsSituacao.Tables["PEDIDOSSITUACAO"];
                // situacao here is the text label, so the grid order matches the SQL's order by 2.
                dtSituacao.DefaultView.Sort = "situacao, data_emissao, nome_cliente ";

            }
            else if (GuiaPedidosCidade.IsSelected)
            {

                adapter.Fill(dsCidade, "PEDIDOSCIDADE");
                dtCidade = dsCidade.Tables["PEDIDOSCIDADE"];
                // data_emissao is trunc(a.emissao), so notes of one client on the same day get no
                // further ordering from this sort.
                dtCidade.DefaultView.Sort = "nome_cidade, nome_cliente, data_emissao ";

            }
            else if (GuiaCidadeProduto.IsSelected)
            {

                adapter.Fill(dsCidadeProduto, "CIDADEXPRODUTO");
                dtCidadeProduto = dsCidadeProduto.Tables["CIDADEXPRODUTO"];
                // nome_cidade is city text joined to the state code with "/", so two cities with
                // the same name in different states form separate groups.
                dtCidadeProduto.DefaultView.Sort = "nome_cidade, desc_produto ";

            }
             else if (GuiaPedidosEstado.IsSelected)
            {

                adapter.Fill(dsEstado, "PEDIDOSESTADO");
                dtEstado = dsEstado.Tables["PEDIDOSESTADO"];
                dtEstado.DefaultView.Sort = "nome_estado, nome_cliente, data_emissao ";

            }
            else if (GuiaProdutos.IsSelected)
            {

                adapter.Fill(dsProduto, "PRODUTOS");
                dtProduto = dsProduto.Tables["PRODUTOS"];
                // Oracle treats null as empty in ||, so a note without a representative gets just
                // 'Representante: '. That label sorts before the named representatives within each
                // product.
                dtProduto.DefaultView.Sort = "desc_produto, nome_repres, mes_ano, nome_cliente, nota_fiscal";

            }
            else if (GuiaCurvaProdutos.IsSelected)
            {
                adapter.Fill(dsCurvaProduto, "CURVA_PRODUTOS");
                dtCurvaProduto = dsCurvaProduto.Tables["CURVA_PRODUTOS"];
                // The grid sorts the curve by value descending, so the top rows form the A class
                // whatever positional order by the SQL used.
                dtCurvaProduto.DefaultView.Sort = "valor_venda desc, desc_produto asc";

                //Popular dados grafico

                adapterGrafico.Fill(ds, "CurvaProdGrafico");
                dtGrafico = ds.Tables["CurvaProdGrafico"];
                // The chart table is sorted by product name rather than by value, so the bars
                // appear in alphabetical order even though sql1 ordered by value.
                dtGrafico.DefaultView.Sort = "desc_produto";


            }
            else if (GuiaCurvaABCClientes.IsSelected)
            {
                adapter.Fill(dsCurvaClientes, "CURVA_CLIENTES");
                dtCurvaClientes = dsCurvaClientes.Tables["CURVA_CLIENTES"];
                dtCurvaClientes.DefaultView.Sort = "valor_venda desc, nome_cliente asc";

                //Popular dados grafico

                adapterGrafico.Fill(ds, "CurvaClienteGrafico");
                dtGrafico = ds.Tables["CurvaClienteGrafico"];
                // The client chart is sorted by its label, like the product chart.
                dtGrafico.DefaultView.Sort = "nome_cliente";

            }
            else if (GuiaCurvaABCSegmento.IsSelected)
            {
                adapter.Fill(dsCurvaSegmento, "CURVA_SEGMENTO");
                dtCurvaSegmento = dsCurvaSegmento.Tables["CURVA_SEGMENTO"];
                // segmento holds 'Não Informado' for clients without a segment, so that row takes
                // its place by value like any other segment.
                dtCurvaSegmento.DefaultView.Sort = "valor_venda desc, segmento asc";
            }
            else if (GuiaCurvaGrupoEconomico.IsSelected)
            {
                adapter.Fill(dsCurvaGrupoEconomico, "CURVA_GrupoEconomico");
                dtCurvaGrupoEconomico = dsCurvaGrupoEconomico.Tables["CURVA_GrupoEconomico"];
                // descricao is the second column, which holds 'SEM GRUPO' for clients without an
                // economic group.
                dtCurvaGrupoEconomico.DefaultView.Sort = "valor_venda desc, descricao asc";
            }
            else if (GuiaCurvaABCRepresentante.IsSelected)
            {
                adapter.Fill(dsCurvaRepres, "CURVA_REPRESENTANTE");
                dtCurvaRepres = dsCurvaRepres.Tables["CURVA_REPRESENTANTE"];
                dtCurvaRepres.DefaultView.Sort = "valor_venda desc, nome_repres asc";
            }
            else if (GuiaAnaliseFamilia.IsSelected)
            {
                adapter.Fill(dsCurvaFamiliaProduto, "CURVA_FAMILIA_PRODUTOS");
                dtCurvaFamiliaProduto = dsCurvaFamiliaProduto.Tables["CURVA_FAMILIA_PRODUTOS"];
                // Sorting on the family text puts ' Sem família' first because of its leading
                // space, followed by products by name within each family.
                dtCurvaFamiliaProduto.DefaultView.Sort = "desc_familia_produto asc, desc_produto asc";
            }
            else if (GuiaNFProdutosSTIPI.IsSelected)
            {

                adapter.Fill(dsNFProdutosSTIPI, "PRODUTOS_NF_IPI_ST");
                dtNFProdutosSTIPI = dsNFProdutosSTIPI.Tables["PRODUTOS_NF_IPI_ST"];
                // data_emissao here is the raw a.emissao column, and the 'Emissão: ' label is
                // named emissao, so this sort runs on the date.
                dtNFProdutosSTIPI.DefaultView.Sort = "data_emissao, nota_fiscal, descricao";

            }

            
            // Closes the connection once more after the fills, whichever branch ran.
            OracleConn.Close();

            // Returns the table for the same tab that was filled above. The final else covers the
            // product curve tab. Any tab not listed in the earlier checks also falls through to it
            // and gets that table.
            if (GuiaNotas.IsSelected)
            {
                return dt;

            }
            else if (GuiaTipoInsc.IsSelected)
            {
                return dtTipoInsc;

            }
            else if (GuiaProdutos.IsSelected)
            {
                return  dtProduto;
            }
            else if (GuiaCFOP.IsSelected)
            {
                return dtCFOP;

            }
            else if (GuiaAnaliseFamilia.IsSelected)
            {
                return dtCurvaFamiliaProduto;

            }
            else if (GuiaPedidosEmissao.IsSelected)
            {
                // Only the note table is returned; the receivables table is left in dtTitulos for
                // the caller.
                return dtEmissao;

            }
            else if (GuiaPedidosCliente.IsSelected)
            {
                return dtPedidoCliente;

            }
            else if (GuiaRepresentante.IsSelected)
            {
                // Only the representative table is returned; the chart table is left in dtGrafico.
                return dtRepresentante;

            }

            else if (GuiaPedidosSituacao.IsSelected)
            {
                return dtSituacao;

            }
            else if (GuiaPedidosCidade.IsSelected)
            {
                return dtCidade;

            }
            else if (GuiaCidadeProduto.IsSelected)
            {
                return dtCidadeProduto;

            }
            else if (GuiaPedidosEstado.IsSelected)
            {
                return dtEstado;

            }
            else if (GuiaNFProdutosSTIPI.IsSelected)
            {
                return dtNFProdutosSTIPI;

            }
            else if (GuiaCurvaABCClientes.IsSelected)
            {
                return dtCurvaClientes;
            }
            else if (GuiaCurvaABCSegmento.IsSelected)
            {
                return dtCurvaSegmento;

            }
            else if (GuiaCurvaGrupoEconomico.IsSelected)
            {
                return dtCurvaGrupoEconomico;

            }
            else if (GuiaCurvaABCRepresentante.IsSelected)
            {
                return dtCurvaRepres;

            }
            else
            {
                return dtCurvaProduto;
            }

        }

        //Parametros dos campos digitados na consulta

        private void AdicionaParametros(OracleCommand comando)
        {
            // Dates are bound as the text of the date fields, so Oracle converts them to dates
            // using the session's date format before comparing with trunc(emissao).
            AdicionaParametro(comando, "data_inicial", data_inicial.Text);
            // Both dates are bound whenever a query text is present, because every non-empty query
            // uses both placeholders. An empty box sends an empty string, which Oracle treats as
            // null, and a between with a null bound matches no rows.
            AdicionaParametro(comando, "data_final", data_final.Text);
            // The four text filters are offered on every command. Their placeholders were added to
            // Filtro only when the box had text, so for an empty box AdicionaParametro finds no
            // placeholder and adds nothing.
            AdicionaParametro(comando, "cst", tbCST.Text);
            AdicionaParametro(comando, "issqn", tbISSQN.Text);
            // The substring test for ":produto" does not match ":desc_produto", because there the
            // colon comes before "desc", so the two names stay distinct.
            AdicionaParametro(comando, "produto", tbProduto.Text);
            AdicionaParametro(comando, "desc_produto", tbDescProduto.Text);
        }

        /// <summary>
        /// Adds a parameter only when ":name" occurs in the command text. Oracle rejects bound
        /// names with no placeholder, and each query uses a different subset. A null value is sent
        /// as DBNull.
        /// </summary>
        private static void AdicionaParametro(OracleCommand comando, String nome, String valor)
        {
            // The check is a plain substring test. A name that is a prefix of another would match
            // that longer placeholder too, for example ":produto" inside ":produto_x".
            if (comando.CommandText != null && comando.CommandText.Contains(":" + nome))
            {
                // The parameter is added under the bare name; the colon appears only in the SQL
                // text and in the search string built above.
                comando.Parameters.AddWithValue(nome, (object)valor ?? DBNull.Value);
            }
        }
           
    }
}
