// Stands in for winrar.exe, the archiver the program's update runs as
// "winrar.exe x <archive> <folder>\": "x" unpacks every entry of the archive (RAR, ZIP, 7z, tar:
// whatever SharpCompress reads) into the folder with its paths, overwriting files there. RAR
// itself can only be read, so an update archive made here is a ZIP under the .rar name.
using System;
using System.IO;
using SharpCompress.Archives;
using SharpCompress.Common;

static class WinRar
{
    static int Main(string[] args)
    {
        if (args.Length < 2 || args[0].ToLowerInvariant() != "x")
        {
            Console.Error.WriteLine("usage: winrar x <archive> [folder]");
            return 1;
        }
        string arsiv = args[1];
        string klasor = args.Length > 2 ? args[2] : Directory.GetCurrentDirectory();
        Directory.CreateDirectory(klasor);
        using (var a = ArchiveFactory.Open(arsiv))
            foreach (var g in a.Entries)
                if (!g.IsDirectory)
                {
                    g.WriteToDirectory(klasor, new ExtractionOptions { ExtractFullPath = true, Overwrite = true });
                    Console.WriteLine(g.Key);
                }
        return 0;
    }
}
