Public Class FrmImprimir

    Private Data As New LANRELIX.Business.Contatos
    Private DataSet As DataSet = Nothing
    Private Pagina As Integer
    Private RegistroAtual As Long
    Private Colunas As Byte = 0

#Region " CONTROL EVENTS "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.PrintDocument.DefaultPageSettings = LANRELIX.Functions.Sistema.PageSettings

        Me.PrintPreviewDialog.WindowState = FormWindowState.Maximized
        Me.PrintPreviewDialog.PrintPreviewControl.Zoom = 1.0
        Me.PrintPreviewDialog.Text = My.Resources.Strings.RELATORIO_CONTATOS

    End Sub

    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnVideo.Click, BtnImpressora.Click

        ' The contacts are reloaded on every click, so the output shows the current data.
        ' PrintPage needs DataSet to be set before it runs.
        DataSet = Data.GetAll

        If sender Is Me.BtnImpressora Then

            If (Me.PrintDialog.ShowDialog = Windows.Forms.DialogResult.OK) Then

                ' Mono's preview leaves its own controller on the document, so Print() would draw
                ' into the preview again; print through a standard one and give the preview its own back.
                Dim Controlador As Drawing.Printing.PrintController = Me.PrintDocument.PrintController
                Me.PrintDocument.PrintController = New Drawing.Printing.StandardPrintController
                Me.PrintDocument.Print()
                Me.PrintDocument.PrintController = Controlador

            End If

        ElseIf sender Is Me.BtnVideo Then

            Me.PrintPreviewDialog.ShowDialog()

        End If

    End Sub

    Private Sub BtnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSair.Click

        Me.Close()

    End Sub

#End Region

#Region " PRINT EVENTS "

    ''' <summary>
    ''' Both preview and printing go through BeginPrint, so every run starts again at page 1 and the
    ''' first record.
    ''' </summary>
    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint

        Pagina = 1
        RegistroAtual = 0
        ' Colunas is the number of printed columns. The name column is always printed, and each
        ' checked option adds one. It must never be zero, because it divides the page width.
        Colunas = 1

        If (Me.RadTelefone.Checked) Then Me.Colunas += 1
        If (Me.RadEmail.Checked) Then Me.Colunas += 1

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

        Dim FonteTitulo As New Font("Cambria", 14.0F, FontStyle.Bold)
        Dim FonteTexto As New Font("Calibri", 11.0F, FontStyle.Regular)
        Dim FonteCabecalho As New Font("Tahoma", 10.0F, FontStyle.Regular)

        Dim Formato As StringFormat = Nothing
        Dim Tabela As DataTable = Nothing

        Dim LarguraNome As Integer
        Dim Top As Single

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.Graphics.TextContrast = 0
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic


        Dim LarguraTelefone As Integer = 0
        Dim LarguraEmail As Integer = 0


        ' The resource gives a new bitmap on each read, so it is released once drawn.
        Using Logo As Bitmap = My.Resources.Resources.Logo_Impressao
            e.Graphics.DrawImageUnscaled(Logo, e.MarginBounds.Left, e.MarginBounds.Top)
        End Using

        e.Graphics.DrawString(My.Resources.Strings.RELATORIO_CONTATOS, FonteTitulo, Brushes.Navy, e.MarginBounds.Left + 70, e.MarginBounds.Top + 5)
        e.Graphics.DrawString("AgendaLANRELIX Lite 5.0.1", FonteTexto, Brushes.Black, e.MarginBounds.Left + 70, e.MarginBounds.Top + 30)

        Formato = New StringFormat()
        Formato.Alignment = StringAlignment.Far

        e.Graphics.DrawString(My.Resources.Strings.PAGINA & " " & Format(Me.Pagina, "00"), FonteTexto, Brushes.Black, _
            New RectangleF(e.MarginBounds.Right - 100, e.MarginBounds.Top + 5, 100, 20), Formato)

        e.Graphics.DrawString(Format(DateTime.Now, My.Resources.Strings.DATE_FORMAT), FonteTexto, Brushes.Black, _
            New RectangleF(e.MarginBounds.Right - 100, e.MarginBounds.Top + 30, 100, 20), Formato)

        Formato.FormatFlags += StringFormatFlags.NoWrap
        Formato.Trimming = StringTrimming.EllipsisCharacter

        ' Each column gets an equal share of the page width, less a 10-unit gap. For example, a
        ' width of 650 with Colunas 3 gives 650 / 3 - 10 = 206.67, which is stored as 207.
        LarguraNome = e.MarginBounds.Width / Me.Colunas - 10
        If (Me.RadTelefone.Checked) Then LarguraTelefone = e.MarginBounds.Width / Me.Colunas - 10
        If (Me.RadEmail.Checked) Then LarguraEmail = e.MarginBounds.Width / Me.Colunas - 10

        e.Graphics.DrawString(My.Resources.Strings.NOME, FonteCabecalho, Brushes.Black, e.MarginBounds.Left, _
            e.MarginBounds.Top + 80)
        If (Me.RadTelefone.Checked) Then e.Graphics.DrawString(My.Resources.Strings.TELEFONE, FonteCabecalho, Brushes.Black, e.MarginBounds.Left + LarguraNome + 10, _
            e.MarginBounds.Top + 80)
        ' When the phone column is off, LarguraTelefone stays 0, so the e-mail column starts right
        ' after the name column.
        If (Me.RadEmail.Checked) Then e.Graphics.DrawString(My.Resources.Strings.EMAIL, FonteCabecalho, Brushes.Black, e.MarginBounds.Left + (LarguraNome + 10) + (LarguraTelefone + 10), _
            e.MarginBounds.Top + 80)

        e.Graphics.DrawLine(Pens.Black, e.MarginBounds.Left, e.MarginBounds.Top + 98, e.MarginBounds.Right, _
            e.MarginBounds.Top + 98)

        Top = e.MarginBounds.Top + 100

        Tabela = Me.DataSet.Tables(0)

        ' The loop ends when all records are printed or a 20-unit row would pass the bottom
        ' margin. Records left over are printed on the next page, because RegistroAtual keeps its
        ' value between PrintPage calls.
        Do While (Me.RegistroAtual < Tabela.Rows.Count) And (Top < e.MarginBounds.Bottom - 20)

            Dim Altura As Integer = 20

            'DrawString...
            Formato.Dispose()
            Formato = New StringFormat()
            Formato.FormatFlags += StringFormatFlags.NoWrap
            Formato.Trimming = StringTrimming.EllipsisCharacter

            e.Graphics.DrawString(Tabela.Rows(Me.RegistroAtual)("Nome"), FonteCabecalho, Brushes.Black, _
                New RectangleF(e.MarginBounds.Left, Top, LarguraNome, 20), Formato)

            If (Me.RadTelefone.Checked) Then

                Dim R As New RectangleF(e.MarginBounds.Left + LarguraNome + 10, _
                    Top, LarguraTelefone, 20)

                Dim S As SizeF = e.Graphics.MeasureString(Tabela.Rows(Me.RegistroAtual)("Telefone"), FonteCabecalho, _
                    R.Width)

                R.Height = S.Height

                ' A row is as tall as its tallest wrapped phone or e-mail text, and never less
                ' than 20. The name is drawn NoWrap, so it stays on one line.
                If (S.Height > Altura) Then Altura = S.Height

                e.Graphics.DrawString(Tabela.Rows(Me.RegistroAtual)("Telefone"), FonteCabecalho, Brushes.Black, R)

            End If

            If (Me.RadEmail.Checked) Then

                Dim R As New RectangleF(e.MarginBounds.Left + (LarguraNome + 10) + (LarguraTelefone + 10), _
                    Top, LarguraEmail, 20)

                Dim S As SizeF = e.Graphics.MeasureString(Tabela.Rows(Me.RegistroAtual)("Email"), FonteCabecalho, _
                    R.Width)

                R.Height = S.Height

                If (S.Height > Altura) Then Altura = S.Height

                e.Graphics.DrawString(Tabela.Rows(Me.RegistroAtual)("Email"), FonteCabecalho, Brushes.Black, R)

            End If

            Top += Altura

            Me.RegistroAtual += 1

        Loop

        Tabela = Nothing
        Formato.Dispose()
        FonteTitulo.Dispose()
        FonteTexto.Dispose()
        FonteCabecalho.Dispose()

        ' Setting HasMorePages to True makes PrintPage run again for the next page, and that page
        ' gets the increased page number.
        If (Me.RegistroAtual < DataSet.Tables(0).Rows.Count) Then

            Me.Pagina += 1
            e.HasMorePages = True

        Else

            e.HasMorePages = False

        End If

    End Sub

#End Region

End Class
