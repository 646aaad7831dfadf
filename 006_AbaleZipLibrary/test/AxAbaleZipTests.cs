/*
 * Tests drive AxAbaleZip in the order BTZip_Click uses: CreateControl, then FilesToProcess and
 * ZipFilename, then Zip. Zip returns an abeError, which is cast to int, where 0 is success. Each
 * test uses a fresh temporary folder that Dispose deletes. Paths are joined with backslashes,
 * which the zip class reads as folder separators.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Windows.Forms;
using Xunit;

namespace AxAbaleZipLibrary.Tests
{
    /// <summary>
    /// AxAbaleZip driven as BTZip_Click drives it: FilesToProcess, ZipFilename, then Zip.
    /// </summary>
    public class AxAbaleZipTests : IDisposable
    {
        readonly string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        readonly AxAbaleZip abaleZip = new AxAbaleZip();

        public AxAbaleZipTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            abaleZip.Dispose();
            Directory.Delete(folder, true);
        }

        [Fact]
        public void ZipPutsTheFileInTheArchive()
        {
            File.WriteAllText(Path.Combine(folder, "a123.dsa"), "base du troupeau");
            abaleZip.CreateControl();

            abaleZip.FilesToProcess = folder + "\\a123.dsa";
            abaleZip.ZipFilename = folder + "\\Synchro_IN_123_2026-12-18 101500(1).zip";

            Assert.Equal(0, (int)abaleZip.Zip());
            // The archive is reopened by its plain path, so the spaces and parentheses in its name
            // must survive. The entry must sit under the bare file name.
            using (ZipArchive archive = ZipFile.OpenRead(Path.Combine(folder, "Synchro_IN_123_2026-12-18 101500(1).zip")))
            using (StreamReader entry = new StreamReader(archive.GetEntry("a123.dsa").Open()))
                Assert.Equal("base du troupeau", entry.ReadToEnd());
        }

        [Fact]
        public void AMissingFileOrFolderGivesAFailure()
        {
            abaleZip.CreateControl();
            abaleZip.ZipFilename = folder + "\\x.zip";

            // No file matches, and the missing folder fails before any archive is created. That is
            // why x.zip must not exist afterwards.
            abaleZip.FilesToProcess = folder + "\\a999.dsa";
            Assert.NotEqual(0, (int)abaleZip.Zip());
            abaleZip.FilesToProcess = folder + "\\absent\\a999.dsa";
            Assert.NotEqual(0, (int)abaleZip.Zip());
            Assert.False(File.Exists(Path.Combine(folder, "x.zip")));
        }

        [Fact]
        public void AMemberUsedBeforeTheControlIsAttachedThrowsNamingIt()
        {
            // Before CreateControl the typed reference is null, so Zip throws an exception that
            // names it.
            var error = Assert.Throws<AxHost.InvalidActiveXStateException>(() => abaleZip.Zip());

            Assert.Contains("Zip", error.ToString());
        }
    }
}
