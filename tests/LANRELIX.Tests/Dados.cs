using System;
using System.Globalization;
using System.IO;
using System.Threading;
using LANRELIX.Business;
using LANRELIX.Objects;
using Geral = LANRELIX.Business.Geral;
using OleDBDatabase = LANRELIX.Objects.Database.OleDBDatabase;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

namespace LANRELIX.Tests
{
	/// <summary>
	/// A new data file made from the program's schema script, set as the current database.
	/// </summary>
	static class Dados
	{
		static Dados()
		{
			// Starts Mono's timer thread now: the runner's exit watchdog would start it while the
			// runtime shuts down, which Mono 6.8 sometimes aborts on.
			System.Threading.Tasks.Task.Delay(1).Wait();
		}

		public static string Novo(bool comSchema = true)
		{
			Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
			string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Teste.mdb");
			File.WriteAllBytes(file, new byte[0]);
			Geral.DatabaseInfo = new OleDBDatabase("Microsoft.Jet.OLEDB.4.0", file, "");
			if (comSchema)
			{
				LANRELIX.Business.Database db = new LANRELIX.Business.Database(Geral.DatabaseInfo);
				db.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AgendaLANRELIX.sql"));
				db.ExecuteNonQuery();
			}
			return file;
		}

		public static Contato Contato(string nome, uint codigo = 0)
		{
			return new Contato { Nome = nome, Codigo = codigo };
		}

		public static uint Inserir(string nome)
		{
			Contato item = Contato(nome);
			new Contatos().Insert(ref item);
			return item.Codigo;
		}
	}
}
