''' <summary>
''' What every form of the program shares: the language, the first run, the e-mail request, the
''' encoded ad address and the start-up that each FrmPrincipal runs.
''' </summary>
Module Globais

    Enum eLanguage As Byte
        PT_BR
        EN_US
        ES_ES
    End Enum

    ' True until the first FrmPrincipal has rebuilt itself in the saved language.
    Public FirstRun As Boolean = True

    ' True once the e-mail request has been made in this run.
    Public Email As Boolean = False

    Public Security As New LANRELIX.Functions.Sistema

    ' The ad page's address, encoded with Security.Encrypt. The ad service is not rebuilt: this is
    ' a blank stand-in page.
    Public AD_URI As Integer() = {-14, 2920, 3671, 2821, 3122, 2310, 911, 2913, 3613, 2858, 795, 1374}

    ''' <summary>
    ''' Setting it gives this thread the language's culture, so forms built afterwards read that
    ''' language's resources, and keeps it in My.Settings.
    ''' </summary>
    Public Property CurrentLanguage() As eLanguage
        Get
            Return My.Settings.Idioma
        End Get
        Set(ByVal value As eLanguage)
            Dim Cultura As New Globalization.CultureInfo(CStr(Choose(value + 1, "pt-BR", "en-US", "es-ES")))
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Threading.Thread.CurrentThread.CurrentUICulture = Cultura
            My.Settings.Idioma = value
        End Set
    End Property

    ''' <summary>
    ''' Points the business layer at the installed data file, ending the program when it is
    ''' missing, and applies the saved language and page settings.
    ''' </summary>
    Public Sub Inicializar()
        Dim Arquivo As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\AgendaLANRELIX Lite\Data\AgendaLANRELIX.mdb"
        If Not IO.File.Exists(Arquivo) Then
            MsgBox(My.Resources.Strings.ERRO_INSTALACAO, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            End
        End If
        LANRELIX.Business.Geral.DatabaseInfo = New LANRELIX.Objects.Database.OleDBDatabase("Microsoft.Jet.OLEDB.4.0", Arquivo, String.Empty)

        CurrentLanguage = My.Settings.Idioma

        With LANRELIX.Functions.Sistema.PageSettings
            .Margins = New Drawing.Printing.Margins(My.Settings.Left_Margin, My.Settings.Right_Margin, My.Settings.Top_Margin, My.Settings.Bottom_Margin)
            For Each Papel As Drawing.Printing.PaperSize In .PrinterSettings.PaperSizes
                ' Mono lists most papers, A4 among them, as Custom, which the kind alone cannot restore.
                If Papel.Kind = My.Settings.Paper AndAlso Papel.Kind <> Drawing.Printing.PaperKind.Custom Then .PaperSize = Papel
            Next
        End With
    End Sub

End Module
