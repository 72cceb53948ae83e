''' <summary>
''' Small dialog whose two link labels each open an external web page through the shell and then
''' close the form, while its single button only closes it.
''' </summary>
Public Class Form2

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://github.com/example-dev/minecraft-mod/releases")
        ' The form closes only after Process.Start returns, so if launching throws, the dialog
        ' stays open.
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://t.me/example_channel")
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
