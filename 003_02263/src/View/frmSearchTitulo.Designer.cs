namespace _02263.View
{
    partial class frmSearchTitulo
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
            this.lblCliente = new Telerik.WinControls.UI.RadLabel();
            this.CbCliente = new System.Windows.Forms.ComboBox();
            this.btnSearch = new Telerik.WinControls.UI.RadButton();
            this.lvlSearch = new System.Windows.Forms.ListView();
            this.btnOk = new Telerik.WinControls.UI.RadButton();
            this.btnCancel = new Telerik.WinControls.UI.RadButton();
            this.SuspendLayout();
            this.lblDateBegin.Location = new System.Drawing.Point(12, 14);
            this.lblDateBegin.Text = "Vencimento de";
            this.EdDataInicial.Location = new System.Drawing.Point(100, 12);
            this.EdDataInicial.Mask = "00/00/0000";
            this.EdDataInicial.Size = new System.Drawing.Size(80, 20);
            this.EdDataInicial.ValidatingType = typeof(System.DateTime);
            this.lblDateEnd.Location = new System.Drawing.Point(190, 14);
            this.lblDateEnd.Text = "até";
            this.EdDataFinal.Location = new System.Drawing.Point(220, 12);
            this.EdDataFinal.Mask = "00/00/0000";
            this.EdDataFinal.Size = new System.Drawing.Size(80, 20);
            this.EdDataFinal.ValidatingType = typeof(System.DateTime);
            this.lblCliente.Location = new System.Drawing.Point(310, 14);
            this.lblCliente.Text = "Cliente";
            this.CbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CbCliente.Location = new System.Drawing.Point(360, 12);
            this.CbCliente.Name = "CbCliente";
            this.CbCliente.Size = new System.Drawing.Size(300, 21);
            this.btnSearch.Location = new System.Drawing.Point(670, 10);
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.Size = new System.Drawing.Size(100, 24);
            this.btnSearch.Text = "Pesquisar";
            this.btnSearch.Click += new System.EventHandler(this.btnSearch_Click);
            this.lvlSearch.Columns.Add("Cliente", 250);
            this.lvlSearch.Columns.Add("Empresa", 60);
            this.lvlSearch.Columns.Add("Filial", 60);
            this.lvlSearch.Columns.Add("Título", 90);
            this.lvlSearch.Columns.Add("Vencimento", 90);
            this.lvlSearch.Columns.Add("Valor", 90);
            this.lvlSearch.Columns.Add("Saldo", 90);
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
                this.lblCliente, this.CbCliente, this.btnSearch, this.lvlSearch, this.btnOk, this.btnCancel });
            this.Name = "frmSearchTitulo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "[2263] Busca de Títulos";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private Telerik.WinControls.UI.RadLabel lblDateBegin;
        private System.Windows.Forms.MaskedTextBox EdDataInicial;
        private Telerik.WinControls.UI.RadLabel lblDateEnd;
        private System.Windows.Forms.MaskedTextBox EdDataFinal;
        private Telerik.WinControls.UI.RadLabel lblCliente;
        private System.Windows.Forms.ComboBox CbCliente;
        private Telerik.WinControls.UI.RadButton btnSearch;
        private System.Windows.Forms.ListView lvlSearch;
        private Telerik.WinControls.UI.RadButton btnOk;
        private Telerik.WinControls.UI.RadButton btnCancel;
    }
}
