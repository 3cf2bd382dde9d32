Public Class FrmQQ
    Private Sub FrmQQ_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each time the dialog opens it offers the mail address that the QQ number signs in with.
        If Me.Visible Then
            Me.TextBox1.Text = FrmPrivate.TextBox1.Text & "@qq.com"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmPrivate.MD5Txt = Me.TextBox1.Text.Trim()
        Me.Close()
    End Sub
End Class
