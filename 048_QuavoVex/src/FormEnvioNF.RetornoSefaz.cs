/*
 * Checks with the SEFAZ services, through util2G, whether an electronic invoice (NFe) was
 * authorized, and records the outcome in the coml_nota table. buscaNFe reads the stored batch
 * receipt through a stored procedure and asks the service for the result. On authorization it
 * stores the protocol, the nfeProc XML and a JPEG barcode of the access key in one transaction; on
 * denial or failure it flags the row and posts a line to the _formErroNF summary grid. consultaNFE
 * checks a note by access key instead. adicionaChaveNota, atualizaNota and buscaXmlNota bind the
 * same four key parameters, so SQL handed to them is written against :p_empresa, :p_filial,
 * :p_nota_fiscal and :p_serie.
 */
using System;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.IO;
using System.Data;
using System.Data.OracleClient;
using System.Drawing.Imaging;

namespace QuavoVex
{
  public partial class FormEnvioNF : System.Windows.Forms.Form
  {
    //Buscar NFe no sefaz
    private string buscaNFe(int pNF, string pSerie, out bool pNfeAutorizada)
    {
      // Returns "Nota Fiscal Autorizada com sucesso." only when the service reports code 100,
      // either from the batch query or from the key query, and the XML, barcode and protocol are
      // committed. Every other path returns an empty string, leaves pNfeAutorizada false and adds
      // a line to the summary grid. retorno is reused to hold the access key read from the
      // database, which also feeds the key query and the barcode.
      string retorno = string.Empty;
      string protocolo = string.Empty;
      string pNFXML = string.Empty;
      // Starts true and is cleared by each failing branch; the check after the code dispatch uses
      // it to decide whether to reset the row.
      pNfeAutorizada = true;

      // Set before ConexaoBanco here and again before the final write, so both connections are
      // created with this form's session value.
      Classe.Sessao = _sessaoAmbiente;
      OracleConnection connBuscaNF = Classe.ConexaoBanco();
      OracleCommand oraCommandBuscaNF = Classe.ConexaoComando("pkgnfe.nfe_busca_lote");
      oraCommandBuscaNF.Connection = connBuscaNF;
      oraCommandBuscaNF.CommandType = CommandType.StoredProcedure;
      oraCommandBuscaNF.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
      oraCommandBuscaNF.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
      oraCommandBuscaNF.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = pNF;
      oraCommandBuscaNF.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = pSerie;
      // The procedure returns its rows through this ref cursor; the four inputs identify one note.
      oraCommandBuscaNF.Parameters.Add("cur_nfe_notas_lote", OracleType.Cursor).Direction = ParameterDirection.Output;

      try
      {
        Cursor.Current = Cursors.WaitCursor;
        connBuscaNF.Open();

        OracleDataReader oraReaderBuscaNF = Classe.DBReader();
        oraReaderBuscaNF = oraCommandBuscaNF.ExecuteReader();
        // Only the first row is consumed. With no row, the column reads below throw, and the inner
        // catch reports "Falha buscando Nota" before the row is reset.
        oraReaderBuscaNF.Read();

        string xmlDadosBusca = string.Empty;
        string protocoloNFe = string.Empty;
        string chaveNFe = string.Empty;
        string numeroProtocolo = string.Empty;
        string dhEmi = string.Empty;
        string motivoNFe = string.Empty;
        string veraplic = string.Empty;
        string NF_XMLRetorno = string.Empty;
        string xml_nfe_retorno = string.Empty;
        int codRetBusca = 0;

        try
        {
          // NF_XMLRetorno is passed by ref to BuscaNFe2G, so what the later branches hand to
          // ajustaXML and criaArquivo is its value after the call.
          NF_XMLRetorno = oraReaderBuscaNF["xml_protocolo_nfe"].ToString();
          xml_nfe_retorno = oraReaderBuscaNF["lote_recibo_id"].ToString();
          retorno = oraReaderBuscaNF["chave_nfe"].ToString(); //Chave NFe

          // codRetBusca drives the dispatch below. protocoloNFe is the response XML that is parsed
          // for protocol tags, and numeroProtocolo and dhEmi give the protocol text on code 100.
          util2G.BuscaNFe2G(_siglaWS, _tipoAmbiente, ref NF_XMLRetorno, xml_nfe_retorno, _nomeCertificadoEmpresa, ide_verProc, ref xmlDadosBusca, ref protocoloNFe, ref codRetBusca, ref chaveNFe, ref numeroProtocolo, ref dhEmi, ref motivoNFe, ref veraplic, _proxy, _usuario, _senha, _licenca_biblioteca);

          if (codRetBusca == 100)//Autoriado
          {
            // The T separator of the ISO-style date is replaced by a space before parsing, so
            // yyyy-MM-ddTHH:mm:ss becomes yyyy-MM-dd HH:mm:ss. The protocol text is the number,
            // one space, then the date in the current culture's format.
            DateTime pData = Convert.ToDateTime(dhEmi.Replace("T", " "));
            protocolo = numeroProtocolo + " " + pData.ToString();
            pNFXML = ajustaXML(NF_XMLRetorno, protocoloNFe);
          }
          else
          {
            // The row keeps the extracted protocol together with nfe_denegada = 'S', so the
            // protocol is parsed even though the note is not authorized.
            if (codRetBusca == 205 || codRetBusca == 110 || codRetBusca == 301 || codRetBusca == 302) //Denegada
            {
              //Busca o numero do prrotocolo a o Id da NFe
              int protStartNumero = protocoloNFe.IndexOf("<nProt>", 1) + 7;
              // +7 is the length of "<nProt>". For "<nProt>135</nProt>", the start lands on '1'
              // and the end on the closing tag, so Substring(start, end - start) yields "135". The
              // date uses +10, the length of "<dhRecbto>". A missing closing tag gives -1 and a
              // negative length, so Substring throws and the catch further down reports the
              // failure and resets the row.
              int protLastNumero = protocoloNFe.IndexOf("</nProt>", 1);
              int protStartData = protocoloNFe.IndexOf("<dhRecbto>", 1) + 10;
              int protLastData = protocoloNFe.IndexOf("</dhRecbto>", 1);
              DateTime pData = Convert.ToDateTime(protocoloNFe.Substring(protStartData, protLastData - protStartData));

              //Protocolo retorno
              protocolo = protocoloNFe.Substring(protStartNumero, protLastNumero - protStartNumero) + "  " + pData.ToString();

              try
              {
                OracleConnection objConnection = Classe.ConexaoBanco();
                string pSQL = "UPDATE coml_nota " + "  SET protocolo_nfe = :p_protocolo, " +
                              "  nfe_autorizada = 'N', " +
                              "  nfe_denegada = 'S' " +
                              "  WHERE empresa = :p_empresa " +
                              " AND filial = :p_filial " +
                              " AND nota_fiscal = :p_nota_fiscal " +
                             " And serie = :p_serie";

                // atualizaNota opens and closes this connection itself and turns Oracle errors
                // into a false result, so this catch only sees other exceptions.
                atualizaNota(objConnection, pSQL, pNF, pSerie, protocolo);
                _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha ao buscar NFe.Nota fiscal Denegada.", "Deve ser cancelada.", "");
                pNfeAutorizada = false;
                // Returning here skips the reset block below, so the denied flags and the protocol
                // stay on the row; the outer finally still disposes the procedure command and its
                // connection.
                return "";
              }
              catch (Exception e)
              {
                _formErroNF.dadosGradeResumo(pNF, pSerie, " Buscando NFe: Não foi possiver Atualizar nota.", e.Message, string.Empty);
                pNfeAutorizada = false;
                return "";
              }
            }
            else
            {
              // Codes from 214 through 999 that were not matched as denials are reported as
              // rejections. criaArquivo's result is shown in the grid's third column next to the
              // response XML.
              if (codRetBusca >= 214 && codRetBusca <= 999)
              {
                pNFXML = string.Empty;
                pNFXML = criaArquivo(pNF + " - " + pSerie, NF_XMLRetorno);
                _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha na Busca:" + protocoloNFe, chaveNFe, pNFXML);
                pNfeAutorizada = false;
              }
              else
              {
                // Codes 6416 and 204 fall back to querying the note by its access key (retorno)
                // instead of by batch receipt.
                if (codRetBusca == 6416 || codRetBusca == 204)//Consulta a NFe pela chave
                {
                  string NF_NFe = string.Empty;
                  string NF_XMLRetorno2 = string.Empty;
                  string statusNF2 = string.Empty;
                  string ide_verProc2 = string.Empty;
                  int codRet = 0;
                  try
                  {
                    // The key query uses layout version 1.07 unless ide_verProc is exactly "2.00".
                    if (ide_verProc != "2.00")
                      ide_verProc2 = "1.07";
                    else ide_verProc2 = ide_verProc;

                    codRet = util2G.ConsultaNF2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, ide_verProc2, ref NF_NFe, ref NF_XMLRetorno2, ref statusNF2, retorno, _proxy, _usuario, _senha);
                    // On 100 the stored xml_protocolo_nfe is wrapped with a protNFe element that
                    // ajustaXMLRetorno rebuilds from the key-query response.
                    if (codRet == 100)
                    {
                      //Busca o numero do prrotocolo a o Id da NFe
                      int protStartNumero = NF_XMLRetorno2.IndexOf("<nProt>", 1) + 7;
                      int protLastNumero = NF_XMLRetorno2.IndexOf("</nProt>", 1);
                      int protStartData = NF_XMLRetorno2.IndexOf("<dhRecbto>", 1) + 10;
                      int protLastData = NF_XMLRetorno2.IndexOf("</dhRecbto>", 1);
                      DateTime pData = Convert.ToDateTime(NF_XMLRetorno2.Substring(protStartData, protLastData - protStartData));

                      //Protocolo retorno
                      protocolo = NF_XMLRetorno2.Substring(protStartNumero, protLastNumero - protStartNumero) + "  " + pData.ToString();

                      string sqlXml = " select xml_protocolo_nfe " +
                                "   from coml_nota  " +
                                "  where empresa = :p_empresa" +
                                "    and filial = :p_filial" +
                                "    and nota_fiscal = :p_nota_fiscal" +
                                "    and serie = :p_serie";
                      string xmlNotaBanco = buscaXmlNota(sqlXml, pNF, pSerie);
                      pNFXML = ajustaXMLRetorno(xmlNotaBanco, NF_XMLRetorno2, retorno);
                    }
                    else if (codRet == 210 || codRet == 110 || codRet == 205 || codRet == 301 || codRet == 302) //Denegada
                    {
                      //Busca o numero do prrotocolo a o Id da NFe
                      int protStartNumero = NF_XMLRetorno2.IndexOf("<nProt>", 1) + 7;
                      int protLastNumero = NF_XMLRetorno2.IndexOf("</nProt>", 1);
                      int protStartData = NF_XMLRetorno2.IndexOf("<dhRecbto>", 1) + 10;
                      int protLastData = NF_XMLRetorno2.IndexOf("</dhRecbto>", 1);
                      DateTime pData = Convert.ToDateTime(NF_XMLRetorno2.Substring(protStartData, protLastData - protStartData));

                      //Protocolo retorno
                      protocolo = NF_XMLRetorno2.Substring(protStartNumero, protLastNumero - protStartNumero) + "  " + pData.ToString();

                      OracleConnection objConnection = Classe.ConexaoBanco();
                      string pSQL = "UPDATE coml_nota " + "  SET protocolo_nfe = :p_protocolo, " +
                                    "  nfe_autorizada = 'N', " +
                                    "  nfe_denegada = 'S' " +
                                    "  WHERE empresa = :p_empresa " +
                                    " AND filial = :p_filial " +
                                    " AND nota_fiscal = :p_nota_fiscal " +
                                    " And serie = :p_serie";
                      atualizaNota(objConnection, pSQL, pNF, pSerie, protocolo);
                      _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha ao Consulta NFe.", "Nota fiscal Denegada", "");
                      pNfeAutorizada = false;
                      return "";
                    }
                    else
                    {
                      pNFXML = string.Empty;
                      // The file is written from the batch-query XML, while the grid shows the
                      // key-query response and status.
                      pNFXML = criaArquivo(pNF + " - " + pSerie, NF_XMLRetorno);
                      _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha na Na Consulta:" + NF_XMLRetorno2, statusNF2, pNFXML);
                      pNfeAutorizada = false;
                    }
                  }
                  catch (Exception erro)
                  {
                    oraCommandBuscaNF.Dispose();
                    connBuscaNF.Close();
                    connBuscaNF.Dispose();
                    // Any failure of the key query, including a tag that cannot be parsed, is
                    // reported here and then leads into the reset below.
                    _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha ao busca NFe.", erro.Message, "");
                    pNfeAutorizada = false;
                  }
                }
                else
                {
                  // Every remaining code, for example 210 or anything above 999 except 6416, is
                  // reported as a failed search.
                  pNFXML = string.Empty;
                  pNFXML = criaArquivo(pNF + " - " + pSerie, NF_XMLRetorno);
                  _formErroNF.dadosGradeResumo(pNF, pSerie, " Consultando NFe: Falha na Busca:" + chaveNFe, protocoloNFe, pNFXML);
                  pNfeAutorizada = false;
                }
              }
            }
          }
        }
        catch (Exception erro)
        {
          // Exceptions from the column reads, the service call or the dispatch end here;
          // pNfeAutorizada false then routes into the reset below.
          oraCommandBuscaNF.Dispose();
          connBuscaNF.Close();
          connBuscaNF.Dispose();
          _formErroNF.dadosGradeResumo(pNF, pSerie, " Buscando NFe: Falha buscando Nota.", erro.Message, string.Empty);
          pNfeAutorizada = false;
        }

        // Reached after rejections and errors, since the denial branches have already returned.
        // The reset clears protocolo_nfe and LOTE_NUMERO and sets nfe_autorizada to 'N'.
        if (!pNfeAutorizada)
        {
          //Apaga os Dados de autorização Caso Erro..
          try
          {
            OracleConnection objConnection = Classe.ConexaoBanco();
            string pSQL = "UPDATE coml_nota " + "  SET protocolo_nfe =  null, " +
                          "  nfe_autorizada = 'N', " +
                          "  LOTE_NUMERO = null WHERE empresa = :p_empresa " +
                          " AND filial = :p_filial " +
                          " AND nota_fiscal = :p_nota_fiscal " +
                          " And serie = :p_serie";
            // null is passed because this SQL has no :p_protocolo placeholder, and atualizaNota
            // binds that parameter only when it is non-null.
            atualizaNota(objConnection, pSQL, pNF, pSerie, null);
            pNfeAutorizada = false;
            return "";
          }
          catch (Exception erro)
          {
            _formErroNF.dadosGradeResumo(pNF, pSerie, " Buscando NFe: Não foi possiver Atualizar nota.", erro.Message, string.Empty);
            pNfeAutorizada = false;
            return "";
          }
        }


        // The authorized data is written on a new connection inside one transaction, so the XML,
        // the barcode and the 'S' flag become visible together with the single Commit below.
        try
        {
          Classe.Sessao = _sessaoAmbiente;
          OracleConnection objConnection = Classe.ConexaoBanco();

          OracleCommand cmd = new OracleCommand();
          OracleLob colXML = null;
          OracleTransaction txn = null;
          try
          {
            objConnection.Open();
            cmd = objConnection.CreateCommand();
            txn = objConnection.BeginTransaction();
            cmd.Transaction = txn;

            // The anonymous PL/SQL block creates one temporary CLOB and one BLOB and returns them
            // as output parameters. The order of the two Add calls puts them at Parameters[0] and
            // Parameters[1], which the code below reads by index.
            cmd.CommandText = "declare xx clob; yy blob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;  dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";
            cmd.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
            cmd.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output;
            cmd.ExecuteNonQuery();

            // UnicodeEncoding gives two bytes per UTF-16 code unit, so a 1000-character XML
            // becomes 2000 bytes written into the temporary CLOB.
            UnicodeEncoding encoding = new UnicodeEncoding();
            byte[] byteData = encoding.GetBytes(pNFXML);
            colXML = (OracleLob)cmd.Parameters[0].Value;
            colXML.BeginBatch(OracleLobOpenMode.ReadWrite);
            colXML.Write(byteData, 0, byteData.Length);
            colXML.EndBatch();
          }
          catch (OracleException e)
          {
            _formErroNF.dadosGradeResumo(pNF, pSerie, " Gerando xml ", e.Message, string.Empty);
            pNfeAutorizada = false;
            return "";
          }

          OracleLob bCodBarras = null;
          try
          {
            MemoryStream imagem;
            imagem = new MemoryStream();
            // The access key is rendered as a barcode, shown in ImgBarra and saved as JPEG into
            // memory; those bytes fill the temporary BLOB. Only OracleException is caught here, so
            // an imaging error reaches the outer catch that reports "Não foi possível Gravar dados
            // da NFe".
            codBarraLote.Text = retorno;
            this.ImgBarra.Image = this.codBarraLote.GetImage(ImageFormat.Jpeg);
            this.ImgBarra.Image.Save(imagem, ImageFormat.Jpeg);

            byte[] matriz01 = imagem.ToArray();

            bCodBarras = (OracleLob)cmd.Parameters[1].Value;
            bCodBarras.BeginBatch(OracleLobOpenMode.ReadWrite);
            bCodBarras.Write(matriz01, 0, matriz01.Length);
            bCodBarras.EndBatch();

          }
          catch (OracleException e)
          {
            _formErroNF.dadosGradeResumo(pNF, pSerie, " Gerando xml ", e.Message, string.Empty);
            pNfeAutorizada = false;
            return "";
          }

          // Clearing leaves only the UPDATE's four parameters; colXML and bCodBarras still hold
          // the LOB references taken from the output values.
          cmd.Parameters.Clear();
          cmd.CommandType = CommandType.Text;
          // empresa, filial and nota_fiscal are placed in the SQL text as numbers, while serie,
          // the two LOBs and the protocol are bound.
          cmd.CommandText = "UPDATE coml_nota set codigo_barras_nfe= :blb ,protocolo_nfe = :prot, " +
                            "  xml_nfe = :clb,  nfe_autorizada = 'S' " +
                            "  WHERE empresa = " + _empresa + " " +
                            " AND filial =  " + _filial + " " +
                            " AND nota_fiscal = " + pNF + " " +
                            " And serie = :serie";
          cmd.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = colXML;
          cmd.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = bCodBarras;
          cmd.Parameters.Add(new OracleParameter("prot", OracleType.VarChar)).Value = protocolo;
          // A null series is bound as DBNull, and in SQL "serie = NULL" matches no row.
          cmd.Parameters.Add(new OracleParameter("serie", OracleType.VarChar)).Value = (object)pSerie ?? DBNull.Value;


          try
          {
            cmd.ExecuteNonQuery();
            txn.Commit();
          }
          catch (OracleException err)
          {
            // The finally runs before the wrapped exception leaves this block, so the command,
            // transaction and connection are released first and the catch below then reports the
            // error.
            throw new Exception("Erro na atualização do xml na nota ", err);
          }
          finally
          {
            cmd.Dispose();
            txn.Dispose();
            objConnection.Close();
          }

          return "Nota Fiscal Autorizada com sucesso.";
        }
        catch (Exception erro)
        {
          _formErroNF.dadosGradeResumo(pNF, pSerie, " Buscando NFe: Não foi possível Gravar dados da NFe.", erro.Message, string.Empty);
          pNfeAutorizada = false;
          return "";
        }
      }
      catch (Exception erro)
      {
        // Reached for failures outside the inner handlers, such as opening the first connection or
        // executing the stored procedure.
        oraCommandBuscaNF.Dispose();
        connBuscaNF.Close();
        connBuscaNF.Dispose();
        _formErroNF.dadosGradeResumo(pNF, pSerie, " Buscando NFe: Não foi possível buscar Lote de Notas Fiscais para realizar a validação.", erro.Message, string.Empty);
        pNfeAutorizada = false;
        return "";
      }
      finally
      {
        oraCommandBuscaNF.Dispose();
        connBuscaNF.Close();
        connBuscaNF.Dispose();
      }
    }


    //Consulta NFe no sefaz
    private string consultaNFE(int pNotaFiscal, string pSerie, string pNF_chaveNFE, out int pErro)
    {
      // Queries the note by access key with layout 2.00 and returns the service's status text, or
      // a message containing the SQL when the database update fails. pErro carries the service
      // code, except -1 when the update after an authorization fails, so a caller can tell a saved
      // authorization (100) from an unsaved one.
      string xml_NFe = string.Empty;
      string NF_XMLRetorno = string.Empty;
      string statusNFe = string.Empty;
      string protocolo = string.Empty;
      int retorno = 0;

      retorno = util2G.ConsultaNF2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, "2.00", ref xml_NFe, ref NF_XMLRetorno, ref statusNFe, pNF_chaveNFE, _proxy, _usuario, _senha);
      if (retorno == 100)
      {
        //Busca o numero do prrotocolo a o Id da NFe
        int protStartNumero = NF_XMLRetorno.IndexOf("<nProt>", 1) + 7;
        // Same tag-offset parsing as in buscaNFe: +7 for "<nProt>", +10 for "<dhRecbto>", with the
        // protocol text formed as number, two spaces, date.
        int protLastNumero = NF_XMLRetorno.IndexOf("</nProt>", 1);
        int protStartData = NF_XMLRetorno.IndexOf("<dhRecbto>", 1) + 10;
        int protLastData = NF_XMLRetorno.IndexOf("</dhRecbto>", 1);
        DateTime pData = Convert.ToDateTime(NF_XMLRetorno.Substring(protStartData, protLastData - protStartData));

        //Protocolo retorno
        protocolo = NF_XMLRetorno.Substring(protStartNumero, protLastNumero - protStartNumero) + "  " + pData.ToString();
        OracleConnection objConnection = Classe.ConexaoBanco();
        // On 100 the row is marked authorized, and xml_nfe is copied inside the database from the
        // row's own XML_PROTOCOLO_NFE column, not from the service response.
        string pSQL = "UPDATE coml_nota " + "  SET protocolo_nfe = :p_protocolo, " +
                      "  nfe_autorizada = 'S', " +
                      "  xml_nfe = XML_PROTOCOLO_NFE WHERE empresa = :p_empresa " +
                      " AND filial = :p_filial " +
                      " AND nota_fiscal = :p_nota_fiscal " +
                      " And serie = :p_serie";

        bool retConsulta = atualizaNota(objConnection, pSQL, pNotaFiscal, pSerie, protocolo);

        if (!retConsulta)
        {
          // -1 tells the caller that the service authorized the note but the row was not updated.
          pErro = -1;
          return "Não foi possível realizar a gravação do Protocolo da NFe: " + pSQL;
        }
        else
        {
          pErro = retorno;
          return statusNFe;
        }
      }
      else
      {
        // Any other code resets protocol, flag and LOTE_NUMERO as buscaNFe does on failure; pErro
        // keeps the service code whether or not this update succeeds.
        OracleConnection objConnection = Classe.ConexaoBanco();
        string pSQL = "UPDATE coml_nota " + "  SET protocolo_nfe =  null, " +
                      "  nfe_autorizada = 'N', " +
                      "  LOTE_NUMERO = null WHERE empresa = :p_empresa " +
                      " AND filial = :p_filial " +
                      " AND nota_fiscal = :p_nota_fiscal " +
                      " And serie = :p_serie";
        bool retConsulta = atualizaNota(objConnection, pSQL, pNotaFiscal, pSerie, null);

        if (!retConsulta)
        {
          pErro = retorno;
          return "Não foi possível realizar a gravação do Protocolo da NFe: " + pSQL;
        }
        else
        {
          pErro = retorno;
          return statusNFe;
        }
      }

    }

    /// <summary>
    /// Binds the four key parameters by name. The series goes through an explicit VarChar parameter
    /// so that a null series becomes DBNull, while the other three take their type from the value.
    /// </summary>
    private void adicionaChaveNota(OracleCommand pComando, object pNotaFiscal, string pSerie)
    {
      pComando.Parameters.AddWithValue("p_empresa", _empresa);
      pComando.Parameters.AddWithValue("p_filial", _filial);
      pComando.Parameters.AddWithValue("p_nota_fiscal", pNotaFiscal);
      pComando.Parameters.Add("p_serie", OracleType.VarChar).Value = (object)pSerie ?? DBNull.Value;
    }

    /// <summary>
    /// Runs one keyed statement on the given connection and reports success as a bool. p_protocolo
    /// is added only for a non-null protocol, so SQL containing :p_protocolo needs a non-null
    /// argument.
    /// </summary>
    private bool atualizaNota(OracleConnection pConexao, string pSQL, object pNotaFiscal, string pSerie, string pProtocolo)
    {
      using (OracleCommand cmd = new OracleCommand(pSQL, pConexao))
      {
        adicionaChaveNota(cmd, pNotaFiscal, pSerie);
        if (pProtocolo != null)
          cmd.Parameters.Add("p_protocolo", OracleType.VarChar).Value = pProtocolo;
        try
        {
          // The connection is opened only when needed but always closed in finally, so it is left
          // closed after the call.
          if (pConexao.State != ConnectionState.Open)
            pConexao.Open();
          cmd.ExecuteNonQuery();
          return true;
        }
        catch (OracleException)
        {
          // Oracle errors become false; other exceptions propagate to the caller.
          return false;
        }
        finally
        {
          pConexao.Close();
        }
      }
    }

    /// <summary>
    /// Returns the first column of the first row as text, or an empty string when no row matches
    /// (ExecuteScalar gives null) or the value is NULL. The SQL must use the four key placeholders.
    /// The connection is closed whether or not the query throws, and exceptions propagate.
    /// </summary>
    private string buscaXmlNota(string pSQL, object pNotaFiscal, string pSerie)
    {
      OracleConnection conexao = Classe.ConexaoBanco();
      try
      {
        using (OracleCommand cmd = new OracleCommand(pSQL, conexao))
        {
          adicionaChaveNota(cmd, pNotaFiscal, pSerie);
          if (conexao.State != ConnectionState.Open)
            conexao.Open();
          object valor = cmd.ExecuteScalar();
          return (valor == null || valor == DBNull.Value) ? string.Empty : valor.ToString();
        }
      }
      finally
      {
        conexao.Close();
      }
    }

    /// <summary>
    /// Builds an nfeProc document in this order: the fixed header with versao set to ide_verProc,
    /// the note XML with its UTF-8 declaration removed, the protNFe block cut from the service
    /// response, and the closing tag. The Replace only matches the declaration written exactly as
    /// shown, without a space before ?&gt;.
    /// </summary>
    private string ajustaXML(string xmlNota, string xmlResposta)
    {
      string xmlNotaProtocolada = "<?xml version=\"1.0\" encoding=\"UTF-8\" ?><nfeProc xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" versao=\"" + ide_verProc + "\" xmlns=\"http://www.portalfiscal.inf.br/nfe\">";
      //Busca o valor do protocolo e chave da NFe na string de resposta do xml
      int protStart = xmlResposta.IndexOf("<protNFe versao", 1);
      // +10 is the length of "</protNFe>", so the cut includes the closing tag. With the start at
      // 50 and the closing tag at 400, the end is 410 and characters 50 to 409 are taken. A
      // missing "<protNFe versao" gives -1 and the IndexOf call here throws.
      int protLast = xmlResposta.IndexOf("</protNFe>", protStart) + 10;
      string protocolo = xmlResposta.Substring(protStart, protLast - protStart);

      xmlNotaProtocolada = xmlNotaProtocolada + xmlNota.Replace("<?xml version=\"1.0\" encoding=\"UTF-8\"?>", "") + protocolo;
      xmlNotaProtocolada = xmlNotaProtocolada + "</nfeProc>";

      return xmlNotaProtocolada;
    }

    /// <summary>
    /// Rebuilds a protNFe element from a key-query response and wraps it with the stored note XML
    /// in the same nfeProc envelope as ajustaXML. Each value is cut by tag offsets: +7 for
    /// "&lt;nProt&gt;", +10 for "&lt;verAplic&gt;" and "&lt;dhRecbto&gt;", +8 for "&lt;digVal&gt;".
    /// </summary>
    private string ajustaXMLRetorno(string xmlNota, string xmlResposta, string pChaveNFE)
    {
      //Busca o numero do prrotocolo a o Id da NFe
      int protStartNumero = xmlResposta.IndexOf("<nProt>", 1) + 7;
      // Each closing-tag search starts from its opening match, so it finds the closing tag that
      // follows that opening tag.
      int protLastNumero = xmlResposta.IndexOf("</nProt>", protStartNumero);
      string protocoloNFeNumero = xmlResposta.Substring(protStartNumero, protLastNumero - protStartNumero);

      protStartNumero = xmlResposta.IndexOf("<verAplic>", 1) + 10;
      protLastNumero = xmlResposta.IndexOf("</verAplic>", protStartNumero);
      string verapp = xmlResposta.Substring(protStartNumero, protLastNumero - protStartNumero);

      protStartNumero = xmlResposta.IndexOf("<digVal>", 1) + 8;
      protLastNumero = xmlResposta.IndexOf("</digVal>", protStartNumero);
      string digVal = xmlResposta.Substring(protStartNumero, protLastNumero - protStartNumero);

      protStartNumero = xmlResposta.IndexOf("<dhRecbto>", 1) + 10;
      protLastNumero = xmlResposta.IndexOf("</dhRecbto>", protStartNumero);
      string dhEmi = xmlResposta.Substring(protStartNumero, protLastNumero - protStartNumero);

      // The element always carries tpAmb 1, cStat 100 and a fixed motive text. Its Id is "ID" plus
      // the protocol number, and chNFe is the key passed in, not one read from the response.
      string xmlretorno = "<protNFe versao=\"" + ide_verProc + "\">" +
                                                     "<infProt Id=\"ID" + protocoloNFeNumero + "\">" +
                                                     "<tpAmb>1</tpAmb>" +
                                                     "<verAplic>" + verapp + "</verAplic>" +
                                                     "<chNFe>" + pChaveNFE + "</chNFe>" +
                                                     "<dhRecbto>" + dhEmi + "</dhRecbto>" +
                                                     "<nProt>" + protocoloNFeNumero + "</nProt>" +
                                                     "<digVal>" + digVal + "</digVal>" +
                                                     "<cStat>100</cStat>" +
                                                     "<xMotivo>Autorizado o uso da NF-e</xMotivo>" +
                                                     "</infProt></protNFe>";


      // The envelope and the declaration stripping match ajustaXML.
      string xmlNotaProtocolada = "<?xml version=\"1.0\" encoding=\"UTF-8\" ?><nfeProc xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" versao=\"" + ide_verProc + "\" xmlns=\"http://www.portalfiscal.inf.br/nfe\">";
      xmlNotaProtocolada = xmlNotaProtocolada + xmlNota.Replace("<?xml version=\"1.0\" encoding=\"UTF-8\"?>", "") + xmlretorno;
      xmlNotaProtocolada = xmlNotaProtocolada + "</nfeProc>";

      return xmlNotaProtocolada;
    }
    /// <summary>
    /// Writes a JPEG barcode of a fixed text into codigo_barras_nfe of one fixed coml_nota row,
    /// using the same temporary-LOB steps as buscaNFe, and commits. Only a failure in the UPDATE is
    /// wrapped; earlier errors propagate from the handler.
    /// </summary>
    private void btteste_Click(object sender, EventArgs e)
    {
      Classe.Sessao = _sessaoAmbiente;
      OracleConnection objConnection = Classe.ConexaoBanco();
      objConnection.Open();

      OracleCommand cmd = new OracleCommand();
      cmd = objConnection.CreateCommand();
      OracleTransaction txn = objConnection.BeginTransaction();
      cmd.Transaction = txn;

      cmd.CommandText = "declare xx clob; yy blob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;  dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";
      cmd.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
      cmd.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output;
      cmd.ExecuteNonQuery();

      MemoryStream imagem;
      imagem = new MemoryStream();
      codBarraLote.Text = "42100911222333000181550040000000341233689484";
      this.ImgBarra.Image = this.codBarraLote.GetImage(ImageFormat.Jpeg);
      this.ImgBarra.Image.Save(imagem, ImageFormat.Jpeg);

      byte[] matriz01 = imagem.ToArray();

      OracleLob bCodBarras = null;
      // Index 1 is the temporary BLOB because tempblob was added second.
      bCodBarras = (OracleLob)cmd.Parameters[1].Value;
      bCodBarras.BeginBatch(OracleLobOpenMode.ReadWrite);
      bCodBarras.Write(matriz01, 0, matriz01.Length);
      bCodBarras.EndBatch();

      cmd.Parameters.Clear();
      cmd.CommandType = CommandType.Text;
      cmd.CommandText = "UPDATE coml_nota set codigo_barras_nfe= :blb" +
                        "  where empresa = 999 and filial = 0 and nota_fiscal = 34 and serie = '4'";
      cmd.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = bCodBarras;

      try
      {
        cmd.ExecuteNonQuery();
        txn.Commit();
      }
      catch (OracleException err)
      {
        throw new Exception("Erro na atualização do xml na nota ", err);
      }
      finally
      {
        cmd.Dispose();
        txn.Dispose();
        objConnection.Close();
      }
    }
    ////
    //// Gera o xml Temporario caso a nota está autorizada
    ////
    private bool geraXml(string pNotaFiscal, string pSerie, string pCaminho)
    {
      // Writes the stored XML_NFE of an authorized note to a file and returns true. It returns
      // false without writing when the note is not authorized, is not found or has empty XML,
      // since buscaXmlNota gives an empty string in each of these cases. For note "123" and series
      // "1", the file is _pastaNFE followed by "123_1.xml", so the folder value must already end
      // with its separator.
      string xml_nfe = buscaXmlNota("select XML_NFE "
                                      + "  from coml_nota  "
                                      + " where empresa = :p_empresa"
                                      + " and filial = :p_filial"
                                      + " and nota_fiscal = :p_nota_fiscal"
                                      + " and nfe_autorizada = 'S' and serie = :p_serie", pNotaFiscal, pSerie);
      if (xml_nfe.Length < 1)
      {
        pCaminho = "";
        return false;
      }
      pCaminho = _pastaNFE + pNotaFiscal + "_" + pSerie + ".xml";
      // FileMode.Create replaces an existing file of that name, and a StreamWriter with
      // Encoding.UTF8 writes a byte order mark first.
      FileStream fsNew = new FileStream(pCaminho, FileMode.Create);
      StreamWriter swOutput = new StreamWriter(fsNew, Encoding.UTF8);
      swOutput.Write(xml_nfe);
      swOutput.Flush();
      swOutput.Close();
      fsNew.Close();
      return true;
    }
    ////
    //// Gerar XML do lote de Backup
    ////
    private void btGerarLoteBackup_Click(object sender, EventArgs e)
    {
      // Joins the stored XML of authorized notes that are neither voided nor cancelled, for the
      // form's company, branch and _numeroSerie, into one enviNFe document and saves it where the
      // user chooses. With the initial box empty every such note is included, and the final number
      // is used only when an initial one is given.
      string notaInicial = txtNotaInicial.Text;
      string notaFinal = txtNotaFinal.Text;

      string sql = "SELECT xml_nfe " +
                   "  FROM coml_nota " +
                   " WHERE empresa = :p_empresa " +
                   "   AND filial = :p_filial " +
                   "   AND serie = :p_serie " +
                   "   AND NF_INUTILIZADA_DATA is null " +
                   "   and DATA_RETORNO_CANCTO_NFE is null " +
                   "   and nfe_autorizada = 'S'";

      DataSet dsDataSet = new DataSet();
      OracleDataAdapter oraDataAdapter = new OracleDataAdapter();
      string xmlLote = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><enviNFe xmlns=\"http://www.portalfiscal.inf.br/nfe\" versao=\"" + ide_verProc + "\">";


      OracleConnection objConnection = Classe.ConexaoBanco();
      try
      {
        // An initial number without a final one stops here before any query; the finally still
        // disposes the adapter, the data set and the connection.
        if (notaInicial != "")
        {
          if (notaFinal == "")
          {
            MessageBox.Show("Informe a Nota final para o intevalo", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            return;
          }
          // BETWEEN includes both ends, so 10 and 12 select notes 10, 11 and 12.
          sql = sql + " AND nota_fiscal between :p_nota_ini and :p_nota_fim";
        }
        oraDataAdapter.SelectCommand = new OracleCommand(sql, objConnection);

        oraDataAdapter.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
        oraDataAdapter.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value = _filial;
        oraDataAdapter.SelectCommand.Parameters.Add(":p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
        if (notaInicial != "")
        {
          // Convert.ToInt32 throws on non-numeric text, and the catch below reports that as a
          // search failure.
          oraDataAdapter.SelectCommand.Parameters.Add(":p_nota_ini", OracleType.Number, 8).Value = Convert.ToInt32(notaInicial);
          oraDataAdapter.SelectCommand.Parameters.Add(":p_nota_fim", OracleType.Number, 8).Value = Convert.ToInt32(notaFinal);
        }

        dsDataSet.Tables.Clear();
        // Fill opens and closes the connection itself when it is closed, so no explicit Open is
        // needed.
        oraDataAdapter.Fill(dsDataSet, "dados");
        int totalRegistros = dsDataSet.Tables["dados"].Rows.Count;
        if (totalRegistros > 0)
        {
          // The counter runs from 1, so the row index is iCount - 1.
          for (int iCount = 1; iCount <= totalRegistros; iCount++)
          {
            string xmlNota = dsDataSet.Tables["dados"].Rows[iCount - 1]["xml_nfe"].ToString();
            if (xmlNota.Length > 0)
            {
              // Both the ISO-8859-1 and the UTF-8 declarations are removed so that no nested note
              // keeps one, and each note starts on its own line inside enviNFe. Rows with empty
              // XML are skipped.
              xmlNota = xmlNota.Replace("<?xml version=\"1.0\" encoding=\"ISO-8859-1\"?>", "");

              xmlLote = xmlLote + "\n";
              xmlLote = xmlLote + xmlNota.Replace("<?xml version=\"1.0\" encoding=\"UTF-8\"?>", "");
            }
          }
        }
        else
        {
          MessageBox.Show("Nenhuma Nota Fiscal Encontrada.", "Relatório NFe", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
          return;
        }
      }
      catch (Exception erro)
      {
        MessageBox.Show("Não foi possível buscar a Nota Fiscal." +
          "\n" + "\n" + erro.Message.Trim()
          , "Geração de XML", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
        return;
      }
      finally
      {
        oraDataAdapter.Dispose();
        dsDataSet.Dispose();
        objConnection.Dispose();
      }
      // The root is closed only after a successful query; the error and empty-result paths have
      // already returned.
      xmlLote = xmlLote + "</enviNFe>";

      DialogoBox.FileName = "*.xml";
      DialogoBox.Filter = "Arquivos XML |*.xml";
      DialogoBox.InitialDirectory = _pastaNFE;

      // The file is written only when the user confirms with a non-empty name, and FileMode.Create
      // replaces an existing file.
      if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK)
      {
        if (DialogoBox.FileName.Length > 0)
        {
          FileStream fsNew = new FileStream(DialogoBox.FileName, FileMode.Create);
          StreamWriter swOutput = new StreamWriter(fsNew, Encoding.UTF8);
          swOutput.Write(xmlLote);
          swOutput.Flush();
          swOutput.Close();
          fsNew.Close();
          MessageBox.Show("Arquivo XML da NFe gerado com sucesso na pasta " + _pastaNFE);
        }
      }
    }
  }
}
