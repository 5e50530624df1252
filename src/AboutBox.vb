''' <summary>
''' Shows the program's title, product name and version, taken from the assembly information, in the
''' About window, which closes when OK is pressed.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The name and version come from the assembly's attributes.
        Me.Text = "About " & My.Application.Info.Title
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
