''' <summary>
''' Moves the form to a fixed screen point every time it loads.
''' </summary>
Public Class AutomaticRenamingForm
    Private Sub AutomaticRenamingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(265, 259)

    End Sub
End Class
