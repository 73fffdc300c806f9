/*
 * Holds a contact record in property-backed fields and trims every string when it is assigned. The
 * constructor first gives each field an empty or zero default. It then compares the public key
 * token of this assembly with that of the process's entry assembly and throws ApplicationException
 * on any mismatch, so an instance exists only when both tokens are equal. ToString returns the
 * name, so list controls display it.
 */
using System;

namespace LANRELIX.Objects
{
	public class Contato
	{
		#region " PROPRIEDADES PRIVADAS "

			private uint _Codigo;
			private string _Nome;
			private string _Telefone;
			private eTipo _Tipo;
			private string _CNPJCPF;
			private string _IERG;
			private DateTime _DataNascimento;
			private string _Endereco;
			private string _Numero;
			private string _Cidade;
			private string _Bairro;
			private string _UF;
			private string _CEP;
			private string _Email;
			private string _Site;
			private string _Observacoes;

		#endregion

		#region " PROPRIEDADES "

			public uint Codigo { get { return _Codigo; } set { _Codigo = value; } }
			/// <summary>
			/// Each string setter calls Trim, so stored values never carry leading or trailing
			/// whitespace, and assigning null throws NullReferenceException.
			/// </summary>
			public string Nome { get { return _Nome; } set { _Nome = value.Trim(); } }
			public string Telefone { get { return _Telefone; } set { _Telefone = value.Trim(); } }
			public eTipo Tipo { get { return _Tipo; } set { _Tipo = value; } }
			public string CNPJCPF { get { return _CNPJCPF; } set { _CNPJCPF = value.Trim(); } }
			public string IERG { get { return _IERG; } set { _IERG = value.Trim(); } }
			public DateTime DataNascimento { get { return _DataNascimento; } set { _DataNascimento = value; } }
			public string Endereco { get { return _Endereco; } set { _Endereco = value.Trim(); } }
			public string Numero { get { return _Numero; } set { _Numero = value.Trim(); } }
			public string Cidade { get { return _Cidade; } set { _Cidade = value.Trim(); } }
			public string Bairro { get { return _Bairro; } set { _Bairro = value.Trim(); } }
			public string UF { get { return _UF; } set { _UF = value.Trim(); } }
			public string CEP { get { return _CEP; } set { _CEP = value.Trim(); } }
			public string Email { get { return _Email; } set { _Email = value.Trim(); } }
			public string Site { get { return _Site; } set { _Site = value.Trim(); } }
			public string Observacoes { get { return _Observacoes; } set { _Observacoes = value.Trim(); } }

		#endregion

		public Contato()
		{
			_Codigo = 0;
			_Nome = string.Empty;
			_Telefone = string.Empty;
			// New contacts start as FISICA, the enum's zero value.
			_Tipo = eTipo.FISICA;
			_CNPJCPF = string.Empty;
			_IERG = string.Empty;
			// With no birth date given, the field holds DateTime.MinValue rather than the current
			// date.
			_DataNascimento = DateTime.MinValue;
			_Endereco = string.Empty;
			_Numero = string.Empty;
			_Cidade = string.Empty;
			_Bairro = string.Empty;
			_UF = string.Empty;
			_CEP = string.Empty;
			_Email = string.Empty;
			_Site = string.Empty;
			_Observacoes = string.Empty;

			// This is the token of the assembly this code is compiled into; it is checked against
			// the token of the executable that started the process.
			byte[] bytDllKey = System.Reflection.Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken();
			byte[] bytExeKey = System.Reflection.Assembly.GetEntryAssembly().GetName().GetPublicKeyToken();

			// Checking the lengths first lets the byte loop below index both arrays with the same
			// i.
			if (bytDllKey.Length != bytExeKey.Length)
			{
				throw(new System.ApplicationException("Acesso negado."));
			}

			// The bytes are compared one by one, and the first differing byte aborts construction.
			for (int i = 0;i <= bytDllKey.Length-1;i++)
			{
				if (bytDllKey[i] != bytExeKey[i])
				{
					throw(new System.ApplicationException("Acesso negado."));
				}
			}
			
		}
		public override string ToString()
		{
			// Nome is already trimmed by its setter.
			return Nome;
		}
		/// <summary>
		/// The value is stored as a byte: FISICA is 0 and JURIDICA is 1.
		/// </summary>
		public enum eTipo : byte
		{
			FISICA = 0
			,JURIDICA = 1
		}
	}
}
