' Plain holder for one feed item's fields, with no behaviour of its own.
Imports System.Data.OleDb
Public Class rssitem
    Public title As String
    Public author As String
    Public category As String
    Public pubDate As String
    Public link As String
    Public isreaded As Integer
    Public sitename As String
    Public pclassid As Integer
End Class
