Public Class FrmStart
    ''' <summary>
    ''' True while a process named SogouExplorer runs; restore and undo are refused then.
    ''' </summary>
    Public Shared Function isrun() As Boolean
        Return Process.GetProcessesByName("SogouExplorer").Length > 0
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmPrivate.Show()
        Me.Hide()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmPublic.Show()
        Me.Hide()
    End Sub
End Class
