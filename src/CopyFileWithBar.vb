Imports System.IO

Public Class CopyFileWithBar

    ''' <summary>
    ''' Returns False only when the source is missing; stream errors are thrown to the caller. An
    ''' existing target file is overwritten.
    ''' </summary>
    Public Shared Function DoCopy(ByVal sSourcefile As String, ByVal sTargetfile As String) As Boolean
        'Initiaties copy of a file from one location to another
        'Reports percent copied into progressbar of form

        'variable setup
        Dim _BinaryReader As BinaryReader
        Dim _BinaryWriter As BinaryWriter
        Dim _intFileLength As Long
        Dim _intPctDone As Integer
        Dim _myData() As Byte
        Dim _intCount As Long

        If Not File.Exists(sSourcefile) Then Return False ' file not found

        ' open stream to read incoming file
        Using _FileStreamIn As New FileStream(sSourcefile, FileMode.Open, FileAccess.Read)
            ' open stream to create new file
            Using _FileStreamOut As New FileStream(sTargetfile, FileMode.Create, FileAccess.Write)
                _BinaryReader = New BinaryReader(_FileStreamIn)
                _BinaryWriter = New BinaryWriter(_FileStreamOut)

                _intFileLength = _BinaryReader.BaseStream.Length

                'always erase existing data in the array
                ReDim _myData(32768)

                'loop through reading the file in 32K chunks
                Dim _boolDone As Boolean = False
                While Not _boolDone
                    _myData = _BinaryReader.ReadBytes(32768)
                    _BinaryWriter.Write(_myData)
                    Dim _intBufferSize As Integer = _myData.Count
                    _intCount += _intBufferSize

                    'update progress bar
                    If _intCount Then
                        ' Percent of bytes written so far, e.g. 16384 of 65536 bytes gives 25. An
                        ' empty file keeps the count at 0, so this is skipped and never divides by
                        ' zero.
                        _intPctDone = CInt(_intCount / _intFileLength * 100)
                        FileMoveForm.FilePrgs.Value = _intPctDone
                        FileMoveForm.PercentLabel.Text = String.Format("{0}%", _intPctDone) + " Completed"
                        ' Lets the form repaint while this loop holds the UI thread.
                        Application.DoEvents()
                    End If

                    ' The loop ends only after an empty read.
                    If _intBufferSize = 0 Then _boolDone = True 'if we read in 0 bytes - end of file
                End While

                _BinaryReader.Close()
                _BinaryWriter.Close()
            End Using
        End Using
        Return True
    End Function

End Class
