/*
 * Holds process-wide data-access state shared by every Database: the connection details, the
 * auto-commit flag and the single transaction object. BeginTransaction opens a TransactionDatabase
 * and clears AutoCommit, which makes each Database.ExecuteNonQuery route its command there until
 * Commit or RollBack closes that connection and sets AutoCommit again. Commit and RollBack throw
 * unless a transaction is open, and BeginTransaction throws if one already is. Texto_Pesquisa and
 * Texto_Puro map accented vowels, C and N for name searches, and MD5 hashes a string to lowercase
 * hex.
 */
namespace LANRELIX.Data
{
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;
	using static LANRELIX.Objects.Database;
	using System;
	using System.Security.Cryptography;
	using System.Text;

	[StandardModule]
	public sealed partial class Geral
	{
		/// <summary>
		/// Must be set before any Database is built from it; Database throws when it is null.
		/// </summary>
		private static OleDBDatabase _DatabaseInfo;

		private static Database.TransactionDatabase _TransactionDatabase;

		/// <summary>
		/// True means each write runs and persists on its own connection; false while a transaction
		/// is open.
		/// </summary>
		private static bool _AutoCommit = true;

		private static LANRELIX.Functions.Geral _Functions = new LANRELIX.Functions.Geral();

		public static OleDBDatabase DatabaseInfo
		{
			get
			{
				return Geral._DatabaseInfo;
			}
			set
			{
				Geral._DatabaseInfo = value;
			}
		}

		public static Database.TransactionDatabase TransactionDatabase
		{
			get
			{
				return Geral._TransactionDatabase;
			}
		}

		public static bool AutoCommit
		{
			get
			{
				return Geral._AutoCommit;
			}
		}

		public static void BeginTransaction()
		{
			unchecked
			{
				if (Geral.AutoCommit)
				{
					// The new object opens its connection and begins the transaction at once.
					Geral._TransactionDatabase = new Database.TransactionDatabase(Geral.DatabaseInfo);
					Geral._AutoCommit = false;
				}
				else
				{
					throw new Exception("Operação não permitida no estado atual.");
				}
			}
		}

		public static void Commit()
		{
			unchecked
			{
				if (!Geral._AutoCommit)
				{
					// If Commit throws, AutoCommit stays false and the connection open, so
					// RollBack or CancelTransaction can still follow; after success the object is
					// kept until the next BeginTransaction replaces it.
					Geral._TransactionDatabase.Transaction.Commit();
					Geral._TransactionDatabase.Connection.Close();
					Geral._AutoCommit = true;
				}
				else
				{
					throw new Exception("Operação não permitida no estado atual.");
				}
			}
		}

		public static void RollBack()
		{
			unchecked
			{
				if (!Geral._AutoCommit)
				{
					try
					{
						Geral._TransactionDatabase.Transaction.Rollback();
						Geral._TransactionDatabase.Connection.Close();
						Geral._AutoCommit = true;
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						// A failed rollback still resets the state through CancelTransaction, so a
						// new transaction can begin, and the error is then rethrown.
						Geral.CancelTransaction();
						throw;
					}
				}
				else
				{
					throw new Exception("Operação não permitida no estado atual.");
				}
			}
		}

		/// <summary>
		/// Drops the transaction without committing it: its connection is closed if open, which
		/// discards its writes, and AutoCommit is true again.
		/// </summary>
		public static void CancelTransaction()
		{
			if (Geral._TransactionDatabase != null && Geral._TransactionDatabase.Connection.State != System.Data.ConnectionState.Closed)
			{
				Geral._TransactionDatabase.Connection.Close();
			}
			Geral._TransactionDatabase = null;
			Geral._AutoCommit = true;
		}

		public static DateTime DataHora()
		{
			// Local machine time, not UTC.
			return DateTime.Now;
		}

		public static LANRELIX.Functions.Geral Functions
		{
			get
			{
				return Geral._Functions;
			}
		}

		/// <summary>
		/// Builds a LIKE pattern in which each vowel, C or N matches its accented forms too,
		/// keeping the lower case of the input character; other characters pass unchanged. "São"
		/// becomes "%S[a,á,à,â,ã][o,ó,ò,ô,õ]%". A null Texto throws; an empty one
		/// gives "%%", which matches every name.
		/// </summary>
		public static string Texto_Pesquisa(string Texto)
		{
			unchecked
			{
				string result = null;
				string replacement = null;
				for (int i = 0; i < Texto.Length; i++)
				{
					char c = Texto[i];
					replacement = null;
					if (Strings.InStr("AÁÀÂÃ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[A,Á,À,Â,Ã]";
					}
					else if (Strings.InStr("EÉÈÊ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[E,É,È,Ê]";
					}
					else if (Strings.InStr("IÍÌÎ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[I,Í,Ì,Î]";
					}
					else if (Strings.InStr("OÓÒÔÕ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[O,Ó,Ò,Ô,Õ]";
					}
					else if (Strings.InStr("UÚÙÛÜ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[U,Ú,Ù,Û,Ü]";
					}
					else if (Strings.InStr("CÇ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[C,Ç]";
					}
					else if (Strings.InStr("NÑ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "[N,Ñ]";
					}
					// CompareString counts null as equal to an empty string; here it tests that no
					// group matched.
					if (Operators.CompareString(replacement, null, false) == 0)
					{
						replacement = Conversions.ToString(c);
					}
					else if (char.IsLower(c))
					{
						replacement = replacement.ToLower();
					}
					result += replacement;
				}
				return "%" + result + "%";
			}
		}

		/// <summary>
		/// Replaces each vowel, Ç and Ñ, accented or not, by its base letter, keeping case, and
		/// passes other characters through: "São João" gives "Sao Joao". Each character is
		/// upper-cased to find its group, so "ã" matches "AÁÀÂÃ" and is lowered back to "a". A null
		/// Texto throws; an empty one returns null, not an empty string.
		/// </summary>
		public static string Texto_Puro(string Texto)
		{
			unchecked
			{
				string result = null;
				string replacement = null;
				for (int i = 0; i < Texto.Length; i++)
				{
					char c = Texto[i];
					replacement = null;
					if (Strings.InStr("AÁÀÂÃ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "A";
					}
					else if (Strings.InStr("EÉÈÊ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "E";
					}
					else if (Strings.InStr("IÍÌÎ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "I";
					}
					else if (Strings.InStr("OÓÒÔÕ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "O";
					}
					else if (Strings.InStr("UÚÙÛÜ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "U";
					}
					else if (Strings.InStr("CÇ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "C";
					}
					else if (Strings.InStr("NÑ", Conversions.ToString(c).ToUpper(), CompareMethod.Binary) > 0)
					{
						replacement = "N";
					}
					if (Operators.CompareString(replacement, null, false) == 0)
					{
						replacement = Conversions.ToString(c);
					}
					else if (char.IsLower(c))
					{
						replacement = replacement.ToLower();
					}
					result += replacement;
				}
				return result;
			}
		}

		public static string MD5(string Value)
		{
			unchecked
			{
				try
				{
					// Value is turned into bytes with Encoding.Default, so the hash of non-ASCII
					// text depends on that encoding, and a null Value throws; the result is 32
					// lowercase hex digits without dashes.
					MD5CryptoServiceProvider md5Provider = new MD5CryptoServiceProvider();
					byte[] bytes = Encoding.Default.GetBytes(Value);
					return Strings.Replace(BitConverter.ToString(md5Provider.ComputeHash(bytes)), "-", "", 1, -1, CompareMethod.Binary).ToLower();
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
