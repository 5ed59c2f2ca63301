// Stands in for DotNetOpenMail 0.5.x (an SMTP mail library): SmtpServer, SmtpAuth.SmtpAuthToken and
// Logging.LogMessage, with the members Dalvania's MailFrm uses. A small SMTP client over TcpClient: EHLO, AUTH
// LOGIN or PLAIN, MAIL, RCPT, DATA, QUIT; each server reply is raised as LogSmtpReceive.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Mail;
using System.Net.Sockets;
using Text = System.Text;
using DotNetOpenMail.Logging;

namespace DotNetOpenMail
{
    public delegate void SmtpLogEventHandler(LogMessage logMessage);

    public class SmtpServer
    {
        private readonly string host;
        private readonly int port = 25;
        private StreamReader reader;
        private NetworkStream stream;

        public event SmtpLogEventHandler LogSmtpReceive;
        public event SmtpLogEventHandler LogSmtpCompleted;

        // "host" or "host:port" (the port is 25 unless given).
        public SmtpServer(string host)
        {
            int colon = host.LastIndexOf(':');
            if (colon > 0 && int.TryParse(host.Substring(colon + 1), out port))
                host = host.Substring(0, colon);
            else
                port = 25;
            this.host = host.Trim();
        }

        public SmtpAuth.SmtpAuthToken SmtpAuthToken { get; set; }

        internal void Send(MailAddress from, List<string> recipients, byte[] message)
        {
            using (var client = new TcpClient())
            {
                client.ReceiveTimeout = 60000;
                client.SendTimeout = 60000;
                client.Connect(host, port);
                stream = client.GetStream();
                reader = new StreamReader(stream, Text.Encoding.ASCII);
                Expect(null, "220");
                string extensions = Command("EHLO " + Environment.MachineName);
                if (!extensions.StartsWith("250")) Expect("HELO " + Environment.MachineName, "250");
                if (SmtpAuthToken != null) Authenticate(extensions.ToUpperInvariant());
                Expect("MAIL FROM:<" + from.Address + ">", "250");
                foreach (string recipient in recipients) Expect("RCPT TO:<" + recipient + ">", "25");
                Expect("DATA", "354");
                byte[] data = Text.Encoding.GetEncoding(28591).GetBytes(DotStuff(Text.Encoding.GetEncoding(28591).GetString(message)));
                stream.Write(data, 0, data.Length);
                string accepted = Expect(null, "250");
                Command("QUIT");
                if (LogSmtpCompleted != null)
                    LogSmtpCompleted(new LogMessage("Message for " + recipients.Count + " recipient(s) accepted by " + host + ":" + port + ": " + accepted));
            }
        }

        private void Authenticate(string extensions)
        {
            string user = SmtpAuthToken.UserName, password = SmtpAuthToken.Password;
            if (extensions.Contains("PLAIN") && !extensions.Contains("LOGIN"))
            {
                Expect("AUTH PLAIN " + Base64("\0" + user + "\0" + password), "235");
                return;
            }
            Expect("AUTH LOGIN", "334");
            Expect(Base64(user), "334");
            Expect(Base64(password), "235");
        }

        private static string Base64(string text)
        {
            return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(text));
        }

        // Lines end in CRLF, a line starting with "." gets a second one, and "CRLF.CRLF" ends the data.
        private static string DotStuff(string text)
        {
            string[] lines = text.Replace("\r\n", "\n").Split('\n');
            var sb = new Text.StringBuilder();
            int count = lines.Length;
            if (count > 0 && lines[count - 1].Length == 0) count--;
            for (int i = 0; i < count; i++)
                sb.Append(lines[i].StartsWith(".") ? "." : "").Append(lines[i]).Append("\r\n");
            return sb.Append(".\r\n").ToString();
        }

        private string Expect(string command, string code)
        {
            string reply = Command(command);
            if (!reply.StartsWith(code)) throw new SmtpException("The mail server " + host + " refused: " + reply.Trim());
            return reply;
        }

        // Sends a command (none for the greeting and after the data) and returns the whole reply.
        private string Command(string command)
        {
            if (command != null)
            {
                byte[] bytes = Text.Encoding.UTF8.GetBytes(command + "\r\n");
                stream.Write(bytes, 0, bytes.Length);
            }
            return ReadReply();
        }

        private string ReadReply()
        {
            var sb = new Text.StringBuilder();
            string line;
            do
            {
                line = reader.ReadLine();
                if (line == null) throw new SmtpException("The mail server " + host + " closed the connection.");
                sb.Append(line).Append("\r\n");
                if (LogSmtpReceive != null) LogSmtpReceive(new LogMessage(line));
            } while (line.Length > 3 && line[3] == '-');
            return sb.ToString();
        }
    }
}

namespace DotNetOpenMail.SmtpAuth
{
    public class SmtpAuthToken
    {
        internal readonly string UserName;
        internal readonly string Password;

        public SmtpAuthToken(string userName, string password)
        {
            UserName = userName;
            Password = password;
        }
    }
}

namespace DotNetOpenMail.Logging
{
    public class LogMessage
    {
        internal LogMessage(string message)
        {
            Message = message;
        }

        public string Message { get; private set; }
    }
}
