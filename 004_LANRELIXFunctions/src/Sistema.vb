Imports System.IO

Public Class Sistema
    Private Const HASH_TABLE As String = "/X9#cZ@2aPq&A!N>?QSx8*0\jLvW{ç;]+hg}"

    ''' <summary>
    ''' The page settings that the page setup edits and the contact report prints with.
    ''' </summary>
    Public Shared PageSettings As New Drawing.Printing.PageSettings

    ''' <summary>
    ''' Only lets this library be used when the running program carries the same public key token as
    ''' this assembly; a token of a different length or any differing byte throws "Acesso negado."
    ''' </summary>
    Public Sub New()
        Dim libName As Byte() = System.Reflection.Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken()
        Dim appName As Byte() = System.Reflection.Assembly.GetEntryAssembly().GetName().GetPublicKeyToken()

        If libName.Length <> appName.Length Then
            Throw New ApplicationException("Acesso negado.")
        Else
            For i As Integer = 0 To libName.Length - 1
                If libName(i) <> appName(i) Then
                    Throw New ApplicationException("Acesso negado.")
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Obtém a Assinatura do Disco Rígido
    ''' </summary>
    ''' <returns>Número Serial do Computador</returns>
    Function GetHDSerialNumber() As String
        Try
            ' The first letter of the application folder's root, such as "C" for "C:\", picks the
            ' disk whose serial is returned.
            Dim strDriveLetter As String = Left(Directory.GetDirectoryRoot(My.Application.Info.DirectoryPath), 1)
            Dim strComputer As String = "."

            Dim wmi, wmiDisksNew, wmiPart, wmiLDisk, obj, op As Object
            Dim strDeviceID As String

            wmi = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & strComputer)

            wmiDisksNew = wmi.ExecQuery("SELECT DeviceID, SerialNumber FROM Win32_DiskDrive")

            For Each op In wmiDisksNew
                ' WQL string literals need each backslash doubled, so every "\" in the drive's
                ' DeviceID is escaped before it is quoted in the queries below.
                strDeviceID = Replace(op.DeviceID, "\", "\\", 1, , vbTextCompare)

                ' Walks from the physical disk to its partitions and then to their logical drives,
                ' and returns the disk's serial when a drive letter matches the application's
                ' drive.
                wmiPart = wmi.ExecQuery("ASSOCIATORS OF {Win32_DiskDrive.DeviceID=""" & _
                            strDeviceID & """} WHERE AssocClass = Win32_DiskDriveToDiskPartition")

                For Each obj In wmiPart
                    wmiLDisk = wmi.ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID=""" & _
                                obj.DeviceID & """} WHERE AssocClass = Win32_LogicalDiskToPartition")

                    For Each j In wmiLDisk
                        If (Left(j.DeviceID, 1)).ToUpper = strDriveLetter.ToUpper Then
                            Return op.SerialNumber
                        End If
                    Next
                Next
            Next
        Catch e As Exception
        End Try

        ' Reached when nothing matches or any WMI step throws, since the Catch swallows the error.
        Return "7FEA1C36B91A2C"
    End Function

    ''' <summary>
    ''' Output has one more element than Text: element 0 holds the random offset and each later
    ''' element holds one encoded character.
    ''' </summary>
    Function Encrypt(ByVal Text As String, Optional ByVal HashTable As String = Nothing) As Integer()
        ' In Visual Basic an empty string also equals Nothing, so passing "" selects the built-in
        ' table as well.
        If HashTable = Nothing Then
            HashTable = HASH_TABLE
        End If
        Dim randomGenerator As New Random
        Dim offset As Integer = randomGenerator.Next(0, HASH_TABLE.Length - 1)
        Dim charValue As Integer

        Dim hData(0 To Text.Length) As Integer
        ' Xor with &HFFFFFFFF (-1 as Integer) flips every bit, and Decrypt undoes it the same way.
        hData(0) = offset Xor &HFFFFFFFF
        For pos As Integer = 1 To Text.Length
            Dim chrPos As Integer = (pos + offset) Mod HashTable.Length
            ' For pos = 1, the table index is (1 + offset) Mod length, and that table character's
            ' code times (index + 1) is added to the text character's code.
            charValue = AscW(Text(pos - 1)) + (AscW(HashTable(chrPos)) * (chrPos + 1))
            ' Odd and even positions use different Xor masks; since Xor undoes itself, Decrypt
            ' applies the same mask before subtracting.
            If (pos Mod 2) = 0 Then
                charValue = charValue Xor &HA15
            Else
                charValue = charValue Xor &HF9B
            End If
            hData(pos) = charValue
        Next
        Return hData
    End Function

    Function Decrypt(ByVal Bytes As Integer(), Optional ByVal HashTable As String = Nothing) As String
        If HashTable = Nothing Then
            HashTable = HASH_TABLE
        End If
        Dim offset As Integer = Bytes(0) Xor &HFFFFFFFF
        Dim charValue As Integer
        Dim oData As String = String.Empty

        For pos As Integer = 1 To Bytes.Length - 1
            Dim chrPos As Integer = (pos + offset) Mod HashTable.Length
            charValue = Bytes(pos)
            If (pos Mod 2) = 0 Then
                charValue = charValue Xor &HA15
            Else
                charValue = charValue Xor &HF9B
            End If
            ' Subtracts the same table term that Encrypt added, so a different table or offset
            ' yields different characters.
            oData = oData & ChrW(charValue - (AscW(HashTable(chrPos)) * (chrPos + 1)))
        Next
        Return oData
    End Function

    Function Decrypt(ByVal Filename As String, Optional ByVal Header As String = Nothing, Optional ByVal HashTable As String = Nothing) As String
        If HashTable = Nothing Then
            HashTable = HASH_TABLE
        End If
        Dim arrPos As Integer = 0
        Dim hData() As Integer = Nothing
        Dim Bin As New BinaryReader(New FileStream(Filename, FileMode.Open))
        Try
            ' A Nothing Header equals String.Empty here, so the header check runs only when a
            ' non-empty header is given.
            If Header <> String.Empty Then
                If Bin.ReadString() <> Header Then
                    Throw New Exception("Arquivo não reconhecido.")
                End If
            End If
            ' Reads Int32 values until the end of the stream, growing the array by one each time.
            While Bin.BaseStream.Position < Bin.BaseStream.Length
                ReDim Preserve hData(0 To arrPos)
                hData(arrPos) = Bin.ReadInt32()
                arrPos = arrPos + 1
            End While
            Bin.Close()

            ' An empty file leaves hData as Nothing, so this call throws, and the Catch closes the
            ' reader and rethrows.
            Return Decrypt(hData, HashTable)
        Catch
            Bin.Close()
            Throw
        End Try
    End Function

End Class
