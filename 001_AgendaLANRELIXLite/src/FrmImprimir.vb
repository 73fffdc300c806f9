Public Class FrmImprimir

    Private Data As New LANRELIX.Business.Contatos
    Private DataSet As DataSet = Nothing
    Private Pagina As Integer
    Private RegistroAtual As Long
    Private Count As Byte = 0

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
        ' Count is the number of printed columns. The name column is always printed, and each
        ' checked option adds one. It must never be zero, because it divides the page width.
        Count = 1

        If (Me.RadTelefone.Checked) Then Me.Count += 1
        If (Me.RadEmail.Checked) Then Me.Count += 1

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

        Dim FonteTitulo As New Font("Cambria", 14.0F, FontStyle.Bold)
        Dim FonteTexto As New Font("Calibri", 11.0F, FontStyle.Regular)
        Dim FonteCabecalho As New Font("Tahoma", 10.0F, FontStyle.Regular)

        Dim Right As StringFormat = Nothing
        Dim Row As DataTable = Nothing

        Dim Width As Integer
        Dim Top As Single

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.Graphics.TextContrast = 0
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic


        Dim Telefone As Integer = 0
        Dim Email As Integer = 0


        ' The resource gives a new bitmap on each read, so it is released once drawn.
        Using Logo As Bitmap = My.Resources.Resources.Logo_Impressao
            e.Graphics.DrawImageUnscaled(Logo, e.MarginBounds.Left, e.MarginBounds.Top)
        End Using

        e.Graphics.DrawString(My.Resources.Strings.RELATORIO_CONTATOS, FonteTitulo, Brushes.Navy, e.MarginBounds.Left + 70, e.MarginBounds.Top + 5)
        e.Graphics.DrawString("AgendaLANRELIX Lite 5.0.1", FonteTexto, Brushes.Black, e.MarginBounds.Left + 70, e.MarginBounds.Top + 30)

        Right = New StringFormat()
        Right.Alignment = StringAlignment.Far

        e.Graphics.DrawString(My.Resources.Strings.PAGINA & " " & Format(Me.Pagina, "00"), FonteTexto, Brushes.Black, _
            New RectangleF(e.MarginBounds.Right - 100, e.MarginBounds.Top + 5, 100, 20), Right)

        e.Graphics.DrawString(Format(DateTime.Now, My.Resources.Strings.DATE_FORMAT), FonteTexto, Brushes.Black, _
            New RectangleF(e.MarginBounds.Right - 100, e.MarginBounds.Top + 30, 100, 20), Right)

        Right.FormatFlags += StringFormatFlags.NoWrap
        Right.Trimming = StringTrimming.EllipsisCharacter

        ' Each column gets an equal share of the page width, less a 10-unit gap. For example, a
        ' width of 650 with Count 3 gives 650 / 3 - 10 = 206.67, which is stored as 207.
        Width = e.MarginBounds.Width / Me.Count - 10
        If (Me.RadTelefone.Checked) Then Telefone = e.MarginBounds.Width / Me.Count - 10
        If (Me.RadEmail.Checked) Then Email = e.MarginBounds.Width / Me.Count - 10

        e.Graphics.DrawString(My.Resources.Strings.NOME, FonteCabecalho, Brushes.Black, e.MarginBounds.Left, _
            e.MarginBounds.Top + 80)
        If (Me.RadTelefone.Checked) Then e.Graphics.DrawString(My.Resources.Strings.TELEFONE, FonteCabecalho, Brushes.Black, e.MarginBounds.Left + Width + 10, _
            e.MarginBounds.Top + 80)
        ' When the phone column is off, Telefone stays 0, so the e-mail column starts right after
        ' the name column.
        If (Me.RadEmail.Checked) Then e.Graphics.DrawString(My.Resources.Strings.EMAIL, FonteCabecalho, Brushes.Black, e.MarginBounds.Left + (Width + 10) + (Telefone + 10), _
            e.MarginBounds.Top + 80)

        e.Graphics.DrawLine(Pens.Black, e.MarginBounds.Left, e.MarginBounds.Top + 98, e.MarginBounds.Right, _
            e.MarginBounds.Top + 98)

        Top = e.MarginBounds.Top + 100

        Row = Me.DataSet.Tables(0)

        ' The loop ends when all records are printed or a 20-unit row would pass the bottom
        ' margin. Records left over are printed on the next page, because RegistroAtual keeps its
        ' value between PrintPage calls.
        Do While (Me.RegistroAtual < Row.Rows.Count) And (Top < e.MarginBounds.Bottom - 20)

            Dim Heights As Integer = 20

            'DrawString...
            Right.Dispose()
            Right = New StringFormat()
            Right.FormatFlags += StringFormatFlags.NoWrap
            Right.Trimming = StringTrimming.EllipsisCharacter

            e.Graphics.DrawString(Row.Rows(Me.RegistroAtual)("Nome"), FonteCabecalho, Brushes.Black, _
                New RectangleF(e.MarginBounds.Left, Top, Width, 20), Right)

            If (Me.RadTelefone.Checked) Then

                Dim R As New RectangleF(e.MarginBounds.Left + Width + 10, _
                    Top, Telefone, 20)

                Dim S As SizeF = e.Graphics.MeasureString(Row.Rows(Me.RegistroAtual)("Telefone"), FonteCabecalho, _
                    R.Width)

                R.Height = S.Height

                ' A row is as tall as its tallest wrapped phone or e-mail text, and never less
                ' than 20. The name is drawn NoWrap, so it stays on one line.
                If (S.Height > Heights) Then Heights = S.Height

                e.Graphics.DrawString(Row.Rows(Me.RegistroAtual)("Telefone"), FonteCabecalho, Brushes.Black, R)

            End If

            If (Me.RadEmail.Checked) Then

                Dim R As New RectangleF(e.MarginBounds.Left + (Width + 10) + (Telefone + 10), _
                    Top, Email, 20)

                Dim S As SizeF = e.Graphics.MeasureString(Row.Rows(Me.RegistroAtual)("Email"), FonteCabecalho, _
                    R.Width)

                R.Height = S.Height

                If (S.Height > Heights) Then Heights = S.Height

                e.Graphics.DrawString(Row.Rows(Me.RegistroAtual)("Email"), FonteCabecalho, Brushes.Black, R)

            End If

            Top += Heights

            Me.RegistroAtual += 1

        Loop

        Row = Nothing
        Right.Dispose()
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
