''' <summary>
''' At startup the add-in stores itself in Globals.ThisAddIn, then shows a new frmSplash.
''' </summary>
Public Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddInBase

    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        Globals.ThisAddIn = Me

        Dim splash As New frmSplash
        splash.Show()
    End Sub

End Class
