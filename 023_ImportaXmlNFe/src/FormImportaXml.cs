/*
 * Reads an NF-e style XML file named on the command line and stores each text value as a row of
 * nfe_leitura, then stores the whole file as a CLOB row. The Shown handler calls Processa once the
 * form is visible. Processa parses the -s, -p and -c arguments, opens a connection through Classe,
 * and streams the XML with XmlTextReader. Across nodes it keeps the current group, an item
 * counter, a lot counter and an ICMS flag, and uses them to label each value row. After the stream
 * it adds a row for the infNFe Id, writes the file text into a temporary CLOB inside a
 * transaction, and exits the application.
 */
using System;
using System.Text;
using System.IO;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using System.Xml;

namespace ImportaXmlNFe
{
    public partial class FormImportaXml : Form
    {
        /// <summary>
        /// Upper bound for the progress bar, copied into BarraProgresso.Maximum on every
        /// AvancaBarraProgresso call, so a change to this field takes effect at the next step.
        /// </summary>
        public decimal MaximoBarra = 1864;
        /// <summary>
        /// Database helper shared by every query, insert and the connection in Processa.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Holds "S" between an ICMS start tag and either its end tag or the write of its VBC row,
        /// otherwise "N".
        /// </summary>
        public string vbase_icms = "N";

        public FormImportaXml()
        {
            InitializeComponent();
        }

        // --------------------------------------------
        // Incrementa o valor da barra de progresso
        // --------------------------------------------
        public void AvancaBarraProgresso(decimal Qtde)
        {
            // Reset on each call, so the bar always uses the current MaximoBarra.
            BarraProgresso.Maximum = (int) MaximoBarra;
            // The step is skipped once it would pass the maximum, so the bar stops at the top
            // without error. With Maximum 1864 and Value 1864, a step of 1 is ignored. A
            // fractional Qtde is truncated by the int cast, so 1.5 adds 1.
            if ((decimal)this.BarraProgresso.Value + Qtde <= (decimal)this.BarraProgresso.Maximum)
                this.BarraProgresso.Value = this.BarraProgresso.Value + (int)Qtde;
            // Repaints at once, because Processa runs on the UI thread and no paint messages are
            // handled until it returns.
            this.Update();
        }
        

        private void Form1_Load(object sender, EventArgs e)
        {

        }


        // --------------------------------------------
        // Duplica aspas simples para uso em literal SQL
        // --------------------------------------------
        private static string TrataAspas(string valor)
        {
            // Doubles each apostrophe so the value can sit inside a quoted SQL literal, e.g.
            // D'Agua becomes D''Agua. A null value is returned as null.
            return valor == null ? valor : valor.Replace("'", "''");
        }


        // ------------------------------------
        // Processo de importação
        // ------------------------------------
        private void Processa()
        {
            // The three values come from -s, -p and -c; all must be non-empty before any database
            // work starts.
            String Sessao = "";
            String Path = "";
            string SeqImport = "";

            int linhas = 0;

            LblMensagem.Text = "Recebendo parâmetros";
            this.Update();

            // -----------------------------------------
            // Recebe parametros da linha de comando
            // -----------------------------------------
            String[] CommandLineArgs = System.Environment.GetCommandLineArgs();



            // Any exception during the scan is swallowed and leaves the values found up to that
            // point.
            try
            {
                for (int i = 0; i < CommandLineArgs.Length; i++)
                {
                    // The flag and value are written together with no space, e.g. "-sABC" gives
                    // Sessao "ABC". A repeated flag overwrites the earlier value.
                    if (CommandLineArgs[i].Substring(0, 2) == "-s")
                        Sessao = CommandLineArgs[i].Substring(2, (CommandLineArgs[i].Length - 2));
                    else if (CommandLineArgs[i].Substring(0, 2) == "-p")
                        Path = CommandLineArgs[i].Substring(2, (CommandLineArgs[i].Length - 2));
                    else if (CommandLineArgs[i].Substring(0, 2) == "-c")
                        SeqImport = CommandLineArgs[i].Substring(2, (CommandLineArgs[i].Length - 2));
                    
                }
            }
            catch
            {

            }


            if (Sessao.Length < 1 || Path.Length < 1 || SeqImport.Length < 1)
            {
                // With a missing argument only this console message is written, and control falls
                // through to the shutdown at the end of the method.
                System.Console.Write("Favor informar sessão com parâmetro -s e o path do xml com o parâmetro -p e a sequencia de terminal com o parâmetro -c");
                                
            }
            else
            {

                OracleConnection Conn;

                string xmlpath;
                string xmlnode = "";
                string xmllastnode = "";
                string xmlstachild = "";
                // Item counter for PROD and DUP groups, reset to 0 by any other listed group.
                double xmchild = 0;
                double xnchild = 0;
                // "0" marks that no infNFe element has been seen, so no key row is written.
                string xmlchavenfe = "0";
                // Counts RASTRO elements over the whole document and is never reset, so lots are
                // numbered 1, 2, 3 across all items.
                double xmpacote = 0;
                double xrastrochild = 0;

                LblMensagem.Text = "Conectando ao banco de dados";
                this.Update();

                // The session from -s is given to the helper before it creates the connection.
                Classe.Sessao = Sessao;

               string Connection_String = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;

                Conn = Classe.ConexaoBanco();
                                

                Conn.Open();

                // ---------------------------------------------------
                // Carrega XML em um NODE
                // ---------------------------------------------------

                xmlpath = Path;

                // Reads the file forward only, one node per Read, and never holds the whole tree.
                // A DOCTYPE is skipped rather than processed.
                XmlTextReader xmlfullnfe = new XmlTextReader(xmlpath);
                xmlfullnfe.DtdProcessing = DtdProcessing.Ignore;
                try
                {
                    while (xmlfullnfe.Read())
                    {
                        linhas++;
                        LblMensagem.Text = "Lendo nó do XML " + xmlfullnfe.Name;  
                        
                        this.Update();
                        // One step per node read, whatever its type.
                        this.AvancaBarraProgresso(1);

                        xmllastnode = xmllastnode + xmlfullnfe.Name;

                        // -----------------------------------------
                        // Identifica nó
                        // -----------------------------------------
                        if (xmlfullnfe.NodeType == XmlNodeType.Element)
                        {
                            if (xmlfullnfe.Name == "infNFe")
                            {
                                // Positions the reader on the Id attribute so Value gives the
                                // access key. The next Read moves on to the following node.
                                xmlfullnfe.MoveToAttribute("Id");
                                xmlchavenfe = xmlfullnfe.Value.ToString();
                            }

                            xmlnode = xmlfullnfe.Name.ToUpper();
                            // A listed group name becomes the registro value for every later text
                            // row until another listed group starts.
                            if (xmlnode == "IDE" || xmlnode == "EMIT" || xmlnode == "DEST" || xmlnode == "PROD" ||
                                xmlnode == "TRANSPORTA" || xmlnode == "VOL" || xmlnode == "TOTAL" || xmlnode == "TRANSP" ||
                                xmlnode == "COBR" || xmlnode == "DUP" || xmlnode == "INFADIC" || xmlnode == "REM" ||
                                xmlnode == "EXPED" || xmlnode == "RECEB" || xmlnode == "VPREST" ||
                                xmlnode == "IMP" || xmlnode == "COMPL")
                            {
                                xmlstachild = xmlnode;
                                // Consecutive PROD elements get items 1, 2, 3. A later group such
                                // as TOTAL resets the count to 0, so DUP entries start again at 1.
                                if (xmlstachild == "PROD" || xmlstachild == "DUP")
                                {
                                    xmchild += 1;
                                    xnchild = xmchild;
                                }
                                else
                                {
                                    xmchild = 0;
                                    xnchild = xmchild;
                                }
                            }

                            if (xmlnode == "ICMS")
                            {
                                vbase_icms = "S";
                            }

                            if (xmlnode == "RASTRO")
                            {
                                xmpacote += 1;
                            }

                            // Only the lot fields carry the lot number. Any other element sets it
                            // back to 0, so rows outside a RASTRO block get seq_lote 0.
                            if (xmlnode == "DVAL" || xmlnode == "NLOTE" || xmlnode == "DFAB" || xmlnode == "QLOTE")
                            {
                                xrastrochild = xmpacote;
                            }
                            else
                            {
                                xrastrochild = 0;
                            }
                           
                        }

                        else if (xmlfullnfe.NodeType == XmlNodeType.EndElement && xmlfullnfe.Name == "ICMS")
                        {
                            vbase_icms = "N";
                        }

                        // -------------------------
                        // Monta insert do node
                        // -------------------------

                        else if (xmlfullnfe.NodeType == XmlNodeType.Text)
                        {
                            
                            String xInsert_Nfe_Nodo = "";                            
                            
                            // Text belongs to the last element opened. Inside an ICMS group, only
                            // its VBC is stored as VBCICMS, because the flag is cleared once that
                            // row is written or the group ends.
                            if (vbase_icms == "S" && xmlnode == "VBC")
                            {
                            xmlnode = "VBCICMS";
                            }
                            
                            xmllastnode = xmllastnode + ":" + xmlfullnfe.Value + "\n";

                            // Queried for every text node. Its answer only matters for rows inside
                            // a lot block.
                            string traduz = Classe.DBRetornaValor("select f_sist_valor_parametrodef(1, 0, 920, 'N') from dual");

                            if (xrastrochild > 0)
                            {
                                // When traduz is not "S", lot rows build no statement, and the
                                // empty string still goes on to DBdml below.
                                if (traduz == "S")
                                {

                                    // Product descriptions are stored as the result of
                                    // f_sist_translate rather than the raw text.
                                    if (xmlnode == "XPROD")
                                    {
                                        //Verifica traducao                     

                                        string seqt = Classe.DBRetornaValor("select f_sist_translate('" + TrataAspas(xmlfullnfe.Value) + "') from dual");

                                        xInsert_Nfe_Nodo = "insert into nfe_leitura (seq_terminal, registro, item, node, valor, seq_lote) values ('" + TrataAspas(SeqImport) + "', '" + xmlstachild + "', " + xnchild + ", '" + xmlnode + "', '" + TrataAspas(seqt) + "', " + xrastrochild + ")";
                                    }
                                    else
                                    {
                                        xInsert_Nfe_Nodo = "insert into nfe_leitura (seq_terminal, registro, item, node, valor, seq_lote) values ('" + TrataAspas(SeqImport) + "', '" + xmlstachild + "', " + xnchild + ", '" + xmlnode + "', '" + TrataAspas(xmlfullnfe.Value) + "', " + xrastrochild + ")";
                                    }
                                }

                            }
                            else if (xmlnode == "XPROD")
                            {
                                //Verifica traducao                     

                                string seqt = Classe.DBRetornaValor("select f_sist_translate('" + TrataAspas(xmlfullnfe.Value) + "') from dual");

                                xInsert_Nfe_Nodo = "insert into nfe_leitura (seq_terminal, registro, item, node, valor, seq_lote) values ('" + TrataAspas(SeqImport) + "', '" + xmlstachild + "', " + xnchild + ", '" + xmlnode + "', '" + TrataAspas(seqt) + "', " + xrastrochild + ")";
                            }
                            else
                            {
                                xInsert_Nfe_Nodo = "insert into nfe_leitura (seq_terminal, registro, item, node, valor, seq_lote) values ('" + TrataAspas(SeqImport) + "', '" + xmlstachild + "', " + xnchild + ", '" + xmlnode + "', '" + TrataAspas(xmlfullnfe.Value) + "', " + xrastrochild + ")";
                            }

                            // A failed insert is only reported on the console, and the loop goes
                            // on with the next node.
                            try
                            {
                                bool ok = Classe.DBdml(xInsert_Nfe_Nodo);

                                if (ok != true)
                                {
                                    System.Console.Write("Erro na insercao de dados: Nó: " + xInsert_Nfe_Nodo);
                                }

                            }
                            catch (System.Exception ex)
                            {
                                System.Console.Write("Sessao: " + Classe.Sessao + "-" + ex.ToString());
                            }

                                                        

                            // Clearing the flag here means a second VBC in the same ICMS group is
                            // stored as plain VBC.
                            if (xmlnode == "VBCICMS")
                            {
                                vbase_icms = "N";
                            }
                        }
                    }
                }
                catch (System.Exception ex)
                {
                    // Any exception in the loop lands here, whether from the XML reader or from a
                    // database call. It ends the application before the key row and the CLOB are
                    // written.
                    System.Console.Write("Arquivo XML inválido - " + ex.ToString());
                    base.Dispose();
                    this.Close();
                    System.Windows.Forms.Application.Exit();
                    return;
                }

                // --------------------------------------
                // Insere chave como nó
                // --------------------------------------
                if (xmlchavenfe != "0")
                {
                    // The key row uses registro 'ID', the final item counter value as item, and no
                    // seq_lote.
                    string xInsert_ChaveNfe_Nodo = "insert into nfe_leitura (seq_terminal, registro, item, node, valor) values ('" +
                    TrataAspas(SeqImport) + "', 'ID', " + xnchild + ", 'IdChaveNfe', '" + TrataAspas(xmlchavenfe) + "')";

                    try
                    {
                        bool ok = Classe.DBdml(xInsert_ChaveNfe_Nodo);

                        if (ok != true)
                        {
                            System.Console.Write("Erro na insercao de dados: Nó: " + xInsert_ChaveNfe_Nodo);
                        }

                    }
                    catch (System.Exception ex)
                    {
                        System.Console.Write("Sessao: " + Classe.Sessao + "-" + ex.ToString());
                    }
                
                }


                // ---------------------------------------
                // Insere como CLOB
                // ---------------------------------------
                 StreamReader streamReader1 = File.OpenText(xmlpath);

                 String line = "";
                 String text = "";
                 // Rebuilds the file text line by line, joining lines with the platform newline
                 // and adding one after the last line.
                 while ((line = streamReader1.ReadLine()) != null)
                 {
                     text += line + Environment.NewLine;
                 }

                 // The numbered status texts mark each step of the CLOB write.
                 LblMensagem.Text = "1 ";
                 OracleCommand Cmd = Conn.CreateCommand();
                 // The temporary CLOB and the insert that uses it run in one transaction.
                 OracleTransaction Tra = Conn.BeginTransaction();
                 Cmd.Transaction = Tra;

                 LblMensagem.Text = "2";
                 // Anonymous PL/SQL creates a temporary CLOB and hands it back through the output
                 // parameter, so it can be filled from the client.
                 Cmd.CommandText = "declare xx clob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;   end;";
                 Cmd.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                 Cmd.ExecuteNonQuery();

                 LblMensagem.Text = "3";
                 // UTF-16 encoding gives two bytes per character, so the byte count written to the
                 // CLOB is always even.
                 byte[] buffer = Encoding.Unicode.GetBytes(text);

                 LblMensagem.Text = "4";
                 OracleLob tempLob = null;
                 // Get a reference to the temporary LOB
                 tempLob = (OracleLob)Cmd.Parameters[0].Value;
                 // Write data to the temporary LOB in a transaction
                 tempLob.BeginBatch(OracleLobOpenMode.ReadWrite);
                 // BeginBatch and EndBatch bracket the write so the whole buffer goes in one
                 // batch.
                 tempLob.Write(buffer, 0, buffer.Length);
                 tempLob.EndBatch();
                 
                 LblMensagem.Text = "5 ";
                 // Clearing the parameters lets the same command, still bound to Tra, run the
                 // insert.
                 Cmd.Parameters.Clear();
                 Cmd.CommandType = CommandType.Text;
                 Cmd.CommandText = "insert into nfe_leitura (seq_terminal, node, xml_nfe)  values(:seqterminal, 'ARQUIVO_XML', :clb)";
                 Cmd.Parameters.Add(new OracleParameter("seqterminal", OracleType.VarChar)).Value = SeqImport;

                 LblMensagem.Text = "6 ";
                 // The filled temporary LOB is bound directly as the CLOB value of the new row.
                 Cmd.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = tempLob;

                 LblMensagem.Text = "7";
                 try
                 {
                     // Execute the insert statement to insert the temporary LOB data into a row of the table
                     Cmd.ExecuteNonQuery();
                     // Commit only follows a successful insert. An OracleException is rethrown
                     // wrapped with a message and the connection is closed in finally.
                     Tra.Commit();
                 }
                 catch (OracleException ex)
                 {
                     // Catch the database exception here
                     throw new Exception("Erro na inserção do xml no arquivo", ex);
                 }
                 finally
                 {
                     // Clean up
                     Cmd.Dispose();
                     Tra.Dispose();
                     Conn.Close();
                 }

                LblMensagem.Text = "Fechando conexão com o banco de dados. ";
                this.Update();
                Conn.Close();

            }



            // Every path that does not hit the XML-error return ends here, so the form always
            // closes and the application exits after one run.
            base.Dispose();
            this.Close();
            System.Windows.Forms.Application.Exit();
            
        }




        
        /// <summary>
        /// Processing starts on Shown rather than Load, so the window, label and bar are on screen
        /// before the work blocks the UI thread.
        /// </summary>
        private void FormImportaXml_Shown(object sender, EventArgs e)
        {
            // Paints the freshly shown form before Processa takes over the thread.
            this.Update();

            Processa();
        }
    }
}
