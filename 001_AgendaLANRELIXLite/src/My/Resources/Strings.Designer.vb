Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Strings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("AgendaLANRELIXLite.Strings", GetType(Strings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AGENDASIC_URL() As String
            Get
                Return ResourceManager.GetString("AGENDASIC_URL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CARREGANDO_ITENS() As String
            Get
                Return ResourceManager.GetString("CARREGANDO_ITENS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CNPJCPF_GERAL() As String
            Get
                Return ResourceManager.GetString("CNPJCPF_GERAL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CONFIRMAR_IMPORTACAO() As String
            Get
                Return ResourceManager.GetString("CONFIRMAR_IMPORTACAO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DADOS_IMPORTADOS() As String
            Get
                Return ResourceManager.GetString("DADOS_IMPORTADOS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DATE_FORMAT() As String
            Get
                Return ResourceManager.GetString("DATE_FORMAT", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DB_INVALID() As String
            Get
                Return ResourceManager.GetString("DB_INVALID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EMAIL() As String
            Get
                Return ResourceManager.GetString("EMAIL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EMAIL_INVALIDO() As String
            Get
                Return ResourceManager.GetString("EMAIL_INVALIDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ERRO_INSTALACAO() As String
            Get
                Return ResourceManager.GetString("ERRO_INSTALACAO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IERG_GERAL() As String
            Get
                Return ResourceManager.GetString("IERG_GERAL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IMPOSSIVEL_CADASTRAR_EMAIL() As String
            Get
                Return ResourceManager.GetString("IMPOSSIVEL_CADASTRAR_EMAIL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CALRAVAN_URL() As String
            Get
                Return ResourceManager.GetString("CALRAVAN_URL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LOCAL_INVALIDO() As String
            Get
                Return ResourceManager.GetString("LOCAL_INVALIDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MENSAGEM_CANCELAR_EMAIL() As String
            Get
                Return ResourceManager.GetString("MENSAGEM_CANCELAR_EMAIL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NAO_HA_DADOS() As String
            Get
                Return ResourceManager.GetString("NAO_HA_DADOS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NOME() As String
            Get
                Return ResourceManager.GetString("NOME", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NOME_INVALIDO() As String
            Get
                Return ResourceManager.GetString("NOME_INVALIDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PAGINA() As String
            Get
                Return ResourceManager.GetString("PAGINA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PESSOA_FISICA() As String
            Get
                Return ResourceManager.GetString("PESSOA_FISICA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PESSOA_JURIDICA() As String
            Get
                Return ResourceManager.GetString("PESSOA_JURIDICA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property QUESTION_EXCLUIR() As String
            Get
                Return ResourceManager.GetString("QUESTION_EXCLUIR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property QUESTION_GRAVAR() As String
            Get
                Return ResourceManager.GetString("QUESTION_GRAVAR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RELATORIO_CONTATOS() As String
            Get
                Return ResourceManager.GetString("RELATORIO_CONTATOS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SEM_RESULTADOS() As String
            Get
                Return ResourceManager.GetString("SEM_RESULTADOS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS() As String
            Get
                Return ResourceManager.GetString("STATUS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_EDITAR() As String
            Get
                Return ResourceManager.GetString("STATUS_EDITAR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_ERROR() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_EXCLUINDO() As String
            Get
                Return ResourceManager.GetString("STATUS_EXCLUINDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_GRAVANDO() As String
            Get
                Return ResourceManager.GetString("STATUS_GRAVANDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_INSERIR() As String
            Get
                Return ResourceManager.GetString("STATUS_INSERIR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_LENDO() As String
            Get
                Return ResourceManager.GetString("STATUS_LENDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_LOCALIZANDO() As String
            Get
                Return ResourceManager.GetString("STATUS_LOCALIZANDO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_LOCALIZAR() As String
            Get
                Return ResourceManager.GetString("STATUS_LOCALIZAR", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property STATUS_PRONTO() As String
            Get
                Return ResourceManager.GetString("STATUS_PRONTO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TELEFONE() As String
            Get
                Return ResourceManager.GetString("TELEFONE", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
