Public Class channeladdFrm

    Public mpid As Integer
    ''' <summary>The channel to edit, set through channelname; 0 adds a channel.</summary>
    Public mid As Integer

    ''' <summary>
    ''' When editing, shows the channel's current name and address.
    ''' </summary>
    Private Sub channeladdFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mid = 0 Then Exit Sub
        Me.Text = "频道属性"
        Dim cmd As New OleDb.OleDbCommand("select rssname,url from rss where id=?")
        cmd.Parameters.AddWithValue("id", mid)
        For Each dr As DataRow In RunQuery(cmd).Tables(0).Rows
            TextBox1.Text = dr("rssname").ToString
            TextBox2.Text = dr("url").ToString
        Next
    End Sub

    ''' <summary>
    ''' Adds a channel under group mpid, or saves channel mid; Frmrss's timer then reloads the tree.
    ''' A new channel's updatetime stays empty, so the first read takes every dated item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Trim(TextBox1.Text) = "" Or Trim(TextBox2.Text) = "" Then
            MessageBox.Show("请输入频道名称和地址", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim cmd As New OleDb.OleDbCommand(IIf(mid = 0, "insert into rss(rssname,url,type,pclassid) values(?,?,'频道',?)", "update rss set rssname=?,url=? where id=?"), myconn)
        cmd.Parameters.AddWithValue("rssname", Trim(TextBox1.Text))
        cmd.Parameters.AddWithValue("url", Trim(TextBox2.Text))
        cmd.Parameters.AddWithValue("id", IIf(mid = 0, mpid, mid))
        cmd.ExecuteNonQuery()
        reflash = True
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
