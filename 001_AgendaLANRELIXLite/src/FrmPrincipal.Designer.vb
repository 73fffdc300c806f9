<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrincipal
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrincipal))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IdiomaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortuguêsDoBrasilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InglêsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EspanholToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ConfigurarPáginaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.AbrirLocalDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AgendaSICPROToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.BtnContatos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnVisualizar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnExcluir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnImprimir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnSobre = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnSair = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TxtPesquisar = New System.Windows.Forms.ToolStripTextBox
        Me.BtnLocalizar = New System.Windows.Forms.ToolStripButton
        Me.LstContatos = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Letras = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.TabPage24 = New System.Windows.Forms.TabPage
        Me.TabPage25 = New System.Windows.Forms.TabPage
        Me.TabPage26 = New System.Windows.Forms.TabPage
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.LbLStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ContatosMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VisualizarContatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ExcluirContatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Calravan = New System.Windows.Forms.WebBrowser
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.Letras.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ContatosMenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem, Me.OpçõesToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.SairToolStripMenuItem})
        Me.MenuStrip.Name = "MenuStrip"
        '
        'CadastrosToolStripMenuItem
        '
        resources.ApplyResources(Me.CadastrosToolStripMenuItem, "CadastrosToolStripMenuItem")
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContatosToolStripMenuItem, Me.ToolStripSeparator10, Me.ImportarToolStripMenuItem})
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        '
        'ContatosToolStripMenuItem
        '
        resources.ApplyResources(Me.ContatosToolStripMenuItem, "ContatosToolStripMenuItem")
        Me.ContatosToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.user_16x16
        Me.ContatosToolStripMenuItem.Name = "ContatosToolStripMenuItem"
        '
        'ToolStripSeparator10
        '
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ImportarToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportarToolStripMenuItem, "ImportarToolStripMenuItem")
        Me.ImportarToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.import_16x16
        Me.ImportarToolStripMenuItem.Name = "ImportarToolStripMenuItem"
        '
        'OpçõesToolStripMenuItem
        '
        resources.ApplyResources(Me.OpçõesToolStripMenuItem, "OpçõesToolStripMenuItem")
        Me.OpçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IdiomaToolStripMenuItem, Me.ToolStripSeparator1, Me.ConfigurarPáginaToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator11, Me.AbrirLocalDeDadosToolStripMenuItem})
        Me.OpçõesToolStripMenuItem.Name = "OpçõesToolStripMenuItem"
        '
        'IdiomaToolStripMenuItem
        '
        resources.ApplyResources(Me.IdiomaToolStripMenuItem, "IdiomaToolStripMenuItem")
        Me.IdiomaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortuguêsDoBrasilToolStripMenuItem, Me.InglêsToolStripMenuItem, Me.EspanholToolStripMenuItem})
        Me.IdiomaToolStripMenuItem.Name = "IdiomaToolStripMenuItem"
        '
        'PortuguêsDoBrasilToolStripMenuItem
        '
        resources.ApplyResources(Me.PortuguêsDoBrasilToolStripMenuItem, "PortuguêsDoBrasilToolStripMenuItem")
        Me.PortuguêsDoBrasilToolStripMenuItem.CheckOnClick = True
        Me.PortuguêsDoBrasilToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.flag_brazil_16x16
        Me.PortuguêsDoBrasilToolStripMenuItem.Name = "PortuguêsDoBrasilToolStripMenuItem"
        '
        'InglêsToolStripMenuItem
        '
        resources.ApplyResources(Me.InglêsToolStripMenuItem, "InglêsToolStripMenuItem")
        Me.InglêsToolStripMenuItem.CheckOnClick = True
        Me.InglêsToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.flag_usa_16x16
        Me.InglêsToolStripMenuItem.Name = "InglêsToolStripMenuItem"
        '
        'EspanholToolStripMenuItem
        '
        resources.ApplyResources(Me.EspanholToolStripMenuItem, "EspanholToolStripMenuItem")
        Me.EspanholToolStripMenuItem.CheckOnClick = True
        Me.EspanholToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.flag_spain_16x16
        Me.EspanholToolStripMenuItem.Name = "EspanholToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ConfigurarPáginaToolStripMenuItem
        '
        resources.ApplyResources(Me.ConfigurarPáginaToolStripMenuItem, "ConfigurarPáginaToolStripMenuItem")
        Me.ConfigurarPáginaToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.document_preferences_16x16
        Me.ConfigurarPáginaToolStripMenuItem.Name = "ConfigurarPáginaToolStripMenuItem"
        '
        'ImprimirToolStripMenuItem
        '
        resources.ApplyResources(Me.ImprimirToolStripMenuItem, "ImprimirToolStripMenuItem")
        Me.ImprimirToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.printer_16x16
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        '
        'ToolStripSeparator11
        '
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'AbrirLocalDeDadosToolStripMenuItem
        '
        resources.ApplyResources(Me.AbrirLocalDeDadosToolStripMenuItem, "AbrirLocalDeDadosToolStripMenuItem")
        Me.AbrirLocalDeDadosToolStripMenuItem.Name = "AbrirLocalDeDadosToolStripMenuItem"
        '
        'AjudaToolStripMenuItem
        '
        resources.ApplyResources(Me.AjudaToolStripMenuItem, "AjudaToolStripMenuItem")
        Me.AjudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SobreToolStripMenuItem, Me.ToolStripSeparator2, Me.AgendaSICPROToolStripMenuItem})
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        '
        'SobreToolStripMenuItem
        '
        resources.ApplyResources(Me.SobreToolStripMenuItem, "SobreToolStripMenuItem")
        Me.SobreToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.help_16x16
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'AgendaSICPROToolStripMenuItem
        '
        resources.ApplyResources(Me.AgendaSICPROToolStripMenuItem, "AgendaSICPROToolStripMenuItem")
        Me.AgendaSICPROToolStripMenuItem.Name = "AgendaSICPROToolStripMenuItem"
        '
        'SairToolStripMenuItem
        '
        resources.ApplyResources(Me.SairToolStripMenuItem, "SairToolStripMenuItem")
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnContatos, Me.ToolStripSeparator3, Me.BtnVisualizar, Me.ToolStripSeparator4, Me.BtnExcluir, Me.ToolStripSeparator5, Me.BtnImprimir, Me.ToolStripSeparator6, Me.BtnSobre, Me.ToolStripSeparator7, Me.BtnSair, Me.ToolStripSeparator8, Me.ToolStripLabel1, Me.TxtPesquisar, Me.BtnLocalizar})
        Me.ToolStrip.Name = "ToolStrip"
        '
        'BtnContatos
        '
        resources.ApplyResources(Me.BtnContatos, "BtnContatos")
        Me.BtnContatos.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.user_16x16
        Me.BtnContatos.Name = "BtnContatos"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'BtnVisualizar
        '
        resources.ApplyResources(Me.BtnVisualizar, "BtnVisualizar")
        Me.BtnVisualizar.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.user_view_16x16
        Me.BtnVisualizar.Name = "BtnVisualizar"
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'BtnExcluir
        '
        resources.ApplyResources(Me.BtnExcluir, "BtnExcluir")
        Me.BtnExcluir.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.delete_16x16
        Me.BtnExcluir.Name = "BtnExcluir"
        '
        'ToolStripSeparator5
        '
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'BtnImprimir
        '
        resources.ApplyResources(Me.BtnImprimir, "BtnImprimir")
        Me.BtnImprimir.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.printer_16x16
        Me.BtnImprimir.Name = "BtnImprimir"
        '
        'ToolStripSeparator6
        '
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'BtnSobre
        '
        resources.ApplyResources(Me.BtnSobre, "BtnSobre")
        Me.BtnSobre.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.help_16x16
        Me.BtnSobre.Name = "BtnSobre"
        '
        'ToolStripSeparator7
        '
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'BtnSair
        '
        resources.ApplyResources(Me.BtnSair, "BtnSair")
        Me.BtnSair.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.exit_16x16
        Me.BtnSair.Name = "BtnSair"
        '
        'ToolStripSeparator8
        '
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'TxtPesquisar
        '
        resources.ApplyResources(Me.TxtPesquisar, "TxtPesquisar")
        Me.TxtPesquisar.Name = "TxtPesquisar"
        'Mono lays the box out at its text box's preferred width, which is 0 while empty
        Me.TxtPesquisar.TextBox.MinimumSize = New System.Drawing.Size(150, 0)
        '
        'BtnLocalizar
        '
        resources.ApplyResources(Me.BtnLocalizar, "BtnLocalizar")
        Me.BtnLocalizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnLocalizar.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.view_16x16
        Me.BtnLocalizar.Name = "BtnLocalizar"
        '
        'LstContatos
        '
        resources.ApplyResources(Me.LstContatos, "LstContatos")
        Me.LstContatos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LstContatos.FullRowSelect = True
        Me.LstContatos.Name = "LstContatos"
        Me.LstContatos.UseCompatibleStateImageBehavior = False
        Me.LstContatos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'Letras
        '
        resources.ApplyResources(Me.Letras, "Letras")
        Me.Letras.Controls.Add(Me.TabPage1)
        Me.Letras.Controls.Add(Me.TabPage2)
        Me.Letras.Controls.Add(Me.TabPage3)
        Me.Letras.Controls.Add(Me.TabPage4)
        Me.Letras.Controls.Add(Me.TabPage5)
        Me.Letras.Controls.Add(Me.TabPage6)
        Me.Letras.Controls.Add(Me.TabPage7)
        Me.Letras.Controls.Add(Me.TabPage8)
        Me.Letras.Controls.Add(Me.TabPage9)
        Me.Letras.Controls.Add(Me.TabPage10)
        Me.Letras.Controls.Add(Me.TabPage11)
        Me.Letras.Controls.Add(Me.TabPage12)
        Me.Letras.Controls.Add(Me.TabPage13)
        Me.Letras.Controls.Add(Me.TabPage14)
        Me.Letras.Controls.Add(Me.TabPage15)
        Me.Letras.Controls.Add(Me.TabPage16)
        Me.Letras.Controls.Add(Me.TabPage17)
        Me.Letras.Controls.Add(Me.TabPage18)
        Me.Letras.Controls.Add(Me.TabPage19)
        Me.Letras.Controls.Add(Me.TabPage20)
        Me.Letras.Controls.Add(Me.TabPage21)
        Me.Letras.Controls.Add(Me.TabPage22)
        Me.Letras.Controls.Add(Me.TabPage23)
        Me.Letras.Controls.Add(Me.TabPage24)
        Me.Letras.Controls.Add(Me.TabPage25)
        Me.Letras.Controls.Add(Me.TabPage26)
        Me.Letras.Controls.Add(Me.TabPage27)
        Me.Letras.Multiline = True
        Me.Letras.Name = "Letras"
        Me.Letras.SelectedIndex = 0
        Me.Letras.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        resources.ApplyResources(Me.TabPage12, "TabPage12")
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        resources.ApplyResources(Me.TabPage13, "TabPage13")
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        resources.ApplyResources(Me.TabPage14, "TabPage14")
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        resources.ApplyResources(Me.TabPage15, "TabPage15")
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        resources.ApplyResources(Me.TabPage16, "TabPage16")
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage17
        '
        resources.ApplyResources(Me.TabPage17, "TabPage17")
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabPage18
        '
        resources.ApplyResources(Me.TabPage18, "TabPage18")
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        resources.ApplyResources(Me.TabPage19, "TabPage19")
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'TabPage20
        '
        resources.ApplyResources(Me.TabPage20, "TabPage20")
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TabPage21
        '
        resources.ApplyResources(Me.TabPage21, "TabPage21")
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'TabPage22
        '
        resources.ApplyResources(Me.TabPage22, "TabPage22")
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'TabPage23
        '
        resources.ApplyResources(Me.TabPage23, "TabPage23")
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        resources.ApplyResources(Me.TabPage24, "TabPage24")
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'TabPage25
        '
        resources.ApplyResources(Me.TabPage25, "TabPage25")
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'TabPage26
        '
        resources.ApplyResources(Me.TabPage26, "TabPage26")
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.UseVisualStyleBackColor = True
        '
        'TabPage27
        '
        resources.ApplyResources(Me.TabPage27, "TabPage27")
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'StatusStrip
        '
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LbLStatus})
        Me.StatusStrip.Name = "StatusStrip"
        '
        'LbLStatus
        '
        resources.ApplyResources(Me.LbLStatus, "LbLStatus")
        Me.LbLStatus.Name = "LbLStatus"
        '
        'ContatosMenuStrip
        '
        resources.ApplyResources(Me.ContatosMenuStrip, "ContatosMenuStrip")
        Me.ContatosMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisualizarContatoToolStripMenuItem, Me.ToolStripSeparator9, Me.ExcluirContatoToolStripMenuItem})
        Me.ContatosMenuStrip.Name = "ContatosMenuStrip"
        '
        'VisualizarContatoToolStripMenuItem
        '
        resources.ApplyResources(Me.VisualizarContatoToolStripMenuItem, "VisualizarContatoToolStripMenuItem")
        Me.VisualizarContatoToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.user_view_16x16
        Me.VisualizarContatoToolStripMenuItem.Name = "VisualizarContatoToolStripMenuItem"
        '
        'ToolStripSeparator9
        '
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ExcluirContatoToolStripMenuItem
        '
        resources.ApplyResources(Me.ExcluirContatoToolStripMenuItem, "ExcluirContatoToolStripMenuItem")
        Me.ExcluirContatoToolStripMenuItem.Image = Global.AgendaLANRELIXLite.My.Resources.Resources.delete_16x16
        Me.ExcluirContatoToolStripMenuItem.Name = "ExcluirContatoToolStripMenuItem"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Calravan)
        Me.Panel1.Name = "Panel1"
        '
        'Calravan
        '
        resources.ApplyResources(Me.Calravan, "Calravan")
        Me.Calravan.AllowNavigation = False
        Me.Calravan.AllowWebBrowserDrop = False
        Me.Calravan.IsWebBrowserContextMenuEnabled = False
        Me.Calravan.Name = "Calravan"
        Me.Calravan.ScriptErrorsSuppressed = True
        Me.Calravan.ScrollBarsEnabled = False
        Me.Calravan.WebBrowserShortcutsEnabled = False
        '
        'FrmPrincipal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.LstContatos)
        Me.Controls.Add(Me.Letras)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmPrincipal"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Letras.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ContatosMenuStrip.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents CadastrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdiomaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortuguêsDoBrasilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InglêsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EspanholToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AgendaSICPROToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnContatos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnVisualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnSobre As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TxtPesquisar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BtnLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstContatos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Letras As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage23 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage24 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage25 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents LbLStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContatosMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VisualizarContatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcluirContatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Calravan As System.Windows.Forms.WebBrowser
    Friend WithEvents ConfigurarPáginaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AbrirLocalDeDadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
