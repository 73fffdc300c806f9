' Shared helpers for Brazilian business data: they validate and format CPF/CNPJ taxpayer numbers,
' CEP postal codes and EAN-8 barcodes, normalise typed dates and times, hash strings with MD5,
' filter numeric input and draw aligned text. Almost every formatter first strips its input to
' digits with Somente_Numeros, then left-pads with StrDup and Right to a fixed width and cuts it
' into the masked layout. The check-digit functions (CPF_Digito, CNPJ_Digito, EAN8_Digito) compute
' the expected digits, and the *_Correto functions compare them with the tail of the input. All
' members are instance members, so the constructor's signing check runs before any helper can be
' called.
Imports System.Security.Cryptography
Imports System.Text

Public Class Geral

    Public Const LETRAS As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public Const NUMEROS As String = "0123456789"
    ''' <summary>
    ''' 36 characters: the upper-case letters followed by the ten digits.
    ''' </summary>
    Public Const CARACTERES As String = LETRAS & NUMEROS

    ''' <summary>
    ''' Compares the public key token of this assembly with that of the process entry assembly, byte
    ''' by byte, and throws on any difference. When both are unsigned, both tokens are empty and the
    ''' check passes.
    ''' </summary>
    Sub New()
        Dim TokenAtual As Byte() = Reflection.Assembly.GetExecutingAssembly().GetName.GetPublicKeyToken
        Dim TokenEntrada As Byte() = Reflection.Assembly.GetEntryAssembly().GetName.GetPublicKeyToken
        If TokenAtual.Length <> TokenEntrada.Length Then
            Throw New ApplicationException("Acesso negado.")
        End If
        For i As Integer = 0 To TokenAtual.Length - 1
            If TokenAtual(i) <> TokenEntrada(i) Then
                Throw New ApplicationException("Acesso negado.")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Encodes with Encoding.Default, the system ANSI code page on .NET Framework, so the same text
    ''' can hash differently on machines with another code page. Returns 32 lowercase hex characters
    ''' with BitConverter's dashes removed.
    ''' </summary>
    Public Function MD5(ByVal Value As String) As String
        Try
            Dim crip As New MD5CryptoServiceProvider
            Dim data As Byte() = Encoding.Default.GetBytes(Value)
            Return Replace(BitConverter.ToString(crip.ComputeHash(data)), "-", "").ToLower
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Keeps digits and control characters such as backspace. Char.IsNumber also accepts other
    ''' Unicode number characters, not just 0 to 9.
    ''' </summary>
    Public Function Numero_Correto(ByVal c As Char) As Char
        If Char.IsNumber(c) Or Char.IsControl(c) Then
            Return c
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same as Numero_Correto, but also lets both the dot and the comma through as decimal or group
    ''' separators.
    ''' </summary>
    Public Function Valor_Correto(ByVal c As Char) As Char
        If Char.IsNumber(c) Or c = "." Or c = "," Or Char.IsControl(c) Then
            Return c
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Empty or whitespace input returns 0. Otherwise CDec parses with the current culture, and any
    ''' parse failure is rethrown as a generic "Valor inválido." exception.
    ''' </summary>
    Public Function Verificar_Valor(ByVal Valor As String) As Decimal
        Verificar_Valor = 0
        If Not Valor.Trim = Nothing Then
            Try
                Return CDec(Valor)
            Catch
                Throw New Exception("Valor inválido.")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds the result character by character, keeping only characters for which Char.IsNumber is
    ''' true, so "123.456.789-09" becomes "12345678909".
    ''' </summary>
    Public Function Somente_Numeros(ByVal Valor As String) As String
        Dim Novo As String = ""
        For Each c As Char In Valor
            If Char.IsNumber(c) Then Novo += c.ToString
        Next
        Return Novo
    End Function

    ''' <summary>
    ''' Checks only the first character by its Asc code: unaccented A to Z and a to z. Accented
    ''' letters such as "ç" return False.
    ''' </summary>
    Public Function IsLetter(ByVal c As String) As Boolean
        If (Asc(c) >= 65 And Asc(c) <= 90) Or (Asc(c) >= 97 And Asc(c) <= 122) Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "CNPJ / CPF"

    ''' <summary>
    ''' More than 11 digits is treated as a CNPJ; 11 or fewer is treated as a CPF.
    ''' </summary>
    Public Function CNPJCPF_Editado(ByVal Valor As String) As String
        Valor = Somente_Numeros(Valor)
        If Valor.Length > 11 Then
            Return CNPJ_Editado(Valor)
        Else
            Return CPF_Editado(Valor)
        End If
    End Function

    Public Function CNPJCPF_Correto(ByVal Valor As String) As Boolean
        Valor = Somente_Numeros(Valor)
        If Valor.Length > 11 Then
            Return CNPJ_Correto(Valor)
        Else
            Return CPF_Correto(Valor)
        End If
    End Function

    Public Function CNPJ_Editado(ByVal Valor As String) As String
        Valor = Somente_Numeros(Valor)
        ' Right after padding both left-pads short input with zeros and keeps only the last 14
        ' digits of longer input.
        Valor = Right(StrDup(14, "0") & Valor, 14)
        Return Left(Valor, 2) & "." & Mid(Valor, 3, 3) & "." & Mid(Valor, 6, 3) & "/" & Mid(Valor, 9, 4) & "-" & Right(Valor, 2)
    End Function

    Public Function CNPJ_Correto(ByVal Valor As String) As Boolean
        Valor = Somente_Numeros(Valor)
        ' The first 12 digits are the base, and the last two digits must equal the computed pair,
        ' for example "11222333000181" gives "81" from "112223330001".
        If Right(Valor, 2) = CNPJ_Digito(Left(Valor, 12)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CPF_Editado(ByVal Valor As String) As Object
        Valor = Somente_Numeros(Valor)
        ' Pads to 11 digits and masks as 000.000.000-00.
        Valor = Right(StrDup(11, "0") & Valor, 11)
        Return Left(Valor, 3) & "." & Mid(Valor, 4, 3) & "." & Mid(Valor, 7, 3) & "-" & Right(Valor, 2)
    End Function

    Public Function CPF_Correto(ByVal Valor As String) As Boolean
        Valor = Somente_Numeros(Valor)
        ' The first nine digits are the base, and the last two must match CPF_Digito, for example
        ' "11144477735" checks "35".
        If Right(Valor, 2) = CPF_Digito(Left(Valor, 9)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Modulus 11 with weights 5,4,3,2,9,8,7,6,5,4,3,2, and remainders 0 or 1 give digit 0. Example
    ''' "112223330001": the sum is 102, 102 mod 11 = 3, so the first digit is 8. The second pass
    ''' over 13 digits with weights 6 down to 2 sums to 120, 120 mod 11 = 10, so the digit is 1,
    ''' giving "81".
    ''' </summary>
    Public Function CNPJ_Digito(ByVal Codigo As String) As String
        Dim Resto As Integer
        Dim Ret As String = ""
        Codigo = Right(StrDup(12, "0") & Codigo, 12)
        Resto = (Val(Codigo.Chars(0)) * 5 + Val(Codigo.Chars(1)) * 4 + Val(Codigo.Chars(2)) * 3 + Val(Codigo.Chars(3)) * 2 + Val(Codigo.Chars(4)) * 9 + Val(Codigo.Chars(5)) * 8 + Val(Codigo.Chars(6)) * 7 + Val(Codigo.Chars(7)) * 6 + Val(Codigo.Chars(8)) * 5 + Val(Codigo.Chars(9)) * 4 + Val(Codigo.Chars(10)) * 3 + Val(Codigo.Chars(11)) * 2) Mod 11
        If Resto < 2 Then
            Ret = "0"
        Else
            Ret = (11 - Resto).ToString
        End If
        ' The second digit is computed over the base plus the first digit, so the order of the two
        ' passes matters.
        Codigo += Ret
        Dim Soma As Integer = (Val(Codigo.Chars(0)) * 6 + Val(Codigo.Chars(1)) * 5 + Val(Codigo.Chars(2)) * 4 + Val(Codigo.Chars(3)) * 3 + Val(Codigo.Chars(4)) * 2 + Val(Codigo.Chars(5)) * 9 + Val(Codigo.Chars(6)) * 8 + Val(Codigo.Chars(7)) * 7 + Val(Codigo.Chars(8)) * 6 + Val(Codigo.Chars(9)) * 5 + Val(Codigo.Chars(10)) * 4 + Val(Codigo.Chars(11)) * 3 + Val(Codigo.Chars(12)) * 2)
        Resto = Soma Mod 11
        If Resto < 2 Then
            Ret += "0"
        Else
            Ret += (11 - Resto).ToString
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Weights 10 down to 2, then 11 down to 2 over the base plus the first digit. Example
    ''' "111444777": the sum is 162, 162 mod 11 = 8, so the first digit is 3. The second sum is 204,
    ''' 204 mod 11 = 6, so the digit is 5, giving "35".
    ''' </summary>
    Public Function CPF_Digito(ByVal Codigo As String) As String
        Dim Resto As Integer
        Dim Ret As String = ""
        Codigo = Right(StrDup(9, "0") & Codigo, 9)
        Resto = (Val(Codigo.Chars(0)) * 10 + Val(Codigo.Chars(1)) * 9 + Val(Codigo.Chars(2)) * 8 + Val(Codigo.Chars(3)) * 7 + Val(Codigo.Chars(4)) * 6 + Val(Codigo.Chars(5)) * 5 + Val(Codigo.Chars(6)) * 4 + Val(Codigo.Chars(7)) * 3 + Val(Codigo.Chars(8)) * 2) Mod 11
        If Resto < 2 Then
            Ret = "0"
        Else
            Ret = (11 - Resto).ToString
        End If
        Codigo += Ret
        Resto = (Val(Codigo.Chars(0)) * 11 + Val(Codigo.Chars(1)) * 10 + Val(Codigo.Chars(2)) * 9 + Val(Codigo.Chars(3)) * 8 + Val(Codigo.Chars(4)) * 7 + Val(Codigo.Chars(5)) * 6 + Val(Codigo.Chars(6)) * 5 + Val(Codigo.Chars(7)) * 4 + Val(Codigo.Chars(8)) * 3 + Val(Codigo.Chars(9)) * 2) Mod 11
        If Resto < 2 Then
            Ret += "0"
        Else
            Ret += (11 - Resto).ToString
        End If
        Return Ret
    End Function

#End Region

#Region "CEP / EAN / EAN8"

    Public Function CEP_Editado(ByVal Valor As String) As String
        ' Unlike the other formatters, this pads with zeros on the right: "01310" becomes
        ' "01310-000".
        Valor = Left(Somente_Numeros(Valor) & StrDup(8, "0"), 8)
        Return Left(Valor, 5) & "-" & Right(Valor, 3)
    End Function


    Public Function EAN8_Editado(ByVal Valor As String) As String
        ' An 8-character value is returned unchanged and its check digit is not verified.
        ' Otherwise the last seven characters get a computed eighth digit.
        If Valor.Length = 8 Then
            Return Valor
        Else
            Valor = Right(StrDup(7, "0") & Valor, 7)
            Return Valor & EAN8_Digito(Valor)
        End If
    End Function

    Public Function EAN8_Correto(ByVal Valor As String) As String
        Valor = Right(StrDup(8, "0") & Valor, 8)
        If Right(Valor, 1) = EAN8_Digito(Left(Valor, 7)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Even positions (0, 2, 4, 6) are weighted 3 and odd positions 1. Example "5512345":
    ''' (5+1+3+5)*3 = 42, plus 5+2+4 = 11, gives 53. 10 minus the last digit 3 is 7. A last digit of
    ''' 0 would give 10, which is mapped to "0".
    ''' </summary>
    Public Function EAN8_Digito(ByVal Codigo As String) As String
        Dim Par As Integer = 0
        Dim Impar As Integer = 0
        Dim Cod As Long
        Dim Ret As String
        Codigo = Right(StrDup(7, "0") & Codigo, 7)
        For i As Integer = 0 To Codigo.Length - 1
            If i Mod 2 = 0 Then
                Par += Val(Codigo.Chars(i))
            Else
                Impar += Val(Codigo.Chars(i))
            End If
        Next
        Par = Par * 3
        Cod = Par + Impar
        Ret = 10 - Val(Right(Cod.ToString, 1))
        If Ret = "10" Then
            Ret = "0"
        End If
        Return Ret
    End Function

#End Region

    ''' <summary>
    ''' Keeps ASCII digits and reads the result as day/month/year by its length. 8 digits give
    ''' ddmmyyyy and 6 give ddmmyy. 7, 5 and 4 digits give only day and month, and shorter input
    ''' gives only the day. Missing or zero parts take today's value. Example "150324" gives
    ''' 15/03/2024.
    ''' </summary>
    Public Function Data_Editada(ByVal Data As String) As String
        Dim Ret As String = ""
        Dim i As Integer
        For x As Integer = 1 To Len(Data)
            If Mid(Data, x, 1) >= "0" And Mid(Data, x, 1) <= "9" Then
                Ret += Mid(Data, x, 1)
            End If
        Next
        i = Len(Ret)
        Dim dia, mes, ano As Integer
        Select Case i
            Case 8
                dia = Val(Mid(Ret, 1, 2))
                mes = Val(Mid(Ret, 3, 2))
                ano = Val(Mid(Ret, 5, 4))
                If ano = 0 Then ano = 2000
            Case 7
                dia = Val(Mid(Ret, 1, 2))
                mes = Val(Mid(Ret, 3, 2))
            Case 6
                dia = Val(Mid(Ret, 1, 2))
                mes = Val(Mid(Ret, 3, 2))
                ano = Val(Mid(Ret, 5, 2))
                If ano = 0 Then ano = 2000
            Case 5
                dia = Val(Mid(Ret, 1, 2))
                mes = Val(Mid(Ret, 3, 2))
            Case 4
                dia = Val(Mid(Ret, 1, 2))
                mes = Val(Mid(Ret, 3, 2))
            Case Else
                dia = Val(Mid(Ret, 1, 2))
        End Select
        If dia = 0 Then dia = Now.Day
        If mes = 0 Then mes = Now.Month
        ' Two-digit years pivot at 50: 24 becomes 2024 and 75 becomes 1975. A zero year from 6 or
        ' 8 digits was already set to 2000, so it is not replaced by the current year.
        If ano = 0 Then
            ano = Now.Year
        ElseIf ano < 50 Then
            ano = ano + 2000
        ElseIf ano < 100 Then
            ano = ano + 1900
        End If
        Return Format(dia, "00") & "/" & Format(mes, "00") & "/" & Format(ano, "0000")
    End Function

    ''' <summary>
    ''' Mirror of Data_Editada with month first: the first two digits are the month, the next two
    ''' the day, and the output is mm/dd/yyyy.
    ''' </summary>
    Public Function Data_Editada_EN(ByVal Data As String) As String
        Dim Ret As String = ""
        Dim i As Integer
        For x As Integer = 1 To Len(Data)
            If Mid(Data, x, 1) >= "0" And Mid(Data, x, 1) <= "9" Then
                Ret += Mid(Data, x, 1)
            End If
        Next
        i = Len(Ret)
        Dim dia, mes, ano As Integer
        Select Case i
            Case 8
                mes = Val(Mid(Ret, 1, 2))
                dia = Val(Mid(Ret, 3, 2))
                ano = Val(Mid(Ret, 5, 4))
                If ano = 0 Then ano = 2000
            Case 7
                mes = Val(Mid(Ret, 1, 2))
                dia = Val(Mid(Ret, 3, 2))
            Case 6
                mes = Val(Mid(Ret, 1, 2))
                dia = Val(Mid(Ret, 3, 2))
                ano = Val(Mid(Ret, 5, 2))
                If ano = 0 Then ano = 2000
            Case 5
                mes = Val(Mid(Ret, 1, 2))
                dia = Val(Mid(Ret, 3, 2))
            Case 4
                mes = Val(Mid(Ret, 1, 2))
                dia = Val(Mid(Ret, 3, 2))
            Case Else
                mes = Val(Mid(Ret, 1, 2))
        End Select
        If dia = 0 Then dia = Now.Day
        If mes = 0 Then mes = Now.Month
        If ano = 0 Then
            ano = Now.Year
        ElseIf ano < 50 Then
            ano = ano + 2000
        ElseIf ano < 100 Then
            ano = ano + 1900
        End If
        Return Format(mes, "00") & "/" & Format(dia, "00") & "/" & Format(ano, "0000")
    End Function


    ''' <summary>
    ''' 4 digits give hhmm and 3 digits give hmm ("930" gives 09:30). 1 or 2 digits give minutes
    ''' only. Values are not range-checked.
    ''' </summary>
    Public Function Hora_Editada(ByVal Hora As String) As String
        Dim Ret As String = ""
        Dim i As Integer
        For x As Integer = 1 To Len(Hora)
            If Mid(Hora, x, 1) >= "0" And Mid(Hora, x, 1) <= "9" Then
                Ret += Mid(Hora, x, 1)
            End If
        Next
        i = Len(Ret)
        Dim hr, mn As Integer
        hr = 0
        mn = 0
        Select Case i
            Case 4
                hr = Val(Mid(Ret, 1, 2))
                mn = Val(Mid(Ret, 3, 2))
            Case 3
                hr = Val(Mid(Ret, 1, 1))
                mn = Val(Mid(Ret, 2, 2))
            Case 2
                mn = Val(Mid(Ret, 1, 2))
            Case 1
                mn = Val(Mid(Ret, 1, 1))
        End Select
        ' Both zero, including an input of "0000" or no digits at all, returns the current time
        ' instead of midnight.
        If (hr = 0 And mn = 0) Then
            Return Format(Now, "HH:mm")
        Else
            Return Format(hr, "00") & ":" & Format(mn, "00")
        End If
    End Function

    ''' <summary>
    ''' A 6-character value is only upper-cased. Otherwise the last five characters are zero-padded
    ''' and split 2.3, so "123" gives "00.123".
    ''' </summary>
    Public Function OAB_Editado(ByVal Valor As String) As String
        If Valor.Length = 6 Then Return Valor.ToUpper
        Valor = Right(StrDup(5, "0") & Valor, 5)
        Return Left(Valor, 2) & "." & Right(Valor, 3)
    End Function

    Public Function Mes(ByVal Month As Integer) As String
        ' MonthName uses the current culture's month names, and the rest of the line capitalises
        ' only the first letter.
        Dim str As String = MonthName(Month)
        str = Left(str, 1).ToUpper & Right(str, str.Length - 1).ToLower
        Return str
    End Function

    ''' <summary>
    ''' Graphics, font and brush are late-bound Objects, so any object exposing DrawString and
    ''' MeasureString works. The text ends at x, and the returned value is its left edge, useful for
    ''' placing the next piece to its left.
    ''' </summary>
    Public Function DrawStringRightAligned(ByRef Graphics As Object, ByVal s As String, ByVal font As Object, ByVal brush As Object, ByVal x As Single, ByVal y As Single) As Single
        Graphics.DrawString(s, font, brush, (x - Graphics.MeasureString(s, font).Width), y)
        Return (x - Graphics.MeasureString(s, font).Width)
    End Function

    Public Sub DrawStringCenterAligned(ByRef Graphics As Object, ByVal s As String, ByVal font As Object, ByVal brush As Object, ByVal x1 As Single, ByVal x2 As Single, ByVal y As Single)
        Dim x As Single = 0
        ' Centres the text between x1 and x2: with x1 = 100, x2 = 300 and a width of 50, the
        ' midpoint is 200 and drawing starts at 175.
        Dim middlepoint As Single = x1 + (x2 - x1) / 2
        x = (middlepoint - (Graphics.MeasureString(s, font).Width / 2))
        Graphics.DrawString(s, font, brush, x, y)
    End Sub

    ''' <summary>
    ''' Blank input returns 0. Otherwise CDec parses with the current culture, and failures
    ''' propagate unwrapped, unlike Verificar_Valor.
    ''' </summary>
    Function ToDecimal(ByVal Str As String) As Decimal
        If Trim(Str) <> "" Then
            Return CDec(Str)
        Else
            Return 0
        End If
    End Function

End Class
