// Stand-in for System.Data.SqlServerCe (SQL Server Compact): SqlCeConnection, SqlCeCommand and
// SqlCeDataReader hand on to an SQLite database file through Mono.Data.Sqlite. The SQL is passed
// as written. SQLite (3.34 or later) already has SUBSTRING and UNICODE; UPPER and LIKE are replaced
// by Unicode-aware versions, as SQL Server CE compares text without regard to case ("é" = "É").
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : IDisposable
    {
        static SqlCeConnection()
        {
            // Registering these under SQLite's own names UPPER and LIKE replaces SQLite's built-in
            // versions, which change case only for ASCII letters. The static constructor runs
            // once, before the first connection is created.
            SqliteFunction.RegisterFunction(typeof(UnicodeUpper));
            SqliteFunction.RegisterFunction(typeof(UnicodeLike));
            SqliteFunction.RegisterFunction(typeof(UnicodeLikeEscape));
        }

        SqliteConnection inner;

        public SqlCeConnection() { }
        public SqlCeConnection(string connectionString) { ConnectionString = connectionString; }

        /// <summary>SQL CE form, e.g. "DATA SOURCE = 'path';".</summary>
        public string ConnectionString { get; set; }

        public ConnectionState State { get { return inner == null ? ConnectionState.Closed : inner.State; } }

        /// <summary>Opens the file named by Data Source; a missing file throws instead of being created.</summary>
        public void Open()
        {
            var given = new DbConnectionStringBuilder { ConnectionString = ConnectionString ?? "" };
            object source;
            if (!given.TryGetValue("Data Source", out source) && !given.TryGetValue("DataSource", out source))
                throw new ArgumentException("The connection string has no Data Source.");
            string path = Convert.ToString(source);
            if (Path.DirectorySeparatorChar == '/') path = path.Replace('\\', '/');
            var builder = new SqliteConnectionStringBuilder { DataSource = path, FailIfMissing = true };
            Close();
            inner = new SqliteConnection(builder.ConnectionString);
            inner.Open();
        }

        public void Close()
        {
            if (inner == null) return;
            inner.Dispose();
            inner = null;
        }

        public SqlCeCommand CreateCommand() { return new SqlCeCommand { Connection = this }; }

        internal SqliteConnection Inner
        {
            get
            {
                if (inner == null) throw new InvalidOperationException("The connection is not open.");
                return inner;
            }
        }

        public void Dispose() { Close(); }
    }

    public sealed class SqlCeCommand : IDisposable
    {
        public SqlCeCommand() { }
        public SqlCeCommand(string commandText, SqlCeConnection connection) { CommandText = commandText; Connection = connection; }

        public string CommandText { get; set; }
        public SqlCeConnection Connection { get; set; }

        /// <summary>Runs the query; invalid SQL throws here.</summary>
        public SqlCeDataReader ExecuteReader()
        {
            if (Connection == null) throw new InvalidOperationException("The command has no connection.");
            var command = Connection.Inner.CreateCommand();
            command.CommandText = CommandText;
            try { return new SqlCeDataReader(command, command.ExecuteReader()); }
            catch { command.Dispose(); throw; }
        }

        /// <summary>
        /// Does nothing in this stub, unlike the public SqlCeCommand, whose Dispose releases the
        /// command. Here the underlying SQLite command is disposed together with the
        /// SqlCeDataReader it was handed to.
        /// </summary>
        public void Dispose() { }
    }

    public sealed class SqlCeDataReader : IDisposable
    {
        readonly SqliteCommand command;
        readonly SqliteDataReader reader;

        internal SqlCeDataReader(SqliteCommand command, SqliteDataReader reader) { this.command = command; this.reader = reader; }

        public bool Read() { return reader.Read(); }

        /// <summary>The column's value (DBNull.Value for NULL); an unknown column throws.</summary>
        public object this[string name] { get { return reader[name]; } }
        public object this[int ordinal] { get { return reader[ordinal]; } }

        /// <summary>
        /// Unlike Dispose, this closes only the SQLite reader and leaves its command undisposed.
        /// </summary>
        public void Close() { reader.Close(); }

        public void Dispose()
        {
            reader.Dispose();
            command.Dispose();
        }
    }

    /// <summary>UPPER for all letters, not only ASCII.</summary>
    [SqliteFunction(Name = "UPPER", Arguments = 1, FuncType = FunctionType.Scalar)]
    sealed class UnicodeUpper : SqliteFunction
    {
        public override object Invoke(object[] args)
        {
            if (args[0] == null || args[0] is DBNull) return DBNull.Value;
            return Convert.ToString(args[0], Globalization.CultureInfo.InvariantCulture).ToUpperInvariant();
        }
    }

    /// <summary>X LIKE Y, case-insensitive for all letters ('%' any text, '_' one character).</summary>
    [SqliteFunction(Name = "LIKE", Arguments = 2, FuncType = FunctionType.Scalar)]
    class UnicodeLike : SqliteFunction
    {
        static readonly Dictionary<string, Regex> Cache = new Dictionary<string, Regex>();

        public override object Invoke(object[] args)
        {
            // SQLite calls like(pattern, text[, escape]).
            if (args[0] is DBNull || args[1] is DBNull || args[0] == null || args[1] == null) return DBNull.Value;
            string escape = args.Length > 2 && !(args[2] is DBNull) ? Convert.ToString(args[2]) : null;
            return Pattern(Convert.ToString(args[0]), escape).IsMatch(Convert.ToString(args[1])) ? 1L : 0L;
        }

        static Regex Pattern(string like, string escape)
        {
            string key = (escape ?? "") + "\u0001" + like;
            lock (Cache)
            {
                Regex regex;
                if (Cache.TryGetValue(key, out regex)) return regex;
                var sb = new StringBuilder("^");
                for (int i = 0; i < like.Length; i++)
                {
                    char c = like[i];
                    if (escape != null && escape.Length == 1 && c == escape[0] && i + 1 < like.Length)
                        sb.Append(Regex.Escape(like[++i].ToString()));
                    else if (c == '%') sb.Append(".*");
                    else if (c == '_') sb.Append('.');
                    else sb.Append(Regex.Escape(c.ToString()));
                }
                sb.Append('$');
                regex = new Regex(sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.CultureInvariant | RegexOptions.Singleline);
                if (Cache.Count > 500) Cache.Clear();
                Cache[key] = regex;
                return regex;
            }
        }
    }

    /// <summary>X LIKE Y ESCAPE Z.</summary>
    [SqliteFunction(Name = "LIKE", Arguments = 3, FuncType = FunctionType.Scalar)]
    sealed class UnicodeLikeEscape : UnicodeLike { }
}
