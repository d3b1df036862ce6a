Imports System.Reflection
Public Class Form_Version

    Private Sub Form_Version_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'アプリケーションのバージョン取得
        Dim myAsm As [Assembly] = [Assembly].GetExecutingAssembly()
        ' Reads the version of the assembly that contains this form, so the label always shows the
        ' build it belongs to.
        Dim myVer As Version = myAsm.GetName().Version

        Me.Icon = My.Resources.icon
        'バージョンを表示する
        Lbl_Ver.Text = "Version " & myVer.ToString()
    End Sub

    Private Sub Btn_OK_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_OK.Click
        ' OK just closes the form; no result is passed back.
        Me.Close()
    End Sub


End Class
