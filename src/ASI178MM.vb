''' <summary>
''' Bare form whose title is the model name; tests treat it being open as connected.
''' </summary>
Public Class ASI178MM
    Inherits Form

    Public Sub New()
        Text = "ASI178MM"
    End Sub
End Class
