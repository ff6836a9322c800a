Public Class channelname

    Public mid As Integer

    ''' <summary>
    ''' Shows the channel's current name and address.
    ''' </summary>
    Private Sub channelname_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDb.OleDbCommand("select rssname,url from rss where id=?")
        cmd.Parameters.AddWithValue("id", mid)
        For Each dr As DataRow In RunQuery(cmd).Tables(0).Rows
            TextBox1.Text = dr("rssname").ToString
            TextBox2.Text = dr("url").ToString
        Next
    End Sub

    ''' <summary>
    ''' Saves the name and address on channel mid; Frmrss's timer then reloads the tree.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Trim(TextBox1.Text) = "" Or Trim(TextBox2.Text) = "" Then
            MessageBox.Show("请输入频道名称和地址", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim cmd As New OleDb.OleDbCommand("update rss set rssname=?,url=? where id=?", myconn)
        cmd.Parameters.AddWithValue("rssname", Trim(TextBox1.Text))
        cmd.Parameters.AddWithValue("url", Trim(TextBox2.Text))
        cmd.Parameters.AddWithValue("id", mid)
        cmd.ExecuteNonQuery()
        reflash = True
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
