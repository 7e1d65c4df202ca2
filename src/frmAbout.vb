''' <summary>
''' Puts the application's title and version into one label when the window loads.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
    End Sub
End Class
