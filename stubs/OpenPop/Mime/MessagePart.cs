// Stand-in for OpenPop.Mime.MessagePart: one part of a message, its text or its file, over
// MimeKit's MimePart.
using System.IO;
using MimeKit;

namespace OpenPop.Mime
{
    public class MessagePart
    {
        private readonly MimePart part;

        public MessagePart(MimePart part)
        {
            this.part = part;
        }

        public string FileName => part.FileName;

        /// <summary>The part's content as text, decoded with the part's charset.</summary>
        public string GetBodyAsText() => ((TextPart)part).Text;

        /// <summary>Writes the part's decoded content to the file.</summary>
        public void Save(FileInfo file)
        {
            using (FileStream stream = file.Create())
                part.Content.DecodeTo(stream);
        }
    }
}
