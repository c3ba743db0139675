''' <summary>
''' Tells the user that a plug-in file (its name in Label5) is missing or older, and where to put
''' it. No download source is named anywhere, so it only explains, and closes.
''' </summary>
Public Class F135_外掛下載程式
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub F135_外掛下載程式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "缺少外掛檔或版本較舊，請將下列檔案放入程式資料夾：" & System.Windows.Forms.Application.StartupPath
    End Sub
End Class
