/*
 * Tests drive AxVisM through Run, which sets Code, sets ExecFlag to 1 and reads VALUE back; "0"
 * means success and any other value is an error text. Each test gets its own temporary folder,
 * which VISM_GSA names as the place to find herd files. Dispose deletes that folder. Each test
 * must call CreateControl before using any member.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace AxVISMLib.Tests
{
    /// <summary>
    /// AxVisM driven as Form1 and Form2 drive it: Code, then ExecFlag = 1, then VALUE.
    /// </summary>
    public class AxVisMTests : IDisposable
    {
        readonly string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        readonly AxVisM visM = new AxVisM();

        public AxVisMTests()
        {
            Directory.CreateDirectory(folder);
            // io^main looks for X<herd>.gsa in the folder named by this variable.
            Environment.SetEnvironmentVariable("VISM_GSA", folder);
        }

        public void Dispose()
        {
            visM.Dispose();
            Directory.Delete(folder, true);
        }

        object Run(string code)
        {
            visM.Code = code;
            // Setting ExecFlag to 1 runs whatever Code holds at that moment, so Code has to be set
            // first.
            visM.ExecFlag = 1;
            return visM.VALUE;
        }

        [Fact]
        public void AHerdFileBecomesItsExportScript()
        {
            File.WriteAllLines(Path.Combine(folder, "X12345678.gsa"), new[] {
                "Animal\t1001\tL'Étoile\t\t2021-03-14",
                "InfoTroupeau\t12345678\tFerme\t4.5" });
            string script = Path.Combine(folder, "12345678_Export.sql");
            visM.CreateControl();

            Assert.Equal("0", Run("s VALUE=$$io^main(\"12345678\")"));
            Assert.Equal("0", Run("s VALUE=$$ConvertSQL^util(\"" + script + "\")"));
            // An empty herd closes the open herd.
            Assert.Equal("0", Run("s VALUE=$$io^main(\"\")"));

            // InfoTroupeau comes first because rows are ordered by table, not by the order of the
            // file. 12345678 and 4.5 stay unquoted as numbers. The empty field becomes NULL, and
            // the quote in L'Étoile is doubled.
            Assert.Equal(new[] {
                "INSERT INTO InfoTroupeau VALUES (12345678, 'Ferme', 4.5)",
                "INSERT INTO Animal VALUES (1001, 'L''Étoile', NULL, '2021-03-14')" }, File.ReadAllLines(script));
        }

        [Fact]
        public void AnUnknownHerdOrStatementGivesAnError()
        {
            visM.CreateControl();

            // No such herd file exists, so no herd is open for ConvertSQL. "d ^unknown" matches no
            // known call.
            Assert.NotEqual("0", Run("s VALUE=$$io^main(\"99999999\")"));
            Assert.NotEqual("0", Run("s VALUE=$$ConvertSQL^util(\"" + Path.Combine(folder, "x.sql") + "\")"));
            Assert.NotEqual("0", Run("d ^unknown"));
        }

        [Fact]
        public void AMemberUsedBeforeTheControlIsAttachedThrowsNamingIt()
        {
            var error = Assert.Throws<AxHost.InvalidActiveXStateException>(() => visM.Code = "s VALUE=1");

            Assert.Contains("Code", error.ToString());
        }
    }
}
