<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmContatos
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
        Me.LblCodigo = New System.Windows.Forms.Label
        Me.TxtCodigo = New System.Windows.Forms.TextBox
        Me.LblTipo = New System.Windows.Forms.Label
        Me.CboTipo = New System.Windows.Forms.ComboBox
        Me.LblNome = New System.Windows.Forms.Label
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.LblTelefone = New System.Windows.Forms.Label
        Me.TxtTelefone = New System.Windows.Forms.TextBox
        Me.LblDataNascimento = New System.Windows.Forms.Label
        Me.TxtDataNascimento = New System.Windows.Forms.TextBox
        Me.LblCNPJCPF = New System.Windows.Forms.Label
        Me.TxtCNPJCPF = New System.Windows.Forms.TextBox
        Me.LblIERG = New System.Windows.Forms.Label
        Me.TxtIERG = New System.Windows.Forms.TextBox
        Me.LblEndereco = New System.Windows.Forms.Label
        Me.TxtEndereco = New System.Windows.Forms.TextBox
        Me.LblNumero = New System.Windows.Forms.Label
        Me.TxtNumero = New System.Windows.Forms.TextBox
        Me.LblBairro = New System.Windows.Forms.Label
        Me.TxtBairro = New System.Windows.Forms.TextBox
        Me.LblCEP = New System.Windows.Forms.Label
        Me.TxtCEP = New System.Windows.Forms.TextBox
        Me.LblCidade = New System.Windows.Forms.Label
        Me.TxtCidade = New System.Windows.Forms.TextBox
        Me.LblUF = New System.Windows.Forms.Label
        Me.TxtUF = New System.Windows.Forms.TextBox
        Me.LblEmail = New System.Windows.Forms.Label
        Me.TxtEmail = New System.Windows.Forms.TextBox
        Me.LblSite = New System.Windows.Forms.Label
        Me.TxtSite = New System.Windows.Forms.TextBox
        Me.LblObservacoes = New System.Windows.Forms.Label
        Me.TxtObservacoes = New System.Windows.Forms.TextBox
        Me.BtnGravar = New System.Windows.Forms.Button
        Me.BtnExcluir = New System.Windows.Forms.Button
        Me.BtnSair = New System.Windows.Forms.Button
        Me.LblStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LblCodigo
        '
        Me.LblCodigo.AutoSize = True
        Me.LblCodigo.Location = New System.Drawing.Point(12, 15)
        Me.LblCodigo.TabIndex = 0
        Me.LblCodigo.Text = "Código"
        Me.LblCodigo.Name = "LblCodigo"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(100, 12)
        Me.TxtCodigo.Size = New System.Drawing.Size(80, 20)
        Me.TxtCodigo.TabIndex = 1
        Me.TxtCodigo.Name = "TxtCodigo"
        '
        'LblTipo
        '
        Me.LblTipo.AutoSize = True
        Me.LblTipo.Location = New System.Drawing.Point(250, 15)
        Me.LblTipo.TabIndex = 2
        Me.LblTipo.Text = "Tipo"
        Me.LblTipo.Name = "LblTipo"
        '
        'CboTipo
        '
        Me.CboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipo.Location = New System.Drawing.Point(320, 12)
        Me.CboTipo.Size = New System.Drawing.Size(130, 21)
        Me.CboTipo.TabIndex = 3
        Me.CboTipo.Name = "CboTipo"
        '
        'LblNome
        '
        Me.LblNome.AutoSize = True
        Me.LblNome.Location = New System.Drawing.Point(12, 43)
        Me.LblNome.TabIndex = 4
        Me.LblNome.Text = My.Resources.Strings.NOME
        Me.LblNome.Name = "LblNome"
        '
        'TxtNome
        '
        Me.TxtNome.Location = New System.Drawing.Point(100, 40)
        Me.TxtNome.Size = New System.Drawing.Size(350, 20)
        Me.TxtNome.TabIndex = 5
        Me.TxtNome.Name = "TxtNome"
        '
        'LblTelefone
        '
        Me.LblTelefone.AutoSize = True
        Me.LblTelefone.Location = New System.Drawing.Point(12, 71)
        Me.LblTelefone.TabIndex = 6
        Me.LblTelefone.Text = My.Resources.Strings.TELEFONE
        Me.LblTelefone.Name = "LblTelefone"
        '
        'TxtTelefone
        '
        Me.TxtTelefone.Location = New System.Drawing.Point(100, 68)
        Me.TxtTelefone.Size = New System.Drawing.Size(140, 20)
        Me.TxtTelefone.TabIndex = 7
        Me.TxtTelefone.Name = "TxtTelefone"
        '
        'LblDataNascimento
        '
        Me.LblDataNascimento.AutoSize = True
        Me.LblDataNascimento.Location = New System.Drawing.Point(250, 71)
        Me.LblDataNascimento.TabIndex = 8
        Me.LblDataNascimento.Text = "Nascimento"
        Me.LblDataNascimento.Name = "LblDataNascimento"
        '
        'TxtDataNascimento
        '
        Me.TxtDataNascimento.Location = New System.Drawing.Point(350, 68)
        Me.TxtDataNascimento.Size = New System.Drawing.Size(100, 20)
        Me.TxtDataNascimento.TabIndex = 9
        Me.TxtDataNascimento.Name = "TxtDataNascimento"
        '
        'LblCNPJCPF
        '
        Me.LblCNPJCPF.AutoSize = True
        Me.LblCNPJCPF.Location = New System.Drawing.Point(12, 99)
        Me.LblCNPJCPF.TabIndex = 10
        Me.LblCNPJCPF.Text = My.Resources.Strings.CNPJCPF_GERAL
        Me.LblCNPJCPF.Name = "LblCNPJCPF"
        '
        'TxtCNPJCPF
        '
        Me.TxtCNPJCPF.Location = New System.Drawing.Point(100, 96)
        Me.TxtCNPJCPF.Size = New System.Drawing.Size(140, 20)
        Me.TxtCNPJCPF.TabIndex = 11
        Me.TxtCNPJCPF.Name = "TxtCNPJCPF"
        '
        'LblIERG
        '
        Me.LblIERG.AutoSize = True
        Me.LblIERG.Location = New System.Drawing.Point(250, 99)
        Me.LblIERG.TabIndex = 12
        Me.LblIERG.Text = My.Resources.Strings.IERG_GERAL
        Me.LblIERG.Name = "LblIERG"
        '
        'TxtIERG
        '
        Me.TxtIERG.Location = New System.Drawing.Point(320, 96)
        Me.TxtIERG.Size = New System.Drawing.Size(130, 20)
        Me.TxtIERG.TabIndex = 13
        Me.TxtIERG.Name = "TxtIERG"
        '
        'LblEndereco
        '
        Me.LblEndereco.AutoSize = True
        Me.LblEndereco.Location = New System.Drawing.Point(12, 127)
        Me.LblEndereco.TabIndex = 14
        Me.LblEndereco.Text = "Endereço"
        Me.LblEndereco.Name = "LblEndereco"
        '
        'TxtEndereco
        '
        Me.TxtEndereco.Location = New System.Drawing.Point(100, 124)
        Me.TxtEndereco.Size = New System.Drawing.Size(250, 20)
        Me.TxtEndereco.TabIndex = 15
        Me.TxtEndereco.Name = "TxtEndereco"
        '
        'LblNumero
        '
        Me.LblNumero.AutoSize = True
        Me.LblNumero.Location = New System.Drawing.Point(360, 127)
        Me.LblNumero.TabIndex = 16
        Me.LblNumero.Text = "Nº"
        Me.LblNumero.Name = "LblNumero"
        '
        'TxtNumero
        '
        Me.TxtNumero.Location = New System.Drawing.Point(390, 124)
        Me.TxtNumero.Size = New System.Drawing.Size(60, 20)
        Me.TxtNumero.TabIndex = 17
        Me.TxtNumero.Name = "TxtNumero"
        '
        'LblBairro
        '
        Me.LblBairro.AutoSize = True
        Me.LblBairro.Location = New System.Drawing.Point(12, 155)
        Me.LblBairro.TabIndex = 18
        Me.LblBairro.Text = "Bairro"
        Me.LblBairro.Name = "LblBairro"
        '
        'TxtBairro
        '
        Me.TxtBairro.Location = New System.Drawing.Point(100, 152)
        Me.TxtBairro.Size = New System.Drawing.Size(140, 20)
        Me.TxtBairro.TabIndex = 19
        Me.TxtBairro.Name = "TxtBairro"
        '
        'LblCEP
        '
        Me.LblCEP.AutoSize = True
        Me.LblCEP.Location = New System.Drawing.Point(250, 155)
        Me.LblCEP.TabIndex = 20
        Me.LblCEP.Text = "CEP"
        Me.LblCEP.Name = "LblCEP"
        '
        'TxtCEP
        '
        Me.TxtCEP.Location = New System.Drawing.Point(350, 152)
        Me.TxtCEP.Size = New System.Drawing.Size(100, 20)
        Me.TxtCEP.TabIndex = 21
        Me.TxtCEP.Name = "TxtCEP"
        '
        'LblCidade
        '
        Me.LblCidade.AutoSize = True
        Me.LblCidade.Location = New System.Drawing.Point(12, 183)
        Me.LblCidade.TabIndex = 22
        Me.LblCidade.Text = "Cidade"
        Me.LblCidade.Name = "LblCidade"
        '
        'TxtCidade
        '
        Me.TxtCidade.Location = New System.Drawing.Point(100, 180)
        Me.TxtCidade.Size = New System.Drawing.Size(250, 20)
        Me.TxtCidade.TabIndex = 23
        Me.TxtCidade.Name = "TxtCidade"
        '
        'LblUF
        '
        Me.LblUF.AutoSize = True
        Me.LblUF.Location = New System.Drawing.Point(360, 183)
        Me.LblUF.TabIndex = 24
        Me.LblUF.Text = "UF"
        Me.LblUF.Name = "LblUF"
        '
        'TxtUF
        '
        Me.TxtUF.Location = New System.Drawing.Point(390, 180)
        Me.TxtUF.Size = New System.Drawing.Size(60, 20)
        Me.TxtUF.TabIndex = 25
        Me.TxtUF.MaxLength = 2
        Me.TxtUF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUF.Name = "TxtUF"
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(12, 211)
        Me.LblEmail.TabIndex = 26
        Me.LblEmail.Text = My.Resources.Strings.EMAIL
        Me.LblEmail.Name = "LblEmail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(100, 208)
        Me.TxtEmail.Size = New System.Drawing.Size(350, 20)
        Me.TxtEmail.TabIndex = 27
        Me.TxtEmail.Name = "TxtEmail"
        '
        'LblSite
        '
        Me.LblSite.AutoSize = True
        Me.LblSite.Location = New System.Drawing.Point(12, 239)
        Me.LblSite.TabIndex = 28
        Me.LblSite.Text = "Site"
        Me.LblSite.Name = "LblSite"
        '
        'TxtSite
        '
        Me.TxtSite.Location = New System.Drawing.Point(100, 236)
        Me.TxtSite.Size = New System.Drawing.Size(350, 20)
        Me.TxtSite.TabIndex = 29
        Me.TxtSite.Name = "TxtSite"
        '
        'LblObservacoes
        '
        Me.LblObservacoes.AutoSize = True
        Me.LblObservacoes.Location = New System.Drawing.Point(12, 267)
        Me.LblObservacoes.TabIndex = 30
        Me.LblObservacoes.Text = "Observações"
        Me.LblObservacoes.Name = "LblObservacoes"
        '
        'TxtObservacoes
        '
        Me.TxtObservacoes.Location = New System.Drawing.Point(100, 264)
        Me.TxtObservacoes.Size = New System.Drawing.Size(350, 20)
        Me.TxtObservacoes.TabIndex = 31
        Me.TxtObservacoes.Multiline = True
        Me.TxtObservacoes.Size = New System.Drawing.Size(350, 70)
        Me.TxtObservacoes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtObservacoes.Name = "TxtObservacoes"
        '
        'BtnGravar
        '
        Me.BtnGravar.Location = New System.Drawing.Point(190, 345)
        Me.BtnGravar.Size = New System.Drawing.Size(80, 30)
        Me.BtnGravar.TabIndex = 32
        Me.BtnGravar.Text = "Gravar"
        Me.BtnGravar.UseVisualStyleBackColor = True
        Me.BtnGravar.Name = "BtnGravar"
        '
        'BtnExcluir
        '
        Me.BtnExcluir.Location = New System.Drawing.Point(280, 345)
        Me.BtnExcluir.Size = New System.Drawing.Size(80, 30)
        Me.BtnExcluir.TabIndex = 33
        Me.BtnExcluir.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.delete_16x16
        Me.BtnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnExcluir.Text = "Excluir"
        Me.BtnExcluir.UseVisualStyleBackColor = True
        Me.BtnExcluir.Name = "BtnExcluir"
        '
        'BtnSair
        '
        Me.BtnSair.Location = New System.Drawing.Point(370, 345)
        Me.BtnSair.Size = New System.Drawing.Size(80, 30)
        Me.BtnSair.TabIndex = 34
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
        Me.LblStatus.Location = New System.Drawing.Point(0, 386)
        Me.LblStatus.Size = New System.Drawing.Size(462, 20)
        Me.LblStatus.TabIndex = 35
        Me.LblStatus.Name = "LblStatus"
        '
        'FrmContatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 406)
        Me.Controls.Add(Me.LblCodigo)
        Me.Controls.Add(Me.TxtCodigo)
        Me.Controls.Add(Me.LblTipo)
        Me.Controls.Add(Me.CboTipo)
        Me.Controls.Add(Me.LblNome)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.LblTelefone)
        Me.Controls.Add(Me.TxtTelefone)
        Me.Controls.Add(Me.LblDataNascimento)
        Me.Controls.Add(Me.TxtDataNascimento)
        Me.Controls.Add(Me.LblCNPJCPF)
        Me.Controls.Add(Me.TxtCNPJCPF)
        Me.Controls.Add(Me.LblIERG)
        Me.Controls.Add(Me.TxtIERG)
        Me.Controls.Add(Me.LblEndereco)
        Me.Controls.Add(Me.TxtEndereco)
        Me.Controls.Add(Me.LblNumero)
        Me.Controls.Add(Me.TxtNumero)
        Me.Controls.Add(Me.LblBairro)
        Me.Controls.Add(Me.TxtBairro)
        Me.Controls.Add(Me.LblCEP)
        Me.Controls.Add(Me.TxtCEP)
        Me.Controls.Add(Me.LblCidade)
        Me.Controls.Add(Me.TxtCidade)
        Me.Controls.Add(Me.LblUF)
        Me.Controls.Add(Me.TxtUF)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.LblSite)
        Me.Controls.Add(Me.TxtSite)
        Me.Controls.Add(Me.LblObservacoes)
        Me.Controls.Add(Me.TxtObservacoes)
        Me.Controls.Add(Me.BtnGravar)
        Me.Controls.Add(Me.BtnExcluir)
        Me.Controls.Add(Me.BtnSair)
        Me.Controls.Add(Me.LblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.KeyPreview = True
        Me.Text = "Contatos"
        Me.Name = "FrmContatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblCodigo As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents LblTipo As System.Windows.Forms.Label
    Friend WithEvents CboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents LblNome As System.Windows.Forms.Label
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefone As System.Windows.Forms.Label
    Friend WithEvents TxtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents LblDataNascimento As System.Windows.Forms.Label
    Friend WithEvents TxtDataNascimento As System.Windows.Forms.TextBox
    Friend WithEvents LblCNPJCPF As System.Windows.Forms.Label
    Friend WithEvents TxtCNPJCPF As System.Windows.Forms.TextBox
    Friend WithEvents LblIERG As System.Windows.Forms.Label
    Friend WithEvents TxtIERG As System.Windows.Forms.TextBox
    Friend WithEvents LblEndereco As System.Windows.Forms.Label
    Friend WithEvents TxtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents LblNumero As System.Windows.Forms.Label
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents LblBairro As System.Windows.Forms.Label
    Friend WithEvents TxtBairro As System.Windows.Forms.TextBox
    Friend WithEvents LblCEP As System.Windows.Forms.Label
    Friend WithEvents TxtCEP As System.Windows.Forms.TextBox
    Friend WithEvents LblCidade As System.Windows.Forms.Label
    Friend WithEvents TxtCidade As System.Windows.Forms.TextBox
    Friend WithEvents LblUF As System.Windows.Forms.Label
    Friend WithEvents TxtUF As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblSite As System.Windows.Forms.Label
    Friend WithEvents TxtSite As System.Windows.Forms.TextBox
    Friend WithEvents LblObservacoes As System.Windows.Forms.Label
    Friend WithEvents TxtObservacoes As System.Windows.Forms.TextBox
    Friend WithEvents BtnGravar As System.Windows.Forms.Button
    Friend WithEvents BtnExcluir As System.Windows.Forms.Button
    Friend WithEvents BtnSair As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label
End Class
