Namespace My

    ''' <summary>
    ''' Starts the program: the compiler's My template supplies Sub Main, which runs this
    ''' application with frmMain as its main form.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Panchromatic.frmMain
        End Sub

    End Class

End Namespace
