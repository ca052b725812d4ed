''' <summary>
''' The About dialog: the program's name and version.
''' </summary>
Public Class DialogVersion

    Private Sub DialogVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Str1309
        Label1.Text = My.Application.Info.ProductName & "  Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
