// Stands in for AxADSScanner.AxUserControl1, the Windows Forms wrapper of the VB6 ActiveX control
// "ADSScanner.UserControl1" (AxADSScanner/src), the alternate data stream scanner. Mono has no ActiveX
// and Linux has no alternate data streams: a file's streams here are its user.* extended attributes,
// read with listxattr/getxattr from libc. The control lists the streams it finds with their sizes.
using System;
using System.ComponentModel;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;

namespace AxADSScanner
{
    public class AxUserControl1 : UserControl, ISupportInitialize
    {
        const string StreamPrefix = "user.";
        const int ENOTSUP = 95;

        [DllImport("libc", SetLastError = true)]
        static extern IntPtr listxattr(string path, byte[] list, UIntPtr size);

        [DllImport("libc", SetLastError = true)]
        static extern IntPtr getxattr(string path, string name, byte[] value, UIntPtr size);

        readonly ListView list = new ListView();
        readonly Label status = new Label();

        public AxUserControl1()
        {
            list.Dock = DockStyle.Fill;
            list.View = View.Details;
            list.FullRowSelect = true;
            list.GridLines = true;
            list.Columns.Add("File", 330);
            list.Columns.Add("Stream", 160);
            list.Columns.Add("Size (bytes)", 90, HorizontalAlignment.Right);
            status.Dock = DockStyle.Top;
            status.Height = 20;
            Controls.Add(list);
            Controls.Add(status);
        }

        // The folder of the last scan.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string FolderStart { get; set; } = string.Empty;

        // True when the file system of FolderStart (or of the program, before any scan) cannot hold
        // streams: ToolsADSFrm then shows "Not an NTFS Drive" and disables its toolbar.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool SupportStream
        {
            get
            {
                string folder = FolderStart.Length > 0 ? FolderStart : AppDomain.CurrentDomain.BaseDirectory;
                try
                {
                    if ((long)getxattr(folder, StreamPrefix + "dalvania", null, UIntPtr.Zero) >= 0) return false;
                    return Marshal.GetLastWin32Error() == ENOTSUP;
                }
                catch (DllNotFoundException) { return true; }
                catch (EntryPointNotFoundException) { return true; }
            }
        }

        // Designer plumbing of the ActiveX wrapper; a managed control has no state to restore.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        public void resetControl()
        {
            list.Items.Clear();
            status.Text = string.Empty;
        }

        // Scans the folder f, its files and every subfolder, for streams.
        public void SeekF(ref string f)
        {
            if (!Directory.Exists(f)) throw new DirectoryNotFoundException("Folder not found: " + f);
            FolderStart = f;
            list.BeginUpdate();
            int found = 0, files = 0;
            try { found = SeekFolder(f, ref files); }
            finally { list.EndUpdate(); }
            status.Text = found + " stream(s) found in " + files + " file(s) and folder(s) under " + f;
        }

        // Lists the streams of one file.
        public void EnumStreams(ref string fileNameS)
        {
            if (!File.Exists(fileNameS) && !Directory.Exists(fileNameS))
                throw new FileNotFoundException("File not found: " + fileNameS, fileNameS);
            int found = AddStreams(fileNameS);
            status.Text = found == 0 ? "No stream in " + fileNameS : found + " stream(s) in " + fileNameS;
        }

        int SeekFolder(string folder, ref int scanned)
        {
            int found = AddStreams(folder);
            scanned++;
            string[] files, folders;
            try
            {
                files = Directory.GetFiles(folder);
                folders = Directory.GetDirectories(folder);
            }
            catch (UnauthorizedAccessException) { return found; }
            foreach (string file in files)
            {
                found += AddStreams(file);
                scanned++;
            }
            foreach (string sub in folders)
            {
                if ((File.GetAttributes(sub) & FileAttributes.ReparsePoint) == 0) found += SeekFolder(sub, ref scanned);
            }
            return found;
        }

        // Adds a row per stream of path and returns their count.
        int AddStreams(string path)
        {
            int count = 0;
            foreach (string name in StreamNames(path))
            {
                long size = (long)getxattr(path, name, null, UIntPtr.Zero);
                if (size < 0) continue;
                ListViewItem row = list.Items.Add(path);
                row.SubItems.Add(name.Substring(StreamPrefix.Length));
                row.SubItems.Add(size.ToString("N0"));
                count++;
            }
            return count;
        }

        static string[] StreamNames(string path)
        {
            long size = (long)listxattr(path, null, UIntPtr.Zero);
            if (size <= 0) return new string[0];
            byte[] names = new byte[size];
            size = (long)listxattr(path, names, (UIntPtr)(ulong)names.Length);
            if (size <= 0) return new string[0];
            return Array.FindAll(Encoding.UTF8.GetString(names, 0, (int)size).Split('\0'),
                                 n => n.StartsWith(StreamPrefix, StringComparison.Ordinal));
        }
    }
}
