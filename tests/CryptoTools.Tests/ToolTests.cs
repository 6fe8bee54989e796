/*
 * Tests the enc, dirhash, fencr and fdecr tools from outside: each test writes its inputs into its
 * own temporary folder, starts a tool through Run and checks the printed output and the files left
 * behind. Every tool runs as a separate dotnet process, so these tests also depend on how each
 * tool parses its arguments and reports errors. Round-trip tests run one tool on the other's
 * output and compare the restored data with the original.
 */
using System;
using System.IO;
using System.Diagnostics;
using NineRays.CryptoSharp;
using Xunit;

// Runs each tool as its own process, as from its command line, on files each test makes.
public class ToolTests : IDisposable
{
    /// <summary>
    /// xUnit makes a new instance for each test, so every test gets a fresh folder; Dispose deletes
    /// it with everything in it.
    /// </summary>
    private readonly string dir = Directory.CreateTempSubdirectory("tools").FullName;

    public void Dispose() => Directory.Delete(dir, true);

    private string PathOf(string name) => Path.Combine(dir, name);

    private static string Run(string tool, params string[] args)
    {
        // Only standard output is redirected, and it is read to the end before WaitForExit, so a
        // tool that prints a lot cannot stall on a full pipe.
        ProcessStartInfo start = new ProcessStartInfo("dotnet") { RedirectStandardOutput = true };
        // The tool assemblies are expected to sit beside the test assembly. ArgumentList passes
        // each argument whole, so "pass word" reaches the tool as one argument.
        start.ArgumentList.Add(Path.Combine(AppContext.BaseDirectory, tool + ".dll"));
        foreach (string arg in args)
            start.ArgumentList.Add(arg);
        using Process process = Process.Start(start);
        string output = process.StandardOutput.ReadToEnd();
        process.WaitForExit();
        return output;
    }

    /// <summary>
    /// Three arguments is a wrong count for every tool here, so each must print its usage line.
    /// </summary>
    [Theory]
    [InlineData("enc", "enc file_or_directory")]
    [InlineData("dirhash", "dirhash directory")]
    [InlineData("fencr", "fencr password file")]
    [InlineData("fdecr", "fdecr password file")]
    public void WrongArgumentCountPrintsUsage(string tool, string usage)
    {
        Assert.Contains(usage, Run(tool, "a", "b", "c"));
    }

    [Fact]
    public void EncFileMakesContainerShredsFileAndRestoresIt()
    {
        string file = PathOf("note.txt");
        File.WriteAllText(file, "secret note");

        Assert.Contains("Done!", Run("enc", file));
        Assert.False(File.Exists(file));
        Assert.True(Crypto.IsContainer(file + ".edc"));
        // Reading the container as text and not finding the words shows the note is not stored in
        // clear.
        Assert.DoesNotContain("secret", File.ReadAllText(file + ".edc"));

        Assert.Contains("Done!", Run("enc", file + ".edc"));
        Assert.Equal("secret note", File.ReadAllText(file));
        Assert.False(File.Exists(file + ".edc"));
    }

    [Fact]
    public void EncDirectoryKeepsTheWholeTree()
    {
        string tree = PathOf("tree");
        Directory.CreateDirectory(Path.Combine(tree, "sub", "deep"));
        // An empty folder checks that folders with no files survive the round trip.
        Directory.CreateDirectory(Path.Combine(tree, "empty"));
        // A fixed seed gives the same 150000 bytes on every run; that spans about 37 blocks of
        // 4096 bytes, so restoring it takes many reads.
        byte[] big = new byte[150000];
        new Random(1).NextBytes(big);
        File.WriteAllBytes(Path.Combine(tree, "sub", "deep", "big.bin"), big);
        File.WriteAllText(Path.Combine(tree, "top.txt"), "top");

        Run("enc", tree);
        Assert.False(Directory.Exists(tree));
        Assert.True(File.Exists(tree + ".edc"));

        Run("enc", tree + ".edc");
        Assert.Equal(big, File.ReadAllBytes(Path.Combine(tree, "sub", "deep", "big.bin")));
        Assert.Equal("top", File.ReadAllText(Path.Combine(tree, "top.txt")));
        Assert.True(Directory.Exists(Path.Combine(tree, "empty")));
        Assert.False(File.Exists(tree + ".edc"));
    }

    [Fact]
    public void EncRefusesExistingOutputMissingPathAndBadEntryName()
    {
        string file = PathOf("a.txt");
        File.WriteAllText(file, "a");
        // The output already exists, so enc must refuse, and neither file may change.
        File.WriteAllText(file + ".edc", "old");
        Assert.Contains("Output file already exists.", Run("enc", file));
        Assert.Equal("a", File.ReadAllText(file));
        Assert.Equal("old", File.ReadAllText(file + ".edc"));

        Assert.Contains("File or directory not found.", Run("enc", PathOf("missing")));

        string container = PathOf("bad.edc");
        // The container is built directly so that it can hold an entry named one folder above the
        // root, which enc itself would never write.
        FileAgent agent = new FileAgent();
        agent.Create(container, CsComponents.CreateComponent(Crypto.CipherBlowfish), null,
            CsComponents.CreateComponent(Crypto.HashSha256), Crypto.ContainerStorage, 0, null);
        // Closing the entry stream is what writes the entry, here with no bytes.
        agent.Directory("\\").File(Path.Combine("..", "escaped.txt")).Create().Close();
        // Closing the agent finishes the encryption and completes the container file.
        agent.Close();
        Assert.Contains("Invalid entry name in container", Run("enc", container));
        // enc must not create escaped.txt in the parent of the test folder, and it must keep the
        // container.
        Assert.False(File.Exists(Path.Combine(Path.GetDirectoryName(dir), "escaped.txt")));
        Assert.True(File.Exists(container));
    }

    [Fact]
    public void DirHashPrintsNameSizeAndMd5()
    {
        File.WriteAllText(PathOf("abc.txt"), "abc");
        // The expected line is the name, a tab, the size 3, two tabs and the MD5 of "abc" as
        // upper-case hex.
        Assert.Contains("abc.txt\t3\t\t900150983CD24FB0D6963F7D28E17F72", Run("dirhash", dir));
    }

    [Fact]
    public void FencrThenFdecrRestoresTheFile()
    {
        string file = PathOf("doc.txt");
        File.WriteAllText(file, "plain text");

        Assert.Contains("Done!", Run("fencr", "pass word", file));
        Assert.False(File.Exists(file));
        Assert.DoesNotContain("plain", File.ReadAllText(file + ".enc"));

        Assert.Contains("Done!", Run("fdecr", "pass word", file + ".enc"));
        Assert.Equal("plain text", File.ReadAllText(file));
        Assert.False(File.Exists(file + ".enc"));
    }

    [Fact]
    public void FdecrKeepsTheInputOnWrongPasswordChangedByteOrWrongExtension()
    {
        string file = PathOf("doc.txt");
        File.WriteAllText(file, "plain text");
        Run("fencr", "right", file);

        Assert.Contains("wrong password or damaged data", Run("fdecr", "wrong", file + ".enc"));
        Assert.True(File.Exists(file + ".enc"));

        byte[] data = File.ReadAllBytes(file + ".enc");
        // Flipping the lowest bit of the last byte changes the final cipher block, so decryption
        // must fail and leave the input in place.
        data[data.Length - 1] ^= 1;
        File.WriteAllBytes(file + ".enc", data);
        Assert.Contains("wrong password or damaged data", Run("fdecr", "right", file + ".enc"));
        Assert.True(File.Exists(file + ".enc"));

        // The upper-case extension must be rejected, which means fdecr compares the extension
        // case-sensitively.
        File.Move(file + ".enc", file + ".ENC");
        Assert.Contains("must have .enc extension", Run("fdecr", "right", file + ".ENC"));
        Assert.True(File.Exists(file + ".ENC"));
    }
}
