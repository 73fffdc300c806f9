<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: AssemblyFixture(GetType(Instalacao))>

''' <summary>
''' The installed data file is set aside while the tests run and put back after them.
''' </summary>
Public Class Instalacao
    Implements IDisposable

    Public Shared ReadOnly Arquivo As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "AgendaLANRELIX Lite", "Data", "AgendaLANRELIX.mdb")

    Public Sub New()
        ' Starts Mono's timer thread now: the runner's exit watchdog would start it while the
        ' runtime shuts down, which Mono 6.8 sometimes aborts on.
        Threading.Tasks.Task.Delay(1).Wait()
        ' The runner's own continuations must not be posted to a Windows Forms context no loop runs.
        WindowsFormsSynchronizationContext.AutoInstall = False
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Arquivo))
        If IO.File.Exists(Arquivo) AndAlso Not IO.File.Exists(Arquivo & ".bak") Then IO.File.Move(Arquivo, Arquivo & ".bak")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Arquivo)
        If IO.File.Exists(Arquivo & ".bak") Then IO.File.Move(Arquivo & ".bak", Arquivo)
    End Sub

End Class

''' <summary>
''' Drives the program's windows as a user would: modal windows are answered from a timer that
''' runs inside their message loop.
''' </summary>
Public Module Janelas

    ' The texts of the message boxes answered so far.
    Public Mensagens As New List(Of String)

    ''' <summary>
    ''' A new data file from the schema script at Caminho, the business layer pointed at it, with
    ''' the contacts named, numbered from 1.
    ''' </summary>
    Public Sub NovoArquivo(ByVal Caminho As String, ParamArray Nomes As String())
        IO.File.WriteAllBytes(Caminho, New Byte() {})
        LANRELIX.Business.Geral.DatabaseInfo = New LANRELIX.Objects.Database.OleDBDatabase("Microsoft.Jet.OLEDB.4.0", Caminho, String.Empty)
        Dim Schema As New LANRELIX.Business.Database(LANRELIX.Business.Geral.DatabaseInfo)
        Schema.CommandText = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AgendaLANRELIX.sql"))
        Schema.ExecuteNonQuery()
        For Each Nome As String In Nomes
            Dim Item As New LANRELIX.Objects.Contato With {.Nome = Nome, .Telefone = "Tel " & Nome, .Email = Nome.Replace(" ", "") & "@mail.com"}
            Dim Contatos As New LANRELIX.Business.Contatos
            Contatos.Insert(Item)
        Next
    End Sub

    ''' <summary>
    ''' The installed data file with these contacts, and the settings of a program already
    ''' started once in Portuguese whose e-mail was asked.
    ''' </summary>
    Public Sub Instalar(ParamArray Nomes As String())
        NovoArquivo(Instalacao.Arquivo, Nomes)
        Mensagens.Clear()
        FirstRun = False
        Email = True
        With AgendaLANRELIXLite.My.MySettings.Default
            .Idioma = eLanguage.PT_BR
            .CNPJCPF = True
            .IERG = True
            .Top_Margin = 100
            .Left_Margin = 100
            .Right_Margin = 100
            .Bottom_Margin = 100
            .Paper = Drawing.Printing.PaperKind.A4
        End With
        CurrentLanguage = eLanguage.PT_BR
    End Sub

    ' What to do with each modal window as it opens, in order; the windows already taken; the
    ' first error raised while doing it.
    Private ReadOnly Acoes As New Queue(Of Action(Of Form))
    Private ReadOnly Tratadas As New List(Of Form)
    Private Falha As Exception
    Private WithEvents Relogio As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Runs Acao on the next modal window that opens, a dialog or a message box, from within its
    ''' message loop.
    ''' </summary>
    Public Sub AoAbrir(ByVal Acao As Action(Of Form))
        Acoes.Enqueue(Acao)
        Relogio.Start()
    End Sub

    Private Sub Relogio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Relogio.Tick
        ' A dialog kept for reuse, such as the print preview, is taken again when it shows again.
        Tratadas.RemoveAll(Function(F) Not F.Visible)
        Dim Nova As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso Not Tratadas.Contains(F))
        If Nova Is Nothing OrElse Acoes.Count = 0 Then Exit Sub
        Tratadas.Add(Nova)
        Dim Acao As Action(Of Form) = Acoes.Dequeue()
        ' Run from the window's queue, not from the tick: Mono does not tick a timer again while
        ' its tick runs, and the action may open the next modal window.
        Nova.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   Acao(Nova)
                                               Catch ex As Exception
                                                   If Falha Is Nothing Then Falha = ex
                                                   Nova.Close()
                                               End Try
                                           End Sub))
    End Sub

    ''' <summary>
    ''' Answers the next message box with Resposta, keeping its text in Mensagens.
    ''' </summary>
    Public Sub Responder(ByVal Resposta As DialogResult)
        AoAbrir(Sub(F)
                    Mensagens.Add(Campo(F, "msgbox_text"))
                    F.DialogResult = Resposta
                End Sub)
    End Sub

    ' A private field of Mono's message box.
    Public Function Campo(ByVal Caixa As Form, ByVal Nome As String) As Object
        Return Caixa.GetType.GetField(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Caixa)
    End Function

    Public Sub Sair(ByVal Campo As Control)
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Campo, New Object() {EventArgs.Empty})
    End Sub

    Public Function Itens(ByVal Lista As ListView) As String()
        Return Lista.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray()
    End Function

    ''' <summary>
    ''' Closes every window and drops what was left to do; an error raised in a window's action
    ''' fails the test.
    ''' </summary>
    Public Sub FecharTudo()
        Relogio.Stop()
        Acoes.Clear()
        Tratadas.Clear()
        For Passo As Integer = 1 To 3
            For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                F.Close()
                F.Dispose()
            Next
        Next
        Dim Erro As Exception = Falha
        Falha = Nothing
        If Erro IsNot Nothing Then Throw New Exception("A window's action failed", Erro)
    End Sub

End Module
