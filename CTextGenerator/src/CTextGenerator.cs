/*
 * Renders text one character at a time into small fixed-size cells and returns the concatenated
 * pixel data. GetStringData draws with a regular monospace font and packs each cell at one bit per
 * pixel. GetSpcStringData draws with a bold font and packs at four bits per pixel, adding a
 * one-pixel outline around lit pixels. Both pick their font and cell size from static arrays
 * indexed by the OutputSize value, so the enum order must match the array order.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace CTextGenerator
{
    public class CTextGenerator
    {
        /// <summary>
        /// Each member's numeric value indexes fonts, b_fonts and sizes; Size_16x20 is 3, the
        /// fourth entry of each.
        /// </summary>
        public enum OutputSize : byte
        {
            Size_16x16,
            Size_24x24,
            Size_32x32,
            Size_16x20
        }
        /// <summary>
        /// Regular fonts for GetStringData, one per OutputSize in enum order, each a few pixels
        /// shorter than its cell height.
        /// </summary>
        private static Font[] fonts = new Font[]
        {
            new Font(FontFamily.GenericMonospace, 14.0f, GraphicsUnit.Pixel),
            new Font(FontFamily.GenericMonospace, 21.0f, GraphicsUnit.Pixel),
            new Font(FontFamily.GenericMonospace, 27.0f, GraphicsUnit.Pixel),
            new Font(FontFamily.GenericMonospace, 16.0f, GraphicsUnit.Pixel)
        };

        private static Font[] b_fonts = new Font[]
        {
            new Font(FontFamily.GenericMonospace, 14.0f, FontStyle.Bold, GraphicsUnit.Pixel ),
            new Font(FontFamily.GenericMonospace, 21.0f, FontStyle.Bold, GraphicsUnit.Pixel ),
            new Font(FontFamily.GenericMonospace, 27.0f, FontStyle.Bold, GraphicsUnit.Pixel ),
            new Font(FontFamily.GenericMonospace, 16.0f, FontStyle.Bold, GraphicsUnit.Pixel )
        };

        /// <summary>
        /// Widths 16, 24 and 32 give 24bpp rows of 48, 72 and 96 bytes, all multiples of four, so
        /// locked rows have no stride padding and the pixel loops can read the buffer as one
        /// contiguous block.
        /// </summary>
        private static Size[] sizes = new Size[]{
            new Size(16, 16),
            new Size(24, 24),
            new Size(32, 32),
            new Size(16, 20)
        };

        public static byte[] GetStringData(OutputSize sz, string s)
        {
            var font = fonts[(byte)sz];
            // Empty input returns null rather than an empty array.
            if (s.Length == 0)
            {
                return null;
            }

            List<byte> bytes = new List<byte>();

            // Each UTF-16 code unit gets its own cell, so three characters at Size_16x16 give 3 ×
            // 32 = 96 bytes.
            for (int i = 0; i < s.Length; i++)
            {
                var data = GetWordData(font, sz, s.Substring(i, 1));
                if (data != null && data.Length > 0)
                {
                    bytes.AddRange(data);
                }
            }

            if (bytes.Count > 0)
            {
                return bytes.ToArray();
            }

            return null;
        }

        public static byte[] GetSpcStringData(OutputSize sz, string s)
        {
            // Same flow as GetStringData but with the bold fonts and the four-bit packer, so three
            // characters at Size_16x16 give 3 × 128 = 384 bytes.
            var font = b_fonts[(byte)sz];
            if (s.Length == 0)
            {
                return null;
            }

            List<byte> bytes = new List<byte>();

            for (int i = 0; i < s.Length; i++)
            {
                var data = GetSpcWordData(font, sz, s.Substring(i, 1));
                if (data != null && data.Length > 0)
                {
                    bytes.AddRange(data);
                }
            }

            if (bytes.Count > 0)
            {
                return bytes.ToArray();
            }

            return null;
        }

        /// <summary>
        /// Packs a cell at four bits per pixel, two pixels per byte: nibble 1 is a glyph pixel, 2
        /// an outline pixel beside one, 0 background; a 16x16 cell gives 128 bytes.
        /// </summary>
        private static byte[] GetSpcWordData(Font font, OutputSize osz, string s)
        {
            var size = sizes[(byte)osz];
            Bitmap bmp = new Bitmap(size.Width, size.Height, PixelFormat.Format24bppRgb);
            Graphics gph = Graphics.FromImage(bmp);
            SizeF strsz = gph.MeasureString(s, font, size.Width, StringFormat.GenericTypographic);
            gph.Clear(Color.Black);
            // Centres the measured text; a glyph 8 pixels wide in a 16-pixel cell starts at x = 4,
            // and text wider than the cell gets a negative offset and is clipped.
            gph.DrawString(s, font, Brushes.White, new PointF((size.Width - strsz.Width) / 2, (size.Height - strsz.Height) / 2), StringFormat.GenericTypographic);
            gph.Dispose();

            var rect = new Rectangle(new Point(0, 0), new Size(size.Width, size.Height));
            var bmpData = bmp.LockBits(rect, ImageLockMode.ReadOnly, bmp.PixelFormat);

            int arrdatalen = (size.Width * size.Height / 2);
            byte[] data = new byte[arrdatalen];

            for (int i = 0; i < size.Width; i++)
            {
                for (int j = 0; j < size.Height; j++)
                {
                    // px is the row-major pixel index even though the outer loop walks columns;
                    // the even pixel of each pair uses the high nibble and the odd one the low
                    // nibble.
                    int px = (i + size.Width * j);
                    int pxVal = px * 3 + 1; //Green only
                    var parity = px % 2;
                    var byteOffs = px / 2;
                    if (Marshal.ReadByte(bmpData.Scan0, pxVal) != 0)
                    {
                        if (parity == 0)
                        {
                            // Sets the high nibble to 1 and keeps the low nibble, so a glyph pixel
                            // replaces an outline value written earlier.
                            data[byteOffs] = (byte)((data[byteOffs] % 16) + 16);
                        }
                        else
                        {
                            data[byteOffs] = (byte)((data[byteOffs] & 16) + 1);
                        }

                        // Draw border
                        for (int k = i - 1; k < i + 2; k++)
                        {
                            // Visits the 3x3 neighbourhood clipped to the cell edges.
                            if (k < 0 || k >= size.Width)
                            {
                                continue;
                            }

                            for (int l = j - 1; l < j + 2; l++)
                            {
                                if (l < 0 || l >= size.Height)
                                {
                                    continue;
                                }

                                int px2 = (k + size.Width * l);
                                var parity2 = px2 % 2;
                                var byteOffs2 = px2 / 2;
                                if (parity2 == 1)
                                {
                                    // Only an empty nibble becomes outline (2 low, or 32 = 2 << 4
                                    // high), so glyph pixels, including the centre one, are never
                                    // turned into outline.
                                    if (data[byteOffs2] % 16 == 0)
                                    {
                                        data[byteOffs2] = (byte)(data[byteOffs2] | 2);
                                    }
                                }
                                else
                                {
                                    if ((data[byteOffs2] & 16) == 0)
                                    {
                                        data[byteOffs2] = (byte)(data[byteOffs2] | 32);
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // A 24-pixel row fills 12 bytes; four zero bytes after each row make it 16 bytes like
            // a 32-pixel row, so the cell becomes 384 bytes. Walking from the last row backwards
            // keeps earlier row indices valid as bytes are inserted.
            if (size.Width == 24)
            {
                List<byte> adjustedData = new List<byte>(data);
                for (int i = adjustedData.Count - 1; i >= 0; i -= 12)
                {
                    if (i == adjustedData.Count - 1)
                    {
                        adjustedData.AddRange(new byte[4]);
                    }
                    else
                    {
                        adjustedData.InsertRange(i + 1, new byte[4]);
                    }
                }
                data = adjustedData.ToArray();
            }

            bmp.UnlockBits(bmpData);
            bmp.Dispose();

            return data;
        }

        /// <summary>
        /// Packs a cell at one bit per pixel, eight pixels per byte, leftmost pixel in the most
        /// significant bit; a 16x16 cell gives 32 bytes.
        /// </summary>
        private static byte[] GetWordData(Font font, OutputSize osz, string s)
        {
            var size = sizes[(byte)osz];
            Bitmap bmp = new Bitmap(size.Width, size.Height, PixelFormat.Format24bppRgb);
            Graphics gph = Graphics.FromImage(bmp);
            SizeF strsz = gph.MeasureString(s, font, size.Width, StringFormat.GenericTypographic);
            gph.Clear(Color.Black);
            gph.DrawString(s, font, Brushes.White, new PointF((size.Width - strsz.Width) / 2, (size.Height - strsz.Height) / 2), StringFormat.GenericTypographic);
            gph.Dispose();

            List<byte> bytes = new List<byte>();

            var rect = new Rectangle(new Point(0, 0), new Size(size.Width, size.Height));
            var bmpData = bmp.LockBits(rect, ImageLockMode.ReadOnly, bmp.PixelFormat);

            var ii = 0;
            var iMax = (size.Width * size.Height) / 8;
            for (int i = 0; i < iMax; i++)
            {
                byte arrVal = 0;
                for (int j = 0; j < 8; j++)
                {
                    var pxVal = 0;
                    for (int k = 0; k < 3; k++)
                    {
                        pxVal += Marshal.ReadByte(bmpData.Scan0, ii);
                        ii += 1;
                    }
                    // Any non-zero channel counts as lit, so antialiased edge pixels become set
                    // bits; pixel j = 0 adds 2^7 = 128.
                    if (pxVal > 0)
                    {
                        arrVal += (byte)(Math.Pow(2, 7 - j));
                    }
                }
                bytes.Add(arrVal);
                // In a 24-pixel cell every third byte ends a row, so a zero byte pads each row to
                // four bytes, giving 24 × 4 = 96 bytes per cell.
                if (size.Width == 24 && (i + 1) % 3 == 0)
                {
                    bytes.Add(0);
                }
            }

            bmp.UnlockBits(bmpData);
            bmp.Dispose();

            if (bytes.Count > 0)
            {
                return bytes.ToArray();
            }

            return null;
        }
    }
}
