// Stand-in for CG.Animation (a wrapper of the Windows Animate control playing the shell's AVI clips):
// CGAnimation keeps its clip, file name and playing state and, while playing, draws a simple moving-sheet
// animation of its own (the shell's clips don't exist here). CGAVIFileType holds every clip name Dalvania uses;
// callers also pass shell32 clip numbers (150-166) and 0 as integers.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace CG.Animation
{
    public enum CGAVIFileType
    {
        AVIF_ERASEFILES = 1,
        AVIF_PRNPARAMETERS = 2,
        AVI_COPY_FILE = 3,
        AVI_COPY_FILES = 4,
        AVI_EMAILBOX = 5,
        AVI_FILECOPY = 6,
        AVI_ICONS = 7,
        AVI_OPENSAVEFILE = 8,
        AVI_POPUP_MENU = 9,
        AVI_UP_DOC_FIND = 10,
        AVI_UP_FILE_FIND = 11,
        BeforeYouVote = 12,
        CGAVI_COPYFILE = 13,
        CGAVI_COPYFILES = 14,
        CGAVI_DOCUMENT = 15,
        CGAVI_FINDFILE = 16,
        CGAVI_RECYCLE = 17,
        Cooperate = 18,
        Copy = 19,
        CopyingFilesFromOneFolderToAnother = 20,
        CopyingFilesMovingToAFolder = 21,
        CopyingToAFolder = 22,
        DoNotCopyCopyingFromAFloppy = 23,
        Empty = 24,
        MovingFilesIntoAFolder = 25,
        Ms_Dos_Scan = 26,
        Resource0 = 0,
        Resource150 = 150,
        Resource151 = 151,
        Resource152 = 152,
        Resource163 = 163,
        Resource165 = 165,
        Resource166 = 166,
        SHELL_VERB_COPY = 27,
        SHELL_VERB_COPYTO = 28,
        SHELL_VERB_PASTE = 29,
        SearchingForAFile = 30,
        Shredding = 31,
        URAVIFILETYPE_AllOther = 32,
        URAVIFILETYPE_FileCopy = 33,
        Use = 34,
        avFORMAT = 35,
        avSHOT = 36,
        aviDocRecyle = 37,
        aviDocSend = 38,
        aviDocView = 39,
        aviExplorer_File_Delete = 40,
        aviNone = 0,
        aviOpen_RegularLow = 41,
        aviOpen_RegularMedium = 42,
        aviSearching_FindStandardLap = 43,
        cgAVINTSndRec2 = 44,
        cgAVINTSndRecStop = 45,
        cgDeleteFile = 46,
        cgSearchForFiles = 47,
        eAVITypeCopy = 48,
        eAVITypePaste = 49,
        eAVITypeSearch = 50,
        eAVITypeSearchMirror = 51,
        folder_emty = 52,
        invisible = 53,
        refresh_2 = 54,
        search_folder = 55,
        select_all = 56,
        webcamer = 57,
        welcome = 58,
    }

    public class CGAnimation : Control
    {
        private readonly Timer clock = new Timer { Interval = 80 };
        private int frame;
        private bool playing;

        public CGAnimation()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.SupportsTransparentBackColor, true);
            // The stub has sixteen frames at a fixed 80 ms each, so one pass takes about 1.3 s for
            // every clip, whereas the Animate control plays at the frame rate stored in the AVI.
            clock.Tick += (s, e) => { frame = (frame + 1) % 16; Invalidate(); };
            Size = new Size(272, 60);
        }

        /// <summary>The clip to play; a change goes back to its first frame.</summary>
        public CGAVIFileType AVIFileType
        {
            get { return aviFileType; }
            set { aviFileType = value; frame = 0; Invalidate(); }
        }
        private CGAVIFileType aviFileType;

        /// <summary>An AVI file to play instead of a shell clip.</summary>
        public string FileName
        {
            get { return fileName; }
            set { fileName = value; frame = 0; Invalidate(); }
        }
        private string fileName;

        public void Play()
        {
            if (InvokeRequired && IsHandleCreated) { BeginInvoke(new MethodInvoker(Play)); return; }
            playing = true;
            clock.Start();
            Invalidate();
        }

        public void Stop()
        {
            if (InvokeRequired && IsHandleCreated) { BeginInvoke(new MethodInvoker(Stop)); return; }
            playing = false;
            clock.Stop();
            Invalidate();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) clock.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>Two folders and a sheet of paper moving from one to the other.</summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            // FileName is only tested for being empty here. No file is ever opened, so any name
            // shows the same drawn folders, whereas the Windows Animate control opens the AVI it
            // is given and plays that clip's own frames.
            if (aviFileType == 0 && string.IsNullOrEmpty(fileName)) return;
            Graphics g = e.Graphics;
            int h = Math.Min(Height - 8, 32);
            if (h < 8 || Width < 4 * h) return;
            int top = (Height - h) / 2;
            var from = new Rectangle(4, top, h, h * 3 / 4);
            var to = new Rectangle(Width - h - 4, top, h, h * 3 / 4);
            using (var folder = new SolidBrush(Color.Goldenrod))
            {
                g.FillRectangle(folder, from);
                g.FillRectangle(folder, to);
            }
            if (!playing) return;
            int travel = to.Left - from.Right;
            int x = from.Right + travel * frame / 15 - h / 4;
            int y = top - (int)(h / 3 * Math.Sin(Math.PI * frame / 15));
            var sheet = new Rectangle(x, y, h / 2, h * 2 / 3);
            g.FillRectangle(Brushes.White, sheet);
            g.DrawRectangle(Pens.Gray, sheet);
        }
    }
}
