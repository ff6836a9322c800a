''' <summary>
''' Runs the shared data helpers against a fresh database. A row inserted through exenoquery is read
''' back by ExecuteSQL, RunQuery and getdr. gets picks the second '|' field, and filllistview binds
''' a grid through a DataView filtered by its where clause. A query on a missing table shows one
''' message from filllistview and makes getdr return Nothing.
''' </summary>
Public Class DataTests
    <Fact>
    Public Sub Module1DataCallsRunOnTheDatabase()
        FreshDatabase()
        Assert.True(exenoquery("insert into rss(rssname,url,type,pclassid) values('新闻','','分组',0)"))
        Dim ds As New DataSet
        ExecuteSQL("select * from rss", "rss", ds)
        Assert.Equal("新闻", ds.Tables("rss").Rows(0)("rssname"))
        Assert.Equal("分组", RunQuery(StandIn("OleDbCommand", "select type from rss")).Tables(0).Rows(0)("type"))
        Dim dr = getdr("select pclassid from rss")
        Assert.True(dr.Read())
        Assert.Equal("0", dr("pclassid").ToString)
        dr.Close()
        Assert.Equal("b", gets("a|b|c", 1))
        Dim grid As New DataGridView
        grid.Columns.Add("rssname", "rssname")
        grid.Columns(0).DataPropertyName = "rssname"
        filllistview(" where type='分组'", "select * from rss", grid)
        Assert.Equal(1, CType(grid.DataSource, DataView).Count)
        Run(New Form, Sub() filllistview("", "select * from nowhere", grid))
        Assert.Equal(1, Said.Count)
        Assert.Null(getdr("select nothing from nowhere"))
    End Sub
End Class
