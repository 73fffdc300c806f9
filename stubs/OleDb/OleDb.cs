// Stand-in for Microsoft Jet's OLE DB provider, which can't be had here: the System.Data.OleDb
// classes, with only the members that LANRELIX.Data calls, handing the work on to SQLite through
// Mono.Data.Sqlite. They speak the Jet dialect of the program's SQL: SELECT TOP n, DELETE * FROM,
// LIKE with %, _, [list] and [!list] regardless of case, named @PRMn parameters and transactions.
// Data Source names the file, which must exist, as with Jet; the Jet password is not checked.
namespace System.Data.OleDb
{
	using System.Collections.Generic;
	using System.Data.Common;
	using System.IO;
	using System.Text;
	using System.Text.RegularExpressions;
	using Mono.Data.Sqlite;

	public class OleDbConnection
	{
		private SqliteConnection _Sqlite;

		static OleDbConnection()
		{
			SqliteFunction.RegisterFunction(typeof(JetLike));
			SqliteFunction.RegisterFunction(typeof(JetCollation));
		}

		public string ConnectionString { get; set; }

		public ConnectionState State
		{
			get { return _Sqlite == null ? ConnectionState.Closed : _Sqlite.State; }
		}

		internal SqliteConnection Sqlite { get { return _Sqlite; } }

		public void Open()
		{
			DbConnectionStringBuilder settings = new DbConnectionStringBuilder { ConnectionString = ConnectionString };
			string file = ((string)settings["Data Source"]).Replace('\\', Path.DirectorySeparatorChar);
			if (!File.Exists(file))
			{
				throw new FileNotFoundException("Could not find file '" + file + "'.", file);
			}
			_Sqlite = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file }.ConnectionString);
			_Sqlite.Open();
		}

		public void Close()
		{
			if (_Sqlite != null)
			{
				_Sqlite.Dispose();
				_Sqlite = null;
			}
		}

		public OleDbCommand CreateCommand()
		{
			return new OleDbCommand { Connection = this };
		}

		public OleDbTransaction BeginTransaction()
		{
			return new OleDbTransaction(_Sqlite.BeginTransaction());
		}
	}

	public class OleDbTransaction
	{
		internal readonly SqliteTransaction Sqlite;

		internal OleDbTransaction(SqliteTransaction transaction)
		{
			Sqlite = transaction;
		}

		public void Commit()
		{
			Sqlite.Commit();
		}

		public void Rollback()
		{
			Sqlite.Rollback();
		}
	}

	public class OleDbParameter
	{
		public OleDbParameter(string name, object value)
		{
			ParameterName = name;
			Value = value;
		}

		internal string ParameterName { get; set; }
		internal object Value { get; set; }
		public DbType? DbType { get; set; }
	}

	public class OleDbParameterCollection : List<OleDbParameter>
	{
		public OleDbParameter AddWithValue(string name, object value)
		{
			OleDbParameter parameter = new OleDbParameter(name, value);
			Add(parameter);
			return parameter;
		}
	}

	public class OleDbCommand
	{
		private readonly OleDbParameterCollection _Parameters = new OleDbParameterCollection();

		public OleDbConnection Connection { get; set; }
		public OleDbTransaction Transaction { get; set; }
		public CommandType CommandType { get; set; }
		public string CommandText { get; set; }
		public OleDbParameterCollection Parameters { get { return _Parameters; } }

		public int ExecuteNonQuery()
		{
			return ToSqlite().ExecuteNonQuery();
		}

		/// <summary>
		/// The same command for SQLite: Jet's TOP and DELETE * rewritten, the parameters bound.
		/// </summary>
		internal SqliteCommand ToSqlite()
		{
			string sql = Regex.Replace(CommandText, @"^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase);
			Match top = Regex.Match(sql, @"^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
			if (top.Success)
			{
				sql = "SELECT " + top.Groups[2].Value + " LIMIT " + top.Groups[1].Value;
			}
			SqliteCommand command = new SqliteCommand(sql, Connection.Sqlite);
			if (Transaction != null)
			{
				command.Transaction = Transaction.Sqlite;
			}
			foreach (OleDbParameter parameter in _Parameters)
			{
				SqliteParameter sqlite = new SqliteParameter(parameter.ParameterName, parameter.Value);
				if (parameter.DbType.HasValue)
				{
					sqlite.DbType = parameter.DbType.Value;
				}
				command.Parameters.Add(sqlite);
			}
			return command;
		}
	}

	public class OleDbDataAdapter
	{
		public OleDbCommand SelectCommand { get; set; }

		public int Fill(DataSet dataSet)
		{
			return new SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(dataSet);
		}
	}

	/// <summary>
	/// Jet's text order in place of SQLite's NOCASE, which the schema gives the names: case
	/// ignored, and an accented letter beside its plain one.
	/// </summary>
	[SqliteFunction(Name = "NOCASE", FuncType = FunctionType.Collation)]
	internal class JetCollation : SqliteFunction
	{
		public override int Compare(string param1, string param2)
		{
			return string.Compare(param1, param2, StringComparison.InvariantCultureIgnoreCase);
		}
	}

	/// <summary>
	/// Jet's LIKE in place of SQLite's: like(pattern, text) is "text LIKE pattern". % is any run of
	/// characters, _ one character, [list] one of the list and [!list] none of it, case ignored.
	/// </summary>
	[SqliteFunction(Name = "like", Arguments = 2, FuncType = FunctionType.Scalar)]
	internal class JetLike : SqliteFunction
	{
		public override object Invoke(object[] args)
		{
			if (args[0] is DBNull || args[1] is DBNull)
			{
				return DBNull.Value;
			}
			StringBuilder regex = new StringBuilder("^");
			string pattern = Convert.ToString(args[0]);
			for (int i = 0; i < pattern.Length; i++)
			{
				char c = pattern[i];
				int close = c == '[' ? pattern.IndexOf(']', i + 1) : -1;
				if (c == '%')
				{
					regex.Append(".*");
				}
				else if (c == '_')
				{
					regex.Append('.');
				}
				else if (close > i)
				{
					string list = pattern.Substring(i + 1, close - i - 1);
					bool negated = list.StartsWith("!");
					regex.Append(negated ? "[^" : "[").Append(list.Substring(negated ? 1 : 0).Replace("\\", "\\\\").Replace("^", "\\^").Replace("[", "\\[")).Append(']');
					i = close;
				}
				else
				{
					regex.Append(Regex.Escape(c.ToString()));
				}
			}
			regex.Append('$');
			return Regex.IsMatch(Convert.ToString(args[1]), regex.ToString(), RegexOptions.IgnoreCase | RegexOptions.CultureInvariant | RegexOptions.Singleline) ? 1 : 0;
		}
	}
}
