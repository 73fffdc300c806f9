''' <summary>
''' Tests FrmContatos against an installed data file, opening it both from the main window and on
''' its own, and checks the stored rows, the status label and the message texts. Each test calls
''' Instalar with the names it starts from and gives the answers for the message boxes before the
''' click that raises them. Dispose runs FecharTudo after every test.
''' </summary>
Public Class FrmContatosTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharTudo()
    End Sub

    ''' <summary>
    ''' Reads the stored row through the business layer, so asserts see what was saved rather than
    ''' what the form shows; Rows(0) throws if the name is missing.
    ''' </summary>
    Private Function Linha(ByVal Nome As String) As DataRow
        Return New LANRELIX.Business.Contatos().GetByNome(Nome).Tables(0).Rows(0)
    End Function

    <Fact>
    Public Sub A_new_contact_is_saved_with_the_next_code_and_listed()
        ' One installed contact makes the next code 2.
        Instalar("Bruno")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' Registered before the click that opens the contact form, since the handler runs when
        ' that form appears.
        AoAbrir(Sub(Ficha As FrmContatos)
                    Assert.Equal("2", Ficha.TxtCodigo.Text)
                    Assert.Equal("Inserindo", Ficha.LblStatus.Text)
                    Ficha.TxtNome.Text = "Ana Souza"
                    Ficha.TxtTelefone.Text = "1234-5678"
                    Ficha.TxtCNPJCPF.Text = "11144477735"
                    ' Leaving the box triggers the Leave formatting, and the formatted value is
                    ' what gets stored.
                    Sair(Ficha.TxtCNPJCPF)
                    Ficha.TxtCEP.Text = "1310100"
                    Sair(Ficha.TxtCEP)
                    ' The date editor expands a six-digit date on leave, and the stored birth date
                    ' is checked below.
                    Ficha.TxtDataNascimento.Text = "170580"
                    Sair(Ficha.TxtDataNascimento)
                    Ficha.TxtUF.Text = "SP"
                    Responder(DialogResult.Yes)
                    Ficha.BtnGravar.PerformClick()
                End Sub)
        Janela.BtnContatos.PerformClick()

        ' Only the save question appears, because a valid contact raises no error box.
        Assert.Equal({"Deseja gravar o contato?"}, Mensagens)
        Assert.Equal({"Ana Souza"}, Itens(Janela.LstContatos))
        Dim Gravado As DataRow = Linha("Ana Souza")
        Assert.Equal(2L, CLng(Gravado("Codigo")))
        Assert.Equal("111.444.777-35", Gravado("CNPJCPF"))
        Assert.Equal("13101-000", Gravado("CEP"))
        Assert.Equal(#5/17/1980#, Gravado("DataNascimento"))
        Assert.Equal("SP", Gravado("UF"))
    End Sub

    <Fact>
    Public Sub A_listed_contact_opens_by_name_and_its_changes_are_saved()
        Instalar("Ana", "Bruno")
        Dim Janela As New FrmPrincipal
        Janela.Show()
        ' BtnVisualizar opens the selected contact by its name.
        Janela.LstContatos.Items(0).Selected = True
        AoAbrir(Sub(Ficha As FrmContatos)
                    Assert.Equal("Editando", Ficha.LblStatus.Text)
                    Assert.Equal("Tel Ana", Ficha.TxtTelefone.Text)
                    ' The code box is changed to check that the contact is renumbered to 9 rather
                    ' than written as a second row, and that code 1 is gone.
                    Ficha.TxtCodigo.Text = "9"
                    Ficha.TxtTelefone.Text = "9999"
                    Responder(DialogResult.Yes)
                    Ficha.BtnGravar.PerformClick()
                End Sub)
        Janela.BtnVisualizar.PerformClick()

        Assert.Equal(9L, CLng(Linha("Ana")("Codigo")))
        Assert.Equal("9999", Linha("Ana")("Telefone"))
        Assert.Empty(New LANRELIX.Business.Contatos().GetByCodigo(1).Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub A_refused_contact_shows_the_checks_and_stays_on_the_form()
        Instalar("Ana")
        Dim Ficha As New FrmContatos
        Ficha.Show()
        ' Three faults at once: a name that differs only in case from the existing one, a CPF with
        ' wrong check digits and an impossible date. All three are reported in one message.
        Ficha.TxtNome.Text = "ana"
        Ficha.TxtCNPJCPF.Text = "111.444.777-00"
        Ficha.TxtDataNascimento.Text = "32/13/1980"
        Responder(DialogResult.Yes)
        ' Answer for the error box that follows the save question.
        Responder(DialogResult.OK)
        Ficha.BtnGravar.PerformClick()

        Assert.Equal("Deseja gravar o contato?", Mensagens(0))
        Assert.Equal("Erros:" & vbCrLf & "Nome já existente." & vbCrLf & "CPF inválido." & vbCrLf & "Data de nascimento inválida." & vbCrLf, Mensagens(1))
        Assert.False(Ficha.IsDisposed)
        ' After the refusal the status is back to inserting and nothing was stored.
        Assert.Equal("Inserindo", Ficha.LblStatus.Text)
        Assert.Single(New LANRELIX.Business.Contatos().GetAll().Tables(0).Rows)
    End Sub

    <Fact>
    Public Sub Without_the_settings_the_tax_ids_are_hidden_and_not_checked()
        Instalar()
        ' Changed before Show, because Form_Load reads the settings once.
        AgendaLANRELIXLite.My.MySettings.Default.CNPJCPF = False
        AgendaLANRELIXLite.My.MySettings.Default.IERG = False
        Dim Ficha As New FrmContatos
        Ficha.Show()
        Assert.False(Ficha.TxtCNPJCPF.Visible)
        Assert.False(Ficha.LblIERG.Visible)
        Ficha.TxtNome.Text = "Ana"
        Ficha.TxtCNPJCPF.Text = "123"
        Responder(DialogResult.Yes)
        Ficha.BtnGravar.PerformClick()
        Assert.True(Ficha.IsDisposed)
        ' With the check off, the unformatted tax id is stored as typed.
        Assert.Equal("123", Linha("Ana")("CNPJCPF"))
    End Sub

    <Fact>
    Public Sub Excluir_deletes_after_a_question_whose_default_is_No()
        Instalar("Ana", "Bruno")
        ' Nome is set before Show so the form opens the existing contact and enables Excluir.
        Dim Ficha As New FrmContatos With {.Nome = "Bruno"}
        Ficha.Show()
        Dim Padrao As Object = Nothing
        ' Records the default button of the delete question and answers Yes.
        AoAbrir(Sub(Caixa)
                    Padrao = Campo(Caixa, "msgbox_default")
                    Caixa.DialogResult = DialogResult.Yes
                End Sub)
        Ficha.BtnExcluir.PerformClick()

        Assert.Equal(MessageBoxDefaultButton.Button2, Padrao)
        Assert.True(Ficha.IsDisposed)
        Assert.Equal({"Ana"}, New LANRELIX.Business.Contatos().GetAll().Tables(0).Rows.Cast(Of DataRow).Select(Function(R) R("Nome")).ToArray())
    End Sub

End Class
