''' <summary>
''' バージョン情報 dialog: the program's name and version, and OK to close.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title & vbCrLf & _
                      "バージョン " & My.Application.Info.Version.ToString()
    End Sub

End Class
