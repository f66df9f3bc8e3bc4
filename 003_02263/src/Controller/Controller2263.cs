/*
 * Drives a WinForms trip screen against an Oracle database. It hands out next codes, loads trips
 * into list and grid controls, and writes trips with their advances, received titles, return
 * freight, expenses, fuel entries and romaneios. It also reverses single entries, cancels or
 * reopens trips, prints a PDF summary and launches an external form runner. Standalone reads go
 * through the _db helper with SQL built by string concatenation, while SaveTrip, UpdateTrip,
 * CancelTrip, ReabrirViagem and the Estorna methods each open their own connection from the stored
 * connection string and run every statement on one command inside a ReadCommitted transaction. The
 * grids are the shared state: OpenTrip fills them by column position, the save methods read the
 * same positions and write each new row's code into its Codigo cell, and UpdateTrip and CancelTrip
 * use those codes to tell stored rows from new ones.
 */
using ClasseBelvebex;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.pdf.draw;
using System.IO;
using System.Diagnostics;
using System.Globalization;
using Belvebex;
using _02263.Model;
using Telerik.WinControls.Data;
using Telerik.WinControls.UI;

namespace _02263.Controller
{
    /// <summary>
    /// Controller for one screen, bound at construction to a company and branch. Those int fields
    /// filter every helper query. SaveTrip, UpdateTrip and CancelTrip take company and branch as
    /// string parameters with the same names, and these shadow the fields, so inside those three
    /// methods _empresa and _filial mean the caller's values while the code helpers they call still
    /// read the fields.
    /// </summary>
    class Controller2263
    {
        /// <summary>
        /// Runs lookups such as RetornaNumero, RetornoSelect and ExecuteReader. It is never given
        /// the OracleTransaction the write methods open, so driver accounts, parameter items and
        /// the existence checks in UpdateTrip and CancelTrip are read outside those transactions.
        /// </summary>
        private BancoDados _db;
        /// <summary>
        /// Used in this class only by LoadCombos, to fill plain combo boxes from a query.
        /// </summary>
        private Utilitarium _util;
        /// <summary>
        /// Used in this class only by OpenForms, which takes its connection, command, reader,
        /// install path and IP address from it.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Company and branch codes concatenated into the helper queries (SituacaoAtual, NewTrip,
        /// NewMovtoConta, NewDespesa, NewDespComb, INovoAdiantamento, the combo fills, SearchTrip
        /// and OpenTrip). They are public and are read at each call, so changing them changes every
        /// later query.
        /// </summary>
        public int _empresa;
        public int _filial;
        /// <summary>
        /// The raw connection string, kept so each transactional method can open a dedicated
        /// OracleConnection for the length of one call and dispose it at the end.
        /// </summary>
        private string coon;


        /// <summary>
        /// Builds both database helpers from the same connection string, stores it again in coon
        /// for the transactional methods, and fixes the company and branch that all helper queries
        /// filter on.
        /// </summary>
        public Controller2263(string _conn, int empresa, int filial)
        {
            _db = new BancoDados(_conn);
            _util = new Utilitarium(_conn);
            _empresa = empresa;
            _filial = filial;
            coon = _conn;
        }

        /// <summary>
        /// Passes the caller's SQL and the names of the column to show and the column to store
        /// straight to Utilitarium.CreateCombo; no filtering by company or branch is added here.
        /// </summary>
        public void LoadCombos(ComboBox cbx, string sql, string display, string value)
        {
            _util.CreateCombo(cbx, sql, display, value);
        }

        /// <summary>
        /// Normalizes a numeric identifier before it is concatenated into SQL or bound. The value
        /// is turned into a string, parsed as a long and printed back with the invariant culture,
        /// so " 007" becomes "7". A null value becomes an empty string and, like non-integer text
        /// such as "7.5" or "A1", makes long.Parse throw FormatException. A value beyond the long
        /// range throws OverflowException. In the transactional methods either exception lands in
        /// their catch and rolls back.
        /// </summary>
        private static string Numero(object valor)
        {
            return long.Parse(Convert.ToString(valor)).ToString(CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// True only while the trip's situation is 0. Any other value gives false, including 1, the
        /// only state ReabrirViagem moves back to 0, and 2, which CancelTrip treats as already
        /// cancelled.
        /// </summary>
        public bool PodeGravar(string sViagem)
        {
            if (SituacaoAtual(sViagem) == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Reads FRO_VIAGEM.SITUACAO for the trip in this controller's company and branch. The trip
        /// number passes through Numero first, so non-numeric text throws before any query runs.
        /// What comes back for a trip that does not exist depends on RetornaNumero.
        /// </summary>
        public int SituacaoAtual(string sViagem)
        {
            string sSQL = "";
            sSQL = "SELECT SITUACAO   FROM FRO_VIAGEM   WHERE EMPRESA = " + _empresa
                + "    AND FILIAL  = " + _filial + "    AND CODIGO  = " + Numero(sViagem)
                + "" + "";
            // The explicit cast to int truncates any fraction toward zero and throws
            // OverflowException for a value outside the int range.
            return (Int32)_db.RetornaNumero(sSQL);
        }

        /// <summary>
        /// Returns the VALOR of parameter item 1098 for this company and branch as an int. NVL maps
        /// a null VALOR to '0', so a parameter row that exists but is empty reads as 0. A
        /// non-numeric text value fails in RetornaNumero or in the cast.
        /// </summary>
        public int ContaDespesaPadrao()
        {
            string sSQL = "";
            sSQL = "select nvl(valor, '0')   from sist_parametro_item  where campo = 1098"
                + "    and empresa = " + _empresa + "   and filial  = " + _filial
                + "" + "";
            return (Int32)_db.RetornaNumero(sSQL);
        }

        /// <summary>
        /// Proposes the next trip code as the highest code in this company and branch plus one, or
        /// 1 when the branch has no trips. Example: codes 1, 2 and 7 exist, so 8 comes back.
        /// Nothing reserves the number; SaveTrip inserts whatever code its caller passes.
        /// </summary>
        public int NewTrip()
        {
            string sSQL = "";
            sSQL = "select NVL(MAX(CODIGO), 0) + 1 from fro_viagem where empresa = " + _empresa
                + " and filial = " + _filial + "" + "";
            return (Int32)_db.RetornaNumero(sSQL);
        }

        /// <summary>
        /// Next CPAG_MOVTO_CONTA code for the company and branch. It runs on the caller's command,
        /// so inside SaveTrip, UpdateTrip or CancelTrip it counts movements that the same
        /// transaction has already inserted. For that reason every movement insert calls it just
        /// before inserting, one call per row, and consecutive movements in one save get
        /// consecutive codes.
        /// </summary>
        public int NewMovtoConta(OracleCommand oCmd)
        {
            string sSQL = "";
            int iRet = 0;
            OracleDataReader rs;
            // Filters on the controller's fields, not on the company and branch strings passed to
            // SaveTrip and the others. If the two differ, the code is computed for the fields'
            // company and branch while the movement row is written under the parameters'.
            sSQL = "SELECT NVL(MAX(CODIGO), 0) + 1   FROM CPAG_MOVTO_CONTA   WHERE EMPRESA = " + _empresa
                + "    and filial = " + _filial + "" + "";
            oCmd.CommandText = sSQL;
            // Clears the bind variables the previous statement left on the shared command, since
            // this query has none of its own.
            oCmd.Parameters.Clear();

            // The MAX aggregate always returns exactly one row, so the loop runs once and this
            // preset 1 is only a fallback.
            iRet = 1;
            rs = oCmd.ExecuteReader();
            while (rs.Read())
            {
                iRet = rs.GetInt32(0);
            }
            return iRet;
        }

        /// <summary>
        /// An account's balance, read on the caller's command like NewMovtoConta, so inside a
        /// transaction it counts the movements that transaction has already inserted. No value
        /// reads as 0.
        /// </summary>
        public decimal SaldoConta(OracleCommand oCmd, string sSQL)
        {
            oCmd.CommandText = sSQL;
            oCmd.Parameters.Clear();
            // ExecuteScalar returns the first column of the first row. The SUM queries callers
            // pass always yield one row, so the DBNull branch is reached when the sum is NULL.
            // That happens for an account with no movements in the queries that lack an outer NVL,
            // as in UpdateTrip and CancelTrip.
            object valor = oCmd.ExecuteScalar();
            return valor is DBNull ? 0m : Convert.ToDecimal(valor);
        }

        /// <summary>
        /// Next FRO_VIAGEM_DESPESAS code within one trip of the controller's company and branch. It
        /// is read on the caller's command, so expenses inserted earlier in the same transaction
        /// already count. Example: expenses 1 and 2 are stored and one more was inserted as 3 in
        /// this save, so the next call gives 4.
        /// </summary>
        public int NewDespesa(OracleCommand oCmd, string sViagem)
        {
            string sSQL = "";
            int iRet = 0;
            OracleDataReader rs;
            sSQL = "SELECT NVL(MAX(CODIGO), 0) + 1   FROM FRO_VIAGEM_DESPESAS   WHERE EMPRESA = " + _empresa
                + "    and filial  = " + _filial + "    AND VIAGEM  = " + Numero(sViagem) + "" + "";
            oCmd.CommandText = sSQL;
            oCmd.Parameters.Clear();

            iRet = 1;
            rs = oCmd.ExecuteReader();
            while (rs.Read())
            {
                iRet = rs.GetInt32(0);
            }
            return iRet;
        }

        /// <summary>
        /// Next fuel-entry code for a trip. FRO_DESPESAS_LANCAMENTOS stores the trip number in its
        /// DESPESAS column, as the fuel inserts in SaveTrip and UpdateTrip show. It runs on the
        /// caller's command, and UpdateTrip uses the result as the code of both the
        /// FRO_DESPESAS_CADASTRO header and the FRO_DESPESAS_LANCAMENTOS entry it inserts.
        /// </summary>
        public int NewDespComb(OracleCommand oCmd, string sViagem)
        {
            string sSQL = "";
            int iRet = 0;
            OracleDataReader rs;
            sSQL = "SELECT NVL(MAX(CODIGO), 0) + 1   FROM FRO_DESPESAS_LANCAMENTOS   WHERE EMPRESA  = " + _empresa
                + "    AND FILIAL   = " + _filial + "    AND DESPESAS = " + Numero(sViagem) + "" + "";
            oCmd.CommandText = sSQL;
            oCmd.Parameters.Clear();

            iRet = 1;
            rs = oCmd.ExecuteReader();
            while (rs.Read())
            {
                iRet = rs.GetInt32(0);
            }
            return iRet;
        }

        /// <summary>
        /// Next FRO_ROMANEIO code for a trip. Every statement in this class addresses FRO_ROMANEIO
        /// only by VIAGEM and CODIGO, with no company or branch column, so the maximum is taken
        /// over the trip number alone.
        /// </summary>
        public int NewRomaneio(OracleCommand oCmd, string sViagem)
        {
            string sSQL = "SELECT NVL(MAX(CODIGO), 0) + 1   FROM FRO_ROMANEIO   WHERE VIAGEM = " + Numero(sViagem);
            oCmd.CommandText = sSQL;
            oCmd.Parameters.Clear();

            int iRet = 1;
            OracleDataReader rs = oCmd.ExecuteReader();
            while (rs.Read())
            {
                iRet = rs.GetInt32(0);
            }
            return iRet;
        }

        /// <summary>
        /// Next FRO_VIAGEM_FRETE code for a trip, read through _db instead of a transaction command
        /// and filtered on the controller's company and branch fields. UpdateTrip adds its running
        /// sCont to the result, so several rows inserted in one save do not reuse the value this
        /// read returns. Example: stored codes reach 5, so this gives 6; the first new row of the
        /// save takes 6 + 0 and the next 6 + 1.
        /// </summary>
        public int INovoAdiantamento(string sViagem)
        {
            string sSQL = "";
            sSQL = "SELECT NVL(MAX(CODIGO), 0) + 1 MAX"
                + "   FROM FRO_VIAGEM_FRETE"
                + "  WHERE EMPRESA = " + _empresa
                + "    AND FILIAL  = " + _filial
                + "    AND VIAGEM  = " + Numero(sViagem) + "";
            return (Int32)_db.RetornaNumero(sSQL);
        }

        /// <summary>
        /// Binds a grid combo column to the active bank accounts of this company and branch,
        /// ordered by name. Each account is shown as "CODIGO - NOME", for example "3 - Caixa". The
        /// column's display and value members are set to the names conta and codigo on the Conta
        /// items.
        /// </summary>
        public void FillComboConta(GridViewComboBoxColumn column)
        {
            Dictionary<string, string> boxSource = new Dictionary<string, string>();

            List<Conta> Contas = new List<Conta>();

            string sSql = "SELECT CODIGO, CONCAT(CODIGO, concat(' - ', NOME)) as nome" +
           "   FROM CONT_CONTA_BANCO" +
           "   WHERE ATIVO = 'S'" +
           "     AND EMPRESA = " + _empresa +
           "    AND FILIAL  = " + _filial +
           "  ORDER BY NOME ";
            OracleDataReader rs = _db.ExecuteReader(sSql, CommandType.Text);

            while (rs.Read())
            {
                // Dictionary.Add throws ArgumentException if the query returns the same CODIGO
                // twice, which would stop filling the column before its data source is set.
                boxSource.Add(rs["CODIGO"].ToString(), rs["nome"].ToString());
                Contas.Add(new Conta(rs["CODIGO"].ToString(), rs["nome"].ToString()));
            }
            column.DataSource = Contas;
            column.DisplayMember = "conta";
            column.ValueMember = "codigo";

        }

        /// <summary>
        /// Same binding for cost accounts from CUST_PLANO_CONTAS. This table is filtered by company
        /// only, with no branch condition, and each entry is labelled and sorted as "TITULO
        /// (CODIGO)", for example "Frete (12)".
        /// </summary>
        public void FillComboContaCusto(GridViewComboBoxColumn column)
        {
            Dictionary<string, string> boxSource = new Dictionary<string, string>();

            List<Conta> Contas = new List<Conta>();

            string sSql = "SELECT CODIGO, TITULO || ' (' || CODIGO || ')'  as nome" +
           "   FROM CUST_PLANO_CONTAS" +
           "   WHERE EMPRESA = " + _empresa + " ORDER BY TITULO || ' (' || CODIGO || ')' ";
            OracleDataReader rs = _db.ExecuteReader(sSql, CommandType.Text);

            while (rs.Read())
            {
                // As in FillComboConta, a repeated CODIGO makes Dictionary.Add throw and leaves
                // the column without a data source.
                boxSource.Add(rs["CODIGO"].ToString(), rs["nome"].ToString());
                Contas.Add(new Conta(rs["CODIGO"].ToString(), rs["nome"].ToString()));
            }
            column.DataSource = Contas;
            column.DisplayMember = "conta";
            column.ValueMember = "codigo";

        }

        /// <summary>
        /// Appends every trip of this company and branch to the ListView in code order. Each row
        /// has nine columns: code, driver name, plate, destination, the registration, finalization,
        /// return and departure dates, and the situation. Existing items are not removed first, so
        /// calling the method twice lists every trip twice.
        /// </summary>
        public void SearchTrip(ListView lvItem)
        {
            string sSQL = "";
            OracleDataReader rs;

            // The LEFT JOIN keeps trips whose driver has no V_CPAG_FORNECEDOR row with TIPO 0; for
            // those trips the name column is empty.
            sSQL = "SELECT V.CODIGO, C.NOME, V.PLACA, V.DESTINO, V.DATA_CADASTRO, V.DATA_FINALIZADA, V.DATA_RETORNO, V.DATA_SAIDA, V.SITUACAO" +
           "   FROM FRO_VIAGEM V" +
           "   LEFT OUTER JOIN V_CPAG_FORNECEDOR C ON (C.CODIGO = V.MOTORISTA)" +
           "                                      AND (C.TIPO   = 0)" +
           "   WHERE V.EMPRESA = " + _empresa +
           "    AND V.FILIAL  = " + _filial +
           "  ORDER BY V.CODIGO ";

            rs = _db.ExecuteReader(sSQL, CommandType.Text);

            while (rs.Read())
            {
                // The trip code becomes the item text, and the subitems follow in SELECT order, so
                // the ListView's columns must be defined in that same order.
                ListViewItem row = new ListViewItem(rs["CODIGO"].ToString());
                row.SubItems.Add(rs["NOME"].ToString());
                row.SubItems.Add(rs["PLACA"].ToString());
                row.SubItems.Add(rs["DESTINO"].ToString());
                // Each date goes through ToString and Convert.ToDateTime. A NULL column reads as
                // "" and throws FormatException, which the catch turns into an empty cell, so
                // every row keeps its nine subitems. Dates are shown in the current culture's
                // short date format.
                try
                {
                    row.SubItems.Add(Convert.ToDateTime(rs["DATA_CADASTRO"].ToString()).Date.ToString("d"));
                }
                catch
                {
                    row.SubItems.Add("");
                }
                try
                {
                    row.SubItems.Add(Convert.ToDateTime(rs["DATA_FINALIZADA"].ToString()).Date.ToString("d"));
                }
                catch
                {
                    row.SubItems.Add("");
                }
                try
                {
                    row.SubItems.Add(Convert.ToDateTime(rs["DATA_RETORNO"].ToString()).Date.ToString("d"));
                }
                catch
                {
                    row.SubItems.Add("");
                }
                try
                {
                    row.SubItems.Add(Convert.ToDateTime(rs["DATA_SAIDA"].ToString()).Date.ToString("d"));
                }
                catch
                {
                    row.SubItems.Add("");
                }
                // The situation is shown as the raw stored number, not as a label.
                row.SubItems.Add(rs["SITUACAO"].ToString());
                lvItem.Items.Add(row);
            }
        }

        /// <summary>
        /// Adds one text cell to a PdfPTable. ihAlign takes iTextSharp's horizontal codes (0 left,
        /// 1 center, 2 right), iBorder takes a Rectangle border value with 0 for none, and iColSpan
        /// lets one cell span several columns, as the subtotal rows do. A background colour is set
        /// only when one is given.
        /// </summary>
        private static void addCell(iTextSharp.text.pdf.PdfPTable aTable, string sText, iTextSharp.text.Font aFont,
      int ihAlign = 0, int iBorder = 0, iTextSharp.text.BaseColor aBgColor = null, int ivAlign = 4, int iColSpan = 1)
        {
            iTextSharp.text.Phrase phrase1 = new iTextSharp.text.Phrase(new iTextSharp.text.Chunk(sText, aFont));
            iTextSharp.text.pdf.PdfPCell cell = new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(phrase1));
            cell.HorizontalAlignment = ihAlign;
            cell.VerticalAlignment = ivAlign;
            cell.Colspan = iColSpan;
            cell.Border = iBorder;
            if (aBgColor != null)
                cell.BackgroundColor = aBgColor;
            aTable.AddCell(cell);
        }

        /// <summary>
        /// Section title cell: centred both ways and borderless. Callers usually pass a span equal
        /// to the table's column count so the title covers the whole width.
        /// </summary>
        private static void addCellTitle(iTextSharp.text.pdf.PdfPTable aTable, string sText, iTextSharp.text.Font aFont, int iColSpan = 1)
        {
            iTextSharp.text.Phrase phrase1 = new iTextSharp.text.Phrase(new iTextSharp.text.Chunk(sText, aFont));
            iTextSharp.text.pdf.PdfPCell cell = new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(phrase1));
            cell.HorizontalAlignment = Element.ALIGN_CENTER;
            cell.VerticalAlignment = Element.ALIGN_MIDDLE;
            cell.Colspan = iColSpan;
            cell.Border = 0;
            aTable.AddCell(cell);
        }

        /// <summary>
        /// Column header cell: centred, with only a bottom border, so the header row appears
        /// underlined above the data rows.
        /// </summary>
        private static void addCellHeader(iTextSharp.text.pdf.PdfPTable aTable, string sText, iTextSharp.text.Font aFont, int iColSpan = 1)
        {
            iTextSharp.text.Phrase phrase1 = new iTextSharp.text.Phrase(new iTextSharp.text.Chunk(sText, aFont));
            iTextSharp.text.pdf.PdfPCell cell = new iTextSharp.text.pdf.PdfPCell(new iTextSharp.text.Phrase(phrase1));
            cell.HorizontalAlignment = Element.ALIGN_CENTER;
            cell.VerticalAlignment = Element.ALIGN_CENTER;
            cell.Colspan = iColSpan;
            cell.Border = iTextSharp.text.Rectangle.BOTTOM_BORDER;
            aTable.AddCell(cell);
        }

        /// <summary>
        /// Builds an A4 PDF of the trip in memory from the screen's values and grids, writes it
        /// next to the executable and opens it. Totals arrive as preformatted strings; only grid
        /// cells are formatted here. Each section is added as a header table followed by a separate
        /// body table with the same column count, and both use default equal widths at 100 percent,
        /// which keeps their columns aligned.
        /// </summary>
        public void PrintView(string numViagem, string sMotorista, string sPlaca, string sDataInicio, string sDataIda, string sDataVolta, string sDataFim, string sSituacao, string sDestino,
            RadGridView viewAdiantamento, string sTotalAdiantamento,
            RadGridView viewTitulos, string sTotalTitulos,
            RadGridView viewFreteRetorno, string sTotalFrete,
            string sSubtotalAdiantamento,
            RadGridView viewDespesas, string sTotalDespesas, string sTotalDevolvido, string sTotalGeral,
            RadGridView viewRomaneios,
            RadGridView viewCombustivel, string sTotalCombustivel, string sTotalLitrosViagem, string sTotalKMTotal)
        {
            string sPath = System.Windows.Forms.Application.StartupPath;
            // A fixed name per trip, for example FR25.pdf for trip 25, so printing the same trip
            // again replaces the earlier file.
            string pdfPath = sPath + "/FR" + numViagem + ".pdf";
            using (MemoryStream memoryStream = new MemoryStream())
            {
                var pdfDoc = new Document(PageSize.A4);
                pdfDoc.SetPageSize(PageSize.A4);

                // Ties the writer to the MemoryStream. The document has to be opened before
                // anything is added to it.
                PdfWriter.GetInstance(pdfDoc, memoryStream);
                pdfDoc.Open();

                // Fonts by role: titulo for titles and totals, header for column heads, conteudo
                // for the trip header block, subtotal for data cells, and pular for the small
                // spacer lines between sections.
                Font titulo = new Font(Font.HELVETICA, 10.0f, Font.BOLD);
                Font header = new Font(Font.HELVETICA, 9.0f, Font.BOLD, new BaseColor(System.Drawing.Color.Black));
                Font conteudo = new Font(Font.HELVETICA, 8.0f);
                Font subtotal = new Font(Font.HELVETICA, 9.0f);
                Font pular = new Font(Font.HELVETICA, 5.0f);


                Paragraph TituloConsulta = new Paragraph(new Chunk("[2263] - Viagem " + numViagem, titulo));
                TituloConsulta.Alignment = Element.ALIGN_CENTER;
                pdfDoc.Add(TituloConsulta);

                pdfDoc.Add(new Phrase("\n"));
                pdfDoc.Add(new LineSeparator());

                // Two-column header block. Each row pairs a label aligned left (0) with a date
                // aligned right (2), four rows in all.
                PdfPTable cabecalho = new PdfPTable(2);
                cabecalho.HorizontalAlignment = 0;
                cabecalho.WidthPercentage = 100;

                addCell(cabecalho, "Motorista: " + sMotorista, conteudo, 0, 0);
                addCell(cabecalho, "Data Cadastro: " + sDataInicio, conteudo, 2, 0);

                addCell(cabecalho, "Placa: " + sPlaca, conteudo, 0, 0);
                addCell(cabecalho, "Data Finalização: " + sDataFim, conteudo, 2, 0);

                addCell(cabecalho, "Situação: " + sSituacao, conteudo, 0, 0);
                addCell(cabecalho, "Data Saida: " + sDataIda, conteudo, 2, 0);

                addCell(cabecalho, "Destino: " + sDestino, conteudo, 0, 0);
                addCell(cabecalho, "Data Retorno: " + sDataVolta, conteudo, 2, 0);

                pdfDoc.Add(cabecalho);
                pdfDoc.Add(new LineSeparator());
                pdfDoc.Add(new Phrase("\n", pular));

                // Column heads for the advance section: date, description, amount and origin
                // account.
                PdfPTable tableAdiantamento = new PdfPTable(4);
                tableAdiantamento.WidthPercentage = 100;
                addCellTitle(tableAdiantamento, "Adiantamento", titulo, 4);
                addCellHeader(tableAdiantamento, "Data", header, 1);
                addCellHeader(tableAdiantamento, "Descrição", header, 1);
                addCellHeader(tableAdiantamento, "Valor Adiantamento", header, 1);
                addCellHeader(tableAdiantamento, "Conta Origem", header, 1);
                pdfDoc.Add(tableAdiantamento);

                // Advance rows read grid cells by index: 1 date, 2 description, 3 amount and 4
                // origin account. This matches the order OpenTrip loads the grid, where cell 0
                // holds the code and is not printed.
                PdfPTable tableAdiantamento1 = new PdfPTable(4);
                tableAdiantamento1.WidthPercentage = 100;
                for (int i = 0; i < viewAdiantamento.RowCount; i++)
                {
                    // A null cell prints empty. A non-null value that is not a date makes
                    // Convert.ToDateTime throw, and since the exception leaves PrintView before
                    // the file is written, no PDF appears.
                    string data = (viewAdiantamento.Rows[i].Cells[1].Value != null) ? Convert.ToDateTime(viewAdiantamento.Rows[i].Cells[1].Value.ToString()).Date.ToString("d") : "";
                    addCell(tableAdiantamento1, data, subtotal, 1, 30);
                    data = (viewAdiantamento.Rows[i].Cells[2].Value == null ? "" : viewAdiantamento.Rows[i].Cells[2].Value.ToString());
                    addCell(tableAdiantamento1, data, subtotal, 0, 30);
                    // Amounts use the "C" currency format of the current culture. As with dates, a
                    // value that is not numeric throws.
                    data = (viewAdiantamento.Rows[i].Cells[3].Value != null) ? Convert.ToDecimal(viewAdiantamento.Rows[i].Cells[3].Value.ToString()).ToString("C") : "";
                    addCell(tableAdiantamento1, data, subtotal, 2, 30);
                    data = (viewAdiantamento.Rows[i].Cells[4].Value == null ? "" : viewAdiantamento.Rows[i].Cells[4].Value.ToString());
                    addCell(tableAdiantamento1, data, subtotal, 1, 30);
                }
                // The subtotal cell spans all four columns and is aligned right. When the grid is
                // empty it is the only row of the body table.
                addCell(tableAdiantamento1, "Subtotal R$ " + sTotalAdiantamento, titulo, 2, 0, null, 4, 4);
                pdfDoc.Add(tableAdiantamento1);
                pdfDoc.Add(new Phrase("\n", pular));

                PdfPTable tableTitulos = new PdfPTable(5);
                tableTitulos.WidthPercentage = 100;
                addCellTitle(tableTitulos, "Títulos Recebidos", titulo, 7);
                addCellHeader(tableTitulos, "Filial", header, 1);
                addCellHeader(tableTitulos, "Cliente", header, 1);
                addCellHeader(tableTitulos, "Titulo", header, 1);
                addCellHeader(tableTitulos, "Valor Recebido", header, 1);
                addCellHeader(tableTitulos, "Valor Total", header, 1);
                pdfDoc.Add(tableTitulos);

                // Title rows read cells 0 branch, 1 client text, 2 title number, 3 received amount
                // and 4 title total, which is OpenTrip's column order for this grid.
                PdfPTable tableTitulos1 = new PdfPTable(5);
                tableTitulos1.WidthPercentage = 100;
                for (int i = 0; i < viewTitulos.RowCount; i++)
                {
                    string data = (viewTitulos.Rows[i].Cells[0].Value == null ? "" : viewTitulos.Rows[i].Cells[0].Value.ToString());
                    addCell(tableTitulos1, data, subtotal, 1, 30);
                    data = (viewTitulos.Rows[i].Cells[1].Value == null ? "" : viewTitulos.Rows[i].Cells[1].Value.ToString());
                    addCell(tableTitulos1, data, subtotal, 0, 30);
                    data = (viewTitulos.Rows[i].Cells[2].Value == null ? "" : viewTitulos.Rows[i].Cells[2].Value.ToString());
                    addCell(tableTitulos1, data, subtotal, 1, 30);
                    data = (viewTitulos.Rows[i].Cells[3].Value != null) ? Convert.ToDecimal(viewTitulos.Rows[i].Cells[3].Value.ToString()).ToString("C") : "";
                    addCell(tableTitulos1, data, subtotal, 2, 30);
                    data = (viewTitulos.Rows[i].Cells[4].Value != null) ? Convert.ToDecimal(viewTitulos.Rows[i].Cells[4].Value.ToString()).ToString("C") : "";
                    addCell(tableTitulos1, data, subtotal, 2, 30);
                }
                addCell(tableTitulos1, "Subtotal R$ " + sTotalTitulos, titulo, 2, 0, null, 4, 5);
                pdfDoc.Add(tableTitulos1);
                pdfDoc.Add(new Phrase("\n", pular));

                // Return freight uses cells 1 to 3 of its grid, the same layout as advances but
                // without the account column.
                PdfPTable tableFreteRetorno = new PdfPTable(3);
                tableFreteRetorno.WidthPercentage = 100;
                addCellTitle(tableFreteRetorno, "Frete de Retorno", titulo, 3);
                addCellHeader(tableFreteRetorno, "Data", header, 1);
                addCellHeader(tableFreteRetorno, "Descrição", header, 1);
                addCellHeader(tableFreteRetorno, "Valor Adiantamento", header, 1);
                pdfDoc.Add(tableFreteRetorno);

                PdfPTable tableFreteRetorno1 = new PdfPTable(3);
                tableFreteRetorno1.WidthPercentage = 100;
                for (int i = 0; i < viewFreteRetorno.RowCount; i++)
                {
                    string data = (viewFreteRetorno.Rows[i].Cells[1].Value != null) ? Convert.ToDateTime(viewFreteRetorno.Rows[i].Cells[1].Value.ToString()).Date.ToString("d") : "";
                    addCell(tableFreteRetorno1, data, subtotal, 1, 30);
                    data = (viewFreteRetorno.Rows[i].Cells[2].Value == null ? "" : viewFreteRetorno.Rows[i].Cells[2].Value.ToString());
                    addCell(tableFreteRetorno1, data, subtotal, 0, 30);
                    data = (viewFreteRetorno.Rows[i].Cells[3].Value != null) ? Convert.ToDecimal(viewFreteRetorno.Rows[i].Cells[3].Value.ToString()).ToString("C") : "";
                    addCell(tableFreteRetorno1, data, subtotal, 2, 30);
                }
                addCell(tableFreteRetorno1, "Subtotal R$ " + sTotalFrete, titulo, 2, 0, null, 4, 3);
                pdfDoc.Add(tableFreteRetorno1);
                pdfDoc.Add(new Phrase("\n", pular));

                // Overall total of the income sections, computed by the caller and passed in as
                // sSubtotalAdiantamento.
                Paragraph SubTotal;
                SubTotal = new Paragraph(new Chunk("Total R$ " + sSubtotalAdiantamento, titulo));
                SubTotal.Alignment = Element.ALIGN_RIGHT;
                pdfDoc.Add(SubTotal);
                pdfDoc.Add(new Phrase("\n", pular));

                pdfDoc.Add(new LineSeparator());
                pdfDoc.Add(new Phrase("\n", pular));

                // The fuel table has seven columns: description, date, amount, litres, start km,
                // end km and km per litre.
                PdfPTable tableCombustivel = new PdfPTable(7);
                tableCombustivel.WidthPercentage = 100;
                addCellTitle(tableCombustivel, "Gastos com combustível", titulo, 7);
                addCellHeader(tableCombustivel, "Descrição", header, 1);
                addCellHeader(tableCombustivel, "Data", header, 1);
                addCellHeader(tableCombustivel, "Valor (R$)", header, 1);
                addCellHeader(tableCombustivel, "Litros", header, 1);
                addCellHeader(tableCombustivel, "KM Inicial", header, 1);
                addCellHeader(tableCombustivel, "KM Final", header, 1);
                addCellHeader(tableCombustivel, "KM/L", header, 1);
                pdfDoc.Add(tableCombustivel);

                // Fuel rows read cells 0 to 6 in the order OpenTrip selects them from
                // FRO_DESPESAS_LANCAMENTOS.
                PdfPTable tableCombustivel1 = new PdfPTable(7);
                tableCombustivel1.WidthPercentage = 100;
                for (int i = 0; i < viewCombustivel.RowCount; i++)
                {
                    string data = (viewCombustivel.Rows[i].Cells[0].Value == null ? "" : viewCombustivel.Rows[i].Cells[0].Value.ToString());
                    addCell(tableCombustivel1, data, subtotal, 0, 30);
                    data = (viewCombustivel.Rows[i].Cells[1].Value != null) ? Convert.ToDateTime(viewCombustivel.Rows[i].Cells[1].Value.ToString()).Date.ToString("d") : "";
                    addCell(tableCombustivel1, data, subtotal, 1, 30);
                    data = (viewCombustivel.Rows[i].Cells[2].Value != null) ? Convert.ToDecimal(viewCombustivel.Rows[i].Cells[2].Value.ToString()).ToString("C") : "";
                    addCell(tableCombustivel1, data, subtotal, 2, 30);
                    // Litres, odometer readings and km per litre print with one decimal ("F1") in
                    // the current culture. Example: 1234.56 becomes 1234.6.
                    data = (viewCombustivel.Rows[i].Cells[3].Value != null) ? Convert.ToDecimal(viewCombustivel.Rows[i].Cells[3].Value.ToString()).ToString("F1") : "";
                    addCell(tableCombustivel1, data, subtotal, 2, 30);
                    data = (viewCombustivel.Rows[i].Cells[4].Value != null) ? Convert.ToDecimal(viewCombustivel.Rows[i].Cells[4].Value.ToString()).ToString("F1") : "";
                    addCell(tableCombustivel1, data, subtotal, 2, 30);
                    data = (viewCombustivel.Rows[i].Cells[5].Value != null) ? Convert.ToDecimal(viewCombustivel.Rows[i].Cells[5].Value.ToString()).ToString("F1") : "";
                    addCell(tableCombustivel1, data, subtotal, 2, 30);
                    data = (viewCombustivel.Rows[i].Cells[6].Value != null) ? Convert.ToDecimal(viewCombustivel.Rows[i].Cells[6].Value.ToString()).ToString("F1") : "";
                    addCell(tableCombustivel1, data, subtotal, 2, 30);

                }
                pdfDoc.Add(tableCombustivel1);

                // The totals row fills the seven columns exactly: the amount spans three, and
                // litres and km per litre span two each (3 + 2 + 2).
                PdfPTable tableCombustivel2 = new PdfPTable(7);
                tableCombustivel2.WidthPercentage = 100;
                addCell(tableCombustivel2, "Total R$ " + sTotalCombustivel, titulo, 2, 0, null, 4, 3);
                addCell(tableCombustivel2, "Total (L): " + sTotalLitrosViagem, titulo, 2, 0, null, 4, 2);
                addCell(tableCombustivel2, "Total (Km/L): " + sTotalKMTotal, titulo, 2, 0, null, 4, 2);
                pdfDoc.Add(tableCombustivel2);
                pdfDoc.Add(new Phrase("\n", pular));

                PdfPTable tableDespesas = new PdfPTable(3);
                tableDespesas.WidthPercentage = 100;
                addCellTitle(tableDespesas, "Despesas", titulo, 3);
                addCellHeader(tableDespesas, "Conta de Custo", header, 1);
                addCellHeader(tableDespesas, "Descrição", header, 1);
                addCellHeader(tableDespesas, "Valor", header, 1);
                pdfDoc.Add(tableDespesas);

                // Expense rows use cells 1 cost account, 2 description and 3 value, matching
                // OpenTrip's CODIGO, CONTA_CUSTO, OBS, VALOR order. A null value prints empty, and
                // anything else goes through the currency format.
                PdfPTable tableDespesas1 = new PdfPTable(3);
                tableDespesas1.WidthPercentage = 100;
                for (int i = 0; i < viewDespesas.RowCount; i++)
                {
                    string data = (viewDespesas.Rows[i].Cells[1].Value == null ? "" : viewDespesas.Rows[i].Cells[1].Value.ToString());
                    addCell(tableDespesas1, data, subtotal, 1, 30);
                    data = (viewDespesas.Rows[i].Cells[2].Value == null ? "" : viewDespesas.Rows[i].Cells[2].Value.ToString());
                    addCell(tableDespesas1, data, subtotal, 0, 30);
                    data = (viewDespesas.Rows[i].Cells[3].Value == null ? "" : Convert.ToDecimal(viewDespesas.Rows[i].Cells[3].Value.ToString()).ToString("C"));
                    addCell(tableDespesas1, data, subtotal, 2, 30);
                }
                addCell(tableDespesas1, "Total R$ " + sTotalDespesas, titulo, 2, 0, null, 4, 3);
                pdfDoc.Add(tableDespesas1);
                pdfDoc.Add(new Phrase("\n", pular));

                // The returned amount and the driver voucher come computed from the caller and
                // print right-aligned one after the other.
                Paragraph Devolvido = new Paragraph(new Chunk("Valor Devolvido R$ " + sTotalDevolvido, titulo));
                Devolvido.Alignment = Element.ALIGN_RIGHT;
                pdfDoc.Add(Devolvido);

                Paragraph VTotal;
                VTotal = new Paragraph(new Chunk("Vale Motorista R$ " + sTotalGeral, titulo));
                VTotal.Alignment = Element.ALIGN_RIGHT;
                pdfDoc.Add(VTotal);

                pdfDoc.Add(new Phrase("\n", pular));

                pdfDoc.Add(new LineSeparator());
                pdfDoc.Add(new Phrase("\n", pular));

                PdfPTable tableRomaneio = new PdfPTable(4);
                tableRomaneio.WidthPercentage = 100;
                addCellTitle(tableRomaneio, "Romaneios", titulo, 4);
                addCellHeader(tableRomaneio, "Empresa", header, 1);
                addCellHeader(tableRomaneio, "Filial", header, 1);
                addCellHeader(tableRomaneio, "Romaneio", header, 1);
                addCellHeader(tableRomaneio, "Descrição", header, 1);
                pdfDoc.Add(tableRomaneio);

                PdfPTable tableRomaneio1 = new PdfPTable(4);
                tableRomaneio1.WidthPercentage = 100;
                // Romaneio rows show cells 0 to 3: company, branch, romaneio number and volume
                // description. The weight, volume and code columns that OpenTrip also loads are
                // not printed.
                for (int i = 0; i < viewRomaneios.RowCount; i++)
                {
                    string data = (viewRomaneios.Rows[i].Cells[0].Value == null ? "" : viewRomaneios.Rows[i].Cells[0].Value.ToString());
                    addCell(tableRomaneio1, data, subtotal, 1, 30);
                    data = (viewRomaneios.Rows[i].Cells[1].Value == null ? "" : viewRomaneios.Rows[i].Cells[1].Value.ToString());
                    addCell(tableRomaneio1, data, subtotal, 1, 30);
                    data = (viewRomaneios.Rows[i].Cells[2].Value == null ? "" : viewRomaneios.Rows[i].Cells[2].Value.ToString());
                    addCell(tableRomaneio1, data, subtotal, 1, 30);
                    data = (viewRomaneios.Rows[i].Cells[3].Value == null ? "" : viewRomaneios.Rows[i].Cells[3].Value.ToString());
                    addCell(tableRomaneio1, data, subtotal, 0, 30);
                }
                pdfDoc.Add(tableRomaneio1);
                pdfDoc.Add(new Phrase("\n", pular));

                // Closing finishes the PDF, and the bytes are complete only after that.
                // MemoryStream.ToArray still works once the writer has closed the stream.
                pdfDoc.Close();
                byte[] bytes = memoryStream.ToArray();

                // If another program holds the old file open and locked, Delete or Create throws
                // IOException. The exception propagates out of PrintView and nothing is opened.
                if (File.Exists(pdfPath))
                {
                    File.Delete(pdfPath);
                }

                using (FileStream fs = File.Create(pdfPath))
                {
                    fs.Write(bytes, 0, bytes.Length);
                }
                // Opens the file with whatever program is associated with .pdf files on the
                // machine.
                Process.Start(pdfPath);
            }
        }

        /// <summary>
        /// Launches an external form runner for program 832, with the session's identity on its
        /// command line. It first reads the program's path, title and type for the current user's
        /// access profile on a connection from Classe, and returns after showing the error if that
        /// read fails. Any other error while building the command or starting the process is shown
        /// in a message box instead of being propagated.
        /// </summary>
        public void OpenForms()
        {
            string aviso = "";

            try
            {
                string programa = "";
                string nome = "";
                string tipo_programa = "";

                string codigo = "832";

                string sql;
                // The joins tie the program to the user's access profile and to its module. The
                // user code, contract and business type are taken from BelvebexConecta.Default and
                // concatenated into the SQL.
                sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa) "
                      + " from sist_perfil_programas a, "
                      + " sist_programas b, "
                      + " sist_solrotec_modulos c, "
                      + " sist_usuario d "
                      + "where a.programa = " + codigo
                      + " and a.perfil = d.perfil_acesso "
                      + " and d.codigo = " + Belvebex.BelvebexConecta.Default.CodigoUsuario
                      + " and a.programa = b.codigo "
                      + " and (('" + BelvebexConecta.Default.CnpjContrato + "' = '00000000000000') "
                      + " or (b.tipo_negocio = 0 or b.tipo_negocio = " + BelvebexConecta.Default.TipoNegocio + ")) "
                      + " and b.modulo_05 = c.modulo ";
                // This query runs on its own connection from Classe, not on _db or coon.
                OracleConnection conn = Classe.ConexaoBanco();
                OracleCommand oCmd = Classe.ConexaoComando(sql);
                oCmd.Connection = conn;
                oCmd.CommandType = CommandType.Text;
                try
                {
                    conn.Open();

                    OracleDataReader rs = Classe.DBReader();
                    rs = oCmd.ExecuteReader();

                    while (rs.Read())
                    {
                        programa = rs.GetString(0);
                        nome = rs.GetString(1);
                        rs.GetString(2);
                        // The title is given the program code padded to four digits in brackets,
                        // so "832" becomes "[0832]".
                        nome = nome + " [" + codigo.PadLeft(4, '0') + "]";
                    }
                }
                catch (Exception ex)
                {
                    // On failure the command and connection are released and the method returns
                    // before anything is launched; the finally block below also runs on this path.
                    oCmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                finally
                {
                    oCmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                }
                oCmd.Dispose();
                conn.Close();
                conn.Dispose();

                string executavel = "ifrun60.exe";

                programa = "form_transicao.fmx";


                string strComando;
                // The arguments are the form file and type, then p_ip, p_terminal (the machine
                // name), P_PROGRAMA, p_empresa, p_filial, p_login, p_aviso and p_sessao. The
                // session value is wrapped in double quotes (character 34), so it stays a single
                // argument even when it contains spaces.
                strComando = Classe.PathBelvebex() + programa + " " + tipo_programa
                    + " p_ip='" + Classe.EnderecoIP() + "'" + " p_terminal='" + Environment.MachineName
                    + "'" + " P_PROGRAMA=" + codigo + " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa
                    + " p_filial=" + BelvebexConecta.Default.CodigoFilial + " p_login=" + BelvebexConecta.Default.CodigoUsuario
                    + " p_aviso=" + aviso + " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao
                    + Convert.ToChar(34);
                // Only the executable's name is given, with no folder; the form's location comes
                // from Classe.PathBelvebex inside the argument string.
                Process.Start(executavel, strComando);
            }
            catch (Exception ex)
            {
                // Errors outside the query, such as the process failing to start, land here and
                // are shown in full.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }

        /// <summary>
        /// Writes a new trip and all its grid sections in one transaction, in this order: the
        /// FRO_VIAGEM header, advances with their two account movements, received titles, return
        /// freight, expense payables, the returned-amount movements, fuel entries and romaneios. It
        /// commits only after the last insert. Any exception rolls everything back, shows the error
        /// and returns false. A driver without an account returns false before anything is written.
        /// Each new row's code is written into its grid Codigo cell, which UpdateTrip later uses to
        /// skip stored rows.
        /// </summary>
        public bool SaveTrip(
            string _nmViagem,
            string _empresa,
            string _filial,
            string _usuario,
            string _dtCadastro,
            string _motorista,
            string _placa,
            string _destino,
            string _situação,
            string _vlAdiantamento,
            string _dtRetorno,
            string _dtSaida,
            RadGridView viewAdiantamento,
            RadGridView viewTitulos,
            RadGridView viewFrete,
            RadGridView viewDespesas,
            RadGridView viewRomaneio,
            RadGridView viewCombustivel,
            Decimal _valorDevolvido,
            string _nmMotorista)
        {
            // A dedicated connection for this call; the using disposes it on every exit path,
            // including the early return for a driver without an account.
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                // Every statement below goes through this one command bound to the transaction.
                // NewMovtoConta and SaldoConta receive it, so their reads see rows this save has
                // already inserted.
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;

                try
                {
                    #region "Salva Viagem"

                    // These are the string parameters, which shadow the controller's int fields of
                    // the same name. Normalizing them here makes every concatenated query and bind
                    // below use plain digits; for example, "0012" becomes "12".
                    _nmViagem = Numero(_nmViagem);
                    _empresa = Numero(_empresa);
                    _filial = Numero(_filial);
                    _motorista = Numero(_motorista);

                    // One running code for all FRO_VIAGEM_FRETE rows of the trip, shared by the
                    // advance, title and return-freight loops so their codes never collide.
                    // Example: two advances take 1 and 2, one title takes 3 and one return freight
                    // takes 4.
                    int sCont = 1;

                    // NVL turns a driver with no account into 0, which stops the save below.
                    string SQL_conta = "SELECT NVL(CONTA, 0)"
                                     + "   FROM CPAG_FORNECEDOR"
                                     + "   WHERE CODIGO = " + _motorista;
                    // Read through _db, outside the transaction. contaMotorista is this number as
                    // text and is used as the driver's CPAG_MOVTO_CONTA account and as CONTA on
                    // title payments.
                    decimal iCodmov = _db.RetornaNumero(SQL_conta);

                    string contaMotorista = iCodmov.ToString();

                    // Parameter item 55 for this company and branch, as text. It becomes the CONTA
                    // of every expense payment row inserted further down.
                    string iConta = _db.RetornoSelect("select valor from sist_parametro_item where campo = 55 and empresa = " + _empresa + " and filial = " + _filial).ToString();

                    // Returning here happens after the transaction has begun but before any
                    // statement has run on it, so nothing has been written.
                    if (iCodmov == 0)
                    {
                        MessageBox.Show("O motorista não possui uma conta de custo vinculada, favor cadastrar a conta", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return false;
                    }

                    oCmd.CommandText = "INSERT INTO FRO_VIAGEM "
                                     + "        (CODIGO, EMPRESA, FILIAL, DATA_CADASTRO, LOGIN, MOTORISTA, PLACA, SITUACAO, "
                                     + "         VALOR_ADIANTAMENTO, DATA_RETORNO, DATA_SAIDA, DESTINO) "
                                     + " VALUES (:CODIGO, :EMPRESA, :FILIAL, :DATA_CADASTRO, :LOGIN, :MOTORISTA, :PLACA, :SITUACAO, "
                                     + "         :VALOR_ADIANTAMENTO, :DATA_RETORNO, :DATA_SAIDA, :DESTINO) ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                    oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                    // DateTime.Parse uses the current culture, as does Convert.ToDecimal for the
                    // advance total. Text that cannot be parsed throws, and the catch rolls back
                    // the whole save.
                    oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                    oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                    oCmd.Parameters.AddWithValue(":MOTORISTA", _motorista);
                    oCmd.Parameters.AddWithValue(":PLACA", _placa);
                    oCmd.Parameters.AddWithValue(":SITUACAO", _situação);
                    oCmd.Parameters.AddWithValue(":VALOR_ADIANTAMENTO", Convert.ToDecimal(_vlAdiantamento));
                    oCmd.Parameters.AddWithValue(":DATA_RETORNO", DateTime.Parse(_dtRetorno));
                    oCmd.Parameters.AddWithValue(":DATA_SAIDA", DateTime.Parse(_dtSaida));
                    oCmd.Parameters.AddWithValue(":DESTINO", _destino);
                    oCmd.ExecuteNonQuery();
                    #endregion

                    #region "Adiantamento Frete"
                    // Each advance moves money out of the row's ContaOrigem into the driver's
                    // account and records the advance, giving two CPAG_MOVTO_CONTA rows and one
                    // FRO_VIAGEM_FRETE row per grid row.
                    for (int i = 0; i < viewAdiantamento.RowCount; i++)
                    {
                        // The origin account's balance is read before the debit on the
                        // transaction's command, so a second advance from the same account already
                        // sees the first debit. The account goes through Numero; a null or
                        // non-numeric account throws and rolls back.
                        decimal vSaldo = SaldoConta(oCmd, "SELECT (NVL(SUM(SALDO_ANTERIOR), 0) + NVL(SUM(VALOR), 0) ) SALDO"
                                                         + "    FROM CPAG_MOVTO_CONTA"
                                                         + "   WHERE EMPRESA = " + _empresa
                                                         + "    AND FILIAL  = " + _filial
                                                         + "    AND CONTA   = " + Numero(viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value));
                        // Taken just before the insert so that consecutive movements in this
                        // transaction get consecutive codes.
                        int nCodMovtoAntigo = NewMovtoConta(oCmd);

                        #region "Movimenta Conta de Origem - Debito R$"
                        // In the SQL the bound history text is followed by a space and the
                        // database's current date and time, so each history ends with the moment
                        // it was written. EMISSAO is the current day without time.
                        oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                         + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                         + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                         + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                         + "                         :SALDO_ANTERIOR, :VALOR, trunc(sysdate), :HISTORICO "
                                         + " || ' ' || sysdate,"
                                         + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                        oCmd.Parameters.AddWithValue(":CONTA", viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value);
                        oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                        // The debit is the amount negated. The (Decimal) cast unboxes, so the cell
                        // must hold a boxed decimal: a null cell throws NullReferenceException and
                        // a double or int throws InvalidCastException, both rolling back. Example:
                        // 500.00 is stored as -500.00 with SALDO_ANTERIOR set to the balance read
                        // above.
                        oCmd.Parameters.AddWithValue(":VALOR", (Decimal)viewAdiantamento.Rows[i].Cells[3].Value * -1);
                        oCmd.Parameters.AddWithValue(":HISTORICO", "Transferência adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                        oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                        oCmd.ExecuteNonQuery();
                        #endregion

                        #region "Movimenta Crédito - Crédito R$"
                        // The driver's balance is read after the debit has been inserted. It only
                        // includes that debit if ContaOrigem is the driver's own account.
                        vSaldo = SaldoConta(oCmd, "SELECT (NVL(SUM(SALDO_ANTERIOR), 0) + NVL(SUM(VALOR), 0) ) SALDO"
                                                 + "    FROM CPAG_MOVTO_CONTA"
                                                 + "   WHERE EMPRESA = " + _empresa
                                                 + "    AND FILIAL  = " + _filial
                                                 + "    AND CONTA   = " + contaMotorista);
                        // This second code overwrites the first and is the one stored below as
                        // MOVTO_CONTA, linking the advance record to its credit movement on the
                        // driver's account.
                        nCodMovtoAntigo = NewMovtoConta(oCmd);
                        oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                         + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                         + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                         + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                         + "                         :SALDO_ANTERIOR, :VALOR, trunc(sysdate), :HISTORICO "
                                         + " || ' ' || sysdate,"
                                         + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                        oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                        oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                        // The credit binds the cell value unchanged, so it is the positive
                        // counterpart of the debit above.
                        oCmd.Parameters.AddWithValue(":VALOR", viewAdiantamento.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":HISTORICO", "Crédito de adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                        oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                        oCmd.ExecuteNonQuery();
                        #endregion

                        #region "Movimenta Adiantamento"
                        // TIPO_FRETE 0 marks the row as an advance; OpenTrip filters on this value
                        // to refill the advance grid.
                        oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                         + "                         ADIANTAMENTO, OBS, DATA_CHEGADA, CONTA_ORIGEM, TIPO_FRETE, MOVTO_CONTA)"
                                         + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                         + "                         :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :CONTA_ORIGEM, :TIPO_FRETE, :MOVTO_CONTA) ";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                        oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        // DATA is the advance's own date from cell 1, while DATA_CHEGADA takes the
                        // trip's return date.
                        oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(viewAdiantamento.Rows[i].Cells[1].Value.ToString()));
                        oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewAdiantamento.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":OBS", viewAdiantamento.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                        oCmd.Parameters.AddWithValue(":CONTA_ORIGEM", viewAdiantamento.Rows[i].Cells[4].Value);
                        oCmd.Parameters.AddWithValue(":TIPO_FRETE", "0");
                        oCmd.Parameters.AddWithValue(":MOVTO_CONTA", nCodMovtoAntigo);
                        oCmd.ExecuteNonQuery();
                        // Writes the stored code back into the grid, so UpdateTrip's existence
                        // check finds this row and does not insert it a second time.
                        viewAdiantamento.Rows[i].Cells["Codigo"].Value = sCont;
                        #endregion

                        sCont++;
                    }
                    #endregion

                    #region "Títulos Recebidos Frete"
                    string vSituacao = "";
                    for (int i = 0; i < viewTitulos.RowCount; i++)
                    {
                        // TIPO_BAIXA is "2" when the received amount (cell 3) is below the title
                        // total (cell 4), and "1" otherwise. Example: 300 of 1000 gives "2"; 1000
                        // of 1000, or more, gives "1". Both cells are unboxed as decimal, so they
                        // must hold decimal values.
                        if ((decimal)viewTitulos.Rows[i].Cells[3].Value < (decimal)viewTitulos.Rows[i].Cells[4].Value)
                        {
                            vSituacao = "2"; //Parcial
                        }
                        else
                        {
                            vSituacao = "1"; //Total
                        }

                        oCmd.CommandText = "INSERT   INTO CREC_TITULO_PAGTO (EMPRESA, FILIAL, TITULO, DATA_BAIXA, DATA_SISTEMA, TIPO_BAIXA, VALOR_TITULO, "
                                         + "  VALOR_PAGO, JUROS,DESCONTOS,DESPESAS, BASE_COMISSAO, LOGIN, BANCO_COBRANCA,  "
                                         + "  VALOR_PAGO_MOEDA_TITULO, CLIENTE, COMISSAO_2, DATA_COMISSAO,  "
                                         + "  VALOR_PAGO_MOEDA_ORIGINAL, VALOR_MOEDA_NO_PAGTO, PERC_COMISSAO_EXTERNO_FAT, "
                                         + "  PERC_COMISSAO_EXTERNO_LIQ, CONTA, DATA_CONTABIL) "
                                         + "VALUES (:EMPRESA, :FILIAL, :TITULO, trunc(sysdate), sysdate, :TIPO_BAIXA, :VALOR_TITULO, "
                                         + " :VALOR_PAGO, :JUROS, :DESCONTOS, :DESPESAS, :BASE_COMISSAO, :LOGIN, :BANCO_COBRANCA,  "
                                         + " :VALOR_PAGO_MOEDA_TITULO, :CLIENTE, :COMISSAO_2, sysdate,  "
                                         + " :VALOR_PAGO_MOEDA_ORIGINAL, :VALOR_MOEDA_NO_PAGTO, :PERC_COMISSAO_EXTERNO_FAT, "
                                         + " :PERC_COMISSAO_EXTERNO_LIQ, :CONTA, trunc(sysdate)) ";
                        oCmd.Parameters.Clear();
                        // The payment row targets the title's own company (cell 5) and branch
                        // (cell 0), which can differ from the trip's. The amount fields repeat the
                        // received and total values, and interest, discount and commission fields
                        // are 0.
                        oCmd.Parameters.AddWithValue(":EMPRESA", viewTitulos.Rows[i].Cells[5].Value);
                        oCmd.Parameters.AddWithValue(":FILIAL", viewTitulos.Rows[i].Cells[0].Value);
                        oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":TIPO_BAIXA", vSituacao);
                        oCmd.Parameters.AddWithValue(":VALOR_TITULO", viewTitulos.Rows[i].Cells[4].Value);
                        oCmd.Parameters.AddWithValue(":VALOR_PAGO", viewTitulos.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":JUROS", 0);
                        oCmd.Parameters.AddWithValue(":DESCONTOS", 0);
                        oCmd.Parameters.AddWithValue(":DESPESAS", 0);
                        oCmd.Parameters.AddWithValue(":BASE_COMISSAO", 0);
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":BANCO_COBRANCA", "N");
                        oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_TITULO", viewTitulos.Rows[i].Cells[3].Value);
                        // The driver's code is booked as CLIENTE and the driver's account as
                        // CONTA, so the received money is attributed to the driver.
                        oCmd.Parameters.AddWithValue(":CLIENTE", _motorista);
                        oCmd.Parameters.AddWithValue(":COMISSAO_2", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_ORIGINAL", viewTitulos.Rows[i].Cells[4].Value);
                        oCmd.Parameters.AddWithValue(":VALOR_MOEDA_NO_PAGTO", viewTitulos.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":PERC_COMISSAO_EXTERNO_FAT", 0);
                        oCmd.Parameters.AddWithValue(":PERC_COMISSAO_EXTERNO_LIQ", 0);
                        oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                        oCmd.ExecuteNonQuery();

                        // The FRO_VIAGEM_FRETE link row stores TIPO_FRETE 1, the received amount
                        // in ADIANTAMENTO, the client text as OBS, and the title's number, company
                        // and branch. OpenTrip joins these back to CREC_TITULO to show the title
                        // total.
                        oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                         + "                        ADIANTAMENTO, OBS, DATA_CHEGADA, TITULO, TIPO_FRETE, EMPRESA_TITULO, FILIAL_TITULO)"
                                         + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                         + "                        :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :TITULO, :TIPO_FRETE, :EMPRESA_TITULO, :FILIAL_TITULO)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                        oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        // DATA takes the trip's registration date, because the title grid, as
                        // OpenTrip loads it, carries no date column.
                        oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewTitulos.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":OBS", viewTitulos.Rows[i].Cells[1].Value);
                        oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                        oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":TIPO_FRETE", 1);
                        oCmd.Parameters.AddWithValue(":EMPRESA_TITULO", viewTitulos.Rows[i].Cells[5].Value);
                        oCmd.Parameters.AddWithValue(":FILIAL_TITULO", viewTitulos.Rows[i].Cells[0].Value);
                        oCmd.ExecuteNonQuery();
                        viewTitulos.Rows[i].Cells["Codigo"].Value = sCont;
                        // sCont moves on only after each insert, so the return-freight loop
                        // continues the same sequence.
                        sCont++;
                    }
                    #endregion

                    #region "Despesas de frete de retorno"
                    // Return-freight rows are records only: TIPO_FRETE 2, with no account movement
                    // and no title.
                    for (int i = 0; i < viewFrete.RowCount; i++)
                    {
                        oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                         + "                         ADIANTAMENTO, OBS, DATA_CHEGADA, TIPO_FRETE)"
                                         + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                         + "                         :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :TIPO_FRETE)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                        oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewFrete.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":OBS", viewFrete.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                        oCmd.Parameters.AddWithValue(":TIPO_FRETE", 2);
                        oCmd.ExecuteNonQuery();
                        viewFrete.Rows[i].Cells["Codigo"].Value = sCont;
                        sCont++;
                    }
                    #endregion

                    #region "Despesas da Viagem"
                    // Every expense row gets SITUACAO "1". sCont restarts at 1 because expense
                    // codes live in FRO_VIAGEM_DESPESAS, apart from the freight codes above.
                    string vNaturezaVal = "1";
                    sCont = 1;
                    for (int i = 0; i < viewDespesas.RowCount; i++)
                    {
                        oCmd.CommandText = "INSERT INTO CPAG_TITULO "
                                      + "     (EMPRESA, FILIAL, TITULO, EMISSAO, VENCTO, SITUACAO, COBRANCA, TOTAL_NOTA, SALDO, "
                                      + "     MOEDA, VALOR, TITULO_PADRAO, TIPO_TITULO, LOGIN, FORNECEDOR, CALCULA_PIS, CALCULA_COFINS, "
                                      + "     CALCULA_CSLL, BASE_IMPOSTOS, CALCULA_IR, RETEM_ISS, VALOR_IRRF, VALOR_PIS, VALOR_COFINS, "
                                      + "     VALOR_CSLL, VALOR_ISS, CREDITO_PIS, CREDITO_COFINS, CREDITO_CSLL, CREDITO_IRRF, CREDITO_ISS, "
                                      + "     CREDITO_IPI, CREDITO_ICMS, RETENCAO_INSS, VALOR_ICMS, DATA_CUSTO, PIS_COFINS_CSLL, "
                                      + "     VALOR_MULTA, VALOR_JUROS, VALOR_DESPESAS, VALOR_CARTORIO, VALOR_DESCONTO, OBS)"
                                      + "VALUES (:EMPRESA, :FILIAL, :TITULO, :EMISSAO, :VENCTO, :SITUACAO, :COBRANCA, :TOTAL_NOTA, :SALDO,  "
                                      + "     :MOEDA, :VALOR, :TITULO_PADRAO, :TIPO_TITULO, :LOGIN, :FORNECEDOR, :CALCULA_PIS, :CALCULA_COFINS, "
                                      + "     :CALCULA_CSLL, :BASE_IMPOSTOS, :CALCULA_IR, :RETEM_ISS, :VALOR_IRRF, :VALOR_PIS, :VALOR_COFINS, "
                                      + "     :VALOR_CSLL, :VALOR_ISS, :CREDITO_PIS, :CREDITO_COFINS, :CREDITO_CSLL, :CREDITO_IRRF, :CREDITO_ISS, "
                                      + "     :CREDITO_IPI, :CREDITO_ICMS, :RETENCAO_INSS, :VALOR_ICMS, :DATA_CUSTO, :PIS_COFINS_CSLL, "
                                      + "     :VALOR_MULTA, :VALOR_JUROS, :VALOR_DESPESAS, :VALOR_CARTORIO, :VALOR_DESCONTO, :OBS)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        // The payable's number is built by string concatenation: trip digits, then
                        // expense counter, then the literal suffix "D137". Example: trip 25,
                        // expense 3 gives "253D137", and TITULO_PADRAO gives "253". The same key
                        // is repeated in the cost split, payment and FRO_VIAGEM_DESPESAS inserts,
                        // and CancelTrip finds the payable through it.
                        oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                        // Issue date, due date and cost date are all the trip's registration date.
                        // Every tax flag is "N" and every tax value 0.
                        oCmd.Parameters.AddWithValue(":EMISSAO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":VENCTO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":SITUACAO", 0);
                        oCmd.Parameters.AddWithValue(":COBRANCA", 10);
                        oCmd.Parameters.AddWithValue(":TOTAL_NOTA", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":SALDO", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":MOEDA", 1);
                        oCmd.Parameters.AddWithValue(":VALOR", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":TITULO_PADRAO", _nmViagem + sCont);
                        oCmd.Parameters.AddWithValue(":TIPO_TITULO", 7);
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                        oCmd.Parameters.AddWithValue(":CALCULA_PIS", "N");
                        oCmd.Parameters.AddWithValue(":CALCULA_COFINS", "N");
                        oCmd.Parameters.AddWithValue(":CALCULA_CSLL", "N");
                        oCmd.Parameters.AddWithValue(":BASE_IMPOSTOS", 0);
                        oCmd.Parameters.AddWithValue(":CALCULA_IR", "N");
                        oCmd.Parameters.AddWithValue(":RETEM_ISS", "N");
                        oCmd.Parameters.AddWithValue(":VALOR_IRRF", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_PIS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_COFINS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_CSLL", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_ISS", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_PIS", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_COFINS", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_CSLL", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_IRRF", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_ISS", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_IPI", 0);
                        oCmd.Parameters.AddWithValue(":CREDITO_ICMS", 0);
                        oCmd.Parameters.AddWithValue(":RETENCAO_INSS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_ICMS", 0);
                        oCmd.Parameters.AddWithValue(":DATA_CUSTO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":PIS_COFINS_CSLL", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_MULTA", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_JUROS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_DESPESAS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_CARTORIO", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_DESCONTO", 0);
                        oCmd.Parameters.AddWithValue(":OBS", "REFERENTE A VIAGEM " + _nmViagem + " DESPESA " + sCont);
                        oCmd.ExecuteNonQuery();

                        // The whole expense is charged to the cost account in cell 1 with
                        // PERCENTUAL 100, one split row per payable.
                        oCmd.CommandText = "INSERT INTO CPAG_TITULO_CONTA_CUSTO "
                                         + " (EMPRESA, FILIAL, TITULO, CONTA_CUSTO,  PERCENTUAL, TITULO_PADRAO) "
                                         + "     VALUES (:EMPRESA, :FILIAL, :TITULO, :CONTA_CUSTO,  :PERCENTUAL, :TITULO_PADRAO)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                        oCmd.Parameters.AddWithValue(":CONTA_CUSTO", viewDespesas.Rows[i].Cells[1].Value);
                        oCmd.Parameters.AddWithValue(":PERCENTUAL", 100);
                        oCmd.Parameters.AddWithValue(":TITULO_PADRAO", _nmViagem + sCont);
                        oCmd.ExecuteNonQuery();

                        // The payable is settled at once by a payment row with TIPO_BAIXA 1 and
                        // VALOR_PAGO equal to VALOR_TITULO, drawn on the parameter item 55 account
                        // read above.
                        oCmd.CommandText = "INSERT INTO CPAG_TITULO_PAGTO "
                                         + "        (EMPRESA, FILIAL, TITULO, DATA_BAIXA, DATA_SISTEMA, TIPO_BAIXA, VALOR_TITULO, VALOR_PAGO, JUROS, "
                                         + "         DESCONTOS, DESPESAS, VALOR_PAGO_MOEDA_TITULO, LOGIN, FORNECEDOR, MULTA, CONTA, FILIAL_CONTA) "
                                         + " VALUES (:EMPRESA, :FILIAL, :TITULO, trunc(sysdate), sysdate, :TIPO_BAIXA, :VALOR_TITULO, :VALOR_PAGO, :JUROS, "
                                         + "           :DESCONTOS, :DESPESAS, :VALOR_PAGO_MOEDA_TITULO, :LOGIN, :FORNECEDOR, :MULTA, :CONTA, :FILIAL_CONTA)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                        oCmd.Parameters.AddWithValue(":TIPO_BAIXA", 1);
                        oCmd.Parameters.AddWithValue(":VALOR_TITULO", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":VALOR_PAGO", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":JUROS", 0);
                        oCmd.Parameters.AddWithValue(":DESCONTOS", 0);
                        oCmd.Parameters.AddWithValue(":DESPESAS", 0);
                        oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_TITULO", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                        oCmd.Parameters.AddWithValue(":MULTA", 0);
                        oCmd.Parameters.AddWithValue(":CONTA", iConta);
                        oCmd.Parameters.AddWithValue(":FILIAL_CONTA", _filial);
                        oCmd.ExecuteNonQuery();

                        oCmd.CommandText = "INSERT     INTO FRO_VIAGEM_DESPESAS (EMPRESA, FILIAL, CODIGO, VIAGEM_FRETE, LOGIN, DATA_CADASTRO,"
                                         + "                              EMISSAO, CONTA_CUSTO, VALOR, VIAGEM, OBS, SITUACAO, TITULO)"
                                         + "                      VALUES(:EMPRESA, :FILIAL, :CODIGO, :VIAGEM_FRETE, :LOGIN, :DATA_CADASTRO,"
                                         + "                              :EMISSAO, :CONTA_CUSTO, :VALOR, :VIAGEM, :OBS, :SITUACAO, :TITULO)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        // CODIGO and VIAGEM_FRETE are i + 1. This equals sCont here, because sCont
                        // starts at 1 and rises with i. TITULO keeps the payable key so that
                        // CancelTrip can read it back.
                        oCmd.Parameters.AddWithValue(":CODIGO", (i + 1));
                        oCmd.Parameters.AddWithValue(":VIAGEM_FRETE", (i + 1));
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":EMISSAO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":CONTA_CUSTO", viewDespesas.Rows[i].Cells[1].Value);
                        oCmd.Parameters.AddWithValue(":VALOR", viewDespesas.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                        oCmd.Parameters.AddWithValue(":OBS", viewDespesas.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":SITUACAO", vNaturezaVal);
                        oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                        oCmd.ExecuteNonQuery();
                        // The grid gets the same code, so UpdateTrip recognises the row as stored.
                        viewDespesas.Rows[i].Cells["Codigo"].Value = (i + 1);
                        sCont++;
                    }
                    #endregion

                    #region "Movimenta Despesa da Viagem no banco"
                    // The returned amount is posted only when it is non-zero and the situation
                    // passed in is "1" or "2". A trip saved in any other situation records no
                    // devolution and leaves TOTAL_FRETE unset.
                    if (_valorDevolvido != 0)
                    {
                        if (_situação == "1" || _situação == "2")
                        {
                            // TOTAL_FRETE keeps the signed amount, which OpenTrip later shows
                            // again in the returned-value box.
                            oCmd.CommandText = "UPDATE FRO_VIAGEM"
                                             + "   SET TOTAL_FRETE = :TOTAL_FRETE"
                                             + "   WHERE EMPRESA = :EMPRESA "
                                             + "     AND FILIAL  = :FILIAL"
                                             + "     AND CODIGO  = :CODIGO";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                            oCmd.Parameters.AddWithValue(":TOTAL_FRETE", _valorDevolvido);
                            oCmd.ExecuteNonQuery();

                            // The counter account is parameter item 55, read again through _db.
                            // The returned object is concatenated as text into the balance SQL and
                            // bound as CONTA.
                            var SQLConta = _db.RetornoSelect("select valor from sist_parametro_item where campo = 55 and empresa = " + _empresa + " and filial = " + _filial);
                            decimal nSaldo = SaldoConta(oCmd, "select (NVL(SUM(saldo_anterior), 0) + NVL(SUM(valor), 0) ) saldo"
                                                             + "   from cpag_movto_conta"
                                                             + "   where empresa = " + _empresa
                                                             + " and filial = " + _filial
                                                             + " and conta = " + SQLConta);
                            var nCodMovtoNovo = NewMovtoConta(oCmd);

                            // The sign chooses the history text: a positive amount is the driver
                            // returning advance money, and a negative one is a voucher paid to the
                            // driver. The same text goes on both movements.
                            var sHistNovo = _valorDevolvido > 0 ? "Devolução de adiantamento de frete" : "Vale para o motorista";
                            oCmd.CommandText = "INSERT INTO CPAG_MOVTO_CONTA "
                                             + "        (EMPRESA, FILIAL, CODIGO, CONTA, SALDO_ANTERIOR,  VALOR, EMISSAO, HISTORICO, TIPO_MOVTO, REALIZADO_BANCO, DOCTO) "
                                             + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA, :SALDO_ANTERIOR,  :VALOR, trunc(sysdate), :HISTORICO, :TIPO_MOVTO, :REALIZADO_BANCO, :DOCTO) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                            oCmd.Parameters.AddWithValue(":CONTA", SQLConta);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                            // The counter account moves by the signed amount. Example: 150 gives
                            // +150 here and -150 on the driver below; -80 gives -80 here and +80
                            // on the driver.
                            oCmd.Parameters.AddWithValue(":VALOR", _valorDevolvido);
                            oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":REALIZADO_BANCO", "N");
                            // DOCTO is 0 on both of these rows, unlike the advance movements,
                            // which carry the trip number.
                            oCmd.Parameters.AddWithValue(":DOCTO", 0);
                            oCmd.ExecuteNonQuery();


                            // Negated for the driver's side, so the two movements always carry
                            // opposite signs.
                            _valorDevolvido = _valorDevolvido * (-1);
                            nSaldo = SaldoConta(oCmd, "select NVL(SUM(saldo_anterior), 0) + NVL(SUM(valor), 0) saldo"
                                                     + " from cpag_movto_conta"
                                                     + " where empresa = " + _empresa
                                                     + " and filial = " + _filial
                                                     + " and conta = " + contaMotorista);
                            nCodMovtoNovo = NewMovtoConta(oCmd);
                            oCmd.CommandText = "INSERT INTO CPAG_MOVTO_CONTA "
                                             + "        (EMPRESA, FILIAL, CODIGO, CONTA, SALDO_ANTERIOR, VALOR,"
                                             + "         EMISSAO, HISTORICO, TIPO_MOVTO, REALIZADO_BANCO, DOCTO) "
                                             + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA, :SALDO_ANTERIOR, :VALOR,"
                                             + "         trunc(sysdate), :HISTORICO, :TIPO_MOVTO, :REALIZADO_BANCO, :DOCTO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                            oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                            oCmd.Parameters.AddWithValue(":VALOR", _valorDevolvido);
                            oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":REALIZADO_BANCO", "N");
                            oCmd.Parameters.AddWithValue(":DOCTO", 0);
                            oCmd.ExecuteNonQuery();
                        }
                    }
                    #endregion

                    #region "Combustíveis"
                    // Each fuel row creates a FRO_DESPESAS_CADASTRO header and a
                    // FRO_DESPESAS_LANCAMENTOS entry that share code i + 1. Both store the trip
                    // number in DESPESAS, which is how OpenTrip and EstornaDespComb find them.
                    for (int i = 0; i < viewCombustivel.RowCount; i++)
                    {
                        oCmd.CommandText = "INSERT INTO FRO_DESPESAS_CADASTRO "
                                         + "        (EMPRESA, FILIAL, CODIGO, DESPESAS, EMISSAO, FORNECEDOR, "
                                         + "         DATA_CADASTRO, LOGIN, SITUACAO, TOTAL, VENCIMENTO) "
                                         + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :DESPESAS, trunc(sysdate), :FORNECEDOR, "
                                         + "         trunc(sysdate), :LOGIN, :SITUACAO, :TOTAL, trunc(sysdate)) ";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", (i + 1));
                        oCmd.Parameters.AddWithValue(":DESPESAS", _nmViagem);
                        oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":SITUACAO", 1);
                        // The header's TOTAL and the entry's VALOR both take the amount from cell
                        // 2. The header's emission, registration and due dates are the current
                        // day.
                        oCmd.Parameters.AddWithValue(":TOTAL", viewCombustivel.Rows[i].Cells[2].Value);
                        oCmd.ExecuteNonQuery();

                        oCmd.CommandText = "INSERT INTO FRO_DESPESAS_LANCAMENTOS "
                                         + "        (EMPRESA, FILIAL, CODIGO, DESPESAS, QTDE, VALOR, KM_INICIO, KM_FIM,  "
                                         + "         KM_MEDIA, DATA_CADASTRO, LOGIN, OBS, DESPESAS_CADASTRO, CTF)"
                                         + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :DESPESAS, :QTDE, :VALOR, :KM_INICIO, :KM_FIM,  "
                                         + "         :KM_MEDIA, :DATA_CADASTRO, :LOGIN, :OBS, :DESPESAS_CADASTRO, :CTF) ";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", (i + 1));
                        oCmd.Parameters.AddWithValue(":DESPESAS", _nmViagem);
                        oCmd.Parameters.AddWithValue(":QTDE", viewCombustivel.Rows[i].Cells[3].Value);
                        oCmd.Parameters.AddWithValue(":VALOR", viewCombustivel.Rows[i].Cells[2].Value);
                        oCmd.Parameters.AddWithValue(":KM_INICIO", viewCombustivel.Rows[i].Cells[4].Value);
                        oCmd.Parameters.AddWithValue(":KM_FIM", viewCombustivel.Rows[i].Cells[5].Value);
                        oCmd.Parameters.AddWithValue(":KM_MEDIA", viewCombustivel.Rows[i].Cells[6].Value);
                        // The entry's DATA_CADASTRO is the date in grid cell 1, bound as the
                        // cell's object without parsing.
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", viewCombustivel.Rows[i].Cells[1].Value);
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":OBS", viewCombustivel.Rows[i].Cells[0].Value);
                        // DESPESAS_CADASTRO links the entry to its header by the shared code.
                        oCmd.Parameters.AddWithValue(":DESPESAS_CADASTRO", (i + 1));
                        // CTF is read by column name, not by index, so it does not depend on the
                        // grid's column position.
                        oCmd.Parameters.AddWithValue(":CTF", viewCombustivel.Rows[i].Cells["CTF"].Value);
                        oCmd.ExecuteNonQuery();
                        viewCombustivel.Rows[i].Cells["Codigo"].Value = (i + 1);
                    }
                    #endregion

                    #region "Romaneio"
                    // Romaneio links store only the trip, a code i + 1 and the romaneio number
                    // from cell 2. The descriptive columns the grid shows come from the COML
                    // tables when OpenTrip reloads.
                    for (int i = 0; i < viewRomaneio.RowCount; i++)
                    {
                        oCmd.CommandText = "INSERT INTO FRO_ROMANEIO (CODIGO, VIAGEM, ROMANEIO) "
                                         + " VALUES(:CODIGO, :VIAGEM, :ROMANEIO)";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":CODIGO", (i + 1));
                        oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                        oCmd.Parameters.AddWithValue(":ROMANEIO", viewRomaneio.Rows[i].Cells[2].Value);
                        oCmd.ExecuteNonQuery();
                        viewRomaneio.Rows[i].Cells["Codigo"].Value = (i + 1);
                    }
                    #endregion

                    // A single commit after all sections. The grid Codigo cells were already
                    // filled inside the loops.
                    oTrans.Commit();
                    MessageBox.Show("Registro salvo com sucesso!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    // Rolls back every insert of this call. Grid cells filled before the failure
                    // keep the codes they were given.
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao tentar salvar, verifique as informações e tente novamente!\n" + ex.ToString(), "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }


        /// <summary>
        /// Loads a stored trip into the screen. Each section is read with its own reader from the
        /// controller's company and branch, and rows are appended with column values in SELECT
        /// order, so each grid's columns must be defined in that same order. Grids are appended to,
        /// not cleared. Finally the returned amount and the situation are put into the text box and
        /// the combo.
        /// </summary>
        public void OpenTrip(string _nViagem, RadGridView gridAdiantamento, RadGridView gridTitulosRecebidos,
         RadGridView gridDespesas, RadGridView gridRomaneio, RadGridView gridCombustivel, RadGridView gridFreteRetorno,
            TextBox valueDevolvido, ComboBox Situacao)
        {
            string sSQL = "";
            OracleDataReader rs;
            Object[] valores;

            // The trip number is normalized once and then concatenated into every query of this
            // method.
            _nViagem = Numero(_nViagem);

            #region "Adiantamento"
            // Advances are the FRO_VIAGEM_FRETE rows with TIPO_FRETE 0. CODIGO comes first, and
            // that is the cell 0 that UpdateTrip and CancelTrip read to decide whether an advance
            // row is already stored.
            sSQL = "SELECT CODIGO, DATA_CADASTRO, OBS, ADIANTAMENTO, CONTA_ORIGEM"
                 + "   FROM FRO_VIAGEM_FRETE"
                 + "   WHERE TIPO_FRETE = 0" //Adiantamento
                 + "     AND EMPRESA    = " + _empresa
                 + "    AND FILIAL     = " + _filial
                 + "    AND VIAGEM     = " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            // HasRows only decides whether the loop runs; the reader is closed either way.
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    // A fresh array per row copies every column with GetValue, so NULL columns
                    // arrive in the grid as DBNull.Value.
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridAdiantamento.Rows.Add(valores);
                }
            }
            rs.Close();
            #endregion

            #region "Títulos Gerados"
            // The INNER JOIN to CREC_TITULO on title number and the title's branch supplies the
            // title total (C.VALOR); a link row whose title is not found there is not shown. The
            // columns match the indexes the save methods read: 0 branch, 1 text, 2 title, 3
            // received, 4 total, 5 company and 6 code.
            sSQL = "SELECT V.FILIAL, V.OBS, V.TITULO, V.ADIANTAMENTO, C.VALOR, V.EMPRESA, V.CODIGO"
                 + "   FROM FRO_VIAGEM_FRETE V"
                 + "    INNER JOIN CREC_TITULO C ON (C.TITULO = V.TITULO) "
                 + "                           AND (C.FILIAL = V.FILIAL_TITULO)"
                 + "   WHERE V.TIPO_FRETE = 1" //Títulos
                 + "     AND V.EMPRESA    =   " + _empresa
                 + "    AND V.FILIAL     =   " + _filial
                 + "    AND V.VIAGEM     =   " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridTitulosRecebidos.Rows.Add(valores);
                }
                // This grid is made editable only when titles were found, whereas the expense,
                // fuel and romaneio grids below are made editable in any case.
                gridTitulosRecebidos.ReadOnly = false;
            }
            rs.Close();
            #endregion

            #region "Frete de Retorno"
            // Return freight: the TIPO_FRETE 2 rows, with the code first, then date, text and
            // amount.
            sSQL = "SELECT CODIGO, DATA_CADASTRO, OBS, ADIANTAMENTO"
                 + "   FROM FRO_VIAGEM_FRETE"
                 + "   WHERE TIPO_FRETE = 2" //Frete Retorno
                 + "     AND EMPRESA    = " + _empresa
                 + "    AND FILIAL     = " + _filial
                 + "    AND VIAGEM     = " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridFreteRetorno.Rows.Add(valores);
                }
            }
            rs.Close();
            #endregion

            #region "Despesas"
            // Expenses come from FRO_VIAGEM_DESPESAS alone; the payables created alongside them
            // are not read back here.
            sSQL = "SELECT CODIGO, CONTA_CUSTO, OBS, VALOR"
                 + "   FROM FRO_VIAGEM_DESPESAS"
                 + "   WHERE EMPRESA = " + _empresa
                 + "    AND FILIAL  = " + _filial
                 + "    AND VIAGEM  = " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridDespesas.Rows.Add(valores);
                }
            }
            gridDespesas.ReadOnly = false;
            rs.Close();
            #endregion

            #region "Despesas com Combustível"
            // Fuel entries are matched by DESPESAS, the column holding the trip number. CODIGO is
            // the eighth column and CTF the ninth, matching the column names the save methods
            // read.
            sSQL = "SELECT OBS, DATA_CADASTRO, VALOR, QTDE, KM_INICIO, KM_FIM, KM_MEDIA, CODIGO, CTF"
                 + "   FROM FRO_DESPESAS_LANCAMENTOS"
                 + "   WHERE EMPRESA  = " + _empresa
                 + "    AND FILIAL   = " + _filial
                 + "    AND DESPESAS = " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridCombustivel.Rows.Add(valores);
                }
            }
            gridCombustivel.ReadOnly = false;
            rs.Close();
            #endregion

            #region "Romaneios"
            // For each romaneio in situation 1 linked to the trip, sums weight and M3 over its
            // order items as unit value times quantity; for example, 2.5 per unit times 4 gives
            // 10. The NVLs turn missing orders, items or products into 0, so a romaneio without
            // orders still appears with 0 weight and volume. R.CODIGO comes last and is the code
            // UpdateTrip and EstornaRoma use.
            sSQL = "SELECT A.EMPRESA, A.FILIAL, A.ROMANEIO, A.DESC_VOLUME, "
                 + "        SUM(NVL(E.PESO_BRUTO, 0) * NVL(D.QTDE, 0)) PESO, SUM(NVL(E.M3, 0) * NVL(D.QTDE,0)) VOLUME, R.CODIGO"
                 + "   FROM COML_ROMANEIO A "
                 + "  INNER JOIN FRO_ROMANEIO R ON (R.ROMANEIO = A.ROMANEIO)"
                 + "   LEFT OUTER JOIN COML_ROMANEIO_PEDIDO B "
                 + "        ON (B.EMPRESA = A.EMPRESA)"
                 + "       AND (B.FILIAL = A.FILIAL)"
                 + "       AND (B.ROMANEIO = A.ROMANEIO)"
                 + "  LEFT OUTER JOIN COML_PEDIDO C "
                 + "        ON (C.EMPRESA = B.EMPRESA)"
                 + "       AND (C.FILIAL = B.FILIAL_PEDIDO)"
                 + "       AND (C.PEDIDO = B.PEDIDO)"
                 + "  LEFT OUTER JOIN COML_PEDIDO_ITENS D "
                 + "        ON (D.EMPRESA = B.EMPRESA)"
                 + "       AND (D.FILIAL  = B.FILIAL_PEDIDO)"
                 + "       AND (D.PEDIDO  = B.PEDIDO)"
                 + "  LEFT OUTER JOIN V_ENGE_PRODUTO_CADASTRO E "
                 + "        ON (E.EMPRESA = D.EMPRESA)"
                 + "       AND (E.PRODUTO = D.PRODUTO)"
                 + " WHERE A.SITUACAO = 1" //Autorizado
                 + "    AND R.VIAGEM = " + _nViagem
                 + " GROUP BY A.EMPRESA, A.FILIAL, A.ROMANEIO, A.EMISSAO, A.DATA_EMBARQUE, A.DESC_VOLUME, R.CODIGO";
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    valores = new Object[rs.FieldCount];
                    for (int c = 0; c < rs.FieldCount; c++)
                    {
                        valores[c] = rs.GetValue(c);
                    }
                    gridRomaneio.Rows.Add(valores);
                }
            }
            gridRomaneio.ReadOnly = false;
            rs.Close();
            #endregion

            #region "Carrega Totais e Valores"
            // TOTAL_FRETE becomes the returned-value text and SITUACAO becomes the combo's
            // selected index, so the combo items must follow situation codes 0, 1, 2 in order.
            sSQL = "SELECT TOTAL_FRETE, SITUACAO"
                 + "  FROM FRO_VIAGEM"
                 + "  WHERE EMPRESA = " + _empresa
                 + "   AND FILIAL  = " + _filial
                 + "   AND CODIGO  = " + _nViagem;
            rs = _db.ExecuteReader(sSQL, CommandType.Text);
            if (rs.HasRows)
            {
                while (rs.Read())
                {
                    // A failure here is swallowed: a NULL SITUACAO or one beyond the combo's items
                    // leaves the combo as it was. A NULL TOTAL_FRETE gives empty text, since
                    // DBNull prints as "".
                    try
                    {
                        valueDevolvido.Text = rs["TOTAL_FRETE"].ToString();
                        Situacao.SelectedIndex = Convert.ToInt32(rs["SITUACAO"]);
                    }
                    catch
                    {
                    }
                }
            }
            #endregion
        }

        /// <summary>
        /// Puts a trip back to situation 0 when the database function, called with the user and
        /// 111, returns "S". The privilege is read through _db; the update runs in a transaction of
        /// its own and only touches a trip currently in situation 1.
        /// </summary>
        public bool ReabrirViagem(string sCodEmpresa, string sCodFilial, string sCodViagem, string sUsuario)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;
                try
                {
                    // The user code is normalized because it is concatenated into the function
                    // call. The (string) cast below throws InvalidCastException if the result is
                    // neither a string nor null, and the catch reports that as an error.
                    var sAutorizado = _db.RetornoSelect("SELECT F_SIST_PARAMETRO_USUARIODEF(" + Numero(sUsuario) + ", 111, 'N') REABRIR FROM DUAL");
                    if ((string)sAutorizado == "S")
                    {
                        // The SITUACAO = 1 condition leaves trips in any other state untouched.
                        // The number of rows changed is not checked, so the commit and the success
                        // message follow either way.
                        oCmd.CommandText = "UPDATE FRO_VIAGEM"
                                         + "  SET SITUACAO = 0"
                                         + "  WHERE EMPRESA  = :EMPRESA"
                                         + "    AND FILIAL   = :FILIAL "
                                         + "    AND CODIGO   = :VIAGEM "
                                         + "    AND SITUACAO = 1";
                        oCmd.Parameters.Clear();
                        // Company, branch and trip are bound as the raw strings given, without
                        // Numero.
                        oCmd.Parameters.AddWithValue(":EMPRESA", sCodEmpresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", sCodFilial);
                        oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                        oCmd.ExecuteNonQuery();

                        oTrans.Commit();
                        MessageBox.Show("Viagem reaberta com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return true;
                    }
                    else
                    {
                        MessageBox.Show("Usuário não tem privelégio para reabrir viagens!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return false;
                    }
                }
                catch (Exception ex)
                {
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao reabrir a viagem!\n\n" + ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Deletes one FRO_VIAGEM_DESPESAS row by company, branch, trip and code, in its own
        /// transaction. Only that row is removed; the CPAG_TITULO, cost split and payment rows the
        /// save methods wrote with it stay in place. A code that matches nothing still commits and
        /// reports success.
        /// </summary>
        public bool EstornaDespesa(string sCodEmpresa, string sCodFilial, string sCodViagem, string sCodAdt)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;
                try
                {
                    oCmd.CommandText = "DELETE"
                                     + "   FROM FRO_VIAGEM_DESPESAS"
                                     + "  WHERE EMPRESA = :EMPRESA"
                                     + "    AND FILIAL  = :FILIAL "
                                     + "    AND VIAGEM  = :VIAGEM "
                                     + "    AND CODIGO  = :CODIGO ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":EMPRESA", sCodEmpresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", sCodFilial);
                    oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                    oCmd.Parameters.AddWithValue(":CODIGO", sCodAdt);
                    oCmd.ExecuteNonQuery();


                    oTrans.Commit();
                    MessageBox.Show("Registro estornado com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao estornar o registro!\n\n" + ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Deletes one FRO_ROMANEIO link by trip and code in its own transaction. The statement
        /// filters by those two values only, matching the way FRO_ROMANEIO is written elsewhere in
        /// this class.
        /// </summary>
        public bool EstornaRoma(string sCodEmpresa, string sCodFilial, string sCodViagem, string sCodAdt)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;
                try
                {
                    oCmd.CommandText = "DELETE"
                                     + "   FROM FRO_ROMANEIO"
                                     + "  WHERE VIAGEM  = :VIAGEM "
                                     + "    AND CODIGO  = :CODIGO ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                    oCmd.Parameters.AddWithValue(":CODIGO", sCodAdt);
                    oCmd.ExecuteNonQuery();


                    oTrans.Commit();
                    MessageBox.Show("Registro estornado com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao estornar o registro!\n\n" + ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Deletes one FRO_VIAGEM_FRETE row by company, branch, trip and code. No TIPO_FRETE
        /// condition is applied, and advances, titles and return freight share one code sequence
        /// per trip, so the code picks the row whatever its type. Account movements and title
        /// payments posted for that row are not reversed here.
        /// </summary>
        public bool EstornaAdiantamento(string sCodEmpresa, string sCodFilial, string sCodViagem, string sCodAdt)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;
                try
                {
                    oCmd.CommandText = "DELETE"
                                     + "   FROM FRO_VIAGEM_FRETE"
                                     + "  WHERE EMPRESA = :EMPRESA"
                                     + "    AND FILIAL  = :FILIAL "
                                     + "    AND VIAGEM  = :VIAGEM "
                                     + "    AND CODIGO  = :CODIGO ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":EMPRESA", sCodEmpresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", sCodFilial);
                    oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                    oCmd.Parameters.AddWithValue(":CODIGO", sCodAdt);
                    oCmd.ExecuteNonQuery();

                    oTrans.Commit();
                    MessageBox.Show("Registro estornado com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao estornar o registro!\n\n" + ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Removes one fuel entry: the FRO_DESPESAS_LANCAMENTOS row and then the
        /// FRO_DESPESAS_CADASTRO header with the same code, which the save methods always create in
        /// pairs with equal codes. Both deletes share one transaction, so they commit together or a
        /// failure rolls back both.
        /// </summary>
        public bool EstornaDespComb(string sCodEmpresa, string sCodFilial, string sCodViagem, string sCodDesp)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;
                try
                {
                    #region "Estorna Despesa"
                    oCmd.CommandText = "DELETE"
                                     + "   FROM FRO_DESPESAS_LANCAMENTOS"
                                     + "   WHERE EMPRESA  = :EMPRESA"
                                     + "    AND FILIAL   = :FILIAL "
                                     + "    AND DESPESAS = :VIAGEM "
                                     + "    AND CODIGO   = :CODIGO ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":EMPRESA", sCodEmpresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", sCodFilial);
                    oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                    oCmd.Parameters.AddWithValue(":CODIGO", sCodDesp);
                    oCmd.ExecuteNonQuery();
                    #endregion

                    #region "Estorna Despesa do Caminhão"
                    // The header is matched with the same trip and code values as the entry
                    // deleted above.
                    oCmd.CommandText = "DELETE"
                                     + "   FROM FRO_DESPESAS_CADASTRO"
                                     + "  WHERE EMPRESA  = :EMPRESA "
                                     + "    AND FILIAL   = :FILIAL  "
                                     + "    AND DESPESAS = :VIAGEM  "
                                     + "    AND CODIGO   = :CODIGO  ";
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":EMPRESA", sCodEmpresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", sCodFilial);
                    oCmd.Parameters.AddWithValue(":VIAGEM", sCodViagem);
                    oCmd.Parameters.AddWithValue(":CODIGO", sCodDesp);
                    oCmd.ExecuteNonQuery();
                    #endregion

                    oTrans.Commit();
                    MessageBox.Show("Registro estornado com sucesso!", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao estornar o registro!\n\n" + ex.ToString(), "Erro", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Saves edits to an existing trip. It rewrites the FRO_VIAGEM header, then inserts only
        /// those grid rows whose code is not yet stored, using the same statements as SaveTrip, and
        /// posts the returned amount when it is non-zero. Stored rows are never updated or deleted
        /// here; deleting single entries is what the Estorna methods do. Everything runs in one
        /// transaction that commits at the end or rolls back on any exception.
        /// </summary>
        public bool UpdateTrip(
            string _nmViagem,
            string _empresa,
            string _filial,
            string _usuario,
            string _dtCadastro,
            string _motorista,
            string _placa,
            string _destino,
            string _situação,
            string _vlAdiantamento,
            string _dtRetorno,
            string _dtSaida,
            RadGridView viewAdiantamento,
            RadGridView viewTitulos,
            RadGridView viewFrete,
            RadGridView viewDespesas,
            RadGridView viewRomaneio,
            RadGridView viewCombustivel,
            Decimal _valorDevolvido,
            string _nmMotorista)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;

                try
                {
                    #region "Atualiza Viagem"

                    // Shadowing again: from here on _empresa and _filial are the caller's
                    // normalized strings, while INovoAdiantamento, NewMovtoConta, NewDespesa and
                    // NewDespComb still filter on the controller's fields.
                    _nmViagem = Numero(_nmViagem);
                    _empresa = Numero(_empresa);
                    _filial = Numero(_filial);
                    _motorista = Numero(_motorista);

                    // Same driver-account lookup as SaveTrip, outside the transaction. Its result
                    // gates the save and is the account credited for advances and charged for
                    // expense payments.
                    string SQL_conta = "SELECT NVL(CONTA, 0)"
                                     + "   FROM CPAG_FORNECEDOR"
                                     + "   WHERE CODIGO = " + _motorista;
                    decimal iCodmov = _db.RetornaNumero(SQL_conta);

                    string contaMotorista = iCodmov.ToString();

                    _db.RetornoSelect("select valor from sist_parametro_item where campo = 55 and empresa = " + _empresa + " and filial = " + _filial).ToString();

                    // Returns before any statement has run on the transaction.
                    if (iCodmov == 0)
                    {
                        MessageBox.Show("O motorista não possui uma conta de custo vinculada, favor cadastrar a conta", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return false;
                    }

                    //Atualiza viagem
                    oCmd.CommandText = "UPDATE FRO_VIAGEM"
                        + "  SET DATA_CADASTRO      = :DATA_CADASTRO,"
                        + "        LOGIN              = :LOGIN,"
                        + "        PLACA              = :PLACA,"
                        + "        SITUACAO           = :SITUACAO,"
                        + "        VALOR_ADIANTAMENTO = :VALOR_ADIANTAMENTO,"
                        + "        DATA_RETORNO       = :DATA_RETORNO ,"
                        + "        DATA_SAIDA         = :DATA_SAIDA,"
                        + "        DESTINO            = :DESTINO"
                        + "  WHERE CODIGO  = :CODIGO "
                        + "    AND EMPRESA = :EMPRESA "
                        + "    AND FILIAL  = :FILIAL";
                    // The header update changes the dates, login, plate, situation, advance total
                    // and destination. MOTORISTA is not in the SET list, so the driver stays the
                    // one first saved.
                    oCmd.Parameters.Clear();
                    oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                    oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                    oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                    oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                    oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                    oCmd.Parameters.AddWithValue(":PLACA", _placa);
                    oCmd.Parameters.AddWithValue(":SITUACAO", _situação);
                    oCmd.Parameters.AddWithValue(":VALOR_ADIANTAMENTO", Convert.ToDecimal(_vlAdiantamento));
                    oCmd.Parameters.AddWithValue(":DATA_RETORNO", DateTime.Parse(_dtRetorno));
                    oCmd.Parameters.AddWithValue(":DATA_SAIDA", DateTime.Parse(_dtSaida));
                    oCmd.Parameters.AddWithValue(":DESTINO", _destino);
                    oCmd.ExecuteNonQuery();


                    #endregion

                    #region "Adiantamento Frete"

                    // Offset added to INovoAdiantamento's result. It is shared by the advance,
                    // title and return-freight loops because all three insert into
                    // FRO_VIAGEM_FRETE.
                    int sCont = 0;

                    #region Movimenta Conta

                    for (int i = 0; i < viewAdiantamento.RowCount; i++)
                    {
                        // Advances read their stored code from cell 0. An empty cell counts as 0,
                        // and the codes handed out in this class start at 1.
                        int x = (viewAdiantamento.Rows[i].Cells[0].Value == null ? 0 : Convert.ToInt32(viewAdiantamento.Rows[i].Cells[0].Value));

                        // Existence check through _db, outside the transaction. The row is treated
                        // as new when the lookup yields 0.
                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_VIAGEM_FRETE"
                                                    + "  WHERE EMPRESA = " + _empresa
                                                    + "    AND FILIAL  = " + _filial
                                                    + "    AND VIAGEM  = " + _nmViagem
                                                    + "    AND CODIGO  = " + x);

                        if (a == 0)
                        {
                            // The SUM(NVL()) form returns NULL for an account without movements,
                            // which SaldoConta turns into 0. Otherwise the debit and credit below
                            // are those of SaveTrip.
                            decimal vSaldo = SaldoConta(oCmd, "SELECT (SUM(NVL(SALDO_ANTERIOR, 0)) + SUM(NVL(VALOR, 0)) ) SALDO"
                                                             + "    FROM CPAG_MOVTO_CONTA"
                                                             + "   WHERE EMPRESA = " + _empresa
                                                             + "    AND FILIAL  = " + _filial
                                                             + "    AND CONTA   = " + Numero(viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value));
                            int nCodMovtoAntigo = NewMovtoConta(oCmd);

                            #region "Movimenta Conta de Origem"
                            oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                             + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                             + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                             + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                             + "                         :SALDO_ANTERIOR, :VALOR, trunc(sysdate), :HISTORICO "
                                             + " || ' ' || sysdate,"
                                             + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                            oCmd.Parameters.AddWithValue(":CONTA", viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                            // Same unboxing rule as in SaveTrip: the amount cell must hold a
                            // decimal.
                            oCmd.Parameters.AddWithValue(":VALOR", (Decimal)viewAdiantamento.Rows[i].Cells[3].Value * -1);
                            oCmd.Parameters.AddWithValue(":HISTORICO", "Transferência adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                            oCmd.ExecuteNonQuery();
                            #endregion

                            #region "Movimenta Crédito - Crédito"
                            vSaldo = SaldoConta(oCmd, "SELECT (SUM(NVL(SALDO_ANTERIOR, 0)) + SUM(NVL(VALOR, 0)) ) SALDO"
                                                     + "    FROM CPAG_MOVTO_CONTA"
                                                     + "   WHERE EMPRESA = " + _empresa
                                                     + "    AND FILIAL  = " + _filial
                                                     + "    AND CONTA   = " + contaMotorista);

                            nCodMovtoAntigo = NewMovtoConta(oCmd);
                            oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                             + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                             + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                             + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                             + "                         :SALDO_ANTERIOR, :VALOR, trunc(sysdate), :HISTORICO "
                                             + " || ' ' || sysdate,"
                                             + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                            oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                            oCmd.Parameters.AddWithValue(":VALOR", viewAdiantamento.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":HISTORICO", "Crédito de adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                            oCmd.ExecuteNonQuery();
                            #endregion

                            // Example: stored codes for the trip reach 4, so INovoAdiantamento
                            // gives 5. The first new advance gets 5 + 0, and a new title later in
                            // the same save gets 5 + 1. Only rows actually inserted advance sCont.
                            int nCodigo = INovoAdiantamento(_nmViagem) + sCont;
                            #region "Movimenta Adiantamento"
                            oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                             + "                         ADIANTAMENTO, OBS, DATA_CHEGADA, CONTA_ORIGEM, TIPO_FRETE, MOVTO_CONTA)"
                                             + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                             + "                         :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :CONTA_ORIGEM, :TIPO_FRETE, :MOVTO_CONTA) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodigo);
                            oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                            oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(viewAdiantamento.Rows[i].Cells[1].Value.ToString()));
                            oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewAdiantamento.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":OBS", viewAdiantamento.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                            oCmd.Parameters.AddWithValue(":CONTA_ORIGEM", viewAdiantamento.Rows[i].Cells[4].Value);
                            oCmd.Parameters.AddWithValue(":TIPO_FRETE", "0");
                            oCmd.Parameters.AddWithValue(":MOVTO_CONTA", nCodMovtoAntigo);
                            oCmd.ExecuteNonQuery();
                            // Writes the code back, so a later update that reuses these grids
                            // skips this row.
                            viewAdiantamento.Rows[i].Cells["Codigo"].Value = nCodigo;
                            #endregion
                            sCont++;
                        }
                    }
                    #endregion
                    #endregion

                    #region "Títulos Recebidos Frete"
                    string vSituacao = "";
                    for (int i = 0; i < viewTitulos.RowCount; i++)
                    {
                        // Titles, return freight, expenses, fuel and romaneios read their stored
                        // code from the column named Codigo.
                        int x = (viewTitulos.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewTitulos.Rows[i].Cells["Codigo"].Value));

                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_VIAGEM_FRETE"
                                                    + "  WHERE EMPRESA = " + _empresa
                                                    + "    AND FILIAL  = " + _filial
                                                    + "    AND VIAGEM  = " + _nmViagem
                                                    + "    AND CODIGO  = " + x);

                        if (a == 0)
                        {
                            // Same partial/total rule as in SaveTrip, applied only to titles
                            // inserted now; payments of stored titles are not revised.
                            if ((decimal)viewTitulos.Rows[i].Cells[3].Value < (decimal)viewTitulos.Rows[i].Cells[4].Value)
                            {
                                vSituacao = "2"; //Parcial
                            }
                            else
                            {
                                vSituacao = "1"; //Total
                            }

                            oCmd.CommandText = "INSERT   INTO CREC_TITULO_PAGTO (EMPRESA, FILIAL, TITULO, DATA_BAIXA, DATA_SISTEMA, TIPO_BAIXA, VALOR_TITULO, "
                                         + "  VALOR_PAGO, JUROS,DESCONTOS,DESPESAS, BASE_COMISSAO, LOGIN, BANCO_COBRANCA,  "
                                         + "  VALOR_PAGO_MOEDA_TITULO, CLIENTE, COMISSAO_2, DATA_COMISSAO,  "
                                         + "  VALOR_PAGO_MOEDA_ORIGINAL, VALOR_MOEDA_NO_PAGTO, PERC_COMISSAO_EXTERNO_FAT, "
                                         + "  PERC_COMISSAO_EXTERNO_LIQ, CONTA, DATA_CONTABIL) "
                                         + "VALUES (:EMPRESA, :FILIAL, :TITULO, trunc(sysdate), sysdate, :TIPO_BAIXA, :VALOR_TITULO, "
                                         + " :VALOR_PAGO, :JUROS, :DESCONTOS, :DESPESAS, :BASE_COMISSAO, :LOGIN, :BANCO_COBRANCA,  "
                                         + " :VALOR_PAGO_MOEDA_TITULO, :CLIENTE, :COMISSAO_2, sysdate,  "
                                         + " :VALOR_PAGO_MOEDA_ORIGINAL, :VALOR_MOEDA_NO_PAGTO, :PERC_COMISSAO_EXTERNO_FAT, "
                                         + " :PERC_COMISSAO_EXTERNO_LIQ, :CONTA, trunc(sysdate)) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", viewTitulos.Rows[i].Cells[5].Value);
                            oCmd.Parameters.AddWithValue(":FILIAL", viewTitulos.Rows[i].Cells[0].Value);
                            oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":TIPO_BAIXA", vSituacao);
                            oCmd.Parameters.AddWithValue(":VALOR_TITULO", viewTitulos.Rows[i].Cells[4].Value);
                            oCmd.Parameters.AddWithValue(":VALOR_PAGO", viewTitulos.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":JUROS", 0);
                            oCmd.Parameters.AddWithValue(":DESCONTOS", 0);
                            oCmd.Parameters.AddWithValue(":DESPESAS", 0);
                            oCmd.Parameters.AddWithValue(":BASE_COMISSAO", 0);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":BANCO_COBRANCA", "N");
                            oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_TITULO", viewTitulos.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":CLIENTE", _motorista);
                            oCmd.Parameters.AddWithValue(":COMISSAO_2", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_ORIGINAL", viewTitulos.Rows[i].Cells[4].Value);
                            oCmd.Parameters.AddWithValue(":VALOR_MOEDA_NO_PAGTO", viewTitulos.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":PERC_COMISSAO_EXTERNO_FAT", 0);
                            oCmd.Parameters.AddWithValue(":PERC_COMISSAO_EXTERNO_LIQ", 0);
                            oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                            oCmd.ExecuteNonQuery();

                            // Taken after the payment insert. sCont counts the new rows of all
                            // three freight loops, which keeps this code clear of the advances
                            // inserted above.
                            int nCodigo = INovoAdiantamento(_nmViagem) + sCont;

                            oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                             + "                        ADIANTAMENTO, OBS, DATA_CHEGADA, TITULO, TIPO_FRETE, EMPRESA_TITULO, FILIAL_TITULO)"
                                             + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                             + "                        :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :TITULO, :TIPO_FRETE, :EMPRESA_TITULO, :FILIAL_TITULO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodigo);
                            oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                            oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewTitulos.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":OBS", viewTitulos.Rows[i].Cells[1].Value);
                            oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                            oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":TIPO_FRETE", 1);
                            oCmd.Parameters.AddWithValue(":EMPRESA_TITULO", viewTitulos.Rows[i].Cells[5].Value);
                            oCmd.Parameters.AddWithValue(":FILIAL_TITULO", viewTitulos.Rows[i].Cells[0].Value);
                            oCmd.ExecuteNonQuery();
                            viewTitulos.Rows[i].Cells["Codigo"].Value = nCodigo;
                            sCont++;
                        }
                    }
                    #endregion

                    #region "Despesas de frete de retorno"
                    // Return freight is insert-only here, with the same columns as in SaveTrip and
                    // TIPO_FRETE 2.
                    for (int i = 0; i < viewFrete.RowCount; i++)
                    {
                        int x = (viewFrete.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewFrete.Rows[i].Cells["Codigo"].Value));

                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_VIAGEM_FRETE"
                                                    + "  WHERE EMPRESA = " + _empresa
                                                    + "    AND FILIAL  = " + _filial
                                                    + "    AND VIAGEM  = " + _nmViagem
                                                    + "    AND CODIGO  = " + x);

                        if (a == 0)
                        {
                            int nCodigo = INovoAdiantamento(_nmViagem) + sCont;

                            oCmd.CommandText = "INSERT   INTO FRO_VIAGEM_FRETE (EMPRESA, FILIAL, CODIGO, VIAGEM, DATA_CADASTRO, LOGIN, DATA,"
                                             + "                         ADIANTAMENTO, OBS, DATA_CHEGADA, TIPO_FRETE)"
                                             + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :VIAGEM, :DATA_CADASTRO, :LOGIN, :DATA,"
                                             + "                         :ADIANTAMENTO, :OBS, :DATA_CHEGADA, :TIPO_FRETE)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodigo);
                            oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                            oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":DATA", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":ADIANTAMENTO", viewFrete.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":OBS", viewFrete.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":DATA_CHEGADA", DateTime.Parse(_dtRetorno));
                            oCmd.Parameters.AddWithValue(":TIPO_FRETE", 2);
                            oCmd.ExecuteNonQuery();
                            viewFrete.Rows[i].Cells["Codigo"].Value = nCodigo;
                            sCont++;
                        }
                    }
                    #endregion

                    #region "Despesas da Viagem"
                    // sCont changes role in this loop: it is overwritten with the next expense
                    // code from NewDespesa for each new row, so its earlier freight offset no
                    // longer applies.
                    string vNaturezaVal = "1";
                    sCont = 0;
                    for (int i = 0; i < viewDespesas.RowCount; i++)
                    {
                        int x = (viewDespesas.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewDespesas.Rows[i].Cells["Codigo"].Value));

                        // Existence is checked in FRO_VIAGEM_DESPESAS by the row's code within the
                        // trip.
                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_VIAGEM_DESPESAS"
                                                    + "  WHERE EMPRESA = " + _empresa
                                                    + "    AND FILIAL  = " + _filial
                                                    + "    AND VIAGEM  = " + _nmViagem
                                                    + "    AND CODIGO  = " + x);

                        if (a == 0)
                        {
                            // NewDespesa runs on the transaction's command, so an expense inserted
                            // earlier in this loop already counts and no offset is needed, unlike
                            // INovoAdiantamento. Example: with 1 and 2 stored, two new rows get 3
                            // and 4.
                            sCont = NewDespesa(oCmd, _nmViagem);
                            oCmd.CommandText = "INSERT INTO CPAG_TITULO "
                                              + "     (EMPRESA, FILIAL, TITULO, EMISSAO, VENCTO, SITUACAO, COBRANCA, TOTAL_NOTA, SALDO, "
                                              + "     MOEDA, VALOR, TITULO_PADRAO, TIPO_TITULO, LOGIN, FORNECEDOR, CALCULA_PIS, CALCULA_COFINS, "
                                              + "     CALCULA_CSLL, BASE_IMPOSTOS, CALCULA_IR, RETEM_ISS, VALOR_IRRF, VALOR_PIS, VALOR_COFINS, "
                                              + "     VALOR_CSLL, VALOR_ISS, CREDITO_PIS, CREDITO_COFINS, CREDITO_CSLL, CREDITO_IRRF, CREDITO_ISS, "
                                              + "     CREDITO_IPI, CREDITO_ICMS, RETENCAO_INSS, VALOR_ICMS, DATA_CUSTO, PIS_COFINS_CSLL, "
                                              + "     VALOR_MULTA, VALOR_JUROS, VALOR_DESPESAS, VALOR_CARTORIO, VALOR_DESCONTO, OBS)"
                                              + "VALUES (:EMPRESA, :FILIAL, :TITULO, :EMISSAO, :VENCTO, :SITUACAO, :COBRANCA, :TOTAL_NOTA, :SALDO,  "
                                              + "     :MOEDA, :VALOR, :TITULO_PADRAO, :TIPO_TITULO, :LOGIN, :FORNECEDOR, :CALCULA_PIS, :CALCULA_COFINS, "
                                              + "     :CALCULA_CSLL, :BASE_IMPOSTOS, :CALCULA_IR, :RETEM_ISS, :VALOR_IRRF, :VALOR_PIS, :VALOR_COFINS, "
                                              + "     :VALOR_CSLL, :VALOR_ISS, :CREDITO_PIS, :CREDITO_COFINS, :CREDITO_CSLL, :CREDITO_IRRF, :CREDITO_ISS, "
                                              + "     :CREDITO_IPI, :CREDITO_ICMS, :RETENCAO_INSS, :VALOR_ICMS, :DATA_CUSTO, :PIS_COFINS_CSLL, "
                                              + "     :VALOR_MULTA, :VALOR_JUROS, :VALOR_DESPESAS, :VALOR_CARTORIO, :VALOR_DESCONTO, :OBS)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            // Payable key built as in SaveTrip from the NewDespesa code; trip 25
                            // with expense 3 gives "253D137".
                            oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                            oCmd.Parameters.AddWithValue(":EMISSAO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":VENCTO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":SITUACAO", 0);
                            oCmd.Parameters.AddWithValue(":COBRANCA", 10);
                            oCmd.Parameters.AddWithValue(":TOTAL_NOTA", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":SALDO", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":MOEDA", 1);
                            oCmd.Parameters.AddWithValue(":VALOR", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":TITULO_PADRAO", _nmViagem + sCont);
                            oCmd.Parameters.AddWithValue(":TIPO_TITULO", 7);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                            oCmd.Parameters.AddWithValue(":CALCULA_PIS", "N");
                            oCmd.Parameters.AddWithValue(":CALCULA_COFINS", "N");
                            oCmd.Parameters.AddWithValue(":CALCULA_CSLL", "N");
                            oCmd.Parameters.AddWithValue(":BASE_IMPOSTOS", 0);
                            oCmd.Parameters.AddWithValue(":CALCULA_IR", "N");
                            oCmd.Parameters.AddWithValue(":RETEM_ISS", "N");
                            oCmd.Parameters.AddWithValue(":VALOR_IRRF", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_PIS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_COFINS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_CSLL", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_ISS", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_PIS", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_COFINS", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_CSLL", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_IRRF", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_ISS", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_IPI", 0);
                            oCmd.Parameters.AddWithValue(":CREDITO_ICMS", 0);
                            oCmd.Parameters.AddWithValue(":RETENCAO_INSS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_ICMS", 0);
                            oCmd.Parameters.AddWithValue(":DATA_CUSTO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":PIS_COFINS_CSLL", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_MULTA", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_JUROS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_DESPESAS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_CARTORIO", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_DESCONTO", 0);
                            oCmd.Parameters.AddWithValue(":OBS", "REFERENTE A VIAGEM " + _nmViagem + " DESPESA " + sCont);
                            oCmd.ExecuteNonQuery();


                            oCmd.CommandText = "INSERT INTO CPAG_TITULO_CONTA_CUSTO "
                                            + " (EMPRESA, FILIAL, TITULO, CONTA_CUSTO,  PERCENTUAL, TITULO_PADRAO) "
                                            + "     VALUES (:EMPRESA, :FILIAL, :TITULO, :CONTA_CUSTO,  :PERCENTUAL, :TITULO_PADRAO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                            oCmd.Parameters.AddWithValue(":CONTA_CUSTO", viewDespesas.Rows[i].Cells[1].Value);
                            oCmd.Parameters.AddWithValue(":PERCENTUAL", 100);
                            oCmd.Parameters.AddWithValue(":TITULO_PADRAO", _nmViagem + sCont);
                            oCmd.ExecuteNonQuery();

                            oCmd.CommandText = "INSERT INTO CPAG_TITULO_PAGTO "
                                             + "        (EMPRESA, FILIAL, TITULO, DATA_BAIXA, DATA_SISTEMA, TIPO_BAIXA, VALOR_TITULO, VALOR_PAGO, JUROS, "
                                             + "         DESCONTOS, DESPESAS, VALOR_PAGO_MOEDA_TITULO, LOGIN, FORNECEDOR, MULTA, CONTA, FILIAL_CONTA) "
                                             + " VALUES (:EMPRESA, :FILIAL, :TITULO, trunc(sysdate), sysdate, :TIPO_BAIXA, :VALOR_TITULO, :VALOR_PAGO, :JUROS, "
                                             + "           :DESCONTOS, :DESPESAS, :VALOR_PAGO_MOEDA_TITULO, :LOGIN, :FORNECEDOR, :MULTA, :CONTA, :FILIAL_CONTA)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                            oCmd.Parameters.AddWithValue(":TIPO_BAIXA", 1);
                            oCmd.Parameters.AddWithValue(":VALOR_TITULO", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":VALOR_PAGO", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":JUROS", 0);
                            oCmd.Parameters.AddWithValue(":DESCONTOS", 0);
                            oCmd.Parameters.AddWithValue(":DESPESAS", 0);
                            oCmd.Parameters.AddWithValue(":VALOR_PAGO_MOEDA_TITULO", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                            oCmd.Parameters.AddWithValue(":MULTA", 0);
                            // Here the payment is booked to the driver's account, whereas SaveTrip
                            // uses the parameter item 55 account for the same column.
                            oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                            oCmd.Parameters.AddWithValue(":FILIAL_CONTA", _filial);
                            oCmd.ExecuteNonQuery();

                            oCmd.CommandText = "INSERT     INTO FRO_VIAGEM_DESPESAS (EMPRESA, FILIAL, CODIGO, VIAGEM_FRETE, LOGIN, DATA_CADASTRO,"
                                             + "                              EMISSAO, CONTA_CUSTO, VALOR, VIAGEM, OBS, SITUACAO, TITULO)"
                                             + "                      VALUES(:EMPRESA, :FILIAL, :CODIGO, :VIAGEM_FRETE, :LOGIN, :DATA_CADASTRO,"
                                             + "                              :EMISSAO, :CONTA_CUSTO, :VALOR, :VIAGEM, :OBS, :SITUACAO, :TITULO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            // CODIGO and VIAGEM_FRETE both take the code from NewDespesa.
                            oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                            oCmd.Parameters.AddWithValue(":VIAGEM_FRETE", sCont);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":EMISSAO", DateTime.Parse(_dtCadastro));
                            oCmd.Parameters.AddWithValue(":CONTA_CUSTO", viewDespesas.Rows[i].Cells[1].Value);
                            oCmd.Parameters.AddWithValue(":VALOR", viewDespesas.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                            oCmd.Parameters.AddWithValue(":OBS", viewDespesas.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":SITUACAO", vNaturezaVal);
                            oCmd.Parameters.AddWithValue(":TITULO", _nmViagem + sCont + "D137");
                            oCmd.ExecuteNonQuery();
                            viewDespesas.Rows[i].Cells["Codigo"].Value = sCont;
                            sCont++;
                        }
                    }
                    #endregion

                    #region "Combustíveis"
                    // A new fuel row gets one code from NewDespComb, shared by its header and
                    // entry, which is the pairing EstornaDespComb relies on.
                    for (int i = 0; i < viewCombustivel.RowCount; i++)
                    {
                        int x = (viewCombustivel.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewCombustivel.Rows[i].Cells["Codigo"].Value));

                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_DESPESAS_LANCAMENTOS"
                                                    + "  WHERE EMPRESA  = " + _empresa
                                                    + "    AND FILIAL   = " + _filial
                                                    + "    AND DESPESAS = " + _nmViagem
                                                    + "    AND CODIGO   = " + x);

                        if (a == 0)
                        {
                            sCont = NewDespComb(oCmd, _nmViagem);
                            oCmd.CommandText = "INSERT INTO FRO_DESPESAS_CADASTRO "
                                             + "        (EMPRESA, FILIAL, CODIGO, DESPESAS, EMISSAO, FORNECEDOR, "
                                             + "         DATA_CADASTRO, LOGIN, SITUACAO, TOTAL, VENCIMENTO) "
                                             + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :DESPESAS, trunc(sysdate), :FORNECEDOR, "
                                             + "         trunc(sysdate), :LOGIN, :SITUACAO, :TOTAL, trunc(sysdate)) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                            oCmd.Parameters.AddWithValue(":DESPESAS", _nmViagem);
                            oCmd.Parameters.AddWithValue(":FORNECEDOR", _motorista);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":SITUACAO", 1);
                            oCmd.Parameters.AddWithValue(":TOTAL", viewCombustivel.Rows[i].Cells[2].Value);
                            oCmd.ExecuteNonQuery();

                            // Unlike SaveTrip, the entry's DATA_CADASTRO is the current day
                            // (trunc(sysdate)), not the date in the grid.
                            oCmd.CommandText = "INSERT INTO FRO_DESPESAS_LANCAMENTOS "
                                               + "        (EMPRESA, FILIAL, CODIGO, DESPESAS, QTDE, VALOR, KM_INICIO, KM_FIM,  "
                                               + "         KM_MEDIA, DATA_CADASTRO, LOGIN, OBS, DESPESAS_CADASTRO, CTF)"
                                               + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :DESPESAS, :QTDE, :VALOR, :KM_INICIO, :KM_FIM,  "
                                               + "         :KM_MEDIA, trunc(sysdate), :LOGIN, :OBS, :DESPESAS_CADASTRO, :CTF) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                            oCmd.Parameters.AddWithValue(":DESPESAS", _nmViagem);
                            oCmd.Parameters.AddWithValue(":QTDE", viewCombustivel.Rows[i].Cells[3].Value);
                            oCmd.Parameters.AddWithValue(":VALOR", viewCombustivel.Rows[i].Cells[2].Value);
                            oCmd.Parameters.AddWithValue(":KM_INICIO", viewCombustivel.Rows[i].Cells[4].Value);
                            oCmd.Parameters.AddWithValue(":KM_FIM", viewCombustivel.Rows[i].Cells[5].Value);
                            oCmd.Parameters.AddWithValue(":KM_MEDIA", viewCombustivel.Rows[i].Cells[6].Value);
                            oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                            oCmd.Parameters.AddWithValue(":OBS", viewCombustivel.Rows[i].Cells[0].Value);
                            oCmd.Parameters.AddWithValue(":DESPESAS_CADASTRO", sCont);
                            oCmd.Parameters.AddWithValue(":CTF", viewCombustivel.Rows[i].Cells["CTF"].Value);
                            oCmd.ExecuteNonQuery();
                            // Code written back so the row counts as stored from now on.
                            viewCombustivel.Rows[i].Cells["Codigo"].Value = sCont;
                        }
                    }
                    #endregion

                    #region "Romaneio"
                    // New romaneio links get their code from NewRomaneio on the transaction's
                    // command. The existence check filters FRO_ROMANEIO by trip and code only.
                    for (int i = 0; i < viewRomaneio.RowCount; i++)
                    {
                        int x = (viewRomaneio.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewRomaneio.Rows[i].Cells["Codigo"].Value));

                        decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                    + "   FROM FRO_ROMANEIO"
                                                    + "  WHERE VIAGEM = " + _nmViagem
                                                    + "    AND CODIGO   = " + x);
                        if (a == 0)
                        {
                            sCont = NewRomaneio(oCmd, _nmViagem);
                            oCmd.CommandText = "INSERT INTO FRO_ROMANEIO (CODIGO, VIAGEM, ROMANEIO)"
                                             + "                    VALUES(:CODIGO, :VIAGEM, :ROMANEIO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":CODIGO", sCont);
                            oCmd.Parameters.AddWithValue(":VIAGEM", _nmViagem);
                            oCmd.Parameters.AddWithValue(":ROMANEIO", viewRomaneio.Rows[i].Cells[2].Value);
                            oCmd.ExecuteNonQuery();
                            viewRomaneio.Rows[i].Cells["Codigo"].Value = sCont;
                        }
                    }

                    #endregion

                    #region "Movimenta Despesa da Viagem no banco"
                    // Same returned-amount block as in SaveTrip. Each call that reaches it with a
                    // non-zero amount and situation "1" or "2" posts a new pair of movements and
                    // overwrites TOTAL_FRETE.
                    if (_valorDevolvido != 0)
                    {
                        if (_situação == "1" || _situação == "2")
                        {
                            oCmd.CommandText = "UPDATE FRO_VIAGEM"
                                             + "   SET TOTAL_FRETE = :TOTAL_FRETE"
                                             + "   WHERE EMPRESA = :EMPRESA "
                                             + "     AND FILIAL  = :FILIAL"
                                             + "     AND CODIGO  = :CODIGO";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                            oCmd.Parameters.AddWithValue(":TOTAL_FRETE", _valorDevolvido);
                            oCmd.ExecuteNonQuery();

                            // Counter account from parameter item 55 through _db, as in SaveTrip.
                            var SQLConta = _db.RetornoSelect("select valor from sist_parametro_item where campo = 55 and empresa = " + _empresa + " and filial = " + _filial);
                            decimal nSaldo = SaldoConta(oCmd, "select (NVL(SUM(saldo_anterior), 0) + NVL(SUM(valor), 0) ) saldo"
                                                             + "   from cpag_movto_conta"
                                                             + "   where empresa = " + _empresa
                                                             + " and filial = " + _filial
                                                             + " and conta = " + SQLConta);
                            var nCodMovtoNovo = NewMovtoConta(oCmd);

                            var sHistNovo = _valorDevolvido > 0 ? "Devolução de adiantamento de frete" : "Vale para o motorista";
                            oCmd.CommandText = "INSERT INTO CPAG_MOVTO_CONTA "
                                             + "        (EMPRESA, FILIAL, CODIGO, CONTA, SALDO_ANTERIOR,  VALOR, EMISSAO, HISTORICO, TIPO_MOVTO, REALIZADO_BANCO, DOCTO) "
                                             + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA, :SALDO_ANTERIOR,  :VALOR, trunc(sysdate), :HISTORICO, :TIPO_MOVTO, :REALIZADO_BANCO, :DOCTO) ";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                            oCmd.Parameters.AddWithValue(":CONTA", SQLConta);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                            oCmd.Parameters.AddWithValue(":VALOR", _valorDevolvido);
                            oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":REALIZADO_BANCO", "N");
                            oCmd.Parameters.AddWithValue(":DOCTO", 0);
                            oCmd.ExecuteNonQuery();


                            // Negated for the driver's movement, so the two rows carry opposite
                            // signs.
                            _valorDevolvido = _valorDevolvido * (-1);
                            nSaldo = SaldoConta(oCmd, "select NVL(SUM(saldo_anterior), 0) + NVL(SUM(valor), 0) saldo"
                                                     + " from cpag_movto_conta"
                                                     + " where empresa = " + _empresa
                                                     + " and filial = " + _filial
                                                     + " and conta = " + contaMotorista);
                            nCodMovtoNovo = NewMovtoConta(oCmd);
                            oCmd.CommandText = "INSERT INTO CPAG_MOVTO_CONTA "
                                             + "        (EMPRESA, FILIAL, CODIGO, CONTA, SALDO_ANTERIOR, VALOR,"
                                             + "         EMISSAO, HISTORICO, TIPO_MOVTO, REALIZADO_BANCO, DOCTO) "
                                             + " VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA, :SALDO_ANTERIOR, :VALOR,"
                                             + "         trunc(sysdate), :HISTORICO, :TIPO_MOVTO, :REALIZADO_BANCO, :DOCTO)";
                            oCmd.Parameters.Clear();
                            oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                            oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                            oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                            oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                            oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                            oCmd.Parameters.AddWithValue(":VALOR", _valorDevolvido);
                            oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                            oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                            oCmd.Parameters.AddWithValue(":REALIZADO_BANCO", "N");
                            oCmd.Parameters.AddWithValue(":DOCTO", 0);
                            oCmd.ExecuteNonQuery();
                        }
                    }
                    #endregion

                    // A single commit for the header change and every new row.
                    oTrans.Commit();
                    MessageBox.Show("Registro atualizado com sucesso!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return true;
                }
                catch (Exception ex)
                {
                    // The rollback undoes the whole update; grid codes set before the failure stay
                    // in the cells.
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao tentar salvar, verifique as informações e tente novamente!\n" + ex.ToString(), "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }

        /// <summary>
        /// Cancels a trip in one transaction. It stops for a trip already in situation 2, rewrites
        /// the header with the situation passed in, and posts reversing movements for stored
        /// advances. It deletes received-title payments and marks those titles cancelled, does the
        /// same for expense payables, and handles the returned amount. Only rows whose code is
        /// already stored are touched; return freight, fuel and romaneio rows are left as they are.
        /// </summary>
        public bool CancelTrip(
            string _nmViagem,
            string _empresa,
            string _filial,
            string _usuario,
            string _dtCadastro,
            string _motorista,
            string _placa,
            string _destino,
            string _situação,
            string _vlAdiantamento,
            string _dtRetorno,
            string _dtSaida,
            RadGridView viewAdiantamento,
            RadGridView viewTitulos,
            RadGridView viewFrete,
            RadGridView viewDespesas,
            RadGridView viewRomaneio,
            RadGridView viewCombustivel,
            decimal _valorDevolvido,
            string _nmMotorista)
        {
            using (OracleConnection oConn = new OracleConnection(coon))
            {
                oConn.Open();
                OracleCommand oCmd = oConn.CreateCommand();
                OracleTransaction oTrans = oConn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oCmd.Transaction = oTrans;

                try
                {
                    _nmViagem = Numero(_nmViagem);
                    _empresa = Numero(_empresa);
                    _filial = Numero(_filial);
                    _motorista = Numero(_motorista);

                    // Read through _db before anything is written. Situation 2 is treated as
                    // already cancelled and stops here.
                    var SQLStatus = _db.RetornaNumero("SELECT SITUACAO FROM FRO_VIAGEM WHERE EMPRESA = " + _empresa + " AND FILIAL = " + _filial + " AND CODIGO = " + _nmViagem);
                    if (SQLStatus == 2)
                    {
                        MessageBox.Show("Viagem já cancelada", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                        return false;
                    }
                    else
                    {

                        #region "Atualiza Viagem"

                        // Same driver-account lookup and gate as in SaveTrip.
                        string SQL_conta = "SELECT NVL(CONTA, 0)"
                                         + "   FROM CPAG_FORNECEDOR"
                                         + "   WHERE CODIGO = " + _motorista;
                        decimal iCodmov = _db.RetornaNumero(SQL_conta);

                        string contaMotorista = iCodmov.ToString();

                        if (iCodmov == 0)
                        {
                            MessageBox.Show("O motorista não possui uma conta de custo vinculada, favor cadastrar a conta", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                            return false;
                        }

                        // The stored situation is whatever the caller passes in _situação; this
                        // method does not set 2 itself.
                        oCmd.CommandText = "UPDATE FRO_VIAGEM"
                                         + "    SET DATA_CADASTRO      = :DATA_CADASTRO,"
                                         + "        LOGIN              = :LOGIN,"
                                         + "        PLACA              = :PLACA,"
                                         + "        SITUACAO           = :SITUACAO,"
                                         + "        VALOR_ADIANTAMENTO = :VALOR_ADIANTAMENTO,"
                                         + "        DATA_RETORNO       = :DATA_RETORNO,"
                                         + "        DATA_SAIDA         = :DATA_SAIDA,"
                                         + "        DESTINO            = :DESTINO"
                                         + "  WHERE CODIGO  = :CODIGO"
                                         + "    AND EMPRESA = :EMPRESA"
                                         + "    AND FILIAL  = :FILIAL";
                        oCmd.Parameters.Clear();
                        oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                        oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                        oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                        oCmd.Parameters.AddWithValue(":DATA_CADASTRO", DateTime.Parse(_dtCadastro));
                        oCmd.Parameters.AddWithValue(":LOGIN", _usuario);
                        oCmd.Parameters.AddWithValue(":PLACA", _placa);
                        oCmd.Parameters.AddWithValue(":SITUACAO", _situação);
                        oCmd.Parameters.AddWithValue(":VALOR_ADIANTAMENTO", Convert.ToDecimal(_vlAdiantamento));
                        oCmd.Parameters.AddWithValue(":DATA_RETORNO", DateTime.Parse(_dtRetorno));
                        oCmd.Parameters.AddWithValue(":DATA_SAIDA", DateTime.Parse(_dtSaida));
                        oCmd.Parameters.AddWithValue(":DESTINO", _destino);
                        oCmd.ExecuteNonQuery();
                        #endregion

                        #region "Adiantamento Frete"

                        int sCont = 0;

                        #region Movimenta Conta

                        for (int i = 0; i < viewAdiantamento.RowCount; i++)
                        {
                            int x = (viewAdiantamento.Rows[i].Cells[0].Value == null ? 0 : Convert.ToInt32(viewAdiantamento.Rows[i].Cells[0].Value));

                            decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                        + "   FROM FRO_VIAGEM_FRETE"
                                                        + "  WHERE EMPRESA = " + _empresa
                                                        + "    AND FILIAL  = " + _filial
                                                        + "    AND VIAGEM  = " + _nmViagem
                                                        + "    AND CODIGO  = " + x);

                            // The check is inverted here: only advances that exist in
                            // FRO_VIAGEM_FRETE get a reversal.
                            if (a != 0)
                            {
                                decimal vSaldo = SaldoConta(oCmd, "SELECT (SUM(NVL(SALDO_ANTERIOR, 0)) + SUM(NVL(VALOR, 0)) ) SALDO"
                                                                 + "    FROM CPAG_MOVTO_CONTA"
                                                                 + "   WHERE EMPRESA = " + _empresa
                                                                 + "    AND FILIAL  = " + _filial
                                                                 + "    AND CONTA   = " + Numero(viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value));
                                int nCodMovtoAntigo = NewMovtoConta(oCmd);

                                #region "Movimenta Conta de Origem"
                                // EMISSAO receives TO_CHAR(SYSDATE, 'DD-MM-YYYY'), a text date
                                // that Oracle converts to the column type with the session's date
                                // format. The save methods use trunc(sysdate) instead.
                                oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                                 + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                                 + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                                 + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                                 + "                         :SALDO_ANTERIOR, :VALOR, TO_CHAR(SYSDATE, 'DD-MM-YYYY'), :HISTORICO "
                                                 + " || ' ' || sysdate,"
                                                 + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                                oCmd.Parameters.AddWithValue(":CONTA", viewAdiantamento.Rows[i].Cells["ContaOrigem"].Value);
                                oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                                // The origin account is credited with the positive amount, the
                                // opposite of SaveTrip's debit. Example: an advance of 500.00
                                // comes back as +500.00.
                                oCmd.Parameters.AddWithValue(":VALOR", (Decimal)viewAdiantamento.Rows[i].Cells[3].Value);
                                oCmd.Parameters.AddWithValue(":HISTORICO", "Cancelamento - Transferência adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                                oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                                oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                                oCmd.ExecuteNonQuery();
                                #endregion

                                #region "Movimenta Crédito - Crédito"
                                vSaldo = SaldoConta(oCmd, "SELECT (SUM(NVL(SALDO_ANTERIOR, 0)) + SUM(NVL(VALOR, 0)) ) SALDO"
                                                         + "    FROM CPAG_MOVTO_CONTA"
                                                         + "   WHERE EMPRESA = " + _empresa
                                                         + "    AND FILIAL  = " + _filial
                                                         + "    AND CONTA   = " + contaMotorista);

                                nCodMovtoAntigo = NewMovtoConta(oCmd);
                                oCmd.CommandText = "INSERT   INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA,"
                                                 + "                         SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO,"
                                                 + "                         TIPO_MOVTO, REALIZADO_BANCO, DOCTO)"
                                                 + "                 VALUES (:EMPRESA, :FILIAL, :CODIGO, :CONTA,"
                                                 + "                         :SALDO_ANTERIOR, :VALOR, TO_CHAR(SYSDATE, 'DD-MM-YYYY'), :HISTORICO "
                                                 + " || ' ' || sysdate,"
                                                 + "                         :TIPO_MOVTO, 'N', :DOCTO) ";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoAntigo);
                                oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                                oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", vSaldo);
                                // The driver's account is charged the amount negated, the opposite
                                // of the earlier credit.
                                oCmd.Parameters.AddWithValue(":VALOR", (Decimal)viewAdiantamento.Rows[i].Cells[3].Value * -1);
                                oCmd.Parameters.AddWithValue(":HISTORICO", "Cancelamento - Crédito de adiantamento de frete - " + viewAdiantamento.Rows[i].Cells[2].Value);
                                oCmd.Parameters.AddWithValue(":TIPO_MOVTO", 1);
                                oCmd.Parameters.AddWithValue(":DOCTO", _nmViagem);
                                oCmd.ExecuteNonQuery();
                                #endregion

                                sCont++;
                            }
                        }
                        #endregion
                        #endregion

                        #region "Títulos Recebidos Frete"
                        // Received titles: the stored ones are undone at the receivable side.
                        for (int i = 0; i < viewTitulos.RowCount; i++)
                        {
                            int x = (viewTitulos.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewTitulos.Rows[i].Cells["Codigo"].Value));

                            decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                        + "   FROM FRO_VIAGEM_FRETE"
                                                        + "  WHERE EMPRESA = " + _empresa
                                                        + "    AND FILIAL  = " + _filial
                                                        + "    AND VIAGEM  = " + _nmViagem
                                                        + "    AND CODIGO  = " + x);

                            if (a != 0)
                            {
                                // Payments are deleted by the title's own company (cell 5), branch
                                // (cell 0) and number (cell 2), which removes every payment row of
                                // that title.
                                oCmd.CommandText = " DELETE " +
                                                        " FROM CREC_TITULO_PAGTO " +
                                                        " WHERE EMPRESA = :EMPRESA " +
                                                        "   AND FILIAL = :FILIAL " +
                                                        "   AND TITULO = :TITULO";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", viewTitulos.Rows[i].Cells[5].Value);
                                oCmd.Parameters.AddWithValue(":FILIAL", viewTitulos.Rows[i].Cells[0].Value);
                                oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                                oCmd.ExecuteNonQuery();

                                // The receivable is then set to SITUACAO 20 with zero balance, the
                                // cancel date and a reason naming the trip.
                                oCmd.CommandText = " update CREC_TITULO " +
                                                  "    SET SITUACAO = 20," +
                                                  "        SALDO    = 0," +
                                                  "        DATA_CANCTO = sysdate," +
                                                  "        MOTIVO_CANCTO = :MOTIVO_CANCTO " +
                                                  "  WHERE EMPRESA = :EMPRESA " +
                                                  "   AND FILIAL = :FILIAL " +
                                                  "   AND TITULO = :TITULO";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", viewTitulos.Rows[i].Cells[5].Value);
                                oCmd.Parameters.AddWithValue(":FILIAL", viewTitulos.Rows[i].Cells[0].Value);
                                oCmd.Parameters.AddWithValue(":TITULO", viewTitulos.Rows[i].Cells[2].Value);
                                oCmd.Parameters.AddWithValue(":MOTIVO_CANCTO", "Cancelamento Ref. ao cancelamento da viagem " + _nmViagem);
                                oCmd.ExecuteNonQuery();

                                sCont++;
                            }
                        }
                        #endregion

                        #region "Despesas da Viagem"
                        sCont = 0;
                        for (int i = 0; i < viewDespesas.RowCount; i++)
                        {
                            int x = (viewDespesas.Rows[i].Cells["Codigo"].Value == null ? 0 : Convert.ToInt32(viewDespesas.Rows[i].Cells["Codigo"].Value));

                            decimal a = _db.RetornaNumero("SELECT NVL(CODIGO, 0)"
                                                        + "   FROM FRO_VIAGEM_DESPESAS"
                                                        + "  WHERE EMPRESA = " + _empresa
                                                        + "    AND FILIAL  = " + _filial
                                                        + "    AND VIAGEM  = " + _nmViagem
                                                        + "    AND CODIGO  = " + x);

                            // Only stored expenses are cancelled.
                            if (a != 0)
                            {
                                NewDespesa(oCmd, _nmViagem);

                                // The payable key is read back from FRO_VIAGEM_DESPESAS.TITULO
                                // through _db rather than rebuilt, so it matches whatever number
                                // the save stored.
                                var sTitulo = _db.RetornoSelect("SELECT TITULO"
                                                              + "   FROM FRO_VIAGEM_DESPESAS"
                                                              + "  WHERE EMPRESA = " + _empresa
                                                              + "    AND FILIAL  = " + _filial
                                                              + "    AND VIAGEM  = " + _nmViagem
                                                              + "    AND CODIGO  = " + x);
                                // Payments of that payable in the trip's company and branch are
                                // deleted before the payable itself is set to SITUACAO 20 with
                                // zero balance.
                                oCmd.CommandText = " DELETE " +
                                                        " FROM CPAG_TITULO_PAGTO " +
                                                        " WHERE EMPRESA = :EMPRESA " +
                                                        "   AND FILIAL = :FILIAL " +
                                                        "   AND TITULO = :TITULO";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":TITULO", sTitulo);
                                oCmd.ExecuteNonQuery();

                                oCmd.CommandText = " update CPAG_TITULO " +
                                                   "    SET SITUACAO = 20," +
                                                   "        SALDO    = 0," +
                                                   "        DATA_CANCTO = sysdate," +
                                                   "        MOTIVO_CANCTO = :MOTIVO_CANCTO " +
                                                   "  WHERE EMPRESA = :EMPRESA " +
                                                   "   AND FILIAL = :FILIAL " +
                                                   "   AND TITULO = :TITULO";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":TITULO", sTitulo);
                                oCmd.Parameters.AddWithValue(":MOTIVO_CANCTO", "Cancelamento Ref. ao cancelamento da viagem " + _nmViagem);
                                oCmd.ExecuteNonQuery();

                                sCont++;
                            }
                        }
                        #endregion

                        #region "Movimenta Despesa da Viagem no banco"
                        // Handled only when the amount passed in is non-zero and the situation
                        // passed is "1" or "2".
                        if (_valorDevolvido != 0)
                        {
                            if (_situação == "1" || _situação == "2")
                            {
                                var SQLConta = _db.RetornoSelect("select valor from sist_parametro_item where campo = 55 and empresa = " + _empresa + " and filial = " + _filial);
                                // This balance query has no NVL, so an account without movements
                                // gives NULL and SaldoConta returns 0.
                                decimal nSaldo = SaldoConta(oCmd, "select (SUM(saldo_anterior) + SUM(valor)) saldo"
                                                                 + "   from cpag_movto_conta"
                                                                 + "   where empresa = " + _empresa
                                                                 + " and filial = " + _filial
                                                                 + " and conta = " + SQLConta);
                                var nCodMovtoNovo = NewMovtoConta(oCmd);

                                var sHistNovo = _valorDevolvido > 0 ? "Devolução de adiantamento de frete" : "Vale para o motorista";
                                // EMISSAO takes the full sysdate here, and TIPO_MOVTO,
                                // REALIZADO_BANCO and DOCTO are the literals 1, 'N' and 0 in the
                                // SQL. The counter account moves by the amount exactly as passed,
                                // with its sign unchanged.
                                oCmd.CommandText = "INSERT INTO CPAG_MOVTO_CONTA (EMPRESA, FILIAL, CODIGO, CONTA, SALDO_ANTERIOR, VALOR, EMISSAO, HISTORICO, TIPO_MOVTO, REALIZADO_BANCO, DOCTO) values ("
                                                + ":EMPRESA, :FILIAL, :CODIGO, :CONTA, :SALDO_ANTERIOR, :VALOR, sysdate, :HISTORICO, 1, 'N', 0)";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                                oCmd.Parameters.AddWithValue(":CONTA", SQLConta);
                                oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                                oCmd.Parameters.AddWithValue(":VALOR", _valorDevolvido);
                                oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                                oCmd.ExecuteNonQuery();

                                // The driver side is posted only for a negative amount, as
                                // -_valorDevolvido, which is positive. Example: -80 gives -80 on
                                // the counter account and +80 on the driver; 150 gives +150 on the
                                // counter account and no driver row.
                                if (_valorDevolvido < 0)
                                {
                                    nSaldo = SaldoConta(oCmd, "select SUM(saldo_anterior)+SUM(valor) saldo"
                                                             + " from cpag_movto_conta"
                                                             + " where empresa = " + _empresa
                                                             + " and filial = " + _filial
                                                             + " and conta = " + contaMotorista);
                                    nCodMovtoNovo = NewMovtoConta(oCmd);

                                    oCmd.CommandText = " INSERT INTO CPAG_MOVTO_CONTA ( EMPRESA,FILIAL,CODIGO,CONTA,"
                                                     + "SALDO_ANTERIOR,VALOR,EMISSAO,HISTORICO,TIPO_MOVTO,REALIZADO_BANCO,DOCTO)"
                                                     + "values("
                                                     + ":EMPRESA,:FILIAL,:CODIGO,:CONTA,:SALDO_ANTERIOR,:VALOR,sysdate,:HISTORICO,1,'N',0)";
                                    oCmd.Parameters.Clear();
                                    oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                    oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                    oCmd.Parameters.AddWithValue(":CODIGO", nCodMovtoNovo);
                                    oCmd.Parameters.AddWithValue(":CONTA", contaMotorista);
                                    oCmd.Parameters.AddWithValue(":SALDO_ANTERIOR", nSaldo);
                                    oCmd.Parameters.AddWithValue(":VALOR", -_valorDevolvido);
                                    oCmd.Parameters.AddWithValue(":HISTORICO", sHistNovo);
                                    oCmd.ExecuteNonQuery();
                                }

                                #region confirmar gravacao de devolucao
                                // TOTAL_FRETE is overwritten with the amount as passed.
                                oCmd.CommandText = "UPDATE FRO_VIAGEM SET TOTAL_FRETE = :TOTAL_FRETE"
                                                 + " WHERE EMPRESA = :EMPRESA AND FILIAL = :FILIAL AND CODIGO = :CODIGO";
                                oCmd.Parameters.Clear();
                                oCmd.Parameters.AddWithValue(":TOTAL_FRETE", _valorDevolvido);
                                oCmd.Parameters.AddWithValue(":EMPRESA", _empresa);
                                oCmd.Parameters.AddWithValue(":FILIAL", _filial);
                                oCmd.Parameters.AddWithValue(":CODIGO", _nmViagem);
                                oCmd.ExecuteNonQuery();
                                #endregion
                            }
                        }
                        #endregion

                        // One commit covers the header, the reversals, the deleted payments and
                        // the cancel marks together.
                        oTrans.Commit();
                        MessageBox.Show("Registro cancelado com sucesso!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return true;
                    }
                }
                catch (Exception ex)
                {
                    // The rollback restores every row this call changed, including the deleted
                    // payment rows.
                    oTrans.Rollback();
                    Console.WriteLine(ex.ToString());
                    MessageBox.Show("Ocorreu um erro ao tentar cancelar, verifique as informações e tente novamente!\n" + ex.ToString(), "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return false;
                }
            }
        }
    }
}
