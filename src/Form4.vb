Imports System.Data.OleDb
Public Class Form4

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        QiDong()
    End Sub
    Sub QiDong()
        Dim v_cn As New OleDbConnection
        v_cn.ConnectionString = DB_CnStr()
        v_cn.Open()
        Dim v_cm As OleDbCommand
        Dim sql As String
        ' LTit's text picks the mode: settings mode compares against Q154, every other mode
        ' against Q18.
        If LTit.Text = "LoginSettings" Then
            sql = "select * from qnbase where Q154=?"
        Else
            sql = "select * from qnbase where Q18=?"
        End If
        v_cm = New OleDbCommand(sql, v_cn)
        ' The typed text is bound as a positional parameter, so it is never pasted into the SQL.
        v_cm.Parameters.AddWithValue("?", T18.Text)
        Dim rds As OleDbDataReader

        rds = v_cm.ExecuteReader()
        ' A match in any row counts as success; when no row matches, the user is asked to try
        ' again.
        If rds.Read = True Then

            ' A title not listed below falls through to Form2, the same as the draw-set mode.
            If LTit.Text = "LoginDrawSet" Then
                Form2.Show()
            ElseIf LTit.Text = "LoginViewDrawData" Then
                Form5.Show()
            ElseIf LTit.Text = "LoginSettings" Then
                ' Form10's Button6 is made visible only when Form10 is reached through this
                ' settings path.
                Form10.Button6.Visible = True
                Form10.Show()
            Else
                Form2.Show()
            End If
            ' This form closes only on success, after the next form is shown; a failure keeps it
            ' open for another attempt.
            Me.Close()

        Else
            MsgBox("The password you entered is incorrect. Please re-enter the password.")
        End If
        rds.Close()
        v_cn.Close()
        v_cn = Nothing

    End Sub

    Function DB_CnStr() As String

        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
             & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=DB_PASSWORD"

    End Function

    Private Sub T18_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T18.KeyUp
        ' Pressing Enter in the box runs the same check as Button1.
        If e.KeyCode = Keys.Enter Then
            QiDong()
        End If
    End Sub

    ''' <summary>
    ''' On load, reads the stored value from the row with Q0=1; if it is null or empty, draw-set and
    ''' view-data modes skip the prompt and open their form directly, while settings mode still
    ''' asks.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim v_cn As New OleDbConnection
        v_cn.ConnectionString = DB_CnStr()
        v_cn.Open()
        Dim v_cm As OleDbCommand
        Dim sql As String
        If LTit.Text = "LoginSettings" Then
            sql = "select Q154 from qnbase where Q0=1"
        Else
            sql = "select Q18 from qnbase where Q0=1"
        End If
        v_cm = New OleDbCommand(sql, v_cn)
        Dim rds As OleDbDataReader

        rds = v_cm.ExecuteReader()
        ' With no Q0=1 row, the prompt stays open.
        If rds.Read = True Then

            If IsDBNull(rds.Item(0)) Then
                If LTit.Text = "LoginDrawSet" Then
                    Form2.Show()
                    Me.Close()
                ElseIf LTit.Text = "LoginViewDrawData" Then
                    Form5.Show()
                    Me.Close()
                End If
            ElseIf rds.Item(0) = "" Then
                If LTit.Text = "LoginDrawSet" Then
                    Form2.Show()
                    Me.Close()
                ElseIf LTit.Text = "LoginViewDrawData" Then
                    Form5.Show()
                    Me.Close()
                End If
            End If

        End If
        rds.Close()
        v_cn.Close()
        v_cn = Nothing
    End Sub
End Class
