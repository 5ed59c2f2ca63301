// Stands in for WinZipCompat.ZipExtract, the zip archive control that the ZipFiles window hosts (no
// package of that name is served): it writes .zip archives, lists their contents, extracts them and
// extracts several into one folder, handing on to SharpZipLib.
using System;
using System.IO;
using System.Windows.Forms;
using ICSharpCode.SharpZipLib.Zip;

namespace WinZipCompat
{
    public class ZipExtract : UserControl
    {
        readonly ListView list = new ListView();

        public ZipExtract()
        {
            list.Dock = DockStyle.Fill;
            list.View = View.Details;
            list.FullRowSelect = true;
            list.Columns.Add("Name", 220);
            list.Columns.Add("Size", 80, HorizontalAlignment.Right);
            list.Columns.Add("Packed", 80, HorizontalAlignment.Right);
            list.Columns.Add("Modified", 120);
            Controls.Add(list);
        }

        /// <summary>Writes FilesList(i) into ZipFileName as the entry filenames(i) ("\" becomes "/").</summary>
        public void CreateZipArchive(string[] FilesList, string[] filenames, string ZipFileName)
        {
            using (ZipOutputStream zip = new ZipOutputStream(File.Create(ZipFileName)))
            {
                for (int i = 0; i < FilesList.Length; i++)
                {
                    FileInfo file = new FileInfo(FilesList[i]);
                    ZipEntry entry = new ZipEntry(ZipEntry.CleanName(filenames[i]));
                    entry.DateTime = file.LastWriteTime;
                    entry.Size = file.Length;
                    zip.PutNextEntry(entry);
                    using (FileStream input = file.OpenRead())
                        input.CopyTo(zip);
                    zip.CloseEntry();
                    Application.DoEvents();
                }
            }
            ShowArchive(ZipFileName);
        }

        /// <summary>Lists the files in the archive: name, size, packed size, date.</summary>
        public void ShowArchive(string Archivename)
        {
            list.Items.Clear();
            using (ZipFile zip = new ZipFile(Archivename))
            {
                foreach (ZipEntry entry in zip)
                {
                    if (entry.IsFile)
                        list.Items.Add(new ListViewItem(new[] { entry.Name, entry.Size.ToString(), entry.CompressedSize.ToString(), entry.DateTime.ToString() }));
                }
            }
        }

        /// <summary>Extracts every file, creating its folders; an entry that leads outside DestinationFolder is refused.</summary>
        public void ExtractArchiveOld(string ZipFileName, string DestinationFolder)
        {
            new FastZip().ExtractZip(ZipFileName, DestinationFolder, null);
            ShowArchive(ZipFileName);
        }

        /// <summary>Extracts all the archives into one new temporary folder and returns it.</summary>
        public string MergeArchivesU(string[] arc)
        {
            string folder = Path.Combine(Path.GetTempPath(), "Merged-" + Path.GetFileNameWithoutExtension(Path.GetRandomFileName()));
            foreach (string archive in arc)
                new FastZip().ExtractZip(archive, folder, null);
            return folder;
        }
    }
}
