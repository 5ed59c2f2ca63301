// Stands in for ExpTreeLib's CShItem (a Windows shell namespace item) with an item of the file system read
// through System.IO. The user's home folder stands for the Desktop and the file system root for My Computer;
// mount points are the disks.
using System;
using System.Collections;
using System.IO;
using System.Linq;

namespace ExplorerInterface
{
    public class CShItem : IComparable
    {
        private const string DesktopName = "Desktop";
        private static readonly string HomePath = Normalise(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile));
        private static DriveInfo[] drives;

        private readonly DriveInfo drive;
        private ArrayList directories;

        public CShItem(string path)
        {
            Path = Normalise(path);
            IsFolder = Directory.Exists(Path);
            IsFileSystem = IsFolder || File.Exists(Path);
            if (IsFolder)
                drive = Drives().FirstOrDefault(d => Normalise(d.Name) == Path);
            IsDisk = drive != null || (IsFolder && Path == System.IO.Path.GetPathRoot(Path));
            if (IsFileSystem)
            {
                FileSystemInfo info = IsFolder ? (FileSystemInfo)new DirectoryInfo(Path) : new FileInfo(Path);
                IsSystem = (info.Attributes & FileAttributes.System) == FileAttributes.System;
                if (!IsDisk) LastWriteTime = info.LastWriteTime;
                if (!IsFolder) Length = ((FileInfo)info).Length;
            }
        }

        /// <summary>The display name of the file system root, which stands for My Computer.</summary>
        public static string strMyComputer
        {
            // This stub returns a fixed English name, whereas on Windows the shell supplies this
            // folder's display name in the user's language.
            get { return "My Computer"; }
        }

        public static CShItem GetDeskTop()
        {
            return new CShItem(HomePath);
        }

        public string Path { get; }
        public bool IsFolder { get; }
        public bool IsFileSystem { get; }
        public bool IsDisk { get; }
        public bool IsSystem { get; }
        public long Length { get; }
        public DateTime LastWriteTime { get; }

        public bool IsRemovable
        {
            get { return drive != null && (drive.DriveType == DriveType.Removable || drive.DriveType == DriveType.CDRom); }
        }

        public bool IsNetworkDrive
        {
            get { return drive != null && drive.DriveType == DriveType.Network; }
        }

        private bool IsDesktop
        {
            get { return Path == HomePath; }
        }

        private bool IsMyComputer
        {
            get { return IsFolder && Path == System.IO.Path.GetPathRoot(Path); }
        }

        public string DisplayName
        {
            get
            {
                if (IsMyComputer) return strMyComputer;
                if (IsDesktop) return DesktopName;
                return System.IO.Path.GetFileName(Path);
            }
        }

        public string TypeName
        {
            get
            {
                if (IsMyComputer) return "System Folder";
                if (IsDisk)
                {
                    switch (drive.DriveType)
                    {
                        case DriveType.Removable: return "Removable Disk";
                        case DriveType.CDRom: return "CD Drive";
                        case DriveType.Network: return "Network Drive";
                        default: return "Local Disk";
                    }
                }
                if (IsFolder) return "File Folder";
                // The type name is built from the extension alone, so "notes.txt" gives "TXT File"
                // and "README" gives "File". On Windows the shell takes the name from the file
                // type registered there, such as "Text Document".
                string extension = System.IO.Path.GetExtension(Path).TrimStart('.');
                return extension.Length == 0 ? "File" : extension.ToUpperInvariant() + " File";
            }
        }

        /// <summary>
        /// The sub-folders, read again when doRefresh is True or on the first call. The Desktop also holds My
        /// Computer, first.
        /// </summary>
        public ArrayList GetDirectories(bool doRefresh)
        {
            if (directories != null && !doRefresh) return directories;
            directories = new ArrayList();
            if (IsDesktop) directories.Add(new CShItem(System.IO.Path.GetPathRoot(Path)));
            foreach (string d in Entries(Directory.GetDirectories)) directories.Add(new CShItem(d));
            return directories;
        }

        public ArrayList GetFiles()
        {
            var files = new ArrayList();
            foreach (string f in Entries(Directory.GetFiles)) files.Add(new CShItem(f));
            return files;
        }

        /// <summary>Disks first, then folders, then files, each by name as Explorer sorts them.</summary>
        public int CompareTo(object obj)
        {
            var other = (CShItem)obj;
            int byKind = Kind().CompareTo(other.Kind());
            return byKind != 0 ? byKind : string.Compare(DisplayName, other.DisplayName, StringComparison.CurrentCultureIgnoreCase);
        }

        public override string ToString()
        {
            return DisplayName;
        }

        internal bool HasSubFolders()
        {
            if (IsDesktop) return true;
            try
            {
                return IsFolder && Directory.EnumerateDirectories(Path).Any();
            }
            catch (Exception ex) when (ex is UnauthorizedAccessException || ex is IOException)
            {
                return false;
            }
        }

        private int Kind()
        {
            return IsDisk ? 0 : IsFolder ? 1 : 2;
        }

        /// <summary>A folder that can't be read lists as empty, as the shell shows it.</summary>
        private string[] Entries(Func<string, string[]> list)
        {
            if (!IsFolder) return new string[0];
            try
            {
                return list(Path);
            }
            catch (Exception ex) when (ex is UnauthorizedAccessException || ex is IOException)
            {
                return new string[0];
            }
        }

        private static DriveInfo[] Drives()
        {
            if (drives == null)
            {
                try
                {
                    drives = DriveInfo.GetDrives();
                }
                catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
                {
                    drives = new DriveInfo[0];
                }
            }
            return drives;
        }

        private static string Normalise(string path)
        {
            string full = System.IO.Path.GetFullPath(path);
            string root = System.IO.Path.GetPathRoot(full);
            return full.Length > root.Length ? full.TrimEnd(System.IO.Path.DirectorySeparatorChar) : full;
        }
    }
}
