<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmail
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
        Me.PicEmail = New System.Windows.Forms.PictureBox
        Me.LblEmail = New System.Windows.Forms.Label
        Me.TxtEmail = New System.Windows.Forms.TextBox
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PicEmail
        '
        Me.PicEmail.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.mail_32x32
        Me.PicEmail.Location = New System.Drawing.Point(12, 12)
        Me.PicEmail.Size = New System.Drawing.Size(32, 32)
        Me.PicEmail.TabStop = False
        Me.PicEmail.Name = "PicEmail"
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(56, 23)
        Me.LblEmail.TabIndex = 0
        Me.LblEmail.Text = My.Resources.Strings.EMAIL
        Me.LblEmail.Name = "LblEmail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(110, 20)
        Me.TxtEmail.Size = New System.Drawing.Size(250, 20)
        Me.TxtEmail.TabIndex = 1
        Me.TxtEmail.Name = "TxtEmail"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(194, 56)
        Me.BtnOK.Size = New System.Drawing.Size(80, 30)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.Name = "BtnOK"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(280, 56)
        Me.BtnCancelar.Size = New System.Drawing.Size(80, 30)
        Me.BtnCancelar.TabIndex = 3
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        Me.BtnCancelar.Name = "BtnCancelar"
        '
        'FrmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 98)
        Me.Controls.Add(Me.PicEmail)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.AcceptButton = Me.BtnOK
        Me.Text = "E-mail"
        Me.Name = "FrmEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicEmail As System.Windows.Forms.PictureBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class
