''' <summary>
''' Lets the user pick a file with OpenFileDialog1 into txtVideoConfFilePath, and btnOK copies that
''' box's text, typed or browsed, into the public strVideoConfFilePath for the caller to read.
''' </summary>
Public Class frmSelectVideoConfFile
    Public strVideoConfFilePath As String

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtVideoConfFilePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strVideoConfFilePath = txtVideoConfFilePath.Text
    End Sub
End Class
