Imports System.IO
'***********************************************************
'* Reads a dialect file: [Section] lines, each followed by *
'* its key=value lines.                                    *
'***********************************************************
Public Class IniFile
    Private m_Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal strFileName As String)
        Dim strSection As String = ""
        Dim intPositionOfEquals As Integer
        For Each strLine As String In File.ReadAllLines(strFileName)
            strLine = Trim(strLine)
            intPositionOfEquals = InStr(strLine, "=")
            If strLine.StartsWith("[") And strLine.EndsWith("]") Then
                strSection = strLine.Substring(1, strLine.Length - 2)
            ElseIf intPositionOfEquals > 0 Then
                m_Values(strSection & "]" & Trim(strLine.Substring(0, intPositionOfEquals - 1))) = strLine.Substring(intPositionOfEquals)
            End If
        Next
    End Sub

    'the key's text, empty where the section or the key is missing
    Public Function ReadString(ByVal strSection As String, ByVal strKey As String) As String
        Dim strValue As String = ""
        If m_Values.TryGetValue(strSection & "]" & strKey, strValue) Then
            Return strValue
        End If
        Return ""
    End Function

    'the key's whole number, or the default where it is missing
    Public Function ReadInteger(ByVal strSection As String, ByVal strKey As String, ByVal intDefault As Integer) As Integer
        Dim intValue As Integer
        If Integer.TryParse(ReadString(strSection, strKey), intValue) Then
            Return intValue
        End If
        Return intDefault
    End Function
End Class
