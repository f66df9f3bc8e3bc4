/*
 * Loads counter readings from text files in a folder whose path comes from a parameter query. It
 * keeps the readings of a chosen month that have no reading row yet, and turns each one into a
 * Carga filled with contract data looked up by serial number. ControllerPrint runs this read,
 * filter and lookup chain and returns the Carga list for display. ImportValues then writes that
 * list, first as one row per item in COML_CONTRATO_LEITURA_CARGA and then as an insert or a
 * user-confirmed update in COML_CONTRATO_LEITURA. All queries go through one BancoDados instance,
 * and failures are reported by message box and a 1-based item position.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Linq;
using System.IO;
using System.Data.OracleClient;
using _02259.Model;
using System.Windows.Forms;
using ClasseBelvebex;

namespace _02259
{
    class ControllerCarga
    {
        /// <summary>
        /// Holds the current text line of the file being read; only ReadArchives uses it.
        /// </summary>
        private String line;
        private BancoDados _db;
        /// <summary>
        /// ReadArchives appends Leitura records to this list and returns it, and nothing in this
        /// class clears it, so it holds everything read by this instance.
        /// </summary>
        private ArrayList data = new ArrayList();
        /// <summary>
        /// Company, branch and user codes are kept as text because they are concatenated straight
        /// into SQL statements.
        /// </summary>
        private String sEmpresa = "";
        private String sFilial = "";
        private String sUsuario = "";

        /// <summary>
        /// The integer codes become text once here. GetRead converts company and branch back to int
        /// for every Carga it builds.
        /// </summary>
        public ControllerCarga(String sConn, int _empresa, int _filial, int _usuario)
        {
            _db = new BancoDados(sConn);
            sEmpresa = _empresa.ToString();
            sFilial = _filial.ToString();
            sUsuario = _usuario.ToString();
        }

        /// <summary>
        /// Order matters here: ReadArchives must fill the list before FilteringArchives drops
        /// records, and GetRead then queries contract data only for the records that survive. The
        /// result holds Carga objects, not Leitura.
        /// </summary>
        public ArrayList ControllerPrint(DateTime date)
        {
            //capturando o caminho da pasta onde se localizam os arquivos texto
            //lendo os arquivos...
            ArrayList finalData = FilteringArchives(date, ReadArchives());
            //lendo os dados do arquivo para exibição...
            ArrayList exibe = GetRead(finalData);

            return exibe;
        }

        /// <summary>
        /// Doubles every single quote so a value can sit inside a quoted SQL literal; for example
        /// ab'c becomes ab''c. A null value is returned as null.
        /// </summary>
        private static String Escape(String value)
        {
            return value == null ? value : value.Replace("'", "''");
        }

        /// <summary>
        /// Produces one Leitura per line of every file in the folder; each kept line must split on
        /// ';' into at least 11 fields.
        /// </summary>
        private ArrayList ReadArchives()
        {
            // The folder path is the item value, or the parameter's default value when NVL finds
            // the item value null; the query is fixed to company 1 and branch 0.
            String sSQL = @"SELECT NVL(i.VALOR, p.VALOR_PADRAO ) CAMINHO FROM sist_parametro_item i
                                 INNER JOIN sist_parametro p ON P.CAMPO = i.CAMPO
                                 WHERE i.EMPRESA =1 AND i.FILIAL = 0 and p.campo = 1057";
            object result = _db.RetornoSelect(sSQL);

            string path = result.ToString();
            string searchPattern = "*";
            // The pattern "*" takes every file whatever its extension, in the order
            // Directory.GetFiles returns them.
            string[] files = Directory.GetFiles(path, searchPattern);

            foreach (string file in files)
            {
                System.IO.StreamReader oRead = new System.IO.StreamReader(file);

                while ((line = oRead.ReadLine()) != null)
                {
                    // Any line containing "Final;" is skipped, wherever it appears; every other
                    // line must parse.
                    if ((line.Contains("Final;") == true))
                    { }
                    else
                    {
                        String[] dados = line.Split(';');
                        // Fields 0 and 1 go through Convert.ToDateTime, so they must be in a
                        // format the current culture accepts. Fields 2 and 5 to 8 become 0 when
                        // empty, but a non-numeric value throws and ends the whole read.
                        DateTime ID = Convert.ToDateTime(dados[0]);
                        DateTime Final = Convert.ToDateTime(dados[1]);
                        int Pagina = dados[2] == "" ? 0 : Convert.ToInt32(dados[2]);
                        String Maquina = dados[3];
                        String Serial = dados[4];
                        int Mono = dados[5] == "" ? 0 : Convert.ToInt32(dados[5]);
                        int Color = dados[6] == "" ? 0 : Convert.ToInt32(dados[6]);
                        int Scan = dados[7] == "" ? 0 : Convert.ToInt32(dados[7]);
                        int Copia = dados[8] == "" ? 0 : Convert.ToInt32(dados[8]);
                        String Impresso = dados[9];
                        String Filename = dados[10];

                        data.Add(new Leitura(ID, Final, Pagina, Maquina, Serial, Mono, Color, Scan, Copia, Impresso, Filename));

                    }
                }
                oRead.Close();
            }

            return data;
        }

        /// <summary>
        /// Loops over the original list while removing from a copy, so removals do not disturb the
        /// enumeration. A record survives only if it passes both checks.
        /// </summary>
        private ArrayList FilteringArchives(DateTime dt, ArrayList archives)
        {
            ArrayList temp = new ArrayList();
            temp.AddRange(archives);

            foreach (Leitura ler in archives)
            {
                // Compares only year and month with dt; the day is ignored.
                if (ler.dtInicial.Year != dt.Year || ler.dtInicial.Month != dt.Month)
                {
                    temp.Remove(ler);
                }

                // This check also runs for a record already removed above, which costs two queries
                // per record. Removing an item that is no longer in temp does nothing.
                if (ExistingRegister(ler.dtInicial, ler.dtFinal, ler.Serial))
                {
                    temp.Remove(ler);
                }
            }
            return temp;
        }

        /// <summary>
        /// Returns true when COML_CONTRATO_LEITURA already has a row for the serial's contract with
        /// this reference date and reading date. Both dates are compared as short-date text in the
        /// current culture.
        /// </summary>
        private bool ExistingRegister(DateTime _referencia, DateTime _leitura, String _serial)
        {
            // Looks up the contract number by serial on every call; GetRead repeats the same
            // lookup later.
            int Contrato = GetContrato(_serial);
            String sSQL = "SELECT * FROM COML_CONTRATO_LEITURA WHERE EMPRESA = " + sEmpresa + " AND FILIAL = " + sFilial + " AND CONTRATO = " + Contrato + " AND REFERENCIA = '" + _referencia.Date.ToString("d") + "' AND DATA_LEITURA = '" + _leitura.Date.ToString("d") + "'";

            OracleDataReader rs = _db.DataReader(sSQL);
            bool existe = rs.HasRows;
            rs.Close();

            if (existe)
            {
                return true;
            }
            return false;

        }

        /// <summary>
        /// Returns the contract of the item with SITUACAO = 0 and this serial in the current
        /// company and branch, converted to int.
        /// </summary>
        private int GetContrato(String serie)
        {
            String sSQL = "select  contrato from coml_contrato_locacao_itens WHERE EMPRESA = " + sEmpresa + " AND FILIAL = " + sFilial + " AND SITUACAO = 0 AND SERIE = '" + Escape(serie) + "'";
            int Contrato = Convert.ToInt32(_db.RetornaNumero(sSQL));
            return Contrato;
        }
        
        /// <summary>
        /// Returns 12 strings from the SITUACAO = 0 item with this serial and tipo_contrato 0, 3 or
        /// 4, together with its contract and the client's trade name. Empty columns become "0",
        /// except that contrato_unificado becomes "N" and NOME_FANTASIA stays empty. If several
        /// rows match, the last row read wins. If no row matches, every slot stays null.
        /// </summary>
        private String[] GetItensContrato(String serie)
        {
            String[] temp = new String[12];
            String sSQL = @"select a.contrato, a.sequencial, a.produto, a.setor,a.suporte, 
                            a.cont_pt LEITURA_ANTERIOR_PT , a.cont_color LEITURA_ANTERIOR_COLOR, b.unificar_contrato, 
                            b.contrato_unificado,  b.cliente, b.cliente_faturar, e.NOME_FANTASIA
                            from coml_contrato_locacao_itens a,  coml_contrato_locacao b,V_COML_CLIENTE e
                            where a.empresa = b.empresa 
                            and a.filial = b.filial
                            and b.cliente = e.codigo
                            and a.contrato = b.codigo 
                            and a.tipo_contrato in  (0,3,4)
                            and a.situacao = 0
                            and A.SERIE = '" + Escape(serie) + @"' and a.empresa = " + sEmpresa + "and a.filial = " + sFilial;

            OracleDataReader rs = _db.DataReader(sSQL);

            while (rs.Read())
            {
                temp[0] = rs["contrato"].ToString() == "" ? "0" : rs["contrato"].ToString();
                temp[1] = rs["sequencial"].ToString() == "" ? "0" : rs["sequencial"].ToString();
                temp[2] = rs["produto"].ToString() == "" ? "0" : rs["produto"].ToString();
                temp[3] = rs["setor"].ToString() == "" ? "0" : rs["setor"].ToString();
                temp[4] = rs["suporte"].ToString() == "" ? "0" : rs["suporte"].ToString();
                temp[5] = rs["LEITURA_ANTERIOR_PT"].ToString() == "" ? "0" : rs["LEITURA_ANTERIOR_PT"].ToString();
                temp[6] = rs["LEITURA_ANTERIOR_COLOR"].ToString() == "" ? "0" : rs["LEITURA_ANTERIOR_COLOR"].ToString();
                temp[7] = rs["unificar_contrato"].ToString() == "" ? "0" : rs["unificar_contrato"].ToString();
                temp[8] = rs["contrato_unificado"].ToString() == "" ? "N" : rs["contrato_unificado"].ToString();
                temp[9] = rs["cliente"].ToString() == "" ? "0" : rs["cliente"].ToString();
                temp[10] = rs["cliente_faturar"].ToString() == "" ? "0" : rs["cliente_faturar"].ToString();
                temp[11] = rs["NOME_FANTASIA"].ToString() == "" ? "" : rs["NOME_FANTASIA"].ToString();

            }
            rs.Close();

            return temp;
        }

        /// <summary>
        /// Builds one Carga per filtered reading. The Carga constructor takes its arguments by
        /// position, so the argument order below is what maps each value to a field.
        /// </summary>
        private ArrayList GetRead(ArrayList args)
        {
            ArrayList exibe = new ArrayList();
            String[] instrucao;
            // Mono and Color become the current black and color counters, and cont_pt and
            // cont_color become the previous counters. The trade name goes into sEmpresa,
            // dtImportacao is the default DateTime, and iCodigo is 0.
            foreach (Leitura ler in args)
            {
                // Null slots left by a serial with no matching item become 0 through
                // Convert.ToInt32, and null for produto, setor and suporte.
                instrucao = GetItensContrato(ler.Serial);
                //[0]contrato, [1]sequencial, [2]produto, [3]setor, [4]suporte, [5]anterior pt, [6]anterior color, [7]unificar_contrato, [8]contrato_unificado, [9]cliente, [10]cliente_faturar, [11]nome fantasia
                exibe.Add(new Carga(GetContrato(ler.Serial), Convert.ToInt32(instrucao[9]), Convert.ToInt32(instrucao[10]), instrucao[2], ler.dtInicial, new DateTime(), Convert.ToInt32(instrucao[6]), ler.Color, Convert.ToInt32(instrucao[5]), ler.Mono, instrucao[8], Convert.ToInt32(instrucao[7]), instrucao[3], instrucao[11], 0, Convert.ToInt32(sFilial), ler.dtInicial, ler.Serial, instrucao[4], Convert.ToInt32(instrucao[1]), Convert.ToInt32(sEmpresa)));
            }
            return exibe;
        }

        /// <summary>
        /// Returns 0 when every item was written; otherwise it returns the 1-based position of the
        /// first failing item. A failure in the load table returns before COML_CONTRATO_LEITURA is
        /// touched.
        /// </summary>
        public int ImportValues(ArrayList values)
        {
            int page = 0;

            //INSERINDO UMA CARGA NA TABELA COML_CONTRATO_LEITURA_CARGA
            page = ImportCarga(values);

            if (page == 0)
            {
                //GERENCIANDO A NOVA INSERÇÃO OU UPDATE
               int Linha = InsertOrUpdateLeitura(values);

                if (Linha != 0)
                    return Linha;
            }
            else
            {
                return page;
            }
            return 0;
        }

        private int ImportCarga(ArrayList values)
        {
            //definindo uma chave unica
            String sSQL = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA_CARGA";
            // NVL turns an empty table's null into 0, so codes start at 0; otherwise they start at
            // MAX+1. For example, MAX 41 gives 42, 43 and so on, one per item, with the maximum
            // read only once before the loop.
            int Chave = Convert.ToInt32(_db.RetornaNumero(sSQL));

            int Linha = 1;

            foreach (Model.Carga value in values)
            {
                // Dates are concatenated with DateTime's default ToString, so the current culture
                // must render them as day/month/year hour:minute:second to fit the TO_DATE mask.
                // REFERENCIA and DATA_CARGA both receive the date of dtReferencia, and
                // DATA_IMPORTACAO receives sysdate. The CONTADOR values come from Carga getters
                // that add the current and previous counters.
                sSQL = @"INSERT INTO COML_CONTRATO_LEITURA_CARGA(CODIGO,EMPRESA,FILIAL,REFERENCIA,SERIE,SUPORTE,SEQUENCIAL,CONTRATO,CLIENTE,CLIENTE_FATURAR,PRODUTO,DATA_CARGA,
                        DATA_IMPORTACAO,LEITURA_ANTERIOR_PT,LEITURA_ATUAL_PT,CONTADOR_PT,LEITURA_ANTERIOR_COLOR,LEITURA_ATUAL_COLOR,CONTADOR_COLOR,FATURADO,UNIFICAR_CONTRATO,CONTRATO_UNIFICADO,SETOR, USUARIO)
                        VALUES                 
                       (" + Chave + "," + value.iEmpresa + "," + value.iFilial + ",TO_DATE('" +
                        value.dtReferencia.Date + "','DD/MM/YYYY HH24:MI:SS'),'" + Escape(value.sSerie) + "','" +
                        Escape(value.sSuporte) + "'," + value.iSequencial + "," + value.iContrato + "," + value.iCliente + "," +
                        value.iClienteFaturar + ",'" + Escape(value.Produto) + "',TO_DATE('" + value.dtReferencia.Date + 
                        "','DD/MM/YYYY HH24:MI:SS'),sysdate," +
                        value.iBlackAnterior + "," + value.iBlackAtual + "," + value.iBlackContador + "," +
                        value.iColorAnterior + "," + value.iColorAtual + "," + value.iColorContador + "," +
                        value.iFaturado + "," + value.iUnificado + ",'" + Escape(value.sUnificado) + "','" + Escape(value.sSetor) + "'," + sUsuario + ")";

                // Stops at the first failed insert and returns its position; rows inserted before
                // it are not removed by this method.
                if (_db.ExecuteNonQuerry(sSQL) == false)
                {
                    MessageBox.Show("Ocorreu um problema na gravação da linha " + Linha + ".\nVerifique os registros e tente novamente!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return Linha;
                }
                Linha++;

                //adciona chaves por valores adicionados a tabela
                Chave++;
            }
            return 0;
        }

        private int InsertOrUpdateLeitura(ArrayList values)
        {
            //definindo uma chave unica
            String sSQL = "SELECT NVL(MAX(CODIGO)+1,0) FROM COML_CONTRATO_LEITURA";
            // Chave starts at MAX+1 but is incremented before each insert. With MAX(CODIGO) = 41
            // the first insert uses 43, and with an empty table it uses 1.
            int Chave = Convert.ToInt32(_db.RetornaNumero(sSQL));

            int Linha = 1;
            int chave = 0;
            foreach (Model.Carga value in values)
            {
                //0 inserir um novo registro || > 0 update no registro existente
                //validando se um registro já existe na tabela
                sSQL = "SELECT CODIGO FROM COML_CONTRATO_LEITURA where SUPORTE = '" + Escape(value.sSuporte) + "' AND CONTRATO =  " + value.iContrato + " and produto ='" + Escape(value.Produto) + "' AND referencia BETWEEN TO_DATE('" + new DateTime(value.dtReferencia.Year, value.dtReferencia.Month, 01) + "','DD/MM/YYYY HH24:MI:SS') AND TO_DATE('" + value.dtReferencia.Date + "','DD/MM/YYYY HH24:MI:SS')";

                // The lookup matches support, contract and product, with a reference date between
                // the first day of dtReferencia's month and dtReferencia's date. Any exception
                // from the lookup sets chave to -1, which, like 0, leads to an insert.
                try
                {
                    chave = Convert.ToInt32(_db.RetornaNumero(sSQL));
                }
                catch
                {
                    chave = -1;
                }

                if (chave > 0)
                {
                    // If the user answers No, the item is skipped without writing, but Linha still
                    // advances so that later failures report the right position.
                    if (MessageBox.Show("Já existe um registro para esta data! \n Deseja atualiza-lo?", "Atenção", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                    {
                        // The update sets FATURADO back to 'N' and DATA_LEITURA to sysdate. It
                        // matches the found CODIGO within this company and branch.
                        sSQL = @"UPDATE COML_CONTRATO_LEITURA SET LEITURA_ANTERIOR_PT = " + value.iBlackAnterior + ",LEITURA_ATUAL_PT = " + value.iBlackAtual + 
                               ",CONTADOR_PT = " + value.iBlackContador + ",LEITURA_ANTERIOR_COLOR = " + value.iColorAnterior + ",LEITURA_ATUAL_COLOR = " + 
                               value.iColorAtual + ",CONTADOR_COLOR = " + value.iColorContador + @",FATURADO = 'N',SUPORTE ='" + Escape(value.sSuporte) + "',CLIENTE_FATURAR = " +
                               value.iClienteFaturar + @",UNIFICAR_CONTRATO = " + value.iUnificado + @" ,CONTRATO_UNIFICADO = '" + Escape(value.sUnificado) + 
                               "',DATA_LEITURA = sysdate WHERE EMPRESA = " + sEmpresa + " AND FILIAL = " + sFilial + " AND CODIGO = " + chave;
                        
                        if (_db.ExecuteNonQuerry(sSQL) == false)
                        {
                            MessageBox.Show("Ocorreu um problema ao atualizar a linha " + Linha + ".\nVerifique os registros e tente novamente!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return Linha;
                        }
                    }
                }
                else
                {
                    //acrescenta mais uma chave
                    Chave++;

                    // New rows start with FATURADO 'N' and zero DESCONTO, DESCONTO_TOTAL and
                    // ACRESCIMO. Company and branch come from this controller, not from the Carga.
                    sSQL = @"INSERT INTO COML_CONTRATO_LEITURA(CODIGO,EMPRESA,FILIAL,CONTRATO,CLIENTE,PRODUTO,REFERENCIA,DATA_LEITURA,LEITURA_ANTERIOR_PT,LEITURA_ATUAL_PT,
                        CONTADOR_PT,LEITURA_ANTERIOR_COLOR,LEITURA_ATUAL_COLOR,CONTADOR_COLOR,FATURADO,SEQUENCIAL,SUPORTE,DESCONTO,DESCONTO_TOTAL,CLIENTE_FATURAR,UNIFICAR_CONTRATO,CONTRATO_UNIFICADO,ACRESCIMO,SETOR)
                        VALUES
                       (" + Chave + "," + sEmpresa + "," + sFilial + "," + value.iContrato + "," + value.iCliente + ",'" + Escape(value.Produto) +
                        "',TO_DATE('" + value.dtReferencia.Date + "','DD/MM/YYYY HH24:MI:SS'),sysdate," +
                        value.iBlackAnterior + "," + value.iBlackAtual + "," + value.iBlackContador + "," + value.iColorAnterior + "," +
                        value.iColorAtual + "," + value.iColorContador + ",'N'," + value.iSequencial + ",'" + Escape(value.sSuporte) + "',0,0," + 
                        value.iClienteFaturar + "," + value.iUnificado + ",'" + Escape(value.sUnificado) + "',0,'" + Escape(value.sSetor) + "')";

                        if (_db.ExecuteNonQuerry(sSQL) == false)
                        {
                            MessageBox.Show("Ocorreu um problema ao inserir a linha " + Linha + ".\nVerifique os registros e tente novamente!", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return Linha;
                        }
                }
                Linha++;
            }
            return 0;
        }
    }
}
