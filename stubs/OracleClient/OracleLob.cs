// Stand-in for System.Data.OracleClient.OracleLob. MariaDB has no LOB locators: a LOB here is the
// client-side buffer of its content (UTF-16 bytes for a CLOB, as the Oracle client writes them),
// bound as a plain string or byte array when it goes to the server.
using System.IO;
using System.Text;

namespace System.Data.OracleClient
{
    public sealed class OracleLob : Stream, ICloneable
    {
        public static readonly OracleLob Null = new OracleLob(OracleType.Clob, null);

        private readonly MemoryStream buffer = new MemoryStream();
        private readonly bool isNull;

        internal OracleLob(OracleType type, object content)
        {
            LobType = type;
            isNull = content == null || content is DBNull;
            if (content is string text)
            {
                byte[] bytes = Encoding.Unicode.GetBytes(text);
                buffer.Write(bytes, 0, bytes.Length);
            }
            else if (content is byte[] data)
            {
                buffer.Write(data, 0, data.Length);
            }
            buffer.Position = 0;
        }

        public OracleType LobType { get; }

        public bool IsNull => isNull && buffer.Length == 0;

        public bool IsBatched { get; private set; }

        public object Value
        {
            get
            {
                if (IsNull)
                    return DBNull.Value;
                if (LobType == OracleType.Clob || LobType == OracleType.NClob)
                    return Encoding.Unicode.GetString(buffer.ToArray());
                return buffer.ToArray();
            }
        }

        public void BeginBatch() => IsBatched = true;

        /// <summary>
        /// The open mode is ignored and only the batch flag is set, so writes still go through
        /// after BeginBatch(OracleLobOpenMode.ReadOnly), unlike the Oracle client, which opens the
        /// LOB read-only.
        /// </summary>
        public void BeginBatch(OracleLobOpenMode mode) => IsBatched = true;

        public void EndBatch() => IsBatched = false;

        public long Erase() => Erase(0, buffer.Length);

        public long Erase(long offset, long amount)
        {
            long end = Math.Min(buffer.Length, offset + amount);
            byte[] data = buffer.ToArray();
            for (long i = offset; i < end; i++)
                data[i] = 0;
            buffer.Position = 0;
            buffer.Write(data, 0, data.Length);
            return Math.Max(0, end - offset);
        }

        public void Append(OracleLob source)
        {
            byte[] data = source.buffer.ToArray();
            buffer.Seek(0, SeekOrigin.End);
            buffer.Write(data, 0, data.Length);
        }

        public object Clone()
        {
            var copy = new OracleLob(LobType, null);
            byte[] data = buffer.ToArray();
            copy.buffer.Write(data, 0, data.Length);
            copy.buffer.Position = 0;
            return copy;
        }

        public override bool CanRead => true;
        public override bool CanSeek => true;
        public override bool CanWrite => this != Null;
        public override long Length => buffer.Length;

        public override long Position
        {
            get => buffer.Position;
            set => buffer.Position = value;
        }

        public override void Flush() { }
        public override int Read(byte[] data, int offset, int count) => buffer.Read(data, offset, count);
        public override long Seek(long offset, SeekOrigin origin) => buffer.Seek(offset, origin);
        public override void SetLength(long value) => buffer.SetLength(value);
        /// <summary>
        /// No check is made that offset and count are even for a CLOB or NCLOB, unlike the Oracle
        /// client, which rejects an odd byte count there.
        /// </summary>
        public override void Write(byte[] data, int offset, int count) => buffer.Write(data, offset, count);
    }
}
