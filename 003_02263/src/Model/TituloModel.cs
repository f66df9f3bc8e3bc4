/*
 * Holds one titulo's client, filial, number, value and empresa as strings set through the
 * constructor.
 */
namespace _02263.Model
{
    class TituloModel
    {
        /// <summary>
        /// The parameter order is customer, filial, titulo, valor, empresa. Since all five are
        /// strings, swapped arguments compile without error and land in the wrong properties.
        /// </summary>
        public TituloModel(string _customer, string _filial, string _titulo, string _valor, string _empresa)
        {
            filial = _filial;            
            customer = _customer;
            titulo = _titulo;            
            valor = _valor;
            empresa = _empresa;
        }

        #region Propriedades

        public string customer
        {
            get;
            set;
        }

        public string filial
        {
            get;
            set;
        }

        public string titulo
        {
            get;
            set;
        }

        public string valor
        {
            get;
            set;
        }


        public string empresa
        {
            get;
            set;
        }
        #endregion
    }
}
