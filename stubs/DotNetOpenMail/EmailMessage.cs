// Stands in for DotNetOpenMail 0.5.x (an SMTP mail library): EmailMessage, EmailAddress, TextAttachment and
// FileAttachment, with the members Dalvania's MailFrm uses. System.Net.Mail composes the MIME text; SmtpServer
// (SmtpServer.cs) carries it to the server.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Mail;
using System.Net.Mime;

namespace DotNetOpenMail
{
    public class EmailMessage
    {
        private readonly List<string> to = new List<string>();
        private readonly List<string> cc = new List<string>();
        private readonly List<string> bcc = new List<string>();
        private readonly List<FileAttachment> mixed = new List<FileAttachment>();
        private readonly List<FileAttachment> related = new List<FileAttachment>();

        public EmailAddress FromAddress { get; set; }
        public string Subject { get; set; }
        // System.Net.Mail chooses the top-level type: multipart/mixed as soon as a file is attached.
        public string ContentType { get; set; }
        public string XMailer { get; set; }
        public TextAttachment TextPart { get; set; }

        public void AddToAddress(string address) { AddAddresses(to, address); }
        public void AddCcAddress(string address) { AddAddresses(cc, address); }
        public void AddBccAddress(string address) { AddAddresses(bcc, address); }
        public void AddMixedAttachment(FileAttachment attachment) { mixed.Add(attachment); }
        public void AddRelatedAttachment(FileAttachment attachment) { related.Add(attachment); }

        private static void AddAddresses(List<string> list, string addresses)
        {
            foreach (string a in addresses.Split(',', ';'))
                if (a.Trim().Length > 0) list.Add(new MailAddress(a.Trim()).Address);
        }

        public void Send(SmtpServer server)
        {
            if (FromAddress == null) throw new InvalidOperationException("The message has no sender.");
            var recipients = new List<string>(to);
            recipients.AddRange(cc);
            recipients.AddRange(bcc);
            if (recipients.Count == 0) throw new InvalidOperationException("The message has no recipient.");
            server.Send(FromAddress.Address, recipients, Compose());
        }

        // The message as it goes on the wire (Bcc is left out of the headers), written by System.Net.Mail.
        private byte[] Compose()
        {
            using (var message = new MailMessage())
            {
                message.From = FromAddress.Address;
                foreach (string a in to) message.To.Add(a);
                foreach (string a in cc) message.CC.Add(a);
                message.Subject = Subject ?? "";
                message.SubjectEncoding = new System.Text.UTF8Encoding(false);
                message.Body = TextPart == null ? "" : TextPart.Text;
                foreach (char c in message.Body)
                    if (c > 127) message.BodyEncoding = new System.Text.UTF8Encoding(false);
                if (!string.IsNullOrEmpty(XMailer)) message.Headers.Add("X-Mailer", XMailer);
                foreach (FileAttachment f in mixed) message.Attachments.Add(f.ToAttachment(false));
                // Related files go into the same attachment list as the mixed ones and are only
                // marked inline, so no multipart/related part is built, unlike DotNetOpenMail,
                // which places related attachments in a multipart/related part.
                foreach (FileAttachment f in related) message.Attachments.Add(f.ToAttachment(true));

                string folder = Path.Combine(Path.GetTempPath(), "dotnetopenmail-" + Guid.NewGuid().ToString("N"));
                Directory.CreateDirectory(folder);
                try
                {
                    var writer = new SmtpClient { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = folder };
                    writer.Send(message);
                    return File.ReadAllBytes(Directory.GetFiles(folder)[0]);
                }
                finally
                {
                    Directory.Delete(folder, true);
                }
            }
        }
    }

    public class EmailAddress
    {
        internal readonly MailAddress Address;

        public EmailAddress(string address)
        {
            Address = new MailAddress(address);
        }
    }

    public class TextAttachment
    {
        internal readonly string Text;

        public TextAttachment(string text)
        {
            Text = text ?? "";
        }
    }

    public class FileAttachment
    {
        private readonly FileInfo file;
        private readonly byte[] contents;

        public FileAttachment(FileInfo file)
        {
            this.file = file;
            FileName = file.Name;
        }

        public FileAttachment(byte[] contents)
        {
            this.contents = contents;
        }

        public Encoding.EncodingType Encoding { get; set; }
        public string ContentType { get; set; }
        public string FileName { get; set; }

        internal Attachment ToAttachment(bool inline)
        {
            byte[] bytes = contents ?? File.ReadAllBytes(file.FullName);
            var attachment = new Attachment(new MemoryStream(bytes), new System.Net.Mime.ContentType(ContentType ?? MediaTypeNames.Application.Octet));
            attachment.Name = FileName ?? "attachment";
            attachment.ContentDisposition.FileName = attachment.Name;
            attachment.ContentDisposition.Inline = inline;
            attachment.TransferEncoding = TransferEncoding.Base64;
            return attachment;
        }
    }
}

namespace DotNetOpenMail.Encoding
{
    public enum EncodingType
    {
        Base64
    }
}
