<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAgendaSICPRO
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
        Me.PicAgendaSICPRO = New System.Windows.Forms.PictureBox
        Me.LnkAgendaSICPRO = New System.Windows.Forms.LinkLabel
        Me.BtnSair = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PicAgendaSICPRO
        '
        Me.PicAgendaSICPRO.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.agendasicpro
        Me.PicAgendaSICPRO.Location = New System.Drawing.Point(12, 12)
        Me.PicAgendaSICPRO.Size = New System.Drawing.Size(380, 120)
        Me.PicAgendaSICPRO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicAgendaSICPRO.TabStop = False
        Me.PicAgendaSICPRO.Name = "PicAgendaSICPRO"
        '
        'LnkAgendaSICPRO
        '
        Me.LnkAgendaSICPRO.AutoSize = True
        Me.LnkAgendaSICPRO.Location = New System.Drawing.Point(12, 146)
        Me.LnkAgendaSICPRO.TabIndex = 0
        Me.LnkAgendaSICPRO.TabStop = True
        Me.LnkAgendaSICPRO.Text = "AgendaSICPRO"
        Me.LnkAgendaSICPRO.Name = "LnkAgendaSICPRO"
        '
        'BtnSair
        '
        Me.BtnSair.Location = New System.Drawing.Point(312, 140)
        Me.BtnSair.Size = New System.Drawing.Size(80, 30)
        Me.BtnSair.TabIndex = 1
        Me.BtnSair.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.exit_16x16
        Me.BtnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSair.Text = "Sair"
        Me.BtnSair.UseVisualStyleBackColor = True
        Me.BtnSair.Name = "BtnSair"
        '
        'FrmAgendaSICPRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 182)
        Me.Controls.Add(Me.PicAgendaSICPRO)
        Me.Controls.Add(Me.LnkAgendaSICPRO)
        Me.Controls.Add(Me.BtnSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "AgendaSICPRO"
        Me.Name = "FrmAgendaSICPRO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicAgendaSICPRO As System.Windows.Forms.PictureBox
    Friend WithEvents LnkAgendaSICPRO As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnSair As System.Windows.Forms.Button
End Class
