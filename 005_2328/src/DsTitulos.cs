using System;
using System.Data;
using Oracle.DataAccess.Client;

namespace _2328
{
    /// <summary>
    /// The payable titles of the two grids: forecast titles (DTPrev_Canc) and the titles they were
    /// turned into or cancelled for (DTCanc_Prev), keyed on TITULO by the form.
    /// </summary>
    public class DsTitulos : DataSet
    {
        public DsTitulos()
        {
            Tables.Add(new DTPrev_CancDataTable());
            Tables.Add(new DTCanc_PrevDataTable());
        }

        public DTPrev_CancDataTable DTPrev_Canc => (DTPrev_CancDataTable)Tables["DTPrev_Canc"];

        public DTCanc_PrevDataTable DTCanc_Prev => (DTCanc_PrevDataTable)Tables["DTCanc_Prev"];

        /// <summary>The columns both grids show.</summary>
        public abstract class TitulosDataTable : DataTable
        {
            protected TitulosDataTable(string name) : base(name)
            {
                Columns.Add("FILIAL", typeof(decimal));
                Columns.Add("TITULO", typeof(string));
                Columns.Add("EMISSAO", typeof(DateTime));
                Columns.Add("VENCTO", typeof(DateTime));
                Columns.Add("SITUACAO_NOME", typeof(string));
                Columns.Add("VALOR", typeof(decimal));
                Columns.Add("SALDO", typeof(decimal));
                Columns.Add("TIPO_NOME", typeof(string));
                Columns.Add("FORNECEDOR", typeof(decimal));
                Columns.Add("EMPRESA", typeof(decimal));
            }
        }

        public class DTPrev_CancDataTable : TitulosDataTable
        {
            public DTPrev_CancDataTable() : base("DTPrev_Canc") { }
        }

        public class DTCanc_PrevDataTable : TitulosDataTable
        {
            public DTCanc_PrevDataTable() : base("DTCanc_Prev") { }
        }
    }
}

namespace _2328.DsTitulosTableAdapters
{
    /// <summary>
    /// The queries and updates of the titles (CPAG_TITULO). A forecast title has the type of
    /// parameter 237 (99 by default) and an expense title type 6; an open title has SITUACAO 0 and
    /// a forecast confirmed against a notice is cancelled (SITUACAO 20) with the notice in AVISO.
    /// </summary>
    public class DTAdapterBase : System.ComponentModel.Component
    {
        protected const string Campos =
            "SELECT A.FILIAL, A.TITULO, A.EMISSAO, A.VENCTO, B.NOME SITUACAO_NOME, A.VALOR, A.SALDO, C.NOME TIPO_NOME, A.FORNECEDOR, A.EMPRESA " +
            "  FROM CPAG_TITULO A, CREC_TITULO_SITUACAO B, CPAG_TITULO_TIPO C " +
            " WHERE A.SITUACAO = B.CODIGO(+) " +
            "   AND A.TIPO_TITULO = C.CODIGO(+) " +
            "   AND A.VENCTO BETWEEN TO_DATE(:DATAINI, 'DD/MM/YYYY') AND TO_DATE(:DATAFIM, 'DD/MM/YYYY') " +
            "   AND A.FILIAL = :FILIAL " +
            "   AND A.EMPRESA = :EMPRESA " +
            "   AND (A.FORNECEDOR = :FORNECEDOR OR :FORNECEDOR = -1) ";

        protected const string Previsto = " F_SIST_VALOR_PARAMETRODEF(A.EMPRESA, A.FILIAL, 237, '99') ";

        private OracleConnection _connection;

        public bool ClearBeforeFill { get; set; } = true;

        internal OracleConnection Connection
        {
            get => _connection ?? (_connection = new OracleConnection(""));
            set => _connection = value;
        }

        protected int Fill(DataTable dataTable, string filtro, string dataIni, string dataFim, decimal filial, decimal empresa, decimal fornecedor)
        {
            OracleCommand comando = new OracleCommand(Campos + filtro + " ORDER BY A.VENCTO, A.TITULO", Connection);
            comando.Parameters.Add("DATAINI", dataIni);
            comando.Parameters.Add("DATAFIM", dataFim);
            comando.Parameters.Add("FILIAL", filial);
            comando.Parameters.Add("EMPRESA", empresa);
            comando.Parameters.Add("FORNECEDOR", fornecedor);
            if (ClearBeforeFill)
            {
                dataTable.Clear();
            }
            return new OracleDataAdapter(comando).Fill(dataTable);
        }

        protected int Executa(string sql, string titulo, decimal empresa, decimal filial, object aviso = null)
        {
            OracleCommand comando = new OracleCommand(sql, Connection);
            comando.Parameters.Add("TITULO", titulo);
            comando.Parameters.Add("EMPRESA", empresa);
            comando.Parameters.Add("FILIAL", filial);
            if (aviso != null)
            {
                comando.Parameters.Add("AVISO", aviso.ToString());
            }
            Connection.Open();
            try
            {
                return comando.ExecuteNonQuery();
            }
            finally
            {
                Connection.Close();
            }
        }

        protected const string DoTitulo = " WHERE TITULO = :TITULO AND EMPRESA = :EMPRESA AND FILIAL = :FILIAL";
    }

    /// <summary>The forecast titles and their confirmation.</summary>
    public class DTAdapterPrev_Canc : DTAdapterBase
    {
        /// <summary>Open forecast titles due in the range (notice mode).</summary>
        public int FillPrev(DsTitulos.DTPrev_CancDataTable dataTable, string dataIni, string dataFim, decimal filial, decimal empresa, decimal fornecedor) =>
            Fill(dataTable, " AND A.SITUACAO = 0 AND A.TIPO_TITULO = " + Previsto, dataIni, dataFim, filial, empresa, fornecedor);

        /// <summary>Open forecast titles due in the range (title mode).</summary>
        public int FillPrev866(DsTitulos.DTPrev_CancDataTable dataTable, string dataIni, string dataFim, decimal filial, decimal empresa, decimal fornecedor) =>
            FillPrev(dataTable, dataIni, dataFim, filial, empresa, fornecedor);

        /// <summary>Cancels the forecast title against the notice that brought the real bill.</summary>
        public int UpdatePrev_Canc(decimal aviso, string titulo, decimal empresa, decimal filial) =>
            Executa("UPDATE CPAG_TITULO SET SITUACAO = 20, SALDO = 0, DATA_CANCTO = SYSDATE, AVISO = :AVISO" + DoTitulo, titulo, empresa, filial, aviso);

        /// <summary>Turns the forecast title into an expense title (type 6).</summary>
        public int UpdatePrev866(string titulo, decimal empresa, decimal filial) =>
            Executa("UPDATE CPAG_TITULO SET TIPO_TITULO = 6" + DoTitulo, titulo, empresa, filial);
    }

    /// <summary>The confirmed titles and their return to forecast.</summary>
    public class DTAdapterCanc_Prev : DTAdapterBase
    {
        /// <summary>Forecast titles cancelled against a notice, due in the range.</summary>
        public int FillCanc(DsTitulos.DTCanc_PrevDataTable dataTable, string dataIni, string dataFim, decimal filial, decimal empresa, decimal fornecedor) =>
            Fill(dataTable, " AND A.SITUACAO = 20 AND A.AVISO IS NOT NULL AND A.TIPO_TITULO = " + Previsto, dataIni, dataFim, filial, empresa, fornecedor);

        /// <summary>Open expense titles (type 6) due in the range.</summary>
        public int FillDesp866(DsTitulos.DTCanc_PrevDataTable dataTable, string dataIni, string dataFim, decimal filial, decimal empresa, decimal fornecedor) =>
            Fill(dataTable, " AND A.SITUACAO = 0 AND A.TIPO_TITULO = 6", dataIni, dataFim, filial, empresa, fornecedor);

        /// <summary>Reopens the cancelled forecast title and frees it from its notice.</summary>
        public int UpdateCanc_Prev(string titulo, decimal empresa, decimal filial) =>
            Executa("UPDATE CPAG_TITULO SET SITUACAO = 0, SALDO = VALOR, DATA_CANCTO = NULL, AVISO = NULL" + DoTitulo, titulo, empresa, filial);

        /// <summary>Turns the expense title back into a forecast.</summary>
        public int UpdateDesp866(string titulo, decimal empresa, decimal filial) =>
            Executa("UPDATE CPAG_TITULO SET TIPO_TITULO = F_SIST_VALOR_PARAMETRODEF(EMPRESA, FILIAL, 237, '99')" + DoTitulo, titulo, empresa, filial);
    }
}
