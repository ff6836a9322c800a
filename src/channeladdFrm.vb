Public Class channeladdFrm

    Public mpid As Integer

    ''' <summary>
    ''' Adds a channel under group mpid. updatetime stays empty, so the first read takes every dated item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Trim(TextBox1.Text) = "" Or Trim(TextBox2.Text) = "" Then
            MessageBox.Show("请输入频道名称和地址", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim cmd As New OleDb.OleDbCommand("insert into rss(rssname,url,type,pclassid) values(?,?,'频道',?)", myconn)
        cmd.Parameters.AddWithValue("rssname", Trim(TextBox1.Text))
        cmd.Parameters.AddWithValue("url", Trim(TextBox2.Text))
        cmd.Parameters.AddWithValue("pclassid", mpid)
        cmd.ExecuteNonQuery()
        reflash = True
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
