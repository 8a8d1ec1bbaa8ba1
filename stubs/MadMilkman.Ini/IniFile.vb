' Stand-in for the MadMilkman.Ini library, which NuGet does not serve: a small INI reader and
' writer with only the members this program calls. Sections and keys keep their file order.
Imports System.IO
Imports System.Text

Public Class IniOptions
    Public Property Encoding As Encoding = New UTF8Encoding(False)
End Class

Public Class IniFile
    Private ReadOnly Options As IniOptions
    Public ReadOnly Property Sections As New List(Of IniSection)

    Public Sub New()
        Me.New(New IniOptions())
    End Sub

    Public Sub New(options As IniOptions)
        Me.Options = options
    End Sub

    ''' <summary>Reads "[Section]" and "Key = Value" lines; lines starting with ; or # are comments.</summary>
    Public Sub Load(path As String)
        Sections.Clear()
        For Each rawLine In File.ReadAllLines(path, Options.Encoding)
            Dim line = rawLine.Trim()
            If line = "" OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then Continue For
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                Sections.Add(New IniSection(line.Substring(1, line.Length - 2).Trim()))
            ElseIf Sections.Count > 0 AndAlso line.Contains("=") Then
                Dim split = line.IndexOf("="c)
                Sections(Sections.Count - 1).Keys.Add(New IniKey(line.Substring(0, split).Trim(), line.Substring(split + 1).Trim()))
            End If
        Next
    End Sub

    ''' <summary>Writes every section and key back, in order, with their current values.</summary>
    Public Sub Save(path As String)
        Dim text As New StringBuilder()
        For Each section In Sections
            text.AppendLine("[" & section.Name & "]")
            For Each key In section.Keys
                text.AppendLine(key.Name & "=" & key.Value)
            Next
            text.AppendLine()
        Next
        File.WriteAllText(path, text.ToString(), Options.Encoding)
    End Sub
End Class

Public Class IniSection
    Public ReadOnly Property Name As String
    Public ReadOnly Property Keys As New IniKeyCollection

    Public Sub New(name As String)
        Me.Name = name
    End Sub
End Class

Public Class IniKeyCollection
    Inherits List(Of IniKey)

    ''' <summary>The first key of that name, ignoring case, or Nothing.</summary>
    Default Public Overloads ReadOnly Property Item(name As String) As IniKey
        Get
            Return Find(Function(key) String.Equals(key.Name, name, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property
End Class

Public Class IniKey
    Public ReadOnly Property Name As String
    Public Property Value As String

    Public Sub New(name As String, value As String)
        Me.Name = name
        Me.Value = value
    End Sub

    ''' <summary>Converts Value to the type of result; on failure result is left as it was.</summary>
    Public Function TryParseValue(Of T)(ByRef result As T) As Boolean
        Try
            result = CType(Convert.ChangeType(Value, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
            Return True
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            Return False
        End Try
    End Function
End Class
