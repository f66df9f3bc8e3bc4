// Stand-in for the OFX parser (OFXParser.Parser): reads the statement of an OFX 1.x file (SGML,
// leaf tags left open) or 2.x file (XML) into an Extract.
using System;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using OFXParser.Entities;

namespace OFXParser
{
    public static class Parser
    {
        private static readonly Regex Tag = new Regex(@"<(/?)([A-Za-z0-9._]+)>([^<]*)");

        public static Extract GetExtract(string path, ParserSettings settings)
        {
            byte[] bytes = File.ReadAllBytes(path);
            string text = Encoding.ASCII.GetString(bytes);
            bool utf8 = Regex.IsMatch(text, @"ENCODING:\s*UTF-8|encoding=""UTF-8""|CHARSET:\s*UTF-8", RegexOptions.IgnoreCase);
            text = (utf8 ? Encoding.UTF8 : Encoding.GetEncoding(28591)).GetString(bytes);
            int start = text.IndexOf("<OFX>", StringComparison.OrdinalIgnoreCase);
            if (start < 0)
                throw new FormatException("Not an OFX file: " + path);

            var extract = new Extract();
            Transaction transaction = null;
            bool signOn = false;
            foreach (Match m in Tag.Matches(text.Substring(start)))
            {
                bool closing = m.Groups[1].Value == "/";
                string name = m.Groups[2].Value.ToUpperInvariant();
                string value = m.Groups[3].Value.Trim();
                if (name == "SONRS")
                    signOn = !closing;
                else if (name == "STMTTRN")
                {
                    if (closing && transaction != null)
                        extract.Transactions.Add(transaction);
                    transaction = closing ? null : new Transaction();
                }
                else if (closing || value.Length == 0)
                    continue;
                else if (signOn && name == "DTSERVER")
                    extract.Header.ServerDate = Date(value);
                else if (transaction != null)
                {
                    switch (name)
                    {
                        case "FITID": transaction.Id = value; break;
                        case "TRNTYPE": transaction.Type = value; break;
                        case "DTPOSTED": transaction.Date = Date(value); break;
                        case "TRNAMT": transaction.TransactionValue = double.Parse(value.Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture); break;
                        case "MEMO": transaction.Description = value; break;
                        case "NAME": transaction.Description = transaction.Description ?? value; break;
                    }
                }
            }
            return extract;
        }

        // An OFX date: YYYYMMDD[HHMMSS[.XXX]][[offset:zone]]; the time zone is left as written.
        private static DateTime Date(string value)
        {
            string digits = Regex.Match(value, @"^\d{8}(\d{6})?").Value;
            return DateTime.ParseExact(digits, digits.Length == 8 ? "yyyyMMdd" : "yyyyMMddHHmmss", CultureInfo.InvariantCulture);
        }
    }
}
