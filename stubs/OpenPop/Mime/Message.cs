// Stand-in for OpenPop.Mime.Message: a fetched message, its headers and the parts that hold its
// text and its attachments, over MimeKit's MimeMessage.
using System.Collections.Generic;
using System.Linq;
using MimeKit;
using OpenPop.Mime.Header;

namespace OpenPop.Mime
{
    public class Message
    {
        private readonly MimeMessage message;

        public Message(MimeMessage message)
        {
            this.message = message;
            Headers = new MessageHeader(message);
        }

        public MessageHeader Headers { get; }

        /// <summary>The body's text parts (text/plain, text/html, ...), attachments left out.</summary>
        public List<MessagePart> FindAllTextVersions() =>
            message.BodyParts.OfType<TextPart>().Where(p => !p.IsAttachment).Select(p => new MessagePart(p)).ToList();

        /// <summary>The first text/plain part of the body; null where there is none.</summary>
        public MessagePart FindFirstPlainTextVersion() =>
            message.BodyParts.OfType<TextPart>().Where(p => !p.IsAttachment && p.IsPlain).Select(p => new MessagePart(p)).FirstOrDefault();

        public List<MessagePart> FindAllAttachments() =>
            message.Attachments.OfType<MimePart>().Select(p => new MessagePart(p)).ToList();
    }
}
