/*
 * Lets a user keep six location tables (streets, districts, zones, countries, cities and states),
 * each on its own tab with a grid, edit boxes and a New/Edit/Save/Delete/Print toolbar, plus a
 * list of CFOP entries linked to the selected state. On load it reads session, user, company and
 * branch from command-line flags and quits if any is missing. It then builds CentralController and
 * Utilitarium from one connection string and starts a thread that hands the grid and combo filling
 * to the form's thread. On each tab, a row click copies the cells into the boxes and enables Edit.
 * New clears and unlocks the code box with tpUpdate false, Edit unlocks with tpUpdate true, and
 * Save calls UpdateValues or InsertValues to match before refreshing and relocking. The single
 * tpUpdate flag and the remembered row positions indexCity and indexRegion link these clicks to
 * the later saves and deletes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ClasseBelvebex;
using System.Threading;
using Belvebex;

namespace WindowsFormsApplication1.View.Modulos.Central_de_Controle
{
    public partial class LocationsForm : Form
    {
        /// <summary>
        /// Classe is given the session in frm00003_Load and is then asked for the connection string
        /// that every data call on this form uses.
        /// </summary>
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        
        /// <summary>
        /// The five public Ambiente strings start empty and are filled from command-line flags in
        /// frm00003_Load. The first four must be non-empty or the form exits, while
        /// programaAmbiente is read but never checked.
        /// </summary>
        public String sessaoAmbiente = ""; 
        public string usuarioAmbiente = ""; 
        public string empresaAmbiente = ""; 
        public string filialAmbiente = "";
        public string programaAmbiente = "";

        /// <summary>
        /// _empresa, _usuario and _filial receive the numeric forms of the company, user and branch
        /// flags once the load check passes, replacing these starting values. _empresa and _filial
        /// are passed as strings on every CFOP call.
        /// </summary>
        private int _empresa = 1; 
        private int _usuario = 25;
        /// <summary>
        /// indexRegion and indexCity remember the grid row last clicked on the state and city tabs.
        /// CFOP add and remove, and city update and delete, address that row by position, so they
        /// point at the intended record only while the grid keeps the order it had at the click.
        /// </summary>
        private int indexRegion;
        private int indexCity;
        private int _filial;
        private String Sessao;
        /// <summary>
        /// tpUpdate is one flag for all six tabs: the last New (false) or Edit (true) click on any
        /// tab decides whether the next Save on any tab updates or inserts.
        /// </summary>
        private Boolean tpUpdate;
        private string tituloPrograma = "";

        WindowsFormsApplication1.Controller.CentralController ctrlCentral;
        Utilitarium utils;

        private int MeuEstilo = 1;
        private string _tipoNegocio = "0";
        /// <summary>
        /// cfop and seq hold the values of the item last selected in lvwCFOP; btnCancel_Click
        /// passes them to DeleteValues.
        /// </summary>
        public string cfop = "";
        public string seq = "";
        private System.ComponentModel.BackgroundWorker backgroundWorker1; 
        /// <summary>
        /// t holds the most recently started worker thread; each new start overwrites it, and the
        /// Atualiza methods end by calling Abort on whatever thread t refers to at that moment.
        /// </summary>
        private Thread t;

        /// <summary>
        /// components is the designer container released in Dispose together with the form.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Telerik.WinControls.UI.RadPageView tbCountry;
        private Telerik.WinControls.UI.RadPageViewPage pgStreet;
        private Telerik.WinControls.UI.RadLabel lblCodeStreet;
        private Telerik.WinControls.UI.RadLabel lblDescriptionStreet;
        private Telerik.WinControls.UI.RadGridView gridViewStreet;
        private Telerik.WinControls.UI.RadPageViewPage pgDistrict;
        private Telerik.WinControls.UI.RadPageViewPage pgCity;
        private Telerik.WinControls.UI.RadPageViewPage pgZone;
        private Telerik.WinControls.UI.RadPageViewPage pgRegion;
        private Telerik.WinControls.UI.RadPageViewPage pgCountry;
        private Telerik.WinControls.UI.CommandBarRowElement btnNew;
        private Telerik.WinControls.UI.CommandBarStripElement commandBarStripElement1;
        private Telerik.WinControls.UI.CommandBarButton commandBarButton1;
        private Telerik.WinControls.UI.CommandBarButton btnSalvar;
        private Telerik.WinControls.UI.CommandBarButton btnEditar;
        private Telerik.WinControls.UI.CommandBarButton btnExcluir;
        private Telerik.WinControls.UI.CommandBarButton btnImprimir;
        private Telerik.WinControls.UI.RadCommandBar commandBarStreet;
        private Telerik.WinControls.UI.CommandBarRowElement barCommandStreet;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarStrip;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewStreet;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnUpdateStreet;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveStreet;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteStreet;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintStreet;
        private Telerik.WinControls.UI.RadCommandBar cmdBarDistrict;
        private Telerik.WinControls.UI.CommandBarRowElement commandBarRowElement2;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElementsDistrict;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewDistrict;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnEditDistrict;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveDistrict;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteDistrict;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintDistrict;
        private Telerik.WinControls.UI.RadGridView gridViewDistrict;
        private Telerik.WinControls.UI.RadLabel lblCodeDistrict;
        private Telerik.WinControls.UI.RadLabel lblDescriptionDistrict;
        private Telerik.WinControls.UI.RadGridView gridViewCountry;
        private Telerik.WinControls.UI.RadLabel radLabel9;
        private Telerik.WinControls.UI.RadLabel radLabel10;
        private Telerik.WinControls.UI.RadLabel radLabel7;
        private Telerik.WinControls.UI.RadLabel radLabel8;
        private Telerik.WinControls.UI.RadCommandBar cmdBarCity;
        private Telerik.WinControls.UI.CommandBarRowElement commandBarRowElement5;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElementCity;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewCity;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnEditCity;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveCity;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteCity;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintCity;
        private Telerik.WinControls.UI.RadGridView gridViewCity;
        private Telerik.WinControls.UI.RadLabel lblDescriptionZone;
        private Telerik.WinControls.UI.RadLabel radLabel3;
        private Telerik.WinControls.UI.RadLabel lblCodeZone;
        private Telerik.WinControls.UI.RadLabel radLabel4;
        private Telerik.WinControls.UI.RadCommandBar toolbarZone;
        private Telerik.WinControls.UI.CommandBarRowElement cmdBarZone;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElementZone;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewZone;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnEditZone;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveZone;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteZone;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintZone;
        private Telerik.WinControls.UI.RadGridView gridViewZone;
        private Telerik.WinControls.UI.RadLabel radLabel6;
        private Telerik.WinControls.UI.RadLabel radLabel5;
        private Telerik.WinControls.UI.RadCommandBar cmdBarCountry;
        private Telerik.WinControls.UI.CommandBarRowElement commandBarRowElement4;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElementCountry;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewCountry;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnEditCountry;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveCountry;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteCountry;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintCountry;
        private Telerik.WinControls.UI.RadLabel lblIBGECode;
        /// <summary>
        /// cbxRegionCity lists SIST_ESTADO rows and cbxZoneCity lists COML_REGIAO rows; LoadCombos
        /// fills both, and their SelectedValue is what city saves send.
        /// </summary>
        private System.Windows.Forms.ComboBox cbxRegionCity;
        private System.Windows.Forms.ComboBox cbxZoneCity;
        private Telerik.WinControls.UI.RadLabel radLabel1;
        private Telerik.WinControls.UI.RadLabel radLabel2;
        private Telerik.WinControls.UI.RadCommandBar cmdBarRegion;
        private Telerik.WinControls.UI.CommandBarRowElement commandBarRowElement6;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBarElementRegion;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnNewRegion;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnEditRegion;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnSaveRegion;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnDeleteRegion;
        private Telerik.WinControls.UI.CommandBarButton cmdBtnPrintRegion;
        private Telerik.WinControls.UI.RadGridView gridViewRegion;
        private Telerik.WinControls.UI.RadLabel radLabel17;
        private Telerik.WinControls.UI.RadLabel radLabel16;
        private Telerik.WinControls.UI.RadLabel radLabel15;
        private Telerik.WinControls.UI.RadLabel radLabel14;
        private Telerik.WinControls.UI.RadLabel radLabel13;
        private Telerik.WinControls.UI.RadLabel radLabel12;
        private Telerik.WinControls.UI.RadLabel radLabel11;
        /// <summary>
        /// cbxST is filled from a two-entry dictionary in LoadCombos, where a local variable with
        /// the same name makes the this.cbxST prefix necessary. cbxPais lists SIST_PAIS.
        /// </summary>
        private System.Windows.Forms.ComboBox cbxST;
        private System.Windows.Forms.ComboBox cbxPais;
        private Telerik.WinControls.UI.Docking.RadDock radDock1;
        private Telerik.WinControls.UI.Docking.ToolWindow toolCFOP;
        private Telerik.WinControls.UI.Docking.DocumentContainer documentContainer1;
        private Telerik.WinControls.UI.Docking.ToolTabStrip toolTabStrip1;
        private System.Windows.Forms.ListView listView1;
        private Telerik.WinControls.UI.RadButton btnAdd;
        private System.Windows.Forms.ImageList imgButtons;
        private Telerik.WinControls.UI.RadButton btnCancel;
        private System.Windows.Forms.TextBox txtDescriptionStreet;
        private System.Windows.Forms.TextBox txtCodeStreet;
        private System.Windows.Forms.TextBox txtDescriptionDistrict;
        private System.Windows.Forms.TextBox txtCodeDistrict;
        private System.Windows.Forms.TextBox txtDescriptionZone;
        private System.Windows.Forms.TextBox txtCodeZone;
        private System.Windows.Forms.TextBox txtDescriptionCountry;
        private System.Windows.Forms.TextBox txtSixComexCountry;
        private System.Windows.Forms.TextBox txtSiglaCountry;
        private System.Windows.Forms.TextBox txtCodeCountry;
        private System.Windows.Forms.TextBox txtCodeCity;
        private System.Windows.Forms.TextBox txtCodeIBGE;
        private System.Windows.Forms.TextBox txtDescriptionCity;
        private System.Windows.Forms.TextBox txtPercEntradaRegion;
        private System.Windows.Forms.TextBox txtDescRegion;
        private System.Windows.Forms.TextBox txtCodeRegion;
        private System.Windows.Forms.TextBox txtPercIcmsRegion;
        private System.Windows.Forms.TextBox txtDescriptionRegion;
        private System.Windows.Forms.TextBox txtIBGERegion;
        private System.Windows.Forms.TextBox txtSiglaRegion;
        /// <summary>
        /// lvwCFOP shows the CFOP entries for the clicked state; its first and third sub-items are
        /// read into cfop and seq when an item is selected.
        /// </summary>
        private System.Windows.Forms.ListView lvwCFOP;
        private System.Windows.Forms.ColumnHeader clhCode;
        private System.Windows.Forms.ColumnHeader clhDescription;
        private System.Windows.Forms.ColumnHeader clhSql;
        /// <summary>
        /// cbxCFOP offers the FISC_NAT_OPERACAO entries that btnAdd_Click links to the clicked
        /// state.
        /// </summary>
        private System.Windows.Forms.ComboBox cbxCFOP;

        public LocationsForm()
        {
            // InitializeComponent has to run first, because every control field above stays null
            // until it creates them.
            InitializeComponent();
        }

        /// <summary>
        /// The session check must pass before any Convert or connection work, because
        /// Convert.ToInt32 throws FormatException on an empty string.
        /// </summary>
        private void frm00003_Load(object sender, EventArgs e)
        {
            //Declaração de Variáveis do Sistema
            string[] stringArray = Environment.GetCommandLineArgs();
            try
            {
                for (int i = 0; i < stringArray.Length; i++)
                {
                    // Each argument is matched on its first two characters; for example -e12 sets
                    // empresaAmbiente to "12", and an argument with no known prefix is skipped. An
                    // argument shorter than two characters makes Substring throw, and the empty
                    // catch then ends the whole loop, so flags after it stay empty.
                    if (stringArray[i].Substring(0, 2) == "-s") sessaoAmbiente = stringArray[i].Substring(2, stringArray[i].Length - 2);
                    else if (stringArray[i].Substring(0, 2) == "-u") usuarioAmbiente = stringArray[i].Substring(2, stringArray[i].Length - 2);
                    else if (stringArray[i].Substring(0, 2) == "-e") empresaAmbiente = stringArray[i].Substring(2, stringArray[i].Length - 2);
                    else if (stringArray[i].Substring(0, 2) == "-f") filialAmbiente = stringArray[i].Substring(2, stringArray[i].Length - 2);
                    else if (stringArray[i].Substring(0, 2) == "-p") programaAmbiente = stringArray[i].Substring(2, stringArray[i].Length - 2);
                }
            }
            catch
            { }

            //Validação de Variáveis de Sessao
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1)
            {
                // If any of the four flags is empty, the form shows a message, disposes itself and
                // asks the application to exit without touching the database.
                MessageBox.Show("O programa Belvebex não está ativo!");
                this.Dispose();
                Application.Exit();
                // Application.Exit does not stop this method, so return keeps the rest of Load
                // from running on the disposed form.
                return;
            }

            // A non-numeric flag such as -eABC makes Convert.ToInt32 throw FormatException, and
            // nothing in Load catches it.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);

            Sessao = sessaoAmbiente;
            // Classe receives the session first and is then asked for the connection string;
            // ctrlCentral and utils share that single string.
            Classe.Sessao = Sessao;
            string connectionString = Classe.ConexaoString();

            // ctrlCentral performs every insert, update, delete and grid fill below, while utils
            // only builds the combo boxes.
            ctrlCentral = new WindowsFormsApplication1.Controller.CentralController(connectionString);
            utils = new Utilitarium(connectionString);

            //Tradução do Grid
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.Localization.RadGridLocalizationProvider>.CurrentProvider =
                new WindowsFormsApplication1.UI.Translate.RadGridTranslate();

            // CurrentProvider is static, so both translation providers apply to every RadGridView
            // and print dialog in the process, not only to this form.
            Telerik.WinControls.Localization.
                LocalizationProvider<Telerik.WinControls.UI.PrintDialogsLocalizationProvider>.CurrentProvider =
                new Belvebex.UI.Translate.PrintPreviewTranslate();

            // CheckForIllegalCrossThreadCalls is a static Control property; setting it to false
            // stops the debugger-time InvalidOperationException when the Atualiza methods touch
            // grids from worker threads.
            CheckForIllegalCrossThreadCalls = false;

            //Atualização do Grid
            t = new Thread(AtualizaGrid);
            // A worker thread hands the six grids' fill to the form's thread, and LoadCombos runs at
            // its end. The combos, the disabled Edit buttons and the disabled code boxes are
            // therefore set only after every grid is filled.
            t.Start();

            // Load is still running on the form's thread here, so the fill that AtualizaGrid posts
            // cannot run yet, and every description box and combo is already locked before the
            // grids are loaded.
            PermissionEdit(false, "all");
            
            // Add stays off until a state row is clicked, and Cancel stays off until a CFOP list
            // item is selected.
            btnAdd.Enabled = false;
            btnCancel.Enabled = false;
        }

        /// <summary>
        /// Runs at the end of the delegate AtualizaGrid posts to the form's thread. Besides filling
        /// five combos, it locks every Edit button and every code box: grid clicks turn the Edit
        /// buttons back on, and New handlers unlock the code boxes.
        /// </summary>
        public void LoadCombos()
        {
            // The local dictionary hides the cbxST field of the same name, which is why the field
            // is reached as this.cbxST; keys N and S map to the labels shown.
            Dictionary<string,string> cbxST = new Dictionary<string,string>(); 
            cbxST.Add("N","NÃO");
            cbxST.Add("S","SIM");
            utils.CreateCombo(this.cbxST,cbxST);
            // Each SQL overload gets a query plus two of its column names; the same pattern
            // repeats for SIST_ESTADO, COML_REGIAO and FISC_NAT_OPERACAO.
            utils.CreateCombo(cbxPais, "SELECT CODIGO, DESCRICAO from SIST_PAIS", "DESCRICAO","CODIGO");

            utils.CreateCombo(cbxRegionCity, "SELECT CODIGO, DESCRICAO FROM SIST_ESTADO", "DESCRICAO", "CODIGO");
            utils.CreateCombo(cbxZoneCity, "SELECT REGIAO, NOME FROM COML_REGIAO", "NOME", "REGIAO");

            utils.CreateCombo(cbxCFOP, "SELECT CODIGO, DESCRICAO FROM FISC_NAT_OPERACAO ", "DESCRICAO", "CODIGO");


            // The Edit buttons start disabled so Edit cannot be pressed before a row click has
            // copied a record's values into the boxes.
            cmdBtnUpdateStreet.Enabled = false; 
            cmdBtnEditDistrict.Enabled = false;
            cmdBtnEditRegion.Enabled = false;
            cmdBtnEditCountry.Enabled = false;
            cmdBtnEditZone.Enabled = false;
            cmdBtnEditCity.Enabled = false;

            // Code boxes stay locked except after New, because an Edit save uses the code box as
            // the key of the record to change.
            txtCodeStreet.Enabled = false;
            txtCodeDistrict.Enabled = false;
            txtCodeZone.Enabled = false;
            txtCodeCountry.Enabled = false;
            txtCodeCity.Enabled = false;
            txtCodeZone.Enabled = false;
            txtCodeRegion.Enabled = false;

           
        }

        /// <summary>
        /// Turns one tab's editable fields on or off; the code boxes are never touched here and are
        /// handled by the New, Save and Delete handlers. An unknown module string matches no case
        /// and changes nothing, and "all" covers exactly the union of the six named cases.
        /// </summary>
        private void PermissionEdit(Boolean value, string module)
        {
            switch (module)
            {
                case "street":
                    txtDescriptionStreet.Enabled = value;
                    break;
                case "district":
                    txtDescriptionDistrict.Enabled = value;
                    break;
                case "zone":
                    txtDescriptionZone.Enabled = value;
                    break;
                case "country": 
                    txtDescriptionCountry.Enabled = value;
                    txtSixComexCountry.Enabled = value;
                    txtSiglaCountry.Enabled = value;
                    break;
                case "city":
                    txtCodeIBGE.Enabled = value;
                    txtDescriptionCity.Enabled = value;
                    cbxRegionCity.Enabled = value;
                    cbxZoneCity.Enabled = value;
                    break;
                case "region":
                    txtDescriptionRegion.Enabled = value;
                    txtSiglaRegion.Enabled = value;
                    txtIBGERegion.Enabled = value;
                    txtPercIcmsRegion.Enabled = value;
                    txtDescRegion.Enabled = value;
                    txtPercEntradaRegion.Enabled = value;
                    cbxPais.Enabled = value;
                    cbxST.Enabled = value;
                    break;
                case "all":
                    txtDescriptionStreet.Enabled = value;
                    txtDescriptionDistrict.Enabled = value;
                    txtDescriptionZone.Enabled = value;
                    txtDescriptionCountry.Enabled = value;
                    txtSixComexCountry.Enabled = value;
                    txtSiglaCountry.Enabled = value;
                    txtCodeIBGE.Enabled = value; 
                    txtDescriptionCity.Enabled = value;
                    txtDescriptionRegion.Enabled = value;
                    txtSiglaRegion.Enabled = value;
                    txtIBGERegion.Enabled = value;
                    txtPercIcmsRegion.Enabled = value;
                    txtDescRegion.Enabled = value;
                    txtPercEntradaRegion.Enabled = value;
                    cbxPais.Enabled = value;
                    cbxST.Enabled = value;
                    cbxRegionCity.Enabled = value;
                    cbxZoneCity.Enabled = value;
                    break;
            }
        }

        #region RUA
        /// <summary>
        /// Starts an insert: tpUpdate false makes the next Save call InsertValues, and the code box
        /// is unlocked so a new code can be typed.
        /// </summary>
        private void cmdBtnNewStreet_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "street");
            this.tpUpdate = false; 
            this.txtCodeStreet.Enabled = true;
            this.txtCodeStreet.Clear();
            this.txtDescriptionStreet.Clear();
        }

        /// <summary>
        /// Only unlocks the description and marks an update. The code stays locked and keeps the
        /// value from the last row click, which is the key UpdateValues receives.
        /// </summary>
        private void cmdBtnUpdateStreet_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "street");
            this.tpUpdate = true; 

        }

        /// <summary>
        /// Saves with the "ruas" key through the three-argument overloads and then reloads the grid
        /// on a new thread through AtualizaRua, whereas the other tabs reload in place. Save
        /// proceeds whatever the call returns.
        /// </summary>
        private void cmdBtnSaveStreet_Click(object sender, EventArgs e)
        {
            if (this.tpUpdate == true)
            {
                ctrlCentral.UpdateValues(this.txtCodeStreet.Text, this.txtDescriptionStreet.Text, "ruas");
            }
            else
            {
                ctrlCentral.InsertValues(this.txtCodeStreet.Text, this.txtDescriptionStreet.Text, "ruas");
            }

            this.PermissionEdit(false, "street");
            
            // The reload runs on a worker thread while this handler goes on clearing the boxes;
            // the new thread replaces whatever t held before.
            t = new Thread(AtualizaRua);
            t.Start();
            // Edit goes back off because the boxes are cleared and no row is loaded any more.
            cmdBtnUpdateStreet.Enabled = false;
            txtCodeStreet.Enabled = false; 
            txtCodeStreet.Clear();
            txtDescriptionStreet.Clear();
        }

        /// <summary>
        /// Deletes whatever code is in the box, which normally comes from the last row click. The
        /// grid is reloaded on the form's thread whatever DeleteValues returns.
        /// </summary>
        private void cmdBtnDeleteStreet_Click(object sender, EventArgs e)
        {
            ctrlCentral.DeleteValues(this.txtCodeStreet.Text, "ruas");
            ctrlCentral.FillGridStreet(this.gridViewStreet); 

            txtCodeStreet.Clear();
            txtDescriptionStreet.Clear();
            txtCodeStreet.Enabled = false; 
        }

        /// <summary>
        /// PrintPreview opens the grid's print preview, whose dialogs use the translation provider
        /// set in Load.
        /// </summary>
        private void cmdBtnPrintStreet_Click(object sender, EventArgs e)
        {
            gridViewStreet.PrintPreview();
        }

        /// <summary>
        /// RowIndex -1 is the header row, which has no data cells, so the click is ignored. Column
        /// 0 holds the code and column 1 the description, and a data-row click enables Edit.
        /// </summary>
        private void gridViewStreet_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return; 
            }

            this.txtCodeStreet.Text = gridViewStreet.Rows[e.RowIndex].Cells[0].Value.ToString();
            this.txtDescriptionStreet.Text = gridViewStreet.Rows[e.RowIndex].Cells[1].Value.ToString();

            cmdBtnUpdateStreet.Enabled = true; 

        }
        #endregion

        #region BAIRRO
        /// <summary>
        /// Same as the street New, except that Save will use the "bairros" key.
        /// </summary>
        private void cmdBtnNewDistrict_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "district");
            this.tpUpdate = false;
            this.txtCodeDistrict.Enabled = true;
            this.txtCodeDistrict.Clear();
            this.txtDescriptionDistrict.Clear();
        }

        private void cmdBtnEditDistrict_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "district");
            this.tpUpdate = true;
        }

        /// <summary>
        /// Unlike the street tab, the district grid is reloaded synchronously on the form's thread
        /// before the boxes are cleared.
        /// </summary>
        private void cmdBtnSaveDistrict_Click(object sender, EventArgs e)
        {
            if (this.tpUpdate == true)
            {
                ctrlCentral.UpdateValues(this.txtCodeDistrict.Text, this.txtDescriptionDistrict.Text, "bairros");
            }
            else
            {
                ctrlCentral.InsertValues(this.txtCodeDistrict.Text, this.txtDescriptionDistrict.Text, "bairros");
            }

            this.PermissionEdit(false, "district");
            
            ctrlCentral.FillGridDistrict(this.gridViewDistrict);

            txtCodeDistrict.Enabled = false; 
            cmdBtnEditDistrict.Enabled = false; 
            txtCodeDistrict.Clear();
            txtDescriptionDistrict.Clear();
        }

        /// <summary>
        /// The grid is refilled after the boxes are cleared, whether or not DeleteValues succeeded.
        /// </summary>
        private void cmdBtnDeleteDistrict_Click(object sender, EventArgs e)
        {
            ctrlCentral.DeleteValues(this.txtCodeDistrict.Text, "bairros");

            this.txtCodeDistrict.Clear();
            this.txtDescriptionDistrict.Clear();
            txtCodeDistrict.Enabled = false;
            ctrlCentral.FillGridDistrict(this.gridViewDistrict); 
        }

        private void cmdBtnPrintDistrict_Click(object sender, EventArgs e)
        {
            gridViewDistrict.PrintPreview();
        }

        /// <summary>
        /// Same layout as the street grid: code in column 0 and description in column 1.
        /// </summary>
        private void gridViewDistrict_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return;
            }

            this.txtCodeDistrict.Text = gridViewDistrict.Rows[e.RowIndex].Cells[0].Value.ToString();
            this.txtDescriptionDistrict.Text = gridViewDistrict.Rows[e.RowIndex].Cells[1].Value.ToString();

            cmdBtnEditDistrict.Enabled = true; 

        }
        #endregion

        #region REGIÃO
        /// <summary>
        /// The zone tab uses the "regiao" key on save and delete, while the state tab further down
        /// uses "estado".
        /// </summary>
        private void cmdBtnNewZone_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "zone");
            this.tpUpdate = false;
            this.txtCodeZone.Enabled = true; 
            this.txtCodeZone.Clear();
            this.txtDescriptionZone.Clear();
        }

        private void cmdBtnEditZone_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "zone");
            this.tpUpdate = true;
        }

        /// <summary>
        /// Reloads the zone grid in place on the form's thread, whatever UpdateValues or
        /// InsertValues returns.
        /// </summary>
        private void cmdBtnSaveZone_Click(object sender, EventArgs e)
        {
            if (this.tpUpdate == true)
            {
                ctrlCentral.UpdateValues(this.txtCodeZone.Text, this.txtDescriptionZone.Text, "regiao");
            }
            else
            {
                ctrlCentral.InsertValues(this.txtCodeZone.Text, this.txtDescriptionZone.Text, "regiao");
            }

            this.PermissionEdit(false, "zone");

            ctrlCentral.FillGridZone(this.gridViewZone);

            cmdBtnEditZone.Enabled = false; 
            this.txtCodeZone.Clear();
            txtCodeZone.Enabled = false;
            this.txtDescriptionZone.Clear();
        }

        /// <summary>
        /// Unlike street and district, the grid refresh and clearing happen only when DeleteValues
        /// returns true; on false the boxes keep showing the record.
        /// </summary>
        private void cmdBtnDeleteZone_Click(object sender, EventArgs e)
        {
            if (ctrlCentral.DeleteValues(this.txtCodeZone.Text, "regiao") == true)
            {

                ctrlCentral.FillGridZone(this.gridViewZone);
                this.txtCodeZone.Clear();
                this.txtDescriptionZone.Clear();
                txtCodeZone.Enabled = false;
            }                
        }

        private void cmdBtnPrintZone_Click(object sender, EventArgs e)
        {
            gridViewZone.PrintPreview();
        }

        private void gridViewZone_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return; 
            }
            this.txtCodeZone.Text = gridViewZone.Rows[e.RowIndex].Cells[0].Value.ToString();
            this.txtDescriptionZone.Text = gridViewZone.Rows[e.RowIndex].Cells[1].Value.ToString();

            cmdBtnEditZone.Enabled = true;
        }

        #endregion

        #region PAIS
        /// <summary>
        /// Clears all four country boxes and unlocks the code box for a new entry.
        /// </summary>
        private void cmdBtnNewCountry_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "country");
            this.tpUpdate = false;
            this.txtCodeCountry.Enabled = true;
            this.txtCodeCountry.Clear();
            this.txtDescriptionCountry.Clear();
            this.txtSixComexCountry.Clear();
            this.txtSiglaCountry.Clear(); 

        }

        private void cmdBtnEditCountry_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "country");
            this.tpUpdate = true;   
        }

        /// <summary>
        /// Countries use the four-string overloads with code, description, txtSixComexCountry and
        /// sigla in that order, which differs from the grid column order read in the cell click.
        /// The boxes are cleared before the grid is reloaded.
        /// </summary>
        private void cmdBtnSaveCountry_Click(object sender, EventArgs e)
        {
            if (this.tpUpdate == true)
            {
                ctrlCentral.UpdateValues(this.txtCodeCountry.Text, this.txtDescriptionCountry.Text, this.txtSixComexCountry.Text, this.txtSiglaCountry.Text);
            }
            else
            {
                ctrlCentral.InsertValues(this.txtCodeCountry.Text, this.txtDescriptionCountry.Text, this.txtSixComexCountry.Text, this.txtSiglaCountry.Text);
            }
            this.txtCodeCountry.Clear();
            this.txtDescriptionCountry.Clear();
            this.txtSixComexCountry.Clear();
            this.txtSiglaCountry.Clear(); 
            this.PermissionEdit(false, "country"); 
            ctrlCentral.FillGridCountry(this.gridViewCountry);
            cmdBtnEditCountry.Enabled = false; 
            txtCodeCountry.Enabled = false; 
        }

        /// <summary>
        /// DeleteValues gets the "pais" key, and the grid is reloaded whatever it returns.
        /// </summary>
        private void cmdBtnDeleteCountry_Click(object sender, EventArgs e)
        {
            ctrlCentral.DeleteValues(this.txtCodeCountry.Text, "pais");
            ctrlCentral.FillGridCountry(this.gridViewCountry);
            this.txtCodeCountry.Clear();  
            this.txtDescriptionCountry.Clear();
            this.txtSixComexCountry.Clear();
            this.txtSiglaCountry.Clear();
            txtCodeCountry.Enabled = false;
        }

        private void cmdBtnPrintCountry_Click(object sender, EventArgs e)
        {
            gridViewCountry.PrintPreview();
        }

        /// <summary>
        /// Grid columns are code, sigla, txtSixComexCountry value and description. For columns 1 to
        /// 3, a null cell makes ToString throw and the catch turns that into an empty box, so a row
        /// with blanks still loads.
        /// </summary>
        private void gridViewCountry_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return;
            }

            this.txtCodeCountry.Text = gridViewCountry.Rows[e.RowIndex].Cells[0].Value.ToString();
            try { this.txtSiglaCountry.Text = gridViewCountry.Rows[e.RowIndex].Cells[1].Value.ToString(); }
            catch { this.txtSiglaCountry.Text = ""; }
            try { this.txtSixComexCountry.Text = gridViewCountry.Rows[e.RowIndex].Cells[2].Value.ToString(); }
            catch { this.txtSixComexCountry.Text = "";}
            try { this.txtDescriptionCountry.Text = gridViewCountry.Rows[e.RowIndex].Cells[3].Value.ToString(); }
            catch { this.txtDescriptionCountry.Text = ""; }

            cmdBtnEditCountry.Enabled = true; 

        }
        #endregion

        #region CIDADE
        /// <summary>
        /// Both combos are set to index -1 so no state or zone is preselected; InsertValues
        /// receives an unselected combo as an empty string.
        /// </summary>
        private void cmdBtnNewCity_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "city");
            this.tpUpdate = false;
            this.txtCodeCity.Enabled = true;
            this.txtCodeCity.Clear();
            this.txtCodeIBGE.Clear();
            this.txtDescriptionCity.Clear();
            this.cbxRegionCity.SelectedIndex = -1;
            this.cbxZoneCity.SelectedIndex = -1; 

        }

        private void cmdBtnEditCity_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "city");
            this.tpUpdate = true;

            
        }

        /// <summary>
        /// Unlike the other tabs, the city grid is not reloaded from the database. On success the
        /// clicked row (update) or a new row (insert) is edited in memory, holding the combos'
        /// display text while their SelectedValue goes to the database.
        /// </summary>
        private void cmdBtnSaveCity_Click(object sender, EventArgs e)
        {
            if (this.tpUpdate == true)
            {
                // An unselected combo is sent as the text NULL on update but as an empty string on
                // insert; for example, an update with no zone picked passes "NULL" as the fourth
                // argument.
                if (ctrlCentral.UpdateValues(this.txtCodeCity.Text, this.txtDescriptionCity.Text, (cbxRegionCity.SelectedValue == null) ? "NULL" : cbxRegionCity.SelectedValue.ToString(), (cbxZoneCity.SelectedValue == null) ? "NULL" : cbxZoneCity.SelectedValue.ToString(), this.txtCodeIBGE.Text))
                {
                    // indexCity is the row of the last city click. Writing the shown texts into
                    // columns 1 to 4 makes that row match the saved values without a reload, and
                    // column 0 keeps its code.
                    gridViewCity.Rows[indexCity].Cells[1].Value = this.cbxRegionCity.Text;
                    try { gridViewCity.Rows[indexCity].Cells[2].Value = this.cbxZoneCity.Text; }
                    catch { gridViewCity.Rows[indexCity].Cells[2].Value = ""; } 
                    
                    try { gridViewCity.Rows[indexCity].Cells[3].Value = this.txtDescriptionCity.Text;}
                    catch { gridViewCity.Rows[indexCity].Cells[3].Value = "";}
                    gridViewCity.Rows[indexCity].Cells[4].Value = this.txtCodeIBGE.Text;
                }
            }
            else
            {
                if (ctrlCentral.InsertValues(this.txtCodeCity.Text, this.txtDescriptionCity.Text, (cbxRegionCity.SelectedValue == null) ? "" : cbxRegionCity.SelectedValue.ToString(), (cbxZoneCity.SelectedValue == null) ? "" : cbxZoneCity.SelectedValue.ToString(), this.txtCodeIBGE.Text))
                {
                    // The new row's values follow the grid's column order: code, state text, zone
                    // text, description and IBGE code.
                    gridViewCity.Rows.Add(this.txtCodeCity.Text, this.cbxRegionCity.Text, this.cbxZoneCity.Text, this.txtDescriptionCity.Text, this.txtCodeIBGE.Text);
                }
            }
            // The boxes are cleared and locked whether or not the save succeeded.
            this.txtCodeCity.Clear();
            this.txtCodeIBGE.Clear(); 
            this.txtDescriptionCity.Clear();
            this.cbxRegionCity.SelectedIndex = -1;
            this.cbxZoneCity.SelectedIndex = -1;
            this.PermissionEdit(false, "city");
            txtCodeCity.Enabled = false; 
            cmdBtnEditCity.Enabled = false; 
        }

        /// <summary>
        /// The row at indexCity is removed only when DeleteValues returns true; the boxes are
        /// cleared either way.
        /// </summary>
        private void cmdBtnDeleteCity_Click(object sender, EventArgs e)
        {
            if (ctrlCentral.DeleteValues(this.txtCodeCity.Text, "cidade") == true)
            {
                gridViewCity.Rows.RemoveAt(indexCity);
            }
            this.txtCodeCity.Clear();
            this.txtCodeIBGE.Clear();
            this.txtDescriptionCity.Clear();
            this.cbxRegionCity.SelectedIndex = -1;
            this.cbxZoneCity.SelectedIndex = -1;
            
        }

        private void cmdBtnPrintCity_Click(object sender, EventArgs e)
        {
            gridViewCity.PrintPreview();
        }

        /// <summary>
        /// indexCity is recorded before any cell is read, so a later Save or Delete addresses this
        /// row. Setting a combo's Text selects the item with that display text; if the cell is
        /// null, ToString throws and the catch sets SelectedValue instead.
        /// </summary>
        private void gridViewCity_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return;
            }

            indexCity = e.RowIndex; 
            this.txtCodeCity.Text = gridViewCity.Rows[e.RowIndex].Cells[0].Value.ToString();
            try { this.cbxRegionCity.Text = gridViewCity.Rows[e.RowIndex].Cells[1].Value.ToString(); }
            catch { this.cbxRegionCity.SelectedValue = -1;}
            try { this.cbxZoneCity.Text = gridViewCity.Rows[e.RowIndex].Cells[2].Value.ToString();}
            catch { this.cbxZoneCity.SelectedValue = -1; }
            try { this.txtDescriptionCity.Text = gridViewCity.Rows[e.RowIndex].Cells[3].Value.ToString(); }
            catch { this.txtDescriptionCity.Text = ""; }
            try { this.txtCodeIBGE.Text = gridViewCity.Rows[e.RowIndex].Cells[4].Value.ToString(); }
            catch { this.txtCodeIBGE.Text = ""; }


            cmdBtnEditCity.Enabled = true; 
        }
        #endregion

        #region ESTADO
        /// <summary>
        /// Clears the eight state inputs for a new entry; the CFOP list and its buttons are left as
        /// they were.
        /// </summary>
        private void cmdBtnNewRegion_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "region");
            this.tpUpdate = false;
            this.txtCodeRegion.Enabled = true;
            this.txtCodeRegion.Clear(); 
            this.txtDescriptionRegion.Clear();
            this.txtSiglaRegion.Clear();
            this.txtIBGERegion.Clear();
            this.txtPercIcmsRegion.Clear();
            this.txtDescRegion.Clear();
            this.txtPercEntradaRegion.Clear();
            this.cbxPais.SelectedIndex = -1;
            this.cbxST.SelectedIndex = -1; 
        }

        private void cmdBtnEditRegion_Click(object sender, EventArgs e)
        {
            this.PermissionEdit(true, "region");
            this.tpUpdate = true;
        }

        private void cmdBtnSaveRegion_Click(object sender, EventArgs e)
        {
            // A country and an ST choice must both be selected: with either empty, nothing is saved.
            if (this.cbxPais.SelectedValue == null || this.cbxST.SelectedValue == null)
            {
                MessageBox.Show("Selecione o país e a ST!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            // The nine string arguments follow this order: code, description, sigla, country
            // value, IBGE, txtPercIcmsRegion, txtDescRegion, txtPercEntradaRegion and the ST
            // value.
            if (this.tpUpdate == true)
            {
                ctrlCentral.UpdateValues(this.txtCodeRegion.Text, this.txtDescriptionRegion.Text, this.txtSiglaRegion.Text,
                    this.cbxPais.SelectedValue.ToString(), this.txtIBGERegion.Text, this.txtPercIcmsRegion.Text,
                    this.txtDescRegion.Text, this.txtPercEntradaRegion.Text, this.cbxST.SelectedValue.ToString());
            }
            else
            {
                ctrlCentral.InsertValues(this.txtCodeRegion.Text, this.txtDescriptionRegion.Text, this.txtSiglaRegion.Text,
                    this.cbxPais.SelectedValue.ToString(), this.txtIBGERegion.Text, this.txtPercIcmsRegion.Text,
                    this.txtDescRegion.Text, this.txtPercEntradaRegion.Text, this.cbxST.SelectedValue.ToString());
            }
            // The grid is reloaded before the boxes are cleared, and the CFOP list keeps showing
            // the previous state's entries.
            ctrlCentral.FillGridRegion(this.gridViewRegion);
            this.txtCodeRegion.Clear(); 
            this.txtDescriptionRegion.Clear();
            this.txtSiglaRegion.Clear();
            this.txtIBGERegion.Clear();
            this.txtPercIcmsRegion.Clear();
            this.txtDescRegion.Clear();
            this.txtPercEntradaRegion.Clear();
            this.cbxPais.SelectedIndex = -1;
            this.cbxST.SelectedIndex = -1;
            this.txtCodeRegion.Enabled = false;
            this.PermissionEdit(false, "region");
            this.cmdBtnEditRegion.Enabled = false;
            // The reloaded grid's rows no longer follow indexRegion, so adding or removing a tax
            // code waits for a state row click again.
            btnAdd.Enabled = false;
            btnCancel.Enabled = false;
        }

        /// <summary>
        /// Deletes by the code in the box with the "estado" key, relocks the inputs and reloads the
        /// grid whatever DeleteValues returns; the CFOP buttons go off as they do after a save.
        /// </summary>
        private void cmdBtnDeleteRegion_Click(object sender, EventArgs e)
        {
            ctrlCentral.DeleteValues(this.txtCodeRegion.Text, "estado");
            this.PermissionEdit(false, "region");
            ctrlCentral.FillGridRegion(this.gridViewRegion);
            this.txtCodeRegion.Clear();
            this.txtCodeRegion.Enabled = false;
            this.txtDescriptionRegion.Clear();
            this.txtSiglaRegion.Clear();
            this.txtIBGERegion.Clear();
            this.txtPercIcmsRegion.Clear();
            this.txtDescRegion.Clear();
            this.txtPercEntradaRegion.Clear();
            this.cbxPais.SelectedIndex = -1;
            this.cbxST.SelectedIndex = -1;
            btnAdd.Enabled = false;
            btnCancel.Enabled = false;
        }

        private void cmdBtnPrintRegion_Click(object sender, EventArgs e)
        {
            gridViewRegion.PrintPreview();
        }

        /// <summary>
        /// Columns 0 to 8 map to code, description, sigla, country text, IBGE, txtPercIcmsRegion,
        /// txtDescRegion, txtPercEntradaRegion and ST text. Each cell after the code is read in its
        /// own try, so a null cell only empties that one input.
        /// </summary>
        private void gridViewRegion_CellClick(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            if (e.RowIndex == -1)
            {
                return;
            }

            this.txtCodeRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[0].Value.ToString();
            indexRegion = e.RowIndex; 
            try { this.txtDescriptionRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[1].Value.ToString();}
            catch { this.txtDescriptionRegion.Text = ""; }
            try { this.txtSiglaRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[2].Value.ToString();}
            catch { this.txtSiglaRegion.Text = "";}
            try { this.cbxPais.Text = gridViewRegion.Rows[e.RowIndex].Cells[3].Value.ToString();}
            catch { this.cbxPais.SelectedValue = -1; }
            try { this.txtIBGERegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[4].Value.ToString();}
            catch { this.txtIBGERegion.Text = ""; }
            try { this.txtPercIcmsRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[5].Value.ToString();}
            catch { this.txtPercIcmsRegion.Text = "";}
            try { this.txtDescRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[6].Value.ToString();}
            catch { this.txtDescRegion.Text = ""; } 
            try { this.txtPercEntradaRegion.Text = gridViewRegion.Rows[e.RowIndex].Cells[7].Value.ToString();}
            catch { this.txtPercEntradaRegion.Text = "";}
            try { this.cbxST.Text = gridViewRegion.Rows[e.RowIndex].Cells[8].Value.ToString();}
            catch { this.cbxST.SelectedValue = -1;}           
            

            // The CFOP list is reloaded for this state's code with the session's company and
            // branch. Add is enabled here, while Cancel waits for a list item to be selected.
            ctrlCentral.FillCfop(this.txtCodeRegion.Text, _empresa.ToString(), _filial.ToString(), lvwCFOP);
            btnAdd.Enabled = true; 
            cmdBtnEditRegion.Enabled = true; 
        }
        #endregion

        /// <summary>
        /// Links the chosen CFOP to the state in row indexRegion. The id comes from that grid row
        /// while the list refill uses txtCodeRegion, and both hold the same code as long as neither
        /// has changed since the click.
        /// </summary>
        private void btnAdd_Click(object sender, EventArgs e)
        {
            if (cbxCFOP.SelectedIndex == -1)
            {
                MessageBox.Show("Selecione algum CFOP!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            string id = gridViewRegion.Rows[indexRegion].Cells[0].Value.ToString();
            // The CFOP's selected value is converted to an int and passed with the company, state
            // id and branch as strings; the list is then reloaded and the combo cleared for the
            // next pick.
            ctrlCentral.InsertValues(Convert.ToInt32(cbxCFOP.SelectedValue), _empresa.ToString(), id, _filial.ToString());
            ctrlCentral.FillCfop(this.txtCodeRegion.Text, _empresa.ToString(), _filial.ToString(), lvwCFOP);
            cbxCFOP.SelectedIndex = -1;
        }

        /// <summary>
        /// Removes the entry identified by cfop and seq, which were set by
        /// lvwCFOP_SelectedIndexChanged, together with the company, state id and branch. The list
        /// is then reloaded, and Cancel stays enabled.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            string id = gridViewRegion.Rows[indexRegion].Cells[0].Value.ToString();
            ctrlCentral.DeleteValues(this.cfop, _empresa.ToString(), id, _filial.ToString(), this.seq);
            ctrlCentral.FillCfop(this.txtCodeRegion.Text, _empresa.ToString(), _filial.ToString(), lvwCFOP);
            cbxCFOP.SelectedIndex = -1;
        }

        /// <summary>
        /// SelectedIndexChanged also fires on deselection. With nothing selected the loop runs zero
        /// times, so cfop and seq keep the earlier item's values while Cancel is still enabled.
        /// With several items selected, the last one in the collection wins.
        /// </summary>
        private void lvwCFOP_SelectedIndexChanged(object sender, EventArgs e)
        {
            ListView.SelectedListViewItemCollection items = lvwCFOP.SelectedItems;
            foreach (ListViewItem item in items)
            {
                cfop = Convert.ToString(item.SubItems[0].Text);
                seq = Convert.ToString(item.SubItems[2].Text);
            }
            btnCancel.Enabled = true;

        }

        /// <summary>
        /// Runs on the worker thread t. BeginInvoke only posts the delegate to the form's thread
        /// and returns at once, so this thread reaches DoEvents and Abort without waiting for the
        /// fill.
        /// </summary>
        private void AtualizaGrid()
        {
            // The grids and combos are filled on the form's own thread, handed over before
            // anything else, so that a button the user presses meanwhile waits for them instead of
            // being undone by LoadCombos.
            BeginInvoke((MethodInvoker)delegate
            {
                // Each BeginUpdate/EndUpdate pair lets a grid redraw once after its rows are
                // loaded rather than during the fill.
                gridViewStreet.BeginUpdate();
                ctrlCentral.FillGridStreet(this.gridViewStreet);
                gridViewStreet.EndUpdate();
                gridViewCity.BeginUpdate();
                ctrlCentral.FillGridCity(this.gridViewCity);
                gridViewCity.EndUpdate();
                gridViewZone.BeginUpdate();
                ctrlCentral.FillGridZone(this.gridViewZone);
                gridViewZone.EndUpdate();
                gridViewRegion.BeginUpdate();
                ctrlCentral.FillGridRegion(this.gridViewRegion);
                gridViewRegion.EndUpdate();
                gridViewDistrict.BeginUpdate();
                ctrlCentral.FillGridDistrict(this.gridViewDistrict);
                gridViewDistrict.EndUpdate();
                gridViewCountry.BeginUpdate();
                ctrlCentral.FillGridCountry(this.gridViewCountry);
                gridViewCountry.EndUpdate(); 
                LoadCombos(); 
            });
            Application.DoEvents();
            t.Abort();  
        }

        /// <summary>
        /// Fills the city grid directly on whatever thread runs it, without BeginInvoke or
        /// BeginUpdate; from a worker this depends on the cross-thread check that Load switched
        /// off.
        /// </summary>
        private void AtualizaCidade()
        {
            Application.DoEvents();
            ctrlCentral.FillGridCity(this.gridViewCity);
            t.Abort();
        }

        /// <summary>
        /// Started on a new thread by cmdBtnSaveStreet_Click. It touches gridViewStreet directly
        /// from that thread instead of posting to the form's thread, and DoEvents here processes
        /// the worker's own message queue, not the form's.
        /// </summary>
        private void AtualizaRua()
        {
            Application.DoEvents();
            gridViewStreet.BeginUpdate();
            ctrlCentral.FillGridStreet(this.gridViewStreet);
            gridViewStreet.EndUpdate();
            t.Abort();
        }

        /// <summary>
        /// Same pattern as AtualizaRua for the zone grid: a direct fill between BeginUpdate and
        /// EndUpdate, then Abort on t.
        /// </summary>
        private void AtualizaRegiao()
        {
            Application.DoEvents();
            gridViewZone.BeginUpdate();
            ctrlCentral.FillGridZone(this.gridViewZone);
            gridViewZone.EndUpdate();
            t.Abort();
        }

        /// <summary>
        /// Same pattern again for the district grid.
        /// </summary>
        private void AtualizaBairro()
        {
            Application.DoEvents();
            gridViewDistrict.BeginUpdate();
            ctrlCentral.FillGridDistrict(this.gridViewDistrict);
            gridViewDistrict.EndUpdate();
            t.Abort();
        }

        /// <summary>
        /// Standard Form Dispose: the components container is disposed only when disposing is true,
        /// and then the base Form releases its handle and child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
