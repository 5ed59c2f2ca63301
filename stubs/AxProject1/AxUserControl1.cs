// Stands in for AxProject1.AxUserControl1, the Windows Forms wrapper of the VB6 ActiveX progress bar
// "Project1.UserControl1" (AxProject1/src). Mono has no ActiveX, so this is a managed control that
// draws Value between Min and Max as a filled bar.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxProject1
{
    public class AxUserControl1 : Control, ISupportInitialize
    {
        int value, min, max = 100;

        public AxUserControl1()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
                     ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public int Value
        {
            get { return value; }
            set { this.value = value; Invalidate(); }
        }

        public int Min
        {
            get { return min; }
            set { min = value; Invalidate(); }
        }

        public int Max
        {
            get { return max; }
            set { max = value; Invalidate(); }
        }

        // Designer plumbing of the ActiveX wrapper; a managed control has no state to restore.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            Rectangle r = ClientRectangle;
            e.Graphics.Clear(BackColor);
            if (max > min)
            {
                long done = Math.Min(Math.Max(value, min), max) - (long)min;
                using (Brush fill = new SolidBrush(Color.SteelBlue))
                    e.Graphics.FillRectangle(fill, 0, 0, (int)(r.Width * done / (max - (long)min)), r.Height);
            }
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid);
        }
    }
}
