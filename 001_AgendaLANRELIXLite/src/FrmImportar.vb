''' <summary>
''' Imports the contacts of another data file of this program. BtnImportar points the shared
''' LANRELIX.Business.Geral.DatabaseInfo at the chosen file, checks its product identity and reads
''' all its contacts, and it always restores the program's own file before writing. After a
''' confirmation the rows are inserted into the program's file in a single transaction with
''' consecutive new codes, skipping the contacts that the business checks refuse.
''' </summary>
Public Class FrmImportar

#Region " CONTROL EVENTS "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        LblStatus.Text = My.Resources.Strings.STATUS_PRONTO

    End Sub

    Private Sub BtnProcurar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnProcurar.Click

        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then TxtArquivo.Text = OpenFileDialog.FileName

    End Sub

    ''' <summary>
    ''' Reads the contacts of another AgendaLANRELIX Lite data file and inserts them into the
    ''' program's own in one transaction, numbered on from its next code. A contact that a business
    ''' check refuses, such as a name already there, is skipped.
    ''' </summary>
    Private Sub BtnImportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImportar.Click

        ' The program's own connection, saved here because DatabaseInfo is shared and is swapped
        ' to the source below; Finally puts it back.
        Dim Programa As LANRELIX.Objects.Database.OleDBDatabase = LANRELIX.Business.Geral.DatabaseInfo
        Dim Dados As DataTable

        ' Checked before the connection is touched, so a bad path needs no restore.
        If TxtArquivo.Text.Trim = String.Empty OrElse Not IO.File.Exists(TxtArquivo.Text) Then
            MsgBox(My.Resources.Strings.LOCAL_INVALIDO, MsgBoxStyle.Exclamation, "AgendaLANRELIX Lite 5.0.1")
            Exit Sub
        End If

        Try
            LblStatus.Text = My.Resources.Strings.CARREGANDO_ITENS
            ' The source is opened with the program's provider and password, so a file that needs
            ' other ones fails here.
            LANRELIX.Business.Geral.DatabaseInfo = New LANRELIX.Objects.Database.OleDBDatabase(Programa.Provider, TxtArquivo.Text, Programa.Password)
            ' A file whose system record does not match this product raises DatabaseException,
            ' which is handled like any other database error below.
            If Not LANRELIX.Business.Geral.Verificar_BD("AgendaLANRELIX Lite", "5", "0", "LANRELIX") Then
                Throw New LANRELIX.Objects.Geral.DatabaseException(My.Resources.Strings.DB_INVALID)
            End If
            Dados = New LANRELIX.Business.Contatos().GetAll().Tables(0)
        Catch ex As LANRELIX.Objects.Geral.DatabaseException
            ' Every DatabaseException shows the same invalid-file text, whatever its own message.
            MsgBox(My.Resources.Strings.DB_INVALID, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            ' Each catch leaves the Sub, so Dados is used only once it was read.
            Exit Sub
        Finally
            ' The program's own data file comes back whatever happened.
            LANRELIX.Business.Geral.DatabaseInfo = Programa
            ' Finally also runs on the Exit Sub paths above, so the label returns to ready on
            ' every path.
            LblStatus.Text = My.Resources.Strings.STATUS_PRONTO
        End Try

        ' An empty source stops here, before any transaction is started.
        If Dados.Rows.Count = 0 Then
            MsgBox(My.Resources.Strings.NAO_HA_DADOS, MsgBoxStyle.Information, "AgendaLANRELIX Lite 5.0.1")
            Exit Sub
        End If

        If MsgBox(My.Resources.Strings.CONFIRMAR_IMPORTACAO, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "AgendaLANRELIX Lite 5.0.1") = MsgBoxResult.Yes Then
            Dim Contatos As New LANRELIX.Business.Contatos
            ' Reads inside the transaction see only what is committed, so the codes run on from one
            ' Proximo_Codigo taken before it.
            Dim Codigo As UInteger = Contatos.Proximo_Codigo
            ' Counts only the inserts that succeeded; the count is shown in the final message.
            Dim Importados As Integer = 0
            Try
                ' Every Insert below runs inside this transaction until Commit or RollBack.
                LANRELIX.Business.Geral.BeginTransaction()
                For Each Linha As DataRow In Dados.Rows
                    Dim Item As New LANRELIX.Objects.Contato
                    Item.Codigo = Codigo
                    Item.Nome = Linha("Nome") & ""
                    Item.Telefone = Linha("Telefone") & ""
                    Item.Email = Linha("Email") & ""
                    ' Val turns a null or non-numeric type into 0.
                    Item.Tipo = Val(Linha("Tipo") & "")
                    Item.CNPJCPF = Linha("CNPJCPF") & ""
                    Item.IERG = Linha("IERG") & ""
                    ' A null birth date leaves the Contato's own default untouched.
                    If Not IsDBNull(Linha("DataNascimento")) Then Item.DataNascimento = Linha("DataNascimento")
                    Item.Endereco = Linha("Endereco") & ""
                    Item.Numero = Linha("Numero") & ""
                    Item.Cidade = Linha("Cidade") & ""
                    Item.Bairro = Linha("Bairro") & ""
                    Item.UF = Linha("UF") & ""
                    Item.CEP = Linha("CEP") & ""
                    Item.Site = Linha("Site") & ""
                    Item.Observacoes = Linha("Observacoes") & ""
                    ' Codigo advances only after a successful insert, so skipped contacts leave no
                    ' gap: with codes 1 and 2 taken and a source of three whose second name
                    ' already exists, the other two get 3 and 4 and the count is 2. Only
                    ' BusinessException is swallowed; any other error leaves the loop and rolls
                    ' everything back.
                    Try
                        Contatos.Insert(Item)
                        Codigo += 1
                        Importados += 1
                    Catch ex As LANRELIX.Objects.Geral.BusinessException
                    End Try
                Next
                ' One commit after the loop makes all the successful inserts visible together.
                LANRELIX.Business.Geral.Commit()
                MsgBox(My.Resources.Strings.DADOS_IMPORTADOS & " " & Importados, MsgBoxStyle.Information, "AgendaLANRELIX Lite 5.0.1")
            Catch ex As Exception
                ' Discards every insert of this run, including those counted before the failure.
                LANRELIX.Business.Geral.RollBack()
                MsgBox(ex.Message, MsgBoxStyle.Critical, "AgendaLANRELIX Lite 5.0.1")
            End Try
        End If

    End Sub

    Private Sub BtnSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSair.Click

        Me.Close()

    End Sub

#End Region

End Class
