Imports System.Data.OleDb
''' <summary>
''' Sets the password (qnbase q18) that Form4 asks before Draw set and View draw data. An empty
''' password means no prompt.
''' </summary>
Public Class Form7

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim comm As New OleDbCommand("update qnbase set [q18]=? where [q0]=1", cn)
        comm.Parameters.AddWithValue("?", T18.Text)
        comm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
        Me.Close()
    End Sub

    Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=DB_PASSWORD"
    End Function
End Class
