/*
 * Checks both generator calls: how many bytes one cell takes at each size, null for empty text,
 * two cells for a surrogate pair, and which pixels a glyph or a space sets. The four-bit test
 * reads the packed nibbles directly and asserts that every stroke pixel has only stroke or outline
 * around it.
 */
using System.Linq;
using Xunit;
using Gen = CTextGenerator.CTextGenerator;

public class CTextGeneratorTests
{
    [Theory]
    [InlineData(Gen.OutputSize.Size_16x16, 32, 128)]
    [InlineData(Gen.OutputSize.Size_24x24, 96, 384)]
    [InlineData(Gen.OutputSize.Size_32x32, 128, 512)]
    [InlineData(Gen.OutputSize.Size_16x20, 40, 160)]
    public void BytesPerCharacter_PadTheTwentyFourPixelRows(Gen.OutputSize size, int oneBit, int fourBit)
    {
        // Two characters give two cells, so each length is twice one cell; at 24x24, 24 rows of 4
        // bytes give 96.
        Assert.Equal(2 * oneBit, Gen.GetStringData(size, "AB").Length);
        Assert.Equal(2 * fourBit, Gen.GetSpcStringData(size, "AB").Length);
    }

    [Fact]
    public void EmptyString_GivesNothing_AndASurrogatePairGivesTwoCells()
    {
        Assert.Null(Gen.GetStringData(Gen.OutputSize.Size_16x16, ""));
        Assert.Null(Gen.GetSpcStringData(Gen.OutputSize.Size_16x16, ""));
        // The emoji is one code point but two chars, and 64 is two 32-byte cells.
        Assert.Equal(64, Gen.GetStringData(Gen.OutputSize.Size_16x16, "\U0001F600").Length);
    }

    [Fact]
    public void AGlyphSetsBits_WhereASpaceSetsNone()
    {
        Assert.Contains(Gen.GetStringData(Gen.OutputSize.Size_24x24, "W"), b => b != 0);
        Assert.All(Gen.GetStringData(Gen.OutputSize.Size_24x24, " "), b => Assert.Equal(0, b));
        // The padding byte after each 3-byte row stays zero.
        var w = Gen.GetStringData(Gen.OutputSize.Size_24x24, "W");
        Assert.All(Enumerable.Range(0, 24), r => Assert.Equal(0, w[r * 4 + 3]));
    }

    [Fact]
    public void FourBitCells_RingStrokeWithOutline()
    {
        const int W = 16, H = 20;
        var data = Gen.GetSpcStringData(Gen.OutputSize.Size_16x20, "H");
        // Pixels are packed two to a byte, with the even index in the high nibble; at x 3, y 1 the
        // index is 19, read from the low nibble of byte 9.
        int Nib(int x, int y) { int p = x + W * y; return p % 2 == 0 ? data[p / 2] >> 4 : data[p / 2] & 15; }
        int stroke = 0, outline = 0;
        for (int y = 0; y < H; y++)
            for (int x = 0; x < W; x++)
            {
                int n = Nib(x, y);
                Assert.InRange(n, 0, 2);
                if (n == 1)
                {
                    stroke++;
                    // Every neighbour inside the cell, diagonals included, must be stroke or
                    // outline.
                    for (int dy = -1; dy <= 1; dy++)
                        for (int dx = -1; dx <= 1; dx++)
                            if (x + dx >= 0 && x + dx < W && y + dy >= 0 && y + dy < H)
                                Assert.NotEqual(0, Nib(x + dx, y + dy));
                }
                else if (n == 2) outline++;
            }
        Assert.True(stroke > 0 && outline > 0);
        Assert.All(Gen.GetSpcStringData(Gen.OutputSize.Size_16x20, " "), b => Assert.Equal(0, b));
    }
}
