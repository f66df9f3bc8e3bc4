namespace Belvebex
{
    public partial class FormRelContasReceber
    {
        private void MontaPlanilhaCliente()
        {
            this.Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;
            this.fgCliente.Tree.Clear();
            this.fgCliente.Clear();
            this.fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCliente.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll;
            this.fgCliente.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.fgCliente.Cols[0].Width = this.fgCliente.Cols.DefaultSize / 4;
            this.fgCliente.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols;
            this.fgCliente.Tree.Column = 1;
            this.fgCliente.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            this.fgCliente.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCliente.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ColumnRange;
            this.fgCliente.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            this.fgCliente.Styles.Highlight.BackColor = System.Drawing.Color.Red;
            this.fgCliente.DataSource = GetDataSource();
            this.fgCliente.Tree.Column = 1;
            this.fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            this.fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCliente.AllowAddNew = false;
            this.fgCliente.AllowDelete = false;

            this.fgCliente[0, 1] = "";
            this.fgCliente[0, 3] = "Título";
            this.fgCliente[0, 4] = "Vencto";
            this.fgCliente[0, 5] = "Emissão";
            this.fgCliente[0, 6] = "CPF/CNPJ";
            this.fgCliente[0, 7] = "Representante";
            this.fgCliente[0, 8] = "Moeda";
            this.fgCliente[0, 9] = "Valor em aberto";
            this.fgCliente[0, 10] = "Valor corrigido";
            this.fgCliente[0, 11] = "Conta/banco";
            this.fgCliente[0, 12] = "Título bancário";
            this.fgCliente[0, 13] = "NF";
            this.fgCliente[0, 14] = "Série";
            this.fgCliente[0, 15] = "Pedido";
            this.fgCliente[0, 16] = "Cobrança";
            this.fgCliente[0, 17] = "Filial";
            this.fgCliente[0, 19] = "Valor Moeda";
            this.fgCliente[0, 20] = "Valor Juros";
            this.fgCliente[0, 21] = "Dias Atraso";
            this.fgCliente[0, 22] = "Estado";

            this.fgCliente.Cols[18].Visible = false;

            

            UpdateTotals();

            this.fgCliente.Cols[9].Width = 100;
            this.fgCliente.Cols[10].Width = 100;

            mostraCoresCliente = false;
            MostrarCores();

            this.fgCliente.Cols[2].Visible = false;

            this.Cursor = System.Windows.Forms.Cursors.Default; // resetar estilo
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default; // resetar estilo

            this.fgCliente.AllowEditing = false;

            this.fgCliente.Tree.Show(1);
            nivelContraidoCliente = 1;


            EstiloVencto();
        }

        private void MontaPlanilhaRepresentante()
        {
            this.Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;
            this.fgRepresentante.Tree.Clear();
            this.fgRepresentante.Clear();
            this.fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgRepresentante.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll;
            this.fgRepresentante.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.fgRepresentante.Cols[0].Width = this.fgRepresentante.Cols.DefaultSize / 4;
            this.fgRepresentante.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols;
            this.fgRepresentante.Tree.Column = 1;
            this.fgRepresentante.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            this.fgRepresentante.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgRepresentante.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ColumnRange;
            this.fgRepresentante.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            this.fgRepresentante.Styles.Highlight.BackColor = System.Drawing.Color.Red;
            this.fgRepresentante.DataSource = GetDataSource();
            this.fgRepresentante.Tree.Column = 1;
            this.fgRepresentante.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            this.fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgRepresentante.AllowAddNew = false;
            this.fgRepresentante.AllowDelete = false;

            this.fgRepresentante[0, 1] = "";
            this.fgRepresentante[0, 3] = "Título";
            this.fgRepresentante[0, 4] = "Vencto";
            this.fgRepresentante[0, 5] = "Emissão";
            this.fgRepresentante[0, 6] = "Cliente";
            this.fgRepresentante[0, 7] = "CPF/CNPJ";
            this.fgRepresentante[0, 8] = "Moeda";
            this.fgRepresentante[0, 9] = "Valor em aberto";
            this.fgRepresentante[0, 10] = "Valor corrigido";
            this.fgRepresentante[0, 11] = "Conta/banco";
            this.fgRepresentante[0, 12] = "Título bancário";
            this.fgRepresentante[0, 13] = "NF";
            this.fgRepresentante[0, 14] = "Série";
            this.fgRepresentante[0, 15] = "Pedido";
            this.fgRepresentante[0, 16] = "Cobrança";
            this.fgRepresentante[0, 17] = "Filial";
            this.fgRepresentante[0, 18] = "Vencido";
            this.fgRepresentante[0, 19] = "% com.Fat.";
            this.fgRepresentante[0, 20] = "% com.Liq.";
            this.fgRepresentante[0, 21] = "Valor comissão";
            this.fgRepresentante[0, 22] = "Valor Moeda";
            this.fgRepresentante[0, 23] = "Valor Juros";
            this.fgRepresentante[0, 24] = "Dias Atraso";
            this.fgRepresentante[0, 25] = "Estado";

            this.fgRepresentante.Cols[18].Visible = false;

            
            UpdateTotals();

            this.fgRepresentante.Cols[9].Width = 100;
            this.fgRepresentante.Cols[10].Width = 100;
            this.fgRepresentante.Cols[21].Width = 100;            

            mostraCoresRepresentante = false;
            MostrarCores();

            this.fgRepresentante.Cols[2].Visible = false;

            this.Cursor = System.Windows.Forms.Cursors.Default; // resetar estilo
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default; // resetar estilo

            this.fgRepresentante.AllowEditing = false;

            this.fgRepresentante.Tree.Show(1);

            nivelContraidoRepresentante = 1;

            EstiloVencto();
        }

        private void MontaPlanilhaCidade()
        {
            this.Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;
            this.fgCidade.Tree.Clear();
            this.fgCidade.Clear();
            this.fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCidade.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll;
            this.fgCidade.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.fgCidade.Cols[0].Width = this.fgCidade.Cols.DefaultSize / 4;
            this.fgCidade.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols;
            this.fgCidade.Tree.Column = 1;
            this.fgCidade.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            this.fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCidade.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ColumnRange;
            this.fgCidade.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            this.fgCidade.Styles.Highlight.BackColor = System.Drawing.Color.Red;
            this.fgCidade.DataSource = GetDataSource();
            this.fgCidade.Tree.Column = 1;
            this.fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            this.fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCidade.AllowAddNew = false;
            this.fgCidade.AllowDelete = false;

            this.fgCidade[0, 1] = "";
            this.fgCidade[0, 3] = "Título";
            this.fgCidade[0, 4] = "Vencto";
            this.fgCidade[0, 5] = "Emissão";
            this.fgCidade[0, 6] = "Cliente";
            this.fgCidade[0, 7] = "CPF/CNPJ";
            this.fgCidade[0, 8] = "Moeda";
            this.fgCidade[0, 9] = "Valor em aberto";
            this.fgCidade[0, 10] = "Valor corrigido";
            this.fgCidade[0, 11] = "Conta/banco";
            this.fgCidade[0, 12] = "Título bancário";
            this.fgCidade[0, 13] = "NF";
            this.fgCidade[0, 14] = "Série";
            this.fgCidade[0, 15] = "Pedido";
            this.fgCidade[0, 16] = "Cobrança";
            this.fgCidade[0, 17] = "Filial";
            this.fgCidade[0, 18] = "Vencido";
            this.fgCidade[0, 19] = "Valor Moeda";
            this.fgCidade[0, 20] = "Valor Juros";
            this.fgCidade[0, 21] = "Dias Atraso";

            this.fgCidade.Cols[18].Visible = false;

            UpdateTotals();

            this.fgCidade.Cols[9].Width = 100;
            this.fgCidade.Cols[10].Width = 100;

            mostraCoresCidade = false;
            MostrarCores();

            this.fgCidade.Cols[2].Visible = false;

            this.Cursor = System.Windows.Forms.Cursors.Default; // resetar estilo
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default; // resetar estilo

            this.fgCidade.AllowEditing = false;

            this.fgCidade.Tree.Show(1);
            nivelContraidoCidade = 1;


            EstiloVencto();
        }

        private void MontaPlanilhaCobranca()
        {
            this.Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;
            this.fgCobranca.Tree.Clear();
            this.fgCobranca.Clear();
            this.fgCobranca.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCobranca.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll;
            this.fgCobranca.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            this.fgCobranca.Cols[0].Width = this.fgCobranca.Cols.DefaultSize / 4;
            this.fgCobranca.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols;
            this.fgCobranca.Tree.Column = 1;
            this.fgCobranca.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            this.fgCobranca.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCobranca.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ColumnRange;
            this.fgCobranca.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            this.fgCobranca.Styles.Highlight.BackColor = System.Drawing.Color.Red;
            this.fgCobranca.DataSource = GetDataSource();
            this.fgCobranca.Tree.Column = 1;
            this.fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            this.fgCobranca.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.fgCobranca.AllowAddNew = false;
            this.fgCobranca.AllowDelete = false;

            this.fgCobranca[0, 1] = "";
            this.fgCobranca[0, 3] = "Título";
            this.fgCobranca[0, 4] = "Vencto";
            this.fgCobranca[0, 5] = "Emissão";
            this.fgCobranca[0, 6] = "Cliente";
            this.fgCobranca[0, 7] = "CPF/CNPJ";
            this.fgCobranca[0, 8] = "Moeda";
            this.fgCobranca[0, 9] = "Valor em aberto";
            this.fgCobranca[0, 10] = "Valor corrigido";
            this.fgCobranca[0, 11] = "Conta/banco";
            this.fgCobranca[0, 12] = "Título bancário";
            this.fgCobranca[0, 13] = "NF";
            this.fgCobranca[0, 14] = "Série";
            this.fgCobranca[0, 15] = "Pedido";
            this.fgCobranca[0, 16] = "Filial";
            this.fgCobranca[0, 17] = "Vencido";
            this.fgCobranca[0, 18] = "Valor Moeda";
            this.fgCobranca[0, 19] = "Valor Juros";
            this.fgCobranca[0, 20] = "Dias Atraso";

            this.fgCobranca.Cols[17].Visible = false;

            UpdateTotals();

            this.fgCobranca.Cols[9].Width = 100;
            this.fgCobranca.Cols[10].Width = 100;

            mostraCoresCobranca = false;
            MostrarCores();

            this.fgCobranca.Cols[2].Visible = false;

            this.Cursor = System.Windows.Forms.Cursors.Default; // resetar estilo
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default; // resetar estilo

            this.fgCobranca.AllowEditing = false;

            this.fgCobranca.Tree.Show(1);
            nivelContraidoCobranca = 1;

            EstiloVencto();
        }
    }
}
