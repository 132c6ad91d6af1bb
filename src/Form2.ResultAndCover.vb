' Persists the draw settings on Form2 as the user edits them. Each control's change handler writes
' its value straight into one column of the qnbase row whose q0 is 1, or, for the TJ prize fields,
' into the jiangxiang row whose q0 equals JiangXiangID. Every handler opens its own OleDb
' connection from DB_CnStr, runs a single UPDATE and closes it, so nothing is batched and no
' connection is shared. Integer fields normalise their text before saving, and checkbox fields
' store "0" when checked and "1" when not. The file-picking buttons only fill a text box, and that
' box's TextChanged handler does the saving, so a picker must assign Text for its path to reach
' the database.
Imports System.IO
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' QingChuJiang sets this to True after it resets the draw state in qnbase.
    ''' </summary>
    Dim JXEdit As Boolean '记录是否改变奖项
    ''' <summary>
    ''' One player serves the whole form. The LostFocus handlers of Button5, B4, Button9 and
    ''' Button11 call Stop on it, so a sound preview ends once focus moves off those buttons.
    ''' </summary>
    Dim SoundPlayer As New System.Media.SoundPlayer

    ''' <summary>
    ''' Normalises T65 to a whole number or an empty string, shows the result back in the box, then
    ''' stores it as text in qnbase.q65. T66, T53 to T56, T111, T112, T115 and T116 follow this same
    ''' sequence for their own columns.
    ''' </summary>
    Private Sub T65_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T65.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        ' The connection is opened before the text is checked. Input that ends up cleared
        ' therefore still produces an UPDATE, which writes an empty string to the column.
        TestCn.Open()
        Dim tv0 As String
        ' Text that is not numeric is cleared. Numeric text is rounded to an Integer by CInt,
        ' which rounds halves to even: "2.5" gives "2" and "3.5" gives "4". Numeric text beyond
        ' the Integer range is cleared too.
        tv0 = T65.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        ' When the cleaned value differs from what was typed, this assignment changes Text and the
        ' control raises TextChanged again. The handler re-enters with the cleaned value and
        ' writes it, and the outer call then writes the same value a second time. Typing "12a"
        ' therefore stores "" twice rather than "12a".
        T65.Text = tv0
        Dim sqlstr As String
        ' The value is spliced into the SQL inside quotes. After the steps above it can only be
        ' empty or the digits of an Integer with an optional minus sign, so the column receives
        ' text such as '42' or ''.
        sqlstr = "update qnbase set [q65]='" & T65.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Same normalise-and-store steps as T65_TextChanged, writing qnbase.q66.
    ''' </summary>
    Private Sub T66_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T66.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T66.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T66.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q66]='" & T66.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as T65_TextChanged, writing qnbase.q53.
    ''' </summary>
    Private Sub T53_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T53.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T53.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T53.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q53]='" & T53.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as T65_TextChanged, writing qnbase.q54.
    ''' </summary>
    Private Sub T54_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T54.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T54.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T54.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q54]='" & T54.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as T65_TextChanged, writing qnbase.q55.
    ''' </summary>
    Private Sub T55_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T55.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T55.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T55.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q55]='" & T55.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as T65_TextChanged, writing qnbase.q56.
    ''' </summary>
    Private Sub T56_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T56.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T56.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T56.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q56]='" & T56.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Stores the value of T52 in qnbase.q52 and never lets it drop below 1.
    ''' </summary>
    Private Sub T52_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T52.ValueChanged
        ' A value of 0 or less is raised to 1, so 0 becomes 1. That assignment fires ValueChanged
        ' again: the inner call stores 1, and the outer call then stores 1 as well.
        If T52.Value <= 0 Then T52.Value = 1
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        ' Value is concatenated as text inside quotes, so q52 holds a string such as '5', the same
        ' way the integer text boxes store their numbers.
        sqlstr = "update qnbase set [q52]='" & T52.Value & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    ''' <summary>
    ''' Resets the draw to its not-started state. It writes '-1' to q91 and '0' to q92 of the
    ''' settings row, then updates the status label on this form and the button caption on the
    ''' default Form1 instance. Only those two columns change; prize rows in jiangxiang are left as
    ''' they are.
    ''' </summary>
    Sub QingChuJiang()
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q91]='-1',[q92]='0' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
        LZhuangTai.Text = "The draw has not yet begun"
        JXEdit = True
        Form1.Button2.Text = "Start draw"
    End Sub
    Private Sub TJ0_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TJ0.KeyUp
    End Sub
    ''' <summary>
    ''' Stores the selected text of T100 in q100. By the time SelectedIndexChanged runs, Text
    ''' already shows the new item.
    ''' </summary>
    Private Sub T100_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T100.SelectedIndexChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        ' OleDb matches ? placeholders by position, not by name, so the "@q100" name below is only
        ' a label. A second ? would need its parameter added in the same order.
        sqlstr = "update qnbase set [q100]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q100", T100.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing

    End Sub
    ''' <summary>
    ''' Lets the user pick the font and colour for T103, applies them to the box, and saves them in
    ''' q103 as one comma-separated string.
    ''' </summary>
    Private Sub T103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T103.Click
        FontDialog1.Font = T103.Font
        FontDialog1.Color = T103.ForeColor
        ' The dialog result is not checked. On Cancel the dialog keeps the Font and Color copied
        ' in above, so the box gets its own values back and those are written again.
        FontDialog1.ShowDialog()

        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        T103.Font = FontDialog1.Font
        T103.ForeColor = FontDialog1.Color
        Dim mystr As String

        ' Color.ToString gives text like "Color [Red]" for a named colour. Stripping the prefix
        ' and the closing bracket leaves "Red" as the first field.
        mystr = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
        Dim tmparr()

        ' Font.ToString has the form "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]". Mid drops the outer brackets, Split cuts the rest at each
        ' comma, and the loop keeps the text after each "=", turning True and False into 1 and 0.
        ' For that font the string grows to "Red,Arial,9,3,1,0".
        tmparr = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim tmpi
        Dim tmparr2()
        For tmpi = LBound(tmparr) To UBound(tmparr)
            tmparr2 = Split(tmparr(tmpi), "=")
            mystr = mystr & "," & Replace(Replace(tmparr2(1), "True", "1"), "False", "0")
        Next
        ' Four style flags follow in a fixed order, bold, italic, underline and strikeout, each as
        ' 1 or 0. A bold, non-italic font above therefore ends as "Red,Arial,9,3,1,0,1,0,0,0".
        ' Whatever reads q103 must take the fields in exactly this order.
        If FontDialog1.Font.Bold = True Then
            mystr = mystr & ",1"
        Else
            mystr = mystr & ",0"
        End If
        If FontDialog1.Font.Italic = True Then
            mystr = mystr & ",1"
        Else
            mystr = mystr & ",0"
        End If
        If FontDialog1.Font.Underline = True Then
            mystr = mystr & ",1"
        Else
            mystr = mystr & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then
            mystr = mystr & ",1"
        Else
            mystr = mystr & ",0"
        End If
        Dim sqlstr As String
        ' The string is passed as a parameter, so a font name containing a quote does not break
        ' the statement.
        sqlstr = "update qnbase set [q103]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q103", mystr)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing

    End Sub
    ''' <summary>
    ''' Picks a .wav file for T104. A file already inside the application folder is referenced by a
    ''' relative path; any other file is first copied into the Music folder. The result goes into
    ''' T104, whose TextChanged handler saves it, and is then handed to PlayFile.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　File(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim mypath As String
        mypath = Application.StartupPath
        Dim mystr As String
        mystr = OpenFileDialog1.FileName
        ' Cancelling the dialog leaves FileName empty, so nothing changes.
        If mystr = "" Then Exit Sub
        ' The trailing separator in the comparison keeps a sibling folder such as C:\App2 from
        ' counting as inside C:\App. For C:\App\Music\a.wav, removing the startup path leaves
        ' "\Music\a.wav", and Right drops the leading separator to give "Music\a.wav".
        If Strings.Left(mystr, Len(mypath) + 1) = mypath & Path.DirectorySeparatorChar Then
            mystr = Strings.Right(Replace(mystr, mypath, ""), Len(Replace(mystr, mypath, "")) - 1)
        Else
            ' The copy overwrites any file of the same name in Music and requires that folder to
            ' exist. The stored path then uses a forward slash, as in "Music/a.wav".
            File.Copy(mystr, Application.StartupPath & "/Music/" & Path.GetFileName(OpenFileDialog1.FileName), True)
            mystr = "Music/" & Path.GetFileName(OpenFileDialog1.FileName)
        End If
        ' Setting Text triggers T104_TextChanged, which writes q104. If the text is unchanged,
        ' TextChanged does not fire and no save happens.
        T104.Text = mystr
        PlayFile(mystr)
    End Sub
    ''' <summary>
    ''' Saves the sound path in q104 through a parameter, so text typed directly into the box is
    ''' stored as-is.
    ''' </summary>
    Private Sub T104_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T104.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q104]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q104", T104.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Stops any sound preview as soon as this button loses focus. The three handlers below do the
    ''' same for B4, Button9 and Button11.
    ''' </summary>
    Private Sub Button5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.LostFocus
        SoundPlayer.Stop()
    End Sub
    Private Sub B4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B4.LostFocus
        SoundPlayer.Stop()
    End Sub
    Private Sub Button9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.LostFocus
        SoundPlayer.Stop()
    End Sub
    Private Sub Button11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.LostFocus
        SoundPlayer.Stop()
    End Sub

    ''' <summary>
    ''' Switches between two display modes and stores the choice in q119. Checked stores "0", shows
    ''' the winning-list font label and hides the TJ42 to TJ45 photo settings. Unchecked stores "1",
    ''' shows those settings and labels the font as the photo-name font.
    ''' </summary>
    Private Sub T119a_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T119a.CheckedChanged
        Dim mystr As String
        If T119a.Checked = True Then
            mystr = "0"
            Label18.Text = "Winning list font"
            TJ42.Visible = False
            Label41.Visible = False
            TJ43.Visible = False
            Label42.Visible = False
            TJ44.Visible = False
            TJ45.Visible = False
            ' T3 receives a file path in this mode and a folder path in the other. The path is set
            ' before q119 is saved.
            T3.Text = "shuju/hao.txt"
        Else
            mystr = "1"
            Label18.Text = "Photo name font"
            TJ42.Visible = True
            Label41.Visible = True
            TJ43.Visible = True
            Label42.Visible = True
            TJ44.Visible = True
            TJ45.Visible = True
            T3.Text = "/shuju/tu/"
        End If
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q119]='" & mystr & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing

    End Sub
    ''' <summary>
    ''' Saves TJ42 for the current prize in jiangxiang.q42, inverted like the other checkboxes:
    ''' checked is "0" and unchecked is "1".
    ''' </summary>
    Private Sub TJ42_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ42.CheckedChanged
        Dim mystr As String
        If TJ42.Checked = True Then
            mystr = "0"
        Else
            mystr = "1"
        End If
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        ' JiangXiangID is concatenated without quotes, so it must be a number. The row updated is
        ' whichever prize is current at the click, and no row changes if none has that q0.
        sqlstr = "update jiangxiang set [q42]='" & mystr & "' where [q0]=" & JiangXiangID & ""
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, but the result is written to column q43 of the
    ''' current prize row in jiangxiang.
    ''' </summary>
    Private Sub TJ43_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ43.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = TJ43.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        TJ43.Text = tv0
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q43]='" & TJ43.Text & "' where [q0]=" & JiangXiangID & ""
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, written to q44 of the current prize row in
    ''' jiangxiang.
    ''' </summary>
    Private Sub TJ44_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ44.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = TJ44.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        TJ44.Text = tv0
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q44]='" & TJ44.Text & "' where [q0]=" & JiangXiangID & ""
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Stores the chosen text in jiangxiang.q45. The value goes through the single ? parameter,
    ''' while the row id is concatenated into the SQL.
    ''' </summary>
    Private Sub TJ45_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ45.SelectedIndexChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update jiangxiang set [q45]=? where [q0]=" & JiangXiangID & ""
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q45", TJ45.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Form7 sets the password that Form4 asks. Its title is set before Show so it names this screen.
        Form7.LTit.Text = "Draw set"
        Form7.Show()

    End Sub
    ''' <summary>
    ''' q105 gets "0" when T105 is checked and "1" otherwise.
    ''' </summary>
    Private Sub T105_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T105.CheckedChanged
        Dim mystr As String
        If T105.Checked = True Then
            mystr = "0"
        Else
            mystr = "1"
        End If
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q105]='" & mystr & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Stores the image path shown in T106 in q106; Button12 fills this box.
    ''' </summary>
    Private Sub T106_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T106.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q106]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q106", T106.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    ''' <summary>
    ''' Picks an image for T106. A file under the application's images folder is referenced by its
    ''' relative path. Any other image is passed through GetMinPic, saved into that folder under its
    ''' original file name, and referenced as images/name. Any failure during loading or saving is
    ''' caught and reported in a message box with LianXi appended.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If OpenFileDialog1.FileName <> "" Then
                ' Once the startup path is removed, the name starts with a separator, so
                ' characters 2 to 7 are compared with "images". For C:\App\images\logo.png this
                ' gives "\images\logo.png", the test passes, and T106 receives "images\logo.png".
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T106.Text = Strings.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim PicPath As String = Application.StartupPath & "/images/"
                    Dim img As Image
                    img = GetMinPic(System.Drawing.Image.FromFile(OpenFileDialog1.FileName))
                    ' Only the result of GetMinPic is saved. The path stored below points at this
                    ' copy, not at the file the user picked.
                    img.Save(PicPath & System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    img.Dispose()
                    img = Nothing
                    T106.Text = "images/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Please close the draw interface and try again." & vbCrLf & vbCrLf & LianXi)
        End Try

    End Sub
    ''' <summary>
    ''' Stores the selected T107 text in q107 through a parameter.
    ''' </summary>
    Private Sub T107_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T107.SelectedIndexChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q107]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q107", T107.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    ''' <summary>
    ''' Stores the sound path in q108. Button3 fills this box the same way Button5 fills T104.
    ''' </summary>
    Private Sub T108_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T108.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        sqlstr = "update qnbase set [q108]=? where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.Parameters.AddWithValue("@q108", T108.Text)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    ''' <summary>
    ''' Same pick, copy and relative-path steps as Button5_Click, but the result goes to T108 and so
    ''' is saved in q108.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　Files(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()
        Dim mypath As String
        mypath = Application.StartupPath
        Dim mystr As String
        mystr = OpenFileDialog1.FileName
        If mystr = "" Then Exit Sub
        If Strings.Left(mystr, Len(mypath) + 1) = mypath & Path.DirectorySeparatorChar Then
            mystr = Strings.Right(Replace(mystr, mypath, ""), Len(Replace(mystr, mypath, "")) - 1)
        Else
            File.Copy(mystr, Application.StartupPath & "/Music/" & Path.GetFileName(OpenFileDialog1.FileName), True)
            mystr = "Music/" & Path.GetFileName(OpenFileDialog1.FileName)
        End If
        T108.Text = mystr
        PlayFile(mystr)
    End Sub

    Private Sub T109_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T109.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        ' Single quotes are doubled so the text stays inside the SQL literal; O'Neil is written as
        ' 'O''Neil'.
        sqlstr = "update qnbase set [q109]='" & Replace(T109.Text, "'", "''") & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    Private Sub T113_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T113.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim sqlstr As String
        ' Same quote doubling as T109, applied to q113.
        sqlstr = "update qnbase set [q113]='" & Replace(T113.Text, "'", "''") & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub

    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, saved to q111.
    ''' </summary>
    Private Sub T111_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T111.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T111.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T111.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q111]='" & T111.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, saved to q112.
    ''' </summary>
    Private Sub T112_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T112.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T112.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T112.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q112]='" & T112.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, saved to q115.
    ''' </summary>
    Private Sub T115_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T115.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T115.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T115.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q115]='" & T115.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
    ''' <summary>
    ''' Integer normalisation as in T65_TextChanged, saved to q116.
    ''' </summary>
    Private Sub T116_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T116.TextChanged
        Dim TestCmd As System.Data.OleDb.OleDbCommand
        Dim TestCn As New System.Data.OleDb.OleDbConnection
        TestCn.ConnectionString = DB_CnStr()
        TestCn.Open()
        Dim tv0 As String
        tv0 = T116.Text '判断值是否为整数
        If IsDBNull(tv0) Then
            tv0 = ""
        ElseIf FitsInteger(tv0) = False Then
            tv0 = ""
        Else
            tv0 = CInt(tv0)
        End If
        T116.Text = tv0
        Dim sqlstr As String
        sqlstr = "update qnbase set [q116]='" & T116.Text & "' where [q0]=1"
        TestCmd = New OleDb.OleDbCommand(sqlstr, TestCn)
        TestCmd.ExecuteNonQuery()
        TestCn.Close()
        TestCn = Nothing
    End Sub
End Class
