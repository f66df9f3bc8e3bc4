// Stand-in for the Oracle Forms and Reports 6i runtimes (ifrun60.exe, rwrun60.exe), which can't
// be had here: the program notes the command line it was started with in a log file beside
// itself (ifrun60.log, rwrun60.log), one line a start; a report asked for as a PDF file
// (DESTYPE=FILE DESFORMAT=PDF DESNAME=...) is written there as a one-page PDF that states the
// report and its parameters, not the report's layout; then it ends.
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace OracleForms
{
    internal static class Runtime
    {
        private static int Main(string[] args)
        {
            string exe = Assembly.GetEntryAssembly().Location;
            File.AppendAllText(Path.ChangeExtension(exe, ".log"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + Environment.CommandLine + Environment.NewLine);
            string destino = Valor(args, "DESNAME");
            if (destino != null && "FILE".Equals(Valor(args, "DESTYPE"), StringComparison.OrdinalIgnoreCase)
                && "PDF".Equals(Valor(args, "DESFORMAT"), StringComparison.OrdinalIgnoreCase))
                EscrevePdf(destino, new[] { "Relatório " + Valor(args, "MODULE") }
                    .Concat(args.Where(a => !a.StartsWith("MODULE=", StringComparison.OrdinalIgnoreCase) && !a.StartsWith("USERID=", StringComparison.OrdinalIgnoreCase))));
            return 0;
        }

        /// <summary>The value of a KEY=value argument (the key in any case), or null.</summary>
        private static string Valor(string[] args, string chave) =>
            args.Where(a => a.StartsWith(chave + "=", StringComparison.OrdinalIgnoreCase)).Select(a => a.Substring(chave.Length + 1)).LastOrDefault();

        /// <summary>One A4 page, a line of Helvetica a text.</summary>
        private static void EscrevePdf(string arquivo, System.Collections.Generic.IEnumerable<string> linhas)
        {
            var texto = new StringBuilder("BT /F1 10 Tf 50 800 Td 14 TL\n");
            foreach (string linha in linhas.Take(55))
                texto.Append("(" + linha.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") Tj T*\n");
            texto.Append("ET");
            string[] objetos =
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
                "<< /Length " + texto.Length + " >>\nstream\n" + texto + "\nendstream"
            };
            var pdf = new StringBuilder("%PDF-1.4\n");
            var posicoes = new int[objetos.Length];
            for (int i = 0; i < objetos.Length; i++)
            {
                posicoes[i] = pdf.Length;
                pdf.Append(i + 1 + " 0 obj\n" + objetos[i] + "\nendobj\n");
            }
            int xref = pdf.Length;
            pdf.Append("xref\n0 " + (objetos.Length + 1) + "\n0000000000 65535 f \n");
            foreach (int posicao in posicoes)
                pdf.Append(posicao.ToString("D10") + " 00000 n \n");
            pdf.Append("trailer\n<< /Size " + (objetos.Length + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
            // Latin-1 keeps one byte a character, so the offsets above are the file's.
            File.WriteAllBytes(arquivo, Encoding.GetEncoding("iso-8859-1").GetBytes(pdf.ToString()));
        }
    }
}
