''' <summary>
''' Dialog that adds a group row to the rss table or renames one. The caller sets the public fields
''' before showing it: edit chooses renaming, mid is the group to rename, and mpid is the parent a
''' new group goes under. When editing, Load shows the current name. The first button writes the
''' row, sets reflash and closes.
''' </summary>
Public Class TeamaddFrm

    Public edit As Boolean
    Public mpid As Integer
    Public mid As Integer

    ''' <summary>
    ''' When editing, shows the group's current name.
    ''' </summary>
    Private Sub TeamaddFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If edit Then
            Dim cmd As New OleDb.OleDbCommand("select rssname from rss where id=?")
            cmd.Parameters.AddWithValue("id", mid)
            For Each dr As DataRow In RunQuery(cmd).Tables(0).Rows
                TextBox1.Text = dr("rssname").ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds a group under mpid, or renames group mid when editing; Frmrss's timer then reloads the tree.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show("请输入分组名称", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Both statements take two positional markers, bound in the order they are added: first
        ' the name, then either mpid as the new row's pclassid or mid as the id to update.
        Dim cmd As New OleDb.OleDbCommand(IIf(edit, "update rss set rssname=? where id=?", "insert into rss(rssname,type,pclassid) values(?,'分组',?)"), myconn)
        cmd.Parameters.AddWithValue("rssname", Trim(TextBox1.Text))
        cmd.Parameters.AddWithValue("id", IIf(edit, mid, mpid))
        cmd.ExecuteNonQuery()
        reflash = True
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
End Class
