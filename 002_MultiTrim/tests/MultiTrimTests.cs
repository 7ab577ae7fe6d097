/*
 * Tests MultiTrim.exe by running it under mono as a separate process on ROM files each test writes
 * into a fresh temporary folder. The tests then check the ".trimmed" files it writes next to each
 * input, and its console text. Rom builds a file of random bytes followed by a run of filler, so
 * the expected trimmed content is a prefix of the returned array. Run passes every path as its own
 * quoted argument and returns everything the program printed.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

// Runs MultiTrim.exe as its users do, on files each test makes in a folder of its own.
public class MultiTrimTests : IDisposable
{
    /// <summary>
    /// The "Roms" folder sits inside a uniquely named parent, so parallel or repeated runs never
    /// share files.
    /// </summary>
    readonly string dir = Path.Combine(Path.GetTempPath(), "multitrim-" + Guid.NewGuid().ToString("N"), "Roms");

    public MultiTrimTests() { Directory.CreateDirectory(dir); }

    /// <summary>
    /// Deletes the unique parent folder, not just "Roms", so nothing is left in the temp path.
    /// </summary>
    public void Dispose() { Directory.Delete(Path.GetDirectoryName(dir), true); }

    static string Run(params string[] args)
    {
        var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MultiTrim.exe");
        // Each argument is wrapped in quotes so temp paths containing spaces stay a single
        // argument.
        var info = new ProcessStartInfo("mono", "\"" + exe + "\" " + string.Join(" ", args.Select(a => "\"" + a + "\"")))
        {
            UseShellExecute = false,
            RedirectStandardOutput = true,
        };
        using (var p = Process.Start(info))
        {
            // Output is read to the end before waiting, so a full pipe buffer cannot block the
            // child while the test waits for it.
            string output = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            return output;
        }
    }

    // Random bytes whose last one (at lastData) is not the filler, then the filler up to size.
    byte[] Rom(string name, int lastData, int size, byte filler)
    {
        var data = new byte[size];
        // Seeding with lastData makes the bytes repeatable for a given test.
        new Random(lastData).NextBytes(data);
        // XOR with the nonzero 0x5A guarantees this byte differs from the filler, so it marks
        // where the data ends.
        data[lastData] = (byte)(filler ^ 0x5A);
        for (int i = lastData + 1; i < size; i++) data[i] = filler;
        File.WriteAllBytes(Path.Combine(dir, name), data);
        return data;
    }

    [Theory]
    [InlineData("Game.NDS", "NDS")]
    [InlineData("Game.gba", "GBA")]
    [InlineData("Game.nds.DSQ", "DSQ")]
    public void TrimsEachRomTypeToTheSixteenByteBoundaryAfterItsData(string name, string type)
    {
        byte[] rom = Rom(name, 4999, 8000, 0xFF);
        string path = Path.Combine(dir, name);

        string output = Run(path);

        // The data ends at index 4999, giving 5000 bytes, which round up to the next multiple of
        // 16: 5008.
        Assert.Equal(rom.Take(5008), File.ReadAllBytes(path + ".trimmed"));
        Assert.Contains("File Type        :  " + type, output);
        Assert.Contains("Original Size    :  8 KBs", output);
        Assert.Contains("Trimmed Size     :  5 KBs", output);
        Assert.Contains("Space Trimmed    :  3 KBs", output);
        Assert.Contains("Name of new file :  " + path + ".trimmed", output);
    }

    [Fact]
    public void TrimsSeveralFilesInOneCallWhateverTheFiller()
    {
        byte[] first = Rom("One.nds", 2047, 4096, 0x00);
        byte[] second = Rom("Two.gba", 100, 3000, 0xFF);

        string output = Run(Path.Combine(dir, "One.nds"), Path.Combine(dir, "Two.gba"));

        // 2048 data bytes are already a multiple of 16, so no filler is kept; for the second file,
        // 101 bytes round up to 112.
        Assert.Equal(first.Take(2048), File.ReadAllBytes(Path.Combine(dir, "One.nds.trimmed")));
        Assert.Equal(second.Take(112), File.ReadAllBytes(Path.Combine(dir, "Two.gba.trimmed")));
        // One "File Selected" line is expected for each processed file.
        Assert.Equal(2, output.Split('\n').Count(l => l.StartsWith("File Selected")));
    }

    [Fact]
    public void ARomWhoseLastByteIsDataKeepsIt()
    {
        byte[] rom = Rom("Ends.nds", 4999, 8007, 0xFF);
        // Makes the final byte data instead of filler, so nothing can be cut.
        rom[8006] = 0x5A;
        File.WriteAllBytes(Path.Combine(dir, "Ends.nds"), rom);

        Run(Path.Combine(dir, "Ends.nds"));

        byte[] trimmed = File.ReadAllBytes(Path.Combine(dir, "Ends.nds.trimmed"));
        // 8007 bytes round up to 8016, so the output gains 9 zero bytes of padding.
        Assert.Equal(rom.Concat(new byte[9]), trimmed);
    }

    [Fact]
    public void WithoutArgumentsPrintsTheUsage()
    {
        string output = Run();

        Assert.Contains("Usage:", output);
        Assert.Contains("MultiTrim <NDS|DSQ|GBA>", output);
    }

    [Fact]
    public void AnUnsupportedTypeIsLeftAlone()
    {
        File.WriteAllBytes(Path.Combine(dir, "notes.txt"), new byte[] { 1, 2, 3 });

        string output = Run(Path.Combine(dir, "notes.txt"));

        Assert.Contains("The TXT file type is not supported yet", output);
        Assert.Contains("Nothing to do!", output);
        Assert.False(File.Exists(Path.Combine(dir, "notes.txt.trimmed")));
    }

    [Fact]
    public void AMissingFileReportsTheErrorAndTheNextFileIsStillTrimmed()
    {
        byte[] next = Rom("Next.gba", 100, 3000, 0xFF);

        string output = Run(Path.Combine(dir, "Missing.nds"), Path.Combine(dir, "Next.gba"));

        Assert.Contains("----ERROR----", output);
        Assert.Contains("Missing.nds", output);
        // The failure on the first path must not stop the second from being trimmed.
        Assert.Equal(next.Take(112), File.ReadAllBytes(Path.Combine(dir, "Next.gba.trimmed")));
    }
}
