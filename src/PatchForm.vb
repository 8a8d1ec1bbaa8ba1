''' <summary>
''' Declares a form class that adds no fields, handlers or methods here.
''' </summary>
Public Class PatchForm

End Class
