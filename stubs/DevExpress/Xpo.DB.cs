// Stand-in for the DevExpress ORM's storage layer (DevExpress.Xpo.DB): the SQL Server provider
// (System.Data.SqlClient), the in-memory store, query results, and schema creation.
// Written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Text;
using DevExpress.Data.Filtering;

namespace DevExpress.Xpo.DB
{
    public enum AutoCreateOption { DatabaseAndSchema, SchemaOnly, None, SchemaAlreadyExists }

    public enum SortingDirection { Ascending, Descending }

    public enum DBColumnType { Boolean, Byte, SByte, Char, Decimal, Double, Single, Int32, UInt32, Int16, UInt16, Int64, UInt64, String, DateTime, Guid, TimeSpan, ByteArray, Unknown }

    public partial class DBColumn
    {
        public DBColumn() { }
        public DBColumn(string name, bool isKey, string dbTypeName, int size, DBColumnType type)
        {
            Name = name; IsKey = isKey; DBTypeName = dbTypeName; Size = size; ColumnType = type;
        }
        public string Name { get; set; }
        public bool IsKey { get; set; }
        public bool IsIdentity { get; set; }
        public bool IsNullable { get; set; } = true;
        public string DBTypeName { get; set; }
        public int Size { get; set; }
        public DBColumnType ColumnType { get; set; }
        public override string ToString() => Name;
    }

    public partial class DBTable
    {
        public DBTable() { }
        public DBTable(string name) { Name = name; }
        public string Name { get; set; }
        public List<DBColumn> Columns { get; } = new List<DBColumn>();
        public DBColumn PrimaryKeyColumn => Columns.FirstOrDefault(c => c.IsKey);
        public bool IsView { get; set; }
        public void AddColumn(DBColumn column) { if (!Columns.Any(c => string.Equals(c.Name, column.Name, StringComparison.OrdinalIgnoreCase))) Columns.Add(column); }
        public DBColumn GetColumn(string name) => Columns.FirstOrDefault(c => string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase));
        public override string ToString() => Name;
    }

    public partial class QueryParameterCollection : List<OperandValue>
    {
        public QueryParameterCollection() { }
        public QueryParameterCollection(params OperandValue[] parameters) { if (parameters != null) AddRange(parameters); }
    }

    public partial class SelectStatementResultRow
    {
        public SelectStatementResultRow() { Values = new object[0]; }
        public SelectStatementResultRow(object[] values) { Values = values ?? new object[0]; }
        public object[] Values { get; set; }
    }

    public partial class SelectStatementResult
    {
        public SelectStatementResult() { Rows = new SelectStatementResultRow[0]; }
        public SelectStatementResult(params SelectStatementResultRow[] rows) { Rows = rows ?? new SelectStatementResultRow[0]; }
        public SelectStatementResult(ICollection rows) { Rows = rows.Cast<object>().Select(r => r as SelectStatementResultRow ?? new SelectStatementResultRow((object[])r)).ToArray(); }
        public SelectStatementResultRow[] Rows { get; set; }
    }

    public partial class SelectedData
    {
        public SelectedData(params SelectStatementResult[] resultSet) { ResultSet = resultSet ?? new SelectStatementResult[0]; }
        public SelectStatementResult[] ResultSet { get; set; }
    }

    /// <summary>What the ORM needs from a store: schema, whole-table reads, row writes, and raw SQL.</summary>
    public partial interface IDataStore
    {
        /// <summary>
        /// XPO's own IDataStore works through UpdateSchema, SelectData and ModifyData with
        /// statement objects. The table-, row- and SQL-level members of this interface exist only
        /// in this stub.
        /// </summary>
        AutoCreateOption AutoCreateOption { get; }
        /// <summary>Creates the table or its missing columns; false when the table does not exist and may not be created.</summary>
        bool EnsureTable(DBTable table, bool create);
        /// <summary>Rows of a table (all, or those where keyColumn = key).</summary>
        List<object[]> SelectRows(string table, IList<string> columns, string keyColumn, object key);
        /// <summary>Runs a batch of writes as one transaction.</summary>
        void Modify(IList<ModificationStatement> statements);
        SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters);
        int ExecuteNonQuery(string sql, QueryParameterCollection parameters);
        object ExecuteScalar(string sql, QueryParameterCollection parameters);
        SelectedData ExecuteSproc(string name, OperandValue[] parameters);
        /// <summary>COUNT/MAX/MIN/SUM/AVG of a column (null column: COUNT(*)) over the rows where each
        /// equals-column matches and notNullColumn, when given, is NULL.</summary>
        object SelectAggregate(string table, string function, string column, IList<KeyValuePair<string, object>> equals, string nullColumn);
    }

    public enum ModificationKind { Insert, Update, Delete }

    /// <summary>One row write; Insert with IdentityColumn set reports the new id through IdentityResult.</summary>
    public partial class ModificationStatement
    {
        public ModificationKind Kind;
        public string Table;
        public List<string> Columns = new List<string>();
        public List<object> Values = new List<object>();
        /// <summary>Where clause: column = value pairs.</summary>
        public List<KeyValuePair<string, object>> Where = new List<KeyValuePair<string, object>>();
        public string IdentityColumn;
        public object IdentityResult;
        /// <summary>Rows the update or delete wrote.</summary>
        public int RecordsAffected;
        /// <summary>Called before the statement runs (lets an insert pick up an identity assigned earlier in the batch).</summary>
        public Action<ModificationStatement> Prepare;
        /// <summary>Called after the statement ran.</summary>
        public Action<ModificationStatement> Done;
    }

    public static partial class ConnectionStringHelper
    {
        public const string XpoProviderTypeParameterName = "XpoProvider";

        public static string GetProvider(string connectionString)
        {
            foreach (var part in Split(connectionString))
                if (string.Equals(part.Key, XpoProviderTypeParameterName, StringComparison.OrdinalIgnoreCase)) return part.Value;
            return null;
        }

        public static string RemoveProvider(string connectionString) =>
            string.Join(";", Split(connectionString).Where(p => !string.Equals(p.Key, XpoProviderTypeParameterName, StringComparison.OrdinalIgnoreCase) && !string.Equals(p.Key, "Provider", StringComparison.OrdinalIgnoreCase)).Select(p => p.Key + "=" + p.Value));

        static IEnumerable<KeyValuePair<string, string>> Split(string cs)
        {
            if (string.IsNullOrEmpty(cs)) yield break;
            foreach (var part in cs.Split(';'))
            {
                var i = part.IndexOf('=');
                if (i <= 0) continue;
                yield return new KeyValuePair<string, string>(part.Substring(0, i).Trim(), part.Substring(i + 1).Trim());
            }
        }
    }

    /// <summary>SQL Server store through System.Data.SqlClient (parameters @p0, @p1 ...; bracketed names).</summary>
    public partial class MSSqlConnectionProvider : IDataStore
    {
        public const string XpoProviderTypeString = "MSSqlServer";
        readonly string connectionString;

        public MSSqlConnectionProvider(string connectionString, AutoCreateOption autoCreateOption)
        {
            this.connectionString = connectionString;
            AutoCreateOption = autoCreateOption;
        }

        /// <summary>
        /// Only the connection string is taken from the given connection. XPO's provider works on
        /// that connection object, while this one opens a new SqlConnection for each call.
        /// </summary>
        public MSSqlConnectionProvider(IDbConnection connection, AutoCreateOption autoCreateOption)
            : this(connection.ConnectionString, autoCreateOption) { }

        public static string GetConnectionString(string server, string database) =>
            "XpoProvider=MSSqlServer;data source=" + server + ";integrated security=SSPI;initial catalog=" + database;

        public static string GetConnectionString(string server, string userId, string password, string database) =>
            "XpoProvider=MSSqlServer;data source=" + server + ";user id=" + userId + ";password=" + password + ";initial catalog=" + database;

        public static IDbConnection CreateConnection(string connectionString) => new SqlConnection(connectionString);

        public AutoCreateOption AutoCreateOption { get; }
        public string ConnectionString => connectionString;

        bool databaseChecked;

        SqlConnection Open()
        {
            var c = new SqlConnection(connectionString);
            try { c.Open(); }
            catch (SqlException e) when (e.Number == 4060 && !databaseChecked && AutoCreateOption == AutoCreateOption.DatabaseAndSchema)
            {
                // the catalog does not exist yet: create it, then connect again
                databaseChecked = true;
                var b = new SqlConnectionStringBuilder(connectionString);
                var name = b.InitialCatalog;
                b.InitialCatalog = "master";
                using (var m = new SqlConnection(b.ConnectionString))
                {
                    m.Open();
                    using (var cmd = Command(m, null, "CREATE DATABASE " + Q(name), null)) cmd.ExecuteNonQuery();
                }
                c = new SqlConnection(connectionString);
                c.Open();
            }
            databaseChecked = true;
            return c;
        }

        static string Q(string name) => "[" + name.Replace("]", "]]") + "]";

        static object ToDb(object v)
        {
            if (v == null) return DBNull.Value;
            if (v is Enum) return Convert.ToInt32(v);
            if (v is DateTime d && d < System.Data.SqlTypes.SqlDateTime.MinValue.Value) return DBNull.Value;
            if (v is TimeSpan ts) return ts.TotalSeconds;
            // SqlClient has no unsigned types: they go as the numeric column's decimal.
            if (v is ulong || v is uint || v is ushort || v is sbyte) return Convert.ToDecimal(v);
            return v;
        }

        static SqlCommand Command(SqlConnection c, SqlTransaction tx, string sql, IEnumerable<object> parameters)
        {
            var cmd = c.CreateCommand();
            cmd.Transaction = tx;
            cmd.CommandText = sql;
            cmd.CommandTimeout = 300;
            int i = 0;
            if (parameters != null)
                foreach (var p in parameters)
                    cmd.Parameters.Add(new SqlParameter("@p" + (i++).ToString(CultureInfo.InvariantCulture), ToDb(p is OperandValue ov ? Data.Filtering.Helpers.EvalHelpers.Normalize(ov.Value) : p)));
            return cmd;
        }

        static string SqlType(DBColumn c)
        {
            if (!string.IsNullOrEmpty(c.DBTypeName)) return c.DBTypeName;
            switch (c.ColumnType)
            {
                case DBColumnType.Boolean: return "bit";
                case DBColumnType.Byte: return "tinyint";
                case DBColumnType.SByte: return "numeric(3,0)";
                case DBColumnType.Char: return "nchar(1)";
                case DBColumnType.Decimal: return "money";
                case DBColumnType.Double: return "float";
                case DBColumnType.Single: return "real";
                case DBColumnType.Int32: return "int";
                case DBColumnType.UInt32: return "numeric(10,0)";
                case DBColumnType.Int16: return "smallint";
                case DBColumnType.UInt16: return "numeric(5,0)";
                case DBColumnType.Int64: return "bigint";
                case DBColumnType.UInt64: return "numeric(20,0)";
                case DBColumnType.DateTime: return "datetime";
                case DBColumnType.Guid: return "uniqueidentifier";
                case DBColumnType.TimeSpan: return "float";
                case DBColumnType.ByteArray: return "image";
                default:
                    return c.Size <= 0 || c.Size > 4000 ? "nvarchar(max)" : "nvarchar(" + c.Size.ToString(CultureInfo.InvariantCulture) + ")";
            }
        }

        public bool EnsureTable(DBTable table, bool create)
        {
            using (var c = Open())
            {
                var existing = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                using (var cmd = Command(c, null, "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @p0", new object[] { table.Name }))
                using (var r = cmd.ExecuteReader())
                    while (r.Read()) existing.Add(Convert.ToString(r.GetValue(0)));
                if (existing.Count == 0)
                {
                    if (!create) return false;
                    var sb = new StringBuilder("CREATE TABLE " + Q(table.Name) + " (");
                    sb.Append(string.Join(", ", table.Columns.Select(col =>
                        Q(col.Name) + " " + SqlType(col) + (col.IsIdentity ? " IDENTITY(1,1)" : "") +
                        (col.IsKey ? " NOT NULL PRIMARY KEY" : col.IsNullable ? " NULL" : " NOT NULL"))));
                    sb.Append(")");
                    using (var cmd = Command(c, null, sb.ToString(), null)) cmd.ExecuteNonQuery();
                    return true;
                }
                if (!create) return true;
                foreach (var col in table.Columns.Where(x => !existing.Contains(x.Name)))
                    using (var cmd = Command(c, null, "ALTER TABLE " + Q(table.Name) + " ADD " + Q(col.Name) + " " + SqlType(col) + " NULL", null))
                        cmd.ExecuteNonQuery();
                return true;
            }
        }

        public List<object[]> SelectRows(string table, IList<string> columns, string keyColumn, object key)
        {
            var sql = "SELECT " + string.Join(", ", columns.Select(Q)) + " FROM " + Q(table) + (keyColumn != null ? " WHERE " + Q(keyColumn) + " = @p0" : "");
            var rows = new List<object[]>();
            using (var c = Open())
            using (var cmd = Command(c, null, sql, keyColumn != null ? new[] { key } : null))
            using (var r = cmd.ExecuteReader())
                while (r.Read())
                {
                    var values = new object[r.FieldCount];
                    r.GetValues(values);
                    for (int i = 0; i < values.Length; i++) if (values[i] is DBNull) values[i] = null;
                    rows.Add(values);
                }
            return rows;
        }

        public void Modify(IList<ModificationStatement> statements)
        {
            if (statements.Count == 0) return;
            using (var c = Open())
            using (var tx = c.BeginTransaction())
            {
                foreach (var st in statements)
                {
                    st.Prepare?.Invoke(st);
                    // A table that holds no changed column of the object (only its key) has nothing to update.
                    if (st.Kind == ModificationKind.Update && !st.Columns.Any()) { st.Done?.Invoke(st); continue; }
                    var args = new List<object>();
                    string sql;
                    switch (st.Kind)
                    {
                        case ModificationKind.Insert:
                            args.AddRange(st.Values);
                            sql = "INSERT INTO " + Q(st.Table) + " (" + string.Join(", ", st.Columns.Select(Q)) + ") VALUES (" +
                                  string.Join(", ", st.Columns.Select((x, i) => "@p" + i.ToString(CultureInfo.InvariantCulture))) + ")";
                            if (st.IdentityColumn != null) sql += "; SELECT SCOPE_IDENTITY()";
                            break;
                        case ModificationKind.Update:
                            args.AddRange(st.Values);
                            sql = "UPDATE " + Q(st.Table) + " SET " + string.Join(", ", st.Columns.Select((x, i) => Q(x) + " = @p" + i.ToString(CultureInfo.InvariantCulture)));
                            sql += Where(st, args);
                            break;
                        default:
                            sql = "DELETE FROM " + Q(st.Table) + Where(st, args);
                            break;
                    }
                    using (var cmd = Command(c, tx, sql, args))
                    {
                        if (st.Kind == ModificationKind.Insert && st.IdentityColumn != null)
                        {
                            var id = cmd.ExecuteScalar();
                            st.IdentityResult = id is DBNull ? null : id;
                        }
                        else st.RecordsAffected = cmd.ExecuteNonQuery();
                    }
                    st.Done?.Invoke(st);
                }
                tx.Commit();
            }
        }

        static string Where(ModificationStatement st, List<object> args)
        {
            if (st.Where.Count == 0) return "";
            var parts = new List<string>();
            foreach (var w in st.Where)
            {
                if (w.Value == null) { parts.Add(Q(w.Key) + " IS NULL"); continue; }
                parts.Add(Q(w.Key) + " = @p" + args.Count.ToString(CultureInfo.InvariantCulture));
                args.Add(w.Value);
            }
            return " WHERE " + string.Join(" AND ", parts);
        }

        public object SelectAggregate(string table, string function, string column, IList<KeyValuePair<string, object>> equals, string nullColumn)
        {
            var args = new List<object>();
            var where = new List<string>();
            if (nullColumn != null) where.Add(Q(nullColumn) + " IS NULL");
            foreach (var e in equals)
            {
                where.Add(Q(e.Key) + " = @p" + args.Count.ToString(CultureInfo.InvariantCulture));
                args.Add(e.Value);
            }
            var sql = "SELECT " + function + "(" + (column == null ? "*" : Q(column)) + ") FROM " + Q(table) + (where.Count > 0 ? " WHERE " + string.Join(" AND ", where) : "");
            using (var c = Open())
            using (var cmd = Command(c, null, sql, args))
            {
                var v = cmd.ExecuteScalar();
                return v is DBNull ? null : v;
            }
        }

        public SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters)
        {
            using (var c = Open())
            using (var cmd = Command(c, null, sql, parameters))
                return Read(cmd);
        }

        static SelectedData Read(SqlCommand cmd)
        {
            var results = new List<SelectStatementResult>();
            using (var r = cmd.ExecuteReader())
            {
                do
                {
                    var rows = new List<SelectStatementResultRow>();
                    while (r.Read())
                    {
                        var values = new object[r.FieldCount];
                        r.GetValues(values);
                        for (int i = 0; i < values.Length; i++) if (values[i] is DBNull) values[i] = null;
                        rows.Add(new SelectStatementResultRow(values));
                    }
                    results.Add(new SelectStatementResult(rows.ToArray()));
                } while (r.NextResult());
            }
            return new SelectedData(results.ToArray());
        }

        public int ExecuteNonQuery(string sql, QueryParameterCollection parameters)
        {
            using (var c = Open())
            using (var cmd = Command(c, null, sql, parameters))
                return cmd.ExecuteNonQuery();
        }

        public object ExecuteScalar(string sql, QueryParameterCollection parameters)
        {
            using (var c = Open())
            using (var cmd = Command(c, null, sql, parameters))
            {
                var v = cmd.ExecuteScalar();
                return v is DBNull ? null : v;
            }
        }

        public SelectedData ExecuteSproc(string name, OperandValue[] parameters)
        {
            using (var c = Open())
            {
                var args = parameters ?? new OperandValue[0];
                // positional arguments: EXEC [name] @p0, @p1 ...
                var sql = "EXEC " + Q(name) + (args.Length > 0 ? " " + string.Join(", ", args.Select((a, i) => "@p" + i.ToString(CultureInfo.InvariantCulture))) : "");
                using (var cmd = Command(c, null, sql, args))
                    return Read(cmd);
            }
        }
    }

    /// <summary>Keeps the rows in memory. Runs no SQL except "select getdate()".</summary>
    public partial class InMemoryDataStore : IDataStore
    {
        public const string XpoProviderTypeString = "InMemoryDataStoreProvider";

        sealed class MemTable
        {
            public readonly List<string> Columns = new List<string>();
            public readonly List<Dictionary<string, object>> Rows = new List<Dictionary<string, object>>();
            public long Identity;
            public string IdentityColumn;
        }

        readonly Dictionary<string, MemTable> tables = new Dictionary<string, MemTable>(StringComparer.OrdinalIgnoreCase);
        readonly object sync = new object();

        public InMemoryDataStore() : this(AutoCreateOption.DatabaseAndSchema) { }
        public InMemoryDataStore(AutoCreateOption autoCreateOption) { AutoCreateOption = autoCreateOption; }
        /// <summary>
        /// The DataSet is ignored and the store starts empty, whereas XPO's InMemoryDataStore keeps
        /// its tables in the given DataSet.
        /// </summary>
        public InMemoryDataStore(DataSet data, AutoCreateOption autoCreateOption) : this(autoCreateOption) { }

        public AutoCreateOption AutoCreateOption { get; }

        public bool EnsureTable(DBTable table, bool create)
        {
            lock (sync)
            {
                if (!tables.TryGetValue(table.Name, out var t))
                {
                    // nothing stored in memory yet: a table is made on first use whatever the option
                    t = new MemTable();
                    tables[table.Name] = t;
                }
                foreach (var c in table.Columns)
                {
                    if (!t.Columns.Contains(c.Name, StringComparer.OrdinalIgnoreCase)) t.Columns.Add(c.Name);
                    if (c.IsIdentity) t.IdentityColumn = c.Name;
                }
                return true;
            }
        }

        static object Copy(object v) => v is byte[] b ? b.Clone() : v;

        public List<object[]> SelectRows(string table, IList<string> columns, string keyColumn, object key)
        {
            lock (sync)
            {
                if (!tables.TryGetValue(table, out var t)) return new List<object[]>();
                IEnumerable<Dictionary<string, object>> rows = t.Rows;
                if (keyColumn != null) rows = rows.Where(r => Data.Filtering.Helpers.EvalHelpers.AreEqual(Get(r, keyColumn), key));
                return rows.Select(r => columns.Select(c => Copy(Get(r, c))).ToArray()).ToList();
            }
        }

        static object Get(Dictionary<string, object> row, string column)
        {
            if (row.TryGetValue(column, out var v)) return v;
            foreach (var kv in row) if (string.Equals(kv.Key, column, StringComparison.OrdinalIgnoreCase)) return kv.Value;
            return null;
        }

        public void Modify(IList<ModificationStatement> statements)
        {
            lock (sync)
            {
                foreach (var st in statements)
                {
                    st.Prepare?.Invoke(st);
                    if (!tables.TryGetValue(st.Table, out var t)) { t = new MemTable(); tables[st.Table] = t; }
                    switch (st.Kind)
                    {
                        case ModificationKind.Insert:
                            {
                                var row = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                                for (int i = 0; i < st.Columns.Count; i++) row[st.Columns[i]] = Copy(st.Values[i] is Enum ? Convert.ToInt32(st.Values[i]) : st.Values[i]);
                                if (st.IdentityColumn != null)
                                {
                                    t.Identity++;
                                    row[st.IdentityColumn] = (int)t.Identity;
                                    st.IdentityResult = (int)t.Identity;
                                }
                                t.Rows.Add(row);
                                break;
                            }
                        case ModificationKind.Update:
                            foreach (var row in t.Rows.Where(r => Matches(r, st)))
                            {
                                st.RecordsAffected++;
                                for (int i = 0; i < st.Columns.Count; i++) row[st.Columns[i]] = Copy(st.Values[i] is Enum ? Convert.ToInt32(st.Values[i]) : st.Values[i]);
                            }
                            break;
                        case ModificationKind.Delete:
                            st.RecordsAffected = t.Rows.RemoveAll(r => Matches(r, st));
                            break;
                    }
                    st.Done?.Invoke(st);
                }
            }
        }

        static bool Matches(Dictionary<string, object> row, ModificationStatement st) =>
            st.Where.All(w => Data.Filtering.Helpers.EvalHelpers.AreEqual(Get(row, w.Key), w.Value));

        public object SelectAggregate(string table, string function, string column, IList<KeyValuePair<string, object>> equals, string nullColumn)
        {
            List<object> values;
            lock (sync)
            {
                if (!tables.TryGetValue(table, out var t)) values = new List<object>();
                else
                    values = t.Rows.Where(r => (nullColumn == null || Get(r, nullColumn) == null) &&
                                               equals.All(e => Data.Filtering.Helpers.EvalHelpers.AreEqual(Get(r, e.Key), e.Value)))
                                   .Select(r => column == null ? (object)1 : Get(r, column)).ToList();
            }
            if (function == "COUNT") return column == null ? values.Count : values.Count(v => v != null);
            var present = values.Where(v => v != null).ToList();
            if (present.Count == 0) return null;
            switch (function)
            {
                case "MAX": return present.Aggregate((a, b) => Data.Filtering.Helpers.EvalHelpers.Compare(b, a) > 0 ? b : a);
                case "MIN": return present.Aggregate((a, b) => Data.Filtering.Helpers.EvalHelpers.Compare(b, a) < 0 ? b : a);
                case "SUM": return present.Aggregate((a, b) => Data.Filtering.Helpers.CriteriaEvaluator.Binary(Data.Filtering.BinaryOperatorType.Plus, a, b));
                case "AVG":
                    if (present.Any(v => v is double || v is float)) return present.Average(v => Convert.ToDouble(v));
                    return present.Average(v => Convert.ToDecimal(v));
            }
            throw new NotSupportedException(function);
        }

        static bool IsGetDate(string sql) =>
            System.Text.RegularExpressions.Regex.IsMatch(sql ?? "", @"^\s*select\s+getdate\s*\(\s*\)\s*;?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase);

        public SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters)
        {
            if (IsGetDate(sql)) return new SelectedData(new SelectStatementResult(new SelectStatementResultRow(new object[] { DateTime.Now })));
            throw new NotSupportedException("The in-memory store runs no SQL: " + sql);
        }

        public int ExecuteNonQuery(string sql, QueryParameterCollection parameters) =>
            throw new NotSupportedException("The in-memory store runs no SQL: " + sql);

        public object ExecuteScalar(string sql, QueryParameterCollection parameters)
        {
            if (IsGetDate(sql)) return DateTime.Now;
            throw new NotSupportedException("The in-memory store runs no SQL: " + sql);
        }

        public SelectedData ExecuteSproc(string name, OperandValue[] parameters) =>
            throw new NotSupportedException("The in-memory store runs no stored procedures: " + name);
    }

    /// <summary>The stores that keep their data for the process, by connection string (so many data layers on one in-memory string share rows).</summary>
    public static partial class DataStoreRegistry
    {
        static readonly Dictionary<string, InMemoryDataStore> memoryStores = new Dictionary<string, InMemoryDataStore>();

        public static IDataStore Create(string connectionString, AutoCreateOption autoCreateOption)
        {
            var provider = ConnectionStringHelper.GetProvider(connectionString);
            bool memory = string.IsNullOrWhiteSpace(connectionString)
                || string.Equals(provider, InMemoryDataStore.XpoProviderTypeString, StringComparison.OrdinalIgnoreCase)
                || string.Equals(provider, "InMemoryDataStore", StringComparison.OrdinalIgnoreCase);
            if (memory)
            {
                lock (memoryStores)
                {
                    var key = connectionString ?? "";
                    if (!memoryStores.TryGetValue(key, out var store)) memoryStores[key] = store = new InMemoryDataStore(autoCreateOption);
                    return store;
                }
            }
            // Only SQL Server and the in-memory store are built here. XPO itself has providers for
            // many other databases, chosen by the same XpoProvider key.
            if (provider != null && !string.Equals(provider, MSSqlConnectionProvider.XpoProviderTypeString, StringComparison.OrdinalIgnoreCase))
                throw new NotSupportedException("XpoProvider " + provider + " is not supported (MSSqlServer and InMemoryDataStoreProvider are)");
            return new MSSqlConnectionProvider(ConnectionStringHelper.RemoveProvider(connectionString), autoCreateOption);
        }
    }
}

namespace DevExpress.Xpo.DB.Exceptions
{
    [Serializable]
    public partial class SqlExecutionErrorException : Exception
    {
        public SqlExecutionErrorException(string sql, string parameters, Exception innerException) : base(innerException?.Message, innerException) { Sql = sql; Parameters = parameters; }
        public string Sql { get; }
        public string Parameters { get; }
    }

    [Serializable]
    public partial class UnableToOpenDatabaseException : Exception
    {
        public UnableToOpenDatabaseException(string connectionString, Exception innerException) : base(innerException?.Message, innerException) { }
    }

    [Serializable]
    public partial class SchemaCorrectionNeededException : Exception
    {
        public SchemaCorrectionNeededException(string message) : base(message) { }
    }

    [Serializable]
    public partial class LockingException : Exception
    {
        public LockingException() : base("Cannot persist the object. It was modified or deleted (purged) by another application.") { }
    }
}

namespace DevExpress.Xpo.DB.Helpers
{
    public static partial class DbTypeMapper
    {
        public static DBColumnType GetColumnType(Type type)
        {
            type = Nullable.GetUnderlyingType(type) ?? type;
            if (type.IsEnum) return DBColumnType.Int32;
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Boolean: return DBColumnType.Boolean;
                case TypeCode.Byte: return DBColumnType.Byte;
                case TypeCode.SByte: return DBColumnType.SByte;
                case TypeCode.Char: return DBColumnType.Char;
                case TypeCode.Decimal: return DBColumnType.Decimal;
                case TypeCode.Double: return DBColumnType.Double;
                case TypeCode.Single: return DBColumnType.Single;
                case TypeCode.Int32: return DBColumnType.Int32;
                case TypeCode.UInt32: return DBColumnType.UInt32;
                case TypeCode.Int16: return DBColumnType.Int16;
                case TypeCode.UInt16: return DBColumnType.UInt16;
                case TypeCode.Int64: return DBColumnType.Int64;
                case TypeCode.UInt64: return DBColumnType.UInt64;
                case TypeCode.String: return DBColumnType.String;
                case TypeCode.DateTime: return DBColumnType.DateTime;
            }
            if (type == typeof(Guid)) return DBColumnType.Guid;
            if (type == typeof(TimeSpan)) return DBColumnType.TimeSpan;
            if (type == typeof(byte[]) || typeof(System.Drawing.Image).IsAssignableFrom(type)) return DBColumnType.ByteArray;
            return DBColumnType.Unknown;
        }
    }
}

namespace DevExpress.Xpo.DB.Helpers
{
    /// <summary>A connection string as named parts, in their order.</summary>
    public partial class ConnectionStringParser
    {
        readonly List<KeyValuePair<string, string>> parts = new List<KeyValuePair<string, string>>();
        public ConnectionStringParser(string connectionString)
        {
            foreach (var p in (connectionString ?? "").Split(';'))
            {
                int i = p.IndexOf('=');
                if (i > 0) parts.Add(new KeyValuePair<string, string>(p.Substring(0, i).Trim(), p.Substring(i + 1).Trim()));
            }
        }
        public string GetPartByName(string name) { return parts.Where(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase)).Select(p => p.Value).FirstOrDefault() ?? ""; }
        public void RemovePartByName(string name) { parts.RemoveAll(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase)); }
        public void AddPart(string name, string value) { parts.Add(new KeyValuePair<string, string>(name, value)); }
        public string GetConnectionString() { return string.Join(";", parts.Select(p => p.Key + "=" + p.Value)); }
    }
}
