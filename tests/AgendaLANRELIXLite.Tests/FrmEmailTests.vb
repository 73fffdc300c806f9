''' <summary>
''' Tests the e-mail request dialog: its address validation and its post to the registration
''' service, using either a local HttpListener as the service or an unreachable port.
''' </summary>
Public Class FrmEmailTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharTudo()
    End Sub

    ''' <summary>
    ''' Clears the recorded messages, points Email_URL at the given service, types the address and
    ''' clicks OK with one message box answered; the dialog is returned so its DialogResult can be
    ''' checked.
    ''' </summary>
    Private Function Pedido(ByVal Endereco As String, ByVal Servico As String) As FrmEmail
        Mensagens.Clear()
        AgendaLANRELIXLite.My.MySettings.Default("Email_URL") = Servico
        Dim Dialogo As New FrmEmail
        Dialogo.Show()
        Dialogo.TxtEmail.Text = Endereco
        Responder(DialogResult.OK)
        Dialogo.BtnOK.PerformClick()
        Return Dialogo
    End Function

    <Fact>
    Public Sub A_malformed_address_is_refused()
        ' An address without @ fails the pattern before any request is made, and the dialog result
        ' stays None.
        Dim Dialogo As FrmEmail = Pedido("ana.mail.com", "http://localhost:1/")
        Assert.Equal({"E-mail inválido."}, Mensagens)
        Assert.Equal(DialogResult.None, Dialogo.DialogResult)
    End Sub

    <Fact>
    Public Sub A_good_address_is_posted_to_the_registration_service()
        Dim Servico As New Net.HttpListener
        Servico.Prefixes.Add("http://localhost:8732/email/")
        Servico.Start()
        Dim Recebido As String = Nothing
        ' Takes one request, keeps its body and closes the response so UploadValues returns.
        Dim Resposta = Servico.GetContextAsync().ContinueWith(Sub(Tarefa)
                                                                  Using Leitor As New IO.StreamReader(Tarefa.Result.Request.InputStream)
                                                                      Recebido = Leitor.ReadToEnd()
                                                                  End Using
                                                                  Tarefa.Result.Response.Close()
                                                              End Sub)
        ' The spaces are trimmed before posting, and the form encoding turns @ into %40.
        Dim Dialogo As FrmEmail = Pedido(" ana@mail.com ", "http://localhost:8732/email/")
        ' The wait is bounded so a request that never arrives cannot hang the test.
        Resposta.Wait(5000)
        Servico.Close()

        Assert.Equal("email=ana%40mail.com", Recebido)
        Assert.Equal(DialogResult.OK, Dialogo.DialogResult)
        Assert.Empty(Mensagens)
    End Sub

    <Fact>
    Public Sub Without_the_service_the_address_cannot_be_registered()
        ' Nothing listens on port 1, so the upload fails and the dialog stays open with the
        ' registration error.
        Dim Dialogo As FrmEmail = Pedido("ana@mail.com", "http://localhost:1/email")
        Assert.Equal({"Não foi possível cadastrar o e-mail. Tente novamente mais tarde."}, Mensagens)
        Assert.Equal(DialogResult.None, Dialogo.DialogResult)
    End Sub

    <Fact>
    Public Sub The_service_address_survives_a_save()
        ' Mono saves a setting left at its default as an empty value.
        With AgendaLANRELIXLite.My.MySettings.Default
            ' Save followed by Reload must give back the default address, not an empty value.
            .Save()
            .Reload()
            Assert.Equal(CStr(.Properties("Email_URL").DefaultValue), .Email_URL)
        End With
    End Sub

End Class
