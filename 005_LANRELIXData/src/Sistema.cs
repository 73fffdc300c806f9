/*
 * Reads, inserts and deletes rows of the Sistema table, keyed by a one-byte code, through one
 * Database object opened on the current Geral.DatabaseInfo. Each method sets the command text on
 * that shared object, adds its @PRMn parameters and runs it. The constructor refuses to build the
 * object unless the entry assembly carries the same public key token as this one. Failures pass
 * through unchanged after being recorded for the Visual Basic runtime.
 */
namespace LANRELIX.Data
{
	using Microsoft.VisualBasic.CompilerServices;
	using System;
	using System.Data;
	using System.Reflection;

	/// <summary>
	/// The Sistema table: the row that names the system and version a data file belongs to.
	/// </summary>
	public class Sistema
	{
		/// <summary>
		/// Shared by every method, so each call sets its own command text and parameters before it
		/// runs.
		/// </summary>
		private Database _Database;

		public Sistema()
		{
			this._Database = new Database(Geral.DatabaseInfo);
			// Both tokens are compared byte by byte. A length mismatch is rejected first, so the
			// loop never indexes past the shorter array.
			byte[] executingAssembly = Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken();
			byte[] entryAssembly = Assembly.GetEntryAssembly().GetName().GetPublicKeyToken();
			if (executingAssembly.Length != entryAssembly.Length)
			{
				throw new ApplicationException("Acesso negado.");
			}
			for (int i = 0; i <= executingAssembly.Length - 1; i++)
			{
				if (executingAssembly[i] != entryAssembly[i])
				{
					throw new ApplicationException("Acesso negado.");
				}
			}
		}

		public DataSet GetByCodigo(byte Value)
		{
			try
			{
				// Codigo is a byte, so only codes 0 to 255 can be looked up.
				this._Database.CommandText = "SELECT * FROM Sistema WHERE Codigo=@PRM1";
				this._Database.Create_Parameter("@PRM1", Value, DbType.Byte);
				return this._Database.Execute();
			}
			catch (Exception ex)
			{
				// Records the exception in the Visual Basic Err state, then rethrows it with its
				// stack intact.
				ProjectData.SetProjectError(ex);
				throw;
			}
		}

		/// <summary>
		/// The values have no column list, so they follow the table's column order.
		/// </summary>
		public void Insert(ref LANRELIX.Objects.Sistema Item)
		{
			try
			{
				// The seven values go in as Codigo, Nome, the three version parts, Developer and
				// Registro, matching the parameters below.
				this._Database.CommandText = "INSERT INTO Sistema VALUES (@PRM1,@PRM2,@PRM3,@PRM4,@PRM5,@PRM6,@PRM7)";
				this._Database.Create_Parameter("@PRM1", Item.Codigo, DbType.Byte);
				this._Database.Create_Parameter("@PRM2", Item.Nome, DbType.String);
				this._Database.Create_Parameter("@PRM3", Item.Version_Major, DbType.String);
				this._Database.Create_Parameter("@PRM4", Item.Version_Minor, DbType.String);
				this._Database.Create_Parameter("@PRM5", Item.Version_Revision, DbType.String);
				this._Database.Create_Parameter("@PRM6", Item.Developer, DbType.String);
				this._Database.Create_Parameter("@PRM7", Item.Registro, DbType.String);
				this._Database.ExecuteNonQuery();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				throw;
			}
		}

		public void Delete(byte Codigo)
		{
			try
			{
				// Uses Jet's DELETE * FROM form, which the OleDb layer rewrites for SQLite.
				this._Database.CommandText = "DELETE * FROM Sistema WHERE Codigo=@PRM1";
				this._Database.Create_Parameter("@PRM1", Codigo, DbType.Byte);
				this._Database.ExecuteNonQuery();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				throw;
			}
		}
	}
}
