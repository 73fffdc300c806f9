''' <summary>
''' Tests the main window: the first start in the saved language, the letter tabs and search, the
''' language switch, page setup and printing, the e-mail request and the exit offer. Several actions
''' replace the window with a new one, so the tests look up the current window with Principal
''' instead of keeping the first reference.
''' </summary>
Public Class FrmPrincipalTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharTudo()
    End Sub

    ''' <summary>
    ''' The most recently opened FrmPrincipal that is not disposed, which is the live one after a
    ''' rebuild.
    ''' </summary>
    Private Function Principal() As FrmPrincipal
        Return Application.OpenForms.OfType(Of FrmPrincipal).Last(Function(F) Not F.IsDisposed)
    End Function

    <Fact>
    Public Sub The_first_start_opens_the_saved_language_margins_and_tab_A()
        Instalar("Ana", "Álvaro", "Bruno")
        ' Set before Show so the window rebuilds itself in the saved language and margins.
        FirstRun = True
        With AgendaLANRELIXLite.My.MySettings.Default
            .Idioma = eLanguage.EN_US
            .Top_Margin = 50
            .Left_Margin = 60
        End With
        Dim Primeira As New FrmPrincipal
        Primeira.Show()

        Dim Janela As FrmPrincipal = Principal()
        ' The first window is replaced and FirstRun is cleared, so the rebuild happens once.
        Assert.NotSame(Primeira, Janela)
        Assert.False(FirstRun)
        Assert.EndsWith(IO.Path.Combine("AgendaLANRELIX Lite", "Data", "AgendaLANRELIX.mdb"), LANRELIX.Business.Geral.DatabaseInfo.Filename.Replace("\", IO.Path.DirectorySeparatorChar))
        Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentUICulture.Name)
        Assert.Equal("Name", Janela.ColumnHeader1.Text)
        Assert.True(Janela.InglêsToolStripMenuItem.Checked)
        Assert.Equal(50, LANRELIX.Functions.Sistema.PageSettings.Margins.Top)
        Assert.Equal(60, LANRELIX.Functions.Sistema.PageSettings.Margins.Left)
        ' The saved paper is restored as A4.
        Assert.Equal(Drawing.Printing.PaperKind.A4, LANRELIX.Functions.Sistema.PageSettings.PaperSize.Kind)
        ' Tab A holds both names, with the accented one sorted first.
        Assert.Equal({"Álvaro", "Ana"}, Itens(Janela.LstContatos))
    End Sub

    <Fact>
    Public Sub A_letter_tab_lists_its_names_and_the_star_the_others()
        Instalar("Ana", "Bruno", "Beatriz", "2 Irmãos")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' Index 1 is the B tab; each item's Tag holds the contact's code.
        Janela.Letras.SelectedIndex = 1
        Assert.Equal({"Beatriz", "Bruno"}, Itens(Janela.LstContatos))
        Assert.Equal(2UL, CULng(Janela.LstContatos.Items(1).Tag))
        ' Index 26 is the star tab, which takes a name that starts with a digit.
        Janela.Letras.SelectedIndex = 26
        Assert.Equal({"2 Irmãos"}, Itens(Janela.LstContatos))
    End Sub

    <Fact>
    Public Sub Search_lists_the_words_in_order_or_a_row_that_says_none()
        Instalar("Ana Maria da Silva", "Silva Ana", "Anaí Silvana")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' Both words must appear in this order, and a word may be the start of a longer one, so
        ' the name with the words reversed is not listed; search also moves to tab 26 and sets
        ' Tipo to LOCALIZAR.
        Janela.TxtPesquisar.Text = "ana silva"
        Janela.BtnLocalizar.PerformClick()
        Assert.Equal({"Ana Maria da Silva", "Anaí Silvana"}, Itens(Janela.LstContatos))
        Assert.Equal(26, Janela.Letras.SelectedIndex)
        Assert.Equal(FrmPrincipal.eTipo.LOCALIZAR, Janela.Tipo)

        Janela.TxtPesquisar.Text = "pedro"
        Janela.BtnLocalizar.PerformClick()
        ' No match gives a single row with the none text and a Nothing Tag.
        Assert.Equal({"Nenhum resultado encontrado."}, Itens(Janela.LstContatos))
        Assert.Null(Janela.LstContatos.Items(0).Tag)

        ' Blank text gives the same none row.
        Janela.TxtPesquisar.Text = "   "
        Janela.BtnLocalizar.PerformClick()
        Assert.Equal({"Nenhum resultado encontrado."}, Itens(Janela.LstContatos))
    End Sub

    <Fact>
    Public Sub English_rebuilds_the_window_and_turns_the_tax_ids_off()
        Instalar("Ana")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' Switching to English disposes this window and shows a new one, saves the language, turns
        ' both tax id settings off and opens no AgendaSICPRO offer.
        Janela.InglêsToolStripMenuItem.PerformClick()

        Dim Nova As FrmPrincipal = Principal()
        Assert.NotSame(Janela, Nova)
        Assert.True(Janela.IsDisposed)
        Assert.Equal("Phone", Nova.ColumnHeader2.Text)
        Assert.Equal("Language", Nova.IdiomaToolStripMenuItem.Text)
        Assert.Equal(eLanguage.EN_US, CType(AgendaLANRELIXLite.My.MySettings.Default.Idioma, eLanguage))
        Assert.False(AgendaLANRELIXLite.My.MySettings.Default.CNPJCPF)
        Assert.False(AgendaLANRELIXLite.My.MySettings.Default.IERG)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(F) TypeOf F Is FrmAgendaSICPRO)
    End Sub

    <Fact>
    Public Sub Page_setup_saves_the_margins_that_the_report_prints_with()
        Instalar("Ana")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' The margins are set on the shared page settings before page setup is accepted, so they
        ' are what gets saved.
        LANRELIX.Functions.Sistema.PageSettings.Margins = New Drawing.Printing.Margins(50, 150, 200, 250)
        AoAbrir(Sub(Dialogo) Dialogo.DialogResult = DialogResult.OK)
        Janela.ConfigurarPáginaToolStripMenuItem.PerformClick()

        With AgendaLANRELIXLite.My.MySettings.Default
            Assert.Equal({50, 150, 200, 250}, { .Left_Margin, .Right_Margin, .Top_Margin, .Bottom_Margin})
            Assert.Equal(Drawing.Printing.PaperKind.A4, CType(.Paper, Drawing.Printing.PaperKind))
        End With
        Dim Relatorio As New FrmImprimir
        Relatorio.Show()
        ' A report built afterwards prints with the saved top margin.
        Assert.Equal(200, Relatorio.PrintDocument.DefaultPageSettings.Margins.Top)
    End Sub

    <Fact>
    Public Sub The_report_previews_and_prints_every_contact_over_several_pages()
        ' Seventy contacts are enough to need more than one page.
        Instalar(Enumerable.Range(1, 70).Select(Function(I) "Contato " & I.ToString("00")).ToArray())
        Dim Janela As New FrmPrincipal
        Janela.Show()
        Dim Paginas As Integer = 0
        Dim Impressas As Integer = 0
        ' The preview draws its pages from its own message loop.
        Dim Previa As Action(Of Form) = Sub(Dialogo)
                                            Dim Antes As Integer = Paginas
                                            ' Pumps messages for up to about two seconds, 100
                                            ' rounds of 20 ms, until the preview draws a page,
                                            ' then closes the preview.
                                            For Vez As Integer = 1 To 100
                                                Application.DoEvents()
                                                If Paginas > Antes Then Exit For
                                                Threading.Thread.Sleep(20)
                                            Next
                                            Dialogo.Close()
                                        End Sub
        AoAbrir(Sub(Relatorio As FrmImprimir)
                    AddHandler Relatorio.PrintDocument.PrintPage, Sub(Documento, Pagina)
                                                                      ' IsPreview tells preview pages apart from printed
                                                                      ' ones.
                                                                      If Relatorio.PrintDocument.PrintController.IsPreview Then Paginas += 1 Else Impressas += 1
                                                                  End Sub
                    AoAbrir(Previa)
                    Relatorio.BtnVideo.PerformClick()
                    ' Accepts the print dialog so the printing runs.
                    AoAbrir(Sub(Impressora) Impressora.AcceptButton.PerformClick())
                    Relatorio.BtnImpressora.PerformClick()
                    AoAbrir(Previa)
                    Relatorio.BtnVideo.PerformClick()
                    Relatorio.Close()
                End Sub)
        Janela.BtnImprimir.PerformClick()
        Assert.True(Impressas > 1, "printed pages: " & Impressas)
        ' Each of the two previews renders every page, so together they count twice the printed
        ' pages.
        Assert.Equal(2 * Impressas, Paginas)

        ' An exit after the previews leaves no form behind to keep the program running.
        Janela.BtnSair.PerformClick()
        Assert.Null(Application.OpenForms("PrintingDialog"))
    End Sub

    <Fact>
    Public Sub A_start_restores_no_custom_paper_in_place_of_the_saved_one()
        Instalar()
        ' Under Mono, page setup saves A4 as the kind Custom.
        AgendaLANRELIXLite.My.MySettings.Default.Paper = Drawing.Printing.PaperKind.Custom
        ' Runs the start-up again with Custom saved as the paper.
        Inicializar()
        ' Custom is never restored, so the page keeps A4.
        Assert.Equal(Drawing.Printing.PaperKind.A4, LANRELIX.Functions.Sistema.PageSettings.PaperSize.Kind)
    End Sub

    <Fact>
    Public Sub The_email_is_asked_on_a_start_until_it_is_registered()
        Instalar("Ana")
        ' Both the run flag and the saved flag are cleared so the start asks for the e-mail.
        Email = False
        AgendaLANRELIXLite.My.MySettings.Default.Email = False
        AoAbrir(Sub(Pedido As FrmEmail)
                    Responder(DialogResult.OK)
                    Pedido.BtnCancelar.PerformClick()
                End Sub)
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' Cancelling shows the ask-again message and marks the request as made for this run, but
        ' leaves the saved flag off; the contact list still loads.
        Assert.Equal({"O cadastro do e-mail será solicitado novamente na próxima vez que o programa for aberto."}, Mensagens)
        Assert.True(Email)
        Assert.False(AgendaLANRELIXLite.My.MySettings.Default.Email)
        Assert.Equal({"Ana"}, Itens(Janela.LstContatos))
    End Sub

    <Fact>
    Public Sub About_shows_the_version_and_exit_leaves_the_AgendaSICPRO_offer_open()
        Instalar()
        Dim Janela As New FrmPrincipal
        Janela.Show()
        Dim Versao As String = Nothing
        AoAbrir(Sub(Sobre As FrmSobre)
                    Versao = Sobre.LblProduto.Text
                    Sobre.BtnSair.PerformClick()
                End Sub)
        Janela.BtnSobre.PerformClick()
        ' Exit closes the main window and leaves the AgendaSICPRO offer open, visible and not
        ' modal.
        Janela.BtnSair.PerformClick()
        Assert.Equal("AgendaLANRELIX Lite 5.0.1", Versao)
        Assert.True(Janela.IsDisposed)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(F) TypeOf F Is FrmAgendaSICPRO AndAlso F.Visible AndAlso Not F.Modal)
    End Sub

End Class
