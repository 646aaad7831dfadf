/*
 * Stand-in for the Jet OLE DB provider behind System.Data.OleDb, which Mono does not implement and
 * no machine here has. The Migrateur references it in place of System.Data's OleDb. It opens the
 * file named by Data Source in the connection string as a SQLite database (Mono.Data.Sqlite), with
 * the backslashes of that path read as folder separators, and runs the Jet SQL that the program
 * sends: "DELETE * FROM t" as SQLite's "DELETE FROM t", every other statement as it is. A failing
 * statement throws.
 */
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public class OleDbConnection
    {
        internal SqliteConnection Sqlite;

        public OleDbConnection(string connectionString)
        {
            string source = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups[1].Value;
            Sqlite = new SqliteConnection("Data Source=" + source.Replace('\\', '/'));
        }

        public void Open()
        {
            Sqlite.Open();
        }

        public void Close()
        {
            Sqlite.Close();
        }
    }

    public class OleDbCommand
    {
        static readonly Regex JetDelete = new Regex("^\\s*DELETE\\s+\\*\\s+FROM\\s", RegexOptions.IgnoreCase);

        public OleDbConnection Connection { get; set; }
        public string CommandText { get; set; }

        public int ExecuteNonQuery()
        {
            using (SqliteCommand command = Connection.Sqlite.CreateCommand())
            {
                command.CommandText = JetDelete.Replace(CommandText, "DELETE FROM ");
                return command.ExecuteNonQuery();
            }
        }
    }
}
