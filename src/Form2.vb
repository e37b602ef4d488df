Imports System.IO
Public Class Form2

    '商码规则，精简商码（frmmain.Button3）按文件顺序读取
    Dim tempfile As String = "c:\taodata.txt"

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If File.Exists(tempfile) Then TextBox3.Text = File.ReadAllText(tempfile)
    End Sub

    '保存规则
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' One rule a line, 将<old>改为<new>", in UTF-8 as Button3's StreamReader reads it.
        File.AppendAllText(tempfile, "将" & TextBox1.Text & "改为" & TextBox2.Text & """" & vbCrLf)
        TextBox3.Text = File.ReadAllText(tempfile)
    End Sub
End Class
