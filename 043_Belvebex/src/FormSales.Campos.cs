namespace Belvebex
{
    using System.Windows.Forms;

    /// <summary>
    /// The company, branch, user, session and environment of a sales synchronisation run, set by the
    /// main form's workers before they call this form's fetches.
    /// </summary>
    public partial class FormSales : Form
    {
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public int _empresa;
        public int _filial;
        public int _usuario;
        public string cnpj_empresa;
        public string Sessao;
        public string ambiente;
    }
}
