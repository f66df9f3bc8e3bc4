/*
 * Records a chosen table or comanda in pdMesa and the shared BelvebexConecta.Default.mesa setting;
 * ExecutaProgramaFood also loads its order and, after the user confirms, launches the requested
 * program.
 */
using System.Timers;
using System.Windows.Forms;
using C1.Win.C1List;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using DevExpress.XtraEditors;
using Telerik.WinControls;
using System.Net.Http;
using Newtonsoft.Json;
using DevExpress.XtraEditors.Repository;
using System.Data.OracleClient;
using Telerik.WinControls.UI;

namespace Belvebex.View
{
    public partial class FormFood : Form
    {
        private void ExecutaProgramaFood(string codigoMesa, string programaExecutar)
        {
            pdMesa.Text = codigoMesa;
            //Segura a comnda para editar pedido
            BelvebexConecta.Default.mesa = codigoMesa;

            if (pdMesa.Text.Length > 0)
            {
                BelvebexConecta.Default.mesa = pdMesa.Text;
            }
            // The order is looked up before the question, so it loads even if the user answers No.
            BuscaPedido(codigoMesa);
            DialogResult resposta = new DialogResult();
            resposta = MessageBox.Show("Deseja abrir pedido da Comanda / Mesa " + codigoMesa, "Pedido Comanda / Mesa", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (resposta == DialogResult.Yes)
            {
                if (pdMesa.Text.Length > 0) { BelvebexConecta.Default.mesa = pdMesa.Text; }
                // An empty codigoMesa leaves the setting empty, so the user is warned and nothing
                // is launched.
                if (BelvebexConecta.Default.mesa == string.Empty)
                {
                    MessageBox.Show("Nenhuma Comanda / Mesa foi selecionada.", "Selecionar Comanda / Mesa", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    return;
                }
                // Set before the launch, so the shared setting already holds it when
                // ExecutaPrograma is called.
                BelvebexConecta.Default.programa = "2501";
                ExecutaPrograma(programaExecutar);
            }
        }

        /// <summary>
        /// Only records the selection; no order is fetched and no program opens.
        /// </summary>
        private void SelecionaMesaFood(string codigoMesa)
        {
            pdMesa.Text = codigoMesa;
            BelvebexConecta.Default.mesa = codigoMesa;
        }
    }
}
