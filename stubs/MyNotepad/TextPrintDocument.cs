// Stand-in for MyNotepad.TextPrintDocument (from the absent MyNotepad assembly): a PrintDocument that prints
// plain text in one font, wrapping long lines at the margins and going on to as many pages as it needs.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;

namespace MyNotepad
{
    public class TextPrintDocument : PrintDocument
    {
        private readonly string[] lines;
        private readonly Font font;
        private int nextLine;
        private string carriedOver;

        /// <summary>Reads the whole text now, so the document can be printed (or previewed) more than once.</summary>
        public TextPrintDocument(TextReader reader, Font font)
        {
            this.font = font;
            lines = reader.ReadToEnd().Replace("\r\n", "\n").Replace('\r', '\n').Split('\n');
        }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            base.OnBeginPrint(e);
            nextLine = 0;
            carriedOver = null;
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            Graphics g = e.Graphics;
            RectangleF area = e.MarginBounds;
            float lineHeight = font.GetHeight(g);
            float y = area.Top;
            using (var format = new StringFormat(StringFormat.GenericTypographic) { FormatFlags = StringFormatFlags.MeasureTrailingSpaces })
            {
                while (y + lineHeight <= area.Bottom || y == area.Top)
                {
                    string line = carriedOver;
                    if (line == null)
                    {
                        if (nextLine >= lines.Length) break;
                        line = lines[nextLine++].Replace("\t", "    ");
                    }
                    int fits = FittingLength(g, line, area.Width, format);
                    g.DrawString(line.Substring(0, fits).TrimEnd(), font, Brushes.Black, area.Left, y, format);
                    string rest = line.Substring(fits).TrimStart();
                    carriedOver = rest.Length > 0 ? rest : null;
                    y += lineHeight;
                }
            }
            e.HasMorePages = carriedOver != null || nextLine < lines.Length;
        }

        /// <summary>How many characters of the line fit in the width, broken after a space where possible.</summary>
        private int FittingLength(Graphics g, string line, float width, StringFormat format)
        {
            if (line.Length == 0 || g.MeasureString(line, font, int.MaxValue, format).Width <= width) return line.Length;
            int low = 1, high = line.Length;
            while (low < high)
            {
                int middle = (low + high + 1) / 2;
                if (g.MeasureString(line.Substring(0, middle), font, int.MaxValue, format).Width <= width) low = middle;
                else high = middle - 1;
            }
            int space = line.LastIndexOf(' ', low - 1, low);
            return space > 0 ? space + 1 : low;
        }
    }
}
