/*
 * Pairs a description with a long code for use as a list item, and ToString shows the description.
 * Both convenience constructors chain to the parameterless one, so the public key token check runs
 * before any value is set.
 */
using System;

namespace LANRELIX.Objects
{
	public class DefaultItem
	{
		#region " PROPRIEDADES PRIVADAS "

			private string _Descricao;
			private long _Codigo;

		#endregion

		#region " PROPRIEDADES "

			public string Descricao { get { return _Descricao; } set { _Descricao = value; } }
			public long Codigo { get { return _Codigo; } set { _Codigo = value; } }

		#endregion

		public DefaultItem(string Descricao, long Codigo) : this()
		{
			this.Descricao = Descricao;
			this.Codigo = Codigo;
		}
		public DefaultItem(long Codigo) : this()
		{
			this.Codigo = Codigo;
		}
		/// <summary>
		/// Descricao stays null unless it is supplied, so ToString returns null for an item built
		/// from a code alone.
		/// </summary>
		public DefaultItem()
		{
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
			return Descricao;
		}
	}
}
