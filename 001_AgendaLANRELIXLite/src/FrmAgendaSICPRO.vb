''' <summary>
''' Shows the AgendaSIC PRO offer: the link hands the address in the resources to Process.Start and
''' shows any failure in a message box, and Sair closes the form.
''' </summary>
Public Class FrmAgendaSICPRO

    Private Sub LnkAgendaSICPRO_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LnkAgendaSICPRO.LinkClicked

        Try
            Process.Start(My.Resources.Strings.AGENDASIC_URL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try

    End Sub

    Private Sub BtnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSair.Click

        Me.Close()

    End Sub

End Class
