// Images the UPS stand-in (UpsService.cs) hands out, drawn with System.Drawing and saved as GIF:
// shipping labels, freight bills of lading and the international forms page.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace Ups
{
    static class Images
    {
        /// <summary>
        /// A 4 x 6 inch label at 100 dpi: service, sender, recipient, weight and reference, and the
        /// tracking number under a bar pattern made from its characters.
        /// </summary>
        public static byte[] Label(string service, string trackingNumber, string[] from, string[] to, string weight, string reference)
        {
            return Draw(400, 600, (g, small, large) =>
            {
                g.DrawString(service, large, Brushes.Black, 12, 12);
                float y = 50;
                g.DrawString("FROM:", small, Brushes.Black, 12, y);
                foreach (string line in from) { g.DrawString(line, small, Brushes.Black, 60, y); y += 14; }
                y += 20;
                g.DrawString("SHIP TO:", large, Brushes.Black, 12, y);
                foreach (string line in to) g.DrawString(line, large, Brushes.Black, 40, y += 24);
                y += 40;
                g.DrawString("WEIGHT: " + weight + (reference.Length > 0 ? "   REF: " + reference : ""), small, Brushes.Black, 12, y);
                y += 30;
                float x = 20;
                foreach (char c in trackingNumber)
                {
                    g.FillRectangle(Brushes.Black, x, y, 2 + c % 3 * 2, 90);
                    x += 6 + c % 4 * 2;
                    g.FillRectangle(Brushes.Black, x, y, 2, 90);
                    x += 8;
                }
                g.DrawString("TRK# " + trackingNumber, large, Brushes.Black, 20, y + 100);
            });
        }

        /// <summary>
        /// A letter-size page (85 x 110 at 10 dpi scaled up) with a title and the lines from the top
        /// down: the freight bill of lading, the commercial invoice.
        /// </summary>
        public static byte[] Page(string title, string[] lines)
        {
            return Draw(612, 792, (g, small, large) =>
            {
                g.DrawString(title, large, Brushes.Black, 30, 30);
                float y = 70;
                foreach (string line in lines) { g.DrawString(line, small, Brushes.Black, 30, y); y += 16; }
            });
        }

        delegate void Painter(Graphics g, Font small, Font large);

        static byte[] Draw(int width, int height, Painter paint)
        {
            using (Bitmap bitmap = new Bitmap(width, height))
            using (Graphics g = Graphics.FromImage(bitmap))
            using (Font small = new Font(FontFamily.GenericSansSerif, 9))
            using (Font large = new Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold))
            {
                g.Clear(Color.White);
                g.DrawRectangle(Pens.Black, 4, 4, width - 9, height - 9);
                paint(g, small, large);
                using (MemoryStream gif = new MemoryStream())
                {
                    bitmap.Save(gif, ImageFormat.Gif);
                    return gif.ToArray();
                }
            }
        }
    }
}
