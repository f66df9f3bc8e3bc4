/*
 * Reads and writes lookup tables in an Oracle database: countries, streets, districts, regions,
 * states, cities, and the CFOP codes tied to a state, company and branch. One BancoDados instance,
 * built from the connection string given to the constructor, is shared by every method. The fill
 * methods clear a grid or list and add one row per record in query column order. Insert, update
 * and delete methods build SQL text by concatenation, passing text through Text and numbers
 * through Number, run it with ExecuteNonQuerry and show the outcome in a message box; some also
 * return it as a bool.
 */
using System;
using System.Text;
using Telerik.WinControls.UI;
using ClasseBelvebex;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace WindowsFormsApplication1.Controller
{
    class CentralController
    {
        /// <summary>
        /// The single database helper every method goes through; it is set once in the constructor
        /// and never replaced.
        /// </summary>
        BancoDados _db;
        /// <summary>
        /// The connection string is handed straight to BancoDados; no query runs until one of the
        /// fill, insert, update or delete methods is called.
        /// </summary>
        public CentralController( string _conn)
        {
           _db = new BancoDados( _conn);
        }

        /// <summary>
        /// Prepares a value for a quoted SQL literal by doubling each single quote, so d'agua
        /// becomes d''agua and the quote stays part of the value. Null returns null, which string
        /// concatenation then treats as an empty string.
        /// </summary>
        private static string Text(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// Reduces a value to characters that can form a numeric literal: digits and dots are kept
        /// anywhere, a minus only while nothing has been kept yet. For example " -12.5a" becomes
        /// "-12.5" and "1-2" becomes "12"; a value with none of these characters becomes an empty
        /// string, and null returns null.
        /// </summary>
        private static string Number(string value)
        {
            if (value == null)
                return null;
            StringBuilder sb = new StringBuilder();
            foreach (char c in value.Trim())
            {
                if (char.IsDigit(c) || c == '.' || (c == '-' && sb.Length == 0))
                    sb.Append(c);
            }
            return sb.ToString();
        }

        #region fill grid

        /// <summary>
        /// Clears the grid, then adds each record's values as an object array in select order, so
        /// values land in the grid's columns by position: code, abbreviation, Siscomex code,
        /// description.
        /// </summary>
        public void FillGridCountry(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string sql = "select codigo, sigla, codigo_siscomex, descricao from sist_pais order by codigo";
            OracleDataReader dr = _db.DataReader( sql);
            while (dr.Read())
            {
                // The array is sized from FieldCount, so adding a column to the select adds one
                // value to every row without changing the loop.
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    row[i] = dr.GetValue(i);
                }
                gridView.Rows.Add(row);
            }
            dr.Dispose();
            dr.Close();
        }

        public void FillGridStreet(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string sql = "select codigo, descricao from sist_ruas order by codigo";
            OracleDataReader dr = _db.DataReader( sql);
            while (dr.Read())
            {
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    row[i] = dr.GetValue(i);
                }
                gridView.Rows.Add(row);
            }
            dr.Close();
            
        }

        public void FillGridDistrict(RadGridView gridView)
        {
            gridView.Rows.Clear();
            string sql = "select codigo, descricao from sist_bairro order by codigo";
            OracleDataReader dr = _db.DataReader( sql);
            while (dr.Read())
            {
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    row[i] = dr.GetValue(i);
                }
                gridView.Rows.Add(row);
            }
            dr.Dispose();
            dr.Close();
            
        }

        public void FillGridZone(RadGridView gridView)
        {
            gridView.Rows.Clear();
            // Region rows are keyed by the REGIAO column, which the regiao insert, update and
            // delete branches treat as quoted text rather than as a number.
            string sql = "select regiao, nome from COML_REGIAO order by regiao";
            OracleDataReader dr = _db.DataReader( sql);
            while (dr.Read())
            {
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    row[i] = dr.GetValue(i);
                }
                gridView.Rows.Add(row);
            }
            dr.Dispose();
            dr.Close();
        }

        /// <summary>
        /// This grid is cleared first, so a second call replaces the rows.
        /// </summary>
        public void FillGridCity( RadGridView gridView)
        {
            gridView.Rows.Clear();
            // The inner join drops any city whose state code has no SIST_ESTADO row, while the
            // left join keeps cities without a region and returns a null region name for them.
            string sql = @"SELECT C.CODIGO, E.DESCRICAO AS ESTADO, R.NOME AS REGIAO,  C.DESCRICAO AS CIDADE, C.IBGE FROM SIST_CIDADE C
                           INNER JOIN SIST_ESTADO E ON E.CODIGO = C.ESTADO
                           left JOIN COML_REGIAO R ON R.REGIAO = C.REGIAO order by c.codigo";
            OracleDataReader dr = _db.DataReader( sql);
            while (dr.Read())
            {
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    // Every value is converted to a string, so a database null such as a missing
                    // region arrives as DBNull and becomes an empty string in the grid.
                    row[i] = dr.GetValue(i).ToString();
                }
                gridView.Rows.Add(row);
            }
            dr.Close();
        }

        public void FillGridRegion(RadGridView gridView)
        {
            gridView.Rows.Clear();
            // The CASE turns RETEM_ST 'N' into NÃO and 'S' into SIM for display; any other stored
            // value, including null, comes back null because there is no ELSE. The country name
            // replaces the stored country code.
            string sql = @"SELECT E.CODIGO, E.DESCRICAO, E.SIGLA, P.DESCRICAO AS PAIS, E.CODIGO_IBGE, E.PERC_ICMS, E.DESCONTO, 
                            E.PERC_ICMS_ENTRADA, CASE E.RETEM_ST WHEN 'N' THEN 'NÃO' WHEN 'S' THEN 'SIM' END FROM SIST_ESTADO E
                            INNER JOIN SIST_PAIS P ON P.CODIGO = E.PAIS order by e.codigo";
            OracleDataReader dr = _db.DataReader(sql);
            while (dr.Read())
            {
                object[] row = new object[dr.FieldCount];
                for (int i = 0; i < dr.FieldCount; i++)
                {
                    row[i] = dr.GetValue(i);
                }
                gridView.Rows.Add(row);
            }
            dr.Dispose();
            dr.Close();
        }

        /// <summary>
        /// Lists the CFOPs linked to one state, company and branch, each item showing the code,
        /// with description and sequence as subitems. The three filters go through Number and are
        /// written unquoted.
        /// </summary>
        public void FillCfop(string estado,string  empresa, string filial, ListView listView)
        {
            listView.Items.Clear();
            ListViewItem item;
            string sql = @"SELECT S.CFOP, O.DESCRICAO, O.SEQUENCIAL FROM SIST_ESTADO_CFOP S
                            INNER JOIN FISC_NAT_OPERACAO O ON O.CODIGO = S.CFOP
                            WHERE S.EMPRESA = " + Number(empresa) + @" AND S.ESTADO = " + Number(estado) + @" AND S.FILIAL = " + Number(filial);
            OracleDataReader dr = _db.DataReader(sql);
            if (dr.HasRows)
            {
                while(dr.Read())
                {
                   item =  new ListViewItem();
                   item.Text = dr["CFOP"].ToString();
                   item.SubItems.Add(dr["DESCRICAO"].ToString());
                   // SEQUENCIAL is the value the CFOP insert copies into CFOP_SEQ, which is part
                   // of the key the five-argument DeleteValues matches on.
                   item.SubItems.Add(dr["SEQUENCIAL"].ToString());
                   listView.Items.Add(item);
                }

                dr.Dispose();
                dr.Close();
            }
        }

        #endregion

        #region insert

        /// <summary>
        /// The key chooses one of three two-column tables and must be regiao, ruas or bairros
        /// exactly, in lower case; code and description are written as quoted text after quote
        /// doubling.
        /// </summary>
        public void InsertValues(string code, string description, string table)
        {
            string sql = "";
            
            switch (table)
            {
                case "regiao":
                    sql = "INSERT INTO COML_REGIAO (REGIAO, NOME) VALUES ('" + Text(code) + @"', '" + Text(description) + @"') ";
                    break;
                case "ruas":
                    sql = @"INSERT INTO SIST_RUAS (CODIGO, DESCRICAO) VALUES ('" + Text(code) + @"','" + Text(description) + @"')";
                    break;
                case "bairros":
                    sql = @"INSERT INTO SIST_BAIRRO (CODIGO, DESCRICAO) VALUES ('" + Text(code) + @"','" + Text(description) + @"')";
                    break;
            }
            // The outcome is shown in a message box instead of being returned, so callers of this
            // overload cannot tell whether the row was written.
            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi inserido com sucesso!", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        public void InsertValues(string code, string description, string siscomex, string sigla)
        {
            // Code and Siscomex code are written as bare numbers after Number, description and
            // abbreviation as quoted text, and the registration date comes from the database clock
            // through SYSDATE.
            string sql = @"INSERT INTO SIST_PAIS(CODIGO, DESCRICAO, SIGLA, CODIGO_SISCOMEX, DATA_CADASTRO) VALUES(" + Number(code) + ", '" + Text(description) + @"', '" + Text(sigla) + @"', " + Number(siscomex) + @", SYSDATE)";

            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi inserido com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        public bool InsertValues(string code, string description, string estado, string regiao, string ibge)
        {
            // An empty region becomes the bare keyword NULL, so the city is stored without one and
            // FillGridCity's left join still lists it; any other value is quoted, so "N1" becomes
            // 'N1'.
            regiao = regiao == "" ? "NULL" : "'" + Text(regiao) + "'";
            string sql = @"INSERT INTO SIST_CIDADE(CODIGO, DESCRICAO, ESTADO, REGIAO, IBGE) VALUES(" + Number(code) + ", '" + Text(description) + "', " + Number(estado) + ", "+ regiao +", '"+ Text(ibge) +"')";

            // This overload also returns the outcome, true after a successful insert and false
            // otherwise, once the modal message box is closed.
            if (_db.ExecuteNonQuerry(sql))
            {
                MessageBox.Show("O registro foi inserido com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return true;
            }
            else 
            { 
                MessageBox.Show("Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
        }

        public void InsertValues(string codigo, string description, string sigla, string pais, string ibge, string perc_icms, string desconto, string perc_icms_ent, string retem)
        {
            // Seven numeric fields go through Number and are written unquoted; description,
            // abbreviation and the RETEM_ST flag are quoted. FillGridRegion shows a flag of 'S' as
            // SIM and 'N' as NÃO.
            string sql = @"INSERT INTO SIST_ESTADO (CODIGO,DESCRICAO, SIGLA, PAIS, CODIGO_IBGE,  PERC_ICMS ,DESCONTO, PERC_ICMS_ENTRADA, RETEM_ST ) VALUES
                ( " + Number(codigo) + ", '" + Text(description) + @"','" + Text(sigla) + @"', " + Number(pais) + ", " + Number(ibge) + @", " + Number(perc_icms) + @"," + Number(desconto) + ", " + Number(perc_icms_ent) + @",'" + Text(retem) +  @"')";

            if (_db.ExecuteNonQuerry(sql))
                MessageBox.Show("O registro foi inserido com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// Links one operation code to a state, company and branch. The note type and sequence are
        /// not passed in but looked up from FISC_NAT_OPERACAO first, so that read must finish
        /// before the insert text is built.
        /// </summary>
        public void InsertValues(int codigo,string empresa, string estado, string filial)
        {
            string sql = @"SELECT O.SEQUENCIAL, O.TIPO_NOTA FROM  FISC_NAT_OPERACAO O WHERE  O.CODIGO = " + codigo;

            string seq = "";
            string tipo_nota = "";

            OracleDataReader dr = _db.DataReader( sql);

            // If several rows match, the last one read wins; if none match, seq and tipo_nota stay
            // empty strings and go into the insert as they are.
            while (dr.Read())
            {
                seq = dr["SEQUENCIAL"].ToString();
                tipo_nota = dr["TIPO_NOTA"].ToString();
            }

            // codigo is an int, so it is written directly without Number; tipo_nota and seq are
            // placed unquoted exactly as read from the database.
            sql = @"INSERT INTO SIST_ESTADO_CFOP(EMPRESA, ESTADO, TIPO_SAIDA, CFOP, CFOP_SEQ, FILIAL) VALUES (" + Number(empresa) + ", " + Number(estado) + ", " + tipo_nota + "," + codigo + ", " +seq + ", " + Number(filial) + ")" ;


            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi inserido com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
        
        }

        #endregion

        #region Update

        /// <summary>
        /// Uses the same three table keys as the matching insert and changes only the description,
        /// finding the row by its code as quoted text.
        /// </summary>
        public void UpdateValues(string code, string description, string table)
        {
            string sql = "";

            switch (table)
            {
                case "regiao":
                    sql = "UPDATE COML_REGIAO SET NOME = '" + Text(description) + @"' WHERE REGIAO = '" + Text(code) + @"'";
                    break;
                case "ruas":
                    sql = @"UPDATE SIST_RUAS SET DESCRICAO = '" + Text(description) + @"' WHERE CODIGO = '" + Text(code) + @"'";
                    break;
                case "bairros":
                    sql = @"UPDATE SIST_BAIRRO SET DESCRICAO = '" + Text(description) + @"' WHERE CODIGO = '" + Text(code) + @"'";
                    break;
            }
            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi atualizado com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel atulizar este registro, verifique as informações, e tente novamente", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
            

        }

        public void UpdateValues(string code, string description, string siscomex, string sigla)
        {
            // Every SET value is a quoted literal, including the Siscomex code that the insert
            // writes as a bare number; only the WHERE key goes through Number.
            string sql = @"UPDATE SIST_PAIS SET DESCRICAO = '" + Text(description) + @"', SIGLA = '" + Text(sigla) + @"', CODIGO_SISCOMEX = '" + Text(siscomex) + @"' WHERE CODIGO = " + Number(code);
            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi atualizado com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel atualizar este registro, verifique as informações, e tente novamente", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        public bool UpdateValues(string code, string description, string estado, string regiao, string ibge)
        {
            // Region is always quoted here; Oracle treats the empty literal '' as null, so an
            // empty region still leaves the city without one, as the insert's NULL does. The code
            // only selects the row and is not changed.
            string sql = @"UPDATE SIST_CIDADE SET DESCRICAO = '" + Text(description) + @"', ESTADO = '" + Text(estado) + @"', REGIAO = '" + Text(regiao) + @"', IBGE = '" + Text(ibge) + @"' WHERE CODIGO = " + Number(code);
            if (_db.ExecuteNonQuerry(sql))
            {
                MessageBox.Show("O registro foi atualizado com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return true;
            }
            else
            {
                MessageBox.Show("Não foi possivel atualizar este registro, verifique as informações, e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
        }

        public void UpdateValues(string codigo, string description, string sigla, string pais, string ibge, string perc_icms, string desconto, string perc_icms_ent, string retem)
        {
            // Updates every stored state field except the code, which only selects the row; all
            // the other values are quoted literals after quote doubling.
            string sql = @"UPDATE SIST_ESTADO SET DESCRICAO = '" + Text(description) + @"', SIGLA = '" + Text(sigla) + @"', PAIS = '" + Text(pais) + @"', CODIGO_IBGE = '" + Text(ibge) + @"', PERC_ICMS = '" + Text(perc_icms) + @"', DESCONTO = '" + Text(desconto) + @"', PERC_ICMS_ENTRADA = '" + Text(perc_icms_ent) + @"', RETEM_ST = '" + Text(retem) + @"' WHERE CODIGO = " + Number(codigo) ;
            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi atualizado com sucesso!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
                MessageBox.Show("Não foi possivel atualizar este registro, verifique as informações, e tente novamente", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        #endregion

        #region delete


        /// <summary>
        /// Deletes one row from the table named by the key, which here also accepts pais, cidade
        /// and estado. Region codes are matched as quoted text, all other keys as bare numbers
        /// through Number; Oracle accepts DELETE without FROM.
        /// </summary>
        public bool DeleteValues(string code, string table)
        {
            string sql = "";
            switch (table)
            {
                case "regiao":
                    sql = @"DELETE COML_REGIAO WHERE REGIAO = '" + Text(code) + "'";
                    break;
                case "ruas":
                    sql = @"DELETE SIST_RUAS WHERE CODIGO = " + Number(code);
                    break;
                case "bairros":
                    sql = @"DELETE SIST_BAIRRO WHERE CODIGO = " + Number(code);
                    break;
                case "pais":
                    sql = @"DELETE sist_pais WHERE CODIGO = " + Number(code);
                    break;
                case "cidade":
                    sql = @"DELETE SIST_CIDADE WHERE CODIGO = " + Number(code);
                    break;
                case "estado":
                    sql = @"DELETE SIST_ESTADO WHERE CODIGO = " + Number(code);
                    break;
            }

            // Returns true only when ExecuteNonQuerry reports success; the failure message asks
            // the user to check whether the row is still referenced.
            if (_db.ExecuteNonQuerry( sql))
            {
                MessageBox.Show("O registro foi excluido com sucesso!", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
                return true;
            }

            else
            {
                MessageBox.Show("Não foi possivel excluir este registro, verifique se ele não possui nenhuma referência, e tente novamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
        }

        public void DeleteValues( string codigo, string empresa, string estado, string filial, string seq)
        {
            // A CFOP link is matched on all five of code, company, state, branch and sequence, so
            // other links for the same CFOP with a different sequence or branch are kept.
            string sql = @"DELETE SIST_ESTADO_CFOP WHERE CFOP = " + Number(codigo) + @" AND EMPRESA =  " + Number(empresa) + @" AND ESTADO = " + Number(estado) + @" AND FILIAL = " + Number(filial) + @" AND CFOP_SEQ = " + Number(seq);

            if (_db.ExecuteNonQuerry( sql))
                MessageBox.Show("O registro foi excluido com sucesso!", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
            else
           
                    MessageBox.Show("Não foi possivel excluir este registro, verifique se ele não possui nenhuma referencia, e tente novamente", "Aviso",MessageBoxButtons.OK, MessageBoxIcon.Information);
        }       

        #endregion

    }
}
