// Stand-in for the XPBurn component (XPBurn.XPBurnCD over the Windows XP IMAPI v1 CD recorder).
// There is no CD recorder here: the one recorder "burns" into a folder that stands for the disc.
// The folder is named by the environment variable DALVANIA_DISC_FOLDER; without it, it is
// "DalvaniaDisc" under the temp folder. Only the members CDBurnerNew uses are here. The work runs
// on the caller's (the window's) thread and pumps its messages between blocks, so the progress
// events reach the window's thread and Cancel can be clicked; BurnComplete comes last. A simulated
// burn ("Simulate burn before write") makes a dry pass first, then writes.
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

namespace XPBurn
{
    public enum RecordType { Write, Erase }

    public enum EraseKind { QuickErase }

    public enum RecorderType { CDR, CDRW }

    public struct Media
    {
        public bool isBlank;
        public bool isReadWrite;
        public bool isWritable;
        public bool isUsable;
    }

    public delegate void NotifyCDProgress(int nCompletedSteps, int nTotalSteps);
    public delegate void NotifyEstimatedTime(int nEstimatedSeconds);
    public delegate void NotifyCompletionStatus(uint status);
    public delegate void NotifyPnPActivity();

    public class XPBurnCD
    {
        const int BlockSize = 2048;
        const int DiscCapacity = 700 * 1024 * 1024;
        const uint Speed = 24;
        // One "x" of CD speed is 150 KB/s.
        const int BytesPerSecondAt1x = 150 * 1024;
        const uint StatusCancelled = 0x80004004;

        readonly Dictionary<string, string> staged = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        string burnerDrive;
        bool trayOpen;

        public event NotifyCDProgress AddProgress;
        public event NotifyCDProgress BlockProgress;
        public event NotifyCDProgress TrackProgress;
        public event NotifyEstimatedTime PreparingBurn;
        public event NotifyEstimatedTime ClosingDisc;
        public event NotifyCompletionStatus BurnComplete;
        public event NotifyCompletionStatus EraseComplete;
        public event NotifyPnPActivity RecorderChange;

        public XPBurnCD()
        {
            burnerDrive = DiscFolder;
            ActiveFormat = RecordType.Write;
        }

        /// <summary>The folder standing for the disc in the one recorder.</summary>
        public static string DiscFolder
        {
            get
            {
                string folder = Environment.GetEnvironmentVariable("DALVANIA_DISC_FOLDER");
                if (string.IsNullOrEmpty(folder))
                    folder = Path.Combine(Path.GetTempPath(), "DalvaniaDisc");
                return Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar);
            }
        }

        public string[] RecorderDrives => new[] { DiscFolder };

        public string BurnerDrive
        {
            get => burnerDrive;
            set
            {
                if (Array.IndexOf(RecorderDrives, value) < 0)
                    throw new ArgumentException("No CD recorder at " + value);
                burnerDrive = value;
            }
        }

        public RecordType ActiveFormat { get; set; }
        public bool Cancel { get; set; }
        public bool IsBurning { get; private set; }
        public bool IsErasing { get; private set; }
        public RecorderType RecorderType => RecorderType.CDRW;
        public uint MaxWriteSpeed => Speed;
        public uint WriteSpeed => Speed;
        public string Vendor => "Dalvania";
        public string ProductID => "Folder disc recorder";
        public string Revision => "1.0";
        public string VolumeName => Path.GetFileName(burnerDrive);
        public int DiscSpace => DiscCapacity;
        public int FreeDiscSpace => (int)Math.Max(0, DiscCapacity - UsedBytes());

        public Media MediaInfo
        {
            get
            {
                if (IsBurning || IsErasing)
                    throw new InvalidOperationException("The recorder is busy.");
                bool present = !trayOpen;
                return new Media
                {
                    isUsable = present,
                    isWritable = present,
                    isReadWrite = present,
                    isBlank = present && UsedBytes() == 0 &&
                              (!Directory.Exists(burnerDrive) || Directory.GetFileSystemEntries(burnerDrive).Length == 0)
                };
            }
        }

        /// <summary>Stages a file for the next burn; nameOnDisc is its path on the disc ("\dir\name").</summary>
        public void AddFile(string source, string nameOnDisc)
        {
            if (!File.Exists(source))
                throw new FileNotFoundException("File not found: " + source, source);
            staged[DiscPath(nameOnDisc)] = Path.GetFullPath(source);
        }

        public void RecordDisc(bool simulate, bool ejectAfterBurn)
        {
            if (IsBurning || IsErasing)
                throw new InvalidOperationException("The recorder is busy.");
            if (ActiveFormat != RecordType.Write)
                throw new InvalidOperationException("The active format is not Write.");
            if (staged.Count == 0)
                throw new InvalidOperationException("There are no files to record.");
            long total = 0;
            foreach (string source in staged.Values)
                total += new FileInfo(source).Length;
            if (total > FreeDiscSpace)
                throw new IOException("Not enough free space on the disc.");

            trayOpen = false;
            Cancel = false;
            IsBurning = true;
            var written = new List<string>();
            uint status = 0;
            try
            {
                PreparingBurn?.Invoke((int)(total / (BytesPerSecondAt1x * Speed)) + 1);
                int index = 0;
                foreach (string target in staged.Keys)
                {
                    index++;
                    AddProgress?.Invoke(index, staged.Count);
                    Application.DoEvents();
                }
                // A simulated pass reads every file as the burn would, then the data is written.
                if (simulate)
                    WriteSession(total, null);
                if (!Cancel)
                    WriteSession(total, written);
                if (Cancel)
                {
                    // An aborted session is not closed: nothing of it stays on the disc.
                    foreach (string file in written)
                        File.Delete(file);
                    status = StatusCancelled;
                }
                else
                {
                    ClosingDisc?.Invoke(1);
                    staged.Clear();
                }
            }
            finally
            {
                IsBurning = false;
            }
            if (ejectAfterBurn)
                Eject();
            BurnComplete?.Invoke(status);
        }

        public void Erase(EraseKind kind)
        {
            if (IsBurning || IsErasing)
                throw new InvalidOperationException("The recorder is busy.");
            trayOpen = false;
            IsErasing = true;
            try
            {
                if (Directory.Exists(burnerDrive))
                {
                    foreach (string dir in Directory.GetDirectories(burnerDrive))
                    {
                        Directory.Delete(dir, true);
                        Application.DoEvents();
                    }
                    foreach (string file in Directory.GetFiles(burnerDrive))
                        File.Delete(file);
                }
            }
            finally
            {
                IsErasing = false;
            }
            EraseComplete?.Invoke(0);
        }

        /// <summary>Opens the tray: no media until the next burn or erase closes it.</summary>
        public void Eject()
        {
            if (IsBurning || IsErasing)
                throw new InvalidOperationException("The recorder is busy.");
            trayOpen = true;
            RecorderChange?.Invoke();
        }

        /// <summary>One pass over the staged files; written is null for a simulated pass.</summary>
        void WriteSession(long total, List<string> written)
        {
            int totalBlocks = (int)Math.Max(1, (total + BlockSize - 1) / BlockSize);
            int doneBlocks = 0;
            TrackProgress?.Invoke(0, 1);
            var buffer = new byte[32 * BlockSize];
            foreach (KeyValuePair<string, string> entry in staged)
            {
                if (Cancel) return;
                FileStream output = null;
                if (written != null)
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(entry.Key));
                    output = new FileStream(entry.Key, FileMode.Create, FileAccess.Write);
                    written.Add(entry.Key);
                }
                using (output)
                using (var input = new FileStream(entry.Value, FileMode.Open, FileAccess.Read))
                {
                    int read;
                    while (!Cancel && (read = input.Read(buffer, 0, buffer.Length)) > 0)
                    {
                        output?.Write(buffer, 0, read);
                        doneBlocks = Math.Min(totalBlocks, doneBlocks + (read + BlockSize - 1) / BlockSize);
                        BlockProgress?.Invoke(doneBlocks, totalBlocks);
                        Application.DoEvents();
                    }
                }
                if (written != null)
                    File.SetLastWriteTime(entry.Key, File.GetLastWriteTime(entry.Value));
            }
            if (!Cancel)
                TrackProgress?.Invoke(1, 1);
        }

        string DiscPath(string nameOnDisc)
        {
            string path = burnerDrive;
            foreach (string part in nameOnDisc.Split(new[] { '\\', '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                if (part == "." || part == "..")
                    throw new ArgumentException("Invalid name on disc: " + nameOnDisc);
                path = Path.Combine(path, part);
            }
            if (path == burnerDrive)
                throw new ArgumentException("Invalid name on disc: " + nameOnDisc);
            return path;
        }

        long UsedBytes()
        {
            if (!Directory.Exists(burnerDrive))
                return 0;
            long used = 0;
            foreach (string file in Directory.GetFiles(burnerDrive, "*", SearchOption.AllDirectories))
                used += new FileInfo(file).Length;
            return used;
        }
    }
}
