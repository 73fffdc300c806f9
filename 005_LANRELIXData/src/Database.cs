/*
 * Wraps one OleDb connection and one current command for the data classes: callers set
 * CommandText, add parameters with Create_Parameter, then call Execute to fill a DataSet or
 * ExecuteNonQuery to write. Execute opens the connection when closed and closes it afterwards.
 * ExecuteNonQuery does the same while Geral.AutoCommit is true; otherwise it hands its command to
 * Geral.TransactionDatabase, whose nested subclass keeps a connection open with a transaction and
 * refuses queries. Both constructors throw unless the entry assembly has this assembly's public
 * key token.
 */
namespace LANRELIX.Data
{
	using Microsoft.VisualBasic.CompilerServices;
	using static LANRELIX.Objects.Database;
	using System;
	using System.Data;
	using System.Data.Common;
	using System.Data.OleDb;
	using System.Reflection;

	public class Database
	{
		/// <summary>
		/// Built by Geral.BeginTransaction; its constructor opens the connection and begins the
		/// transaction, and both stay so until Geral commits, rolls back or cancels.
		/// </summary>
		public class TransactionDatabase : Database
		{
			private OleDbTransaction _Transaction;

			public OleDbTransaction Transaction
			{
				get
				{
					return this._Transaction;
				}
				set
				{
					this._Transaction = value;
				}
			}

			public TransactionDatabase(OleDBDatabase DatabaseInfo) : base(DatabaseInfo)
			{
				unchecked
				{
					base.Connection.Open();
					this.Transaction = base.Connection.BeginTransaction();
				}
			}

			/// <summary>
			/// Queries are refused, so only writes run inside the transaction.
			/// </summary>
			public override DataSet Execute()
			{
				unchecked
				{
					throw new Exception("Operação não disponível em uma transação.");
				}
			}

			public override int ExecuteNonQuery()
			{
				unchecked
				{
					try
					{
						// The command arrived through the Command setter and already uses this
						// connection, so it must also be enlisted in the open transaction.
						base.Command.Transaction = this.Transaction;
						return base.Command.ExecuteNonQuery();
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						throw;
					}
				}
			}
		}

		private OleDbConnection _Connection;

		private OleDbCommand _Command;

		public OleDbConnection Connection
		{
			get
			{
				return this._Connection;
			}
		}

		public OleDbCommand Command
		{
			get
			{
				return this._Command;
			}
			set
			{
				// Rebinds any assigned command to this object's connection; this is how a command
				// built on a data class's Database ends up on the transaction connection.
				this._Command = value;
				this._Command.Connection = this.Connection;
			}
		}

		public string CommandText
		{
			get
			{
				return this.Command.CommandText;
			}
			set
			{
				// Each new text starts a fresh command and discards parameters added for the
				// previous statement, so CommandText must be set before Create_Parameter.
				this.Command = this.Connection.CreateCommand();
				this.Command.CommandType = CommandType.Text;
				this.Command.CommandText = value;
			}
		}

		/// <summary>
		/// this() runs first, creating the connection and command and checking the key token, so a
		/// mismatch throws before DatabaseInfo is read.
		/// </summary>
		public Database(OleDBDatabase DatabaseInfo) : this()
		{
			unchecked
			{
				try
				{
					if (DatabaseInfo != null)
					{
						this.Connection.ConnectionString = "Provider=" + DatabaseInfo.Provider + ";Data Source=" + DatabaseInfo.Filename + ";Jet OLEDB:Database Password=" + DatabaseInfo.Password + ";";
					}
					else
					{
						throw new Exception("Informações de banco de dados não inicializadas.");
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public Database()
		{
			this._Connection = new OleDbConnection();
			this._Command = new OleDbCommand();
			byte[] executingAssembly = Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken();
			byte[] entryAssembly = Assembly.GetEntryAssembly().GetName().GetPublicKeyToken();
			if (executingAssembly.Length != entryAssembly.Length)
			{
				throw new ApplicationException("Acesso negado.");
			}
			int last = checked(executingAssembly.Length - 1);
			int i = 0;
			while (i <= last)
			{
				if (executingAssembly[i] == entryAssembly[i])
				{
					i = checked(i + 1);
				}
				else
				{
					throw new ApplicationException("Acesso negado.");
				}
			}
		}

		public void Create_Parameter(string Name, object Value, DbType Type)
		{
			unchecked
			{
				OleDbParameter oleDbParameter = new OleDbParameter(Name, Value);
				// Setting DbType after construction overrides the type OleDbParameter infers from
				// Value.
				oleDbParameter.DbType = Type;
				this.Command.Parameters.Add(oleDbParameter);
			}
		}

		public void Create_Parameter(string Name, object Value)
		{
			unchecked
			{
				// AddWithValue infers the parameter type from Value, which lets DBNull be passed.
				this.Command.Parameters.AddWithValue(Name, Value);
			}
		}

		public virtual DataSet Execute()
		{
			unchecked
			{
				try
				{
					OleDbDataAdapter oleDbDataAdapter = new OleDbDataAdapter();
					DataSet dataSet = new DataSet();
					// The connection may already be open, so it is opened only when closed, and it
					// is closed again once the fill is done or has failed.
					if (this.Connection.State == ConnectionState.Closed)
					{
						this.Connection.Open();
					}
					oleDbDataAdapter.SelectCommand = this.Command;
					oleDbDataAdapter.Fill(dataSet);
					this.Connection.Close();
					return dataSet;
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					this.Connection.Close();
					throw;
				}
			}
		}

		public virtual int ExecuteNonQuery()
		{
			unchecked
			{
				int result;
				try
				{
					// While a transaction is open the command is passed on and left on the
					// transaction connection, which stays open after the write.
					if (Geral.AutoCommit)
					{
						if (this.Connection.State == ConnectionState.Closed)
						{
							this.Connection.Open();
						}
						result = this.Command.ExecuteNonQuery();
						this.Connection.Close();
					}
					else
					{
						Geral.TransactionDatabase.Command = this.Command;
						result = Geral.TransactionDatabase.ExecuteNonQuery();
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					// A failed auto-commit write closes the connection it opened.
					this.Connection.Close();
					throw;
				}
				return result;
			}
		}
	}
}
