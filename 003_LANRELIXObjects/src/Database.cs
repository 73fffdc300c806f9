/*
 * Describes an OleDB connection by provider, file name and password, and round-trips it through a
 * small XML document. OleDBDatabase's parameterless constructor runs the same public key token
 * check used by the other objects. The three-argument constructor chains to it before storing
 * values. ToXML builds the document by string concatenation with escaped values, and ToXMLFile
 * writes it to disk. FromXML reads it back from either a file path or an in-memory string, as
 * selected by eInputType.
 */
using System;

namespace LANRELIX.Objects
{
	public abstract class Database
	{
		protected Database()
		{
		}

		public class OleDBDatabase : Database
		{
			private string _Provider;
			private string _Filename;
			private string _Password;

			public OleDBDatabase()
			{
				_Provider = string.Empty;
				_Filename = string.Empty;
				_Password = string.Empty;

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
			/// <summary>
			/// Chaining to this() runs the token check before any value is stored.
			/// </summary>
			public OleDBDatabase(string Provider, string Filename, string Password) : this()
			{
				this.Provider = Provider;
				this.Filename = Filename;
				this.Password = Password;
			}

			public string Provider { get { return _Provider; } set { _Provider = value; } }
			public string Filename { get { return _Filename; } set { _Filename = value; } }
			public string Password { get { return _Password; } set { _Password = value; } }

			public void ToXMLFile(string Filename)
			{
				// Passing false overwrites an existing file instead of appending to it.
				System.IO.StreamWriter sw = new System.IO.StreamWriter(Filename, false);

				sw.Write(ToXML());
				sw.Close();
			}
			/// <summary>
			/// SecurityElement.Escape turns characters such as &lt; or &amp; in any value into
			/// entities, so the document stays well formed.
			/// </summary>
			public object ToXML()
			{
				return
						"<?xml version='1.0'?>" +
						"<database>" +
							"<provider>" + System.Security.SecurityElement.Escape(Provider) + "</provider>" +
							"<filename>" + System.Security.SecurityElement.Escape(Filename) + "</filename>" +
							"<password>" + System.Security.SecurityElement.Escape(Password) + "</password>" +
						"</database>";
			}
			public static OleDBDatabase FromXML(string XML, eInputType InputType)
			{
				System.Xml.XmlTextReader reader = null;
				OleDBDatabase database = new OleDBDatabase();

				if (InputType == eInputType.XML_FILE)
				{
					// Here the XML argument is treated as a path or URI, not as content.
					reader = new System.Xml.XmlTextReader(XML);
				}
				else
				{
					// Otherwise the string is encoded as UTF-8 and read from memory.
					reader = new System.Xml.XmlTextReader(new System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(XML)));
				}
				// With no resolver set, external DTDs or entities referenced by the document are
				// not fetched.
				reader.XmlResolver = null;

				try
				{
					reader.Read();
					// A matched element is consumed by ReadElementContentAsString, which also
					// moves past its end tag, so only the default branch needs an explicit Read.
					// For example, the reader starts on the XML declaration and then database;
					// Read reaches provider, its text is taken, and the reader lands on filename.
					// If an element appears twice, the later value wins.
					while (!reader.EOF)
					{
						switch (reader.Name)
						{
							case "provider":
								database.Provider = reader.ReadElementContentAsString();
								break;
							case "filename":
								database.Filename = reader.ReadElementContentAsString();
								break;
							case "password":
								database.Password = reader.ReadElementContentAsString();
								break;
							default:
								reader.Read();
								break;
						}
					}
				}
				finally
				{
					// A malformed document throws while reading, so the file is released here.
					reader.Close();
				}

				// Any element missing from the input keeps the empty default set by the
				// constructor.
				return database;
			}
		}

		/// <summary>
		/// Chooses how FromXML interprets its string argument.
		/// </summary>
		public enum eInputType : byte
		{
			XML_FILE = 0
			,XML_STRING = 1
		}
	}
}
