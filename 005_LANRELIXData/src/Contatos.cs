/*
 * Reads and writes rows of the Contatos table through one Database object created in the
 * constructor, which also refuses to finish unless the entry assembly carries this assembly's
 * public key token. Every method sets CommandText first, which gives the Database a fresh command,
 * then adds parameters in placeholder order and calls Execute for queries or ExecuteNonQuery for
 * writes. Queries return a filled DataSet; writes reach the file at once while Geral.AutoCommit is
 * true, or go into the open transaction otherwise. Name searches build LIKE patterns with
 * Geral.Texto_Pesquisa so accented and plain letters match alike.
 */
namespace LANRELIX.Data
{
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	using LANRELIX.Objects;
	using System;
	using System.Data;
	using System.Reflection;

	public class Contatos
	{
		private const string TABLE_NAME = "Contatos";

		private const int COUNT_HISTORICO = 50;

		private const int COUNT_FAVORITOS = 50;

		private Database _Database;

		public Contatos()
		{
			// Database throws when Geral.DatabaseInfo is null, so DatabaseInfo must be set before
			// any Contatos is built.
			this._Database = new Database(Geral.DatabaseInfo);
			// Compares the public key tokens of this assembly and of the entry assembly byte by
			// byte; a different length or any differing byte throws ApplicationException.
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

		public DataSet GetLastByCodigo()
		{
			unchecked
			{
				try
				{
					// Ordering by Codigo descending makes the one returned row the one with the
					// highest code.
					this._Database.CommandText = "SELECT TOP 1 * FROM Contatos ORDER BY Codigo DESC";
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					// SetProjectError records the exception in the Visual Basic Err state, and
					// throw rethrows it with its stack trace kept; every method here follows this
					// pattern.
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public DataSet GetByCodigo(uint Value)
		{
			unchecked
			{
				try
				{
					this._Database.CommandText = "SELECT * FROM Contatos WHERE Codigo=@PRM1";
					this._Database.Create_Parameter("@PRM1", Value, DbType.UInt32);
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public DataSet GetByNome(string Value)
		{
			unchecked
			{
				try
				{
					// Value reaches LIKE as given, so the caller supplies any wildcards; without
					// them only the whole name matches.
					this._Database.CommandText = "SELECT * FROM Contatos WHERE Nome LIKE @PRM1";
					this._Database.Create_Parameter("@PRM1", Value, DbType.String);
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public DataSet GetByLetra(string Letra)
		{
			unchecked
			{
				try
				{
					string sql = "SELECT * FROM Contatos ";
					string value = string.Empty;
					// Any Letra but "*" lists names starting with that letter or its accented
					// forms; "*" lists names whose first character is none of A to Z or their
					// accented forms.
					if (Operators.CompareString(Letra, "*", false) != 0)
					{
						sql += "WHERE Contatos.Nome LIKE @PRM1 ";
						value = Geral.Texto_Pesquisa(Letra);
						// Drops the leading "%" so the pattern anchors at the start of the name:
						// "A" gives "%[A,Á,À,Â,Ã]%", 13 characters, and Mid from position 2 for 12
						// leaves "[A,Á,À,Â,Ã]%".
						value = Strings.Mid(value, 2, value.Length - 1);
					}
					else
					{
						sql += "WHERE Contatos.Nome NOT LIKE @PRM1 ";
						// Stripping brackets, commas and "%" from the expanded alphabet leaves a
						// flat run such as "AÁÀÂÃBCÇD…", each letter followed by its accented
						// forms.
						string letters = Geral.Texto_Pesquisa("ABCDEFGHIJKLMNOPQRSTUVWXYZ").Replace("[", string.Empty).Replace("]", string.Empty).Replace(",", string.Empty).Replace("%", string.Empty);
						value = "[";
						for (int i = 0; i < letters.Length; i++)
						{
							char c = letters[i];
							value = value + c.ToString() + ",";
						}
						// Left drops the comma after the last character and "]%" closes the set,
						// giving "[A,Á,À,Â,Ã,B,C,Ç,…,Z]%" for NOT LIKE.
						value = Strings.Left(value, value.Length - 1) + "]%";
					}
					sql += "ORDER BY Contatos.Nome";
					this._Database.CommandText = sql;
					this._Database.Create_Parameter("@PRM1", value, DbType.String);
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public DataSet GetAll()
		{
			unchecked
			{
				try
				{
					this._Database.CommandText = "SELECT * FROM Contatos ORDER BY Contatos.Nome";
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public DataSet Search(string Value)
		{
			unchecked
			{
				try
				{
					this._Database.CommandText = "SELECT * FROM Contatos WHERE Contatos.Nome LIKE @PRM1 ORDER BY Contatos.Nome";
					// Each space becomes "%", so the words must appear in the name in the given
					// order with anything between them: "Jo Silva" matches "João da Silva".
					this._Database.Create_Parameter("@PRM1", Strings.Replace(Geral.Texto_Pesquisa(Value), Strings.Space(1), "%", 1, -1, CompareMethod.Binary), DbType.String);
					return this._Database.Execute();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public void Insert(ref Contato Item)
		{
			unchecked
			{
				try
				{
					// VALUES names no columns, so the sixteen parameters must follow the table's
					// column order; OleDb also binds parameters by position, not by name.
					this._Database.CommandText = "INSERT INTO Contatos VALUES (@PRM1,@PRM2,@PRM3,@PRM4,@PRM5,@PRM6,@PRM7,@PRM8,@PRM9,@PRM10,@PRM11,@PRM12,@PRM13,@PRM14,@PRM15,@PRM16)";
					this._Database.Create_Parameter("@PRM1", Item.Codigo, DbType.UInt32);
					this._Database.Create_Parameter("@PRM2", Item.Nome, DbType.String);
					this._Database.Create_Parameter("@PRM3", Item.Telefone, DbType.String);
					this._Database.Create_Parameter("@PRM4", Item.Email, DbType.String);
					this._Database.Create_Parameter("@PRM5", Item.Tipo, DbType.Byte);
					this._Database.Create_Parameter("@PRM6", Item.CNPJCPF, DbType.String);
					this._Database.Create_Parameter("@PRM7", Item.IERG, DbType.String);
					// A DataNascimento equal to DateTime.MinValue is stored as a database null;
					// this overload lets the parameter type be inferred from the value.
					this._Database.Create_Parameter("@PRM8", Interaction.IIf(DateTime.Compare(Item.DataNascimento, DateTime.MinValue) == 0, DBNull.Value, Item.DataNascimento));
					this._Database.Create_Parameter("@PRM9", Item.Endereco, DbType.String);
					this._Database.Create_Parameter("@PRM10", Item.Numero, DbType.String);
					this._Database.Create_Parameter("@PRM11", Item.Cidade, DbType.String);
					this._Database.Create_Parameter("@PRM12", Item.Bairro, DbType.String);
					this._Database.Create_Parameter("@PRM13", Item.UF, DbType.String);
					this._Database.Create_Parameter("@PRM14", Item.CEP, DbType.String);
					this._Database.Create_Parameter("@PRM15", Item.Site, DbType.String);
					this._Database.Create_Parameter("@PRM16", Item.Observacoes, DbType.String);
					this._Database.ExecuteNonQuery();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public void Update(uint Codigo, ref Contato Item)
		{
			unchecked
			{
				try
				{
					// Codigo selects the row while Item.Codigo is written into it, so one call can
					// also change a contact's code; @PRM17 is added last to match its position.
					this._Database.CommandText = "UPDATE Contatos SET Codigo=@PRM1, Nome=@PRM2, Telefone=@PRM3, Email=@PRM4, Tipo=@PRM5, CNPJCPF=@PRM6, IERG=@PRM7, DataNascimento=@PRM8, Endereco=@PRM9, Numero=@PRM10, Cidade=@PRM11, Bairro=@PRM12, UF=@PRM13, CEP=@PRM14, Site=@PRM15, Observacoes=@PRM16 WHERE Codigo=@PRM17";
					this._Database.Create_Parameter("@PRM1", Item.Codigo, DbType.UInt32);
					this._Database.Create_Parameter("@PRM2", Item.Nome, DbType.String);
					this._Database.Create_Parameter("@PRM3", Item.Telefone, DbType.String);
					this._Database.Create_Parameter("@PRM4", Item.Email, DbType.String);
					this._Database.Create_Parameter("@PRM5", Item.Tipo, DbType.Byte);
					this._Database.Create_Parameter("@PRM6", Item.CNPJCPF, DbType.String);
					this._Database.Create_Parameter("@PRM7", Item.IERG, DbType.String);
					this._Database.Create_Parameter("@PRM8", Interaction.IIf(DateTime.Compare(Item.DataNascimento, DateTime.MinValue) == 0, DBNull.Value, Item.DataNascimento));
					this._Database.Create_Parameter("@PRM9", Item.Endereco, DbType.String);
					this._Database.Create_Parameter("@PRM10", Item.Numero, DbType.String);
					this._Database.Create_Parameter("@PRM11", Item.Cidade, DbType.String);
					this._Database.Create_Parameter("@PRM12", Item.Bairro, DbType.String);
					this._Database.Create_Parameter("@PRM13", Item.UF, DbType.String);
					this._Database.Create_Parameter("@PRM14", Item.CEP, DbType.String);
					this._Database.Create_Parameter("@PRM15", Item.Site, DbType.String);
					this._Database.Create_Parameter("@PRM16", Item.Observacoes, DbType.String);
					this._Database.Create_Parameter("@PRM17", Codigo, DbType.UInt32);
					this._Database.ExecuteNonQuery();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public void Delete(uint Codigo)
		{
			unchecked
			{
				try
				{
					// A Codigo with no row affects nothing and raises no error, since the affected
					// count is dropped.
					this._Database.CommandText = "DELETE * FROM Contatos WHERE Codigo=@PRM1";
					this._Database.Create_Parameter("@PRM1", Codigo, DbType.UInt32);
					this._Database.ExecuteNonQuery();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					throw;
				}
			}
		}

		public void DeleteAll()
		{
			unchecked
			{
				try
				{
					// Removes every contact; while a transaction is open, RollBack undoes it.
					this._Database.CommandText = "DELETE * FROM Contatos";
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
}
