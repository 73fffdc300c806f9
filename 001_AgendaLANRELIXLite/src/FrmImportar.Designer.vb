<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportar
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
        Me.LblArquivo = New System.Windows.Forms.Label
        Me.TxtArquivo = New System.Windows.Forms.TextBox
        Me.BtnProcurar = New System.Windows.Forms.Button
        Me.BtnImportar = New System.Windows.Forms.Button
        Me.BtnSair = New System.Windows.Forms.Button
        Me.LblStatus = New System.Windows.Forms.Label
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'LblArquivo
        '
        Me.LblArquivo.AutoSize = True
        Me.LblArquivo.Location = New System.Drawing.Point(12, 18)
        Me.LblArquivo.TabIndex = 0
        Me.LblArquivo.Text = "Arquivo"
        Me.LblArquivo.Name = "LblArquivo"
        '
        'TxtArquivo
        '
        Me.TxtArquivo.Location = New System.Drawing.Point(70, 15)
        Me.TxtArquivo.Size = New System.Drawing.Size(300, 20)
        Me.TxtArquivo.TabIndex = 1
        Me.TxtArquivo.Name = "TxtArquivo"
        '
        'BtnProcurar
        '
        Me.BtnProcurar.Location = New System.Drawing.Point(376, 12)
        Me.BtnProcurar.Size = New System.Drawing.Size(40, 30)
        Me.BtnProcurar.TabIndex = 2
        Me.BtnProcurar.Text = "..."
        Me.BtnProcurar.UseVisualStyleBackColor = True
        Me.BtnProcurar.Name = "BtnProcurar"
        '
        'BtnImportar
        '
        Me.BtnImportar.Location = New System.Drawing.Point(246, 50)
        Me.BtnImportar.Size = New System.Drawing.Size(85, 30)
        Me.BtnImportar.TabIndex = 3
        Me.BtnImportar.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.import_16x16
        Me.BtnImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnImportar.Text = "Importar"
        Me.BtnImportar.UseVisualStyleBackColor = True
        Me.BtnImportar.Name = "BtnImportar"
        '
        'BtnSair
        '
        Me.BtnSair.Location = New System.Drawing.Point(337, 50)
        Me.BtnSair.Size = New System.Drawing.Size(80, 30)
        Me.BtnSair.TabIndex = 4
        Me.BtnSair.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.exit_16x16
        Me.BtnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSair.Text = "Sair"
        Me.BtnSair.UseVisualStyleBackColor = True
        Me.BtnSair.Name = "BtnSair"
        '
        'LblStatus
        '
        Me.LblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStatus.Location = New System.Drawing.Point(0, 92)
        Me.LblStatus.Size = New System.Drawing.Size(430, 20)
        Me.LblStatus.TabIndex = 5
        Me.LblStatus.Name = "LblStatus"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "AgendaLANRELIX Lite (*.mdb)|*.mdb|*.*|*.*"
        '
        'FrmImportar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 112)
        Me.Controls.Add(Me.LblArquivo)
        Me.Controls.Add(Me.TxtArquivo)
        Me.Controls.Add(Me.BtnProcurar)
        Me.Controls.Add(Me.BtnImportar)
        Me.Controls.Add(Me.BtnSair)
        Me.Controls.Add(Me.LblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "Importar"
        Me.Name = "FrmImportar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblArquivo As System.Windows.Forms.Label
    Friend WithEvents TxtArquivo As System.Windows.Forms.TextBox
    Friend WithEvents BtnProcurar As System.Windows.Forms.Button
    Friend WithEvents BtnImportar As System.Windows.Forms.Button
    Friend WithEvents BtnSair As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
