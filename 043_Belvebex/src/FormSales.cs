/*
 * Pulls sales orders from a remote HTTP API into Oracle tables and reports their ERP state back to
 * the API with PATCH requests. buscar_pedidos_online fetches orders for one company document at
 * remote status 3 and writes a header row into COML_PEDIDO_ONLINE plus one row per item into
 * COML_PEDIDO_ONLINE_ITENS. If any item insert fails, it deletes what it wrote; otherwise it
 * patches the order to status 4. envia_pedidos_online then reads orders at status 4, looks up the
 * ERP order, its situation and invoice, and patches a matching status back. Both methods share the
 * members url_pedido, token, _empresa and Classe. envia_pedidos_online skips any order with no
 * local row, so it only reports on orders that buscar_pedidos_online has already imported.
 */
namespace Belvebex
{
 using ClasseBelvebex;
 using C1.Win.C1FlexGrid;
 using System;
 using System.Data;
 using System.Data.OracleClient;
 using System.Threading.Tasks;
 using Telerik.WinControls;
 using Telerik.WinControls.UI;
 using System.Net;
 using System.Net.Http;
 using Newtonsoft.Json;
 using System.Net.NetworkInformation;
 using Newtonsoft.Json.Linq;
 using System.Net.Http.Headers;
 using Microsoft.VisualBasic;
 using _Frm = Telerik.WinControls.UI;
 using System.Windows.Forms;

 public partial class FormSales : Form
 {
   /// <summary>
   /// Doubles every single quote so the value can sit inside a quoted SQL literal, so a'b becomes
   /// a''b. Null passes through as null, and string concatenation then turns it into an empty
   /// literal ''.
   /// </summary>
   private static string escapa_aspas_sql(string valor)
   {
      return valor == null ? null : valor.Replace("'", "''");
   }

   /// <summary>
   /// Checks values that are spliced into SQL text without quotes and throws if one is not a plain
   /// number.
   /// </summary>
   private static string numero_sql(object valor)
   {
      string texto = Convert.ToString(valor);
      // Accepts an optional sign, then digits with an optional fractional part or a leading-dot
      // fraction, then an optional exponent, with whitespace allowed at either end. "12", "-3.5",
      // ".5" and "1e3" pass. "1,5", "abc" and the empty string that Convert.ToString gives for
      // null all fail.
      if (texto == null || !System.Text.RegularExpressions.Regex.IsMatch(texto, @"\A\s*[+-]?(\d+(\.\d*)?|\.\d+)([eE][+-]?\d+)?\s*\z"))
      {
         throw new FormatException("Valor numérico inválido: " + texto);
      }
      // Returns the original text unchanged, including any surrounding whitespace, so SQL receives
      // exactly what passed the check.
      return texto;
   }

   /// <summary>
   /// Imports the remote orders at status 3 that belong to the company document cnpj. Each order
   /// goes through these steps: resolve the client, skip it if already imported, insert header and
   /// items, roll back on an item failure, then patch the remote status. The method returns
   /// nothing, and errors are reported with message boxes.
   /// </summary>
   public void buscar_pedidos_online(string cnpj)
   {
      // Both calls run before any request is made, so their effects happen even when the API
      // returns no orders.
      this.envia_clientes("S");
      this.apaga_tabela_precos_produtos();

      string url_get = "";
      string v_url = "";
      // Percent-encoded fragments that are concatenated around each key, constraint type and value
      // to form the constraints query parameter. _fim joins one constraint to the next, and
      // _fim_tipo closes the list.
      string _url = "?constraints=%5B%7B%22key%22%3A%22";
      string _key = "";
      string _endurl = "%22%2C%22constraint_type%22%3A%22";
      string _constraint_type = "";
      string _next = "%22%2C%22value%22%3A%22";
      string _value = "";
      string _fim = "%22%7D%2C%7B%22key%22%3A%22";
      string _fim_tipo = "%22%7D%5D"; 

      // One _constraint_type variable serves all three filters, so each of them uses "equals".
      _key = "docto_empresa";
      _constraint_type = "equals";
      _value = cnpj;
      string _key_status = "status";
      _constraint_type = "equals";
      string _value_status = "3";
      string _key_tipo = "tipo";
      _constraint_type = "equals";
      string _value_tipo = "P"; 
      // Produces three constraints: docto_empresa equals cnpj, status equals 3, and tipo equals P.
      // The values are inserted verbatim, with no further encoding.
      _url = "?constraints=%5B%7B%22key%22%3A%22" + 
                            _key + _endurl + 
                            _constraint_type + _next + 
                            _value + _fim + 
                            _key_status + _endurl + 
                            _constraint_type + _next + 
                            _value_status + _fim +
                            _key_tipo + _endurl + 
                            _constraint_type + _next + 
                            _value_tipo + 
                            _fim_tipo; 
      
      url_get = url_pedido + _url;
      var keyByteArray = System.Text.Encoding.ASCII.GetBytes(token);
      // ServicePointManager settings are static, so this changes the allowed protocols for every
      // later connection in the process, not just this client.
      System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls | System.Net.SecurityProtocolType.Tls11 | System.Net.SecurityProtocolType.Tls12;
      var httpClient = new HttpClient();
      httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
      // Blocking on .Result makes the call synchronous. A transport failure surfaces as an
      // exception that ends the method. The body is read and deserialized without checking the
      // HTTP status, so json.response.results must be present for the loop to start.
      var httpResponse = httpClient.GetAsync(url_get);
      
      var apiResponse = httpResponse.Result.Content.ReadAsStringAsync().Result;
      belvebex.pedido_sales.Rootobject json = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.pedido_sales.Rootobject>(apiResponse);
      belvebex.pedido_sales.Result[] Itens = json.response.results;

      foreach (belvebex.pedido_sales.Result item in Itens)
      {
          // v_cod_cliente is a member rather than a local, so it is cleared for each order to keep
          // the previous order's client from carrying over.
          v_cod_cliente = "";
          v_cod_cliente = Classe.DBRetornaValor(@" select to_char(codigo) from v_coml_cliente " +
                                                " where cpf_cnpj = '" + escapa_aspas_sql(item.docto_cliente) + "' " +
                                                " and rownum = 1");
          // When no client matches the document, busca_cliente_inserir_belvebex runs with the
          // document and name. The next test reads v_cod_cliente again after that call.
          if (v_cod_cliente.Length == 0)
          {
            this.busca_cliente_inserir_belvebex(item.docto_cliente, item.cliente, ""); 
          }

          // If the client code is still empty, the else branch shows a message and breaks, which
          // stops the remaining orders in this response as well.
          if (v_cod_cliente.Length > 0)
          {
              string v_cod_repres = "";
              string id_integracao_api = "";
              string v_pedido_integrado = "N";
              int v_erro_proc = 0;
              v_cod_repres = "";
              // Representative lookup with two fallbacks. It first tries the order's
              // representative document, then the parameter function with '355', and finally the
              // literal "1".
              v_cod_repres = Classe.DBRetornaValor(@" select to_char(codigo)  from sist_correntista " +
                                                  "  where cpf_cnpj = '" + escapa_aspas_sql(item.docto_repres) + "' " +
                                                  "  and rownum = 1"); 
              if (v_cod_repres.Length == 0)
              {
                v_cod_repres = Convert.ToString(Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + _empresa + ", " + _filial + ", '355', '1') from dual"));
              }
              if (v_cod_repres.Length == 0)
              {
                v_cod_repres = "1";
              }
              id_integracao_api = item.codigo;
              v_pedido_integrado = "N";
              // Returns the stored pedido_cliente when a row for this API code exists in the
              // company. For code "1234" with a row present it returns "1234"; with no row it
              // returns something other than "1234". The comparison below uses this to detect an
              // order that is already imported.
              v_pedido_integrado = Classe.DBRetornaValor(@" select nvl(pedido_cliente, 'N') from coml_pedido_online " +
                                                        "  where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                        "  and empresa = " + _empresa);
              v_erro_proc = 0;
              // Only an order with no existing row is inserted. Already-imported orders fall
              // through to the status patch, so an order whose earlier patch failed gets patched
              // again on the next run.
              if (v_pedido_integrado != id_integracao_api.ToString())
              {
                  // inserindo cabecalho
                  string v_nr_lote_btn = Classe.DBRetornaValor(@" select to_char(max(nvl(pedido,0)) + 1)  from coml_pedido_online " +
                                                               " where empresa = " + _empresa);
                 if (v_nr_lote_btn.Length == 0)
                 {
                     v_nr_lote_btn = "1";
                 } 
                 // The client's own price table is the default, with a null table returning "0"
                 // through nvl.
                 string v_tabela_it = string.Empty;
                 v_tabela_it = Classe.DBRetornaValor(@" select to_char(nvl(tabela_preco,0)) from v_coml_cliente " +
                                                     " where cpf_cnpj = '" + escapa_aspas_sql(item.docto_cliente) + "' " +
                                                     " and rownum = 1");

                 try
                 {
                    // An order table other than "0" replaces the client's table. "0" keeps the
                    // client's value, or uses "0" if the client had none. An empty string keeps
                    // the client's value as it is. A null field throws at .Length, and the catch
                    // then sets "0" even if the client had a table.
                    if (item.codigo_tabela_precos.Length > 0)
                    { 
                        if (item.codigo_tabela_precos != "0")
                        {
                            v_tabela_it = item.codigo_tabela_precos;
                        }
                        else if (v_tabela_it.Length == 0)
                        {
                            v_tabela_it = "0";
                        }
                    }
                 }
                 catch
                 {
                    v_tabela_it = "0";
                 }

                 // Each optional numeric field defaults to "0". A null field throws
                 // NullReferenceException at .Length, the empty catch swallows it, and the default
                 // stays.
                 var v_peso_bruto = "0";
                 try
                 {
                    if (item.peso_bruto.Length > 0)
                    { v_peso_bruto = item.peso_bruto; }
                 }
                 catch { }

                 var v_peso_liquido = "0";
                 try
                 {
                    if (item.peso_liquido.Length > 0)
                    { v_peso_liquido = item.peso_liquido; }
                 }
                 catch { }

                 var v_per_desconto_total = "0";
                 try
                 {
                    if (item.perc_desconto_total.Length > 0)
                    { v_per_desconto_total = item.perc_desconto_total; }
                 }
                 catch { }

                 var v_vlr_desconto_total = "0";
                 try
                 {
                    if (item.valor_desconto_total.Length > 0)
                    { v_vlr_desconto_total = item.valor_desconto_total; }
                 }
                 catch { }

                 // Builds the header insert. Emission and forecast dates go in as ddMMyyyy text
                 // literals. MESA receives the API code through numero_sql, so a non-numeric code
                 // throws FormatException here, uncaught, before anything is written. The other
                 // constants are fixed for every imported header.
                 v_url = "Insert into COML_PEDIDO_ONLINE(EMPRESA, PEDIDO, ORIGEM, REPRES, DATA_EMISSAO, " +
                             "DATA_CADASTRO, CODIGO_CLIENTE, RAZAO_SOCIAL, TIPO_FRETE, CONDICAO_PAGTO, USUARIO, " +
                             "SITUACAO, OBS, PEDIDO_CLIENTE, " +
                             "PRAZO, TIPO, NUMERO_ITENS_ONLINE, MESA, idsales, peso_bruto, peso_liquido, perc_desconto_total, valor_desconto_total, tabela_valores, previsao_entrega, data_integrado) " + 
                            " VALUES (" +
                               _empresa + ", " + v_nr_lote_btn + " , 'W', " + v_cod_repres + ", " +
                             "'" + item.emissao.ToString("ddMMyyyy") + "' , " +
                             "'" + item.emissao.ToString("ddMMyyyy") + "', " + v_cod_cliente + ", 'Cliente Pedido Online',  'CIF', " +
                             "'" + escapa_aspas_sql(item.codigo_forma_pagamento) + "', 25, 1, " +
                             "'" + escapa_aspas_sql(item.observacao) + "', '" + escapa_aspas_sql(id_integracao_api) + "',  " +
                             "'" + escapa_aspas_sql(item.prazo_desc) + "', " +
                             "'" + escapa_aspas_sql(item.tipo_controle) + "', 99, " + numero_sql(id_integracao_api) + ",'" + escapa_aspas_sql(item._id) + "'," +
                             "" + numero_sql(v_peso_bruto) + "," + numero_sql(v_peso_liquido) + "," + numero_sql(v_per_desconto_total) + "," + numero_sql(v_vlr_desconto_total) + "," +
                             "" + numero_sql(v_tabela_it) + ", '" + item.data_prevista.ToString("ddMMyyyy") + "', sysdate)";

                 // The connection and command come from Classe. A failed insert is shown to the
                 // user and sets v_erro_proc, which blocks the item inserts and the status patch
                 // below.
                 var _cn1 = this.Classe.ConexaoBanco(); // conexao com o banco 
                 var _cmd1 = this.Classe.ConexaoComando(v_url);
                 try
                 {
                     _cmd1.Connection = _cn1;
                     _cmd1.CommandType = System.Data.CommandType.Text;
                     _cn1.Open();
                     _cmd1.ExecuteNonQuery();
                     _cn1.Close();
                 }
                 catch (Exception ex)
                 {
                     MessageBox.Show("Erro: 1" + ex);
                     _cmd1.Dispose();
                     _cn1.Dispose();
                     _cn1.Close();
                     v_erro_proc = 1;
                 };
                 _cmd1.Dispose();
                 _cn1.Dispose();
                 _cn1.Close();
                 // Records whether the header row was written, so the cleanup below deletes only
                 // when there is a header of its own to remove.
                 bool v_cabecalho_ok = v_erro_proc == 0;
                 // inserindo itens
                 _key = "pedido";
                 _constraint_type = "equals";
                 _value = item._id;
                 _url = "?constraints=%5B%7B%22key%22%3A%22" +
                         _key + _endurl + 
                         _constraint_type + _next + 
                         _value + 
                         _fim_tipo; 
 
                 url_get = url_pedido_itens + _url;
                 var keyByteArray1 = System.Text.Encoding.ASCII.GetBytes(token);
                 System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls | System.Net.SecurityProtocolType.Tls11 | System.Net.SecurityProtocolType.Tls12;
                 var httpClient1 = new HttpClient();
                 httpClient1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                 var httpResponse1 = httpClient1.GetAsync(url_get);


                 // This is the same blocking pattern as the order fetch. The item list is read
                 // from jsonIten.response.results.
                 var apiResponse1 = httpResponse1.Result.Content.ReadAsStringAsync().Result;
                 belvebex.pedido_itens_sales.Rootobject jsonIten = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.pedido_itens_sales.Rootobject>(apiResponse1);
                 belvebex.pedido_itens_sales.Result[] ItensIten = jsonIten.response.results;

                 foreach (belvebex.pedido_itens_sales.Result itemIten in ItensIten)
                 {
                    // Stops at the first failure. If the header insert failed, no item is inserted
                    // at all.
                    if (v_erro_proc != 0) break;
                    // The same null-tolerant defaults as the header. obs defaults to a single
                    // space rather than "0".
                    var v_peso_bruto_i = "0";
                    try
                    {
                       if (itemIten.peso_bruto.Length > 0)
                       { v_peso_bruto_i = itemIten.peso_bruto; }
                    }
                    catch { }

                    var v_peso_liquido_i = "0";
                    try
                    {
                       if (itemIten.peso_liquido.Length > 0)
                       { v_peso_liquido_i = itemIten.peso_liquido; }
                    }
                    catch { }

                    var v_per_desconto = "0";
                    try
                    {
                       if (itemIten.perc_desconto.Length > 0)
                       { v_per_desconto = itemIten.perc_desconto; }
                    }
                    catch { }
                    
                    var v_obs = " ";
                    try
                    {
                       if (itemIten.obs.Length > 0)
                       { v_obs = itemIten.obs; }
                    }
                    catch { }

                    // Items link to the header through EMPRESA and the PEDIDO number just used for
                    // the header. The stored description joins desc_produto and descricao with a
                    // space, and the remaining descriptive columns get fixed placeholders.
                    v_url = "Insert into COML_PEDIDO_ONLINE_ITENS(EMPRESA, PEDIDO, PRODUTO,DESCRICAO_PRODUTO, NM_FANTASIA_PRODUTO, TAMANHO, " +
                             "COR_FUNDO,COR_IMPRESSAO, MODELO, QTDE, PRECO_UNITARIO, VALOR_ITEM, SEQUENCIA, PERC_DESCONTO, " +
                             "peso_bruto, peso_liquido, preco_venda, obs) " +
                            " VALUES (" +
                          _empresa + ", " + v_nr_lote_btn + " , " +
                           "'" + escapa_aspas_sql(itemIten.codigo_produto) + "', '" + escapa_aspas_sql(itemIten.desc_produto) + " " + escapa_aspas_sql(itemIten.descricao) + "', " +
                           "'.', 'P', 'P', 'P', 'P', " +
                           "" + numero_sql(itemIten.qtde) + ", " + numero_sql(itemIten.valor_unitario) + " , " + numero_sql(itemIten.valor_total) + ", " +
                           "" + numero_sql(itemIten.sequencia) + "," + numero_sql(v_per_desconto) + ", " + numero_sql(v_peso_bruto_i) + ", " + numero_sql(v_peso_liquido_i) + ", " + numero_sql(itemIten.preco_venda) + "," +
                           "'" + escapa_aspas_sql(v_obs) + "')";

                    // Each item uses its own connection. An error names the product in the message
                    // box and sets v_erro_proc, which ends the item loop on its next pass.
                    var _cn2 = this.Classe.ConexaoBanco(); // conexao com o banco 
                    var _cmd2 = this.Classe.ConexaoComando(v_url);
                    try
                    {
                       _cmd2.Connection = _cn2;
                       _cmd2.CommandType = System.Data.CommandType.Text;
                       _cn2.Open();
                       _cmd2.ExecuteNonQuery();
                       _cn2.Close();
                    }
                    catch (Exception ex)
                    {
                       MessageBox.Show("Erro: 2 - Prod " + itemIten.codigo_produto + " Erro:" + ex);
                       _cmd2.Dispose();
                       _cn2.Dispose();
                       _cn2.Close();
                       v_erro_proc = 1;
                    };
                    _cmd2.Dispose();
                    _cn2.Dispose();
                    _cn2.Close();
                 }
                 // Cleanup runs when an item failed after a successful header. It removes the
                 // items first and then the header, using bound parameters. The header delete also
                 // matches pedido_cliente, so only the row for this API code is removed even if
                 // the number is shared.
                 if (v_erro_proc != 0 && v_cabecalho_ok)
                 {
                    var _cn3 = this.Classe.ConexaoBanco(); // conexao com o banco 
                    var _cmd3 = this.Classe.ConexaoComando("delete from COML_PEDIDO_ONLINE_ITENS where empresa = :empresa and pedido = :pedido");
                    _cmd3.Parameters.AddWithValue("empresa", _empresa);
                    _cmd3.Parameters.AddWithValue("pedido", v_nr_lote_btn);
                    try
                    {
                       _cmd3.Connection = _cn3;
                       _cmd3.CommandType = System.Data.CommandType.Text;
                       _cn3.Open();
                       _cmd3.ExecuteNonQuery();
                       // The same command is reused. empresa and pedido stay bound, and
                       // pedido_cliente is added for the second statement.
                       _cmd3.CommandText = "delete from COML_PEDIDO_ONLINE where empresa = :empresa and pedido = :pedido and pedido_cliente = :pedido_cliente";
                       _cmd3.Parameters.AddWithValue("pedido_cliente", id_integracao_api);
                       _cmd3.ExecuteNonQuery();
                    }
                    catch (Exception ex)
                    {
                       // A failed cleanup is only reported, so rows may remain. v_erro_proc stays
                       // 1, so no status patch is sent for this order.
                       MessageBox.Show("Erro: 3" + ex);
                    }
                    finally
                    {
                       _cmd3.Dispose();
                       _cn3.Dispose();
                    }
                 }
              }
              
              // Checks again that the local row now exists, whether just inserted or imported
              // earlier, before the remote order is marked as integrated.
              if (v_erro_proc == 0) 
              {
                v_pedido_integrado = Classe.DBRetornaValor(@" select nvl(pedido_cliente, 'N') from coml_pedido_online " +
                                                             " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                             " and empresa = " + _empresa);
                if (v_pedido_integrado == id_integracao_api.ToString())
                {
                  // The patch targets the order resource by appending its _id to url_pedido.
                  v_url = url_pedido + item._id;
                  System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls | System.Net.SecurityProtocolType.Tls11 | System.Net.SecurityProtocolType.Tls12;

                  belvebex.pedido_sales.Altera_Status oJsonObjectSatatus = new belvebex.pedido_sales.Altera_Status();
                  oJsonObjectSatatus.situacao = "Integrado";
                  // Status 4 moves the order out of the status-3 filter used by this method and
                  // into the filter read by envia_pedidos_online.
                  oJsonObjectSatatus.status = 4;

                  string sJSONResponse1 = JsonConvert.SerializeObject(oJsonObjectSatatus);
                  var postData = new StringContent(sJSONResponse1, System.Text.Encoding.UTF8, "application/json");

                  // HTTPCLIENT
                  var httpClient2 = new HttpClient();

                        try
                        {
                            httpClient2.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            httpClient2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                       // Sends a PATCH built from HttpMethod with a JSON body, blocking on
                       // .Result.
                       HttpRequestMessage request = new HttpRequestMessage(new HttpMethod("PATCH"), v_url) { Content = postData };
                       Task<HttpResponseMessage> response = httpClient2.SendAsync(request);
                       var apiResponse2 = "";
                       // Both branches read the body and no message is shown. If the server
                       // rejects the patch, the order stays at its remote status and the next run
                       // retries the patch through the already-imported path.
                       if (response.Result.IsSuccessStatusCode)
                       {
                          try
                          {
                             apiResponse2 = response.Result.Content.ReadAsStringAsync().Result;
                          }
                          catch
                          {
                          }
                       }
                       else
                       {
                          try
                          {
                             apiResponse2 = response.Result.Content.ReadAsStringAsync().Result;
                          }
                          catch
                          {
                          }
                       }
                    }
                    finally
                    {
                       httpClient2.Dispose();
                    };
                 }
              }
           }
           else
           {
              // Shown when the client still cannot be resolved. The break ends processing of the
              // whole response.
              MessageBox.Show("Cliente não encontrado.");
              break;
           }
        }
   }

   /// <summary>
   /// For orders at remote status 4 that already have a local row, reads the ERP order's situation,
   /// invoice number and invoice date. It then patches a matching situation and status back to the
   /// API, one request per order.
   /// </summary>
   public void envia_pedidos_online(string cnpj)
   {
      // Runs before the fetch, whatever the API returns.
      this.envia_produtos("SINCRONIZA");
      
      string url_get = "";
      string v_url = "";
      string _url = "?constraints=%5B%7B%22key%22%3A%22";
      string _key = "";
      string _endurl = "%22%2C%22constraint_type%22%3A%22";
      string _constraint_type = "";
      string _next = "%22%2C%22value%22%3A%22";
      string _value = "";
      string _fim = "%22%7D%2C%7B%22key%22%3A%22";
      string _fim_tipo = "%22%7D%5D"; 

      // Same constraint building as the import, but status 4 selects orders that the import has
      // already patched.
      _key = "docto_empresa";
      _constraint_type = "equals";
      _value = cnpj;
      string _key_status = "status";
      _constraint_type = "equals";
      string _value_status = "4";
      string _key_tipo = "tipo";
      _constraint_type = "equals";
      string _value_tipo = "P"; 
      _url = "?constraints=%5B%7B%22key%22%3A%22" + 
                            _key + _endurl + 
                            _constraint_type + _next + 
                            _value + _fim + 
                            _key_status + _endurl + 
                            _constraint_type + _next + 
                            _value_status + _fim +
                            _key_tipo + _endurl + 
                            _constraint_type + _next + 
                            _value_tipo + 
                            _fim_tipo; 
      
      url_get = url_pedido + _url;
      var keyByteArray = System.Text.Encoding.ASCII.GetBytes(token);
      // Three assignments in a row. The last one leaves only Tls12 enabled for this fetch, and it
      // also affects every other connection in the process.
      System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls | System.Net.SecurityProtocolType.Tls11 | System.Net.SecurityProtocolType.Tls12;
      System.Net.ServicePointManager.Expect100Continue = true;
      System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
      var httpClient = new HttpClient();
      httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
      var httpResponse = httpClient.GetAsync(url_get);
      
      var apiResponse = httpResponse.Result.Content.ReadAsStringAsync().Result;
      belvebex.pedido_sales.Rootobject json = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.pedido_sales.Rootobject>(apiResponse);
      belvebex.pedido_sales.Result[] Itens = json.response.results;

      foreach (belvebex.pedido_sales.Result item in Itens)
      {
        // Orders without a local row fail this comparison and are skipped without any message.
        string id_integracao_api = item.codigo;
        string v_pedido_integrado = "N";
        v_pedido_integrado = Classe.DBRetornaValor(@"select nvl(pedido_cliente, 'N') from coml_pedido_online " +
                                                  " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                  " and empresa = " + _empresa);
        if (v_pedido_integrado == id_integracao_api.ToString())
        {
            // ERP order number and branch are read from the local row. They key the order, invoice
            // and date lookups below.
            string nr_pedido_erp = Classe.DBRetornaValor(@" select pedido_erp from coml_pedido_online " +
                                                         " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                         " and empresa = " + _empresa);
            string v_filial_pedido = Classe.DBRetornaValor(@" select to_char(filial_pedido) from coml_pedido_online " +
                                                         " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                         " and empresa = " + _empresa);
            // ERP order situation, expected as a code from "0" to "9". An order that is missing
            // gives a value matching none of the branches below, so the defaults are sent.
            string v_situacao_pedido = Classe.DBRetornaValor(@" select to_char(situacao) from coml_pedido " +
                                                         " where pedido = '" + escapa_aspas_sql(nr_pedido_erp) + "' " +
                                                         " and filial = " + v_filial_pedido + 
                                                         " and empresa = " + _empresa);
            // Invoice number from an active note (situacao 0) in branches below 500.
            string v_nr_nottafiscal = Classe.DBRetornaValor(@" select to_char(nota_fiscal) from coml_nota " +
                                                            " where pedido = '" + escapa_aspas_sql(nr_pedido_erp) + "' " +
                                                            " and filial_pedido = " + v_filial_pedido + 
                                                            " and empresa = " + _empresa + 
                                                            " and situacao = 0 " +
                                                            " and filial < 500 ");
            string v_situacao_pedido_online = Classe.DBRetornaValor(@" select to_char(situacao) from coml_pedido_online " +
                                                                     " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                                     " and empresa = " + _empresa);
            string v_motivo_recusa = Classe.DBRetornaValor(@" select to_char(nvl(obs_financeiro,'.')) from coml_pedido_online " +
                                                           " where pedido_cliente = '" + escapa_aspas_sql(id_integracao_api) + "' " +
                                                           " and empresa = " + _empresa);
            // A local situation of "3" overrides the ERP situation with "R", which selects the
            // refusal branch below and its stored reason.
            if(v_situacao_pedido_online == "3")
            {
               v_situacao_pedido = "R";
            }
            v_url = url_pedido + item._id;
            // Widens the static protocol setting again, so later requests in this loop and
            // elsewhere allow all three TLS versions.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls | System.Net.SecurityProtocolType.Tls11 | System.Net.SecurityProtocolType.Tls12;

            belvebex.pedido_sales.Altera_Status oJsonObjectSatatus = new belvebex.pedido_sales.Altera_Status();
           oJsonObjectSatatus.situacao = "Integrado";
           oJsonObjectSatatus.status = 4;
           // Defaults used when the ERP situation matches no branch: Integrado, status 4, and no
           // invoice date.
           oJsonObjectSatatus.faturamento = "";
           DateTime v_dt_faturamento = DateTime.Now;
               try
               {
                   // The invoice date is parsed with Convert.ToDateTime and sent with seconds
                   // forced to zero and a fixed -0300 offset, so a time of 14:30 becomes
                   // "...T14:30:00.000-0300". A parse failure clears the field.
                   string v_dt_nota_fiscal = Classe.DBRetornaValor(@" select to_char(emissao) from coml_nota " +
                                                                    " where pedido = '" + escapa_aspas_sql(nr_pedido_erp) + "' " +
                                                                    " and filial_pedido = " + v_filial_pedido + 
                                                                    " and empresa = " + _empresa + 
                                                                    " and situacao = 0 " +
                                                                    " and filial < 500 ");
                   if (v_dt_nota_fiscal.Length > 0)
                   { v_dt_faturamento = Convert.ToDateTime(v_dt_nota_fiscal);
                   oJsonObjectSatatus.faturamento = v_dt_faturamento.ToString("yyyy-MM-ddTHH:mm") + ":00.000-0300"; }
               }
               catch
               {
                   oJsonObjectSatatus.faturamento = "";
               }
               // When branches below 500 give no date, the lookup is repeated for branches 500 and
               // above.
               if (oJsonObjectSatatus.faturamento.Length == 0)
               {
                   try
                    {
                        string v_dt_nota_fiscal = Classe.DBRetornaValor(@" select to_char(emissao) from coml_nota " +
                                                                        " where pedido = '" + escapa_aspas_sql(nr_pedido_erp) + "' " +
                                                                        " and filial_pedido = " + v_filial_pedido + 
                                                                        " and empresa = " + _empresa + 
                                                                        " and situacao = 0 " +
                                                                        " and filial >= 500 ");
                        if (v_dt_nota_fiscal.Length > 0)
                        { v_dt_faturamento = Convert.ToDateTime(v_dt_nota_fiscal);
                        oJsonObjectSatatus.faturamento = v_dt_faturamento.ToString("yyyy-MM-ddTHH:mm") + ":00.000-0300"; }
                        // Reached when that lookup and parse succeed, whether or not a date was
                        // found. The invoice number is then reported as "0" instead of the number
                        // from the branch-below-500 lookup.
                        v_nr_nottafiscal = "0";
                    }
                    catch
                    {
                        oJsonObjectSatatus.faturamento = "";
                    }
                }
           // An empty date becomes null instead of an empty string before serialization.
           if (oJsonObjectSatatus.faturamento.Length == 0)
           { oJsonObjectSatatus.faturamento = null; }
           if (v_nr_nottafiscal.Length == 0)
           { v_nr_nottafiscal = "0"; }
           // Mapping of ERP situations: "0", "4", "5" and "6" send Integrado with status 4; "1",
           // "9" and "R" send Cancelado with status 1; "2", "3", "7" and "8" send Faturado with
           // status 2. Each also sets its own situacao_belvebex text.
           if (v_situacao_pedido == "0")
           {
               oJsonObjectSatatus.situacao = "Integrado";
               oJsonObjectSatatus.situacao_belvebex = "Recebido";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 4;
           }
           if (v_situacao_pedido == "1")
           {
               oJsonObjectSatatus.situacao = "Cancelado";
               oJsonObjectSatatus.situacao_belvebex = "Cancelado";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 1;
           }
           // Only "2" and "3" send an invoice number, and that number is "0" when none was found.
           if (v_situacao_pedido == "2")
           {
               oJsonObjectSatatus.situacao = "Faturado";
               oJsonObjectSatatus.situacao_belvebex = "Faturado";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.nota_fiscal = v_nr_nottafiscal;
               oJsonObjectSatatus.status = 2;
           }
           if (v_situacao_pedido == "3")
           {
               oJsonObjectSatatus.situacao = "Faturado";
               oJsonObjectSatatus.situacao_belvebex = "Faturado Parcial";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.nota_fiscal = v_nr_nottafiscal;
               oJsonObjectSatatus.status = 2;
           }
           if (v_situacao_pedido == "4")
           {
               oJsonObjectSatatus.situacao = "Integrado";
               oJsonObjectSatatus.situacao_belvebex = "Bloqueado";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 4;
           }
           if (v_situacao_pedido == "5")
           {
               oJsonObjectSatatus.situacao = "Integrado";
               oJsonObjectSatatus.situacao_belvebex = "Em Produção";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 4;
           }
           if (v_situacao_pedido == "6")
           {
               oJsonObjectSatatus.situacao = "Integrado";
               oJsonObjectSatatus.situacao_belvebex = "Produzido";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 4;
           }
           if (v_situacao_pedido == "7")
           {
               oJsonObjectSatatus.situacao = "Faturado";
               oJsonObjectSatatus.situacao_belvebex = "Expedição";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 2;
           }
           if (v_situacao_pedido == "8")
           {
               oJsonObjectSatatus.situacao = "Faturado";
               oJsonObjectSatatus.situacao_belvebex = "Embarcado";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 2;
           }
           if (v_situacao_pedido == "9")
           {
               oJsonObjectSatatus.situacao = "Cancelado";
               oJsonObjectSatatus.situacao_belvebex = "Devolvido";
               oJsonObjectSatatus.pedido_belvebex = nr_pedido_erp;
               oJsonObjectSatatus.status = 1;
           }
           // A refusal appends the stored obs_financeiro reason, which is "." when empty. It does
           // not set pedido_belvebex.
           if (v_situacao_pedido == "R")
           {
               oJsonObjectSatatus.situacao = "Cancelado";
               oJsonObjectSatatus.situacao_belvebex = "Recusado " + v_motivo_recusa;
               oJsonObjectSatatus.status = 1;
           }
            string sJSONResponse1 = JsonConvert.SerializeObject(oJsonObjectSatatus);
          var postData = new StringContent(sJSONResponse1, System.Text.Encoding.UTF8, "application/json");

          // HTTPCLIENT
          var httpClient2 = new HttpClient();

          try
          {
              httpClient2.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
              httpClient2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
              // Same PATCH pattern as the import. The response is read and discarded, so a
              // rejected update gives no message and is sent again on the next run while the order
              // stays at status 4.
              HttpRequestMessage request = new HttpRequestMessage(new HttpMethod("PATCH"), v_url) { Content = postData };
              Task<HttpResponseMessage> response = httpClient2.SendAsync(request);
              var apiResponse2 = "";

              if (response.Result.IsSuccessStatusCode)
              {
                  try
                  {
                      apiResponse2 = response.Result.Content.ReadAsStringAsync().Result;
                  }
                     catch
                     {
                     }
              }
              else
              {
                  try
                  {
                      apiResponse2 = response.Result.Content.ReadAsStringAsync().Result;
                  }
                     catch
                     {
                     }
              }
           }
           finally
           {
              httpClient2.Dispose();
           };
         }
      }
   }
 }
}
