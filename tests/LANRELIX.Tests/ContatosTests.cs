/*
 * Tests the Contatos business class against a fresh data file made by Dados.Novo. The tests cover
 * code numbering, read-back by code and name, and business checks gathered into one exception.
 * They also cover updates that change the code, deletes, the letter index and word search. Each
 * test starts by rebuilding the file, so no test depends on rows left by another.
 */
using System;
using System.Data;
using System.Linq;
using LANRELIX.Business;
using LANRELIX.Objects;
using Xunit;
using BusinessException = LANRELIX.Objects.Geral.BusinessException;

namespace LANRELIX.Tests
{
	public class ContatosTests
	{
		/// <summary>
		/// Gives the names in the order the query returned them, so the asserts also check each
		/// query's sort order.
		/// </summary>
		static string[] Nomes(DataSet ds)
		{
			return ds.Tables[0].Rows.Cast<DataRow>().Select(r => (string)r["Nome"]).ToArray();
		}

		[Fact]
		public void Insert_numbers_from_the_last_code_and_reads_back_by_code_and_name()
		{
			Dados.Novo();
			Contatos contatos = new Contatos();
			// An empty table starts numbering at 1.
			Assert.Equal(1u, contatos.Proximo_Codigo);
			Contato item = new Contato { Nome = " Bruno ", Telefone = "1234", Tipo = Contato.eTipo.JURIDICA, DataNascimento = new DateTime(1980, 5, 17), Observacoes = "obs" };
			contatos.Insert(ref item);
			Assert.Equal(1u, item.Codigo);
			// The next code follows the last one used: Bruno took 1, so Ana gets 2 and the next
			// code is 3.
			Assert.Equal(2u, Dados.Inserir("Ana"));
			Assert.Equal(3u, contatos.Proximo_Codigo);

			DataRow row = contatos.GetByCodigo(1).Tables[0].Rows[0];
			// The name was stored trimmed: " Bruno " comes back as "Bruno".
			Assert.Equal("Bruno", row["Nome"]);
			Assert.Equal("1234", row["Telefone"]);
			// JURIDICA is stored as the number 1.
			Assert.Equal(1L, Convert.ToInt64(row["Tipo"]));
			Assert.Equal(new DateTime(1980, 5, 17), row["DataNascimento"]);
			// Ana was inserted without a birth date, so the column holds DBNull.
			Assert.Equal(DBNull.Value, contatos.GetByNome("Ana").Tables[0].Rows[0]["DataNascimento"]);
			// GetAll orders by name, so Ana (code 2) comes before Bruno (code 1).
			Assert.Equal(new[] { "Ana", "Bruno" }, Nomes(contatos.GetAll()));
		}

		[Fact]
		public void Each_business_check_is_reported_in_one_exception()
		{
			Dados.Novo();
			Dados.Inserir("Ana");
			Contatos contatos = new Contatos();
			// Four checks fail at once. Code 1 and "ana" clash with the stored Ana, the name
			// comparison ignoring case. The CPF check digits are wrong, and DateTime.MaxValue is
			// refused as a birth date.
			Contato item = new Contato { Codigo = 1, Nome = "ana", CNPJCPF = "111.444.777-00", DataNascimento = DateTime.MaxValue };
			BusinessException ex = Assert.Throws<BusinessException>(() => contatos.Insert(ref item));
			Assert.Equal("Erros:\r\nCódigo já existente.\r\nNome já existente.\r\nCPF inválido.\r\nData de nascimento inválida.\r\n", ex.Message);
			// RowID carries the offending item's name.
			Assert.Equal("ana", ex.RowID);

			// Code 0 is left unset here, so only the name and CNPJ messages appear.
			item = new Contato { Nome = "", Tipo = Contato.eTipo.JURIDICA, CNPJCPF = "11.222.333/0001-80" };
			ex = Assert.Throws<BusinessException>(() => contatos.Insert(ref item));
			Assert.Equal("Erros:\r\nNome inválido.\r\nCNPJ inválido.\r\n", ex.Message);
		}

		[Fact]
		public void Valid_tax_ids_pass_and_the_checks_can_be_switched_off()
		{
			Dados.Novo();
			Contatos contatos = new Contatos();
			// These tax ids differ from the rejected ones above only in their check digits.
			Contato cpf = new Contato { Nome = "Ana", CNPJCPF = "111.444.777-35" };
			Contato cnpj = new Contato { Nome = "Loja", Tipo = Contato.eTipo.JURIDICA, CNPJCPF = "11.222.333/0001-81" };
			contatos.Insert(ref cpf);
			contatos.Insert(ref cnpj);

			// With the tax id check off, "123" is accepted.
			contatos.VerificarCNPJCPF = false;
			Contato semVerificar = new Contato { Nome = "Bruno", CNPJCPF = "123" };
			contatos.Insert(ref semVerificar);

			// ByPassVerification skips the other checks as well, so a second "Ana" is stored.
			contatos.ByPassVerification = true;
			Contato repetido = new Contato { Nome = "Ana" };
			contatos.Insert(ref repetido);
			Assert.Equal(new[] { "Ana", "Ana", "Bruno", "Loja" }, Nomes(contatos.GetAll()));
		}

		[Fact]
		public void Update_keeps_its_own_name_and_can_change_the_code()
		{
			Dados.Novo();
			Dados.Inserir("Ana");
			Dados.Inserir("Bruno");
			Contatos contatos = new Contatos();
			Contato item = Dados.Contato("Ana", 7);
			item.Telefone = "99";
			// The first argument is the current code. The row moves from 1 to 7, so code 1 no
			// longer exists.
			contatos.Update(1, ref item);
			Assert.Empty(contatos.GetByCodigo(1).Tables[0].Rows);
			Assert.Equal("99", contatos.GetByCodigo(7).Tables[0].Rows[0]["Telefone"]);

			// Bruno is still at code 2, and 7 is now Ana's code.
			Contato outro = Dados.Contato("Bruno", 7);
			BusinessException ex = Assert.Throws<BusinessException>(() => contatos.Update(2, ref outro));
			Assert.Contains("Código já existente.", ex.Message);
			// Bruno's own code 2 passes, but "ana" matches Ana without regard to case.
			outro = Dados.Contato("ana", 2);
			ex = Assert.Throws<BusinessException>(() => contatos.Update(2, ref outro));
			Assert.Contains("Nome já existente.", ex.Message);
		}

		[Fact]
		public void Delete_removes_one_contact_and_DeleteAll_every_one()
		{
			Dados.Novo();
			Dados.Inserir("Ana");
			Dados.Inserir("Bruno");
			Contatos contatos = new Contatos();
			contatos.Delete(1);
			Assert.Equal(new[] { "Bruno" }, Nomes(contatos.GetAll()));
			contatos.DeleteAll();
			Assert.Empty(contatos.GetAll().Tables[0].Rows);
		}

		[Fact]
		public void A_letter_takes_its_accented_forms_and_the_star_takes_names_without_a_letter()
		{
			Dados.Novo();
			foreach (string nome in new[] { "ana", "Ângela", "Bruno", "Érica", "2 Irmãos", "_Loja", "[Teste]" })
			{
				Dados.Inserir(nome);
			}
			Contatos contatos = new Contatos();
			// "A" also matches lowercase "ana" and accented "Ângela", but not names that only
			// contain an a.
			Assert.Equal(new[] { "ana", "Ângela" }, Nomes(contatos.GetByLetra("A")));
			Assert.Equal(new[] { "Érica" }, Nomes(contatos.GetByLetra("E")));
			// "*" collects the names whose first character is not a letter: a digit, '[' and '_'.
			// They are sorted ordinally so the check does not depend on how the query orders these
			// symbols.
			Assert.Equal(new[] { "2 Irmãos", "[Teste]", "_Loja" }, Nomes(contatos.GetByLetra("*")).OrderBy(n => n, StringComparer.Ordinal).ToArray());
		}

		[Fact]
		public void Search_finds_the_words_in_order_anywhere_in_the_name_without_accents()
		{
			Dados.Novo();
			foreach (string nome in new[] { "Ana Maria da Silva", "Silva Ana", "JOÃO SÍLVA", "Mariana Silveira" })
			{
				Dados.Inserir(nome);
			}
			Contatos contatos = new Contatos();
			// The words must appear in order. "Silva Ana" has them reversed, and "Mariana
			// Silveira" has no "silva".
			Assert.Equal(new[] { "Ana Maria da Silva" }, Nomes(contatos.Search("ana silva")));
			// The unaccented "joao" finds "JOÃO".
			Assert.Equal(new[] { "JOÃO SÍLVA" }, Nomes(contatos.Search("joao")));
			Assert.Empty(contatos.Search("pedro").Tables[0].Rows);
		}
	}
}
