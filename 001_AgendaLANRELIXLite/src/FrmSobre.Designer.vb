<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSobre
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
        Me.PicSobre = New System.Windows.Forms.PictureBox
        Me.LblProduto = New System.Windows.Forms.Label
        Me.LblDeveloper = New System.Windows.Forms.Label
        Me.BtnSair = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PicSobre
        '
        Me.PicSobre.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.about
        Me.PicSobre.Location = New System.Drawing.Point(12, 12)
        Me.PicSobre.Size = New System.Drawing.Size(64, 64)
        Me.PicSobre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicSobre.TabStop = False
        Me.PicSobre.Name = "PicSobre"
        '
        'LblProduto
        '
        Me.LblProduto.AutoSize = True
        Me.LblProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblProduto.Location = New System.Drawing.Point(90, 20)
        Me.LblProduto.TabIndex = 0
        Me.LblProduto.Text = "AgendaLANRELIX Lite 5.0.1"
        Me.LblProduto.Name = "LblProduto"
        '
        'LblDeveloper
        '
        Me.LblDeveloper.AutoSize = True
        Me.LblDeveloper.Location = New System.Drawing.Point(90, 51)
        Me.LblDeveloper.TabIndex = 1
        Me.LblDeveloper.Text = "LANRELIX"
        Me.LblDeveloper.Name = "LblDeveloper"
        '
        'BtnSair
        '
        Me.BtnSair.Location = New System.Drawing.Point(222, 90)
        Me.BtnSair.Size = New System.Drawing.Size(80, 30)
        Me.BtnSair.TabIndex = 2
        Me.BtnSair.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.exit_16x16
        Me.BtnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSair.Text = "Sair"
        Me.BtnSair.UseVisualStyleBackColor = True
        Me.BtnSair.Name = "BtnSair"
        '
        'FrmSobre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 132)
        Me.Controls.Add(Me.PicSobre)
        Me.Controls.Add(Me.LblProduto)
        Me.Controls.Add(Me.LblDeveloper)
        Me.Controls.Add(Me.BtnSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "Sobre"
        Me.Name = "FrmSobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicSobre As System.Windows.Forms.PictureBox
    Friend WithEvents LblProduto As System.Windows.Forms.Label
    Friend WithEvents LblDeveloper As System.Windows.Forms.Label
    Friend WithEvents BtnSair As System.Windows.Forms.Button
End Class
