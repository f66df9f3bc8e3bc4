namespace _02263.View
{
    partial class frmSearchRomaneios
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblDateBegin = new Telerik.WinControls.UI.RadLabel();
            this.EdDataInicial = new System.Windows.Forms.MaskedTextBox();
            this.lblDateEnd = new Telerik.WinControls.UI.RadLabel();
            this.EdDataFinal = new System.Windows.Forms.MaskedTextBox();
            this.lblCidade = new Telerik.WinControls.UI.RadLabel();
            this.EdCidade = new System.Windows.Forms.TextBox();
            this.btnSearch = new Telerik.WinControls.UI.RadButton();
            this.lvlSearch = new System.Windows.Forms.ListView();
            this.btnOk = new Telerik.WinControls.UI.RadButton();
            this.btnCancel = new Telerik.WinControls.UI.RadButton();
            this.SuspendLayout();
            this.lblDateBegin.Location = new System.Drawing.Point(12, 14);
            this.lblDateBegin.Text = "Emissão de";
            this.EdDataInicial.Location = new System.Drawing.Point(90, 12);
            this.EdDataInicial.Mask = "00/00/0000";
            this.EdDataInicial.Size = new System.Drawing.Size(80, 20);
            this.EdDataInicial.ValidatingType = typeof(System.DateTime);
            this.lblDateEnd.Location = new System.Drawing.Point(180, 14);
            this.lblDateEnd.Text = "até";
            this.EdDataFinal.Location = new System.Drawing.Point(210, 12);
            this.EdDataFinal.Mask = "00/00/0000";
            this.EdDataFinal.Size = new System.Drawing.Size(80, 20);
            this.EdDataFinal.ValidatingType = typeof(System.DateTime);
            this.lblCidade.Location = new System.Drawing.Point(300, 14);
            this.lblCidade.Text = "Cidade (UF/Cidade)";
            this.EdCidade.Location = new System.Drawing.Point(420, 12);
            this.EdCidade.Name = "EdCidade";
            this.EdCidade.Size = new System.Drawing.Size(240, 20);
            this.btnSearch.Location = new System.Drawing.Point(670, 10);
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.Size = new System.Drawing.Size(100, 24);
            this.btnSearch.Text = "Pesquisar";
            this.btnSearch.Click += new System.EventHandler(this.btnSearch_Click);
            this.lvlSearch.Columns.Add("Empresa", 60);
            this.lvlSearch.Columns.Add("Filial", 60);
            this.lvlSearch.Columns.Add("Romaneio", 80);
            this.lvlSearch.Columns.Add("Emissão", 90);
            this.lvlSearch.Columns.Add("Embarque", 90);
            this.lvlSearch.Columns.Add("Descrição", 200);
            this.lvlSearch.Columns.Add("Peso", 80);
            this.lvlSearch.Columns.Add("Volume", 80);
            this.lvlSearch.FullRowSelect = true;
            this.lvlSearch.Location = new System.Drawing.Point(12, 44);
            this.lvlSearch.Name = "lvlSearch";
            this.lvlSearch.Size = new System.Drawing.Size(760, 330);
            this.lvlSearch.View = System.Windows.Forms.View.Details;
            this.btnOk.Location = new System.Drawing.Point(566, 384);
            this.btnOk.Name = "btnOk";
            this.btnOk.Size = new System.Drawing.Size(100, 24);
            this.btnOk.Text = "Selecionar";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            this.btnCancel.Location = new System.Drawing.Point(672, 384);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(100, 24);
            this.btnCancel.Text = "Cancelar";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            this.ClientSize = new System.Drawing.Size(784, 420);
            this.Controls.AddRange(new System.Windows.Forms.Control[] { this.lblDateBegin, this.EdDataInicial, this.lblDateEnd, this.EdDataFinal,
                this.lblCidade, this.EdCidade, this.btnSearch, this.lvlSearch, this.btnOk, this.btnCancel });
            this.Name = "frmSearchRomaneios";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "[2263] Busca de Romaneios";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private Telerik.WinControls.UI.RadLabel lblDateBegin;
        private System.Windows.Forms.MaskedTextBox EdDataInicial;
        private Telerik.WinControls.UI.RadLabel lblDateEnd;
        private System.Windows.Forms.MaskedTextBox EdDataFinal;
        private Telerik.WinControls.UI.RadLabel lblCidade;
        private System.Windows.Forms.TextBox EdCidade;
        private Telerik.WinControls.UI.RadButton btnSearch;
        private System.Windows.Forms.ListView lvlSearch;
        private Telerik.WinControls.UI.RadButton btnOk;
        private Telerik.WinControls.UI.RadButton btnCancel;
    }
}
