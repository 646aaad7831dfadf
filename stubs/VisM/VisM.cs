/*
 * Stand-in for the VisM ActiveX control and the Laitier server routines it calls, which no machine
 * here has. AxVisM creates it through its ProgId away from Windows. Its properties keep their
 * values; setting ExecFlag to 1 (or calling Execute) runs Code, which may be one of:
 *   s VALUE=$$io^main("<herd>")         opens X<herd>.gsa; VALUE "0", or an error text
 *   s VALUE=$$io^main("")               closes the open herd; VALUE "0"
 *   s VALUE=$$ConvertSQL^util("<file>") writes the open herd's rows to <file>; VALUE "0"
 * Arguments are M string literals, where "" stands for one ". Anything else sets VALUE to an error.
 *
 * Herd file: X<herd>.gsa in the folder named by the VISM_GSA environment variable (the working
 * folder when unset), UTF-8 text, one row a line: the table name, then the row's values, all
 * separated by tabs. Blank lines are skipped. ConvertSQL writes one line a row,
 *   INSERT INTO <table> VALUES (<value>, ...)
 * grouped by table in the order the Migrateur loads them (tables it does not know come last):
 * numbers without leading zeros as they are, an empty value as NULL, any other text quoted, its
 * quotes doubled.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace VisMStub
{
    [ProgId("VISMLib.VisM")]
    [ClassInterface(ClassInterfaceType.None)]
    public class VisM : VISMLib._DVisM
    {
        static readonly string[] Tables = { "InfoTroupeau", "Selecteurs", "Animal", "Evenement", "Velage",
            "Production", "Reservoir", "Quota", "Limbes", "NbrVeauAnne", "ActesRegie" };
        static readonly Regex Call = new Regex("^s VALUE=\\$\\$(io\\^main|ConvertSQL\\^util)\\(\"((?:[^\"]|\"\")*)\"\\)$");
        static readonly Regex Number = new Regex("^-?(0|[1-9][0-9]*)(\\.[0-9]+)?$");

        /// <summary>Rows of the open herd, each the table name then its values; null when none is open.</summary>
        List<string[]> rows;
        short execFlag;

        public string Code { get; set; }
        public int Error { get; set; }
        public string ErrorName { get; set; }
        public int Interval { get; set; }
        public string NameSpace { get; set; }
        public object P1 { get; set; }
        public object P2 { get; set; }
        public object P3 { get; set; }
        public object P4 { get; set; }
        public object P5 { get; set; }
        public object P6 { get; set; }
        public object P7 { get; set; }
        public object P8 { get; set; }
        public object P9 { get; set; }
        public object PLIST { get; set; }
        public int TimeOut { get; set; }
        public object VALUE { get; set; }
        public object P0 { get; set; }
        public object PDELIM { get; set; }
        public string FormName { get; set; }
        public string ControlClasses { get; set; }
        public string MServer { get; set; }
        public bool ErrorTrap { get; set; }
        public int LogMask { get; set; }
        public object _VALUE { get { return VALUE; } set { VALUE = value; } }

        public short ExecFlag
        {
            get { return execFlag; }
            set
            {
                execFlag = value;
                if (value == 1)
                    Execute(Code);
            }
        }

        public void Execute(string code)
        {
            Match m = Call.Match(code ?? "");
            if (!m.Success)
            {
                VALUE = "Erreur: commande inconnue: " + code;
                return;
            }
            string argument = m.Groups[2].Value.Replace("\"\"", "\"");
            try
            {
                VALUE = m.Groups[1].Value == "io^main" ? OpenHerd(argument) : ConvertSQL(argument);
            }
            catch (Exception ex)
            {
                VALUE = "Erreur: " + ex.Message;
            }
        }

        public void AboutBox()
        {
            // The stand-in has no about box.
        }

        string OpenHerd(string herd)
        {
            rows = null;
            if (herd == "")
                return "0";
            string file = Path.Combine(Environment.GetEnvironmentVariable("VISM_GSA") ?? "", "X" + herd + ".gsa");
            if (!File.Exists(file))
                return "Erreur: troupeau " + herd + " introuvable (" + file + ")";
            rows = File.ReadAllLines(file).Where(l => l.Trim() != "").Select(l => l.Split('\t')).ToList();
            return "0";
        }

        string ConvertSQL(string file)
        {
            if (rows == null)
                return "Erreur: aucun troupeau ouvert";
            IEnumerable<string> lines = rows
                .OrderBy(r => Array.IndexOf(Tables, r[0]) < 0 ? Tables.Length : Array.IndexOf(Tables, r[0]))
                .Select(r => "INSERT INTO " + r[0] + " VALUES (" + string.Join(", ", r.Skip(1).Select(Literal)) + ")");
            File.WriteAllLines(file, lines);
            return "0";
        }

        static string Literal(string value)
        {
            if (value == "")
                return "NULL";
            return Number.IsMatch(value) ? value : "'" + value.Replace("'", "''") + "'";
        }
    }
}
