<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImprimir
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImprimir))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnImpressora = New System.Windows.Forms.Button
        Me.BtnSair = New System.Windows.Forms.Button
        Me.BtnVideo = New System.Windows.Forms.Button
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadTelefone = New System.Windows.Forms.CheckBox
        Me.RadEmail = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnImpressora)
        Me.GroupBox1.Controls.Add(Me.BtnSair)
        Me.GroupBox1.Controls.Add(Me.BtnVideo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 66)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BtnImpressora
        '
        Me.BtnImpressora.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.printer
        Me.BtnImpressora.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnImpressora.Location = New System.Drawing.Point(139, 19)
        Me.BtnImpressora.Name = "BtnImpressora"
        Me.BtnImpressora.Size = New System.Drawing.Size(43, 35)
        Me.BtnImpressora.TabIndex = 4
        Me.BtnImpressora.UseVisualStyleBackColor = True
        '
        'BtnSair
        '
        Me.BtnSair.Image = Global.AgendaLANRELIXLite.My.Resources.Resources._exit
        Me.BtnSair.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSair.Location = New System.Drawing.Point(198, 19)
        Me.BtnSair.Name = "BtnSair"
        Me.BtnSair.Size = New System.Drawing.Size(43, 35)
        Me.BtnSair.TabIndex = 5
        Me.BtnSair.UseVisualStyleBackColor = True
        '
        'BtnVideo
        '
        Me.BtnVideo.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.tv
        Me.BtnVideo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnVideo.Location = New System.Drawing.Point(80, 19)
        Me.BtnVideo.Name = "BtnVideo"
        Me.BtnVideo.Size = New System.Drawing.Size(43, 35)
        Me.BtnVideo.TabIndex = 3
        Me.BtnVideo.UseVisualStyleBackColor = True
        '
        'PrintDocument
        '
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        Me.PrintDialog.UseEXDialog = True
        '
        'PrintPreviewDialog
        '
        Me.PrintPreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog.Document = Me.PrintDocument
        Me.PrintPreviewDialog.Enabled = True
        Me.PrintPreviewDialog.Icon = CType(resources.GetObject("PrintPreviewDialog.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog.Name = "PrintPreviewDialog"
        Me.PrintPreviewDialog.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadEmail)
        Me.GroupBox2.Controls.Add(Me.RadTelefone)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(319, 42)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opções"
        '
        'RadTelefone
        '
        Me.RadTelefone.AutoSize = True
        Me.RadTelefone.Checked = True
        Me.RadTelefone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadTelefone.Location = New System.Drawing.Point(75, 16)
        Me.RadTelefone.Name = "RadTelefone"
        Me.RadTelefone.Size = New System.Drawing.Size(68, 17)
        Me.RadTelefone.TabIndex = 0
        Me.RadTelefone.Text = "Telefone"
        Me.RadTelefone.UseVisualStyleBackColor = True
        '
        'RadEmail
        '
        Me.RadEmail.AutoSize = True
        Me.RadEmail.Checked = True
        Me.RadEmail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadEmail.Location = New System.Drawing.Point(189, 16)
        Me.RadEmail.Name = "RadEmail"
        Me.RadEmail.Size = New System.Drawing.Size(54, 17)
        Me.RadEmail.TabIndex = 1
        Me.RadEmail.Text = "E-mail"
        Me.RadEmail.UseVisualStyleBackColor = True
        '
        'FrmImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 131)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmImprimir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnImpressora As System.Windows.Forms.Button
    Friend WithEvents BtnSair As System.Windows.Forms.Button
    Friend WithEvents BtnVideo As System.Windows.Forms.Button
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadEmail As System.Windows.Forms.CheckBox
    Friend WithEvents RadTelefone As System.Windows.Forms.CheckBox
End Class
