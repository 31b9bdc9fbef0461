Imports System.IO
Imports System.Text

Module moMain
    Public feedBack, feedBack1 As String
    Public workVerz As String = Path.GetDirectoryName( _
   System.Windows.Forms.Application.ExecutablePath) & "\"

    'Konstanten
    Public Trennzeichen As String = "·"
    ' Umstellung auf WINDOWS-1252! Enc.GetEncoding(1252)!
    Public enc As Encoding = System.Text.Encoding.GetEncoding(1252)

    'speziell für die Codierung von Artikeldaten-Textformat V1.4
    Public Function getDSPara(ByVal ds As String, ByVal pNr As Integer) As String
        Dim i, s As Integer
        Dim feldNr As Integer = 1
        Dim t As String
        Dim tmp As String = ""

        s = Len(ds)
        For i = 1 To s
            t = Mid(ds, i, 1)
            If t = Trennzeichen Then
                feldNr = feldNr + 1
                If feldNr > pNr Then
                    Exit For
                End If
            ElseIf feldNr = pNr Then
                tmp = tmp & t
            End If
        Next

        Return tmp
    End Function

    Public Function formatiereID(ByVal id As Integer) As String
        Dim tmp As String
        tmp = CStr(id)
        Do While Len(tmp) < 5
            tmp = "0" & tmp
        Loop

        Return tmp
    End Function

    Public Function marRight(ByVal sText As String, ByVal nLen As Integer) _
        As String
        If nLen > sText.Length Then nLen = sText.Length
        Return sText.Substring(sText.Length - nLen)
    End Function
    Public Function marLeft(ByVal sText As String, ByVal nLen As Integer) _
        As String
        If nLen > sText.Length Then nLen = sText.Length
        Return sText.Substring(0, nLen)
    End Function

    Public Function getPfad(ByVal text As String) As String
        Dim i As Integer
        Dim zeichen As String
        For i = Len(text) To 1 Step -1
            zeichen = Mid(text, i, 1)
            If zeichen = "\" Then Exit For
        Next
        Return marLeft(text, i)
    End Function

End Module
