// Stand-in for MyNotepad.SimplePad (from the absent MyNotepad assembly): a plain text editor window with
// New, Open, Save, Save as and Print.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace MyNotepad
{
    public class SimplePad : Form
    {
        private const string Title = "Quick Notepad";
        private readonly TextBox textBox = new TextBox();
        private readonly OpenFileDialog openDialog = new OpenFileDialog();
        private readonly SaveFileDialog saveDialog = new SaveFileDialog();
        private string fileName;

        public SimplePad()
        {
            const string filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*";
            openDialog.Filter = filter;
            saveDialog.Filter = filter;
            saveDialog.DefaultExt = "txt";

            textBox.Multiline = true;
            textBox.AcceptsTab = true;
            textBox.AcceptsReturn = true;
            textBox.ScrollBars = ScrollBars.Both;
            textBox.WordWrap = false;
            textBox.MaxLength = 0;
            textBox.Font = new Font(FontFamily.GenericMonospace, 10f);
            textBox.Dock = DockStyle.Fill;

            var menu = new MenuStrip();
            var file = new ToolStripMenuItem("&File");
            file.DropDownItems.Add(new ToolStripMenuItem("&New", null, (s, e) => NewText()) { ShortcutKeys = Keys.Control | Keys.N });
            file.DropDownItems.Add(new ToolStripMenuItem("&Open...", null, (s, e) => OpenText()) { ShortcutKeys = Keys.Control | Keys.O });
            file.DropDownItems.Add(new ToolStripMenuItem("&Save", null, (s, e) => SaveText()) { ShortcutKeys = Keys.Control | Keys.S });
            file.DropDownItems.Add(new ToolStripMenuItem("Save &as...", null, (s, e) => SaveTextAs()));
            file.DropDownItems.Add(new ToolStripSeparator());
            file.DropDownItems.Add(new ToolStripMenuItem("&Print...", null, (s, e) => PrintText()) { ShortcutKeys = Keys.Control | Keys.P });
            menu.Items.Add(file);

            Controls.Add(textBox);
            Controls.Add(menu);
            MainMenuStrip = menu;
            ClientSize = new Size(640, 480);
            StartPosition = FormStartPosition.CenterScreen;
            ShowCaption();
        }

        private void ShowCaption()
        {
            Text = Title + " - " + (fileName == null ? "Untitled" : Path.GetFileName(fileName));
        }

        private void NewText()
        {
            textBox.Clear();
            fileName = null;
            ShowCaption();
        }

        private void OpenText()
        {
            if (openDialog.ShowDialog() != DialogResult.OK) return;
            try
            {
                textBox.Text = File.ReadAllText(openDialog.FileName);
                textBox.Select(0, 0);
                fileName = openDialog.FileName;
                ShowCaption();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>Writes to the file last opened or saved; asks for a name the first time.</summary>
        private void SaveText()
        {
            if (fileName == null) SaveTextAs();
            else WriteTo(fileName);
        }

        private void SaveTextAs()
        {
            if (fileName != null) saveDialog.FileName = Path.GetFileName(fileName);
            if (saveDialog.ShowDialog() == DialogResult.OK) WriteTo(saveDialog.FileName);
        }

        private void WriteTo(string path)
        {
            try
            {
                File.WriteAllText(path, textBox.Text);
                fileName = path;
                ShowCaption();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void PrintText()
        {
            try
            {
                var document = new TextPrintDocument(new StringReader(textBox.Text), textBox.Font);
                document.DocumentName = fileName == null ? "Untitled" : Path.GetFileName(fileName);
                using (var dialog = new PrintDialog { Document = document, UseEXDialog = true })
                    if (dialog.ShowDialog() == DialogResult.OK) document.Print();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
