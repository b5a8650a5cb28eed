''' <summary>
''' The About dialog that a click on frmMain's logo opens: the logo, the program's name and
''' version, and an OK button that closes it.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblName.Text = String.Format("{0} v{1}", My.Application.Info.ProductName, My.Application.Info.Version)

    End Sub

End Class
