''' <summary>
''' On load, copies the application's title and version from its assembly information into the
''' window caption and labels.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.Label_Title.Text = My.Application.Info.Title
        Me.Label_Version.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
