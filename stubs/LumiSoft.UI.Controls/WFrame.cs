// Stand-in for LumiSoft.UI.Controls.WFrame (LumiSoft.UI.dll): a frame with a top pane (caption of the framed
// form, or a tool bar), a left control pane with a splitter, and a content pane that shows a form inside it.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace LumiSoft.UI.Controls
{
    public class WFrame : Control
    {
        private readonly Panel topPane = new Panel();
        private readonly Panel controlPane = new Panel();
        private readonly Splitter splitter = new Splitter();
        private readonly Panel contentPane = new Panel();
        private Control barControl;
        private ToolBar toolBar;
        private Form form;
        private int topPaneHeight = 24;
        private bool hideBar;

        public WFrame()
        {
            topPane.Dock = DockStyle.Top;
            topPane.Height = topPaneHeight;
            topPane.Paint += TopPane_Paint;
            controlPane.Dock = DockStyle.Left;
            controlPane.Width = 160;
            splitter.Dock = DockStyle.Left;
            splitter.Width = 4;
            contentPane.Dock = DockStyle.Fill;
            contentPane.BorderStyle = BorderStyle.Fixed3D;
            contentPane.BackgroundImageLayout = ImageLayout.Center;
            // docking runs from the last control added to the first
            Controls.Add(contentPane);
            Controls.Add(splitter);
            Controls.Add(controlPane);
            Controls.Add(topPane);
        }

        /// <summary>The form shown in the content pane; setting it embeds the form as a child filling the pane.</summary>
        public Form Frame_Form
        {
            get { return form; }
            set
            {
                form = value;
                if (value != null)
                {
                    value.TopLevel = false;
                    value.FormBorderStyle = FormBorderStyle.None;
                    value.WindowState = FormWindowState.Normal;
                    value.Dock = DockStyle.Fill;
                    value.FormClosed += (s, e) => topPane.Invalidate();
                    value.TextChanged += (s, e) => topPane.Invalidate();
                    contentPane.Controls.Add(value);
                    value.Show();
                    value.BringToFront();
                }
                topPane.Invalidate();
            }
        }

        /// <summary>The control hosted in the left pane.</summary>
        public Control Frame_BarControl
        {
            get { return barControl; }
            set
            {
                if (barControl != null) controlPane.Controls.Remove(barControl);
                barControl = value;
                if (value != null) controlPane.Controls.Add(value);
            }
        }

        /// <summary>A tool bar shown in the top pane instead of the caption.</summary>
        public ToolBar Frame_TooBar
        {
            get { return toolBar; }
            set
            {
                if (toolBar != null) topPane.Controls.Remove(toolBar);
                toolBar = value;
                if (value != null)
                {
                    value.Dock = DockStyle.Top;
                    topPane.Controls.Add(value);
                }
                topPane.Height = Math.Max(topPaneHeight, value != null ? value.Height : 0);
            }
        }

        /// <summary>Hides the left pane and its splitter.</summary>
        public bool HideBar
        {
            get { return hideBar; }
            set
            {
                hideBar = value;
                controlPane.Visible = !value;
                splitter.Visible = !value;
            }
        }

        public int ControlPaneWidth
        {
            get { return controlPane.Width; }
            set { controlPane.Width = value; }
        }

        public int ControlPaneWitdh
        {
            get { return ControlPaneWidth; }
            set { ControlPaneWidth = value; }
        }

        public int TopPaneHeight
        {
            get { return topPaneHeight; }
            set
            {
                topPaneHeight = value;
                topPane.Height = Math.Max(value, toolBar != null ? toolBar.Height : 0);
            }
        }

        public Color TopPaneBkColor
        {
            get { return topPane.BackColor; }
            set { topPane.BackColor = value; }
        }

        public Color SplitterColor
        {
            get { return splitter.BackColor; }
            set { splitter.BackColor = value; }
        }

        public int SplitterMinSize
        {
            get { return splitter.MinSize; }
            set { splitter.MinSize = value; }
        }

        public int SplitterMinExtra
        {
            get { return splitter.MinExtra; }
            set { splitter.MinExtra = value; }
        }

        public BorderStyle FormFrameBorder
        {
            get { return contentPane.BorderStyle; }
            set { contentPane.BorderStyle = value; }
        }

        public override Image BackgroundImage
        {
            get { return contentPane.BackgroundImage; }
            set { contentPane.BackgroundImage = value; }
        }

        public bool AutoScroll
        {
            get { return contentPane.AutoScroll; }
            set { contentPane.AutoScroll = value; }
        }

        private void TopPane_Paint(object sender, PaintEventArgs e)
        {
            if (toolBar != null || form == null || form.IsDisposed) return;
            using (var font = new Font(Font, FontStyle.Bold))
                TextRenderer.DrawText(e.Graphics, form.Text, font, topPane.ClientRectangle, ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }
    }
}
