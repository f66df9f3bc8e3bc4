using System.IO;
using System.Text;

namespace Belvebex
{
    /// <summary>
    /// Raw text printing: Inicio opens the port or file the parameter names (LPT1, LPT3, a shared
    /// printer's path, a file), ImpLF writes a line, Pula skips lines, Corta cuts the paper and Fim
    /// closes. Normal, Expandido and ExpandidoNormal are the printer's ESC/POS print modes, written
    /// with ImpLF.
    /// </summary>
    public class ImprimeTexto
    {
        public string Normal = "\u001b!\u0000";
        public string Expandido = "\u001b!\u0030";
        public string ExpandidoNormal = "\u001b!\u0020";
        private StreamWriter porta;

        public void Inicio(string nome)
        {
            porta = new StreamWriter(new FileStream(nome, FileMode.Append, FileAccess.Write), Encoding.GetEncoding("iso-8859-1"));
            porta.Write("\u001b@");
        }

        public void ImpLF(string texto)
        {
            porta.Write(texto + "\r\n");
        }

        public void Pula(int linhas)
        {
            for (int i = 0; i < linhas; i++)
            {
                porta.Write("\r\n");
            }
        }

        public void Corta()
        {
            porta.Write("\u001dV\u0001");
        }

        public void Fim()
        {
            porta.Close();
        }
    }
}
