namespace _2407
{
    partial class FmRelatorio
    {
        #region Código gerado pelo Designer do Windows Form

        /// <summary>
        /// The plainest layout of the controls the form's code uses: the filter panel, the report
        /// tabs with their grids, and the two data sources with their queries (SQL in FmRelatorio.resx).
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.simpleButton1 = new DevExpress.XtraEditors.SimpleButton();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl13 = new DevExpress.XtraEditors.LabelControl();
            this.CbFilial = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFilialBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.CbTecnico = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTecnicoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.CbTipoOS = new DevExpress.XtraEditors.LookUpEdit();
            this.qryTipoOsBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbGrupo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryGrupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbSubGrupo = new DevExpress.XtraEditors.LookUpEdit();
            this.qrySubGrupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFamiliaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.TxtOS = new DevExpress.XtraEditors.TextEdit();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.TxtNF = new DevExpress.XtraEditors.TextEdit();
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.TxtServico = new DevExpress.XtraEditors.TextEdit();
            this.tcRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.tbRelatorio = new DevExpress.XtraTab.XtraTabPage();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colOS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_OS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSERVICO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESC_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTECNICO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colHORAS_FATURADAS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colHORAS_REGISTRADAS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_FATURAMENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERC_DESCONTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_DESCONTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_FATURA_DESCONTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.qryRelatorioBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tbRelatorio2 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.gvRelatorio2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colSERVICO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESC_PRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTECNICO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colHORAS_FATURADAS1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colHORAS_REGISTRADAS1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_FATURAMENTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_DESCONTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_FATURA_DESCONTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.qryRelatorioAgrupadoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tbRelatorio3 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl2 = new DevExpress.XtraGrid.GridControl();
            this.gvRelatorio3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.qryRelatorioTecnicoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tbRelatorio4 = new DevExpress.XtraTab.XtraTabPage();
            this.gridControl3 = new DevExpress.XtraGrid.GridControl();
            this.gvRelatorio4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.qryRelatorioServicoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "BELVEBEX";
            this.DsFiltro.Name = "DsFiltro";
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery1.Name = "QryCliente";
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery1);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery2.Name = "QryProduto";
            customSqlQuery2.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery2);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery3.Name = "QryTecnico";
            customSqlQuery3.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery3);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery4.Name = "QryTipoOs";
            customSqlQuery4.Sql = resources.GetString("customSqlQuery4.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery4);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery5.Name = "QryFamilia";
            customSqlQuery5.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery5.Sql = resources.GetString("customSqlQuery5.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery5);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery6.Name = "QryFilial";
            customSqlQuery6.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery6.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_USUARIO", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery6.Sql = resources.GetString("customSqlQuery6.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery6);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery7.Name = "QryGrupo";
            customSqlQuery7.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery7.Sql = resources.GetString("customSqlQuery7.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery7);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery8.Name = "QrySubGrupo";
            customSqlQuery8.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery8.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery8.Sql = resources.GetString("customSqlQuery8.Sql");
            this.DsFiltro.Queries.Add(customSqlQuery8);
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "BELVEBEX";
            this.DsGrid.Name = "DsGrid";
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery9 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery9.Name = "QryRelatorio";
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FILIAL_ESC", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_CLIENTE", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_PRODUTO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TECNICO", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOTA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TIPO_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_SUB_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FAMILIA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOME_SERVICO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_INI", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery9.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_FIM", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery9.Sql = resources.GetString("customSqlQuery9.Sql");
            this.DsGrid.Queries.Add(customSqlQuery9);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery10 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery10.Name = "QryRelatorioAgrupado";
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FILIAL_ESC", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_CLIENTE", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_PRODUTO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TECNICO", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOTA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TIPO_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_SUB_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FAMILIA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOME_SERVICO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_INI", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery10.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_FIM", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery10.Sql = resources.GetString("customSqlQuery10.Sql");
            this.DsGrid.Queries.Add(customSqlQuery10);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery11 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery11.Name = "QryRelatorioTecnico";
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FILIAL_ESC", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_CLIENTE", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_PRODUTO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TECNICO", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOTA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TIPO_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_SUB_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FAMILIA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOME_SERVICO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_INI", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery11.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_FIM", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery11.Sql = resources.GetString("customSqlQuery11.Sql");
            this.DsGrid.Queries.Add(customSqlQuery11);
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery12 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            customSqlQuery12.Name = "QryRelatorioServico";
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_EMPRESA", Type = typeof(int), ValueInfo = "1" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FILIAL_ESC", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_CLIENTE", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_PRODUTO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TECNICO", Type = typeof(decimal), ValueInfo = "-1" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_TIPO_OS", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_SUB_GRUPO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_FAMILIA", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_NOME_SERVICO", Type = typeof(string), ValueInfo = "" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_INI", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery12.Parameters.Add(new DevExpress.DataAccess.Sql.QueryParameter { Name = "P_DATA_FIM", Type = typeof(System.DateTime), ValueInfo = "2000-01-01" });
            customSqlQuery12.Sql = resources.GetString("customSqlQuery12.Sql");
            this.DsGrid.Queries.Add(customSqlQuery12);
            // 
            // CbFilial
            // 
            this.labelControl13.Location = new System.Drawing.Point(10, 13);
            this.labelControl13.Name = "labelControl13";
            this.labelControl13.Text = "Filial:";
            this.CbFilial.Location = new System.Drawing.Point(90, 10);
            this.CbFilial.Name = "CbFilial";
            this.CbFilial.Size = new System.Drawing.Size(220, 22);
            this.CbFilial.TabIndex = 0;
            this.qryFilialBindingSource.DataMember = "QryFilial";
            this.qryFilialBindingSource.DataSource = this.DsFiltro;
            this.CbFilial.Properties.DataSource = this.qryFilialBindingSource;
            this.CbFilial.Properties.DisplayMember = "NOME";
            this.CbFilial.Properties.ValueMember = "FILIAL";
            this.CbFilial.Properties.NullText = "";
            this.CbFilial.EditValue = new decimal(-1);
            this.PainelFiltro.Controls.Add(this.labelControl13);
            this.PainelFiltro.Controls.Add(this.CbFilial);
            // 
            // CbCliente
            // 
            this.labelControl3.Location = new System.Drawing.Point(10, 41);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Text = "Cliente:";
            this.CbCliente.Location = new System.Drawing.Point(90, 38);
            this.CbCliente.Name = "CbCliente";
            this.CbCliente.Size = new System.Drawing.Size(220, 22);
            this.CbCliente.TabIndex = 1;
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltro;
            this.CbCliente.Properties.DataSource = this.qryClienteBindingSource;
            this.CbCliente.Properties.DisplayMember = "NOMECLI";
            this.CbCliente.Properties.ValueMember = "CODIGO";
            this.CbCliente.Properties.NullText = "";
            this.CbCliente.EditValue = new decimal(-1);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            // 
            // CbProduto
            // 
            this.labelControl4.Location = new System.Drawing.Point(10, 69);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Text = "Produto:";
            this.CbProduto.Location = new System.Drawing.Point(90, 66);
            this.CbProduto.Name = "CbProduto";
            this.CbProduto.Size = new System.Drawing.Size(220, 22);
            this.CbProduto.TabIndex = 2;
            this.qryProdutoBindingSource.DataMember = "QryProduto";
            this.qryProdutoBindingSource.DataSource = this.DsFiltro;
            this.CbProduto.Properties.DataSource = this.qryProdutoBindingSource;
            this.CbProduto.Properties.DisplayMember = "DESC_PRODUTO";
            this.CbProduto.Properties.ValueMember = "PRODUTO";
            this.CbProduto.Properties.NullText = "";
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            // 
            // CbTecnico
            // 
            this.labelControl2.Location = new System.Drawing.Point(10, 97);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Text = "Técnico:";
            this.CbTecnico.Location = new System.Drawing.Point(90, 94);
            this.CbTecnico.Name = "CbTecnico";
            this.CbTecnico.Size = new System.Drawing.Size(220, 22);
            this.CbTecnico.TabIndex = 3;
            this.qryTecnicoBindingSource.DataMember = "QryTecnico";
            this.qryTecnicoBindingSource.DataSource = this.DsFiltro;
            this.CbTecnico.Properties.DataSource = this.qryTecnicoBindingSource;
            this.CbTecnico.Properties.DisplayMember = "NOME";
            this.CbTecnico.Properties.ValueMember = "CODIGO";
            this.CbTecnico.Properties.NullText = "";
            this.CbTecnico.EditValue = new decimal(-1);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.CbTecnico);
            // 
            // CbTipoOS
            // 
            this.labelControl12.Location = new System.Drawing.Point(10, 125);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Text = "Tipo OS:";
            this.CbTipoOS.Location = new System.Drawing.Point(90, 122);
            this.CbTipoOS.Name = "CbTipoOS";
            this.CbTipoOS.Size = new System.Drawing.Size(220, 22);
            this.CbTipoOS.TabIndex = 4;
            this.qryTipoOsBindingSource.DataMember = "QryTipoOs";
            this.qryTipoOsBindingSource.DataSource = this.DsFiltro;
            this.CbTipoOS.Properties.DataSource = this.qryTipoOsBindingSource;
            this.CbTipoOS.Properties.DisplayMember = "DESCRICAO";
            this.CbTipoOS.Properties.ValueMember = "CODIGO";
            this.CbTipoOS.Properties.NullText = "";
            this.PainelFiltro.Controls.Add(this.labelControl12);
            this.PainelFiltro.Controls.Add(this.CbTipoOS);
            // 
            // CbGrupo
            // 
            this.labelControl9.Location = new System.Drawing.Point(330, 13);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Text = "Grupo:";
            this.CbGrupo.Location = new System.Drawing.Point(410, 10);
            this.CbGrupo.Name = "CbGrupo";
            this.CbGrupo.Size = new System.Drawing.Size(220, 22);
            this.CbGrupo.TabIndex = 5;
            this.qryGrupoBindingSource.DataMember = "QryGrupo";
            this.qryGrupoBindingSource.DataSource = this.DsFiltro;
            this.CbGrupo.Properties.DataSource = this.qryGrupoBindingSource;
            this.CbGrupo.Properties.DisplayMember = "NOME";
            this.CbGrupo.Properties.ValueMember = "CODIGO";
            this.CbGrupo.Properties.NullText = "";
            this.CbGrupo.EditValueChanged += new System.EventHandler(this.lookUpEdit1_EditValueChanged);
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbGrupo);
            // 
            // CbSubGrupo
            // 
            this.labelControl10.Location = new System.Drawing.Point(330, 41);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Text = "Subgrupo:";
            this.CbSubGrupo.Location = new System.Drawing.Point(410, 38);
            this.CbSubGrupo.Name = "CbSubGrupo";
            this.CbSubGrupo.Size = new System.Drawing.Size(220, 22);
            this.CbSubGrupo.TabIndex = 6;
            this.qrySubGrupoBindingSource.DataMember = "QrySubGrupo";
            this.qrySubGrupoBindingSource.DataSource = this.DsFiltro;
            this.CbSubGrupo.Properties.DataSource = this.qrySubGrupoBindingSource;
            this.CbSubGrupo.Properties.DisplayMember = "NOME";
            this.CbSubGrupo.Properties.ValueMember = "CODIGO";
            this.CbSubGrupo.Properties.NullText = "";
            this.PainelFiltro.Controls.Add(this.labelControl10);
            this.PainelFiltro.Controls.Add(this.CbSubGrupo);
            // 
            // CbFamilia
            // 
            this.labelControl11.Location = new System.Drawing.Point(330, 69);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Text = "Família:";
            this.CbFamilia.Location = new System.Drawing.Point(410, 66);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Size = new System.Drawing.Size(220, 22);
            this.CbFamilia.TabIndex = 7;
            this.qryFamiliaBindingSource.DataMember = "QryFamilia";
            this.qryFamiliaBindingSource.DataSource = this.DsFiltro;
            this.CbFamilia.Properties.DataSource = this.qryFamiliaBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Properties.NullText = "";
            this.PainelFiltro.Controls.Add(this.labelControl11);
            this.PainelFiltro.Controls.Add(this.CbFamilia);
            // 
            // TxtOS
            // 
            this.labelControl7.Location = new System.Drawing.Point(330, 97);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Text = "OS:";
            this.TxtOS.Location = new System.Drawing.Point(410, 94);
            this.TxtOS.Name = "TxtOS";
            this.TxtOS.Size = new System.Drawing.Size(120, 22);
            this.TxtOS.TabIndex = 8;
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.TxtOS);
            // 
            // TxtNF
            // 
            this.labelControl5.Location = new System.Drawing.Point(330, 125);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Text = "NF:";
            this.TxtNF.Location = new System.Drawing.Point(410, 122);
            this.TxtNF.Name = "TxtNF";
            this.TxtNF.Size = new System.Drawing.Size(120, 22);
            this.TxtNF.TabIndex = 9;
            this.PainelFiltro.Controls.Add(this.labelControl5);
            this.PainelFiltro.Controls.Add(this.TxtNF);
            // 
            // TxtServico
            // 
            this.labelControl8.Location = new System.Drawing.Point(650, 13);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Text = "Serviço:";
            this.TxtServico.Location = new System.Drawing.Point(730, 10);
            this.TxtServico.Name = "TxtServico";
            this.TxtServico.Size = new System.Drawing.Size(120, 22);
            this.TxtServico.TabIndex = 10;
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.TxtServico);
            // 
            // GroupData
            // 
            this.GroupData.Location = new System.Drawing.Point(970, 10);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(190, 90);
            this.GroupData.Text = "Período";
            this.labelControl1.Location = new System.Drawing.Point(10, 30);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Text = "De:";
            this.EdDataIni.Location = new System.Drawing.Point(50, 27);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Size = new System.Drawing.Size(130, 22);
            this.labelControl6.Location = new System.Drawing.Point(10, 60);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Text = "Até:";
            this.EdDataFim.Location = new System.Drawing.Point(50, 57);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Size = new System.Drawing.Size(130, 22);
            this.GroupData.Controls.Add(this.labelControl1);
            this.GroupData.Controls.Add(this.EdDataIni);
            this.GroupData.Controls.Add(this.labelControl6);
            this.GroupData.Controls.Add(this.EdDataFim);
            this.PainelFiltro.Controls.Add(this.GroupData);
            // 
            // BtConsulta
            // 
            this.BtConsulta.Location = new System.Drawing.Point(1170, 10);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(100, 26);
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            // 
            // BtExcel
            // 
            this.BtExcel.Location = new System.Drawing.Point(1170, 40);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(100, 26);
            this.BtExcel.Text = "Gerar Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
            this.PainelFiltro.Controls.Add(this.BtExcel);
            // 
            // simpleButton1
            // 
            this.simpleButton1.Location = new System.Drawing.Point(1170, 70);
            this.simpleButton1.Name = "simpleButton1";
            this.simpleButton1.Size = new System.Drawing.Size(100, 26);
            this.simpleButton1.Text = "Imprimir";
            this.simpleButton1.Click += new System.EventHandler(this.simpleButton1_Click);
            this.PainelFiltro.Controls.Add(this.simpleButton1);
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Location = new System.Drawing.Point(1170, 100);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(100, 26);
            this.BtAgrupar.Text = "Contrair";
            this.BtAgrupar.Click += new System.EventHandler(this.BtAgrupar_Click);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            // 
            // BtDesagrupar
            // 
            this.BtDesagrupar.Location = new System.Drawing.Point(1170, 130);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(100, 26);
            this.BtDesagrupar.Text = "Expandir";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1280, 165);
            // 
            // tbRelatorio
            // 
            this.tbRelatorio.Name = "tbRelatorio";
            this.tbRelatorio.TabIndex = 0;
            this.tbRelatorio.Text = "Relatório";
            this.qryRelatorioBindingSource.DataMember = "QryRelatorio";
            this.qryRelatorioBindingSource.DataSource = this.DsGrid;
            this.GdMargemContrib.DataSource = this.qryRelatorioBindingSource;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.ViewCollection.Add(this.GvMargemContrib);
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.Name = "GvMargemContrib";
            this.colOS.Caption = "OS";
            this.colOS.FieldName = "OS";
            this.colOS.Name = "colOS";
            this.colOS.Visible = true;
            this.colOS.VisibleIndex = 0;
            this.GvMargemContrib.Columns.Add(this.colOS);
            this.colEMISSAO.Caption = "Emissão";
            this.colEMISSAO.FieldName = "EMISSAO";
            this.colEMISSAO.Name = "colEMISSAO";
            this.colEMISSAO.Visible = true;
            this.colEMISSAO.VisibleIndex = 1;
            this.GvMargemContrib.Columns.Add(this.colEMISSAO);
            this.colFILIAL.Caption = "Filial";
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 2;
            this.GvMargemContrib.Columns.Add(this.colFILIAL);
            this.colTIPO_OS.Caption = "Tipo OS";
            this.colTIPO_OS.FieldName = "TIPO_OS";
            this.colTIPO_OS.Name = "colTIPO_OS";
            this.colTIPO_OS.Visible = true;
            this.colTIPO_OS.VisibleIndex = 3;
            this.GvMargemContrib.Columns.Add(this.colTIPO_OS);
            this.colSERVICO.Caption = "Serviço";
            this.colSERVICO.FieldName = "SERVICO";
            this.colSERVICO.Name = "colSERVICO";
            this.colSERVICO.Visible = true;
            this.colSERVICO.VisibleIndex = 4;
            this.GvMargemContrib.Columns.Add(this.colSERVICO);
            this.colDESC_PRODUTO.Caption = "Descrição";
            this.colDESC_PRODUTO.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO.Name = "colDESC_PRODUTO";
            this.colDESC_PRODUTO.Visible = true;
            this.colDESC_PRODUTO.VisibleIndex = 5;
            this.GvMargemContrib.Columns.Add(this.colDESC_PRODUTO);
            this.colTECNICO.Caption = "Técnico";
            this.colTECNICO.FieldName = "TECNICO";
            this.colTECNICO.Name = "colTECNICO";
            this.colTECNICO.Visible = true;
            this.colTECNICO.VisibleIndex = 6;
            this.GvMargemContrib.Columns.Add(this.colTECNICO);
            this.colHORAS_FATURADAS.Caption = "Horas faturadas";
            this.colHORAS_FATURADAS.FieldName = "HORAS_FATURADAS";
            this.colHORAS_FATURADAS.Name = "colHORAS_FATURADAS";
            this.colHORAS_FATURADAS.Visible = true;
            this.colHORAS_FATURADAS.VisibleIndex = 7;
            this.GvMargemContrib.Columns.Add(this.colHORAS_FATURADAS);
            this.colHORAS_REGISTRADAS.Caption = "Horas registradas";
            this.colHORAS_REGISTRADAS.FieldName = "HORAS_REGISTRADAS";
            this.colHORAS_REGISTRADAS.Name = "colHORAS_REGISTRADAS";
            this.colHORAS_REGISTRADAS.Visible = true;
            this.colHORAS_REGISTRADAS.VisibleIndex = 8;
            this.GvMargemContrib.Columns.Add(this.colHORAS_REGISTRADAS);
            this.colVALOR_FATURAMENTO.Caption = "Valor faturamento";
            this.colVALOR_FATURAMENTO.FieldName = "VALOR_FATURAMENTO";
            this.colVALOR_FATURAMENTO.Name = "colVALOR_FATURAMENTO";
            this.colVALOR_FATURAMENTO.Visible = true;
            this.colVALOR_FATURAMENTO.VisibleIndex = 9;
            this.GvMargemContrib.Columns.Add(this.colVALOR_FATURAMENTO);
            this.colPERC_DESCONTO.Caption = "% Desconto";
            this.colPERC_DESCONTO.FieldName = "PERC_DESCONTO";
            this.colPERC_DESCONTO.Name = "colPERC_DESCONTO";
            this.colPERC_DESCONTO.Visible = true;
            this.colPERC_DESCONTO.VisibleIndex = 10;
            this.GvMargemContrib.Columns.Add(this.colPERC_DESCONTO);
            this.colVALOR_DESCONTO.Caption = "Valor desconto";
            this.colVALOR_DESCONTO.FieldName = "VALOR_DESCONTO";
            this.colVALOR_DESCONTO.Name = "colVALOR_DESCONTO";
            this.colVALOR_DESCONTO.Visible = true;
            this.colVALOR_DESCONTO.VisibleIndex = 11;
            this.GvMargemContrib.Columns.Add(this.colVALOR_DESCONTO);
            this.colVALOR_FATURA_DESCONTO.Caption = "Valor c/ desconto";
            this.colVALOR_FATURA_DESCONTO.FieldName = "VALOR_FATURA_DESCONTO";
            this.colVALOR_FATURA_DESCONTO.Name = "colVALOR_FATURA_DESCONTO";
            this.colVALOR_FATURA_DESCONTO.Visible = true;
            this.colVALOR_FATURA_DESCONTO.VisibleIndex = 12;
            this.GvMargemContrib.Columns.Add(this.colVALOR_FATURA_DESCONTO);
            this.colNOTA_FISCAL.Caption = "Nota fiscal";
            this.colNOTA_FISCAL.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL.Name = "colNOTA_FISCAL";
            this.colNOTA_FISCAL.Visible = true;
            this.colNOTA_FISCAL.VisibleIndex = 13;
            this.GvMargemContrib.Columns.Add(this.colNOTA_FISCAL);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.tbRelatorio.Controls.Add(this.GdMargemContrib);
            this.tcRelatorio.TabPages.Add(this.tbRelatorio);
            // 
            // tbRelatorio2
            // 
            this.tbRelatorio2.Name = "tbRelatorio2";
            this.tbRelatorio2.TabIndex = 1;
            this.tbRelatorio2.Text = "Agrupado";
            this.qryRelatorioAgrupadoBindingSource.DataMember = "QryRelatorioAgrupado";
            this.qryRelatorioAgrupadoBindingSource.DataSource = this.DsGrid;
            this.gridControl1.DataSource = this.qryRelatorioAgrupadoBindingSource;
            this.gridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl1.MainView = this.gvRelatorio2;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.ViewCollection.Add(this.gvRelatorio2);
            this.gvRelatorio2.GridControl = this.gridControl1;
            this.gvRelatorio2.Name = "gvRelatorio2";
            this.colSERVICO1.Caption = "Serviço";
            this.colSERVICO1.FieldName = "SERVICO";
            this.colSERVICO1.Name = "colSERVICO1";
            this.colSERVICO1.Visible = true;
            this.colSERVICO1.VisibleIndex = 0;
            this.gvRelatorio2.Columns.Add(this.colSERVICO1);
            this.colDESC_PRODUTO1.Caption = "Descrição";
            this.colDESC_PRODUTO1.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO1.Name = "colDESC_PRODUTO1";
            this.colDESC_PRODUTO1.Visible = true;
            this.colDESC_PRODUTO1.VisibleIndex = 1;
            this.gvRelatorio2.Columns.Add(this.colDESC_PRODUTO1);
            this.colTECNICO1.Caption = "Técnico";
            this.colTECNICO1.FieldName = "TECNICO";
            this.colTECNICO1.Name = "colTECNICO1";
            this.colTECNICO1.Visible = true;
            this.colTECNICO1.VisibleIndex = 2;
            this.gvRelatorio2.Columns.Add(this.colTECNICO1);
            this.colHORAS_FATURADAS1.Caption = "Horas faturadas";
            this.colHORAS_FATURADAS1.FieldName = "HORAS_FATURADAS";
            this.colHORAS_FATURADAS1.Name = "colHORAS_FATURADAS1";
            this.colHORAS_FATURADAS1.Visible = true;
            this.colHORAS_FATURADAS1.VisibleIndex = 3;
            this.gvRelatorio2.Columns.Add(this.colHORAS_FATURADAS1);
            this.colHORAS_REGISTRADAS1.Caption = "Horas registradas";
            this.colHORAS_REGISTRADAS1.FieldName = "HORAS_REGISTRADAS";
            this.colHORAS_REGISTRADAS1.Name = "colHORAS_REGISTRADAS1";
            this.colHORAS_REGISTRADAS1.Visible = true;
            this.colHORAS_REGISTRADAS1.VisibleIndex = 4;
            this.gvRelatorio2.Columns.Add(this.colHORAS_REGISTRADAS1);
            this.colVALOR_FATURAMENTO1.Caption = "Valor faturamento";
            this.colVALOR_FATURAMENTO1.FieldName = "VALOR_FATURAMENTO";
            this.colVALOR_FATURAMENTO1.Name = "colVALOR_FATURAMENTO1";
            this.colVALOR_FATURAMENTO1.Visible = true;
            this.colVALOR_FATURAMENTO1.VisibleIndex = 5;
            this.gvRelatorio2.Columns.Add(this.colVALOR_FATURAMENTO1);
            this.colVALOR_DESCONTO1.Caption = "Valor desconto";
            this.colVALOR_DESCONTO1.FieldName = "VALOR_DESCONTO";
            this.colVALOR_DESCONTO1.Name = "colVALOR_DESCONTO1";
            this.colVALOR_DESCONTO1.Visible = true;
            this.colVALOR_DESCONTO1.VisibleIndex = 6;
            this.gvRelatorio2.Columns.Add(this.colVALOR_DESCONTO1);
            this.colVALOR_FATURA_DESCONTO1.Caption = "Valor c/ desconto";
            this.colVALOR_FATURA_DESCONTO1.FieldName = "VALOR_FATURA_DESCONTO";
            this.colVALOR_FATURA_DESCONTO1.Name = "colVALOR_FATURA_DESCONTO1";
            this.colVALOR_FATURA_DESCONTO1.Visible = true;
            this.colVALOR_FATURA_DESCONTO1.VisibleIndex = 7;
            this.gvRelatorio2.Columns.Add(this.colVALOR_FATURA_DESCONTO1);
            this.tbRelatorio2.Controls.Add(this.gridControl1);
            this.tcRelatorio.TabPages.Add(this.tbRelatorio2);
            // 
            // tbRelatorio3
            // 
            this.tbRelatorio3.Name = "tbRelatorio3";
            this.tbRelatorio3.TabIndex = 2;
            this.tbRelatorio3.Text = "Por técnico";
            this.qryRelatorioTecnicoBindingSource.DataMember = "QryRelatorioTecnico";
            this.qryRelatorioTecnicoBindingSource.DataSource = this.DsGrid;
            this.gridControl2.DataSource = this.qryRelatorioTecnicoBindingSource;
            this.gridControl2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl2.MainView = this.gvRelatorio3;
            this.gridControl2.Name = "gridControl2";
            this.gridControl2.ViewCollection.Add(this.gvRelatorio3);
            this.gvRelatorio3.GridControl = this.gridControl2;
            this.gvRelatorio3.Name = "gvRelatorio3";
            this.gridColumn3.Caption = "Técnico";
            this.gridColumn3.FieldName = "TECNICO";
            this.gridColumn3.Name = "gridColumn3";
            this.gridColumn3.Visible = true;
            this.gridColumn3.VisibleIndex = 0;
            this.gvRelatorio3.Columns.Add(this.gridColumn3);
            this.colEMISSAO1.Caption = "Emissão";
            this.colEMISSAO1.FieldName = "EMISSAO";
            this.colEMISSAO1.Name = "colEMISSAO1";
            this.colEMISSAO1.Visible = true;
            this.colEMISSAO1.VisibleIndex = 1;
            this.gvRelatorio3.Columns.Add(this.colEMISSAO1);
            this.gridColumn4.Caption = "Horas faturadas";
            this.gridColumn4.FieldName = "HORAS_FATURADAS";
            this.gridColumn4.Name = "gridColumn4";
            this.gridColumn4.Visible = true;
            this.gridColumn4.VisibleIndex = 2;
            this.gvRelatorio3.Columns.Add(this.gridColumn4);
            this.gridColumn5.Caption = "Valor faturamento";
            this.gridColumn5.FieldName = "VALOR_FATURAMENTO";
            this.gridColumn5.Name = "gridColumn5";
            this.gridColumn5.Visible = true;
            this.gridColumn5.VisibleIndex = 3;
            this.gvRelatorio3.Columns.Add(this.gridColumn5);
            this.tbRelatorio3.Controls.Add(this.gridControl2);
            this.tcRelatorio.TabPages.Add(this.tbRelatorio3);
            // 
            // tbRelatorio4
            // 
            this.tbRelatorio4.Name = "tbRelatorio4";
            this.tbRelatorio4.TabIndex = 3;
            this.tbRelatorio4.Text = "Por serviço";
            this.qryRelatorioServicoBindingSource.DataMember = "QryRelatorioServico";
            this.qryRelatorioServicoBindingSource.DataSource = this.DsGrid;
            this.gridControl3.DataSource = this.qryRelatorioServicoBindingSource;
            this.gridControl3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gridControl3.MainView = this.gvRelatorio4;
            this.gridControl3.Name = "gridControl3";
            this.gridControl3.ViewCollection.Add(this.gvRelatorio4);
            this.gvRelatorio4.GridControl = this.gridControl3;
            this.gvRelatorio4.Name = "gvRelatorio4";
            this.gridColumn1.Caption = "Serviço";
            this.gridColumn1.FieldName = "SERVICO";
            this.gridColumn1.Name = "gridColumn1";
            this.gridColumn1.Visible = true;
            this.gridColumn1.VisibleIndex = 0;
            this.gvRelatorio4.Columns.Add(this.gridColumn1);
            this.gridColumn6.Caption = "Horas faturadas";
            this.gridColumn6.FieldName = "HORAS_FATURADAS";
            this.gridColumn6.Name = "gridColumn6";
            this.gridColumn6.Visible = true;
            this.gridColumn6.VisibleIndex = 1;
            this.gvRelatorio4.Columns.Add(this.gridColumn6);
            this.gridColumn7.Caption = "Valor faturamento";
            this.gridColumn7.FieldName = "VALOR_FATURAMENTO";
            this.gridColumn7.Name = "gridColumn7";
            this.gridColumn7.Visible = true;
            this.gridColumn7.VisibleIndex = 2;
            this.gvRelatorio4.Columns.Add(this.gridColumn7);
            this.tbRelatorio4.Controls.Add(this.gridControl3);
            this.tcRelatorio.TabPages.Add(this.tbRelatorio4);
            this.tcRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tcRelatorio.Name = "tcRelatorio";
            this.tcRelatorio.SelectedTabPage = this.tbRelatorio;
            this.PainelGrid.Controls.Add(this.tcRelatorio);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Name = "PainelGrid";
            // 
            // FmRelatorio
            // 
            this.ClientSize = new System.Drawing.Size(1280, 720);
            this.Controls.Add(this.PainelGrid);
            this.Controls.Add(this.PainelFiltro);
            this.Name = "FmRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2407] - Relatório de Ordens de Serviço";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
        }

        #endregion
    }
}
