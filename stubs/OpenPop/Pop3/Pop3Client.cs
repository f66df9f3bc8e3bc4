// Stand-in for OpenPop.Pop3.Pop3Client: a POP3 session (connect, log in, count and fetch the
// messages, numbered from 1) through MailKit's Pop3Client.
using System;
using System.Net.Sockets;
using MailKit.Net.Pop3;
using MailKit.Security;
using OpenPop.Mime;
using OpenPop.Pop3.Exceptions;

namespace OpenPop.Pop3
{
    public class Pop3Client : IDisposable
    {
        private readonly MailKit.Net.Pop3.Pop3Client client = new MailKit.Net.Pop3.Pop3Client();

        public bool Connected => client.IsConnected;

        public void Connect(string hostname, int port, bool useSsl)
        {
            try
            {
                client.Connect(hostname, port, useSsl ? SecureSocketOptions.SslOnConnect : SecureSocketOptions.None);
            }
            catch (SocketException e)
            {
                throw new PopServerNotFoundException("The server " + hostname + ":" + port + " could not be reached", e);
            }
        }

        /// <summary>Logs in; the server's extended response codes of RFC 2449 ([IN-USE],
        /// [LOGIN-DELAY]) tell a locked mailbox and a too early login from wrong credentials.</summary>
        public void Authenticate(string username, string password)
        {
            try
            {
                client.Authenticate(username, password);
            }
            catch (Exception e) when (e is AuthenticationException || e is Pop3CommandException)
            {
                if (e.Message.IndexOf("[IN-USE]", StringComparison.OrdinalIgnoreCase) >= 0)
                    throw new PopServerLockedException(e.Message, e);
                if (e.Message.IndexOf("[LOGIN-DELAY]", StringComparison.OrdinalIgnoreCase) >= 0)
                    throw new LoginDelayException(e.Message, e);
                throw new InvalidLoginException(e.Message, e);
            }
        }

        public int GetMessageCount() => client.Count;

        /// <summary>The message of the given number, 1 being the first.</summary>
        public Message GetMessage(int messageNumber) => new Message(client.GetMessage(messageNumber - 1));

        public void Disconnect() => client.Disconnect(true);

        public void Dispose() => client.Dispose();
    }
}
