using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using ClasseBelvebex;
using DevExpress.XtraGrid.Columns;
using DevExpress.Utils;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraGrid.Repository;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Views.Base;


namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Ends init and layout for every control; unit cost is price plus per-unit freight and
        /// IPI: 10 + 20/4 + 8/4 = 17.
        /// </summary>
        private void InitializeComponentPart5()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery24 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.colVALOR_CUSTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "colVALOR_CUSTO", "{0:c2}")});
            this.colVALOR_CUSTO.UnboundExpression = "[PRECO_UNITARIO] + [VALOR_FRETE] / [QTDE] + [VALOR_IPI] / [QTDE]";
            this.colVALOR_CUSTO.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            this.colVALOR_CUSTO.Visible = true;
            this.colVALOR_CUSTO.VisibleIndex = 11;
            this.colVALOR_IPI3.Caption = "Valor IPI";
            this.colVALOR_IPI3.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_IPI3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_IPI3.FieldName = "VALOR_IPI";
            this.colVALOR_IPI3.Name = "colVALOR_IPI3";
            this.colVALOR_IPI3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_IPI", "{0:c2}")});
            this.colVALOR_IPI3.Visible = true;
            this.colVALOR_IPI3.VisibleIndex = 9;
            // 
            // repositoryItemCalcEdit3
            // 
            this.repositoryItemCalcEdit3.AutoHeight = false;
            this.repositoryItemCalcEdit3.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemCalcEdit3.Name = "repositoryItemCalcEdit3";
            // 
            // gridView6
            // 
            this.gridView6.GridControl = this.GdTransportadora;
            this.gridView6.Name = "gridView6";
            // 
            // gridView14
            // 
            this.gridView14.GridControl = this.GdTransportadora;
            this.gridView14.Name = "gridView14";
            // 
            // PgCredito
            // 
            this.PgCredito.Controls.Add(this.GdCredito);
            this.PgCredito.Margin = new System.Windows.Forms.Padding(4);
            this.PgCredito.Name = "PgCredito";
            this.PgCredito.Size = new System.Drawing.Size(1813, 518);
            this.PgCredito.Text = "Crédito IPI + ICMS + ICMS ST";
            // 
            // GdCredito
            // 
            this.GdCredito.DataMember = "QryCredito";
            this.GdCredito.DataSource = this.DsCreditoIPIICMS;
            this.GdCredito.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCredito.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdCredito.Location = new System.Drawing.Point(0, 0);
            this.GdCredito.MainView = this.gvCredito;
            this.GdCredito.Margin = new System.Windows.Forms.Padding(4);
            this.GdCredito.Name = "GdCredito";
            this.GdCredito.Size = new System.Drawing.Size(1813, 518);
            this.GdCredito.TabIndex = 1;
            this.GdCredito.Tag = " ";
            this.GdCredito.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gvCredito});
            // 
            // DsCreditoIPIICMS
            // 
            this.DsCreditoIPIICMS.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsCreditoIPIICMS.Name = "DsCreditoIPIICMS";
            // 
            // customSqlQuery24
            // 
            customSqlQuery24.Name = "QryCredito";
            queryParameter7.Name = "empresa";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "1";
            queryParameter8.Name = "data_inicial";
            queryParameter8.Type = typeof(System.DateTime);
            queryParameter8.ValueInfo = "2000-01-01";
            queryParameter9.Name = "data_final";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "2016-01-01";
            customSqlQuery24.Parameters.Add(queryParameter7);
            customSqlQuery24.Parameters.Add(queryParameter8);
            customSqlQuery24.Parameters.Add(queryParameter9);
            customSqlQuery24.Sql = resources.GetString("customSqlQuery24.Sql");
            this.DsCreditoIPIICMS.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery24});
            this.DsCreditoIPIICMS.ResultSchemaSerializable = resources.GetString("DsCreditoIPIICMS.ResultSchemaSerializable");
            // 
            // gvCredito
            // 
            this.gvCredito.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.gvCredito.Appearance.FooterPanel.Options.UseFont = true;
            this.gvCredito.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.gvCredito.Appearance.GroupRow.Options.UseForeColor = true;
            this.gvCredito.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridColumn17,
            this.colUN11,
            this.gridColumn18,
            this.gridColumn19,
            this.gridColumn20,
            this.gridColumn21,
            this.gridColumn22,
            this.gridColumn23,
            this.gridColumn24,
            this.colCREDITO_ICMS,
            this.colCREDITO_IPI,
            this.colCREDITO_ICMS_ST});
            this.gvCredito.GridControl = this.GdCredito;
            this.gvCredito.Name = "gvCredito";
            this.gvCredito.OptionsBehavior.Editable = false;
            this.gvCredito.OptionsView.EnableAppearanceEvenRow = true;
            this.gvCredito.OptionsView.ShowFooter = true;
            // 
            // gridColumn17
            // 
            this.gridColumn17.Caption = "Fornecedor";
            this.gridColumn17.FieldName = "FORN";
            this.gridColumn17.Name = "gridColumn17";
            this.gridColumn17.Visible = true;
            this.gridColumn17.VisibleIndex = 0;
            this.gridColumn17.Width = 361;
            // 
            // colUN11
            // 
            this.colUN11.Caption = "Un";
            this.colUN11.FieldName = "UN";
            this.colUN11.Name = "colUN11";
            this.colUN11.Visible = true;
            this.colUN11.VisibleIndex = 3;
            this.colUN11.Width = 54;
            // 
            // gridColumn18
            // 
            this.gridColumn18.Caption = "Qtde.";
            this.gridColumn18.DisplayFormat.FormatString = "{0:n2}";
            this.gridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn18.FieldName = "QTDE";
            this.gridColumn18.Name = "gridColumn18";
            this.gridColumn18.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.gridColumn18.Visible = true;
            this.gridColumn18.VisibleIndex = 4;
            this.gridColumn18.Width = 160;
            // 
            // gridColumn19
            // 
            this.gridColumn19.Caption = "Primeira Compra";
            this.gridColumn19.DisplayFormat.FormatString = "d";
            this.gridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn19.FieldName = "PRIMEIRA_COMPRA";
            this.gridColumn19.Name = "gridColumn19";
            this.gridColumn19.Visible = true;
            this.gridColumn19.VisibleIndex = 1;
            this.gridColumn19.Width = 160;
            // 
            // gridColumn20
            // 
            this.gridColumn20.Caption = "Última Compra";
            this.gridColumn20.DisplayFormat.FormatString = "d";
            this.gridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn20.FieldName = "ULTIMA_COMPRA";
            this.gridColumn20.Name = "gridColumn20";
            this.gridColumn20.Visible = true;
            this.gridColumn20.VisibleIndex = 2;
            this.gridColumn20.Width = 160;
            // 
            // gridColumn21
            // 
            this.gridColumn21.Caption = "Valor Compra";
            this.gridColumn21.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn21.FieldName = "VALOR_COMPRA";
            this.gridColumn21.Name = "gridColumn21";
            this.gridColumn21.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.gridColumn21.Visible = true;
            this.gridColumn21.VisibleIndex = 5;
            this.gridColumn21.Width = 160;
            // 
            // gridColumn22
            // 
            this.gridColumn22.Caption = "Valor Nota";
            this.gridColumn22.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn22.FieldName = "VALOR_NOTA";
            this.gridColumn22.Name = "gridColumn22";
            this.gridColumn22.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.gridColumn22.Visible = true;
            this.gridColumn22.VisibleIndex = 6;
            this.gridColumn22.Width = 160;
            // 
            // gridColumn23
            // 
            this.gridColumn23.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn23.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn23.FieldName = "PERCENTVALORNOTA";
            this.gridColumn23.Name = "gridColumn23";
            this.gridColumn23.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            // 
            // gridColumn24
            // 
            this.gridColumn24.Caption = "gridColumn3";
            this.gridColumn24.DisplayFormat.FormatString = "{0:n2}";
            this.gridColumn24.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn24.FieldName = "gridColumn3";
            this.gridColumn24.Name = "gridColumn24";
            this.gridColumn24.UnboundExpression = "[VALOR_NOTA] * 100 / (1 - [PERCENTVALORNOTA])";
            this.gridColumn24.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            // 
            // colCREDITO_ICMS
            // 
            this.colCREDITO_ICMS.Caption = "Crédito ICMS";
            this.colCREDITO_ICMS.DisplayFormat.FormatString = "{0:c2}";
            this.colCREDITO_ICMS.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colCREDITO_ICMS.FieldName = "CREDITO_ICMS";
            this.colCREDITO_ICMS.Name = "colCREDITO_ICMS";
            this.colCREDITO_ICMS.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CREDITO_ICMS", "{0:c2}")});
            this.colCREDITO_ICMS.Visible = true;
            this.colCREDITO_ICMS.VisibleIndex = 7;
            this.colCREDITO_ICMS.Width = 160;
            // 
            // colCREDITO_IPI
            // 
            this.colCREDITO_IPI.Caption = "Crédito IPI ";
            this.colCREDITO_IPI.DisplayFormat.FormatString = "{0:c2}";
            this.colCREDITO_IPI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colCREDITO_IPI.FieldName = "CREDITO_IPI";
            this.colCREDITO_IPI.Name = "colCREDITO_IPI";
            this.colCREDITO_IPI.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CREDITO_IPI", "{0:c2}")});
            this.colCREDITO_IPI.Visible = true;
            this.colCREDITO_IPI.VisibleIndex = 8;
            this.colCREDITO_IPI.Width = 143;
            // 
            // colCREDITO_ICMS_ST
            // 
            this.colCREDITO_ICMS_ST.Caption = "Crédito ICMS ST";
            this.colCREDITO_ICMS_ST.DisplayFormat.FormatString = "{0:c2}";
            this.colCREDITO_ICMS_ST.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colCREDITO_ICMS_ST.FieldName = "CREDITO_ICMS_ST";
            this.colCREDITO_ICMS_ST.Name = "colCREDITO_ICMS_ST";
            this.colCREDITO_ICMS_ST.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CREDITO_ICMS_ST", "{0:c2}")});
            this.colCREDITO_ICMS_ST.Visible = true;
            this.colCREDITO_ICMS_ST.VisibleIndex = 9;
            this.colCREDITO_ICMS_ST.Width = 114;
            // 
            // saveFileDialog
            // 
            this.saveFileDialog.FileName = "AvisoDeEntrada";
            this.saveFileDialog.Filter = ".xls|.xlsx";
            this.saveFileDialog.InitialDirectory = "C:\\";
            this.saveFileDialog.RestoreDirectory = true;
            // 
            // defaultLookAndFeel1
            // 
            this.defaultLookAndFeel1.LookAndFeel.SkinName = "Office 2010 Blue";
            // 
            // FmRelatorio
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1820, 729);
            this.Controls.Add(this.TbRelatorio);
            this.Controls.Add(this.PnTop);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "FmRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "2326 - [Relatório de avisos de entrada]";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FmRelatorio_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PnTop)).EndInit();
            this.PnTop.ResumeLayout(false);
            this.PnTop.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbMateriaPrima.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOC.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbConsiderar.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoNotas.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilTipoNotaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSegmentos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSegmentosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupoEmpresas.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilGrupoEmpresasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbMarcaProdutos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilMarcaProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProdutos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSituacoesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFamiliaProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidades.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilCidadesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFiliais.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFiliaisBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFornecedor.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilClientesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties)).EndInit();
            this.TbCFOP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdCFOP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCFOP)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView13)).EndInit();
            this.TbSTIPI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdNF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).EndInit();
            this.TbSituacao.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdSituacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvSituacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).EndInit();
            this.TbCliente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).EndInit();
            this.TbEmissao.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdEmissao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEmissao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).EndInit();
            this.TbAnaliseFamiliaProd.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdAnaliseFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvAnaliseFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).EndInit();
            this.TbCurvaABCGrupo.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaGrupoEco)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaGrupoEco)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).EndInit();
            this.TbCurvaABCClientes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaProd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaProd)).EndInit();
            this.TbCurvaABCProd.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdProdutos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvProdutos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit2)).EndInit();
            this.TpProdutos.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdNotas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNotas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).EndInit();
            this.TpNotas.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.TbRelatorio)).EndInit();
            this.TbRelatorio.ResumeLayout(false);
            this.TbEntradaPeriodo.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdEntradaPeriodo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEntradaPeriodo)).EndInit();
            this.TbTranportadora.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdTransportadora)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTransportadora)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).EndInit();
            this.PgCredito.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdCredito)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gvCredito)).EndInit();
            this.ResumeLayout(false);

        }



    }

}
