/*
 * Supports a form that lists titles in c1TDBGridTitulos: it sets up lookup drop-downs on the grid,
 * keeps filter controls in step, and opens image dialogs, other programs and a report for the
 * selected row. atualizaGrid is the refresh path. It makes sure the drop-downs exist, reads the
 * selected row's value, calls VerificaGravacao, empties the "Titulos" table and refills it through
 * PreencheTitulo and MostrarPagtos. The handlers read the current row by fixed column index (0, 1,
 * 8, 17, 22, 86), so those indexes must keep matching the grid's column order.
 */
using System;
using System.ComponentModel;
using System.Data.OracleClient;
using System.Windows.Forms;
using Telerik.WinControls;
using Telerik.WinControls.Data;

using Telerik.WinControls.UI;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1Command;

using C1.Win.C1Input;
using Telerik.WinControls.Primitives;

using C1.Win.C1InputPanel;


using System.Data.SqlTypes;
using System.Data.SqlClient;
using Telerik.WinControls.UI.Docking;


using DevExpress.XtraBars;
using System.Windows.Threading;

using System.Net.Http;
using ComboBelvebex;

using DevExpress.XtraEditors;



using System.Media;
using C1.Win.C1List;



namespace Belvebex
{
    public partial class FormConsultaTituloPagar : Form
    {
        /// <summary>
        /// Loads the supplier list and builds five lookup lists, attaching each to its grid column.
        /// ValueItems.Translate makes the cell show the lookup's text instead of the stored code.
        /// ButtonAlways, AutoComplete and AutoDropDown let the user pick or type a value.
        /// </summary>
        private void AlimentaDropDown()
        {
            // alimentouDropDown is set only after every column is wired, so the lists are built
            // once per form; an exception partway leaves the flag false, and the next call
            // rebuilds all of them.
            if (!alimentouDropDown)
            {
                AlimentaFornecedores();
                ComboBanco = this.ComboBelvebex.DropDownBanco(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["banco"].DropDown = ComboBanco;
                c1TDBGridTitulos.Columns["banco"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["banco"].AutoDropDown = true;

                ComboCobranca = this.ComboBelvebex.DropDownCrecCobranca(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["cobranca"].DropDown = ComboCobranca;
                c1TDBGridTitulos.Columns["cobranca"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["cobranca"].AutoDropDown = true;

                ComboMoeda = this.ComboBelvebex.DropDownSistMoeda(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["moeda"].DropDown = ComboMoeda;
                c1TDBGridTitulos.Columns["moeda"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["moeda"].AutoDropDown = true;

                ComboCondicaoPagto = this.ComboBelvebex.DropDownComlCondicoesPagto(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, this);
                c1TDBGridTitulos.Columns["condicao_pagto"].DropDown = ComboCondicaoPagto;
                c1TDBGridTitulos.Columns["condicao_pagto"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["condicao_pagto"].AutoDropDown = true;

                // Unlike the other lookups, this list also depends on the current branch code, so
                // its contents follow BelvebexConecta.Default.CodigoFilial as read on the first
                // call.
                ComboContaBanco = this.ComboBelvebex.DropDownContContaBanco(this.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, BelvebexConecta.Default.CodigoFilial, true, this);
                c1TDBGridTitulos.Columns["conta_banco"].DropDown = ComboContaBanco;
                c1TDBGridTitulos.Columns["conta_banco"].ValueItems.Translate = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].ButtonAlways = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].AutoComplete = true;
                c1TDBGridTitulos.Splits[0].DisplayColumns["conta_banco"].AutoDropDown = true;
               
                alimentouDropDown = true;
            }
        }
        //-------------------------------------------------------------------

        private void cbFornecedor_Close(object sender, EventArgs e)
        {
            // Convert.ToInt32 turns a null SelectedValue into 0 and throws on a non-numeric value.
            fornecedorCombo = Convert.ToInt32(cbFornecedor.SelectedValue);
        }
        void EscolhaBaixa_CheckedChanged(object sender, EventArgs e)
        {
            // "-1" is the same value used below to clear a combo, so choosing EscolhaBaixa resets
            // the status filter.
            if (EscolhaBaixa.Checked) cbSituacao.SelectedValue = "-1";
        }

        
        /// <summary>
        /// Uses column 22 as the image key of the selected title and column 1 as its title code.
        /// Both dialogs receive the form's stored _empresa and _filial, not values read from this
        /// row.
        /// </summary>
        void c1Button1_Click(object sender, EventArgs e)
        {



            string p_titulo_padrao = c1TDBGridTitulos[c1TDBGridTitulos.Row, 22].ToString();
            string p_titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            if (p_titulo == "")
            {
                MessageBox.Show("Selecione um titulo antes!", "Aviso"
            , MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }



            if (string.IsNullOrEmpty(p_titulo_padrao))
            {
                // With no image key, the user can attach one instead of opening the viewer.
                if (MessageBox.Show("Não existe imagem cadastrada na base de dados, você deseja cadastrar uma agora?", "Aviso"
            , MessageBoxButtons.YesNo, MessageBoxIcon.Question)== DialogResult.Yes)
                {

                    frmAnexaImagemTitulo teste = new frmAnexaImagemTitulo(Classe.ConexaoString(), _empresa.ToString(), _filial.ToString(), Classe, p_titulo, this, false, "");

                    teste.ShowDialog();
                }
                // Returns whatever the answer, so the viewer does not open even if an image was
                // just attached.
                return;
            }
            else
            {
                frmConsultaImagemTitulo frmConsultaImage = new frmConsultaImagemTitulo(Classe.ConexaoString(), _empresa.ToString(), _filial.ToString(), p_titulo_padrao, Classe, this, p_titulo);
                frmConsultaImage.ShowDialog();
            }
        }

        /// <summary>
        /// Public refresh: reads the old row's value, runs VerificaGravacao while the old rows are
        /// still present, then clears and reloads.
        /// </summary>
        public void atualizaGrid()
        {

            // Makes sure the lookup columns are wired before data is reloaded into the grid.
            AlimentaDropDown();

            try
            {
                // Column 8 holds the title value; an empty or non-numeric cell, for example "",
                // throws and leaves valorTitulo at 0.
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
            }
            catch
            {
                valorTitulo = 0;
            }

            VerificaGravacao();
                
            try
            {
                // DataTableCollection returns null for a missing table, so before the first load
                // Clear throws and the exception is ignored.
                ds.Tables["Titulos"].Clear();
            }
            catch
            {

            }

            // The filter text is applied here, on refresh.
            PreencheTitulo(TxtFiltroTitulo.Text);
            MostrarPagtos();
        }

        private void TxtFiltroTitulo_TextChanged(object sender, EventArgs e)
        {
      
        }
        private void btNovoTitulo_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("339");
        }
        private void btBaixarTitulo_Click(object sender, EventArgs e)
        {
            try
            {
                // Hands the selected row's branch and title to the program launched next through
                // shared fields. If the branch cell fails to convert, neither field changes, and
                // the launch still happens with their previous values.
                Belvebex.Default.filial_713 = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
                Belvebex.Default.titulo_713 = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            }
            catch
            {
            }
            Belvebex.Default.ExecutaPrograma("713");
        }

        private void btRelatCustos_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("1097");
        }
        private void txtContaCusto_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                // An empty code skips the lookup and leaves the combo as it is.
                if (txtContaCusto.Text.Length > 0)
                {
                    // Setting SelectedValue to a code that matches no item leaves the combo text
                    // empty. That is how an unknown code is detected, and both controls are then
                    // cleared.
                    cbContaCusto.SelectedValue = txtContaCusto.Text;
                    if (cbContaCusto.Text.Length == 0)
                    {
                        MessageBox.Show("Código de conta de custo não existe.");
                        cbContaCusto.SelectedValue = "-1";
                        txtContaCusto.Text = "";
                    }
                }
            }
            catch
            {
            }
        }

        private void cbContaCusto_Close(object sender, EventArgs e)
        {
            // Copies the picked code back to the text box, the reverse of
            // txtContaCusto_Validating.
            txtContaCusto.Text = Convert.ToString(cbContaCusto.SelectedValue);
        }

        private void btImprimirFP_Click(object sender, EventArgs e)
        {
            // Column 17, not column 1, supplies the title key passed to the report.
            string p_titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 17].ToString();
            try
            {
                // Stores company (column 86) and branch (column 0) on the form, where the image
                // dialogs also read them. If column 86 fails to convert, _filial is left unchanged
                // as well.
                _empresa = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 86].ToString());
                _filial = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());

            }
            catch
            {
            }
            
 
            if (p_titulo.Length == 0)
            {
                MessageBox.Show("Selecione um titulo para impressão. ",
                "Ficha de Pagamento",
                 MessageBoxButtons.OK,
                 MessageBoxIcon.Warning);
                return;
            }

            DialogResult dialogResult = DialogResult.No;
            dialogResult = MessageBox.Show("Deseja imprimir a FP? ",
                "Ficha de Pagamento",
                 MessageBoxButtons.YesNo,
                 MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (dialogResult == DialogResult.Yes)
            {
                string p_relatorio = "rel0624.rep";
                // Builds the parameter string for GeraRelatorioReports. Only module and USERID are
                // quoted. For example, company 1, branch 2 and title T123 give "... p_empresa=1
                // p_filial=2  relatorio=624 p_titulo_padrao=T123 ".
                string p_string = " module='" + Classe.PathBelvebex() + p_relatorio + "' USERID='" + StringConexao + "'" +
                 "  p_empresa=" + _empresa +
                 "  p_filial=" + _filial +
                 "  relatorio=624 p_titulo_padrao=" + p_titulo + " ";
                Classe.GeraRelatorioReports(p_string);
            }
        }

        /// <summary>
        /// Disposes designer-created components only on explicit disposal, then always lets the
        /// base Form release its own resources.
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
