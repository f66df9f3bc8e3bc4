using System;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Collections;
using System.Collections.Specialized;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using Telerik.WinControls.Data;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        private void MontaPlanilhaEmissao()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgEmissao.Tree.Clear();
            fgEmissao.Clear();
            fgEmissao.AllowSorting = AllowSortingEnum.None;
            fgEmissao.AllowMerging = AllowMergingEnum.Nodes;
            fgEmissao.SelectionMode = SelectionModeEnum.Cell;
            fgEmissao.Cols[0].Width = fgEmissao.Cols.DefaultSize / 4;
            fgEmissao.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            fgEmissao.Tree.Column = 1;
            fgEmissao.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // Atualiza a fonte de dados //
            fgEmissao.DataSource = GetDataSource();

            //Montagem dos relacionamentos
            try
            {
                // The relation is added on every rebuild, and a second Add with the same name
                // throws; the empty catch keeps the existing relation so the grid can still show
                // receivables under each order.
                dsEmissao.Relations.Add("PEDIDO_TITULOS",
                    dsEmissao.Tables["PEDIDOSEMISSAO"].Columns["chave"],
                    dsEmissao.Tables["TITULOS"].Columns["chave"]);
            }
            catch
            {
            }

            //Coloca as colunas selecionadas na datatable para trabalhar na flex
            dtTitulos.ExtendedProperties.Clear();
            // Cleared before the Add below, because ExtendedProperties.Add throws on a key that is
            // already present when this method runs again.
            dtTitulos.Columns["titulo"].ExtendedProperties.Clear();
            try
            {
                // Each entry is "column, caption, format". Only the first part is required. For
                // example "saldo, Saldo, 0.00" moves the saldo column into place, titles it Saldo
                // and formats it as 0.00. Columns not listed are hidden by SetupColumns.
                dtTitulos.ExtendedProperties.Add("ShowColumns",
                    new[]
                        {
                            "titulo, Título, c", "vencto, Vencto", "banco, Banco", "valor, Valor, c", "saldo, Saldo, 0.00",
                            "situacao_titulo, Situação",
                            "carteira_banco, Carteira/Banco", "ultimo_pagto, Último pagto", "valor_pago, Valor pago, c", "conta_banco, Conta/Banco"
                        });
            }
            catch
            {
            }

            // The map goes from chave to chave in TITULOS, so the titulo column shows the
            // looked-up value instead of its raw one. It is read back in _flex_SetupColumns by the
            // "DataMap" key.
            dtTitulos.Columns["titulo"].ExtendedProperties.Add("DataMap", BuildDataMap("TITULOS", "chave", "chave"));

            // Binding happens only after the relation and the extended properties are in place,
            // because the child grids built from PEDIDO_TITULOS read them when their columns are
            // set up.
            fgEmissao.SetDataBinding(dsEmissao, "PEDIDOSEMISSAO");

            // Expande a coluna de agrupamento
            fgEmissao.Tree.Column = 1;

            // Limpa os subtotais
            fgEmissao.Subtotal(AggregateEnum.Clear);
            // colocando aqui porque parece que ele usa isso no momento de totalizar
            fgEmissao.AllowSorting = AllowSortingEnum.None;
            fgEmissao.AllowAddNew = false;
            fgEmissao.AllowDelete = false;

            // Atualiza os cabeçalhos
            fgEmissao[0, 1] = "Nível";
            // Column 2 gets an empty caption because it is hidden further down in this method.
            fgEmissao[0, 2] = "";
            fgEmissao[0, 3] = "NF";
            fgEmissao[0, 4] = "Cliente";
            fgEmissao[0, 5] = "Representante";
            fgEmissao[0, 6] = "Situação";
            fgEmissao[0, 7] = "Prazos";
            fgEmissao[0, 8] = "Com.(%)";
            fgEmissao[0, 9] = "Qtde";
            fgEmissao[0, 10] = "Valor venda";
            fgEmissao[0, 11] = "Valor nota";
            fgEmissao[0, 12] = "% sobre total";
            // Columns 13 and 14 keep their data names because they are hidden below and are not
            // meant as user captions.
            fgEmissao[0, 13] = "data_emissao";
            fgEmissao[0, 14] = "chave";
            fgEmissao[0, 15] = "Margem Contrib.";
            fgEmissao[0, 16] = "Valor Frete";
            fgEmissao[0, 17] = "Forma Pagamento";
            fgEmissao[0, 18] = "Segmento";
            fgEmissao[0, 19] = "ISS Retido";
            fgEmissao[0, 20] = "INSS Retido";
            fgEmissao[0, 21] = "IRRF Retido";
            fgEmissao[0, 22] = "CSLL Retido";
            fgEmissao[0, 23] = "PIS Retido";
            fgEmissao[0, 24] = "Cofins Retido";
            fgEmissao[0, 25] = "Data Pedido";
            fgEmissao[0, 26] = "Pedido";
            // atualiza os totais
            UpdateTotals();

            // esconde cores de fundo
            mostraCoresEmissao = false;

            // This runs after the totals so that the colour pass sees the subtotal rows already in
            // place.
            MostrarCores();

            // coloca formatação
            fgEmissao.Cols[2].Visible = false;
            fgEmissao.Cols[13].Visible = false;
            fgEmissao.Cols[14].Visible = false;

            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;

            // desativa para não poder alterar
            fgEmissao.AllowEditing = false;

            //contrai todas as linhas da rede
            fgEmissao.Tree.Show(1);
            // Records the level the tree was collapsed to, so later expand and collapse actions
            // start from level 1.
            nivelContraidoEmissao = 1;

            // Ajusta a coluna do nível
            fgEmissao.Cols[1].Width = 160;

            // Unsubscribes first, so the handler runs once per SetupColumns event after any
            // number of rebuilds.
            fgEmissao.SetupColumns -= _flex_SetupColumns;
            fgEmissao.SetupColumns += _flex_SetupColumns;
        }


        /// <summary>
        /// Builds a value lookup from the rows of one table. A row whose key is null or already
        /// present is skipped, so the first occurrence wins. An empty table gives an empty map, not
        /// null.
        /// </summary>
        private IDictionary BuildDataMap(string table, string key, string value)
        {
            var dd = new ListDictionary();
            foreach (DataRow dr in dsEmissao.Tables[table].Rows)
            {
                try
                {
                    // ListDictionary searches linearly, so each insert costs O(n) and building the
                    // map is quadratic in the row count.
                    dd.Add(dr[key], dr[value]);
                }
                catch
                {
                    //key was null or duplicated
                }
            }
            return dd;
        }

        /// <summary>
        /// Runs for each child grid that the data tree creates. It takes the column order,
        /// captions, formats and DataMaps from the ExtendedProperties of the child grid's own
        /// DataTable.
        /// </summary>
        private void _flex_SetupColumns(object sender, EventArgs e)
        {
            var flex = sender as DataTree.C1FlexDataTree;
            // Grids other than C1FlexDataTree, and grids not yet bound, are left alone.
            if (flex == null || flex.DataSource == null)
            {
                return;
            }

            // Obtém a tabela atual
            var cm = (CurrencyManager)BindingContext[flex.DataSource, flex.DataMember];
            // The CurrencyManager list over a DataTable binding is a DataView. Its Table gives the
            // DataTable that holds the ShowColumns and DataMap properties.
            var dt = ((DataView)cm.List).Table;

            var columns = dt.ExtendedProperties["ShowColumns"] as string[];
            if (columns != null)
            {
                SetupColumns(flex, columns);
            }

            // Ajusta o DataMap das colunas
            foreach (Column col in flex.Cols)
            {
                // This looks the column up by the grid column name. A column with no matching
                // DataColumn, such as a fixed or unbound column, is skipped.
                var dc = dt.Columns[col.Name];
                if (dc == null)
                {
                    continue;
                }

                // This is assigned every time, so a column whose DataColumn has no "DataMap"
                // property ends up with a null map.
                col.DataMap = dc.ExtendedProperties["DataMap"] as IDictionary;
                if (col.DataMap != null)
                {
                    // Mapped columns show text rather than numbers, so they are aligned left.
                    col.TextAlign = TextAlignEnum.LeftCenter;
                }
            }

            // Ajusta o tamanho das colunas
            if (flex.AutoResize)
            {
                // Only the first 12 rows are measured, which keeps the time bounded on large child
                // tables. Longer values further down may be trimmed with an ellipsis.
                flex.AutoSizeCols(12); //limited to 12, because it needs time. If you change this number you change the size of the data that the function will measure here -> AutoSizeCols(12)
            }

            flex.AllowAddNew = false;
            flex.AllowDelete = false;
            flex.AllowEditing = false;

            // Child grids open fully collapsed, at level 0.
            flex.Tree.Show(0);
        }

        /// <summary>
        /// Moves each listed column to the next position after the fixed columns, in list order. An
        /// unknown column name is ignored and does not take a position.
        /// </summary>
        private void SetupColumns(DataTree.C1FlexDataTree grid, string[] columns)
        {
            var i = grid.Cols.Fixed;
            foreach (var column in columns)
            {
                // A caption or format that itself contains a comma would be split into extra
                // parts.
                var flds = column.Split(',');
                var col = grid.Cols[flds[0].Trim()];
                if (col != null)
                {
                    col.Move(i++);

                    if (flds.Length > 1)
                    {
                        col.Caption = flds[1].Trim();
                    }

                    if (flds.Length > 2)
                    {
                        col.Format = flds[2].Trim();
                    }
                }
            }

            // Esconde as colunas restantes
            for (; i < grid.Cols.Count; i++)
            {
                // Everything after the last placed column is hidden. That includes columns missing
                // from the list.
                grid.Cols[i].Visible = false;
            }
        }

        /// <summary>
        /// Same setup as the issue-date grid, but there is no relation or receivable child setup
        /// here.
        /// </summary>
        private void MontaPlanilhaCliente()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgCliente.Tree.Clear();
            fgCliente.Clear();
            fgCliente.AllowSorting = AllowSortingEnum.None;
            fgCliente.AllowMerging = AllowMergingEnum.Nodes;
            fgCliente.SelectionMode = SelectionModeEnum.Cell;
            fgCliente.Cols[0].Width = fgCliente.Cols.DefaultSize / 4;
            fgCliente.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            fgCliente.Tree.Column = 1;
            fgCliente.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgCliente.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // Atualiza a fonte de dados //
            fgCliente.DataSource = GetDataSource();

            // Expande a coluna de agrupamento
            fgCliente.Tree.Column = 1;

            // Limpa os subtotais
            fgCliente.Subtotal(AggregateEnum.Clear);

            // colocando aqui porque parece que ele usa isso no momento de totalizar
            fgCliente.AllowSorting = AllowSortingEnum.None;
            // Editing is turned off further down, after the totals are built.
            fgCliente.AllowAddNew = false;
            fgCliente.AllowDelete = false;

            // Atualiza os cabeçalhos
            fgCliente[0, 1] = "Nível";
            fgCliente[0, 2] = "";
            fgCliente[0, 3] = "Emissão";
            fgCliente[0, 4] = "NF";
            fgCliente[0, 5] = "Situação";
            fgCliente[0, 6] = "Representante";
            fgCliente[0, 7] = "Com.(%)";
            fgCliente[0, 8] = "Qtde";
            fgCliente[0, 9] = "Valor venda";
            fgCliente[0, 10] = "Valor nota";
            fgCliente[0, 11] = "% sobre total";
            fgCliente[0, 12] = "Margem Contrib.";
            // atualiza os totais
            UpdateTotals();

            // esconde cores de fundo
            mostraCoresCliente = false;

            MostrarCores();

            // coloca formatação
            fgCliente.Cols[2].Visible = false;

            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;

            // desativa para não poder alterar
            fgCliente.AllowEditing = false;

            //contrai todas as linhas da rede
            fgCliente.Tree.Show(1);
            nivelContraidoCliente = 1;

            // Ajusta a coluna do nível
            fgCliente.Cols[1].Width = 160;
        }


        /// <summary>
        /// Same sequence as the customer grid. Only the column order and captions differ.
        /// </summary>
        private void MontaPlanilhaRepresentante()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgRepresentante.Tree.Clear();
            fgRepresentante.Clear();
            fgRepresentante.AllowSorting = AllowSortingEnum.None;
            fgRepresentante.AllowMerging = AllowMergingEnum.Nodes;
            fgRepresentante.SelectionMode = SelectionModeEnum.Cell;
            fgRepresentante.Cols[0].Width = fgRepresentante.Cols.DefaultSize / 4;
            fgRepresentante.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            fgRepresentante.Tree.Column = 1;
            fgRepresentante.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgRepresentante.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // Atualiza a fonte de dados //
            fgRepresentante.DataSource = GetDataSource();

            // Expande a coluna de agrupamento
            fgRepresentante.Tree.Column = 1;

            // Limpa os subtotais
            fgRepresentante.Subtotal(AggregateEnum.Clear);

            // colocando aqui porque parece que ele usa isso no momento de totalizar
            fgRepresentante.AllowSorting = AllowSortingEnum.None;
            fgRepresentante.AllowAddNew = false;
            fgRepresentante.AllowDelete = false;

            // Atualiza os cabeçalhos
            fgRepresentante[0, 1] = "Nível";
            fgRepresentante[0, 2] = "";
            fgRepresentante[0, 3] = "Emissão";
            fgRepresentante[0, 4] = "NF";
            fgRepresentante[0, 5] = "Situação";
            fgRepresentante[0, 6] = "Cliente";
            fgRepresentante[0, 7] = "Com.(%)";
            fgRepresentante[0, 8] = "Qtde";
            fgRepresentante[0, 9] = "Valor venda";
            fgRepresentante[0, 10] = "Valor nota";
            fgRepresentante[0, 11] = "% sobre total";
            fgRepresentante[0, 12] = "Margem Contrib.";
            // atualiza os totais
            UpdateTotals();

            // esconde cores de fundo
            mostraCoresRepres = false;

            MostrarCores();

            // coloca formatação
            fgRepresentante.Cols[2].Visible = false;

            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;

            // desativa para não poder alterar
            fgRepresentante.AllowEditing = false;

            //contrai todas as linhas da rede
            fgRepresentante.Tree.Show(1);
            nivelContraidoRepres = 1;

            // Ajusta a coluna do nível
            fgRepresentante.Cols[1].Width = 160;
        }
        /// <summary>
        /// Same sequence as the customer grid, with the columns ordered for grouping by status.
        /// </summary>
        private void MontaPlanilhaSituacao()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgSituacao.Tree.Clear();
            fgSituacao.Clear();
            fgSituacao.AllowSorting = AllowSortingEnum.None;
            fgSituacao.AllowMerging = AllowMergingEnum.Nodes;
            fgSituacao.SelectionMode = SelectionModeEnum.Cell;
            fgSituacao.Cols[0].Width = fgSituacao.Cols.DefaultSize / 4;
            fgSituacao.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            fgSituacao.Tree.Column = 1;
            fgSituacao.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgSituacao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // Atualiza a fonte de dados //
            fgSituacao.DataSource = GetDataSource();

            // Expande a coluna de agrupamento
            fgSituacao.Tree.Column = 1;

            // Limpa os subtotais
            fgSituacao.Subtotal(AggregateEnum.Clear);

            // colocando aqui porque parece que ele usa isso no momento de totalizar
            fgSituacao.AllowSorting = AllowSortingEnum.None;
            fgSituacao.AllowAddNew = false;
            fgSituacao.AllowDelete = false;

            // Atualiza os cabeçalhos
            fgSituacao[0, 1] = "Nível";
            fgSituacao[0, 2] = "";
            fgSituacao[0, 3] = "Emissão";
            fgSituacao[0, 4] = "Cliente";
            fgSituacao[0, 5] = "NF";
            fgSituacao[0, 6] = "Representante";
            fgSituacao[0, 7] = "Com.(%)";
            fgSituacao[0, 8] = "Qtde";
            fgSituacao[0, 9] = "Valor venda";
            fgSituacao[0, 10] = "Valor nota";
            fgSituacao[0, 11] = "% sobre total";
            fgSituacao[0, 12] = "Margem Contrib.";
            // atualiza os totais
            UpdateTotals();

            // esconde cores de fundo
            mostraCoresSituacao = false;

            MostrarCores();

            // coloca formatação
            fgSituacao.Cols[2].Visible = false;

            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;

            // desativa para não poder alterar
            fgSituacao.AllowEditing = false;

            //contrai todas as linhas da rede
            fgSituacao.Tree.Show(1);
            nivelContraidoSituacao = 1;

            // Ajusta a coluna do nível
            fgSituacao.Cols[1].Width = 160;
        }

    }

}
