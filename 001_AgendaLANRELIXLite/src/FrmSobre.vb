''' <summary>
''' About box whose only code closes it when Sair is clicked.
''' </summary>
Public Class FrmSobre

    Private Sub BtnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSair.Click

        Me.Close()

    End Sub

End Class
