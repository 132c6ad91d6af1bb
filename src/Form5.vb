Imports System.Data.OleDb
''' <summary>
''' View draw data: the recorded winners of table shuju, newest draw first. Read-only.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' Fills the grid once on load: the select aliases become the column headers, and rows come
    ''' newest draw first (Q11 descending), then by Q0 within one draw.
    ''' </summary>
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim comm As New OleDbCommand("select Q11 as [Draw],Q2 as [Prize],Q10 as [Prize item],Q4 as [Winner],Q3 as [Drawn at],Q7 as [Round] from shuju order by Q11 desc,Q0", cn)
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(comm)
        da.Fill(ds, "shuju")
        ' The grid binds to the filled DataSet table and not to the database, so the connection
        ' can close before binding.
        cn.Close()
        cn = Nothing
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=DB_PASSWORD"
    End Function
End Class
