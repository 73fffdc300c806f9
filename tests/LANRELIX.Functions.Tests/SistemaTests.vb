''' <summary>
''' Checks that Sistema's Encrypt and Decrypt give back the text, with the default table and with a
''' given one; that Decrypt reads encrypted integers stored in a file behind a header string; and
''' the serial number returned without WMI.
''' </summary>
Public Class SistemaTests

    Private ReadOnly Sistema As New LANRELIX.Functions.Sistema

    <Fact>
    Public Sub Encrypt_and_Decrypt_give_back_the_text()
        Dim Dados As Integer() = Sistema.Encrypt("Ação e teste")
        ' Twelve characters give thirteen integers here.
        Assert.Equal(13, Dados.Length)
        Assert.Equal("Ação e teste", Sistema.Decrypt(Dados, Nothing))
        Assert.Equal("outra tabela", Sistema.Decrypt(Sistema.Encrypt("outra tabela", "0123456789"), "0123456789"))
    End Sub

    <Fact>
    Public Sub Decrypt_reads_a_file_behind_its_header()
        Dim Arquivo As String = IO.Path.GetTempFileName()
        ' BinaryWriter writes the header with a length prefix and each integer as four bytes, the
        ' layout Decrypt must read back.
        Using Escrita As New IO.BinaryWriter(IO.File.Create(Arquivo))
            Escrita.Write("CABECALHO")
            For Each Valor As Integer In Sistema.Encrypt("conteúdo")
                Escrita.Write(Valor)
            Next
        End Using
        Assert.Equal("conteúdo", Sistema.Decrypt(Arquivo, "CABECALHO"))
        Assert.Equal("Arquivo não reconhecido.", Assert.Throws(Of Exception)(Function() Sistema.Decrypt(Arquivo, "OUTRO")).Message)
    End Sub

    <Fact>
    Public Sub Without_WMI_the_serial_number_is_its_own_value()
        Assert.Equal("7FEA1C36B91A2C", Sistema.GetHDSerialNumber())
    End Sub

End Class
