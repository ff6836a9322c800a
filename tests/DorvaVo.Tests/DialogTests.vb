''' <summary>
''' Drives the add and edit dialogs through the main window's buttons, answering each dialog with
''' Fill. It checks the tree, the stored rows, and the order of dialogs and messages in Said.
''' </summary>
Public Class DialogTests
    ''' <summary>Fills a dialog's text boxes, Nothing leaving one as it is, and clicks 确定.</summary>
    Private Shared Function Fill(ParamArray texts() As String) As Action(Of Form)
        Return Sub(d)
                   ' Sorted by name so the texts go to TextBox1, TextBox2 and so on, in that
                   ' order.
                   Dim boxes = d.Controls.OfType(Of TextBox).OrderBy(Function(b) b.Name).ToList()
                   For i As Integer = 0 To texts.Length - 1
                       If texts(i) IsNot Nothing Then boxes(i).Text = texts(i)
                   Next
                   ' The first ToolStrip item is the save button.
                   d.Controls.OfType(Of ToolStrip).First().Items(0).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AddAndEditGroupsAndChannels()
        FreshDatabase()
        Dim f As New Frmrss
        Run(f, Sub()
                   Dim root As TreeNode = f.TreeView1.Nodes(0)
                   f.TreeView1.SelectedNode = root
                   Reply(Fill("新闻"))
                   f.ToolStripButton1.PerformClick()
                   ' Waiting lets the timer reload the tree after the dialog sets reflash.
                   Pump(700)
                   Assert.Equal({"新闻"}, Names(root))
                   f.TreeView1.SelectedNode = root.Nodes(0)
                   Reply(Fill("频道", "a.xml"))
                   f.ToolStripButton2.PerformClick()
                   Pump(700)
                   Assert.Equal({"频道"}, Names(root.Nodes(0)))
                   ' The group sits at the top with pclassid 0 and no url; the channel sits under
                   ' group id 1.
                   Assert.Equal("新闻|分组|0;频道|频道|1|a.xml", Scalar("select group_concat(rssname||'|'||type||'|'||pclassid||coalesce('|'||url,''),';') from rss"))
                   Reply(Fill("要闻"))
                   f.属性ToolStripMenuItem.PerformClick()
                   Pump(700)
                   Assert.Equal({"要闻"}, Names(root))
                   f.TreeView1.SelectedNode = root.Nodes(0)
                   f.TreeView1.SelectedNode = root.Nodes(0).Nodes(0)
                   Pump(300)
                   ' Nothing keeps the loaded name, so only the address changes.
                   Reply(Fill(Nothing, "b.xml"))
                   f.属性ToolStripMenuItem1.PerformClick()
                   Pump(700)
                   ' The Tag fields are id, type, url and parent id.
                   Assert.Equal("2|频道|b.xml|1", root.Nodes(0).Nodes(0).Tag)
               End Sub)
        Assert.Equal({"TeamaddFrm", "channeladdFrm", "TeamaddFrm", "网络不通或者服务器地址有误，请核对后重试！", "channelname"}, Said)
    End Sub

    <Fact>
    Public Sub AnEmptyNameIsRefused()
        FreshDatabase()
        Dim f As New Frmrss
        Run(f, Sub()
                   f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                   ' A blank name is refused with a message, which is answered OK, and nothing is
                   ' written, so the count stays 0.
                   Reply(Fill(" "))
                   Reply(DialogResult.OK)
                   f.ToolStripButton1.PerformClick()
                   Reply(Fill("频道", ""))
                   Reply(DialogResult.OK)
                   f.ToolStripButton2.PerformClick()
               End Sub)
        Assert.Equal({"TeamaddFrm", "请输入分组名称", "TeamaddFrm", "channeladdFrm", "请输入频道名称和地址", "channeladdFrm"}, Said)
        Assert.Equal("0", Scalar("select count(*) from rss"))
    End Sub
End Class
