/*
 * Reads a flat XML file into a dictionary from element name to text, and encodes strings
 * reversibly as groups of digits. The encoder multiplies each character code by the input length.
 * The decoder recovers that length as a quarter of its own input length.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Windows.Forms;
using System.Data.OleDb;
using ClasseBelvebex;

namespace Belvebex
{
    public class DrabeVio
    {
        public Dictionary<String, String> ReadXML(String caminho)
        {
            String localName = "";
            Dictionary<String, String> dic = new Dictionary<String, String>();
            var reader = new XmlTextReader(caminho);
            // External entities and DTD references are not fetched while reading.
            reader.XmlResolver = null;
            while (reader.Read())
            {
                switch (reader.NodeType)
                {
                    case XmlNodeType.Element:
                        localName = reader.Name;
                        break;
                    case XmlNodeType.Text:
                        // Each text node is keyed by the last element name seen, so a repeated
                        // name makes Add throw.
                        dic.Add(localName, reader.Value);
                        break;
                }
            }
            return dic;
        }

        public string CriptaSenha(string SenhaString, string TipoCripta)
        {

            String sEncriptada = "";
            decimal iLongitudCad = SenhaString.Length;
            String Letra;
            int iValorAscii;

            if (TipoCripta == "E")
            {
                for (int i = 0; i <= iLongitudCad - 1; i++)
                {
                    Letra = SenhaString.Substring(i, 1);
                    iValorAscii = Convert.ToChar(Letra);
                    // For "AB", length 2: 'A' is 65, giving 130 and the group "0130", and 'B'
                    // gives "0132".
                    Letra = (iValorAscii * iLongitudCad).ToString();
                    Letra = Letra.ToString().PadLeft(4, '0').ToString();
                    sEncriptada = sEncriptada + Letra;
                }
            }
            else if (TipoCripta == "D")
            {
                
                for (int i = 0; i <= iLongitudCad - 1; i = i + 4)
                {
                    Letra = SenhaString.Substring(i, 4);
                    // Dividing by a quarter of the input length gives the original length:
                    // decoding "01300132" uses 8 / 4 = 2, turning 130 back into 'A'.
                    Letra = (Convert.ToDecimal(Letra) / (iLongitudCad / 4)).ToString();
                    char letra = (char)(int.Parse(Letra));
                    Letra = Convert.ToString(letra);
                    sEncriptada = sEncriptada + Letra;
                }
            }
            // Any TipoCripta other than "E" or "D" returns an empty string.
            return sEncriptada;
        }
    }
}
