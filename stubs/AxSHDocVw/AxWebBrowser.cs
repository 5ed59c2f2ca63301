// Stand-in for AxSHDocVw.AxWebBrowser (the ActiveX wrapper of Internet Explorer's WebBrowser control). Mono has
// no ActiveX and its own WebBrowser has no engine here, so this shows the local page given to Navigate as
// formatted text in a read-only RichTextBox: headings and bold in bold, paragraphs, line breaks and list items.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace AxSHDocVw
{
    public class AxWebBrowser : Control, ISupportInitialize
    {
        private static readonly Regex Token = new Regex(@"<!--.*?-->|<(/?)([a-zA-Z0-9]+)[^>]*>|[^<]+|<", RegexOptions.Singleline);
        private readonly RichTextBox view = new RichTextBox();

        public AxWebBrowser()
        {
            view.ReadOnly = true;
            view.BackColor = Color.White;
            view.BorderStyle = BorderStyle.None;
            view.Dock = DockStyle.Fill;
            Controls.Add(view);
        }

        /// <summary>The saved state of the ActiveX control; kept only, as there is no control to restore.</summary>
        [Browsable(false)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }

        public void EndInit() { }

        /// <summary>Shows a local page, given as a path or a file: URL.</summary>
        public void Navigate(string URL)
        {
            string path = URL.StartsWith("file:", StringComparison.OrdinalIgnoreCase) ? new Uri(URL).LocalPath : URL;
            ShowHtml(File.ReadAllText(path));
        }

        private void ShowHtml(string html)
        {
            view.Clear();
            Font normal = Font;
            int bold = 0;
            bool skip = false;
            bool lineStart = true;
            foreach (Match m in Token.Matches(html))
            {
                string tag = m.Groups[2].Value.ToLowerInvariant();
                bool closing = m.Groups[1].Value == "/";
                if (m.Value.StartsWith("<!--")) continue;
                if (tag.Length == 0)
                {
                    if (skip) continue;
                    string text = WebUtility.HtmlDecode(Regex.Replace(m.Value, @"\s+", " "));
                    if (lineStart) text = text.TrimStart();
                    if (text.Length == 0) continue;
                    int start = view.TextLength;
                    view.AppendText(text);
                    if (bold > 0)
                    {
                        view.Select(start, text.Length);
                        view.SelectionFont = new Font(normal, FontStyle.Bold);
                        view.Select(view.TextLength, 0);
                    }
                    lineStart = false;
                    continue;
                }
                switch (tag)
                {
                    case "head": case "script": case "style": case "title":
                        skip = !closing;
                        break;
                    case "h1": case "h2": case "h3": case "h4": case "h5": case "h6":
                        bold += closing ? -1 : 1;
                        NewLine(ref lineStart, true);
                        break;
                    case "b": case "strong": case "th":
                        bold += closing ? -1 : 1;
                        break;
                    case "p": case "div": case "table": case "ul": case "ol":
                        NewLine(ref lineStart, true);
                        break;
                    case "br": case "tr":
                        NewLine(ref lineStart, false);
                        break;
                    case "li":
                        if (!closing)
                        {
                            NewLine(ref lineStart, false);
                            view.AppendText("  \u2022 ");
                            lineStart = false;
                        }
                        break;
                    case "td":
                        if (!closing) view.AppendText("\t");
                        break;
                }
                if (bold < 0) bold = 0;
            }
            view.SelectionStart = 0;
            view.ScrollToCaret();
        }

        /// <summary>Ends the current line, with a blank line after it for blocks.</summary>
        private void NewLine(ref bool lineStart, bool blank)
        {
            if (view.TextLength == 0) return;
            if (!lineStart) view.AppendText("\n");
            if (blank && !view.Text.EndsWith("\n\n")) view.AppendText("\n");
            lineStart = true;
        }
    }
}
