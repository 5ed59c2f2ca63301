// Stands in for AxZLIBTOOLLib.AxZlibTool, the Windows Forms wrapper of the ZlibTool ActiveX control
// (ZlibTool.ocx, "ZLIBTOOL.ZlibToolCtrl.1"), with its Progress event arguments and handler.
// Mono has no ActiveX, so this is a managed control: it compresses InputFile into OutputFile as a
// zlib stream (RFC 1950) at Level 0-9 and inflates one back, handing on to SharpZipLib, and shows the
// file's progress in a thin bar. Progress is raised through 003's AxZlibToolEventMulticaster.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using ICSharpCode.SharpZipLib.Zip.Compression;
using ICSharpCode.SharpZipLib.Zip.Compression.Streams;
using ZLIBTOOLLib;

namespace AxZLIBTOOLLib
{
    public class _DZlibToolEvents_ProgressEvent
    {
        public short percent_complete;

        public _DZlibToolEvents_ProgressEvent(short percent_complete)
        {
            this.percent_complete = percent_complete;
        }
    }

    public delegate void _DZlibToolEvents_ProgressEventHandler(object sender, _DZlibToolEvents_ProgressEvent e);

    public class AxZlibTool : Control, ISupportInitialize
    {
        // zlib's return codes: Z_OK, Z_ERRNO (file error), Z_DATA_ERROR (damaged stream).
        const short ZOk = 0, ZErrno = -1, ZDataError = -3;
        const int ChunkSize = 4096;

        readonly AxZlibToolEventMulticaster eventMulticaster;
        enumCompressionLevel level = enumCompressionLevel.Standard;
        short percent;

        public event _DZlibToolEvents_ProgressEventHandler Progress;

        public AxZlibTool()
        {
            eventMulticaster = new AxZlibToolEventMulticaster(this);
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
                     ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public string InputFile { get; set; }
        public string OutputFile { get; set; }

        /// <summary>0 (none) to 9 (maximum); a value outside that range is ignored.</summary>
        public enumCompressionLevel Level
        {
            get { return level; }
            set { if (value >= enumCompressionLevel.None && value <= enumCompressionLevel.Maximum) level = value; }
        }

        // Designer plumbing of the ActiveX wrapper; a managed control has no state to restore.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Writes InputFile to OutputFile as a zlib stream. 0 on success, a negative zlib code on failure.</summary>
        public short Compress()
        {
            return Run(true);
        }

        /// <summary>Inflates the zlib stream in InputFile to OutputFile. 0 on success, a negative zlib code on failure.</summary>
        public short Decompress()
        {
            return Run(false);
        }

        short Run(bool compress)
        {
            bool created = false;
            try
            {
                ReportProgress(0);
                using (FileStream input = File.OpenRead(InputFile))
                using (FileStream output = File.Create(OutputFile))
                {
                    created = true;
                    Stream source = input, target = output;
                    if (compress)
                        target = new DeflaterOutputStream(output, new Deflater((int)level)) { IsStreamOwner = false };
                    else
                        source = new InflaterInputStream(input) { IsStreamOwner = false };
                    byte[] buffer = new byte[ChunkSize];
                    int n;
                    while ((n = source.Read(buffer, 0, buffer.Length)) > 0)
                    {
                        target.Write(buffer, 0, n);
                        ReportProgress(input.Length == 0 ? 100 : input.Position * 100 / input.Length);
                    }
                    if (compress)
                        ((DeflaterOutputStream)target).Finish();
                }
                ReportProgress(100);
                return ZOk;
            }
            catch (Exception e)
            {
                if (created)
                    try { File.Delete(OutputFile); } catch (IOException) { }
                return e is ICSharpCode.SharpZipLib.SharpZipBaseException ? ZDataError : ZErrno;
            }
        }

        // Raises Progress and lets the window process its messages, as the control did per chunk:
        // that is what keeps progress bars moving and a Cancel button clickable during a long file.
        void ReportProgress(long value)
        {
            percent = (short)Math.Min(100, Math.Max(0, value));
            eventMulticaster.Progress(percent);
            Invalidate();
            Application.DoEvents();
        }

        internal void RaiseOnProgress(object sender, _DZlibToolEvents_ProgressEvent e)
        {
            Progress?.Invoke(sender, e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Rectangle r = ClientRectangle;
            e.Graphics.Clear(BackColor);
            using (Brush fill = new SolidBrush(SystemColors.Highlight))
                e.Graphics.FillRectangle(fill, 0, 0, r.Width * percent / 100, r.Height);
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }
    }
}
