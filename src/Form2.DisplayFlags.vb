' Saves settings from the form's controls into the single qnbase row whose q0 is 1, one column per
' control, as soon as each control changes. Each handler that writes opens its own OleDb
' connection from DB_CnStr, runs one UPDATE and closes it again. The handlers share only that row,
' and each writes a different column, so the order in which they run does not affect the result.
' Check boxes store the text '0' when checked and '1' when cleared, and T138 is reduced to an
' integer string before it is saved. T144, T6 and T7 pass their value as a positional parameter,
' while the other handlers build the value into the SQL text. Clicks on T119a and T119b write
' nothing here and only call QingChuJiang.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub T138_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T138.TextChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String
        ' A new connection is created and opened for each event and closed before the handler
        ' returns, so every keystroke in T138 costs one open, one UPDATE and one close.
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        Dim aa As String
        ' The raw box text is checked and then written back, so the box always shows exactly what
        ' is saved.
        aa = T138.Text
        If IsDBNull(aa) Then
            aa = ""
        Else
            ' Anything IsNumeric rejects, including an empty box, and a number outside the Integer
            ' range are stored as an empty string.
            If Not FitsInteger(aa) Then
                aa = ""
            Else
                ' CInt rounds to an Integer, so "007" becomes "7" and "3.6" becomes "4".
                aa = CStr(CInt(aa))
            End If
        End If
        ' When aa differs from what was typed, this assignment raises TextChanged again. The
        ' second pass finds text that is already normalized, keeps it and saves it once more. For
        ' example, pasting '007' sets the box to '7', and the re-raised event leaves '7'
        ' unchanged.
        T138.Text = aa
        ' The stored value is either '' or the output of CStr(CInt(...)), and it is quoted, so
        ' q138 receives it as text rather than as a number.
        strSQL = "update qnbase set [q138]='" & T138.Text & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        ' If no row has q0 = 1, the UPDATE matches nothing and the setting is silently not saved;
        ' no row is inserted.
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T119b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T119b.Click
        ' Clicks on T119a and T119b run the same routine, so the two controls behave identically.
        QingChuJiang()
    End Sub

    Private Sub T119a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T119a.Click
        QingChuJiang()
    End Sub

    Private Sub T141_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T141.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' The mapping is inverted: checked saves '0' and cleared saves '1', so q141 reads '1'
        ' while the box is off. Every check-box handler below follows this same convention.
        If T141.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        ' bb can only be '0' or '1', and it is stored quoted as text.
        strSQL = "update qnbase set [q141]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T142_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T142.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping as T141, saved to q142: checked gives '0'.
        If T142.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q142]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T143_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T143.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q143: checked gives '0', cleared gives '1'.
        If T143.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q143]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T144_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T144.SelectedIndexChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        ' OleDb fills the ? placeholder by position from Parameters, so the name '@q144' has no
        ' effect on binding.
        strSQL = "update qnbase set [q144]=? where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        ' The saved value is the control's current Text, not the index that raised the event.
        AdoCmd.Parameters.AddWithValue("@q144", T144.Text)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T145_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T145.ValueChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        ' The & operator turns Value into its string form, which is saved quoted as text in q145.
        strSQL = "update qnbase set [q145]='" & T145.Value & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T146_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T146.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q146: checked gives '0'.
        If T146.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q146]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T147_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T147.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q147: checked gives '0'.
        If T147.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q147]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T148_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T148.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q148: checked gives '0'.
        If T148.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q148]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T149_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T149.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q149: checked gives '0'.
        If T149.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q149]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T150_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T150.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q150: checked gives '0'.
        If T150.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q150]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T151_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T151.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q151: checked gives '0'.
        If T151.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q151]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T152_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T152.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q152: checked gives '0'.
        If T152.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q152]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    Private Sub T153_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T153.CheckedChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String, bb As String
        ' Same inverted mapping, saved to q153: checked gives '0'.
        If T153.Checked Then
            bb = "0"
        Else
            bb = "1"
        End If
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        strSQL = "update qnbase set [q153]='" & bb & "' where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    ''' <summary>
    ''' Hide-number start; stored like T145, 0 is valid.
    ''' </summary>
    Private Sub T6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T6.ValueChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        ' q6 is bound through a parameter rather than built into the SQL, yet the stored text
        ' matches what T145 stores.
        strSQL = "update qnbase set [q6]=? where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        ' CStr produces the same text that & produces for T145, so q6 and q145 hold values in one
        ' format. As with T144, only the position of the '?' matters.
        AdoCmd.Parameters.AddWithValue("?", CStr(T6.Value))
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub

    ''' <summary>
    ''' Hide-number end; stored like T145, 0 is valid.
    ''' </summary>
    Private Sub T7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T7.ValueChanged
        Dim AdoConn As System.Data.OleDb.OleDbConnection
        Dim AdoCmd As System.Data.OleDb.OleDbCommand
        Dim strSQL As String
        AdoConn = New System.Data.OleDb.OleDbConnection
        AdoConn.ConnectionString = DB_CnStr()
        AdoConn.Open()
        ' Mirrors T6 for column q7.
        strSQL = "update qnbase set [q7]=? where [q0]=1"
        AdoCmd = New System.Data.OleDb.OleDbCommand(strSQL, AdoConn)
        ' T6 and T7 are saved independently, so nothing in these handlers compares the start value
        ' with the end value.
        AdoCmd.Parameters.AddWithValue("?", CStr(T7.Value))
        AdoCmd.ExecuteNonQuery()
        AdoConn.Close()
        AdoConn = Nothing
    End Sub
End Class
