''' <summary>
''' Sets the window icon from the program's resources on load.
''' </summary>
Public Class FormImage

    Private Sub FormImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.favicon
    End Sub

End Class
