' Main contact-list window: it loads a business Contatos object, fills LstContatos either with the
' contacts for the letter tab chosen in Letras or with the results of a text search, and opens
' dialogs to view, edit, delete, print and import them. Two pieces of form state drive the
' refreshes: Status, which sets the label and wait cursor and blocks letter-change reloads while
' it isn't PRONTO, and Tipo, which records whether the list shows a letter or a search. After any
' dialog that edits data, the list is rebuilt the same way it was last filled. Changing language
' rebuilds the whole window: a new FrmPrincipal is shown and this one closes with Idioma set, so
' the exit path in FormClosing is skipped.
Imports LANRELIX.Business
Imports LANRELIX.Objects.Geral
Imports LANRELIX.Functions.Sistema

Public Class FrmPrincipal

    ''' <summary>
    ''' Created only in the normal branch of Form_Load; in the first-run instance it stays Nothing,
    ''' because that instance closes right away.
    ''' </summary>
    Dim Contatos As Contatos

#Region "Properties"
    ''' <summary>
    ''' Each value sets a status-label text and the wait cursor through the Status setter.
    ''' </summary>
    Enum eStatus As Byte
        PRONTO
        LENDO
        LOCALIZANDO
    End Enum

    ''' <summary>
    ''' Records how LstContatos was last filled, so Contatos_Click and Visualizar_Contato refresh it
    ''' the same way.
    ''' </summary>
    Enum eTipo As Byte
        VISUALIZAR
        LOCALIZAR
    End Enum

    Private _Status As eStatus = eStatus.PRONTO
    ''' <summary>
    ''' Letras_SelectedIndexChanged reloads only while this is PRONTO, so a tab change made by code
    ''' during a search does not overwrite the results.
    ''' </summary>
    Public Property Status() As eStatus
        Get
            Return _Status
        End Get
        Set(ByVal value As eStatus)
            _Status = value
            Select Case value
                Case eStatus.PRONTO
                    LbLStatus.Text = My.Resources.Strings.STATUS_PRONTO
                    '® Cursor padrão
                    Me.UseWaitCursor = False

                Case eStatus.LENDO
                    LbLStatus.Text = My.Resources.Strings.STATUS_LENDO
                    '® Circulo processando
                    Me.UseWaitCursor = True

                Case eStatus.LOCALIZANDO
                    LbLStatus.Text = My.Resources.Strings.STATUS_LOCALIZANDO
                    '® Circulo processando
                    Me.UseWaitCursor = True
            End Select
        End Set
    End Property

    Private _Tipo As eTipo = eTipo.VISUALIZAR
    ''' <summary>
    ''' Setting LOCALIZAR moves Letras to tab index 26, which raises Letras_SelectedIndexChanged;
    ''' Localizar sets Status first so that event does nothing.
    ''' </summary>
    Public Property Tipo() As eTipo
        Get
            Return _Tipo
        End Get
        Set(ByVal value As eTipo)
            _Tipo = value
            Select Case value
                Case eTipo.LOCALIZAR
                    Letras.SelectedIndex = 26
            End Select
        End Set
    End Property

    ''' <summary>
    ''' True only when Atualizar_Idioma is replacing this window, which tells FormClosing to skip
    ''' the exit steps.
    ''' </summary>
    Private _Idioma As Boolean = False
    Protected Property Idioma() As Boolean
        Get
            Return _Idioma
        End Get
        Set(ByVal value As Boolean)
            _Idioma = value
        End Set
    End Property

#End Region

#Region "Form's Events"

    ''' <summary>
    ''' Runs the exit steps (closing leftover print forms, then showing FrmAgendaSICPRO) only on a
    ''' real exit, not when a language change closes the old window.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Idioma Then
            ' Mono's print preview leaves its hidden status forms open, and the program ends only
            ' when every form is closed.
            For Indice As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                If Application.OpenForms(Indice).Name = "PrintingDialog" Then Application.OpenForms(Indice).Close()
            Next
            FrmAgendaSICPRO.Show()
        End If
    End Sub

    ''' <summary>
    ''' On first run the window stays hidden and at once replaces itself through Atualizar_Idioma;
    ''' FirstRun is cleared first, so the new instance takes the Else branch and loads normally.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hidden until the branch below decides whether this instance is kept, so a window that is
        ' about to be replaced never flashes on screen.
        Me.Visible = False
        Me.Text = "AgendaLANRELIX Lite 5.0.1"
        '® Inicializando Variaveis
        Call Inicializar()
        '® Verificar primeira execução
        If FirstRun Then
            FirstRun = False
            Call Atualizar_Idioma()
        Else
            Me.Visible = True
            '® Carregando Idioma
            Call Carregar_Idioma()
            '® Carregando Interface AD
            Call Carregar_Ad()
            '® Verificando E-mail
            Call Verificar_Email()

            Contatos = New Contatos
            Call Carregar_Contatos()
        End If

    End Sub

    ''' <summary>
    ''' Enter opens and Delete removes the selected contact, but only while the list has focus, so
    ''' typing in other controls is left alone.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If LstContatos.Focused Then
                    Call Visualizar_Contato()
                End If
            Case Keys.Delete
                If LstContatos.Focused Then
                    Call Deletar_Contato()
                End If
        End Select
    End Sub

#End Region

#Region "Menu's Events"

    '® Cadastros
    Private Sub Contatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContatosToolStripMenuItem.Click, BtnContatos.Click

        ' Disposing after the dialog means the next use of the default instance gets a fresh form;
        ' the list is then refreshed to show any edits.
        FrmContatos.ShowDialog()
        FrmContatos.Dispose()

        If Tipo = eTipo.VISUALIZAR Then
            Call Carregar_Contatos()
        Else
            Call Localizar()
        End If
    End Sub

    '® Ajuda
    Private Sub Sobre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreToolStripMenuItem.Click, BtnSobre.Click
        ' Disposed after closing, so the next open builds a new default instance.
        FrmSobre.ShowDialog()
        FrmSobre.Dispose()
    End Sub
    '® Ajuda > Sair
    Private Sub Sair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click, BtnSair.Click
        '® Close Application
        Me.Close()
    End Sub

#End Region

#Region "Contatos List's Events"

    '® Visualizar Evento Duplo Clique
    Private Sub LstContatos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstContatos.DoubleClick
        Call Visualizar_Contato()
    End Sub

    '® Visualizar Evento Botão
    Private Sub BtnVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisualizar.Click, VisualizarContatoToolStripMenuItem.Click
        Call Visualizar_Contato()
    End Sub

    '® Menu Itens > Direito
    Private Sub LstContatos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LstContatos.MouseDown
        ' The context menu opens only over a selection, because its actions work on the first
        ' selected item.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If LstContatos.SelectedItems.Count > 0 Then
                ContatosMenuStrip.Show(LstContatos, e.Location)
            End If
        End If
    End Sub

    '® Deletar Evento Botão
    Private Sub BtnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcluir.Click, ExcluirContatoToolStripMenuItem.Click
        Call Deletar_Contato()
    End Sub

    '® Letras Evento Index
    Private Sub Letras_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Letras.SelectedIndexChanged
        ' Ignored while a load or search is running, which also keeps the tab change that Tipo
        ' makes from reloading over search results.
        If Status = eStatus.PRONTO Then
            Call Carregar_Contatos()
            ' Any letter change made while idle leaves search mode.
            Tipo = eTipo.VISUALIZAR
        End If
    End Sub

#End Region

#Region "Procurar Events"

    '® Localizar Evento Botão
    Private Sub BtnLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocalizar.Click
        Call Localizar()
    End Sub

#End Region


#Region "Carregar, Verificar and Criar"

    ''' <summary>
    ''' Ticks the menu item for the language already in use.
    ''' </summary>
    Private Sub Carregar_Idioma()
        Select Case CurrentLanguage
            Case eLanguage.PT_BR
                PortuguêsDoBrasilToolStripMenuItem.Checked = True
            Case eLanguage.EN_US
                InglêsToolStripMenuItem.Checked = True
            Case eLanguage.ES_ES
                EspanholToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Navigation is allowed only long enough to start loading the decrypted address; afterwards
    ''' AllowNavigation is False, so the control blocks further navigation.
    ''' </summary>
    Private Sub Carregar_Ad()
        Me.Calravan.AllowNavigation = True
        Me.Calravan.Navigate(Security.Decrypt(AD_URI, Nothing))
        Me.Calravan.Refresh(WebBrowserRefreshOption.Completely)
        Me.Calravan.AllowNavigation = False
    End Sub

    ''' <summary>
    ''' Email, when set, skips the check for the rest of the session; the persisted
    ''' My.Settings.Email flag stops the validation form from showing again once it has returned OK.
    ''' On Cancel the flag stays False, so the form appears at the next start.
    ''' </summary>
    Private Sub Verificar_Email()

        'Se o e-mail padão ja NÂO foi adicionado Então...
        If Not Email Then
            'Adicionar histórico de e-mails no sistema
            If Not My.Settings.Email Then
                'Mostrar formulário de validação
                If FrmEmail.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Saved at once, so the answer persists even if the program later ends
                    ' abnormally.
                    My.Settings.Email = True
                    My.Settings.Save()
                End If
                'Remover formulário da aplicação
                FrmEmail.Dispose()
            End If
            'Apresentar dados
            Email = True
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds LstContatos from the rows that GetByLetra returns for the selected tab's caption.
    ''' Each row fills the name, a phone subitem and a Tag holding Codigo, the key Deletar_Contato
    ''' passes to Delete. Even indexes (0, 2, 4 and so on) get the light-blue background.
    ''' </summary>
    Private Sub Carregar_Contatos()
        Try
            Status = eStatus.LENDO
            LstContatos.Items.Clear()

            '® Pegar TODOS os contatos da letra selecionada
            With Contatos.GetByLetra(Letras.SelectedTab.Text)
                '® Varrer contatos selecionados e carrega-los em LstContatos
                For Each row In .Tables(0).Rows
                    With LstContatos.Items.Add(row("Nome"))
                        .SubItems.Add(row("Telefone"))
                        .Tag = row("Codigo")

                        '® Alternating Colors
                        If .Index Mod 2 = 0 Then .BackColor = Color.FromArgb(255, 221, 236, 255)
                    End With
                Next
            End With
            Status = eStatus.PRONTO
        Catch ex As Exception
            ' Reset here too, or a failed load would leave the wait cursor on and letter changes
            ' blocked.
            Status = eStatus.PRONTO
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try
    End Sub

    ''' <summary>
    ''' The Tag check skips the "no results" line Localizar adds, which has no Tag. FrmContatos gets
    ''' the contact's name, not its Codigo.
    ''' </summary>
    Private Sub Visualizar_Contato()
        If LstContatos.SelectedItems.Count > 0 Then
            If LstContatos.SelectedItems(0).Tag IsNot Nothing Then
                FrmContatos.Nome = LstContatos.SelectedItems(0).Text
                FrmContatos.ShowDialog()
                FrmContatos.Dispose()

                ' Refreshes the list the same way it was filled, so after an edit the user stays
                ' on the same letter or search.
                If Tipo = eTipo.VISUALIZAR Then
                    Call Carregar_Contatos()
                Else
                    Call Localizar()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, deletes by the Codigo kept in Tag and
    ''' removes just that row, with no reload.
    ''' </summary>
    Private Sub Deletar_Contato()
        If LstContatos.SelectedItems.Count > 0 Then
            If LstContatos.SelectedItems(0).Tag IsNot Nothing Then
                Try
                    If MsgBox(My.Resources.Strings.QUESTION_EXCLUIR, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "AgendaLANRELIX Lite 5.0.1") = MsgBoxResult.Yes Then
                        Contatos.Delete(LstContatos.SelectedItems(0).Tag)
                        LstContatos.Items.Remove(LstContatos.SelectedItems(0))
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only query only moves the focus back to the search box. Otherwise it
    ''' sets Status before Tipo, so the tab change that Tipo makes finds Status not PRONTO and does
    ''' not reload. The untrimmed text goes to Search.
    ''' </summary>
    Private Sub Localizar()
        Try
            If Not TxtPesquisar.Text.Trim = String.Empty Then

                '® Altera o STATUS para LOCALIZANDO
                Status = eStatus.LOCALIZANDO

                '® Limpar Contatos
                LstContatos.Items.Clear()

                Tipo = eTipo.LOCALIZAR

                '® Iniciando pesquisa
                With Contatos.Search(TxtPesquisar.Text).Tables(0)
                    If .Rows.Count > 0 Then
                        '® Varrer contatos selecionados e carrega-los em LstContatos
                        For Each row In .Rows
                            With LstContatos.Items.Add(row("Nome"))
                                .SubItems.Add(row("Telefone"))
                                .Tag = row("Codigo")
                                '® Alternating Colors
                                If .Index Mod 2 = 0 Then .BackColor = Color.FromArgb(255, 221, 236, 255)
                            End With
                        Next
                    Else
                        ' A placeholder row with no Tag, which Visualizar_Contato and
                        ' Deletar_Contato ignore.
                        LstContatos.Items.Add(My.Resources.Strings.SEM_RESULTADOS)
                    End If
                End With
                '® Altera o STATUS para Pronto
                Status = eStatus.PRONTO
            Else
                TxtPesquisar.Focus()
            End If
        Catch ex As Exception
            Status = eStatus.PRONTO
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            TxtPesquisar.Focus()

        End Try
    End Sub

#End Region

#Region "Calravan"

    Private Sub AgendaSICPROToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgendaSICPROToolStripMenuItem.Click
        ' Under Mono, a default instance once shown as a dialog does not show again, so the exit
        ' would show no offer: disposing it makes the exit build a fresh one.
        FrmAgendaSICPRO.ShowDialog()
        FrmAgendaSICPRO.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a dark-gray line along the panel's top edge, from x 0 to the panel's width.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, 0, 0, sender.Width, 0)
    End Sub

#End Region

#Region "Idiomas"

    ''' <summary>
    ''' Checked is read after the click; if it reads False, the Else branch re-checks the item, so
    ''' clicking the current language never leaves it cleared. Portuguese turns the CNPJCPF and IERG
    ''' settings on, while the other two languages turn them off; they are saved before the window
    ''' is rebuilt.
    ''' </summary>
    Private Sub PortuguêsDoBrasilToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortuguêsDoBrasilToolStripMenuItem.Click
        If PortuguêsDoBrasilToolStripMenuItem.Checked Then
            CurrentLanguage = eLanguage.PT_BR
            InglêsToolStripMenuItem.Checked = False
            EspanholToolStripMenuItem.Checked = False
            My.Settings.CNPJCPF = True
            My.Settings.IERG = True
            My.Settings.Save()
            Atualizar_Idioma()
        Else
            PortuguêsDoBrasilToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub InglêsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InglêsToolStripMenuItem.Click
        If InglêsToolStripMenuItem.Checked Then
            CurrentLanguage = eLanguage.EN_US
            PortuguêsDoBrasilToolStripMenuItem.Checked = False
            EspanholToolStripMenuItem.Checked = False
            My.Settings.CNPJCPF = False
            My.Settings.IERG = False
            My.Settings.Save()
            Atualizar_Idioma()
        Else
            InglêsToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub EspanholToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EspanholToolStripMenuItem.Click
        If EspanholToolStripMenuItem.Checked Then
            CurrentLanguage = eLanguage.ES_ES
            InglêsToolStripMenuItem.Checked = False
            PortuguêsDoBrasilToolStripMenuItem.Checked = False
            My.Settings.CNPJCPF = False
            My.Settings.IERG = False
            My.Settings.Save()
            Atualizar_Idioma()
        Else
            EspanholToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The new window is shown before this one closes, and Idioma is set first, so FormClosing
    ''' skips the exit steps.
    ''' </summary>
    Private Sub Atualizar_Idioma()
        Dim NovoFrmPrincipal As New FrmPrincipal
        Idioma = True
        NovoFrmPrincipal.Show()
        Me.Close()
    End Sub

#End Region

#Region "Page Set up"

    ''' <summary>
    ''' Loads the shared PageSettings into the dialog with metric units. On OK it copies the chosen
    ''' margins and paper kind into My.Settings and saves them.
    ''' </summary>
    Private Sub ConfigurarPáginaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarPáginaToolStripMenuItem.Click

        Try
            '® PageSetupDialog Old settings
            PageSetupDialog.EnableMetric = True
            PageSetupDialog.PageSettings = PageSettings
            '® PageSetupDialog new settings
            If PageSetupDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '® Atribui o page settings da variavel com o do PageSetupDialog
                '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
                PageSettings = PageSetupDialog.PageSettings

                '® Atualiza as configurações
                '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
                My.Settings.Top_Margin = PageSettings.Margins.Top
                My.Settings.Left_Margin = PageSettings.Margins.Left
                My.Settings.Right_Margin = PageSettings.Margins.Right
                My.Settings.Bottom_Margin = PageSettings.Margins.Bottom

                My.Settings.Paper = PageSettings.PaperSize.Kind
                My.Settings.Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try
    End Sub

#End Region

#Region "Imprimir e Importar"

    Private Sub Imprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click, BtnImprimir.Click
        FrmImprimir.ShowDialog()
    End Sub

    ''' <summary>
    ''' After import the list is always rebuilt for the current letter, even when it was showing
    ''' search results.
    ''' </summary>
    Private Sub ImportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarToolStripMenuItem.Click
        FrmImportar.ShowDialog()
        Call Carregar_Contatos()
    End Sub

#End Region

#Region "Local de dados"

    Private Sub AbrirLocalDeDadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirLocalDeDadosToolStripMenuItem.Click
        Try
            ' Starts the shell on the data folder under the common application-data path; a
            ' failure is shown in a message box.
            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\AgendaLANRELIX Lite\Data\")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try
    End Sub

#End Region

    Private Sub LstContatos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstContatos.SelectedIndexChanged

    End Sub
End Class
