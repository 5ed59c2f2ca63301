// Stands in for ExpTreeLib's SystemImageListManager (the Windows system image list of shell icons) with small
// and large image lists of generic icons drawn here: folder, open folder, file and disk.
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace ExplorerInterface
{
    public static class SystemImageListManager
    {
        private const int Folder = 0, OpenFolder = 1, File = 2, Disk = 3;
        private static readonly object Gate = new object();
        private static Task<Bitmap[][]> drawing;
        private static ImageList small, large;

        /// <summary>Starts drawing the icons on a worker thread; the first list handed out waits for them.</summary>
        public static void InitialiseSystemImageListAsync()
        {
            lock (Gate)
            {
                if (drawing == null) drawing = Task.Run(() => new[] { DrawIcons(16), DrawIcons(32) });
            }
        }

        /// <summary>Gives the list view the small (or large) icon list; forceUpdate gives it again when it has it.</summary>
        public static void SetListViewImageList(ListView lv, bool largeIcons, bool forceUpdate)
        {
            if (largeIcons)
            {
                if (forceUpdate || lv.LargeImageList != LargeImageList()) lv.LargeImageList = LargeImageList();
            }
            else if (forceUpdate || lv.SmallImageList != SmallImageList())
            {
                lv.SmallImageList = SmallImageList();
            }
        }

        /// <summary>The icon of the item in both lists; an open or selected folder shows open.</summary>
        public static int GetIconIndex(CShItem item, bool openIcon, bool selectedIcon)
        {
            // In this stub every disk gets one shared icon index, every folder gets one of two,
            // and every other item gets one more. ExpTreeLib instead takes each item's index from
            // the Windows system image list, so there it follows each item's own shell icon.
            if (item.IsDisk) return Disk;
            if (item.IsFolder) return openIcon || selectedIcon ? OpenFolder : Folder;
            return File;
        }

        internal static ImageList SmallImageList()
        {
            lock (Gate)
            {
                return small ?? (small = NewList(0, 16));
            }
        }

        private static ImageList LargeImageList()
        {
            lock (Gate)
            {
                return large ?? (large = NewList(1, 32));
            }
        }

        /// <summary>
        /// ExpTreeLib hands out the Windows system image lists. This stub builds a list of its own
        /// from the four bitmaps drawn here. The first call blocks on drawing.Result until the
        /// worker has drawn both sizes.
        /// </summary>
        private static ImageList NewList(int which, int size)
        {
            InitialiseSystemImageListAsync();
            var list = new ImageList { ImageSize = new Size(size, size), ColorDepth = ColorDepth.Depth32Bit };
            list.Images.AddRange(drawing.Result[which]);
            return list;
        }

        private static Bitmap[] DrawIcons(int size)
        {
            return new[] { DrawFolder(size, false), DrawFolder(size, true), DrawFile(size), DrawDisk(size) };
        }

        private static Bitmap DrawFolder(int size, bool open)
        {
            var bitmap = new Bitmap(size, size);
            float u = size / 16f;
            using (Graphics g = Graphics.FromImage(bitmap))
            using (var edge = new Pen(Color.DarkGoldenrod, u))
            {
                g.SmoothingMode = SmoothingMode.AntiAlias;
                var tab = new[] { new PointF(1 * u, 3 * u), new PointF(6 * u, 3 * u), new PointF(7 * u, 5 * u), new PointF(1 * u, 5 * u) };
                g.FillPolygon(Brushes.Goldenrod, tab);
                var back = new RectangleF(1 * u, 5 * u, 14 * u, 9 * u);
                g.FillRectangle(Brushes.Goldenrod, back);
                g.DrawRectangle(edge, back.X, back.Y, back.Width, back.Height);
                PointF[] front = open
                    ? new[] { new PointF(3 * u, 8 * u), new PointF(15.5f * u, 8 * u), new PointF(13 * u, 14 * u), new PointF(1 * u, 14 * u) }
                    : new[] { new PointF(1 * u, 7 * u), new PointF(15 * u, 7 * u), new PointF(15 * u, 14 * u), new PointF(1 * u, 14 * u) };
                g.FillPolygon(Brushes.Gold, front);
                g.DrawPolygon(edge, front);
            }
            return bitmap;
        }

        private static Bitmap DrawFile(int size)
        {
            var bitmap = new Bitmap(size, size);
            float u = size / 16f;
            using (Graphics g = Graphics.FromImage(bitmap))
            using (var edge = new Pen(Color.DimGray, u))
            using (var line = new Pen(Color.LightSteelBlue, u))
            {
                var page = new[] { new PointF(3 * u, 1 * u), new PointF(10 * u, 1 * u), new PointF(13 * u, 4 * u), new PointF(13 * u, 15 * u), new PointF(3 * u, 15 * u) };
                g.FillPolygon(Brushes.White, page);
                g.DrawPolygon(edge, page);
                g.DrawLines(edge, new[] { new PointF(10 * u, 1 * u), new PointF(10 * u, 4 * u), new PointF(13 * u, 4 * u) });
                for (int y = 7; y <= 12; y += 2) g.DrawLine(line, 5 * u, y * u, 11 * u, y * u);
            }
            return bitmap;
        }

        private static Bitmap DrawDisk(int size)
        {
            var bitmap = new Bitmap(size, size);
            float u = size / 16f;
            using (Graphics g = Graphics.FromImage(bitmap))
            using (var edge = new Pen(Color.DimGray, u))
            {
                var body = new RectangleF(1 * u, 5 * u, 14 * u, 7 * u);
                g.FillRectangle(Brushes.Silver, body);
                g.DrawRectangle(edge, body.X, body.Y, body.Width, body.Height);
                g.FillRectangle(Brushes.LimeGreen, 11 * u, 9 * u, 2 * u, 1.5f * u);
            }
            return bitmap;
        }
    }
}
