''' <summary>
''' Checks the helpers of one LANRELIX.Functions.Geral instance against known answers: Brazilian
''' document numbers and their check digits, postal and bar codes, dates and times completed from
''' typed digits, month names, key-press filters, number parsing, an MD5 digest and text drawn
''' aligned on a bitmap. Each test only calls the helpers and asserts, except the month test, which
''' sets the thread's culture before each call.
''' </summary>
Public Class GeralTests

    Private ReadOnly Funcoes As New LANRELIX.Functions.Geral

    ''' <summary>
    ''' A shared constructor, so this runs once, before the class's first test.
    ''' </summary>
    Shared Sub New()
        ' Starts Mono's timer thread now: the runner's exit watchdog would start it while the
        ' runtime shuts down, which Mono 6.8 sometimes aborts on.
        Threading.Tasks.Task.Delay(1).Wait()
    End Sub

    <Fact>
    Public Sub CPF_and_CNPJ_are_formatted_checked_and_get_their_digits()
        ' The expected 35 follows the mod-11 CPF rule: weights 10 down to 2 over 111444777 sum to
        ' 162, remainder 8, digit 11-8=3; weights 11 down to 2 over those digits and the 3 sum to
        ' 204, remainder 6, digit 5.
        Assert.Equal("35", Funcoes.CPF_Digito("111444777"))
        Assert.Equal("111.444.777-35", Funcoes.CNPJCPF_Editado("11144477735"))
        Assert.Equal("001.234.567-89", Funcoes.CPF_Editado("123456789"))
        Assert.True(Funcoes.CPF_Correto("111.444.777-35"))
        Assert.False(Funcoes.CPF_Correto("111.444.777-36"))
        Assert.Equal("81", Funcoes.CNPJ_Digito("112223330001"))
        Assert.Equal("11.222.333/0001-81", Funcoes.CNPJCPF_Editado("11222333000181"))
        ' CNPJCPF_Correto takes the formatted text of either kind: a CNPJ here, a CPF two lines
        ' below.
        Assert.True(Funcoes.CNPJCPF_Correto("11.222.333/0001-81"))
        Assert.False(Funcoes.CNPJ_Correto("11.222.333/0001-80"))
        Assert.True(Funcoes.CNPJCPF_Correto("111.444.777-35"))
    End Sub

    <Fact>
    Public Sub CEP_EAN8_and_OAB_are_formatted()
        ' Short input is padded with zeros on the right, and long input is cut to eight digits.
        Assert.Equal("12300-000", Funcoes.CEP_Editado("123"))
        Assert.Equal("01310-100", Funcoes.CEP_Editado("01310100999"))
        ' Check digit 7: weights 3,1,3,1,3,1,3 over 5512345 sum to 53, and 10 minus 3 is 7.
        Assert.Equal("55123457", Funcoes.EAN8_Editado("5512345"))
        Assert.Equal("True", Funcoes.EAN8_Correto("55123457"))
        Assert.Equal("False", Funcoes.EAN8_Correto("55123458"))
        Assert.Equal("0", Funcoes.EAN8_Digito("0000000"))
        Assert.Equal("01.234", Funcoes.OAB_Editado("1234"))
        Assert.Equal("SP1234", Funcoes.OAB_Editado("sp1234"))
    End Sub

    <Fact>
    Public Sub Dates_and_times_are_completed_from_the_digits_typed()
        Assert.Equal("17/05/1980", Funcoes.Data_Editada("17-05-1980"))
        ' A two-digit year becomes 2012 for 12 and 1999 for 99.
        Assert.Equal("17/05/2012", Funcoes.Data_Editada("170512"))
        Assert.Equal("17/05/1999", Funcoes.Data_Editada("170599"))
        ' With no year typed, the current year is filled in.
        Assert.Equal("17/05/" & Now.Year, Funcoes.Data_Editada("1705"))
        Assert.Equal("05/17/1980", Funcoes.Data_Editada_EN("05171980"))
        Assert.Equal("09:30", Funcoes.Hora_Editada("930"))
        Assert.Equal("00:45", Funcoes.Hora_Editada("45"))
        Assert.Equal(Format(Now, "HH:mm"), Funcoes.Hora_Editada(""))
    End Sub

    <Fact>
    Public Sub Month_names_follow_the_culture()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Assert.Equal("Março", Funcoes.Mes(3))
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Assert.Equal("March", Funcoes.Mes(3))
    End Sub

    <Fact>
    Public Sub Key_filters_and_values_keep_only_what_they_allow()
        ' Digits and backspace (ChrW(8)) pass through, and any other key becomes ChrW(0).
        Assert.Equal("7"c, Funcoes.Numero_Correto("7"c))
        Assert.Equal(ChrW(8), Funcoes.Numero_Correto(ChrW(8)))
        Assert.Equal(ChrW(0), Funcoes.Numero_Correto("a"c))
        Assert.Equal(","c, Funcoes.Valor_Correto(","c))
        Assert.Equal(ChrW(0), Funcoes.Valor_Correto("x"c))
        Assert.Equal("123", Funcoes.Somente_Numeros("a1-2.3"))
        Assert.True(Funcoes.IsLetter("z"))
        Assert.False(Funcoes.IsLetter("ç"))
        Assert.Equal(0D, Funcoes.Verificar_Valor("  "))
        Assert.Equal("Valor inválido.", Assert.Throws(Of Exception)(Function() Funcoes.Verificar_Valor("abc")).Message)
        Assert.Equal(0D, Funcoes.ToDecimal(" "))
        ' The standard MD5 digest of "abc", as lowercase hex.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", Funcoes.MD5("abc"))
    End Sub

    <Fact>
    Public Sub Text_is_drawn_right_and_centre_aligned()
        Using Imagem As New Drawing.Bitmap(200, 40), Grafico As Drawing.Graphics = Drawing.Graphics.FromImage(Imagem), Fonte As New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 10)
            Dim Largura As Single = Grafico.MeasureString("Texto", Fonte).Width
            ' The value returned is the x where the text starts: the right edge 150 minus the
            ' measured width, compared to three decimal places.
            Assert.Equal(150 - Largura, Funcoes.DrawStringRightAligned(Grafico, "Texto", Fonte, Drawing.Brushes.Black, 150, 0), 3)
            Funcoes.DrawStringCenterAligned(Grafico, "Texto", Fonte, Drawing.Brushes.Black, 0, 200, 20)
            Dim Coluna As Integer = -1
            ' A new bitmap is fully transparent, so the first column with any alpha on row 30,
            ' inside text drawn from y=20, is the text's left edge; centred between 0 and 200, it
            ' should sit near 100 minus half the width.
            For x As Integer = 0 To 199
                If Imagem.GetPixel(x, 30).A > 0 Then Coluna = x : Exit For
            Next
            Assert.InRange(Coluna, CInt(100 - Largura / 2) - 1, 100)
        End Using
    End Sub

End Class
