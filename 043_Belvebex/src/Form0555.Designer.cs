namespace Belvebex {
    partial class Form0555 {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form0555));
            C1.Win.C1TrueDBGrid.Style style1 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style2 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style3 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style4 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style5 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style6 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style7 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style8 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style9 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style10 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style11 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style12 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style13 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style14 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style15 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style16 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style17 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style18 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style19 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style20 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style21 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style22 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style23 = new C1.Win.C1TrueDBGrid.Style();
            C1.Win.C1TrueDBGrid.Style style24 = new C1.Win.C1TrueDBGrid.Style();
            this.c1TDBGridAgenda = new C1.Win.C1TrueDBGrid.C1TrueDBGrid();
            this.c1InputPanel3 = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavV_MARK_EMPRESAS = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravar = new C1.Win.C1InputPanel.InputButton();
            this.BtRefresh = new C1.Win.C1InputPanel.InputButton();
            this.c1Painel = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavMARK_EMPRESAS_ATENDIMENTO = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtCadastro = new C1.Win.C1InputPanel.InputButton();
            this.c1TDBGridAtendimento = new C1.Win.C1TrueDBGrid.C1TrueDBGrid();
            this.c1TDBDropDownRepres = new C1.Win.C1TrueDBGrid.C1TrueDBDropdown();
            this.c1TDBDropDownRamo = new C1.Win.C1TrueDBGrid.C1TrueDBDropdown();
            this.c1TDBDropDownSituacao = new C1.Win.C1TrueDBGrid.C1TrueDBDropdown();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBGridAgenda)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Painel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBGridAtendimento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownRepres)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownRamo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownSituacao)).BeginInit();
            this.SuspendLayout();
            // 
            // c1TDBGridAgenda
            // 
            this.c1TDBGridAgenda.AllowAddNew = true;
            this.c1TDBGridAgenda.AllowDelete = true;
            this.c1TDBGridAgenda.AllowDrag = true;
            this.c1TDBGridAgenda.AllowHorizontalSplit = true;
            this.c1TDBGridAgenda.AlternatingRows = true;
            this.c1TDBGridAgenda.BackColor = System.Drawing.Color.White;
            this.c1TDBGridAgenda.CellTips = C1.Win.C1TrueDBGrid.CellTipEnum.Floating;
            this.c1TDBGridAgenda.CellTipsDelay = 100;
            this.c1TDBGridAgenda.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1TDBGridAgenda.FetchRowStyles = true;
            this.c1TDBGridAgenda.FilterBar = true;
            this.c1TDBGridAgenda.GroupByCaption = "Drag a column header here to group by that column";
            this.c1TDBGridAgenda.Images.Add(((System.Drawing.Image)(resources.GetObject("c1TDBGridAgenda.Images"))));
            this.c1TDBGridAgenda.Location = new System.Drawing.Point(0, 41);
            this.c1TDBGridAgenda.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell;
            this.c1TDBGridAgenda.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None;
            this.c1TDBGridAgenda.Name = "c1TDBGridAgenda";
            this.c1TDBGridAgenda.PreviewInfo.Location = new System.Drawing.Point(0, 0);
            this.c1TDBGridAgenda.PreviewInfo.Size = new System.Drawing.Size(0, 0);
            this.c1TDBGridAgenda.PreviewInfo.ZoomFactor = 75D;
            this.c1TDBGridAgenda.PrintInfo.PageSettings = ((System.Drawing.Printing.PageSettings)(resources.GetObject("c1TDBGridAgenda.PrintInfo.PageSettings")));
            this.c1TDBGridAgenda.Size = new System.Drawing.Size(729, 130);
            this.c1TDBGridAgenda.TabAcrossSplits = true;
            this.c1TDBGridAgenda.TabAction = C1.Win.C1TrueDBGrid.TabActionEnum.ColumnNavigation;
            this.c1TDBGridAgenda.TabIndex = 9;
            this.c1TDBGridAgenda.TabStop = false;
            this.c1TDBGridAgenda.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue;
            this.c1TDBGridAgenda.FetchCellTips += new C1.Win.C1TrueDBGrid.FetchCellTipsEventHandler(this.c1TDBGridAgenda_FetchCellTips);
            this.c1TDBGridAgenda.PropBag = resources.GetString("c1TDBGridAgenda.PropBag");
            // 
            // c1InputPanel3
            // 
            this.c1InputPanel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1InputPanel3.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1InputPanel3.Items.Add(this.NavV_MARK_EMPRESAS);
            this.c1InputPanel3.Items.Add(this.BtGravar);
            this.c1InputPanel3.Items.Add(this.BtRefresh);
            this.c1InputPanel3.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel3.Name = "c1InputPanel3";
            this.c1InputPanel3.Size = new System.Drawing.Size(729, 41);
            this.c1InputPanel3.TabIndex = 8;
            // 
            // NavV_MARK_EMPRESAS
            // 
            this.NavV_MARK_EMPRESAS.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.AddNewImage")));
            this.NavV_MARK_EMPRESAS.AddNewToolTip = "Novo";
            this.NavV_MARK_EMPRESAS.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.ApplyImage")));
            this.NavV_MARK_EMPRESAS.ApplyToolTip = "Aplicar alterações";
            this.NavV_MARK_EMPRESAS.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavV_MARK_EMPRESAS.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.CancelImage")));
            this.NavV_MARK_EMPRESAS.CancelToolTip = "Cancelar alterações";
            this.NavV_MARK_EMPRESAS.CountLabelFormat = "de {0}";
            this.NavV_MARK_EMPRESAS.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.DeleteImage")));
            this.NavV_MARK_EMPRESAS.DeleteToolTip = "Excluir";
            this.NavV_MARK_EMPRESAS.Height = 35;
            this.NavV_MARK_EMPRESAS.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.MoveFirstImage")));
            this.NavV_MARK_EMPRESAS.MoveFirstToolTip = "Primeiro";
            this.NavV_MARK_EMPRESAS.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.MoveLastImage")));
            this.NavV_MARK_EMPRESAS.MoveLastToolTip = "Último";
            this.NavV_MARK_EMPRESAS.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.MoveNextImage")));
            this.NavV_MARK_EMPRESAS.MoveNextToolTip = "Próximo";
            this.NavV_MARK_EMPRESAS.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavV_MARK_EMPRESAS.MovePreviousImage")));
            this.NavV_MARK_EMPRESAS.MovePreviousToolTip = "Anterior";
            this.NavV_MARK_EMPRESAS.Name = "NavV_MARK_EMPRESAS";
            this.NavV_MARK_EMPRESAS.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravar
            // 
            this.BtGravar.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
            this.BtGravar.Name = "BtGravar";
            this.BtGravar.Text = "Gravar";
            this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // BtRefresh
            // 
            this.BtRefresh.Image = ((System.Drawing.Image)(resources.GetObject("BtRefresh.Image")));
            this.BtRefresh.Name = "BtRefresh";
            this.BtRefresh.Text = "Refresh";
            this.BtRefresh.Click += new System.EventHandler(this.BtRefresh_Click);
            // 
            // c1Painel
            // 
            this.c1Painel.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.c1Painel.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1Painel.Items.Add(this.NavMARK_EMPRESAS_ATENDIMENTO);
            this.c1Painel.Items.Add(this.BtCadastro);
            this.c1Painel.Location = new System.Drawing.Point(0, 171);
            this.c1Painel.Name = "c1Painel";
            this.c1Painel.Size = new System.Drawing.Size(729, 39);
            this.c1Painel.TabIndex = 10;
            // 
            // NavMARK_EMPRESAS_ATENDIMENTO
            // 
            this.NavMARK_EMPRESAS_ATENDIMENTO.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.AddNewImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.AddNewToolTip = "Novo";
            this.NavMARK_EMPRESAS_ATENDIMENTO.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.ApplyImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.ApplyToolTip = "Aplicar alterações";
            this.NavMARK_EMPRESAS_ATENDIMENTO.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavMARK_EMPRESAS_ATENDIMENTO.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.CancelImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.CancelToolTip = "Cancelar alterações";
            this.NavMARK_EMPRESAS_ATENDIMENTO.CountLabelFormat = "de {0}";
            this.NavMARK_EMPRESAS_ATENDIMENTO.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.DeleteImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.DeleteToolTip = "Excluir";
            this.NavMARK_EMPRESAS_ATENDIMENTO.Height = 37;
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveFirstToolTip = "Primeiro";
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveLastImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveLastToolTip = "Último";
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MoveNextImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.MoveNextToolTip = "Próximo";
            this.NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousImage")));
            this.NavMARK_EMPRESAS_ATENDIMENTO.MovePreviousToolTip = "Anterior";
            this.NavMARK_EMPRESAS_ATENDIMENTO.Name = "NavMARK_EMPRESAS_ATENDIMENTO";
            this.NavMARK_EMPRESAS_ATENDIMENTO.NavigatorItems = ((C1.Win.C1InputPanel.InputNavigatorItems)(63));
            this.NavMARK_EMPRESAS_ATENDIMENTO.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtCadastro
            // 
            this.BtCadastro.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtCadastro.Height = 25;
            this.BtCadastro.Name = "BtCadastro";
            this.BtCadastro.Text = "Cadastro do cliente";
            this.BtCadastro.Width = 125;
            this.BtCadastro.Click += new System.EventHandler(this.BtCadastro_Click);
            // 
            // c1TDBGridAtendimento
            // 
            this.c1TDBGridAtendimento.AllowAddNew = true;
            this.c1TDBGridAtendimento.AllowColMove = false;
            this.c1TDBGridAtendimento.AllowFilter = false;
            this.c1TDBGridAtendimento.AlternatingRows = true;
            this.c1TDBGridAtendimento.CellTips = C1.Win.C1TrueDBGrid.CellTipEnum.Floating;
            this.c1TDBGridAtendimento.CellTipsDelay = 100;
            this.c1TDBGridAtendimento.CellTipsWidth = 400;
            this.c1TDBGridAtendimento.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.c1TDBGridAtendimento.GroupByCaption = "Drag a column header here to group by that column";
            this.c1TDBGridAtendimento.Images.Add(((System.Drawing.Image)(resources.GetObject("c1TDBGridAtendimento.Images"))));
            this.c1TDBGridAtendimento.LinesPerRow = 10;
            this.c1TDBGridAtendimento.Location = new System.Drawing.Point(0, 210);
            this.c1TDBGridAtendimento.MaintainRowCurrency = true;
            this.c1TDBGridAtendimento.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell;
            this.c1TDBGridAtendimento.Name = "c1TDBGridAtendimento";
            this.c1TDBGridAtendimento.PreviewInfo.Location = new System.Drawing.Point(0, 0);
            this.c1TDBGridAtendimento.PreviewInfo.Size = new System.Drawing.Size(0, 0);
            this.c1TDBGridAtendimento.PreviewInfo.ZoomFactor = 75D;
            this.c1TDBGridAtendimento.PrintInfo.PageSettings = ((System.Drawing.Printing.PageSettings)(resources.GetObject("c1TDBGridAtendimento.PrintInfo.PageSettings")));
            this.c1TDBGridAtendimento.RowHeight = 40;
            this.c1TDBGridAtendimento.Size = new System.Drawing.Size(729, 311);
            this.c1TDBGridAtendimento.TabIndex = 26;
            this.c1TDBGridAtendimento.Text = "c1TrueDBGrid1";
            this.c1TDBGridAtendimento.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue;
            this.c1TDBGridAtendimento.BeforeColEdit += new C1.Win.C1TrueDBGrid.BeforeColEditEventHandler(this.c1TDBGridAtendimento_BeforeColEdit);
            this.c1TDBGridAtendimento.OnAddNew += new System.EventHandler(this.c1TDBGridAtendimento_OnAddNew);
            this.c1TDBGridAtendimento.FetchCellTips += new C1.Win.C1TrueDBGrid.FetchCellTipsEventHandler(this.c1TDBGridAtendimento_FetchCellTips);
            this.c1TDBGridAtendimento.PropBag = resources.GetString("c1TDBGridAtendimento.PropBag");
            // 
            // c1TDBDropDownRepres
            // 
            this.c1TDBDropDownRepres.AllowColMove = true;
            this.c1TDBDropDownRepres.AllowColSelect = true;
            this.c1TDBDropDownRepres.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows;
            this.c1TDBDropDownRepres.AlternatingRows = true;
            this.c1TDBDropDownRepres.CaptionStyle = style1;
            this.c1TDBDropDownRepres.ColumnCaptionHeight = 17;
            this.c1TDBDropDownRepres.ColumnFooterHeight = 17;
            this.c1TDBDropDownRepres.EvenRowStyle = style2;
            this.c1TDBDropDownRepres.FetchRowStyles = false;
            this.c1TDBDropDownRepres.FooterStyle = style3;
            this.c1TDBDropDownRepres.HeadingStyle = style4;
            this.c1TDBDropDownRepres.HighLightRowStyle = style5;
            this.c1TDBDropDownRepres.Images.Add(((System.Drawing.Image)(resources.GetObject("c1TDBDropDownRepres.Images"))));
            this.c1TDBDropDownRepres.Location = new System.Drawing.Point(367, 57);
            this.c1TDBDropDownRepres.Name = "c1TDBDropDownRepres";
            this.c1TDBDropDownRepres.OddRowStyle = style6;
            this.c1TDBDropDownRepres.RecordSelectorStyle = style7;
            this.c1TDBDropDownRepres.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownRepres.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single;
            this.c1TDBDropDownRepres.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownRepres.ScrollTips = false;
            this.c1TDBDropDownRepres.Size = new System.Drawing.Size(350, 66);
            this.c1TDBDropDownRepres.Style = style8;
            this.c1TDBDropDownRepres.TabIndex = 27;
            this.c1TDBDropDownRepres.Text = "c1TrueDBDropdown1";
            this.c1TDBDropDownRepres.Visible = false;
            this.c1TDBDropDownRepres.PropBag = resources.GetString("c1TDBDropDownRepres.PropBag");
            // 
            // c1TDBDropDownRamo
            // 
            this.c1TDBDropDownRamo.AllowColMove = true;
            this.c1TDBDropDownRamo.AllowColSelect = true;
            this.c1TDBDropDownRamo.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows;
            this.c1TDBDropDownRamo.AlternatingRows = true;
            this.c1TDBDropDownRamo.CaptionStyle = style9;
            this.c1TDBDropDownRamo.ColumnCaptionHeight = 17;
            this.c1TDBDropDownRamo.ColumnFooterHeight = 17;
            this.c1TDBDropDownRamo.EvenRowStyle = style10;
            this.c1TDBDropDownRamo.FetchRowStyles = false;
            this.c1TDBDropDownRamo.FooterStyle = style11;
            this.c1TDBDropDownRamo.HeadingStyle = style12;
            this.c1TDBDropDownRamo.HighLightRowStyle = style13;
            this.c1TDBDropDownRamo.Images.Add(((System.Drawing.Image)(resources.GetObject("c1TDBDropDownRamo.Images"))));
            this.c1TDBDropDownRamo.Location = new System.Drawing.Point(12, 52);
            this.c1TDBDropDownRamo.Name = "c1TDBDropDownRamo";
            this.c1TDBDropDownRamo.OddRowStyle = style14;
            this.c1TDBDropDownRamo.RecordSelectorStyle = style15;
            this.c1TDBDropDownRamo.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownRamo.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single;
            this.c1TDBDropDownRamo.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownRamo.ScrollTips = false;
            this.c1TDBDropDownRamo.Size = new System.Drawing.Size(350, 89);
            this.c1TDBDropDownRamo.Style = style16;
            this.c1TDBDropDownRamo.TabIndex = 28;
            this.c1TDBDropDownRamo.Text = "c1TrueDBDropdown1";
            this.c1TDBDropDownRamo.Visible = false;
            this.c1TDBDropDownRamo.PropBag = resources.GetString("c1TDBDropDownRamo.PropBag");
            // 
            // c1TDBDropDownSituacao
            // 
            this.c1TDBDropDownSituacao.AllowColMove = true;
            this.c1TDBDropDownSituacao.AllowColSelect = true;
            this.c1TDBDropDownSituacao.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows;
            this.c1TDBDropDownSituacao.AlternatingRows = true;
            this.c1TDBDropDownSituacao.CaptionStyle = style17;
            this.c1TDBDropDownSituacao.ColumnCaptionHeight = 17;
            this.c1TDBDropDownSituacao.ColumnFooterHeight = 17;
            this.c1TDBDropDownSituacao.EvenRowStyle = style18;
            this.c1TDBDropDownSituacao.FetchRowStyles = false;
            this.c1TDBDropDownSituacao.FooterStyle = style19;
            this.c1TDBDropDownSituacao.HeadingStyle = style20;
            this.c1TDBDropDownSituacao.HighLightRowStyle = style21;
            this.c1TDBDropDownSituacao.Images.Add(((System.Drawing.Image)(resources.GetObject("c1TDBDropDownSituacao.Images"))));
            this.c1TDBDropDownSituacao.Location = new System.Drawing.Point(191, 62);
            this.c1TDBDropDownSituacao.Name = "c1TDBDropDownSituacao";
            this.c1TDBDropDownSituacao.OddRowStyle = style22;
            this.c1TDBDropDownSituacao.RecordSelectorStyle = style23;
            this.c1TDBDropDownSituacao.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownSituacao.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single;
            this.c1TDBDropDownSituacao.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.c1TDBDropDownSituacao.ScrollTips = false;
            this.c1TDBDropDownSituacao.Size = new System.Drawing.Size(350, 89);
            this.c1TDBDropDownSituacao.Style = style24;
            this.c1TDBDropDownSituacao.TabIndex = 29;
            this.c1TDBDropDownSituacao.Text = "c1TrueDBDropdown1";
            this.c1TDBDropDownSituacao.Visible = false;
            this.c1TDBDropDownSituacao.PropBag = resources.GetString("c1TDBDropDownSituacao.PropBag");
            // 
            // Form0555
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(729, 521);
            this.Controls.Add(this.c1TDBDropDownSituacao);
            this.Controls.Add(this.c1TDBDropDownRamo);
            this.Controls.Add(this.c1TDBDropDownRepres);
            this.Controls.Add(this.c1TDBGridAgenda);
            this.Controls.Add(this.c1Painel);
            this.Controls.Add(this.c1TDBGridAtendimento);
            this.Controls.Add(this.c1InputPanel3);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Form0555";
            this.Text = "Agenda pré venda";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Form0555_FormClosing);
            this.Load += new System.EventHandler(this.Form0555_Load);
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBGridAgenda)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1Painel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBGridAtendimento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownRepres)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownRamo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1TDBDropDownSituacao)).EndInit();
            this.ResumeLayout(false);
        }

        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridAgenda;
        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel3;
        private C1.Win.C1InputPanel.InputDataNavigator NavV_MARK_EMPRESAS;
        private C1.Win.C1InputPanel.InputButton BtGravar;
        private C1.Win.C1InputPanel.InputButton BtRefresh;
        private C1.Win.C1InputPanel.C1InputPanel c1Painel;
        private C1.Win.C1InputPanel.InputDataNavigator NavMARK_EMPRESAS_ATENDIMENTO;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridAtendimento;
        private C1.Win.C1InputPanel.InputButton BtCadastro;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownRepres;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownRamo;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown c1TDBDropDownSituacao;
    }
}
