using System;
using Gen = CTextGenerator.CTextGenerator;

// Renders the text given on the command line with both calls and prints each cell as text art:
//   mono Example.exe Size_16x20 "Hi"
static class Program
{
    static void Main(string[] args)
    {
        var size = (Gen.OutputSize)Enum.Parse(typeof(Gen.OutputSize), args[0]);
        string text = args[1];
        int w = size == Gen.OutputSize.Size_24x24 ? 24 : size == Gen.OutputSize.Size_32x32 ? 32 : 16;
        int h = size == Gen.OutputSize.Size_16x20 ? 20 : w;

        // 1 bit a pixel, rows of 24 pixels padded to 4 bytes.
        byte[] bits = Gen.GetStringData(size, text);
        int rowBytes = w == 24 ? 4 : w / 8;
        for (int c = 0; c < bits.Length / (rowBytes * h); c++)
            for (int y = 0; y < h; y++)
            {
                var line = new char[w];
                for (int x = 0; x < w; x++)
                    line[x] = (bits[c * rowBytes * h + y * rowBytes + x / 8] & (0x80 >> (x % 8))) != 0 ? '#' : '.';
                Console.WriteLine(new string(line));
            }

        // 4 bits a pixel: 1 is stroke, 2 is outline; rows of 24 pixels padded to 16 bytes.
        byte[] nibbles = Gen.GetSpcStringData(size, text);
        rowBytes = w == 24 ? 16 : w / 2;
        for (int c = 0; c < nibbles.Length / (rowBytes * h); c++)
            for (int y = 0; y < h; y++)
            {
                var line = new char[w];
                for (int x = 0; x < w; x++)
                {
                    byte b = nibbles[c * rowBytes * h + y * rowBytes + x / 2];
                    int n = x % 2 == 0 ? b >> 4 : b & 15;
                    line[x] = n == 1 ? '#' : n == 2 ? '+' : '.';
                }
                Console.WriteLine(new string(line));
            }
    }
}
