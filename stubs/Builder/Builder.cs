// Stands in for the MhtBuilder web page saver (class Builder, extended for Dalvania with Mesaje, ProgressAdv and
// DownloadFileComplete), with the members HTTPFrm uses: it downloads a page and the files it shows (images, style
// sheets, scripts; frames when recursive retrieval is allowed) through System.Net.WebRequest and writes the page as
// text, as HTML only, as a complete page (page plus a "_files" folder) or as a single-file .mht archive
// (MIME multipart/related).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

namespace FTPandMail
{
    public class Builder
    {
        // Where the files of a page wait while an archive is built; DiskPermanent keeps them beside the archive.
        public enum FileStorage
        {
            Memory,
            DiskTemporary,
            DiskPermanent
        }

        public event Action<string> Mesaje;
        public event Action<int> ProgressAdv;

        public string BrowserIdString { get; set; } = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)";
        public string Url { get; set; }
        public bool StripScripts { get; set; }
        public bool StripIframes { get; set; }
        public bool AllowRecursiveFileRetrieval { get; set; }
        // Nothing: from the server's header or the page's meta tag, else UTF-8.
        public Encoding TextEncoding { get; set; }
        public bool AuthenticationRequired { get; set; }
        public string AuthenticationUser { get; set; }
        public string AuthenticationPassword { get; set; }
        public bool ProxyAuthenticationRequired { get; set; }
        public string ProxyUrl { get; set; }
        public string ProxyUser { get; set; }
        public string ProxyPassword { get; set; }

        private string archiveUrl;
        private string archiveText;

        private static readonly RegexOptions Options = RegexOptions.IgnoreCase | RegexOptions.Singleline;
        private static readonly Regex ScriptTag = new Regex(@"<script\b[^>]*?(/>|>.*?</script\s*>)", Options);
        private static readonly Regex IframeTag = new Regex(@"<iframe\b[^>]*?(/>|>.*?</iframe\s*>)", Options);
        private static readonly Regex Tag = new Regex(@"<(?<tag>img|script|input|embed|frame|iframe|body|table|td|th|link)\b[^>]*>", Options);
        private static readonly Regex Attribute = new Regex(@"\b(?<name>src|background|href)\s*=\s*(?:""(?<v>[^""]*)""|'(?<v>[^']*)'|(?<v>[^\s>]+))", Options);
        private static readonly Regex StyleBlock = new Regex(@"(<style\b[^>]*>)(.*?)(</style\s*>)", Options);
        private static readonly Regex CssUrl = new Regex(@"(?<pre>url\(\s*[""']?)(?<v>[^""')]+)|(?<pre>@import\s+[""'])(?<v>[^""']+)", Options);
        private static readonly Regex BaseTag = new Regex(@"<base\b[^>]*\bhref\s*=\s*[""']?(?<v>[^""'\s>]+)", Options);
        private static readonly Regex TitleTag = new Regex(@"<title\b[^>]*>(?<v>.*?)</title", Options);
        private static readonly Regex MetaCharset = new Regex(@"<meta\b[^>]*charset\s*=\s*[""']?(?<v>[\w-]+)", Options);

        // One downloaded file of a page.
        private class Part
        {
            public Uri Address;
            public string ContentType;
            public string LocalName;
            public byte[] Data;
            public string StoredAt;
        }

        // The files of one page being saved, kept as the chosen storage says.
        private class Job
        {
            public readonly Dictionary<string, Part> Parts = new Dictionary<string, Part>();
            public readonly List<Part> Order = new List<Part>();
            public FileStorage Storage = FileStorage.Memory;
            public string Folder;
            public bool Local;
        }

        public string SavePageText(string outputPath, string url)
        {
            Uri address = Address(url);
            string html = ReadPage(address, out _);
            string text = Regex.Replace(html, @"<(script|style)\b.*?</\1\s*>|<!--.*?-->", "", Options);
            text = Regex.Replace(text, @"<(br|p|div|tr|li|h[1-6]|title|table)\b[^>]*>|</(p|div|tr|li|h[1-6]|title|table)\s*>", "\n", Options);
            text = WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""));
            text = Regex.Replace(Regex.Replace(text, @"[ \t\r]+", " "), @" *\n[ \n]*\n", "\n\n").Trim() + Environment.NewLine;
            string file = OutputFile(outputPath, address, ".txt");
            File.WriteAllText(file, text.Replace("\n", Environment.NewLine));
            Report(100);
            Say("Page saved as text: " + file);
            return file;
        }

        public string SavePage(string outputPath, string url)
        {
            Uri address = Address(url);
            string html = Strip(ReadPage(address, out Uri final));
            html = Rewrite(html, BaseOf(html, final), null, 0, "");
            string file = OutputFile(outputPath, address, ".htm");
            File.WriteAllText(file, html, new UTF8Encoding(false));
            Report(100);
            Say("Page saved (HTML only): " + file);
            return file;
        }

        public string SavePageComplete(string outputPath, string url)
        {
            Uri address = Address(url);
            string file = OutputFile(outputPath, address, ".htm");
            string folderName = Path.GetFileNameWithoutExtension(file.Replace('\\', '/')) + "_files";
            var job = new Job { Storage = FileStorage.DiskPermanent, Folder = FilesFolder(file), Local = true };
            string html = Strip(ReadPage(address, out Uri final));
            html = Rewrite(html, BaseOf(html, final), job, 0, folderName + "/");
            File.WriteAllText(file, html, new UTF8Encoding(false));
            Report(100);
            Say("Page saved with " + job.Order.Count + " file(s) in " + folderName + ": " + file);
            return file;
        }

        public string SavePageArchive(string outputPath, FileStorage storage, string url)
        {
            Uri address = Address(url);
            string file = OutputFile(outputPath, address, ".mht");
            string folder = storage == FileStorage.DiskPermanent ? FilesFolder(file)
                : Path.Combine(Path.GetTempPath(), "mht-" + Guid.NewGuid().ToString("N"));
            string text = BuildArchive(address, storage, folder);
            File.WriteAllText(file, text, Encoding.ASCII);
            Say("Web archive saved: " + file);
            return file;
        }

        // The .mht text of the page: the one last built for this address, or a new one built in memory.
        public string GetPageArchive(string url)
        {
            Uri address = Address(url);
            if (archiveText != null && archiveUrl == address.AbsoluteUri) return archiveText;
            return BuildArchive(address, FileStorage.Memory, null);
        }

        public void DownloadFileComplete(string outputPath, string url)
        {
            Uri address = Address(url);
            string file = OutputFile(outputPath, address, "");
            Say("Downloading " + address.AbsoluteUri);
            using (WebResponse response = Open(address))
            using (Stream input = response.GetResponseStream())
            using (FileStream output = File.Create(file))
            {
                long total = response.ContentLength, done = 0;
                var buffer = new byte[65536];
                int read;
                while ((read = input.Read(buffer, 0, buffer.Length)) > 0)
                {
                    output.Write(buffer, 0, read);
                    done += read;
                    if (total > 0) Report((int)(done * 100 / total));
                }
                Report(100);
                Say("Downloaded " + done + " bytes to " + file);
            }
        }

        private string BuildArchive(Uri address, FileStorage storage, string folder)
        {
            var job = new Job { Storage = storage, Folder = folder };
            string html = Strip(ReadPage(address, out Uri final));
            html = Rewrite(html, BaseOf(html, final), job, 0, "");
            string boundary = "----=_NextPart_" + Guid.NewGuid().ToString("N");
            var sb = new StringBuilder();
            Match title = TitleTag.Match(html);
            sb.Append("From: <Saved by Dalvania>\r\n");
            sb.Append("Subject: ").Append(title.Success ? Regex.Replace(WebUtility.HtmlDecode(title.Groups["v"].Value), @"\s+", " ").Trim() : address.AbsoluteUri).Append("\r\n");
            sb.Append("Date: ").Append(DateTime.UtcNow.ToString("r")).Append("\r\n");
            sb.Append("MIME-Version: 1.0\r\n");
            sb.Append("Content-Type: multipart/related;\r\n\ttype=\"text/html\";\r\n\tboundary=\"").Append(boundary).Append("\"\r\n\r\n");
            sb.Append("This is a multi-part message in MIME format.\r\n");
            AppendPart(sb, boundary, "text/html; charset=\"utf-8\"", final, Encoding.UTF8.GetBytes(html));
            foreach (Part part in job.Order)
            {
                AppendPart(sb, boundary, part.ContentType, part.Address, Load(part));
                if (storage == FileStorage.DiskTemporary) File.Delete(part.StoredAt);
            }
            if (storage == FileStorage.DiskTemporary && Directory.Exists(folder)) Directory.Delete(folder, true);
            sb.Append("\r\n--").Append(boundary).Append("--\r\n");
            archiveUrl = address.AbsoluteUri;
            archiveText = sb.ToString();
            Report(100);
            return archiveText;
        }

        private static void AppendPart(StringBuilder sb, string boundary, string contentType, Uri location, byte[] data)
        {
            bool text = contentType.StartsWith("text/", StringComparison.OrdinalIgnoreCase);
            sb.Append("\r\n--").Append(boundary).Append("\r\n");
            sb.Append("Content-Type: ").Append(contentType).Append("\r\n");
            sb.Append("Content-Transfer-Encoding: ").Append(text ? "quoted-printable" : "base64").Append("\r\n");
            sb.Append("Content-Location: ").Append(location.AbsoluteUri).Append("\r\n\r\n");
            if (text)
            {
                sb.Append(QuotedPrintable(data));
            }
            else
            {
                string b64 = Convert.ToBase64String(data);
                for (int i = 0; i < b64.Length; i += 76)
                    sb.Append(b64, i, Math.Min(76, b64.Length - i)).Append("\r\n");
            }
        }

        // Lines of at most 76 characters; "=" and bytes outside printable ASCII as =XX.
        private static string QuotedPrintable(byte[] data)
        {
            var sb = new StringBuilder();
            int column = 0;
            for (int i = 0; i < data.Length; i++)
            {
                byte b = data[i];
                if (b == '\n' || (b == '\r' && i + 1 < data.Length && data[i + 1] == '\n'))
                {
                    if (b == '\r') i++;
                    sb.Append("\r\n");
                    column = 0;
                    continue;
                }
                bool lineEnd = i + 1 == data.Length || data[i + 1] == '\r' || data[i + 1] == '\n';
                string piece = (b >= 33 && b <= 126 && b != '=') || ((b == ' ' || b == '\t') && !lineEnd)
                    ? ((char)b).ToString() : "=" + b.ToString("X2");
                if (column + piece.Length > 75)
                {
                    sb.Append("=\r\n");
                    column = 0;
                }
                sb.Append(piece);
                column += piece.Length;
            }
            return sb.Append("\r\n").ToString();
        }

        // Points the page's files at their saved copies (or at their full addresses) and fetches them for the job.
        private string Rewrite(string html, Uri baseUri, Job job, int depth, string prefix)
        {
            html = Tag.Replace(html, tag =>
            {
                string name = tag.Groups["tag"].Value.ToLowerInvariant();
                if (name == "link" && !Regex.IsMatch(tag.Value, @"\brel\s*=\s*[""']?[^""'>]*(stylesheet|icon)", Options))
                    return tag.Value;
                bool page = name == "frame" || name == "iframe";
                return Attribute.Replace(tag.Value, a =>
                {
                    string attribute = a.Groups["name"].Value.ToLowerInvariant();
                    if ((attribute == "href") != (name == "link")) return a.Value;
                    // Frames are pages: saved only when recursive retrieval is allowed, else pointed at their address
                    string target = Target(a.Groups["v"].Value, baseUri, page && !AllowRecursiveFileRetrieval ? null : job, page, depth, prefix);
                    return target == null ? a.Value : a.Groups["name"].Value + "=\"" + target + "\"";
                });
            });
            return StyleBlock.Replace(html, m => m.Groups[1].Value + Css(m.Groups[2].Value, baseUri, job, depth, prefix) + m.Groups[3].Value);
        }

        private string Css(string css, Uri baseUri, Job job, int depth, string prefix)
        {
            return CssUrl.Replace(css, m =>
            {
                string target = Target(m.Groups["v"].Value, baseUri, job, false, depth, prefix);
                return target == null ? m.Value : m.Groups["pre"].Value + target;
            });
        }

        // The new reference for one link: the saved copy, or the full address when nothing is saved.
        private string Target(string reference, Uri baseUri, Job job, bool page, int depth, string prefix)
        {
            reference = WebUtility.HtmlDecode(reference.Trim());
            if (reference.Length == 0 || reference.StartsWith("#") || Regex.IsMatch(reference, "^(data|javascript|mailto|about):", RegexOptions.IgnoreCase))
                return null;
            if (!Uri.TryCreate(baseUri, reference, out Uri address)) return null;
            if (job == null) return address.AbsoluteUri;
            Part part = Fetch(address, job, page, depth);
            if (part == null) return address.AbsoluteUri;
            return job.Local ? prefix + part.LocalName : part.Address.AbsoluteUri;
        }

        private Part Fetch(Uri address, Job job, bool page, int depth)
        {
            string key = address.GetLeftPart(UriPartial.Query);
            if (job.Parts.TryGetValue(key, out Part known)) return known.LocalName == null ? null : known;
            var part = new Part { Address = new Uri(key) };
            job.Parts[key] = part;
            try
            {
                Say("Getting " + key);
                byte[] data = Read(part.Address, out string contentType, out _);
                part.ContentType = contentType;
                if (page && depth < 4 && contentType.StartsWith("text/html", StringComparison.OrdinalIgnoreCase))
                {
                    string html = Strip(Decode(data, contentType));
                    data = Encoding.UTF8.GetBytes(Rewrite(html, BaseOf(html, part.Address), job, depth + 1, ""));
                    part.ContentType = "text/html; charset=\"utf-8\"";
                }
                else if (contentType.StartsWith("text/css", StringComparison.OrdinalIgnoreCase))
                {
                    data = Encoding.UTF8.GetBytes(Css(Decode(data, contentType), part.Address, job, depth, ""));
                }
                else if (page)
                {
                    job.Parts.Remove(key);
                    return null;
                }
                part.LocalName = LocalName(part.Address, job);
                Store(part, data, job);
                job.Order.Add(part);
                Report(Math.Min(95, job.Order.Count * 10));
                return part;
            }
            catch (Exception ex)
            {
                job.Parts.Remove(key);
                Say("Could not get " + key + ": " + ex.Message);
                return null;
            }
        }

        private static string LocalName(Uri address, Job job)
        {
            string name = Regex.Replace(Uri.UnescapeDataString(Path.GetFileName(address.AbsolutePath)), @"[\\/:*?""<>|\s]", "_");
            if (name.Length == 0) name = "file";
            string candidate = name;
            for (int i = 1; job.Order.Exists(p => string.Equals(p.LocalName, candidate, StringComparison.OrdinalIgnoreCase)); i++)
                candidate = i + "_" + name;
            return candidate;
        }

        private static void Store(Part part, byte[] data, Job job)
        {
            if (job.Storage == FileStorage.Memory)
            {
                part.Data = data;
                return;
            }
            Directory.CreateDirectory(job.Folder);
            part.StoredAt = Path.Combine(job.Folder, part.LocalName);
            File.WriteAllBytes(part.StoredAt, data);
        }

        private static byte[] Load(Part part)
        {
            return part.Data ?? File.ReadAllBytes(part.StoredAt);
        }

        private string Strip(string html)
        {
            if (StripScripts) html = ScriptTag.Replace(html, "");
            if (StripIframes) html = IframeTag.Replace(html, "");
            return html;
        }

        private static Uri BaseOf(string html, Uri address)
        {
            Match m = BaseTag.Match(html);
            return m.Success && Uri.TryCreate(address, m.Groups["v"].Value, out Uri b) ? b : address;
        }

        private string ReadPage(Uri address, out Uri final)
        {
            Report(0);
            Say("Getting " + address.AbsoluteUri);
            byte[] data = Read(address, out string contentType, out final);
            return Decode(data, contentType);
        }

        private string Decode(byte[] data, string contentType)
        {
            Encoding encoding = TextEncoding;
            if (encoding == null)
            {
                Match m = Regex.Match(contentType, @"charset\s*=\s*""?(?<v>[\w-]+)", RegexOptions.IgnoreCase);
                if (!m.Success) m = MetaCharset.Match(Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, 4096)));
                try { encoding = m.Success ? Encoding.GetEncoding(m.Groups["v"].Value) : Encoding.UTF8; }
                catch (ArgumentException) { encoding = Encoding.UTF8; }
            }
            return encoding.GetString(data);
        }

        private byte[] Read(Uri address, out string contentType, out Uri final)
        {
            using (WebResponse response = Open(address))
            using (Stream input = response.GetResponseStream())
            using (var buffer = new MemoryStream())
            {
                input.CopyTo(buffer);
                contentType = response.ContentType ?? "";
                if (contentType.Length == 0) contentType = "application/octet-stream";
                final = response.ResponseUri ?? address;
                return buffer.ToArray();
            }
        }

        private WebResponse Open(Uri address)
        {
            WebRequest request = WebRequest.Create(address);
            if (request is HttpWebRequest http) http.UserAgent = BrowserIdString;
            if (AuthenticationRequired)
                request.Credentials = string.IsNullOrEmpty(AuthenticationUser) ? CredentialCache.DefaultCredentials
                    : new NetworkCredential(AuthenticationUser, AuthenticationPassword);
            if (ProxyAuthenticationRequired && !string.IsNullOrEmpty(ProxyUrl))
                request.Proxy = new WebProxy(ProxyUrl)
                {
                    Credentials = string.IsNullOrEmpty(ProxyUser) ? CredentialCache.DefaultCredentials
                        : new NetworkCredential(ProxyUser, ProxyPassword)
                };
            return request.GetResponse();
        }

        private Uri Address(string url)
        {
            if (string.IsNullOrEmpty(url)) url = Url;
            if (string.IsNullOrEmpty(url)) throw new ArgumentException("No address to download.");
            return new Uri(url.Trim());
        }

        // A folder (ending in a separator, or existing) gets a name made from the address; a file name is used as is.
        private static string OutputFile(string outputPath, Uri address, string extension)
        {
            bool folder = outputPath.Length == 0 || outputPath.EndsWith("/") || outputPath.EndsWith("\\") || Directory.Exists(outputPath);
            if (!folder) return outputPath;
            string name = Uri.UnescapeDataString(Path.GetFileName(address.AbsolutePath));
            if (extension.Length > 0) name = Path.GetFileNameWithoutExtension(name);
            if (name.Length == 0) name = address.Host + (address.IsDefaultPort ? "" : "_" + address.Port);
            name = Regex.Replace(name, @"[\\/:*?""<>|]", "_") + extension;
            return outputPath.Length == 0 || outputPath.EndsWith("/") || outputPath.EndsWith("\\") ? outputPath + name : Path.Combine(outputPath, name);
        }

        private static string FilesFolder(string file)
        {
            string extension = Path.GetExtension(file);
            return file.Substring(0, file.Length - extension.Length) + "_files";
        }

        private void Say(string message)
        {
            Mesaje?.Invoke(message);
        }

        private void Report(int value)
        {
            ProgressAdv?.Invoke(value);
        }
    }
}
