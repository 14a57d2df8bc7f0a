// Stand-in for System.Data.OracleClient, the framework's Oracle provider that the revenue (RMISSystemModule) and
// billing imports read the care system and the prepaid electricity system with. Mono's own
// provider needs Oracle's native client and an Oracle server, and neither is here. This one hands
// the statements to SQLite through Mono's Mono.Data.Sqlite (from its GAC): the connection's Data
// Source names the database file (a path, relative to the current directory, that must exist: one
// file per Data Source); User Id and Password are not checked. Only the members the parts call.
// What it rewrites of the Oracle syntax the parts use:
//   NVL(a, b)           -> COALESCE(a, b)
//   TRUNC(column)       -> date(column) for a DATE column (the day), CAST(column AS INTEGER) for a
//                          number (the integer part), by the column's declared type
//   'dd/MM/yyyy' texts  -> 'yyyy-MM-dd', the session's date format being DD/MM/YYYY
// A reader holds its rows as they were when the statement ran (Oracle's read consistency), so
// updates made while reading are written at once. Values come back as Oracle gives them: NUMBER
// columns (and counts, sums) as Decimal, DATE columns as DateTime, NULL as DBNull.
using System.Collections.Generic;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;

namespace System.Data.OracleClient
{
    public sealed class OracleConnection : IDisposable
    {
        internal DbConnection Sqlite;
        readonly string ConnectionString;

        public OracleConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public void Open()
        {
            var settings = new DbConnectionStringBuilder { ConnectionString = ConnectionString };
            string file = settings.TryGetValue("Data Source", out object source) ? Convert.ToString(source).Trim() : "";
            if (file.Length == 0 || !File.Exists(file))
                throw new InvalidOperationException("ORA-12154: TNS:could not resolve the connect identifier specified (" + file + ")");
            Sqlite = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection();
            Sqlite.ConnectionString = "Data Source=" + Path.GetFullPath(file) + ";Version=3";
            Sqlite.Open();
        }

        public void Close() => Sqlite?.Close();

        public void Dispose() => Close();
    }

    public sealed class OracleCommand
    {
        readonly string CommandText;
        readonly OracleConnection Connection;

        public OracleCommand(string cmdText, OracleConnection connection)
        {
            CommandText = cmdText;
            Connection = connection;
        }

        /// <summary>Text is the only kind the parts use.</summary>
        public CommandType CommandType { get; set; } = CommandType.Text;

        public OracleDataReader ExecuteReader()
        {
            using (DbCommand command = Connection.Sqlite.CreateCommand())
            {
                command.CommandText = Rewrite(CommandText);
                using (DbDataReader reader = command.ExecuteReader())
                    return new OracleDataReader(reader);
            }
        }

        /// <summary>The first column of the first row, or Nothing when the statement gives no row (an UPDATE).</summary>
        public object ExecuteScalar()
        {
            OracleDataReader reader = ExecuteReader();
            return reader.Read() ? reader.rows[0][0] : null;
        }

        static readonly Regex Nvl = new Regex(@"\bNVL\s*\(", RegexOptions.IgnoreCase);
        static readonly Regex Trunc = new Regex(@"\bTRUNC\s*\(\s*(\w+)\s*\)", RegexOptions.IgnoreCase);
        static readonly Regex DayText = new Regex(@"'(\d{2})/(\d{2})/(\d{4})'");
        static readonly Regex Tables = new Regex(@"\b(?:FROM|UPDATE|JOIN)\s+(\w+)", RegexOptions.IgnoreCase);

        string Rewrite(string sql)
        {
            sql = Nvl.Replace(sql, "COALESCE(");
            sql = DayText.Replace(sql, "'$3-$2-$1'");
            return Trunc.Replace(sql, m => IsDate(sql, m.Groups[1].Value) ? "date(" + m.Groups[1].Value + ")" : "CAST(" + m.Groups[1].Value + " AS INTEGER)");
        }

        /// <summary>Whether a column of the statement's tables is declared DATE (or a time stamp).</summary>
        bool IsDate(string sql, string column)
        {
            foreach (Match table in Tables.Matches(sql))
                using (DbCommand command = Connection.Sqlite.CreateCommand())
                {
                    command.CommandText = "PRAGMA table_info(" + table.Groups[1].Value + ")";
                    using (DbDataReader info = command.ExecuteReader())
                        while (info.Read())
                            if (string.Equals(Convert.ToString(info["name"]), column, StringComparison.OrdinalIgnoreCase))
                            {
                                string type = Convert.ToString(info["type"]).ToUpperInvariant();
                                return type.Contains("DATE") || type.Contains("TIME");
                            }
                }
            return false;
        }
    }

    public sealed class OracleDataReader
    {
        readonly List<string> names = new List<string>();
        internal readonly List<object[]> rows = new List<object[]>();
        int current = -1;

        internal OracleDataReader(DbDataReader reader)
        {
            var types = new List<string>();
            for (int i = 0; i < reader.FieldCount; i++)
            {
                names.Add(reader.GetName(i));
                types.Add((reader.GetDataTypeName(i) ?? "").ToUpperInvariant());
            }
            while (reader.Read())
            {
                var row = new object[reader.FieldCount];
                for (int i = 0; i < row.Length; i++)
                    row[i] = OracleValue(reader.GetValue(i), types[i]);
                rows.Add(row);
            }
        }

        static object OracleValue(object value, string type)
        {
            if (value == null || value is DBNull) return DBNull.Value;
            if (type.Contains("DATE") || type.Contains("TIME"))
                return value is DateTime ? value : DateTime.Parse(Convert.ToString(value, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture);
            if (value is long || value is int || value is double || value is float || value is decimal)
                return Convert.ToDecimal(value, CultureInfo.InvariantCulture);
            return value;
        }

        public bool Read() => ++current < rows.Count;

        public object this[string name]
        {
            get
            {
                int i = names.FindIndex(n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
                if (i < 0) throw new IndexOutOfRangeException(name);
                return rows[current][i];
            }
        }
    }
}
