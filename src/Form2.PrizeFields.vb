' Saves edits from the form's prize-setting controls into the jiangxiang table as each value
' changes, one column per control. Every handler opens its own OleDb connection from DB_CnStr,
' runs one UPDATE on the row whose q0 equals JiangXiangID, and closes it, so handlers share no
' connection or transaction. Numeric text boxes are normalized through FitsInteger and CInt and
' written back into the box before saving. Check boxes are stored as inverted "0"/"1" flags, and
' the font buttons store a comma-separated colour and font description. When TJ18 is positive,
' TJ19 and TJ20 are clamped on focus loss, and Button14 puts an image path into TJ37, whose own
' handler saves it.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The q0 key of the prize row that every handler here updates. Any change to these controls
    ''' writes to this row, including a change made from code, so this field must name the intended
    ''' prize before a control's value is set.
    ''' </summary>
    Dim JiangXiangID As Integer
    ''' <summary>
    ''' Index in ListBox1 of the prize being edited. TJ1_TextChanged selects it again after calling
    ''' ShowJX.
    ''' </summary>
    Dim JiangXiangListID As Integer
    ''' <summary>
    ''' Text appended after the error message in Button14_Click's message box.
    ''' </summary>
    Dim LianXi As String
    ''' <summary>
    ''' Prize ids (jiangxiang q0) as strings, parallel to ListBox1, with an empty entry at the end.
    ''' </summary>
    Dim JiangXiangArr() As String
    Dim MingDanUrl As String

    ''' <summary>
    ''' Runs on every toggle, whether by the user or from code, and writes the flag to q12 straight
    ''' away.
    ''' </summary>
    Private Sub TJ12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ12.CheckedChanged
        Dim sqlstr As String
        Dim sb As String
        ' The mapping is inverted: a checked box is stored as "0" and an unchecked one as "1", so
        ' keep it in step wherever q12 is read back.
        If TJ12.Checked Then sb = "0" Else sb = "1"
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        ' JiangXiangID is joined into the SQL as a bare number, while the flag is written as
        ' quoted text.
        sqlstr = "update jiangxiang set [q12]='" & sb & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    Private Sub TJ1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TJ1.KeyUp
    End Sub
    ''' <summary>
    ''' Fires on each keystroke, so every character typed costs one connection and one UPDATE of q1.
    ''' </summary>
    Private Sub TJ1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ1.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        ' Doubling single quotes keeps the SQL literal closed: a name typed as it's is sent as
        ' 'it''s'.
        sqlstr = "update jiangxiang set [q1]='" & Replace(TJ1.Text, "'", "''") & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
        ' ShowJX runs only after the UPDATE has finished. ListBox1 is then reselected at
        ' JiangXiangListID so that the prize being edited stays selected.
        ShowJX()
        ListBox1.SelectedIndex = JiangXiangListID
    End Sub

    ''' <summary>
    ''' Lets the user choose a font and colour for TJ13, applies them to the control and stores a
    ''' text form of them in q13.
    ''' </summary>
    Private Sub TJ13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ13.Click
        FontDialog1.Font = TJ13.Font
        FontDialog1.Color = TJ13.ForeColor
        ' The dialog result is not checked. If the user cancels, the dialog still holds the font
        ' and colour copied from TJ13 just above, so those are applied and saved unchanged.
        FontDialog1.ShowDialog()
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        TJ13.Font = FontDialog1.Font
        TJ13.ForeColor = FontDialog1.Color
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        ' Color.ToString gives text such as "Color [Red]", which leaves "Red". A colour without a
        ' name leaves its A, R, G, B text, and that text itself contains commas.
        Dim str As String = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")
        ' Font.ToString has the form "[Font: Name=Arial, Size=12, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]". Mid drops the brackets, and splitting on commas gives one
        ' "key=value" piece per property. The loop keeps only the part after each "=", with
        ' True/False turned into 1/0, giving "Red,Arial,12,3,1,0".
        Dim zArr() As String = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim tmpArr() As String
        For i As Integer = LBound(zArr) To UBound(zArr)
            tmpArr = Split(zArr(i), "=")
            str = str & "," & Replace(Replace(tmpArr(1), "True", "1"), "False", "0")
        Next
        ' Four style flags follow in the order bold, italic, underline, strikeout. Bold Arial 12
        ' in red is therefore stored as "Red,Arial,12,3,1,0,1,0,0,0", and code that reads q13
        ' depends on this field order.
        If FontDialog1.Font.Bold = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Italic = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Underline = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Strikeout = True Then str = str & ",1" Else str = str & ",0"
        sqlstr = "update jiangxiang set [q13]='" & str & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub

    ''' <summary>
    ''' Keeps TJ14 to whole-number text and stores it in q14 on every change.
    ''' </summary>
    Private Sub TJ14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ14.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ14.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            ' Any non-numeric entry, including an empty box or a number outside the Integer range,
            ' is cleared and saved as an empty string.
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                ' CInt rounds to the nearest integer with ties to even, so "2.5" is stored as 2
                ' and "3.5" as 4.
                TempV = CInt(TempV)
            End If
        End If
        ' Writing the normalized text back raises TextChanged again whenever it differs from what
        ' was typed. The nested call saves the same value, and then this call finishes its own
        ' UPDATE. For example, "2.5" becomes "2" and is written twice.
        TJ14.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        ' After normalization the text is either empty or an integer rendered by CInt, so it is
        ' put between quotes without escaping.
        sqlstr = "update jiangxiang set [q14]='" & TJ14.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same normalization and write-back as TJ14, storing the result in q15.
    ''' </summary>
    Private Sub TJ15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ15.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ15.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ15.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q15]='" & TJ15.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same normalization and write-back as TJ14, storing the result in q16.
    ''' </summary>
    Private Sub TJ16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ16.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ16.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ16.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q16]='" & TJ16.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same normalization and write-back as TJ14, storing the result in q17.
    ''' </summary>
    Private Sub TJ17_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ17.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ17.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ17.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q17]='" & TJ17.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' A TJ18 value of 0 disables the limit. Otherwise TJ19 is lowered to TJ18 when the user leaves
    ''' TJ18, which in turn fires TJ19_ValueChanged and saves q19.
    ''' </summary>
    Private Sub TJ18_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ18.LostFocus
        If TJ18.Value > 0 Then
            If TJ19.Value > TJ18.Value Then
                TJ19.Value = TJ18.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves every value change to q18, including changes made from code, and stores the value as
    ''' quoted text.
    ''' </summary>
    Private Sub TJ18_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ18.ValueChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q18]='" & TJ18.Value & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' TJ19 is clamped first so that TJ20 is then compared with the already lowered value. For
    ''' example, with TJ18=5, TJ19=8 and TJ20=7, TJ19 becomes 5 and then TJ20 becomes 5. Each change
    ''' saves its own column.
    ''' </summary>
    Private Sub TJ19_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ19.LostFocus
        If TJ18.Value > 0 Then
            If TJ19.Value > TJ18.Value Then
                TJ19.Value = TJ18.Value
            End If
            If TJ20.Value > TJ19.Value Then
                TJ20.Value = TJ19.Value
            End If
        End If

    End Sub
    ''' <summary>
    ''' Saves q19, including values lowered by the LostFocus clamps above.
    ''' </summary>
    Private Sub TJ19_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ19.ValueChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q19]='" & TJ19.Value & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Saves q20. TJ20 is limited only when TJ19 loses focus, not when TJ18 does.
    ''' </summary>
    Private Sub TJ20_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ20.ValueChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q20]='" & TJ20.Value & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same font and colour capture as TJ13_Click, applied to TJ21 and stored in q21 in the same
    ''' field order.
    ''' </summary>
    Private Sub TJ21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ21.Click
        FontDialog1.Font = TJ21.Font
        FontDialog1.Color = TJ21.ForeColor
        FontDialog1.ShowDialog()
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        TJ21.Font = FontDialog1.Font
        TJ21.ForeColor = FontDialog1.Color
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        Dim str As String = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")
        Dim zArr() As String = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim tmpArr() As String
        For i As Integer = LBound(zArr) To UBound(zArr)
            tmpArr = Split(zArr(i), "=")
            str = str & "," & Replace(Replace(tmpArr(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Italic = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Underline = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Strikeout = True Then str = str & ",1" Else str = str & ",0"
        sqlstr = "update jiangxiang set [q21]='" & str & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same integer normalization as TJ14, storing the result in q22.
    ''' </summary>
    Private Sub TJ22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ22.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ22.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ22.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q22]='" & TJ22.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same integer normalization as TJ14, storing the result in q23.
    ''' </summary>
    Private Sub TJ23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ23.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ23.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ23.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q23]='" & TJ23.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Inverted like TJ12: checked is stored as "0" and unchecked as "1" in q24.
    ''' </summary>
    Private Sub TJ24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ24.CheckedChanged
        Dim sqlstr As String
        Dim sb As String
        If TJ24.Checked Then sb = "0" Else sb = "1"
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        sqlstr = "update jiangxiang set [q24]='" & sb & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    Private Sub TJ25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TJ25.KeyUp
    End Sub
    ''' <summary>
    ''' Free text saved to q25 on each keystroke, with quotes doubled as in TJ1. Unlike TJ1, it does
    ''' not refresh the list.
    ''' </summary>
    Private Sub TJ25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ25.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q25]='" & Replace(TJ25.Text, "'", "''") & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same font and colour capture as TJ13_Click, applied to TJ26 and stored in q26.
    ''' </summary>
    Private Sub TJ26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ26.Click
        FontDialog1.Font = TJ26.Font
        FontDialog1.Color = TJ26.ForeColor
        FontDialog1.ShowDialog()
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        TJ26.Font = FontDialog1.Font
        TJ26.ForeColor = FontDialog1.Color
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        Dim str As String = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")
        Dim zArr() As String = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim tmpArr() As String
        For i As Integer = LBound(zArr) To UBound(zArr)
            tmpArr = Split(zArr(i), "=")
            str = str & "," & Replace(Replace(tmpArr(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Italic = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Underline = True Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Strikeout = True Then str = str & ",1" Else str = str & ",0"
        sqlstr = "update jiangxiang set [q26]='" & str & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same integer normalization as TJ14, storing the result in q27.
    ''' </summary>
    Private Sub TJ27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ27.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ27.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ27.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q27]='" & TJ27.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Accepts three forms: empty, the single letter "r", or an integer. Any other text is replaced
    ''' by "r", so "abc" is saved as "r" and "12" as "12".
    ''' </summary>
    Private Sub TJ28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ28.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ28.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            ' Empty text is tested before the letter and the number checks so that a cleared box
            ' stays empty instead of turning into "r".
            If TempV = "" Then
                TempV = ""
            ElseIf TempV = "r" Then
                TempV = "r"
            Else
                If FitsInteger(TempV) = False Then
                    TempV = "r"
                Else
                    TempV = CInt(TempV)
                End If
            End If

        End If
        TJ28.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q28]='" & TJ28.Text & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Inverted like TJ12: checked is stored as "0" and unchecked as "1" in q36.
    ''' </summary>
    Private Sub TJ36_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ36.CheckedChanged
        Dim sqlstr As String
        Dim sb As String
        If TJ36.Checked Then sb = "0" Else sb = "1"
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        sqlstr = "update jiangxiang set [q36]='" & sb & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Holds an image path relative to the application folder, and each change is saved to q37 with
    ''' quotes doubled. Button14_Click fills it by setting Text, which triggers this save.
    ''' </summary>
    Private Sub TJ37_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ37.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q37]='" & Replace(TJ37.Text, "'", "''") & "' where [q0]=" & JiangXiangID & ""
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Picks an image and stores its path, relative to the application folder, in TJ37. A file from
    ''' outside the images folder is first passed through GetMinPic1 and saved into that folder.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button14.Click
        Try

            ' Clearing the name first lets the empty test below detect a cancelled dialog.
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Me.OpenFileDialog1.ShowDialog()
            If Me.OpenFileDialog1.FileName = "" Then Exit Sub
            ' Removing StartupPath leaves a path such as "\images\a.png", whose characters 2 to 7
            ' are "images". Replace compares case-sensitively here, so a path whose casing differs
            ' from StartupPath goes to the copy branch.
            If Mid(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                ' Drops the leading separator, so "\images\a.png" becomes "images\a.png".
                Me.TJ37.Text = Strings.Right(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
            Else
                ' The copy branch saves the picture returned by GetMinPic1, not the original
                ' file's bytes, under the chosen file's name inside the images folder.
                Dim ImgPath As String = Application.StartupPath + "/images/"
                Dim image1 As Image = GetMinPic1(Image.FromFile(Me.OpenFileDialog1.FileName))

                image1.Save(ImgPath & Path.GetFileName(Me.OpenFileDialog1.FileName))
                image1.Dispose()
                image1 = Nothing
                ' Relative paths stored from this branch use a forward slash, while those from the
                ' branch above keep the separators of the chosen file path.
                Me.TJ37.Text = "images/" & Path.GetFileName(Me.OpenFileDialog1.FileName)
            End If
        Catch ex As Exception
            ' Any failure in loading, resizing or saving ends here, and TJ37 keeps its previous
            ' text.
            MsgBox(ex.Message + vbCrLf + "Please close the draw interface and try again." + vbCrLf + vbCrLf + LianXi)
        End Try
    End Sub
    ''' <summary>
    ''' Same integer normalization as TJ14, but the value and key are sent as OleDb parameters
    ''' instead of being joined into the SQL.
    ''' </summary>
    Private Sub TJ38_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ38.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ38.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ38.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls below
        ' must follow the order of the placeholders: first the q38 value, then the q0 key.
        sqlstr = "update jiangxiang set [q38]=? where [q0]=?"
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.Parameters.AddWithValue("?", TJ38.Text)
        lettercmd.Parameters.AddWithValue("?", JiangXiangID)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same as TJ38, writing q39 with positional parameters.
    ''' </summary>
    Private Sub TJ39_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ39.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ39.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ39.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q39]=? where [q0]=?"
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.Parameters.AddWithValue("?", TJ39.Text)
        lettercmd.Parameters.AddWithValue("?", JiangXiangID)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same as TJ38, writing q40 with positional parameters.
    ''' </summary>
    Private Sub TJ40_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ40.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ40.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            If FitsInteger(TempV) = False Then
                TempV = ""
            Else
                TempV = CInt(TempV)
            End If
        End If
        TJ40.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q40]=? where [q0]=?"
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.Parameters.AddWithValue("?", TJ40.Text)
        lettercmd.Parameters.AddWithValue("?", JiangXiangID)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
    ''' <summary>
    ''' Same three accepted forms as TJ28, writing q41 through positional parameters.
    ''' </summary>
    Private Sub TJ41_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ41.TextChanged
        Dim CurrentConn As New OleDbConnection
        CurrentConn.ConnectionString = DB_CnStr()
        CurrentConn.Open()
        Dim TempV As String
        TempV = TJ41.Text
        If IsDBNull(TempV) Then
            TempV = ""
        Else
            ' As in TJ28, "r" (right) is kept and other text that is not a number becomes "r".
            If TempV = "" Then
                TempV = ""
            ElseIf TempV = "r" Then
                TempV = "r"
            Else
                If FitsInteger(TempV) = False Then
                    TempV = "r"
                Else
                    TempV = CInt(TempV)
                End If
            End If

        End If
        TJ41.Text = TempV
        Dim lettercmd As OleDbCommand
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q41]=? where [q0]=?"
        lettercmd = New OleDbCommand(sqlstr, CurrentConn)
        lettercmd.Parameters.AddWithValue("?", TJ41.Text)
        lettercmd.Parameters.AddWithValue("?", JiangXiangID)
        lettercmd.ExecuteNonQuery()
        CurrentConn.Close()
        CurrentConn = Nothing
    End Sub
End Class
