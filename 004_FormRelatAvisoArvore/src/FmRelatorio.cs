/*
 * A Windows Forms window with a tab control, each tab holding a DevExpress grid view, that exports
 * the grid on the selected tab to an .xlsx file. When the Excel button is clicked, BtExcel_Click
 * maps the selected tab's index to a grid view and a short suffix. It passes both to GeraExcel,
 * which reuses the one saveFileDialog field to ask for a path, writes the workbook and reports the
 * outcome in a message box. The tab order therefore has to match the case order in that switch.
 * Most fields are controls and data sources with no initializer, so they stay null until
 * InitializeComponent runs in the constructor.
 */
using System;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Grid;
using ClasseBelvebex;
using DevExpress.XtraReports.UI;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using System.Data.Sql;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors;
using DevExpress.XtraTab;
using DevExpress.XtraGrid;
using DevExpress.LookAndFeel;


namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : Form
    {
        private int _empresa = 999;
       
        private int _usuario = 25;
        private int _filial;
       

        /// <summary>
        /// These public strings start as empty strings rather than null, so code that reads them
        /// before anything assigns them gets "" and does not throw a NullReferenceException on
        /// string operations.
        /// </summary>
        public string sessaoAmbiente = "";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "";

        /// <summary>
        /// Field initializers run before the constructor body, so this instance already exists when
        /// InitializeComponent runs and when any event handler fires; each form gets its own
        /// instance.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        
        /// <summary>
        /// Sessao has no initializer and stays null until assigned; _iExp starts at 0, the default
        /// for an int field.
        /// </summary>
        private string Sessao;
        private int _iExp;

        /// <summary>
        /// Designer-managed controls, data sources, binding sources, grid views and columns; none
        /// has an initializer, so each is null until InitializeComponent assigns it, and handlers
        /// below dereference them without null checks.
        /// </summary>
        private PanelControl PnTop;
        private SqlDataSource DsNotas;
        private SimpleButton BtExcel;
        private SimpleButton BtConsultar;
        private LabelControl labelControl1;
        private DateEdit EdDataInicial;
        private GroupControl groupControl1;
        private LabelControl labelControl2;
        private DateEdit EdDataFinal;
        private SimpleButton BtExpandir;
        private SimpleButton BtContrair;
        private SqlDataSource DsProdutos;
        private LookUpEdit CbFornecedor;
        private SqlDataSource DsFiltros;
        private BindingSource qFilClientesBindingSource;
        private LabelControl labelControl3;
        private LookUpEdit CbFiliais;
        private LabelControl labelControl4;
        private BindingSource qFilFiliaisBindingSource;
        private LabelControl labelControl5;
        private LookUpEdit CbCidades;
        private LabelControl labelControl7;
        private LookUpEdit CbSituacao;
        private LabelControl labelControl6;
        private LookUpEdit CbFamilia;
        private LabelControl labelControl8;
        private LookUpEdit CbProdutos;
        private LabelControl labelControl11;
        private LookUpEdit CbSegmentos;
        private LabelControl labelControl10;
        private LookUpEdit CbGrupoEmpresas;
        private LabelControl labelControl9;
        private LookUpEdit CbMarcaProdutos;
        private BindingSource qFilFamiliaProdutosBindingSource;
        private BindingSource qFilProdutosBindingSource;
        private BindingSource qFilMarcaProdutosBindingSource;
        private BindingSource qFilGrupoEmpresasBindingSource;
        private BindingSource qFilSegmentosBindingSource;
        private BindingSource qFilSituacoesBindingSource;
        private BindingSource qFilCidadesBindingSource;
        private SqlDataSource DsCurvaProd;
        private GridColumn colPERCENT;
        private SqlDataSource DsCurvaFornecedor;
        private XtraTabPage TbCFOP;
        private XtraTabPage TbSTIPI;
        private XtraTabPage TbSituacao;
        private XtraTabPage TbCliente;
        private XtraTabPage TbEmissao;
        private XtraTabPage TbAnaliseFamiliaProd;
        private XtraTabPage TbCurvaABCGrupo;
        private XtraTabPage TbCurvaABCClientes;
        private GridView gridView1;
        private GridControl GdCurvaProd;
        private GridView GvCurvaProd;
        private GridColumn colDESC_PRODUTO1;
        private GridColumn colPRIMEIRA_COMPRA;
        private GridColumn colULTIMA_COMPRA;
        private GridColumn colQTDE2;
        private GridColumn colVALOR_COMPRA;
        private GridColumn colVALOR_NOTA2;
        private GridColumn colPORCENTO;
        private XtraTabPage TbCurvaABCProd;
        private GridView gridView2;
        private GridControl GdProdutos;
        private GridView GvProdutos;
        private GridColumn colDESC_PRODUTO;
        private GridColumn colMES_ANO1;
        private GridColumn colNOME_FORNECEDOR1;
        private GridColumn colNOTA_FISCAL1;
        private GridColumn colUNIDADE;
        private GridColumn colQTDE1;
        private GridColumn colVALOR_VENDA1;
        private GridColumn colVALOR_NOTA1;
        private GridColumn colPERCENT1;
        private GridColumn colDATA_EMISSAO1;
        private GridColumn colVALOR_ICMS;
        private GridColumn colVALOR_IPI;
        private GridColumn colVALOR_ICMS_SUB;
        private RepositoryItemCalcEdit repositoryItemCalcEdit2;
        private XtraTabPage TpProdutos;
        private GridView gridView3;
        private GridControl GdNotas;
        private GridView GvNotas;
        private RepositoryItemCalcEdit repositoryItemCalcEdit1;
        private XtraTabPage TpNotas;
        private GridView gridView4;
        private XtraTabControl TbRelatorio;
        private GridControl GdCurvaGrupoEco;
        private GridView GvCurvaGrupoEco;
        private GridView gridView7;
        private SqlDataSource DsCurvaGrupoEco;
        private GridControl GdAnaliseFamilia;
        private SqlDataSource DsAnaliseFamilia;
        private GridView GvAnaliseFamilia;
        private GridColumn colDESC_FAMILIA_PRODUTO;
        private GridColumn colDESC_PRODUTO2;
        private GridColumn colPRIMEIRA_COMPRA3;
        private GridColumn colULTIMA_COMPRA3;
        private GridColumn colQTDE3;
        private GridColumn colVALOR_COMPRA3;
        private GridColumn colVALOR_NOTA4;
        private GridView gridView8;
        private SqlDataSource DsEmissao;
        private GridControl GdEmissao;
        private GridView GvEmissao;
        private GridColumn colDATA_EMISSAO2;
        private GridColumn colDOCTO;
        private GridColumn colNOME_FORNECEDOR2;
        private GridColumn colSITUACAO;
        private GridColumn colQTDE4;
        private GridColumn colVALOR_COMPRA4;
        private GridColumn colVALOR_NOTA5;
        private GridView gridView9;
        private GridControl GdFornecedor;
        private SqlDataSource DsFornecedor;
        private GridView GvFornecedor;
        private GridColumn colNOME_FORNECEDOR3;
        private GridColumn colDATA_EMISSAO3;
        private GridColumn colNOTA_FISCAL2;
        private GridColumn colSITUACAO1;
        private GridColumn colQTDE6;
        private GridColumn colVALOR_COMPRA5;
        private GridColumn colVALOR_NOTA7;
        private GridView gridView10;
        private GridControl GdSituacao;
        private SqlDataSource DsSituacao;
        private GridView GvSituacao;
        private GridColumn colSITUACAO2;
        private GridColumn colDATA_EMISSAO4;
        private GridColumn colNOME_FORNECEDOR4;
        private GridColumn colNOTA_FISCAL3;
        private GridColumn colQTDES;
        private GridColumn colVALOR_COMPRA6;
        private GridColumn colVALOR_NOTA8;
        private GridView gridView11;
        private GridColumn colPERCENTSit;
        private GridControl GdNF;
        private SqlDataSource DsNF;
        private GridView GvNF;
        private GridColumn colEMISSAO;
        private GridColumn colNF;
        private GridColumn colPRODUTO1;
        private GridColumn colQTDE7;
        private GridColumn colPRECO_UNITARIO1;
        private GridColumn colVALOR_COMPRA7;
        private GridColumn colVALOR_ICMS1;
        private GridColumn colVALOR_IPI1;
        private GridColumn colVALOR_ICMS_SUB1;
        private GridColumn colVALOR_PRODUTO;
        private GridView gridView12;
        private SqlDataSource DsCFOP;
        private GridControl GdCFOP;
        private GridView GvCFOP;
        private GridView gridView13;
        private GridControl GdCurvaFornecedor;
        private GridView GvCurvaFornecedor;
        private GridColumn colCOD;
        private GridColumn colDESCRICAO1;
        private GridColumn colPRIMEIRA_COMPRA2;
        private GridColumn colULTIMA_COMPRA2;
        private GridColumn colVALOR_COMPRA2;
        private GridColumn gridColumn2;
        private GridColumn colVALOR_NOTA3;
        /// <summary>
        /// One dialog is shared by every export; GeraExcel overwrites its FileName and Filter on
        /// each call, so a previous choice never carries over to the next export.
        /// </summary>
        private SaveFileDialog saveFileDialog;
        private GridColumn colFORN;
        private GridColumn colQTDE5;
        private GridColumn colPRIMEIRA_COMPRA1;
        private GridColumn colULTIMA_COMPRA1;
        private GridColumn colVALOR_COMPRA1;
        private GridColumn colVALOR_NOTA6;
        private GridColumn colPERCENTVALORNOTA;
        private GridColumn gridColumn3;
        private XtraTabPage TbEntradaPeriodo;
        private GridControl GdEntradaPeriodo;
        private GridView GvEntradaPeriodo;
        private SqlDataSource DsEntradaPeriodo;
        private GridColumn colDESC_PRODUTO3;
        private GridColumn colQTDE9;
        private GridColumn colVALOR_COMPRA9;
        private GridColumn colVALOR_NOTA9;
        private DefaultLookAndFeel defaultLookAndFeel1;
        private GridColumn colMES_ANO;
        private GridColumn colEMISSAOFORN;
        private GridColumn colDATA_ENTRADA;
        private GridColumn colNOME_FORNECEDOR;
        private GridColumn colNOTA_FISCAL;
        private GridColumn colPRODUTO;
        private GridColumn colDESCRICAO;
        private GridColumn colQTDE;
        private GridColumn colPRECO_UNITARIO;
        private GridColumn colVALOR_VENDA;
        private GridColumn colVALOR_NOTA;
        private GridColumn colPERCENT2;
        private GridColumn colDATA_EMISSAO;
        private LabelControl labelControl12;
        private LookUpEdit CbTipoNotas;
        private BindingSource qFilTipoNotaBindingSource;
        private LabelControl labelControl13;
        private ComboBoxEdit CbConsiderar;
        private GridColumn colTIPO;
        private GridColumn colCFOP;
        private GridColumn colSIGLA;
        private GridColumn colANO_MES;
        private GridColumn colDATA_DOCTO;
        private GridColumn colDATAESTOQUE;
        private GridColumn colNF1;
        private GridColumn colNOME_FORNECEDOR5;
        private GridColumn colSITUACAO3;
        private GridColumn gridColumn1;
        private GridColumn colQTDE8;
        private GridColumn colUNIDADE1;
        private GridColumn colVALOR_COMPRA8;
        private GridColumn colVALOR_ICMS2;
        private GridColumn colVALOR_IPI2;
        private GridColumn colVALOR_ICMS_SUB2;
        private GridColumn colVALOR_ISS;
        private XtraTabPage TbTranportadora;
        private GridControl GdTransportadora;
        private GridView GvTransportadora;
        private GridColumn gridColumn4;
        private GridColumn gridColumn5;
        private GridColumn gridColumn6;
        private GridColumn gridColumn7;
        private GridColumn gridColumn8;
        private GridColumn gridColumn9;
        private GridColumn gridColumn10;
        private GridColumn gridColumn11;
        private GridColumn gridColumn12;
        private GridColumn gridColumn13;
        private GridColumn gridColumn14;
        private GridColumn gridColumn15;
        private GridColumn gridColumn16;
        private RepositoryItemCalcEdit repositoryItemCalcEdit3;
        private GridView gridView6;
        private GridView gridView14;
        private SqlDataSource DsaTransportadora;
        private GridColumn colVALOR_FRETE;
        private GridColumn colNOME_TRANSPORTADOR;
        private GridColumn colVALOR_CUSTO;
        private GridColumn colVALOR_IPI3;
        private XtraTabPage PgCredito;
        private GridControl GdCredito;
        private SqlDataSource DsCreditoIPIICMS;
        private GridView gvCredito;
        private GridColumn gridColumn17;
        private GridColumn gridColumn18;
        private GridColumn gridColumn19;
        private GridColumn gridColumn20;
        private GridColumn gridColumn21;
        private GridColumn gridColumn22;
        private GridColumn gridColumn23;
        private GridColumn gridColumn24;
        private GridColumn colCREDITO_ICMS;
        private GridColumn colCREDITO_IPI;
        private TextEdit TxtOC;
        private LabelControl labelControl14;
        private GridColumn colDATA_CANCTO;
        private GridColumn colMOTIVO_CANCTO;
        private LabelControl labelControl16;
        private ComboBoxEdit CbMateriaPrima;
        private GridColumn colCNPJ;
        private GridColumn colFONE;
        private GridColumn colUN3;
        private GridColumn colUN2;
        private GridColumn colUN1;
        private GridColumn colVALOR_UNITARIO;
        private GridColumn colUN;
        private GridColumn colUN5;
        private GridColumn colVALOR_UNITARIO1;
        private GridColumn colUN4;
        private GridColumn colPRECO_UNITARIO3;
        private GridColumn colUN8;
        private GridColumn colUN7;
        private GridColumn colVALOR_UNITARIO2;
        private GridColumn colUN6;
        private GridColumn colPRECO_UNITARIO2;
        private GridColumn colUN9;
        private GridColumn colUN10;
        private GridColumn colUN11;
        private GridColumn colCREDITO_ICMS_ST;

        /// <summary>
        /// InitializeComponent must run here, before the form is shown, because BtExcel_Click and
        /// GeraExcel use TbRelatorio, the grid views and saveFileDialog directly.
        /// </summary>
        public FmRelatorio()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Setting ShowGroupPanel to false hides the strip above the column headers where users
        /// drag a column to group rows; it takes any GridView so the same setting can be applied to
        /// each tab's grid.
        /// </summary>
        private void InicializaGrid(GridView aGridView)
        {
            aGridView.OptionsView.ShowGroupPanel = false;
        }

        /// <summary>
        /// SelectedTabPageIndex is the zero-based position of the selected page in TbRelatorio, and
        /// each case is tied to a fixed position. If pages are reordered, inserted or removed, the
        /// same index exports a different grid under the wrong suffix. An index outside 0 to 13,
        /// such as -1 when no page is selected, matches no case, so the click does nothing and
        /// shows no message.
        /// </summary>
        private void BtExcel_Click(object sender, EventArgs e)
        {
            // Worked case: with the third tab selected the index is 2, so GvCurvaProd is exported
            // and the suggested file name becomes AvisoDeEntradaCurvaProd.xlsx.
            switch (TbRelatorio.SelectedTabPageIndex)
            {
                case 0:
                    {
                        // Index 0, the first tab, exports the notes grid with suffix "Notas".
                        GeraExcel(GvNotas, "Notas");
                        break;
                    }
                case 1:
                    {
                        GeraExcel(GvProdutos, "Produtos");
                        break;
                    }
                case 2:
                    {
                        GeraExcel(GvCurvaProd, "CurvaProd");
                        break;
                    }
                case 3:
                    {
                        // The suffix is only part of the suggested file name and does not affect
                        // which rows or columns are written.
                        GeraExcel(GvCurvaFornecedor, "CurvaForn");
                        break;
                    }
                case 4:
                    {
                        GeraExcel(GvCurvaGrupoEco, "CurvaGrupo");
                        break;
                    }
                case 5:
                    {
                        GeraExcel(GvAnaliseFamilia, "Familia");
                        break;
                    }
                case 6:
                    {
                        GeraExcel(GvEmissao, "Emissao");
                        break;
                    }
                case 7:
                    {
                        // The lowercase suffix is copied verbatim into the file name, giving
                        // AvisoDeEntradafornecedor.xlsx.
                        GeraExcel(GvFornecedor, "fornecedor");
                        break;
                    }
                case 8:
                    {
                        GeraExcel(GvSituacao, "Situacao");
                        break;
                    }
                case 9:
                    {
                        // Index 9 pairs GvNF with suffix "NF", so the default name is
                        // AvisoDeEntradaNF.xlsx.
                        GeraExcel(GvNF, "NF");
                        break;
                    }
                case 10:
                    {
                        GeraExcel(GvCFOP, "CFOP");
                        break;
                    }
                case 11:
                    {
                        GeraExcel(GvEntradaPeriodo, "EntradaPeriodo");
                        break;
                    }
                case 12:
                    {
                        // Index 12 uses GvTransportadora; the matching tab field is
                        // TbTranportadora, but only the position matters here.
                        GeraExcel(GvTransportadora, "Transportadora");
                        break;
                    }
                case 13:
                    {
                        // Index 13 is the last handled position; the view field name starts with a
                        // lowercase g, unlike the others.
                        GeraExcel(gvCredito, "Credito");
                        break;
                    }

            }

        }

        /// <summary>
        /// Builds a default file name from the suffix, lets the user choose a path, then writes the
        /// given view as an Excel workbook. Every exception thrown inside the try, whether from the
        /// dialog, the export or a locked or read-only target, ends in the same error box. No
        /// exception leaves this method, so the click handler never sees a failure.
        /// </summary>
        private void GeraExcel(GridView aGridView, string Complemento)
        {
            try
            {
                // Example: GeraExcel(GvNotas, "Notas") pre-fills the dialog with
                // AvisoDeEntradaNotas.xlsx; the user may still type any other name or folder.
                saveFileDialog.FileName = "AvisoDeEntrada" + Complemento + ".xlsx";
                // In a Filter string, the text before the pipe is the description shown in the
                // type list and the text after it is the pattern. This single pair offers only
                // *.xlsx, so the dialog appends .xlsx when no extension is typed, because
                // AddExtension defaults to true.
                saveFileDialog.Filter = "Arquivos de Excel |*.xlsx";
                // Only an OK result continues; Cancel or closing the dialog returns silently with
                // no file written and no message.
                if (DialogResult.OK == saveFileDialog.ShowDialog())
                {
                    // This check stops an export with an empty path if the dialog ever returns OK
                    // without a name.
                    if (saveFileDialog.FileName.Length > 0)
                    {
                        // ExportToXlsx writes the view's data in xlsx format to the chosen path; a
                        // SaveFileDialog asks before overwriting by default, so an existing file
                        // is replaced only after the user confirmed it.
                        aGridView.ExportToXlsx(saveFileDialog.FileName);
                        // The success message appears only after ExportToXlsx returned without
                        // throwing, so it confirms a completed write.
                        MessageBox.Show("Relatório exportado com sucesso", "Informação",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch
            {
                // The text points to folder permissions, but this catch has no exception filter,
                // so a file held open by another program or any other export error shows the same
                // message.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada", "Erro",
                                MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }


    }
}
