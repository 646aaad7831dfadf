/*
 * Stand-in for the AbaleZip ActiveX control, which no machine here has. AxAbaleZip creates it
 * through its ProgId away from Windows. Zip writes a real zip archive at ZipFilename holding the
 * files that FilesToProcess names (one path, or a mask such as C:\dir\*.dsa), each under its own
 * name. Backslashes in both paths are read as folder separators. The members the program does not
 * call throw NotSupportedException.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Runtime.InteropServices;
using AbaleZipLibrary;

namespace AbaleZipStub
{
    [ProgId("AbaleZipLibrary.AbaleZip")]
    [ClassInterface(ClassInterfaceType.None)]
    public class AbaleZip : IAbaleZip
    {
        public string FilesToProcess { get; set; }
        public string ZipFilename { get; set; }

        /// <summary>
        /// abeSuccess once the archive is written; abeNothingToDo when no file matches, and
        /// abeCannotWriteZipFile when the archive cannot be written.
        /// </summary>
        public abeError Zip()
        {
            string mask = (FilesToProcess ?? "").Replace('\\', '/');
            string folder = Path.GetDirectoryName(mask);
            if (folder == "")
                folder = ".";
            if (!Directory.Exists(folder) || Path.GetFileName(mask) == "")
                return abeError.abeNothingToDo;
            string[] files = Directory.GetFiles(folder, Path.GetFileName(mask));
            if (files.Length == 0)
                return abeError.abeNothingToDo;
            try
            {
                using (ZipArchive archive = new ZipArchive(File.Create((ZipFilename ?? "").Replace('\\', '/')), ZipArchiveMode.Create))
                    foreach (string file in files)
                        archive.CreateEntryFromFile(file, Path.GetFileName(file));
            }
            catch (Exception)
            {
                return abeError.abeCannotWriteZipFile;
            }
            return abeError.abeSuccess;
        }

        public void AddFilesToProcess(string sFileMask) { throw new NotSupportedException(); }
        public void AddFilesToExclude(string sFileMask) { throw new NotSupportedException(); }
        public abeError PreviewFiles(bool bCalcCompSize) { throw new NotSupportedException(); }
        public abeError ListZipContents() { throw new NotSupportedException(); }
        public abeError Unzip() { throw new NotSupportedException(); }
        public abeError RemoveFiles() { throw new NotSupportedException(); }
        public abeError TestZipFile(bool bCheckCompressedData) { throw new NotSupportedException(); }
        public abeError GetZipFileInformation(out int lNbFiles, out int lCompressedSize, out int lUncompressedSize, out short nCompressionRatio, out bool bSpanned) { throw new NotSupportedException(); }
        public void AboutBox() { throw new NotSupportedException(); }
        public abeError Convert(string sDestFilename) { throw new NotSupportedException(); }
        public bool License(string sLicense) { throw new NotSupportedException(); }
        public string GetErrorDescription(abeValueType xType, int lValue) { throw new NotSupportedException(); }
        public abeError GetZipContents(ref object xContents, abeContentsFormat xFormat) { throw new NotSupportedException(); }
    }
}
