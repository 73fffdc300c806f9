/*
 * Groups shared enums for screen state and interface language with three exception types that
 * report business-rule, database and license failures.
 */
using System;
using Microsoft.VisualBasic;

namespace LANRELIX.Objects
{
	public sealed class Geral
	{
		public enum eStatus : byte
		{
			/// <summary>
			/// All values fit in a byte, and PRONTO is the zero value.
			/// </summary>
			PRONTO = 0
			,INSERIR = 1
			,EDITAR = 2
			,LENDO = 3

			,GRAVANDO = 4
			,EXCLUINDO = 5
			,LOCALIZANDO = 6
			,CARREGANDO = 7

			,LOCALIZAR = 8
		}
		public enum eLanguage : byte
		{
			INDEFINIDO = 0
			,PORTUGUES = 1
			,INGLES = 2
			,ESPANHOL = 3
			,TALIAN = 4
		}

		public class BusinessException : Exception
		{
			/// <summary>
			/// Identifies the row that broke the rule; the one-argument constructor leaves it null.
			/// </summary>
			private object _RowID;

			public object RowID { get { return _RowID; } set { _RowID = value; } }

			public BusinessException(string message) : base(message)
			{
				RowID = null;
			}
			public BusinessException(string message, object rowID) : base(message)
			{
				RowID = rowID;
			}
		}
		public class DatabaseException : Exception
		{
			public DatabaseException(string message) : base(message)
			{
			}
		}
		public class LicenseException : Exception
		{
			public LicenseException(string message) : base(message)
			{
			}
		}
	}
}
