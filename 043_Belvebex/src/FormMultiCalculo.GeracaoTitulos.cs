/*
 * Prints and exports the commission grid fg, and turns its rows into payable commission titles in
 * the Oracle database. Clicking column 15 makes fg_Click toggle a mark in column 16 between "O"
 * and "X", and the generation handlers then read the marked or listed rows. The form-level flag
 * pode_gerar_titulo picks the path: "T" inserts each cpag_titulo row directly and links it back in
 * crec_titulo_pagto, while "S" flags rows in COML_MULTI_PLANO_COMISSAO and leaves title creation
 * to the stored procedure P_COML_MULTI_PLANO_TIT_COM. All handlers share _empresa, _filial and the
 * date pickers pdRelComissao and pdVencimento.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;


using Microsoft.VisualBasic;
using Belvebex.My;



namespace Belvebex
{
    public partial class FormMultiCalculo : System.Windows.Forms.Form
    {

        /// <summary>
        /// Prints fg in one of two layouts. When a manager is chosen in cbGerente it prints the
        /// manager report and returns at once; otherwise it calls impressao first and then prints
        /// the representative report. Both headers carry the company label, the competence month
        /// from pdRelComissao as MM/yyyy and the type text from cbTipo.
        /// </summary>
        private void btImprimir_Click(object sender, System.EventArgs e)
        {
            // Any non-null selected value in cbGerente, whatever it is, takes the manager layout
            // and skips the representative printout entirely.
            if (this.cbGerente.SelectedValue != null) // Relatorio por gerente
                {
                    // Fits every column onto the page width and lets the user pick the printer
                    // before anything is printed.
                    C1.Win.C1FlexGrid.PrintGridFlags bords = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog;
                    fg.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Bold);
                    fg.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Italic);
                    string _nomeEmpresa = "";
                    // The Oracle || operator builds a label such as "Loja(1/2)" for fantasia
                    // "Loja", empresa 1 and filial 2; the filial is taken from
                    // BelvebexConecta.Default.CodigoFilial here, not from _filial.
                    _nomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
                    // In a C1FlexGrid page header or footer, tab characters split the text into
                    // left, center and right parts, and {0} and {1} in the footer become the page
                    // number and the page count.
                    this.fg.PrintGrid("rel2183", bords, _nomeEmpresa + "   Relatorio 2183 - Por Gerente - Competência: " + pdRelComissao.Value.ToString("MM/yyyy") + " Tipo: " + cbTipo.Text + "\t\tImpresso em: " + Convert.ToDateTime(System.DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
                    return;
                }
            // impressao runs only on the representative branch, before the print settings below
            // are applied to fg.
            impressao();
            C1.Win.C1FlexGrid.PrintGridFlags bordsRepres = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog;
            fg.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Bold);
            fg.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 7, FontStyle.Italic);
            string _nomeEmpresaRepres = "";
            _nomeEmpresaRepres = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
            this.fg.PrintGrid("rel2183", bordsRepres, _nomeEmpresaRepres + "   Relatorio 2183 - Por Representante - Competência: " + pdRelComissao.Value.ToString("MM/yyyy") + " Tipo: " + cbTipo.Text + "\t\tImpresso em: " + Convert.ToDateTime(System.DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
        }

        /// <summary>
        /// Saves fg as an .xls file at the path the user picks; IncludeFixedCells keeps the fixed
        /// header cells in the sheet. Any exception in the dialog or the save shows the same
        /// permission message.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, System.EventArgs e)
        {
            try {

                this.DialogoBox.FileName = "rel2183.xls";
                this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (this.DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK) {
                    // A cancelled dialog or an empty file name writes nothing and shows no
                    // message.
                    if (DialogoBox.FileName.Length > 0) {
                        this.fg.SaveExcel(this.DialogoBox.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
                        System.Windows.Forms.MessageBox.Show("Relatório exportado com sucesso");
                    }
                }

            } catch (Exception x) {
                System.Windows.Forms.MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
            }
        }
        /// <summary>
        /// Reapplies the blue highlight and whole-row selection on every click, and when the click
        /// lands on column 15 flips the selection mark of the current row.
        /// </summary>
        private void fg_Click(object sender, System.EventArgs e)
        {
            try {
                fg.Styles.Highlight.BackColor = System.Drawing.Color.Blue;
                fg.Styles.Highlight.ForeColor = System.Drawing.Color.White;
                fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus;
                fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

                // Column 16 holds the mark and column 15 shows its icon: "O" becomes "X" with the
                // add_small image, "X" becomes "O" with the exclui image. Any other value is left
                // unchanged, and a null cell throws in ToString so the empty catch leaves the row
                // as it was.
                if (fg.Col == 15) {
                    if (fg[fg.Row, 16].ToString() == "O") {
                        fg[fg.Row, 16] = "X";
                        fg.SetCellImage(fg.Row, 15, global::My.Resources.Resources.add_small);
                    } else {
                        if (fg[fg.Row, 16].ToString() == "X") {
                            fg[fg.Row, 16] = "O";
                            fg.SetCellImage(fg.Row, 15, global::My.Resources.Resources.exclui);
                        }
                    }
                }
            } catch (Exception x) {
            }

        }
        /// <summary>
        /// Generates commission titles, choosing the path by pode_gerar_titulo: "T" creates each
        /// payable title here for rows marked "X", "S" flags marked rows for
        /// P_COML_MULTI_PLANO_TIT_COM, and any other value refuses with a message.
        /// </summary>
        private void btComissaoSel_Click(object sender, System.EventArgs e)
        {
            if (pode_gerar_titulo == "T")   // TITULOS NORMAIS  **************************************
                {
                if (System.Windows.Forms.MessageBox.Show("Gerar titulo das comissões selecionadas?", "Confirmação", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes) {
                    int contador = 0;
                    // Row 0 is the fixed header row, so the scan starts at row 1.
                    for (var i = 1; i < fg.Rows.Count; i++) {
                        // The outer empty catch skips a row whose cells throw, such as a null cell
                        // in ToString, and carries on with the next row; the returns inside it
                        // still leave the whole method.
                        try {
                            if (fg[i, 16].ToString() == "X") {

                                // Column 1 is the receivable title the commission belongs to, and
                                // the column 18 value is what feeds the fornecedor parameter of
                                // the new payable title.
                                var titulo = fg[i, 1].ToString();
                                var valor = fg[i, 18].ToString();
                                var vencimento = pdVencimento.Value.ToString("dd/MM/yyyy");

                                double valor_ = 0;
                                try {
                                    valor_ = Convert.ToDouble((fg[i, 11]).ToString()); // primeiro pela comissao total
                                } catch {  }
                                // Column 12 is consulted only when column 11 is empty, unparsable
                                // or zero.
                                if (valor_ == 0)
                                {
                                    try {
                                        valor_ = Convert.ToDouble((fg[i, 12]).ToString());  //Depois pelo comissao_valor  
                                    } catch {  }
                                }

                                // A zero amount stops the whole run, not just this row: titles
                                // already generated for earlier rows stay in the database and no
                                // count message is shown.
                                if (valor_ == 0) {
                                    System.Windows.Forms.MessageBox.Show("O valor das comissões esta zerado, não é possivel gerar o titulo a pagar!", "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                                    return;
                                }

                                var _SQL = "";
                                var _seq = "";
                                var _vencto = "";
                                // The current crec_titulo value becomes this title's number and
                                // the update below then advances the counter; for a sequence value
                                // 1500 the title is "COM1500" and titulo_padrao is "1500".
                                _SQL = "select to_char(crec_titulo) from sist_sequencias_filial  where empresa = " + _empresa + " and filial = " + _filial;
                                _seq = Classe.DBRetornaValor(_SQL);
                                var _titulo_com = "COM" + _seq;

                                //***************************  Pega a sequência do cr_receber ******************************
                       
                                BelvebexConecta.Default.strSQL = " update sist_sequencias_filial set crec_titulo = crec_titulo + 1  where empresa = " + _empresa + " and filial = " + _filial;
                                // If advancing the counter fails, the method stops before the
                                // insert, so no title is created with that number.
                                if (!Classe.DBdml(BelvebexConecta.Default.strSQL)) {
                                    System.Windows.Forms.MessageBox.Show(Classe.DBErro, "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                                    return;
                                }

                                // The amount goes into valor, saldo and total_nota as a literal;
                                // replacing the comma turns 123,45 under a comma-decimal culture
                                // into 123.45, so SQL does not read it as two values. Title,
                                // supplier, due date, titulo_padrao and obs are bound parameters;
                                // the rest are fixed literals.
                                BelvebexConecta.Default.strSQL = @"insert into cpag_titulo
                                                  (empresa, filial, titulo, situacao, emissao, fornecedor, vencto,
                                                   valor, saldo, cobranca, nota_fiscal,  
                                                   moeda, login, serie, titulo_antigo, titulo_padrao,
                                                   condicao_pagto, obs, total_nota,
                                                   tipo_titulo)
                                                   values
                                                   (" + _empresa + "," + _filial + ", :titulo_com, 0, sysdate, :fornecedor, :vencto, " + Strings.Replace(valor_.ToString(), ",", ".") + "," + Strings.Replace(valor_.ToString(), ",", ".") + ", 1, null,  1, 25, null, null, :titulo_padrao,1, :obs , " + Strings.Replace(valor_.ToString(), ",", ".") + ", 1)";
                                // The insert and the later crec_titulo_pagto update each open
                                // their own connection from Classe.ConexaoBanco and close it right
                                // after executing.
                                System.Data.OracleClient.OracleConnection objConnectionIns = Classe.ConexaoBanco();
                                System.Data.OracleClient.OracleCommand objComIns = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
                                objComIns.Parameters.Add("titulo_com", System.Data.OracleClient.OracleType.VarChar).Value = _titulo_com;
                                objComIns.Parameters.Add("fornecedor", System.Data.OracleClient.OracleType.VarChar).Value = valor;
                                objComIns.Parameters.Add("vencto", System.Data.OracleClient.OracleType.VarChar).Value = vencimento;
                                objComIns.Parameters.Add("titulo_padrao", System.Data.OracleClient.OracleType.VarChar).Value = _seq;
                                // obs records the source, for example "Comissao do titulo "
                                // followed by the column 1 value.
                                objComIns.Parameters.Add("obs", System.Data.OracleClient.OracleType.VarChar).Value = "Comissao do titulo " + titulo;
                                try {
                                    objComIns.Connection = objConnectionIns;
                                    objComIns.CommandType = CommandType.Text;
                                    objConnectionIns.Open();
                                    objComIns.ExecuteNonQuery();
                                    objConnectionIns.Close();
                                } catch (Exception x) {
                                    // An insert failure shows the database message and ends the
                                    // method, leaving the rows after this one unprocessed.
                                    System.Windows.Forms.MessageBox.Show(x.Message, "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                                    objComIns.Dispose();
                                    objConnectionIns.Dispose();
                                    objConnectionIns.Close();
                                    return;
                                }
                                objComIns.Dispose();
                                objConnectionIns.Dispose();
                                objConnectionIns.Close();

                                // Writes the new commission title number into titulo_comissao of
                                // the crec_titulo_pagto rows for the column 1 title, tying those
                                // payments to the commission title.
                                var AtualizacrecTituloPagto = "UPDATE crec_titulo_pagto SET titulo_comissao = :titulo_comissao WHERE EMPRESA = " + _empresa + " AND FILIAL = " + _filial + " AND TITULO = :titulo ";
                                System.Data.OracleClient.OracleConnection objConnection1 = Classe.ConexaoBanco();
                                System.Data.OracleClient.OracleCommand objCon = Classe.ConexaoComando(AtualizacrecTituloPagto);
                                objCon.Parameters.Add("titulo_comissao", System.Data.OracleClient.OracleType.VarChar).Value = _titulo_com;
                                objCon.Parameters.Add("titulo", System.Data.OracleClient.OracleType.VarChar).Value = titulo;
                                try {
                                    objCon.Connection = objConnection1;
                                    objCon.CommandType = CommandType.Text;
                                    objConnection1.Open();
                                    objCon.ExecuteNonQuery();
                                    objConnection1.Close();
                                } catch (Exception x) {
                                    // A failed link update shows the full exception text and ends
                                    // the method; the cpag_titulo row inserted just before
                                    // remains.
                                    System.Windows.Forms.MessageBox.Show("Erro: " + Convert.ToString(x));
                                    objCon.Dispose();
                                    objConnection1.Dispose();
                                    objConnection1.Close();
                                    return;
                                }
                                objCon.Dispose();
                                objConnection1.Dispose();
                                objConnection1.Close();
                                // Counts only rows whose insert and link update both succeeded.
                                contador = contador + 1;
                            }
                        } catch  {}
                    }

                    if (contador > 0) // se fez algum titulo, atualiza table acima
                    {
                        System.Windows.Forms.MessageBox.Show(contador.ToString() + " titulo(s) gerados com sucesso.", "Gerar titulos a pagar comissão", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information);
                    
                        // Runs the btTitulosRecebidos click handler, and only when at least one
                        // title was generated.
                        this.btTitulosRecebidos.PerformClick();

                    }
                }
            } else {
                // Reaching here means the flag is not "T"; anything other than "S" means the
                // commissions were not listed or marked, so nothing is generated.
                if (pode_gerar_titulo != "S") {
                        System.Windows.Forms.MessageBox.Show("As comissões devem ser listadas ou marcadas antes de gerar os titulos!");

                        return;

                } else {                       // TITULOS MULTIPLANO **************************************
                
                    if (System.Windows.Forms.MessageBox.Show("Gerar titulo das comissões selecionadas?", "Confirmação", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes) {

                        // This first pass only flags the marked rows; the titles themselves are
                        // created afterwards by a single procedure call.
                        for (var i = 1; i < fg.Rows.Count; i++) {
                            try {
                                if (fg[i, 16].ToString() == "X")    // selecionado para gerar
                                {
                                    var titulo = fg[i, 1].ToString();
                                    var representante = fg[i, 5].ToString();
                                    // Column 7 carries the competence as MM/yyyy, and the "01/"
                                    // prefix turns it into 01/MM/yyyy, the first day of that
                                    // month, for the competencia comparison.
                                    var competencia = "01/" + fg[i, 7];

                                    var _SQL = "";
                                    // The titulo_comissao_gerado = 'N' filter limits the flag to
                                    // commissions without a title yet; rows already generated
                                    // match nothing and are left as they are.
                                    _SQL = "UPDATE COML_MULTI_PLANO_COMISSAO SET GERAR_TITULO = 'S' WHERE EMPRESA = " + _empresa + " AND FILIAL = " + _filial + " AND REPRES = :repres AND TITULO = :titulo  and competencia = :competencia  and titulo_comissao_gerado = 'N'";

                                    System.Data.OracleClient.OracleConnection objConnection1 = Classe.ConexaoBanco();
                                    System.Data.OracleClient.OracleCommand objCon = Classe.ConexaoComando(_SQL);
                                    objCon.Parameters.Add("repres", System.Data.OracleClient.OracleType.VarChar).Value = representante;
                                    objCon.Parameters.Add("titulo", System.Data.OracleClient.OracleType.VarChar).Value = titulo;
                                    objCon.Parameters.Add("competencia", System.Data.OracleClient.OracleType.VarChar).Value = competencia;
                                    try {
                                        objCon.Connection = objConnection1;
                                        objCon.CommandType = CommandType.Text;
                                        objConnection1.Open();
                                        objCon.ExecuteNonQuery();
                                        objConnection1.Close();
                                    } catch (Exception x) {
                                        System.Windows.Forms.MessageBox.Show("Erro: " + Convert.ToString(x));
                                        objCon.Dispose();
                                        objConnection1.Dispose();
                                        objConnection1.Close();
                                        return;
                                    }
                                    objCon.Dispose();
                                    objConnection1.Dispose();
                                    objConnection1.Close();
                                }
                            } catch  {}
                        }

                        // resultado starts at "0" and is overwritten by the p_retorno output once
                        // the procedure runs.
                        var resultado = "0";
                        System.Data.OracleClient.OracleConnection objConnection = Classe.ConexaoBanco();
                        System.Data.OracleClient.OracleCommand objComm = Classe.ConexaoComando("P_COML_MULTI_PLANO_TIT_COM");
                        objComm.Connection = objConnection;
                        objComm.CommandType = CommandType.StoredProcedure;
                        objComm.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                        objComm.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
                        // The procedure receives the month chosen in pdRelComissao, not the
                        // per-row competencia, and the due date from pdVencimento, both as text.
                        objComm.Parameters.Add("p_competencia", System.Data.OracleClient.OracleType.VarChar, 10).Value = "01/" + this.pdRelComissao.Value.ToString("MM/yyyy");
                        objComm.Parameters.Add("p_vencimento", System.Data.OracleClient.OracleType.VarChar, 10).Value = this.pdVencimento.Value.ToString("dd/MM/yyyy");
                        // p_retorno is an output number of size 2, read back only after
                        // ExecuteNonQuery returns.
                        objComm.Parameters.Add("p_retorno", System.Data.OracleClient.OracleType.Number, 2).Direction = ParameterDirection.Output;
                        try {
                            objConnection.Open();
                            objComm.ExecuteNonQuery();
                            objConnection.Close();

                            var retorno = (objComm.Parameters["p_retorno"].Value.ToString());
                            resultado = (objComm.Parameters["p_retorno"].Value.ToString());
                            // A p_retorno of 0 means success; 2 shows a bare "ERRO!" and any other
                            // value shows the returned code.
                            if (resultado == "2")
                                System.Windows.Forms.MessageBox.Show("ERRO!");
                            else if (resultado != "0")
                                System.Windows.Forms.MessageBox.Show("Erro: " + retorno);
                        } catch (Exception x) {
                            System.Windows.Forms.MessageBox.Show("Erro: " + Convert.ToString(x));
                            objComm.Dispose();
                            objConnection.Dispose();
                            objConnection.Close();
                            return;
                        }

                        objComm.Parameters.Clear();

                        if (resultado == "0") {
                            System.Windows.Forms.MessageBox.Show("Titulos gerados com sucesso!");
                        }


                        objComm.Dispose();
                        objConnection.Dispose();
                        objConnection.Close();

                        // Empties the grid from the last row down to row 1, keeping header row 0;
                        // going downward keeps each index valid after RemoveItem, so for four rows
                        // linhas is 3 and rows 3, 2 and 1 are removed.
                        int linhas = this.fg.Rows.Count - 1;
                        int vlin;
                        for (vlin = linhas; vlin > 0; vlin += -1)
                            this.fg.RemoveItem(vlin);

                    }
                }
               
            }

        }


        /// <summary>
        /// Works like the "S" branch of btComissaoSel but ignores the marks in column 16 and flags
        /// every listed row, then calls P_COML_MULTI_PLANO_TIT_COM once.
        /// </summary>
        private void btComissaoTodas_Click(object sender, System.EventArgs e)
        {
            // Unlike btComissaoSel, a "T" value is refused here as well, so this button acts only
            // on the multiplano listing.
            if (pode_gerar_titulo != "S") {
                System.Windows.Forms.MessageBox.Show("As comissões devem ser listadas ou marcadas antes de gerar os titulos!");
                return;
            } 

                if (System.Windows.Forms.MessageBox.Show("Gerar titulo de todas comissões listadas, que ainda não foram geradas?", "Confirmação", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes) {

                    // Rows with null cells throw in ToString and are skipped by the empty catch; a
                    // database error on the update returns before the procedure runs.
                    for (var i = 1; i < fg.Rows.Count; i++) {
                        try {

                            var titulo = fg[i, 1].ToString();
                            var representante = fg[i, 5].ToString();
                            var competencia = "01/" + fg[i, 7];

                            var _SQL = "";
                            // Commissions that already have a title match nothing here, so
                            // rerunning over the same listing changes zero rows for them.
                            _SQL = "UPDATE COML_MULTI_PLANO_COMISSAO SET GERAR_TITULO = 'S' WHERE EMPRESA = " + _empresa + " AND FILIAL = " + _filial + " AND REPRES = :repres AND TITULO = :titulo  and competencia = :competencia  and titulo_comissao_gerado = 'N'";

                            System.Data.OracleClient.OracleConnection objConnection1 = Classe.ConexaoBanco();
                            System.Data.OracleClient.OracleCommand objCon = Classe.ConexaoComando(_SQL);
                            objCon.Parameters.Add("repres", System.Data.OracleClient.OracleType.VarChar).Value = representante;
                            objCon.Parameters.Add("titulo", System.Data.OracleClient.OracleType.VarChar).Value = titulo;
                            objCon.Parameters.Add("competencia", System.Data.OracleClient.OracleType.VarChar).Value = competencia;
                            try {
                                objCon.Connection = objConnection1;
                                objCon.CommandType = CommandType.Text;
                                objConnection1.Open();
                                objCon.ExecuteNonQuery();
                                objConnection1.Close();
                            } catch (Exception x) {
                                System.Windows.Forms.MessageBox.Show("Erro: " + Convert.ToString(x));
                                objCon.Dispose();
                                objConnection1.Dispose();
                                objConnection1.Close();
                                return;
                            }
                            objCon.Dispose();
                            objConnection1.Dispose();
                            objConnection1.Close();
                        } catch { }
                    }

                    // The procedure call and result handling match btComissaoSel: 0 reports
                    // success, 2 shows "ERRO!", other codes are shown as returned.
                    var resultado = "0";
                    System.Data.OracleClient.OracleConnection objConnection = Classe.ConexaoBanco();
                    System.Data.OracleClient.OracleCommand objComm = Classe.ConexaoComando("P_COML_MULTI_PLANO_TIT_COM");
                    objComm.Connection = objConnection;
                    objComm.CommandType = CommandType.StoredProcedure;
                    objComm.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 5).Value = _empresa;
                    objComm.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 5).Value = _filial;
                    objComm.Parameters.Add("p_competencia", System.Data.OracleClient.OracleType.VarChar, 10).Value = "01/" + this.pdRelComissao.Value.ToString("MM/yyyy");
                    objComm.Parameters.Add("p_vencimento", System.Data.OracleClient.OracleType.VarChar, 10).Value = this.pdVencimento.Value.ToString("dd/MM/yyyy");
                    objComm.Parameters.Add("p_retorno", System.Data.OracleClient.OracleType.Number, 2).Direction = ParameterDirection.Output;
                    try {
                        objConnection.Open();
                        objComm.ExecuteNonQuery();
                        objConnection.Close();

                        var retorno = (objComm.Parameters["p_retorno"].Value.ToString());
                        resultado = (objComm.Parameters["p_retorno"].Value.ToString());
                        if (resultado == "2")
                            System.Windows.Forms.MessageBox.Show("ERRO!");
                        else if (resultado != "0")
                            System.Windows.Forms.MessageBox.Show("Erro: " + retorno);
                    } catch (Exception x) {
                        System.Windows.Forms.MessageBox.Show("Erro: " + Convert.ToString(x));
                        objComm.Dispose();
                        objConnection.Dispose();
                        objConnection.Close();
                        return;
                    }
                
                    objComm.Parameters.Clear();
                
                    if (resultado == "0") {
                            System.Windows.Forms.MessageBox.Show("Titulos gerados com sucesso!");
                    }

                    objComm.Dispose();
                    objConnection.Dispose();
                    objConnection.Close();

                    // Clears every data row bottom to top as btComissaoSel does, keeping header
                    // row 0, so neither handler finds rows until the grid is filled again.
                    int linhas = this.fg.Rows.Count - 1;
                    int vlin;
                    for (vlin = linhas; vlin > 0; vlin += -1)
                        this.fg.RemoveItem(vlin);

                }
            

        }
    }
}
