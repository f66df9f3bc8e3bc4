// Stand-in for the OFX parser's statement (OFXParser.Entities.Extract): the header and the transactions.
using System.Collections.Generic;

namespace OFXParser.Entities
{
    public class Extract
    {
        public Header Header { get; set; } = new Header();

        public IList<Transaction> Transactions { get; } = new List<Transaction>();
    }
}
