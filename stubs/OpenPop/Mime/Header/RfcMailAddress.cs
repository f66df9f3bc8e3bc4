// Stand-in for OpenPop.Mime.Header.RfcMailAddress: an address of a message's header.
using MimeKit;

namespace OpenPop.Mime.Header
{
    public class RfcMailAddress
    {
        public RfcMailAddress(MailboxAddress mailbox)
        {
            Address = mailbox?.Address ?? "";
        }

        public string Address { get; }
    }
}
