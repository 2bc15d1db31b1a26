// Documents the FedEx stand-in (FedExService.cs) hands out: shipping labels as PNG images drawn
// with System.Drawing, and proof-of-delivery letters as one-page PDF files.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Text;

namespace FedEx
{
    static class Documents
    {
        /// <summary>
        /// A 4 x 6 inch label at 100 dpi: service, sender, recipient, weight, and the tracking
        /// number under a bar pattern made from its digits.
        /// </summary>
        public static byte[] Label(string service, string trackingNumber, string[] from, string[] to, string weight)
        {
            using (Bitmap bitmap = new Bitmap(400, 600))
            using (Graphics g = Graphics.FromImage(bitmap))
            using (Font small = new Font(FontFamily.GenericSansSerif, 9))
            using (Font large = new Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold))
            {
                g.Clear(Color.White);
                g.DrawRectangle(Pens.Black, 4, 4, 391, 591);
                g.DrawString(service.Replace('_', ' '), large, Brushes.Black, 12, 12);
                float y = 50;
                g.DrawString("FROM:", small, Brushes.Black, 12, y);
                foreach (string line in from) { g.DrawString(line, small, Brushes.Black, 60, y); y += 14; }
                y += 20;
                g.DrawString("SHIP TO:", large, Brushes.Black, 12, y);
                foreach (string line in to) g.DrawString(line, large, Brushes.Black, 40, y += 24);
                y += 40;
                g.DrawString("WEIGHT: " + weight, small, Brushes.Black, 12, y);
                y += 30;
                float x = 20;
                // The bars only form a pattern drawn from the tracking number's digits, two bars
                // per digit with widths and gaps set by the digit, so the label carries no barcode
                // in a standard symbology that a scanner could read, as a carrier label does.
                foreach (char digit in trackingNumber)
                {
                    int d = digit - '0';
                    g.FillRectangle(Brushes.Black, x, y, 2 + d % 3 * 2, 90);
                    x += 6 + d % 4 * 2;
                    g.FillRectangle(Brushes.Black, x, y, 2, 90);
                    x += 8;
                }
                g.DrawString("TRK# " + trackingNumber, large, Brushes.Black, 20, y + 100);
                using (MemoryStream png = new MemoryStream())
                {
                    bitmap.Save(png, ImageFormat.Png);
                    return png.ToArray();
                }
            }
        }

        /// <summary>
        /// A one-page PDF (Helvetica, US letter) with the lines from the top down.
        /// </summary>
        public static byte[] Pdf(string[] lines)
        {
            StringBuilder text = new StringBuilder("BT /F1 12 Tf 72 720 Td 16 TL\n");
            foreach (string line in lines)
            {
                text.Append("(" + line.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") Tj T*\n");
            }
            text.Append("ET");
            string[] objects = {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 5 0 R >> >> /Contents 4 0 R >>",
                "<< /Length " + Encoding.ASCII.GetByteCount(text.ToString()) + " >>\nstream\n" + text + "\nendstream",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>" };
            StringBuilder pdf = new StringBuilder("%PDF-1.4\n");
            int[] offsets = new int[objects.Length];
            for (int i = 0; i < objects.Length; i++)
            {
                offsets[i] = Encoding.ASCII.GetByteCount(pdf.ToString());
                pdf.Append((i + 1) + " 0 obj\n" + objects[i] + "\nendobj\n");
            }
            int xref = Encoding.ASCII.GetByteCount(pdf.ToString());
            pdf.Append("xref\n0 " + (objects.Length + 1) + "\n0000000000 65535 f \n");
            foreach (int offset in offsets) pdf.Append(offset.ToString("0000000000", CultureInfo.InvariantCulture) + " 00000 n \n");
            pdf.Append("trailer\n<< /Size " + (objects.Length + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
            return Encoding.ASCII.GetBytes(pdf.ToString());
        }
    }
}
