Public Class FrmEmail

    ''' <summary>
    ''' Registers an address of the form name@domain.tld by posting it to the registration service
    ''' in My.Settings.Email_URL; the dialog returns OK only once the service has taken it.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        If Not System.Text.RegularExpressions.Regex.IsMatch(TxtEmail.Text.Trim, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then
            MsgBox(My.Resources.Strings.EMAIL_INVALIDO, MsgBoxStyle.Exclamation, "AgendaLANRELIX Lite 5.0.1")
            Exit Sub
        End If

        Try
            Using Cliente As New Net.WebClient
                Cliente.UploadValues(My.Settings.Email_URL, New Collections.Specialized.NameValueCollection From {{"email", TxtEmail.Text.Trim}})
            End Using
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(My.Resources.Strings.IMPOSSIVEL_CADASTRAR_EMAIL, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try

    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click

        MsgBox(My.Resources.Strings.MENSAGEM_CANCELAR_EMAIL, MsgBoxStyle.Information, "AgendaLANRELIX Lite 5.0.1")
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
