''' <summary>
''' Holds no state; its constructor does nothing.
''' </summary>
Public Class Settings

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
    End Sub

End Class
