/*
 * Carries one reading prepared for import: contract, client and product identifiers, reference
 * dates, and previous and current black and color counters, exposed through get/set properties
 * over private fields. ControllerCarga builds it with the positional constructor and reads the
 * properties when it composes SQL. The two counter totals are computed from the counters on each
 * read rather than taken from their fields.
 */
using System;

namespace _02259.Model
{
    class Carga
    {
        #region propriedades

        private int _iCodigo;
        private int _iEmpresa;
        private int _iFilial;
        private DateTime _dtReferencia;
        private String _sSerie;
        private String _sSuporte;
        private int _iSequencial;

        private int _iContrato;
        private int _iCliente;
        private int _iClienteFaturar;
        private String _sProduto;

        private DateTime _dtCarga;
        private DateTime _dtImportacao;

        private int _iColorAnterior;
        /// <summary>
        /// The current counters are nullable. The contador getters cast them to int, which throws
        /// InvalidOperationException while they are null.
        /// </summary>
        private int? _iColorAtual;
        /// <summary>
        /// Only the iColorContador setter writes this field, and no getter returns it.
        /// </summary>
        private int _ColorCont;
        private int _iBlackAnterior;
        private int? _iBlackAtual;
        /// <summary>
        /// Only the iBlackContador setter writes this field, and no getter returns it.
        /// </summary>
        private int _blackCont;

        /// <summary>
        /// The constructor sets neither _iFaturado nor _iUptUsuario, so both stay 0 unless the
        /// iFaturado or iUsuario setter is called.
        /// </summary>
        private int _iFaturado;

        private String _sUnificado;
        private int _iUnificado;

        private String _sSetor;
        private int _iUptUsuario;
        private String _sEmpresa;

        #endregion

        #region Construtor

        /// <summary>
        /// Takes 21 parameters in an order that does not follow the field grouping. Callers pass
        /// them by position, so reordering parameters would silently remap values without a compile
        /// error where the types match.
        /// </summary>
        public Carga(int iContrato, int iCliente, int iClienteFaturar, 
            String produto, DateTime dtCarga, DateTime dtImportacao, int iColorAnterior, int? iColorAtual, int iBlackAnterior, int? iBlackAtual, String sUnificado, int iUnificado, String sSetor, String sEmpresa, int iCodigo, int iFilial, DateTime dtReferencia, String sSerie, String sSuporte, int iSequencial, int iEmpresa)
        {
            this.iContrato = iContrato;
            this.iCliente = iCliente;
            this.iClienteFaturar = iClienteFaturar;
            this.Produto = produto;
            
            this.dtCarga = dtCarga;
            this.dtImportacao = dtImportacao;

            this.iColorAnterior = iColorAnterior;
            this.iColorAtual = iColorAtual;

            this.iBlackAnterior = iBlackAnterior;
            this.iBlackAtual = iBlackAtual;
            

            this.sUnificado = sUnificado;
            this.iUnificado = iUnificado;
            this.sSetor = sSetor;
            this.sEmpresa = sEmpresa;
            this.iCodigo = iCodigo;
            this.iFilial = iFilial;
            this.dtReferencia = dtReferencia;
            this.sSerie = sSerie;
            this.sSuporte = sSuporte;
            this.iSequencial = iSequencial;
            this.iEmpresa = iEmpresa;

        }

        #endregion
        #region Gets and Sets

        public int iCodigo
        {
            get { return _iCodigo; }
            set { _iCodigo = value; }
        }

        public int iEmpresa
        {
            get { return _iEmpresa; }
            set { _iEmpresa = value; }
        }

        public int iFilial
        {
            get { return _iFilial; }
            set { _iFilial = value; }
        }

        public DateTime dtReferencia
        {
            get { return _dtReferencia; }
            set { _dtReferencia = value; }
        }

        public String sSerie
        {
            get { return _sSerie; }
            set { _sSerie = value; }
        }

        public String sSuporte
        {
            get { return _sSuporte; }
            set { _sSuporte = value; }
        }

        public int iSequencial
        {
            get { return _iSequencial; }
            set { _iSequencial = value; }
        }

        public int iContrato
        {
            get { return _iContrato; }
            set { _iContrato = value; }
        }

        public int iCliente
        {
            get { return _iCliente; }
            set { _iCliente = value; }
        }

        public int iClienteFaturar
        {
            get { return _iClienteFaturar; }
            set { _iClienteFaturar = value; }
        }

        public String Produto
        {
            get { return _sProduto; }
            set { _sProduto = value; }
        }

        public DateTime dtCarga
        {
            get { return _dtCarga; }
            set { _dtCarga = value; }
        }

        /// <summary>
        /// Returns only the date part of the stored value; the time kept by the setter is never
        /// returned.
        /// </summary>
        public DateTime dtImportacao
        {
            get { return _dtImportacao.Date; }
            set { _dtImportacao = value; }
        }

        public int iColorAnterior
        {
            get { return _iColorAnterior; }
            set { _iColorAnterior = value; }
        }

        public int? iColorAtual
        {
            get { return _iColorAtual; }
            set { _iColorAtual = value; }
        }

        /// <summary>
        /// Returns the sum of the current and previous color counters, for example 120 + 300 = 420.
        /// A value given to the setter does not change what this getter returns.
        /// </summary>
        public int iColorContador
        {
            get { return (int)iColorAtual + iColorAnterior; }
            set { _ColorCont = value; }
        }

        public int iBlackAnterior
        {
            get { return _iBlackAnterior; }
            set { _iBlackAnterior = value; }
        }

        public int? iBlackAtual
        {
            get { return _iBlackAtual; }
            set { _iBlackAtual = value; }
        }

        /// <summary>
        /// Returns the sum of the current and previous black counters, computed the same way as
        /// iColorContador and throwing while iBlackAtual is null.
        /// </summary>
        public int iBlackContador
        {
            get { return (int)iBlackAtual + iBlackAnterior; }
            set { _blackCont = value; }
        }

        public int iFaturado
        {
            get { return _iFaturado; }
            set { _iFaturado = value; }
        }

        public String sUnificado
        {
            get { return _sUnificado; }
            set { _sUnificado = value; }
        }

        public int iUnificado
        {
            get { return _iUnificado; }
            set { _iUnificado = value; }
        }

        public String sSetor
        {
            get { return _sSetor; }
            set { _sSetor = value; }
        }

        /// <summary>
        /// Backed by _iUptUsuario; the constructor does not set it.
        /// </summary>
        public int iUsuario
        {
            get { return _iUptUsuario; }
            set { _iUptUsuario = value; }
        }

        public String sEmpresa
        {
            get { return _sEmpresa; }
            set { _sEmpresa = value; }
        }
        #endregion
    }
}
