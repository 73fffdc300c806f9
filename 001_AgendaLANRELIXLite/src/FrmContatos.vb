''' <summary>
''' Edits one contact. On load it either shows the next free code for a new contact or, when Nome
''' was set, reads that contact's row into the fields and keeps its code in Codigo. Gravar builds a
''' Contato from the fields and inserts it when Codigo is 0, or otherwise updates the row under
''' Codigo, and Excluir deletes that row. Each phase is shown through the Status property, and a
''' failed save or delete keeps the form open with the status put back.
''' </summary>
Public Class FrmContatos

    ''' <summary>
    ''' Business object used for reading, inserting, updating and deleting; the VerificarCNPJCPF
    ''' choice made at load holds for every later save through it.
    ''' </summary>
    Private Contatos As New LANRELIX.Business.Contatos
    ''' <summary>
    ''' Formatting helpers applied when the tax id, postcode and date boxes lose focus.
    ''' </summary>
    Private Funcoes As New LANRELIX.Functions.Geral
    ' The code the contact was opened with; 0 for a new contact.
    Private Codigo As UInteger = 0

#Region " PROPERTIES "

    ''' <summary>
    ''' Read once in Form_Load, so it must be set before the form is shown.
    ''' </summary>
    Private _Nome As String = String.Empty
    ''' <summary>
    ''' The name of the contact to open. Left empty, the form takes a new contact.
    ''' </summary>
    Public Property Nome() As String
        Get
            Return _Nome
        End Get
        Set(ByVal value As String)
            _Nome = value
        End Set
    End Property

    Private _Status As LANRELIX.Objects.Geral.eStatus
    ''' <summary>
    ''' Setting it also updates LblStatus, so the label changes only through this property.
    ''' </summary>
    Public Property Status() As LANRELIX.Objects.Geral.eStatus
        Get
            Return _Status
        End Get
        Set(ByVal value As LANRELIX.Objects.Geral.eStatus)
            _Status = value
            ' Choose is 1-based, hence value + 1, and the nine texts are picked by position, so
            ' the enum's values from 0 must follow this list's order; a value above 8 makes Choose
            ' return Nothing and the label goes blank.
            LblStatus.Text = Choose(value + 1, My.Resources.Strings.STATUS_PRONTO, My.Resources.Strings.STATUS_INSERIR, My.Resources.Strings.STATUS_EDITAR, _
                My.Resources.Strings.STATUS_LENDO, My.Resources.Strings.STATUS_GRAVANDO, My.Resources.Strings.STATUS_EXCLUINDO, _
                My.Resources.Strings.STATUS_LOCALIZANDO, My.Resources.Strings.CARREGANDO_ITENS, My.Resources.Strings.STATUS_LOCALIZAR)
        End Set
    End Property

#End Region

#Region " CONTROL EVENTS "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' CNPJ/CPF and IE/RG are shown, and the CNPJ/CPF checked, only where the language asks for them.
        LblCNPJCPF.Visible = My.Settings.CNPJCPF
        TxtCNPJCPF.Visible = My.Settings.CNPJCPF
        LblIERG.Visible = My.Settings.IERG
        TxtIERG.Visible = My.Settings.IERG
        Contatos.VerificarCNPJCPF = My.Settings.CNPJCPF

        CboTipo.Items.AddRange(New Object() {My.Resources.Strings.PESSOA_FISICA, My.Resources.Strings.PESSOA_JURIDICA})
        ' The two texts were added in eTipo order, so the list index is the Tipo value itself;
        ' loading and saving both use SelectedIndex as the stored type.
        CboTipo.SelectedIndex = LANRELIX.Objects.Contato.eTipo.FISICA

        Try
            If Nome = String.Empty Then
                ' The code is only shown here; Codigo stays 0, which later makes Gravar insert and
                ' keeps Excluir disabled.
                TxtCodigo.Text = Contatos.Proximo_Codigo
                Status = LANRELIX.Objects.Geral.eStatus.INSERIR
            Else
                Status = LANRELIX.Objects.Geral.eStatus.LENDO
                ' Takes the first row for the name; when none is found Rows(0) throws, the error
                ' is shown, and Codigo stays 0, so a save inserts.
                With Contatos.GetByNome(Nome).Tables(0).Rows(0)
                    ' Kept apart from TxtCodigo because Update is keyed on it: editing the code
                    ' box renumbers this contact instead of saving onto another one.
                    Codigo = .Item("Codigo")
                    TxtCodigo.Text = Codigo
                    ' Appending an empty string turns a DBNull column into empty text instead of
                    ' throwing.
                    TxtNome.Text = .Item("Nome") & ""
                    TxtTelefone.Text = .Item("Telefone") & ""
                    CboTipo.SelectedIndex = .Item("Tipo")
                    TxtCNPJCPF.Text = .Item("CNPJCPF") & ""
                    TxtIERG.Text = .Item("IERG") & ""
                    ' Shown in the same DATE_FORMAT that DataNascimento() parses with, so an
                    ' untouched date saves back unchanged.
                    If Not IsDBNull(.Item("DataNascimento")) Then TxtDataNascimento.Text = Format(.Item("DataNascimento"), My.Resources.Strings.DATE_FORMAT)
                    TxtEndereco.Text = .Item("Endereco") & ""
                    TxtNumero.Text = .Item("Numero") & ""
                    TxtBairro.Text = .Item("Bairro") & ""
                    TxtCidade.Text = .Item("Cidade") & ""
                    TxtUF.Text = .Item("UF") & ""
                    TxtCEP.Text = .Item("CEP") & ""
                    TxtEmail.Text = .Item("Email") & ""
                    TxtSite.Text = .Item("Site") & ""
                    TxtObservacoes.Text = .Item("Observacoes") & ""
                End With
                ' Set only after every field is filled, so a read error leaves LENDO shown.
                Status = LANRELIX.Objects.Geral.eStatus.EDITAR
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
        End Try
        ' Placed after the Try so it also holds when reading failed: delete is offered only for a
        ' contact that was read.
        BtnExcluir.Enabled = Codigo <> 0

    End Sub

    Private Sub TxtCNPJCPF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCNPJCPF.Leave
        ' Blank input stays blank; otherwise the digits are formatted, for example 11144477735
        ' becomes 111.444.777-35.
        If TxtCNPJCPF.Text.Trim <> String.Empty Then TxtCNPJCPF.Text = Funcoes.CNPJCPF_Editado(TxtCNPJCPF.Text)
    End Sub

    Private Sub TxtCEP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCEP.Leave
        ' Formatted on leave, for example 1310100 is stored as 13101-000.
        If TxtCEP.Text.Trim <> String.Empty Then TxtCEP.Text = Funcoes.CEP_Editado(TxtCEP.Text)
    End Sub

    Private Sub TxtDataNascimento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDataNascimento.Leave
        If TxtDataNascimento.Text.Trim <> String.Empty Then
            ' CurrentLanguage reads the saved setting; English uses its own date editor, and every
            ' other language uses the default one.
            If CurrentLanguage = eLanguage.EN_US Then
                TxtDataNascimento.Text = Funcoes.Data_Editada_EN(TxtDataNascimento.Text)
            Else
                TxtDataNascimento.Text = Funcoes.Data_Editada(TxtDataNascimento.Text)
            End If
        End If
    End Sub

    Private Sub BtnGravar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGravar.Click

        ' Nothing is built or saved unless the answer is Yes.
        If MsgBox(My.Resources.Strings.QUESTION_GRAVAR, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "AgendaLANRELIX Lite 5.0.1") = MsgBoxResult.Yes Then
            Try
                Status = LANRELIX.Objects.Geral.eStatus.GRAVANDO
                Dim Item As New LANRELIX.Objects.Contato
                ' Val yields 0 for text that is not a number; for an existing contact this value
                ' becomes its new code, since the row to update is chosen by Codigo.
                Item.Codigo = Val(TxtCodigo.Text)
                Item.Nome = TxtNome.Text
                Item.Telefone = TxtTelefone.Text
                Item.Tipo = CboTipo.SelectedIndex
                Item.CNPJCPF = TxtCNPJCPF.Text
                Item.IERG = TxtIERG.Text
                Item.DataNascimento = DataNascimento()
                Item.Endereco = TxtEndereco.Text
                Item.Numero = TxtNumero.Text
                Item.Bairro = TxtBairro.Text
                Item.Cidade = TxtCidade.Text
                Item.UF = TxtUF.Text
                Item.CEP = TxtCEP.Text
                Item.Email = TxtEmail.Text
                Item.Site = TxtSite.Text
                Item.Observacoes = TxtObservacoes.Text

                ' The choice rests on the code read at load, not on the code box.
                If Codigo = 0 Then
                    Contatos.Insert(Item)
                Else
                    Contatos.Update(Codigo, Item)
                End If
                ' Reached only when Insert or Update did not throw, so a refused contact never
                ' closes the form.
                Me.Close()
            Catch ex As Exception
                ' A refused contact stays on the form to be corrected.
                Status = IIf(Codigo = 0, LANRELIX.Objects.Geral.eStatus.INSERIR, LANRELIX.Objects.Geral.eStatus.EDITAR)
                MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            End Try
        End If

    End Sub

    Private Sub BtnExcluir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExcluir.Click

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox(My.Resources.Strings.QUESTION_EXCLUIR, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "AgendaLANRELIX Lite 5.0.1") = MsgBoxResult.Yes Then
            Try
                Status = LANRELIX.Objects.Geral.eStatus.EXCLUINDO
                Contatos.Delete(Codigo)
                Me.Close()
            Catch ex As Exception
                ' Only a contact that was read can be deleted, so a failure returns to the editing
                ' status.
                Status = LANRELIX.Objects.Geral.eStatus.EDITAR
                MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            End Try
        End If

    End Sub

    Private Sub BtnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSair.Click

        Me.Close()

    End Sub

#End Region

    ''' <summary>
    ''' An empty date is DateTime.MinValue (no birth date); one that is not a date in the language's
    ''' format is DateTime.MaxValue, which the business check reports.
    ''' </summary>
    Private Function DataNascimento() As Date
        Dim Data As Date
        If TxtDataNascimento.Text.Trim = String.Empty Then Return Date.MinValue
        ' Exact match on DATE_FORMAT with the invariant culture, so the thread culture plays no
        ' part and a day or month out of range fails to parse.
        If Date.TryParseExact(TxtDataNascimento.Text.Trim, My.Resources.Strings.DATE_FORMAT, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Data) Then Return Data
        Return Date.MaxValue
    End Function

End Class
