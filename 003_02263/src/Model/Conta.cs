/*
 * Pairs a codigo with a conta, both kept as text and set through the constructor.
 */
namespace _02263.Model
{
    class Conta
    {
        public Conta(string _codigo, string _conta)
        {
            codigo = _codigo;
            conta = _conta;
        }

        #region Propriedades

        public string codigo
        {
            get;
            set;
        }

        public string conta
        {
            get;
            set;
        }
        #endregion 
    }
}
