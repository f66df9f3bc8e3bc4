/*
 * Event handlers that sign a stored invoice XML, attach an authorization protocol block to it,
 * show the signing library version and query the web service status. Signing and protocol creation
 * follow the same path. They check the two text boxes, read the note row from coml_nota through an
 * Oracle data adapter, test and transform the XML text, and write it back through a temporary CLOB
 * inside a transaction. Signing has to come first, because protocol creation refuses XML without a
 * <Signature> tag and reads its DigestValue. Both handlers use the fields _empresa, _filial and
 * ide_verProc and the util2G helper, set the wait cursor on entry and restore the default on their
 * exits.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using C1.Win.C1Input;
using ClasseBelvebex;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        #region Métodos

        /// <summary>
        /// Signs the infNFe element of the stored XML through util2G.Assinar, checks the signature
        /// and the schema, and stores the signed text in both XML columns of the row. Each check
        /// that fails shows a message, restores the cursor and returns before anything is written,
        /// so only XML that passed all three library calls reaches the UPDATE.
        /// </summary>
        private void btAssinar_Click(object sender, EventArgs e)
	    {
            int codProcess = 0;
            int codValidarAssingnature;
            int codValidarInstance;
            int codAuxValidarInstance = 0;
            String msgErroProcess = null;
            String msgErroValidarInstance = null;
            String valorInitReference = null;
            String valorReference = null;
            String valorX509Certificate = null;
            String valorModulus = null;
            String valorExponent = null;
            String valorDigestValue = null;
            String valorAuxValidarInstance = null;
            int lCodValidarInstanceMillenium;

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

		    // Both keys are required; an empty field gets the focus back so the user can fill it
		    // in.
		    if (txtNFassinatura.Text == "") 
		    {
                System.Windows.Forms.MessageBox.Show("Informe a Nota Fiscal para Realizar a Assinatura do XML.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtNFassinatura.Focus();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            if (txtSerieAssinatura.Text == "") 
		    {
                System.Windows.Forms.MessageBox.Show("Informe a Série para Realizar a Assinatura do XML.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtSerieAssinatura.Focus();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // The adapter opens and closes this connection itself during Fill, so here it is only
            // disposed, never opened explicitly.
            OracleConnection conn = this.Classe.ConexaoBanco();
            OracleDataAdapter da = new OracleDataAdapter();
            DataSet ds = new DataSet();
            String xml = String.Empty;

            da.SelectCommand = new OracleCommand("SELECT xml_nfe " +
                                                 "  FROM coml_nota " +
                                                 " WHERE empresa        = :p_empresa  " +
                                                 "   AND filial         = :p_filial  " +
                                                 "   AND nota_fiscal    = :p_nota  " +
                                                 "   AND serie          = :p_serie ", conn);
			try 
			{
                // The note number is bound as raw text to a Number parameter; a value that cannot
                // be converted fails inside this try and lands in the generic catch below.
                da.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
                da.SelectCommand.Parameters.Add(":p_filial",  OracleType.Number, 3).Value = _filial;
                da.SelectCommand.Parameters.Add(":p_nota",    OracleType.Number, 10).Value = txtNFassinatura.Text;
                da.SelectCommand.Parameters.Add(":p_serie",   OracleType.VarChar, 3).Value = txtSerieAssinatura.Text;

                // Adding a table and then clearing leaves the collection empty, so Fill creates
                // the 'assinatura' table fresh.
                ds.Tables.Add("tabela1");
                ds.Tables.Clear();
                da.Fill(ds, "assinatura");

                // This return still runs the finally block, so the adapter, data set and
                // connection are disposed on this path too.
                if (ds.Tables["assinatura"].Rows.Count == 0)
                {
                    System.Windows.Forms.MessageBox.Show("A Nota Fiscal informada, não foi encontrada.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    System.Windows.Forms.Cursor.Current = Cursors.Default;
                    return;
                }
                // If several rows match the keys, only the first one is read.
                xml = ds.Tables["assinatura"].Rows[0]["xml_nfe"].ToString();
            }
			catch 
			{
                System.Windows.Forms.MessageBox.Show("Não foi possível obter os dados da Nota Fiscal.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			finally
			{
	            da.Dispose();
	            ds.Dispose();
	            conn.Dispose();
			}
			// A NULL column also ends up here, since ToString on DBNull gives an empty string.
			if (xml == String.Empty)
			{
				System.Windows.Forms.MessageBox.Show("A Nota Fiscal informada possui o campo 'XML_NFE' vazio.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
	        }
            // XML that already carries a signature is not signed again; the search starts at index
            // 1, so the tag counts from the second character onward.
            if (xml.IndexOf("<Signature", 1) > -1)
            {
                System.Windows.Forms.MessageBox.Show("A Nota Fiscal informada já possui a tag <Signature>.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			String result;

			try 
			{
                // Signs the element named infNFe with the certificate named by
                // _nomeCertificadoEmpresa; codProcess and msgErroProcess receive the outcome
                // through ref.
                result = util2G.Assinar(xml, "infNFe", _nomeCertificadoEmpresa, ref codProcess, ref msgErroProcess);
            }
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show("Inconsistência na utilização do método util2G.Assinar:\n\n" + ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			// Only status 5300 lets the flow continue; any other code shows the library's message
			// text.
			if (codProcess != 5300) 
			{
				System.Windows.Forms.MessageBox.Show("Não foi possível assinar o Schema XML:\n\n" + msgErroProcess, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // From here on xml holds the signed text, which is what gets validated and stored.
            xml = result;
            try 
			{
                // Checks the signature just produced; the ref strings receive parts read from it
                // and any error text.
                codValidarAssingnature = util2G.ValidaAssinatura(xml, ref msgErroProcess, ref valorInitReference, ref valorReference, ref valorX509Certificate, ref valorModulus, ref valorExponent, ref valorDigestValue);
            }
			catch (Exception ex) 
			{
				System.Windows.Forms.MessageBox.Show("Inconsistência na utilização do método util2G.ValidaAssinatura:\n\n" + ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			// 5801 is the only accepted result of the signature check.
			if (codValidarAssingnature != 5801) 
			{
				System.Windows.Forms.MessageBox.Show("Não foi possível validar a Assinatura:\n\n" + msgErroProcess, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // The mode passed to ValidaXML depends on ide_verProc: exactly "2.00" selects 19, any
            // other value selects 1.
            if (ide_verProc == "2.00")
                lCodValidarInstanceMillenium = 19;
            else
                lCodValidarInstanceMillenium = 1;

            try 
			{
                codValidarInstance = util2G.ValidaXML(xml, lCodValidarInstanceMillenium , ref msgErroValidarInstance, ref codAuxValidarInstance, ref valorAuxValidarInstance);
            }
			catch (Exception ex) 
			{
				System.Windows.Forms.MessageBox.Show("Inconsistência na utilização do método util2G.ValidaXML:\n\n" + ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // Codes up to 5501 pass; anything higher stops before the database write.
            if (codValidarInstance > 5501) 
			{
				System.Windows.Forms.MessageBox.Show("Não foi possível validar o Schema XML:\n\n" + msgErroValidarInstance, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // Gravar no banco ---------------------------------------------------------------------
            Classe.Sessao = _sessaoAmbiente;
            // A second connection is made for the write after Classe.Sessao is set from
            // _sessaoAmbiente; the read connection is already disposed at this point.
            OracleConnection conn2 = Classe.ConexaoBanco();
            OracleCommand cmd = new OracleCommand();
            OracleTransaction trans2;
            OracleLob nclob = null;

			try 
			{
                conn2.Open();
                cmd = conn2.CreateCommand();
                // The CLOB creation and the UPDATE both run on this transaction, so the write
                // commits or rolls back as one unit.
                trans2 = conn2.BeginTransaction();
                cmd.Transaction = trans2;

				// Usado para criar parâmetro do tipo clob
                cmd.CommandText = "declare " +
                                  "xx clob; " +
                                  "begin " +
                                  "dbms_lob.createtemporary(xx, false, 0); " +
                                  ":tempclob := xx;  " +
                                  "end;";
                // The temporary CLOB is created on the server and returned through this output
                // parameter, giving a LOB object that data can be written into.
                cmd.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                cmd.ExecuteNonQuery();

                // OracleLob writes to a CLOB take UTF-16 bytes, which Encoding.Unicode yields at
                // two per character: a 1,000-character XML becomes 2,000 bytes.
                byte[] data = System.Text.Encoding.Unicode.GetBytes(xml);
                nclob = (OracleLob)(cmd.Parameters[0]).Value;
                // BeginBatch and EndBatch bracket the write, so the LOB is opened once in
                // read-write mode for the whole buffer.
                nclob.BeginBatch(OracleLobOpenMode.ReadWrite);
                nclob.Write(data, 0, data.Length);
                nclob.EndBatch();
            }
			catch (OracleException ex) 
			{
                // Only OracleException is caught here; other exception types leave the method.
                System.Windows.Forms.MessageBox.Show("Não foi possível criar parâmetro clob:\n\n" + ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            try 
			{
                // Apaga parâmetros anteriores.
                cmd.Parameters.Clear();
                // The same command and transaction are reused for the UPDATE, which reads the CLOB
                // filled above.
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = "UPDATE coml_nota SET xml_protocolo_nfe = :clb, xml_nfe = :clb " +
                                  "WHERE empresa     = :p_empresa " +
                                  "  AND filial      = :p_filial " +
                                  "  AND nota_fiscal = :p_nota_fiscal " +
                                  "  AND serie       = :p_serie";
                // The one CLOB is bound to :clb, which appears twice in the statement, so
                // xml_protocolo_nfe and xml_nfe receive the same signed text.
                cmd.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = nclob;
                cmd.Parameters.Add(new OracleParameter("p_empresa", OracleType.Number)).Value = _empresa;
                cmd.Parameters.Add(new OracleParameter("p_filial", OracleType.Number)).Value = _filial;
                // Here the note number is converted in .NET; a non-numeric or out-of-range value
                // throws FormatException or OverflowException, and the bare catch below turns that
                // into a rollback.
                cmd.Parameters.Add(new OracleParameter("p_nota_fiscal", OracleType.Number)).Value = Convert.ToInt32(txtNFassinatura.Text);
                cmd.Parameters.Add(new OracleParameter("p_serie", OracleType.VarChar)).Value = txtSerieAssinatura.Text;

                cmd.ExecuteNonQuery();
                trans2.Commit();
                System.Windows.Forms.MessageBox.Show("Assinatura do XML criada com Sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
			catch 
			{
                // Any failure in this try, including the conversion above, undoes the whole
                // transaction.
                trans2.Rollback();
                System.Windows.Forms.MessageBox.Show("Não foi possível criar a Assinatura do XML:\n\n", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
			finally
			{
                // Runs after commit and after rollback, so the cursor is restored for both
                // outcomes.
                cmd.Dispose();
                trans2.Dispose();
                conn2.Close();
                conn2.Dispose();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
	    }

        /// <summary>
        /// Builds a protNFe block from the note's stored protocol, key and DigestValue, inserts it
        /// before the closing NFe tag and saves the result to both XML columns. It reads the
        /// issuer's state through a database function to pick the verAplic text, and refuses XML
        /// that is unsigned or already has a protNFe tag.
        /// </summary>
        private void btCriarProtNFe_Click(object sender, EventArgs e)
	    {
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

		    if (txtNFassinatura.Text == "") 
		    {
                System.Windows.Forms.MessageBox.Show("Informe a Nota Fiscal para a criação do protNFe.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtNFassinatura.Focus();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            if (txtSerieAssinatura.Text == "") 
		    {
                System.Windows.Forms.MessageBox.Show("Informe a Série para a criação do protNFe.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtSerieAssinatura.Focus();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            OracleConnection conn = Classe.ConexaoBanco();
            OracleDataAdapter da     = new OracleDataAdapter();
            OracleDataAdapter da_uf  = new OracleDataAdapter();
            DataSet ds_nota  = new DataSet();

            String xml       = String.Empty;
            String protNFe   = String.Empty;
            String protDataHora = String.Empty;
            String chaveNFe  = String.Empty;
            String digValue  = String.Empty;
            String verApp    = String.Empty;
            String UF        = String.Empty;

            da.SelectCommand = new OracleCommand("SELECT xml_nfe, protocolo_nfe, chave_nfe " +
                                                 "  FROM coml_nota " +
                                                 " WHERE empresa     = :p_empresa" +
                                                 "   AND filial      = :p_filial" +
                                                 "   AND nota_fiscal = :p_nota" +
                                                 "   AND serie       = :p_serie ", conn);
            // F_SIST_RETORNA_SIGLA_ESTADO is applied to the company's city and aliased uf_emissor,
            // the value compared with "PR", "SP" and "MS" below.
            da_uf.SelectCommand = new OracleCommand("SELECT F_SIST_RETORNA_SIGLA_ESTADO(cidade) uf_emissor " +
                                                    "  FROM sist_empresa " +
                                                    " WHERE empresa = :p_empresa AND filial = :p_filial", conn);
			try 
			{
                da.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
                da.SelectCommand.Parameters.Add(":p_filial",  OracleType.Number, 3).Value = _filial;
                da.SelectCommand.Parameters.Add(":p_nota",    OracleType.Number, 10).Value = txtNFassinatura.Text;
                da.SelectCommand.Parameters.Add(":p_serie",   OracleType.VarChar, 3).Value = txtSerieAssinatura.Text;

                da_uf.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
                da_uf.SelectCommand.Parameters.Add(":p_filial",  OracleType.Number, 3).Value = _filial;

                ds_nota.Tables.Add("tabela1");
                ds_nota.Tables.Clear();

                // Both adapters share one connection and fill separate tables of ds_nota; each
                // Fill opens and closes the connection on its own.
                da.Fill(ds_nota, "coml_nota");
                da_uf.Fill(ds_nota, "sist_empresa");

                if (ds_nota.Tables["coml_nota"].Rows.Count == 0)
                {
                    System.Windows.Forms.MessageBox.Show("A Nota Fiscal informada, não foi encontrada.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    System.Windows.Forms.Cursor.Current = Cursors.Default;
                    return;
                }
                // Without an issuer row there is no UF to choose verApp from, so the method stops.
                if (ds_nota.Tables["sist_empresa"].Rows.Count == 0)
                {
                    System.Windows.Forms.MessageBox.Show("A UF da empresa emissora, não foi encontrada.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    System.Windows.Forms.Cursor.Current = Cursors.Default;
                    return;
                }
                xml       = ds_nota.Tables["coml_nota"].Rows[0]["xml_nfe"].ToString();
                protNFe   = ds_nota.Tables["coml_nota"].Rows[0]["protocolo_nfe"].ToString();
                chaveNFe  = ds_nota.Tables["coml_nota"].Rows[0]["chave_nfe"].ToString();
                UF        = ds_nota.Tables["sist_empresa"].Rows[0]["uf_emissor"].ToString();
            }
			catch 
			{
                System.Windows.Forms.MessageBox.Show("Não foi possível obter os dados da Nota Fiscal.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			finally
			{
	            da.Dispose();
	            da_uf.Dispose();
	            ds_nota.Dispose();
	            conn.Dispose();
			}
			// Signing must already have happened, because the DigestValue read below comes from
			// the <Signature> element.
			if (xml.IndexOf("<Signature", 0) < 0) 
			{
				System.Windows.Forms.MessageBox.Show("Para a criação do protNFe, a Nota Fiscal precisa estar assinada.\n" + "Utilize o botão 'Assinar XML' para realizar a assinatura.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
	        }
            // A second protNFe is never appended; this search starts at index 1.
            if (xml.IndexOf("<protNFe", 1) > -1) 
			{
                System.Windows.Forms.MessageBox.Show("A Nota Fiscal informada já possui a tag <protNFe>.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
			// Any UF other than PR, SP and MS, an empty one included, falls to the last branch.
			if (UF == "PR") 
			    verApp = "v3708";
	        else if (UF == "SP") 
				verApp = "SP_NFE_PL_006e";
	        else if (UF == "MS") 
				verApp = "2.1";
	        else 
				verApp = "SVRS20101129174956";

            // protocolo_nfe is read as a protocol number, a space, then a 19-character dd/MM/yyyy
            // HH:mm:ss text. A length of 35 means a 15-character number and 36 means a
            // 16-character one. The substring keeps the space, which Trim removes further down.
            if (protNFe.Length == 35)
                protDataHora = protNFe.Substring(protNFe.IndexOf(" ", 1));
            else if (protNFe.Length == 36)
                protDataHora = protNFe.Substring(protNFe.IndexOf(" ", 2));
            else
            {
                System.Windows.Forms.MessageBox.Show("Verifique o padrão do campo 'Protocolo_NFe' e tente novamente.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            // Keeps the text before the first space, the protocol number, which fills both the Id
            // suffix and nProt.
            protNFe = protNFe.Substring(0, protNFe.IndexOf(" ", 1));
            // 13 is the length of "<DigestValue>", so posIni lands on the first character of the
            // value and posFin on its closing tag; only the first DigestValue in the text is read.
            int posIni = xml.IndexOf("<DigestValue>", 1) + 13;
            int posFin = xml.IndexOf("</DigestValue>", posIni);
            digValue = xml.Substring(posIni, posFin - posIni);

            // The pieces are joined in order. dhRecbto is rebuilt from dd/MM/yyyy HH:mm:ss as
            // yyyy-MM-ddTHH:mm:ss, taking the year from offset 6, the month from 3, the day from 0
            // and the time from 11. tpAmb is fixed at 1 and cStat at 100. The last piece closes
            // protNFe and re-adds the </NFe> tag that is cut off below.
            String[] protNFe_txt = { "<protNFe versao=\"",
                                     ide_verProc,              //versao
                                     "\"><infProt Id=\"ID",
                                     protNFe,
                                     "\"><tpAmb>1</tpAmb><verAplic>",
                                     verApp,
                                     "</verAplic><chNFe>",
                                     chaveNFe,
                                     "</chNFe><dhRecbto>",
                                     protDataHora.Trim().Substring(6,4),  //ano
									 "-",
                                     protDataHora.Trim().Substring(3,2),  //mes
									 "-",
                                     protDataHora.Trim().Substring(0,2),  //dia
									 "T",
                                     protDataHora.Trim().Substring(11,8), //hora
                                     "</dhRecbto><nProt>",
                                     protNFe,
                                     "</nProt><digVal>",
                                     digValue,
                                     "</digVal><cStat>100</cStat><xMotivo>Autorizado o uso da NF-e</xMotivo></infProt></protNFe></NFe>" };

            // String.Concat joins the array without separators, so each piece carries its own
            // quotes and tag delimiters.
            String protNFe_temp = String.Concat(protNFe_txt);

            // Everything from the first </NFe> onward is cut, and the protNFe block, which ends
            // with its own </NFe>, takes its place.
            xml = xml.Substring(0, xml.IndexOf("</NFe>"));
            xml = xml + protNFe_temp;
            // Gravar no banco ---------------------------------------------------------------------
            Classe.Sessao = _sessaoAmbiente;
            // From here the write matches the signing handler: a temporary CLOB, then an UPDATE of
            // both XML columns in one transaction.
            OracleConnection conn2 = Classe.ConexaoBanco();
            OracleCommand cmd = new OracleCommand();
            OracleTransaction trans2;
            OracleLob nclob = null;

			try 
			{
                conn2.Open();
                cmd = conn2.CreateCommand();
                trans2 = conn2.BeginTransaction();
                cmd.Transaction = trans2;

				// Usado para criar parâmetro do tipo clob
                cmd.CommandText = "declare " +
                                  "xx clob; " +
                                  "begin " +
                                  "dbms_lob.createtemporary(xx, false, 0); " +
                                  ":tempclob := xx;  " +
                                  "end;";
                cmd.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                cmd.ExecuteNonQuery();

                // UTF-16 bytes for the CLOB, two per character.
                byte[] data = System.Text.Encoding.Unicode.GetBytes(xml);
                nclob = (OracleLob)(cmd.Parameters[0]).Value;
                nclob.BeginBatch(OracleLobOpenMode.ReadWrite);
                nclob.Write(data, 0, data.Length);
                nclob.EndBatch();
            }
			catch (OracleException ex) 
			{
                System.Windows.Forms.MessageBox.Show("Não foi possível criar parâmetro clob:\n\n" + ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                System.Windows.Forms.Cursor.Current = Cursors.Default;
                return;
            }
            try 
			{
                // Apaga parâmetros anteriores.
                cmd.Parameters.Clear();
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = "UPDATE coml_nota SET xml_protocolo_nfe = :clb, xml_nfe = :clb " +
                                  "WHERE empresa     = :p_empresa " +
                                  "  AND filial      = :p_filial " +
                                  "  AND nota_fiscal = :p_nota_fiscal " +
                                  "  AND serie       = :p_serie";
                // Binding the same CLOB to both uses of :clb writes the XML with the protocol into
                // xml_protocolo_nfe and xml_nfe alike.
                cmd.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = nclob;
                cmd.Parameters.Add(new OracleParameter("p_empresa", OracleType.Number)).Value = _empresa;
                cmd.Parameters.Add(new OracleParameter("p_filial", OracleType.Number)).Value = _filial;
                // A note number that does not convert throws here and goes to the rollback branch.
                cmd.Parameters.Add(new OracleParameter("p_nota_fiscal", OracleType.Number)).Value = Convert.ToInt32(txtNFassinatura.Text);
                cmd.Parameters.Add(new OracleParameter("p_serie", OracleType.VarChar)).Value = txtSerieAssinatura.Text;

                cmd.ExecuteNonQuery();
                trans2.Commit();
                System.Windows.Forms.MessageBox.Show("protNFe criado com Sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
			catch 
			{
                trans2.Rollback();
                System.Windows.Forms.MessageBox.Show("Não foi possível criar o protNFe:\n\n", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
			finally
			{
                cmd.Dispose();
                trans2.Dispose();
                conn2.Close();
                conn2.Dispose();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
	    }

        /// <summary>
        /// Shows the version string returned by util2G.Versao together with the icon-set credits;
        /// no state is read or changed besides that call.
        /// </summary>
        private void btVersaoBib_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.MessageBox.Show("NFe_Util:\n" + util2G.Versao() + ".\n\n" +
                                                 "Silk icon set 1.3:\n" +
                                                 "http://www.famfamfam.com/lab/icons/silk/\n" +
                                                 "Creative Commons.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }

        /// <summary>
        /// Queries the reception service status with the configured web service, state,
        /// environment, certificate, version and proxy settings, then shows the response text and
        /// the indented response XML. Exceptions from the library call are not caught here.
        /// </summary>
        private void btVerificarCon_Click(object sender, EventArgs e)
        {
            String retorno = "";
            String webSvcXML = "";
            String webSvcResposta = "";

            // retorno, webSvcXML and webSvcResposta are filled through ref; only the last two are
            // shown.
            util2G.ConsultaStatus2G(_siglaWS, _siglaUF, _tipoAmbiente, _nomeCertificadoEmpresa, ide_verProc, ref retorno, ref webSvcXML, ref webSvcResposta, _proxy, _usuario, _senha);

            // If the returned XML does not parse, IndentarXML reports the error and returns an
            // empty string, so the dialog shows no XML.
            webSvcXML = this.IndentarXML(webSvcXML);

            System.Windows.Forms.MessageBox.Show("Status do Serviço de Recepção de NF-e:\n" + webSvcResposta +
                                                 "\n\nXML de resposta do Web Service:\n\n" +
                                                 webSvcXML, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }

        /// <summary>Retorna o xml identado</summary>
		/// <param name="xml">String de entrada com o xml</param>
		/// <returns>String com o xml identado</returns>
		private String IndentarXML(String xml)
        {
            MemoryStream  mStream        = new MemoryStream();
            // The writer encodes into mStream with Encoding.Unicode, and the text is read back
            // from that same stream after rewinding.
            XmlTextWriter xmlTextWriter  = new XmlTextWriter(mStream, Encoding.Unicode);
            XmlDocument   xmlDocument    = new XmlDocument();

            try
            {
                // Malformed input throws here and goes to the catch, which shows the message and
                // returns an empty string.
                xmlDocument.LoadXml(xml);
                // Faz a identação
                xmlTextWriter.Formatting = Formatting.Indented;
                // The writer's Indented formatting, set just above, is what puts each element on
                // its own indented line as the nodes are written.
                xmlDocument.WriteContentTo(xmlTextWriter);
                xmlTextWriter.Flush();
                // Flush pushes buffered output into the stream, and Seek rewinds it; without the
                // rewind ReadToEnd would start at the end and return nothing.
                mStream.Seek(0, SeekOrigin.Begin);
                return new StreamReader(mStream).ReadToEnd();
            }
			catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
                return String.Empty;
            }
        }

        #endregion
    }
}
