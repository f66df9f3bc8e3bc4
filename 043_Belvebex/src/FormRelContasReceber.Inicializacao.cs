/*
 * Sets up a receivables report form: it builds eight tree grids, each docked into its own panel,
 * and prepares the filter controls when the form loads. The load handler first copies the session,
 * company and branch from BelvebexConecta.Default into Classe and the form's fields. That has to
 * happen before the database lookups, because each of them goes through Classe and uses
 * _empresa/_filial. It then sets a default date range, the window title and thirteen filter
 * combos, each with a -1 "all" entry selected, and reads an interest value. A static FormClosed
 * handler clears the shared defaultInstance reference.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Belvebex.My;
using DataTree;
using C1.Win.C1Input;
using ClasseBelvebex;
namespace Belvebex
{
    public partial class FormRelContasReceber : System.Windows.Forms.Form
    {
        #region "MeusCodigos"

        /// <summary>
        /// Its signature matches a FormClosed handler, so it runs after the form has closed. Being
        /// static, it works on the static defaultInstance field rather than on the form that raised
        /// the event.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Dropping the reference keeps the closed, disposed form from staying reachable
            // through defaultInstance; later code reading that field sees null instead of a dead
            // form.
            defaultInstance = null;
        }

        #region "Inicializa Flex"

       
        /// <summary>
        /// Creates the grids in code. Each one follows the same sequence: construct it, BeginInit,
        /// set its properties, add it to its panel, EndInit. Every painel* field must already be
        /// non-null, or the Controls.Add call throws. Each call makes new grid objects and never
        /// removes the old ones from the panels, so running it twice would leave two grids stacked
        /// in each panel.
        /// </summary>
        private void InicializaFlex()
        {
            // The new instance replaces whatever fgVencto held before, and all later settings in
            // this block apply to it.
            this.fgVencto = new DataTree.C1FlexDataTree();

            ((System.ComponentModel.ISupportInitialize)(this.fgVencto)).BeginInit();
            // The anchor set here is overridden a few lines below, because WinForms treats Dock
            // and Anchor as alternatives and setting Dock takes precedence.
            this.fgVencto.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgVencto.BackColor = System.Drawing.SystemColors.Window;
            // All eight grids get this same ColumnInfo string. Any change to the column layout has
            // to be repeated in every block to keep the grids consistent.
            this.fgVencto.ColumnInfo = "10,1,0,0,0,75,Columns:";
            // Location and Size only matter until Dock = Fill is applied. After that the panel's
            // client area decides the grid's bounds.
            this.fgVencto.Location = new System.Drawing.Point(8, 32);
            this.fgVencto.Name = "fgVencto";
            this.fgVencto.Size = new System.Drawing.Size(536, 280);
            // The tab-separated string defines named cell styles: Fixed, Highlight, Search,
            // Frozen, EmptyArea, GrandTotal, and Subtotal0 through Subtotal5. All six subtotal
            // levels share the same ControlDarkDark background with black text, so nested subtotal
            // rows look the same whatever their level.
            this.fgVencto.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            // Every grid uses TabIndex 0. That does not conflict, because each grid is the only
            // control added to its own panel and tab order is ranked within each container.
            this.fgVencto.TabIndex = 0;
            // With Fill, the grid resizes with painelVencto, so it follows the panel rather than
            // the form directly.
            this.fgVencto.Dock = System.Windows.Forms.DockStyle.Fill;
            // The Office2007Blue visual style is applied on top of the Styles collection above,
            // and it is repeated for every grid.
            this.fgVencto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Adding the grid to the panel's Controls makes the panel its parent, which is what
            // Dock = Fill measures against.
            this.painelVencto.Controls.Add(this.fgVencto);
            ((System.ComponentModel.ISupportInitialize)(this.fgVencto)).EndInit();


            // Second grid, for the emission view. Its settings match fgVencto's; only the name and
            // the target panel differ.
            this.fgEmissao = new DataTree.C1FlexDataTree();
            ((System.ComponentModel.ISupportInitialize)(this.fgEmissao)).BeginInit();
            this.fgEmissao.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgEmissao.BackColor = System.Drawing.SystemColors.Window;
            this.fgEmissao.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgEmissao.Location = new System.Drawing.Point(8, 32);
            this.fgEmissao.Name = "fgEmissao";
            this.fgEmissao.Size = new System.Drawing.Size(536, 280);
            this.fgEmissao.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgEmissao.TabIndex = 0;
            this.fgEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgEmissao.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Parent panel for the emission grid. painelEmissao must exist before this line runs.
            this.painelEmissao.Controls.Add(this.fgEmissao);
            ((System.ComponentModel.ISupportInitialize)(this.fgEmissao)).EndInit();


            // Third grid, set up the same way, for the bank-account view.
            this.fgContaBanco = new DataTree.C1FlexDataTree();
            ((System.ComponentModel.ISupportInitialize)(this.fgContaBanco)).BeginInit();
            this.fgContaBanco.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgContaBanco.BackColor = System.Drawing.SystemColors.Window;
            this.fgContaBanco.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgContaBanco.Location = new System.Drawing.Point(8, 32);
            this.fgContaBanco.Name = "fgContaBanco";
            this.fgContaBanco.Size = new System.Drawing.Size(536, 280);
            this.fgContaBanco.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgContaBanco.TabIndex = 0;
            this.fgContaBanco.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgContaBanco.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Bank-account grid goes into painelContaBanco; EndInit on the next line ends the
            // batch of property changes started by BeginInit.
            this.painelContaBanco.Controls.Add(this.fgContaBanco);
            ((System.ComponentModel.ISupportInitialize)(this.fgContaBanco)).EndInit();


            // Fourth grid, for the customer view, with the same settings as the others.
            this.fgCliente = new DataTree.C1FlexDataTree();

            ((System.ComponentModel.ISupportInitialize)(this.fgCliente)).BeginInit();
            this.fgCliente.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgCliente.BackColor = System.Drawing.SystemColors.Window;
            this.fgCliente.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgCliente.Location = new System.Drawing.Point(8, 32);
            this.fgCliente.Name = "fgCliente";
            this.fgCliente.Size = new System.Drawing.Size(536, 280);
            this.fgCliente.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgCliente.TabIndex = 0;
            this.fgCliente.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgCliente.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // painelCliente receives the customer grid and fills it completely once docked.
            this.painelCliente.Controls.Add(this.fgCliente);
            ((System.ComponentModel.ISupportInitialize)(this.fgCliente)).EndInit();


            // Fifth grid, for the representative view.
            this.fgRepresentante = new DataTree.C1FlexDataTree();
            ((System.ComponentModel.ISupportInitialize)(this.fgRepresentante)).BeginInit();
            this.fgRepresentante.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgRepresentante.BackColor = System.Drawing.SystemColors.Window;
            this.fgRepresentante.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgRepresentante.Location = new System.Drawing.Point(8, 32);
            this.fgRepresentante.Name = "fgRepresentante";
            this.fgRepresentante.Size = new System.Drawing.Size(536, 280);
            this.fgRepresentante.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgRepresentante.TabIndex = 0;
            this.fgRepresentante.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgRepresentante.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Representative grid is placed in painelRepresentante.
            this.painelRepresentante.Controls.Add(this.fgRepresentante);
            ((System.ComponentModel.ISupportInitialize)(this.fgRepresentante)).EndInit();


            // Sixth grid, for the collection-type view.
            this.fgCobranca = new DataTree.C1FlexDataTree();
            ((System.ComponentModel.ISupportInitialize)(this.fgCobranca)).BeginInit();
            this.fgCobranca.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgCobranca.BackColor = System.Drawing.SystemColors.Window;
            this.fgCobranca.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgCobranca.Location = new System.Drawing.Point(8, 32);
            this.fgCobranca.Name = "fgCobranca";
            this.fgCobranca.Size = new System.Drawing.Size(536, 280);
            this.fgCobranca.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgCobranca.TabIndex = 0;
            this.fgCobranca.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgCobranca.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // Collection grid goes into painelCobranca.
            this.painelCobranca.Controls.Add(this.fgCobranca);
            ((System.ComponentModel.ISupportInitialize)(this.fgCobranca)).EndInit();


            // Seventh grid, for the city view.
            this.fgCidade = new DataTree.C1FlexDataTree();
            // fgCidade
            ((System.ComponentModel.ISupportInitialize)(this.fgCidade)).BeginInit();
            this.fgCidade.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgCidade.BackColor = System.Drawing.SystemColors.Window;
            this.fgCidade.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgCidade.Location = new System.Drawing.Point(8, 32);
            this.fgCidade.Name = "fgCidade";
            this.fgCidade.Size = new System.Drawing.Size(536, 280);
            this.fgCidade.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgCidade.TabIndex = 0;
            this.fgCidade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgCidade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // City grid is placed in painelCidade.
            this.painelCidade.Controls.Add(this.fgCidade);
            ((System.ComponentModel.ISupportInitialize)(this.fgCidade)).EndInit();


            // Eighth grid. Its field is named fgContaCusto, but it is added to painelContaReceita
            // below, so code that looks for the grid shown in that panel has to use this field.
            this.fgContaCusto = new DataTree.C1FlexDataTree();

            ((System.ComponentModel.ISupportInitialize)(this.fgContaCusto)).BeginInit();
            this.fgContaCusto.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgContaCusto.BackColor = System.Drawing.SystemColors.Window;
            this.fgContaCusto.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgContaCusto.Location = new System.Drawing.Point(8, 32);
            this.fgContaCusto.Name = "fgContaCusto";
            this.fgContaCusto.Size = new System.Drawing.Size(536, 280);
            this.fgContaCusto.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgContaCusto.TabIndex = 0;
            this.fgContaCusto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgContaCusto.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The fgContaCusto grid is parented to painelContaReceita, not to a panel named after
            // the grid.
            this.painelContaReceita.Controls.Add(this.fgContaCusto);
            ((System.ComponentModel.ISupportInitialize)(this.fgContaCusto)).EndInit();


            // Last grid, for the ABC-curve view, configured like the others.
            this.fgCurvaABC = new DataTree.C1FlexDataTree();
            ((System.ComponentModel.ISupportInitialize)(this.fgCurvaABC)).BeginInit();
            this.fgCurvaABC.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right);
            this.fgCurvaABC.BackColor = System.Drawing.SystemColors.Window;
            this.fgCurvaABC.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fgCurvaABC.Location = new System.Drawing.Point(8, 32);
            this.fgCurvaABC.Name = "fgCurvaABC";
            this.fgCurvaABC.Size = new System.Drawing.Size(536, 280);
            this.fgCurvaABC.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" +
                        "\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
                        "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppW" +
                        "orkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeC" +
                        "olor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{B" +
                        "ackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;" +
                        "ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtot" +
                        "al4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDark" +
                        "Dark;ForeColor:Black;}\t");
            this.fgCurvaABC.TabIndex = 0;
            this.fgCurvaABC.Dock = System.Windows.Forms.DockStyle.Fill;
            this.fgCurvaABC.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // ABC grid goes into painelCurvaABC; after this line all eight panels hold a grid.
            this.painelCurvaABC.Controls.Add(this.fgCurvaABC);
            ((System.ComponentModel.ISupportInitialize)(this.fgCurvaABC)).EndInit();

            // Resumes layout logic for the form with false, so no layout pass is forced here; the
            // docked grids get their final size on the next layout.
            this.ResumeLayout(false);
        }


        #endregion
        #endregion

        #region "Carregamentos"
        /// <summary>
        /// Load handler. The order inside it matters: session and company context first, then the
        /// date defaults, then the title lookup, the combos and the interest parameter.
        /// </summary>
        private void FormRelContasReceber_Load(object sender, EventArgs e)
        {
            // Classe.Sessao must be set before any Classe.DBRetornaValor call below, since every
            // lookup in this method goes through Classe.
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            // _empresa and _filial are pasted as text into the SQL below, so they must hold the
            // current company and branch codes before any query is built.
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // Start date is January 1 of the current year, written as day/month/year text.
            data_inicial.Text = "01/01/" + System.DateTime.Now.Year;
            // Gives the last day of the current month. Going back Day-1 days lands on the 1st,
            // adding a month gives the 1st of next month, and going back one day gives the month's
            // last day. For example, on February 15 of a leap year: back 14 days to February 1,
            // forward to March 1, back to February 29. The text uses the current culture's short
            // date format.
            data_final.Text = (System.DateTime.Now.AddDays(-(System.DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1)).ToShortDateString();

            string SQL;
            // The query returns the trade name with company and branch in parentheses, for example
            // a name followed by "(1/2)" for company 1, branch 2.
            string sqlRetornaNomeEmpresa = "Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial;
            // The looked-up company label is used only in the window title below.
            string empresa = Classe.DBRetornaValor(sqlRetornaNomeEmpresa);

            // tituloPrograma keeps the program description by itself, while the window Text also
            // carries the company label.
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            Text = tituloPrograma + " - " + empresa;

            // Define os combobox de preenchimento
            SQL = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";
            // The branch query lists only branches of the current company that the logged-in user
            // is linked to, plus a -1 row labelled "Todas as filiais". The value column is the
            // branch number, named codigo_empresa in the query.
            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", SQL);
            // -1M is a decimal literal. The selection matches only if the bound value column holds
            // a decimal -1, because a boxed int and a boxed decimal do not compare equal. The same
            // applies to every combo below.
            cbFilial.SelectedValue = -1M;

            // Representatives with a null baixa are listed. decode falls back to the plain name
            // when nome_fantasia is null, so the label always has a second name inside the
            // parentheses.
            SQL = @"select b.codigo,  b.nome||' ('||decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' - '||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2";
            // Every combo here is filled the same way: value column, display column, SQL. Sorting
            // by column 2 places the -1 "all" row by its label, so it is not necessarily first.
            Belvebex.Default.PreencherCbo(cbRepres, "codigo", "nome", SQL);
            cbRepres.SelectedValue = -1M;

            // Payment conditions are limited to the current company; branch is not part of this
            // filter.
            SQL = "select codigo, descricao||' ('||codigo||')' nome  from coml_condicoes_pagto  where empresa = " + _empresa + " union all  select -1 codigo, 'Todas as formas de pagamento' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbCondPagto, "codigo", "nome", SQL);
            cbCondPagto.SelectedValue = -1M;

            // City labels come from the database function f_sist_retorna_cidade, applied to each
            // city code.
            SQL = @"select a.codigo,  f_sist_retorna_cidade(codigo) nome from sist_cidade a  union all  select -1 codigo, 'Todas as cidades' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", SQL);
            cbCidade.SelectedValue = -1M;


            // Currency labels are the symbol and the description joined by a space.
            SQL = @"select b.codigo,  b.sigla||' '||b.descricao nome from sist_moeda b  union all  select -1 codigo, 'Todas as moedas' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbMoeda, "codigo", "nome", SQL);
            cbMoeda.SelectedValue = -1M;


            // Only customers with a null baixa are offered. The label format matches the
            // representative combo: name, then the trade name or name again, then the code.
            SQL = @" select codigo, nome||' ('||decode(nome_fantasia,null,nome,nome_fantasia)||' - '||codigo||')' nome  from v_coml_cliente  where baixa is null  union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", SQL);
            cbCliente.SelectedValue = -1M;

            SQL = "select codigo, descricao  from sist_grupo_empresa  where empresa = " + _empresa + " and filial = " + _filial + " union all  select -1, 'Todos' descricao from dual  order by 2 ";
            Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", SQL);
            cbGrupoEmpresas.SelectedValue = -1M;

            // Collection types are listed with no company or branch filter.
            SQL = "select codigo, nome from crec_cobranca  union all select -1 codigo, 'Todas as cobranças' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbCobranca, "codigo", "nome", SQL);
            cbCobranca.SelectedValue = -1M;

            // Bank accounts must be active, meaning data_inativo is null, and belong to the
            // current company and branch.
            SQL = "select codigo, nome from cont_conta_banco  where data_inativo is null  and empresa = " + _empresa + " and filial = " + _filial + " union all  select -1 codigo, 'Todas as contas' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbContaBanco, "codigo", "nome", SQL);
            cbContaBanco.SelectedValue = -1M;

            // Revenue accounts come from the cost chart of accounts for the current company,
            // labelled code, then " - ", then title. Selecting -1 here means every account.
            SQL = "select codigo, codigo||' - '||titulo titulo from cust_plano_contas  where empresa = " + _empresa + " union all  select -1 codigo, 'Todas as contas' titulo from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbContaReceita, "codigo", "titulo", SQL);
            cbContaReceita.SelectedValue = -1M;

            // Economic groups are listed with no company filter.
            SQL = @" select codigo, descricao nome  from sist_grupo_economico  union all  select -1 codigo, 'Todos os Grupos Econômicos' nome from dual  order by 2";
            Belvebex.Default.PreencherCbo(cbGrupoEconomico, "codigo", "nome", SQL);
            cbGrupoEconomico.SelectedValue = -1M;


            // The interest box is filled with the text returned by the database function
            // f_sist_valor_parametrodef for this company and branch. Whatever the query returns is
            // shown as-is, with no formatting or parsing.
            TxtJuros.Text = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + _empresa + ", " + _filial + ", 362, 'N') from dual");
        }
        #endregion
    }
}
