/*
 * Tests the business Geral helpers and the objects around them on a fresh data file. The
 * transaction tests cover the transaction state: begin, commit, rollback and cancel, and which
 * calls each state refuses. Other tests cover the raw Database command runner, the system check
 * against the Sistema row, Sistema inserts and their validation messages, and the accent-aware
 * text helpers. The rest cover the XML round trip of connection settings and how the objects trim
 * and show their text.
 */
using System;
using System.Data;
using System.IO;
using LANRELIX.Objects;
using Xunit;
using Geral = LANRELIX.Business.Geral;
using DatabaseException = LANRELIX.Objects.Geral.DatabaseException;

namespace LANRELIX.Tests
{
	public class GeralTests
	{
		[Fact]
		public void A_transaction_commits_its_writes_and_refuses_reads()
		{
			Dados.Novo();
			// BeginTransaction switches AutoCommit off until Commit, RollBack or
			// CancelTransaction.
			Geral.BeginTransaction();
			Assert.False(Geral.AutoCommit);
			// A second begin while one is open is refused.
			Assert.Throws<Exception>(() => Geral.BeginTransaction());
			Dados.Inserir("Ana");
			// The transaction's database accepts writes but refuses queries.
			Exception ex = Assert.Throws<Exception>(() => LANRELIX.Data.Geral.TransactionDatabase.Execute());
			Assert.Equal("Operação não disponível em uma transação.", ex.Message);
			// A new Contatos outside the transaction does not see the uncommitted Ana.
			Assert.Empty(new LANRELIX.Business.Contatos().GetAll().Tables[0].Rows);
			Geral.Commit();
			Assert.True(Geral.AutoCommit);
			// After the commit exactly one row is visible.
			Assert.Single(new LANRELIX.Business.Contatos().GetAll().Tables[0].Rows);
		}

		[Fact]
		public void RollBack_and_CancelTransaction_drop_the_writes()
		{
			Dados.Novo();
			Geral.BeginTransaction();
			Dados.Inserir("Ana");
			Geral.RollBack();
			Geral.BeginTransaction();
			Dados.Inserir("Bruno");
			// CancelTransaction drops Bruno's write and also clears TransactionDatabase, so
			// neither insert survives.
			Geral.CancelTransaction();
			Assert.True(Geral.AutoCommit);
			Assert.Null(LANRELIX.Data.Geral.TransactionDatabase);
			Assert.Empty(new LANRELIX.Business.Contatos().GetAll().Tables[0].Rows);
		}

		[Fact]
		public void Commit_and_RollBack_out_of_turn_are_refused()
		{
			Dados.Novo();
			// Without an open transaction, both Commit and RollBack fail with the same message.
			Assert.Equal("Operação não permitida no estado atual.", Assert.Throws<Exception>(() => Geral.Commit()).Message);
			Assert.Equal("Operação não permitida no estado atual.", Assert.Throws<Exception>(() => Geral.RollBack()).Message);
		}

		[Fact]
		public void Database_runs_any_command_with_parameters()
		{
			Dados.Novo();
			LANRELIX.Business.Database db = new LANRELIX.Business.Database(Geral.DatabaseInfo);
			db.CommandText = "INSERT INTO Contatos (Codigo, Nome) VALUES (@PRM1, @PRM2)";
			db.Create_Parameter("@PRM1", 5, DbType.UInt32);
			db.Create_Parameter("@PRM2", "Ana", DbType.String);
			Assert.Equal(1, db.ExecuteNonQuery());
			// TOP 1 is Jet syntax, and @PRM1 is created again for the new command.
			db.CommandText = "SELECT TOP 1 Nome FROM Contatos WHERE Codigo=@PRM1";
			db.Create_Parameter("@PRM1", 5, DbType.UInt32);
			Assert.Equal("Ana", db.Execute().Tables[0].Rows[0]["Nome"]);
		}

		[Fact]
		public void Verificar_BD_knows_this_system_only()
		{
			Dados.Novo();
			// The system name is compared without regard to case, while the version parts must
			// match exactly: "4" fails.
			Assert.True(Geral.Verificar_BD("agendalanrelix lite", "5", "0", "LANRELIX"));
			Assert.False(Geral.Verificar_BD("Outro Sistema", "5", "0", "LANRELIX"));
			Assert.False(Geral.Verificar_BD("AgendaLANRELIX Lite", "4", "0", "LANRELIX"));
			// Removing Sistema row 1 makes the same check fail.
			new LANRELIX.Business.Sistema().Delete(1);
			Assert.False(Geral.Verificar_BD("AgendaLANRELIX Lite", "5", "0", "LANRELIX"));

			// A file without the schema has no Sistema table, so the check throws a
			// DatabaseException with a general message instead of returning false.
			Dados.Novo(false);
			DatabaseException ex = Assert.Throws<DatabaseException>(() => Geral.Verificar_BD("AgendaLANRELIX Lite", "5", "0", "LANRELIX"));
			Assert.Equal("Erro ao acessar o banco de dados.", ex.Message);
		}

		[Fact]
		public void Sistema_inserts_a_complete_row_with_a_new_code()
		{
			Dados.Novo();
			LANRELIX.Business.Sistema sistema = new LANRELIX.Business.Sistema();
			// Code, name and developer are enough; the version fields keep their defaults.
			Sistema item = new Sistema { Codigo = 2, Nome = "Outro", Developer = "X" };
			sistema.Insert(ref item);
			Assert.Equal("Outro", sistema.GetByCodigo(2).Tables[0].Rows[0]["Nome"]);

			Sistema errado = new Sistema { Codigo = 1, Version_Major = "", Version_Minor = "", Version_Revision = "" };
			Exception ex = Assert.Throws<Exception>(() => sistema.Insert(ref errado));
			// Every failed check is listed in one message. Note "Erros: " has a trailing space
			// here, unlike the Contatos message.
			Assert.Equal("Erros: \r\nCódigo já existente.\r\nNome inválido.\r\nVersion Major inválida.\r\nVersion Minor inválida.\r\nVersion Revision inválida.\r\nDeveloper inválido.\r\n", ex.Message);
			errado = new Sistema { Nome = "Outro", Developer = "X" };
			// An unset code, 0, is reported as invalid.
			Assert.Equal("Erros: \r\nCódigo inválido.\r\n", Assert.Throws<Exception>(() => sistema.Insert(ref errado)).Message);
		}

		[Fact]
		public void Texto_Pesquisa_and_Texto_Puro_handle_accents_and_case()
		{
			// Each vowel becomes a bracketed list of its accented forms and other letters stay as
			// they are. The whole text is wrapped in %, so "" gives "%%".
			Assert.Equal("%S[a,á,à,â,ã][o,ó,ò,ô,õ] P[a,á,à,â,ã][u,ú,ù,û,ü]lx%", Geral.Texto_Pesquisa("São Paulx"));
			Assert.Equal("%%", Geral.Texto_Pesquisa(""));
			// Accents are removed letter by letter: ç to c, ã to a, ñ to n.
			Assert.Equal("Acao Nino", Geral.Texto_Puro("Ação Niño"));
			Assert.InRange(Geral.DataHora(), DateTime.Now.AddMinutes(-1), DateTime.Now.AddMinutes(1));
		}

		[Fact]
		public void OleDBDatabase_goes_to_XML_and_back_by_string_and_file()
		{
			// The & in the path and the angle brackets in the password exercise XML escaping.
			Database.OleDBDatabase info = new Database.OleDBDatabase("Microsoft.Jet.OLEDB.4.0", "C:\\A&B\\x.mdb", "<senha>");
			Database.OleDBDatabase lido = Database.OleDBDatabase.FromXML((string)info.ToXML(), Database.eInputType.XML_STRING);
			Assert.Equal(new[] { info.Provider, info.Filename, info.Password }, new[] { lido.Provider, lido.Filename, lido.Password });

			// Same round trip through a file, read back with XML_FILE.
			string file = Path.GetTempFileName();
			info.ToXMLFile(file);
			lido = Database.OleDBDatabase.FromXML(file, Database.eInputType.XML_FILE);
			Assert.Equal("<senha>", lido.Password);
			Assert.Equal("C:\\A&B\\x.mdb", lido.Filename);
		}

		[Fact]
		public void Objects_trim_their_text_and_show_their_name()
		{
			Contato contato = new Contato { Nome = "  Ana  " };
			Assert.Equal("Ana", contato.ToString());
			Assert.Equal("Sistema", new Sistema { Nome = " Sistema " }.ToString());
			Assert.Equal("Item", new DefaultItem("Item", 3).ToString());
			Assert.Equal("x", new LANRELIX.Objects.Geral.BusinessException("m", "x").RowID);
			// The Nome setter trims its value, so null is refused by throwing.
			Assert.Throws<NullReferenceException>(() => contato.Nome = null);
		}
	}
}
