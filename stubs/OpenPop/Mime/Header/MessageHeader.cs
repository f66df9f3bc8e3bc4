// Stand-in for OpenPop.Mime.Header.MessageHeader: the headers of a message that its readers use.
using System;
using System.Linq;
using MimeKit;

namespace OpenPop.Mime.Header
{
    public class MessageHeader
    {
        public MessageHeader(MimeMessage message)
        {
            From = new RfcMailAddress(message.From.Mailboxes.FirstOrDefault());
            DateSent = message.Date.DateTime;
            Subject = message.Subject;
        }

        public RfcMailAddress From { get; }

        /// <summary>The Date header, as the sender wrote it.</summary>
        public DateTime DateSent { get; }

        public string Subject { get; }
    }
}
