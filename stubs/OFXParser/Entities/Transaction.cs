// Stand-in for the OFX parser's transaction (OFXParser.Entities.Transaction): one STMTTRN of the statement.
using System;

namespace OFXParser.Entities
{
    public class Transaction
    {
        /// <summary>FITID, the bank's id of the transaction.</summary>
        public string Id { get; set; }

        /// <summary>MEMO, or NAME where the bank gives no memo.</summary>
        public string Description { get; set; }

        /// <summary>TRNTYPE (CREDIT, DEBIT, ...).</summary>
        public string Type { get; set; }

        /// <summary>DTPOSTED.</summary>
        public DateTime Date { get; set; }

        /// <summary>TRNAMT, negative for a debit.</summary>
        public double TransactionValue { get; set; }
    }
}
