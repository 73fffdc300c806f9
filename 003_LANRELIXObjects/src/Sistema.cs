/*
 * Holds identifying data for a system: a byte code, a name, three version parts kept as strings,
 * and Developer and Registro text. The constructor sets the defaults, then runs the same public
 * key token comparison as the other objects. It throws ApplicationException when the entry
 * assembly's token differs from this assembly's.
 */
using System;

namespace LANRELIX.Objects
{
	public class Sistema
	{
		#region " PROPRIEDADES PRIVADAS "

			private byte _Codigo;
			private string _Nome;
			private string _Version_Major;
			private string _Version_Minor;
			private string _Version_Revision;
			private string _Developer;
			private string _Registro;

		#endregion

		#region " PROPRIEDADES "

			public byte Codigo { get { return _Codigo; } set { _Codigo = value; } }
			/// <summary>
			/// Every string setter trims its value, so stored text has no surrounding spaces and
			/// assigning null throws.
			/// </summary>
			public string Nome { get { return _Nome; } set { _Nome = value.Trim(); } }
			public string Version_Major { get { return _Version_Major; } set { _Version_Major = value.Trim(); } }
			public string Version_Minor { get { return _Version_Minor; } set { _Version_Minor = value.Trim(); } }
			public string Version_Revision { get { return _Version_Revision; } set { _Version_Revision = value.Trim(); } }
			public string Developer { get { return _Developer; } set { _Developer = value.Trim(); } }
			public string Registro { get { return _Registro; } set { _Registro = value.Trim(); } }

		#endregion

		public Sistema()
		{
			_Codigo = 0;
			_Nome = string.Empty;
			// Unlike the other strings, the version parts start as "0" rather than empty.
			_Version_Major = "0";
			_Version_Minor = "0";
			_Version_Revision = "0";
			_Developer = string.Empty;
			_Registro = string.Empty;

			byte[] bytDllKey = System.Reflection.Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken();
			byte[] bytExeKey = System.Reflection.Assembly.GetEntryAssembly().GetName().GetPublicKeyToken();

			if (bytDllKey.Length != bytExeKey.Length)
			{
				throw(new System.ApplicationException("Acesso negado."));
			}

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
			// Returns Nome, already trimmed by its setter.
			return Nome;
		}
	}
}
