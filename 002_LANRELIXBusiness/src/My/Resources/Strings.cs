using System.CodeDom.Compiler;
using System.Diagnostics;

namespace LANRELIX.Business.My.Resources {
    [GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), DebuggerNonUserCode]
    internal class Strings
    {

        private static System.Resources.ResourceManager resourceMan;

        private static System.Globalization.CultureInfo resourceCulture;

        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Strings()
        {
        }

        [System.ComponentModel.EditorBrowsableAttribute(
            System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Resources.ResourceManager ResourceManager
        {
            get {
                if ((object.ReferenceEquals(resourceMan, null)))
                {
                    System.Resources.ResourceManager temp = new System.Resources.ResourceManager("LANRELIX.Business.Strings", typeof(Strings).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        [System.ComponentModel.EditorBrowsableAttribute(
            System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Globalization.CultureInfo Culture
        {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }

        internal static string CNPJ_INVALIDO
        {
            get {
                return ResourceManager.GetString("CNPJ_INVALIDO", resourceCulture);
            }
        }

        internal static string CNPJCPF_INVALIDO
        {
            get {
                return ResourceManager.GetString("CNPJCPF_INVALIDO", resourceCulture);
            }
        }

        internal static string CODIGO_EXISTENTE
        {
            get {
                return ResourceManager.GetString("CODIGO_EXISTENTE", resourceCulture);
            }
        }

        internal static string CODIGO_INVALIDO
        {
            get {
                return ResourceManager.GetString("CODIGO_INVALIDO", resourceCulture);
            }
        }

        internal static string CPF_INVALIDO
        {
            get {
                return ResourceManager.GetString("CPF_INVALIDO", resourceCulture);
            }
        }

        internal static string DATA_NASCIMENTO_INVALIDA
        {
            get {
                return ResourceManager.GetString("DATA_NASCIMENTO_INVALIDA", resourceCulture);
            }
        }

        internal static string DB_ERROR
        {
            get {
                return ResourceManager.GetString("DB_ERROR", resourceCulture);
            }
        }

        internal static string ERROS
        {
            get {
                return ResourceManager.GetString("ERROS", resourceCulture);
            }
        }

        internal static string NOME_EXISTENTE
        {
            get {
                return ResourceManager.GetString("NOME_EXISTENTE", resourceCulture);
            }
        }

        internal static string NOME_INVALIDO
        {
            get {
                return ResourceManager.GetString("NOME_INVALIDO", resourceCulture);
            }
        }
    }
}
