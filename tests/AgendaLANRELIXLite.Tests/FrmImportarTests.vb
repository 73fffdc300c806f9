''' <summary>
''' Tests the import form, through the main window and on its own, with source files that
''' NovoArquivo builds in the test output folder. It checks both the imported codes and that the
''' program's own file is in use again afterwards.
''' </summary>
Public Class FrmImportarTests
    Implements IDisposable

    ''' <summary>
    ''' Source file path in the test output folder.
    ''' </summary>
    Private ReadOnly Origem As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Origem.mdb")

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharTudo()
    End Sub

    ''' <summary>
    ''' Imports Origem from the main window, answering Yes to the confirmation, and gives the
    ''' installed file's names in code order.
    ''' </summary>
    Private Function Importar(ByVal Arquivo As String) As String()
        ' Opens the import form from the menu; the handler fills in the path, answers Yes to the
        ' confirmation and OK to the result, imports and then closes the form.
        Dim Janela As New FrmPrincipal
        Janela.Show()
        AoAbrir(Sub(Importacao As FrmImportar)
                    Importacao.TxtArquivo.Text = Arquivo
                    Responder(DialogResult.Yes)
                    Responder(DialogResult.OK)
                    Importacao.BtnImportar.PerformClick()
                    Importacao.Close()
                End Sub)
        Janela.ImportarToolStripMenuItem.PerformClick()
        ' After the import DatabaseInfo must name the installed file again; backslashes are turned
        ' into the platform separator before comparing.
        Assert.Equal(Instalacao.Arquivo, LANRELIX.Business.Geral.DatabaseInfo.Filename.Replace("\", IO.Path.DirectorySeparatorChar))
        ' Sorted by code so the numbering can be checked as code and name pairs.
        Return New LANRELIX.Business.Contatos().GetAll().Tables(0).Rows.Cast(Of DataRow).OrderBy(Function(R) CLng(R("Codigo"))).Select(Function(R) CStr(R("Codigo")) & " " & CStr(R("Nome"))).ToArray()
    End Function

    <Fact>
    Public Sub The_contacts_of_another_file_are_numbered_on_and_a_name_already_there_skipped()
        NovoArquivo(Origem, "Carla", "Ana", "Davi")
        Instalar("Ana", "Bruno")
        ' The source's second name already exists, so the other two take codes 3 and 4 in source
        ' order.
        Assert.Equal({"1 Ana", "2 Bruno", "3 Carla", "4 Davi"}, Importar(Origem))
        Assert.Equal({"Deseja importar os contatos do arquivo selecionado?", "Importação concluída. Contatos importados: 2"}, Mensagens)
        ' Fields other than the name are copied too.
        Assert.Equal("Carla@mail.com", New LANRELIX.Business.Contatos().GetByCodigo(3).Tables(0).Rows(0)("Email"))
    End Sub

    <Fact>
    Public Sub Each_unusable_source_shows_its_message()
        Dim Texto As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Texto.mdb")
        Dim OutroSistema As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OutroSistema.mdb")
        IO.File.WriteAllText(Texto, "não é um arquivo de dados")
        NovoArquivo(OutroSistema, "Carla")
        Dim Sistema As New LANRELIX.Business.Database(LANRELIX.Business.Geral.DatabaseInfo)
        ' A Sistema name other than the product's is what makes the check refuse this file.
        Sistema.CommandText = "UPDATE Sistema SET Nome='Outro Sistema'"
        Sistema.ExecuteNonQuery()
        NovoArquivo(Origem)
        Instalar("Ana")

        Dim Importacao As New FrmImportar
        Importacao.Show()
        ' One form is reused, and each path stops at a different check; the last is a valid file
        ' with no contacts.
        For Each Arquivo As String In {Origem & ".nenhum", Texto, OutroSistema, Origem}
            Importacao.TxtArquivo.Text = Arquivo
            Responder(DialogResult.OK)
            Importacao.BtnImportar.PerformClick()
        Next

        ' The missing path, the text file, another system's file and the empty file each give
        ' their own text.
        Assert.Equal({"Local do arquivo inválido.", "O arquivo selecionado não é um arquivo de dados do AgendaLANRELIX Lite.",
                      "O arquivo selecionado não é um arquivo de dados do AgendaLANRELIX Lite.", "Não há contatos para importar."}, Mensagens)
        ' None of the paths added a contact.
        Assert.Single(New LANRELIX.Business.Contatos().GetAll().Tables(0).Rows)
    End Sub

End Class
