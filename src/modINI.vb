' Reads and writes single INI key values through the Windows private-profile functions, passing
' the file path through on each call.
Option Explicit On
Imports System.Runtime.InteropServices
Module modINI
    Private Const MAX_LENGTH As Integer = 1024

    Public Sub writeIni(ByVal iniFileName As String,
                                   ByVal Section As String,
                                   ByVal ParamName As String,
                                   ByVal ParamVal As String)

        Dim Result As Integer = WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)
    End Sub

    Public Function ReadIni(ByVal IniFileName As String,
                            ByVal Section As String,
                            ByVal ParamName As String,
                            ByVal ParamDefault As String) As String

        Dim length As Long
        ' The API fills this preallocated buffer, so values longer than MAX_LENGTH minus one
        ' characters come back truncated.
        Dim buffer As String = Space$(MAX_LENGTH)

        length = GetPrivateProfileString(Section, ParamName, ParamDefault, buffer, Len(buffer), IniFileName)
        ' The returned length counts only copied characters, so Left$ drops the unused padding; a
        ' missing key yields ParamDefault.
        ReadIni = Left$(buffer, length)
    End Function
End Module
