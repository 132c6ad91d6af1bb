' Keeps the settings row of the qnbase table in step with the form's controls. Each change handler
' opens its own OleDb connection from DB_CnStr(), updates one column of the row whose q0 is 1, and
' closes the connection, so no state is held between calls. Checkbox handlers store "0" when
' checked and "1" when cleared, and two of them also enable or disable dependent boxes. Numeric
' text boxes are rewritten to a whole number, or emptied, before they are saved. The browse
' buttons only set a text box's Text, and that box's TextChanged handler does the saving; PlayFile
' previews the sounds they pick, and the font labels save colour and font as one comma-joined
' string.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Previews a sound asynchronously; an empty path stops whatever is playing. Load reads the
    ''' file synchronously before Play starts it. Any exception from either, such as a missing file
    ''' or one that is not a valid WAV, is swallowed and playback is stopped, so a bad path never
    ''' reaches the caller.
    ''' </summary>
    Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As Exception
            SoundPlayer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every change to T8, including each keystroke and the assignment made in
    ''' Button9_Click. It stores the raw text in q8 through a positional OleDb parameter, so quotes
    ''' in the text need no escaping.
    ''' </summary>
    Private Sub T8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T8.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        ' Every write in this form targets only the row whose q0 is 1. If that row is absent,
        ' ExecuteNonQuery affects zero rows and raises no error.
        SqlStr = "update qnbase set [q8]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T8.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing


    End Sub

    ''' <summary>
    ''' Lets the user pick a WAV file for T8. FileName is cleared first because the dialog result is
    ''' not checked: cancelling leaves FileName empty, and then the handler does nothing.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　File(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()


        Dim tStartPath As String = Application.StartupPath
        Dim tPath As String = OpenFileDialog1.FileName
        If tPath <> "" Then
            ' A file already inside the program folder is stored relative to it. With StartupPath
            ' C:\App and the file C:\App\Music\a.wav, Replace leaves \Music\a.wav (12 characters)
            ' and Right keeps the last 11, giving Music\a.wav.
            If Microsoft.VisualBasic.Left(tPath, Len(tStartPath) + 1) = tStartPath & Path.DirectorySeparatorChar Then
                tPath = Microsoft.VisualBasic.Right(Replace(tPath, tStartPath, ""), (Len(Replace(tPath, tStartPath, "")) - 1))
            Else
                ' Any other file is copied into the Music folder under the program folder,
                ' replacing a file of the same name, and is stored as Music/<name>. File.Copy
                ' throws if that folder does not exist, and this handler has no Try, so T8 is then
                ' left unchanged.
                File.Copy(tPath, Application.StartupPath & "/Music/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                tPath = "Music/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' Setting Text fires T8_TextChanged, which saves the path to q8.
            T8.Text = tPath
            PlayFile(tPath)
        End If
     
    End Sub

    ''' <summary>
    ''' Saves the inverted check state of T57 to q57. Because m can only be "0" or "1", it is
    ''' spliced straight into the SQL literal.
    ''' </summary>
    Private Sub T57_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T57.CheckedChanged

        Dim m As String
        If T57.Checked Then m = "0" Else m = "1"


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q57]='" & m & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves T58's text to q58; that text is an image path set by Button4_Click or typed by hand.
    ''' </summary>
    Private Sub T58_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T58.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q58]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T58.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing

    End Sub

    ''' <summary>
    ''' Picks an image for T58. Cancelling leaves FileName empty. Any exception from loading,
    ''' resizing or saving is caught and shown in a message box with LianXi appended.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()

            If OpenFileDialog1.FileName <> "" Then
                ' After StartupPath is removed, characters 2 to 7 are tested for "images", which
                ' means the file already sits in the program's images folder. With StartupPath
                ' C:\App, the file C:\App\images\p.png leaves \images\p.png; Mid gives "images",
                ' and the stored text drops the leading separator, becoming images\p.png.
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T58.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), (Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1))
                Else
                    Dim saveP As String = Application.StartupPath & "/images/"
                    ' Other files are loaded, passed through GetMinPic1, and saved into the images
                    ' folder under their own file name, replacing any file with that name. The
                    ' Image that results is disposed once it has been saved.
                    Dim tPic As Image = GetMinPic1(Bitmap.FromFile(OpenFileDialog1.FileName))
                    tPic.Save(saveP & Path.GetFileName(OpenFileDialog1.FileName))
                    tPic.Dispose()
                    tPic = Nothing
                    ' Both branches end by setting T58.Text, and it is that assignment which fires
                    ' T58_TextChanged and saves the path.
                    T58.Text = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Please close the draw interface and try again." & vbCrLf & vbCrLf & LianXi)
        End Try

    End Sub

    ''' <summary>
    ''' Saves T14's text to q14; that text is the image path chosen by Button10_Click or typed by
    ''' hand.
    ''' </summary>
    Private Sub T14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T14.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q14]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T14.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Same pick, copy and resize flow as Button4_Click, but the result goes to T14 and so ends up
    ''' in q14.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()

            If OpenFileDialog1.FileName <> "" Then
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T14.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), (Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1))
                Else
                    Dim saveP As String = Application.StartupPath & "/images/"
                    Dim tPic As Image = GetMinPic1(Bitmap.FromFile(OpenFileDialog1.FileName))
                    tPic.Save(saveP & Path.GetFileName(OpenFileDialog1.FileName))
                    tPic.Dispose()
                    tPic = Nothing
                    T14.Text = "images/" & Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Please close the draw interface and try again." & vbCrLf & vbCrLf & LianXi)
        End Try
       

    End Sub

    ''' <summary>
    ''' Normalises T59 before saving it to q59, so the column ends up holding either an Integer in
    ''' text form or an empty string.
    ''' </summary>
    Private Sub T59_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T59.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T59.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            ' Non-numeric text becomes "". Numbers are rounded by CInt to the nearest even value,
            ' so "3.6" gives 4 and "2.5" gives 2. Text beyond the Integer range becomes "" too.
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        ' The write-back changes the box only when the text was not already normalised; for
        ' example, "007" becomes "7". That assignment fires this handler again with "7", which
        ' saves it, and then the outer call saves the same value a second time.
        T59.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        ' The normalised value goes into q59 as a quoted text literal; an empty box stores ''.
        SqlStr = "update qnbase set [q59]='" & T59.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-then-save steps as T59_TextChanged, applied to T60 and q60.
    ''' </summary>
    Private Sub T60_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T60.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T60.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T60.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q60]='" & T60.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-then-save steps as T59_TextChanged, applied to T61 and q61.
    ''' </summary>
    Private Sub T61_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T61.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T61.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T61.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q61]='" & T61.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Same normalise-then-save steps as T59_TextChanged, applied to T62 and q62.
    ''' </summary>
    Private Sub T62_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T62.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T62.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T62.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q62]='" & T62.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T4's text in q4 through a positional parameter; that text is set by Button11_Click or
    ''' typed by hand.
    ''' </summary>
    Private Sub T4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q4]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T4.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing

    End Sub

    ''' <summary>
    ''' Same WAV pick, copy and preview flow as Button9_Click, feeding T4. Setting T4.Text is what
    ''' saves the path to q4.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　File(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()


        Dim tStartPath As String = Application.StartupPath
        Dim tPath As String = OpenFileDialog1.FileName
        If tPath <> "" Then
            If Microsoft.VisualBasic.Left(tPath, Len(tStartPath) + 1) = tStartPath & Path.DirectorySeparatorChar Then
                tPath = Microsoft.VisualBasic.Right(Replace(tPath, tStartPath, ""), (Len(Replace(tPath, tStartPath, "")) - 1))
            Else
                File.Copy(tPath, Application.StartupPath & "/Music/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                tPath = "Music/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            T4.Text = tPath
            PlayFile(tPath)
        End If
        
    End Sub

    ''' <summary>
    ''' Saves the inverted check state of T76 to q76: "0" when checked, "1" when cleared.
    ''' </summary>
    Private Sub T76_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T76.CheckedChanged

        Dim m As String
        If T76.Checked Then m = "0" Else m = "1"


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q76]='" & m & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub
  
    ''' <summary>
    ''' Shows the font dialog primed with T77's font and colour, applies the result to T77, and
    ''' saves both to q77. The dialog result is not checked, so Cancel still writes a record,
    ''' holding the font and colour the dialog was primed with.
    ''' </summary>
    Private Sub T77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T77.Click

        FontDialog1.Font = T77.Font
        FontDialog1.Color = T77.ForeColor
        FontDialog1.ShowDialog()

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        Myconn.Open() '打开连接
        T77.Font = FontDialog1.Font
        T77.ForeColor = FontDialog1.Color

        Dim str As String
        ' Color.ToString has the form Color [Name], so stripping the wrapper leaves only the name;
        ' for example, Color [Red] gives Red.
        str = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")

        Dim a() As Object
        ' Font.ToString gives a string like [Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]. Mid drops the outer brackets, and splitting on commas yields
        ' five name=value pieces. The loop keeps the part after '=' in each piece and turns
        ' True/False into 1/0.
        a = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim b() As Object
        For j As Object = LBound(a) To UBound(a)
            b = Split(a(j), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        ' Four style flags follow, so the colour Red with a plain 9 pt Arial is stored as
        ' Red,Arial,9,3,1,0,0,0,0,0.
        If FontDialog1.Font.Bold Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Italic Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Underline Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Strikeout Then str = str & ",1" Else str = str & ",0"

        ' q77 holds the whole string, and anything that reads it must split it in this order:
        ' colour, name, size, unit, charset, vertical flag, bold, italic, underline, strikeout.
        SqlStr = "update qnbase set [q77]='" & str & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()


        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q78.
    ''' </summary>
    Private Sub T78_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T78.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T78.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T78.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q78]='" & T78.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q79.
    ''' </summary>
    Private Sub T79_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T79.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T79.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T79.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q79]='" & T79.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q80.
    ''' </summary>
    Private Sub T80_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T80.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T80.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T80.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q80]='" & T80.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q81.
    ''' </summary>
    Private Sub T81_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T81.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T81.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T81.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q81]='" & T81.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves T101's free text to q101 as a quoted literal. Every apostrophe is doubled so that it
    ''' stays inside the literal; for example, it's is sent as 'it''s'.
    ''' </summary>
    Private Sub T101_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T101.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q101]='" & Replace(T101.Text, "'", "''") & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Values of zero or below are raised to 1 before saving to q102. Setting Value raises
    ''' ValueChanged again, so the nested call saves 1 and then this call saves the same 1.
    ''' </summary>
    Private Sub T102_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T102.ValueChanged
        If T102.Value <= 0 Then T102.Value = 1
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q102]='" & T102.Value & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves the inverted check state of T82 to q82: "0" when checked, "1" when cleared.
    ''' </summary>
    Private Sub T82_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T82.CheckedChanged

        Dim m As String
        If T82.Checked Then m = "0" Else m = "1"


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q82]='" & m & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Same font capture as T77_Click, applied to T83 and saved to q83 in the same ten-field order.
    ''' </summary>
    Private Sub T83_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles T83.Click

        FontDialog1.Font = T83.Font
        FontDialog1.Color = T83.ForeColor
        FontDialog1.ShowDialog()

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        Myconn.Open() '打开连接
        T83.Font = FontDialog1.Font
        T83.ForeColor = FontDialog1.Color

        Dim str As String
        str = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")

        Dim a() As Object
        a = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
        Dim b() As Object
        For j As Object = LBound(a) To UBound(a)
            b = Split(a(j), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If FontDialog1.Font.Bold Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Italic Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Underline Then str = str & ",1" Else str = str & ",0"
        If FontDialog1.Font.Strikeout Then str = str & ",1" Else str = str & ",0"

        SqlStr = "update qnbase set [q83]='" & str & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()


        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q86.
    ''' </summary>
    Private Sub T86_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T86.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T86.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T86.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q86]='" & T86.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q87.
    ''' </summary>
    Private Sub T87_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T87.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T87.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T87.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q87]='" & T87.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' When checked, stores "0" in q46 and disables T47 and T48; when cleared, stores "1" and
    ''' enables them again. The enabled state changes only when this event fires.
    ''' </summary>
    Private Sub T46_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T46.CheckedChanged

        Dim m As String
        If T46.Checked Then
            m = "0"
            T47.Enabled = False
            T48.Enabled = False
        Else
            m = "1"
            T47.Enabled = True
            T48.Enabled = True

        End If


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q46]='" & m & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged, then saved to q47.
    ''' </summary>
    Private Sub T47_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T47.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T47.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T47.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q47]='" & T47.Text & "' where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Stores T17's text in q17; that text is the WAV path picked in B4_Click or typed by hand.
    ''' </summary>
    Private Sub T17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T17.TextChanged

        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q17]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T17.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing

    End Sub

    ''' <summary>
    ''' Same WAV pick, copy and preview flow as Button9_Click, with T17 as the target box.
    ''' </summary>
    Private Sub B4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B4.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Wav　File(*.wav)|*.wav"
        OpenFileDialog1.ShowDialog()


        Dim tStartPath As String = Application.StartupPath
        Dim tPath As String = OpenFileDialog1.FileName
        If tPath <> "" Then
            If Microsoft.VisualBasic.Left(tPath, Len(tStartPath) + 1) = tStartPath & Path.DirectorySeparatorChar Then
                tPath = Microsoft.VisualBasic.Right(Replace(tPath, tStartPath, ""), (Len(Replace(tPath, tStartPath, "")) - 1))
            Else
                File.Copy(tPath, Application.StartupPath & "/Music/" & Path.GetFileName(OpenFileDialog1.FileName), True)
                tPath = "Music/" & Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' T17_TextChanged saves the path to q17.
            T17.Text = tPath
            PlayFile(tPath)
        End If

    End Sub

    Private Sub T13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T13.CheckedChanged

        Dim m As String
        ' Full screen: checked saves "0" and disables the width and height boxes T42 and T43.
        If T13.Checked Then
            m = "0"
            T42.Enabled = False
            T43.Enabled = False
        Else
            m = "1"
            T42.Enabled = True
            T43.Enabled = True

        End If


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        ' Here the inverted flag is passed as a positional parameter rather than spliced into the
        ' SQL, but the stored text is still "0" or "1".
        SqlStr = "update qnbase set [q13]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", m)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Normalised to a whole number or emptied, as in T59_TextChanged. The result is passed to q42
    ''' as a positional parameter instead of a quoted literal.
    ''' </summary>
    Private Sub T42_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T42.TextChanged
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim tmp As String = T42.Text
        If IsDBNull(tmp) Then
            tmp = ""
        Else
            If Not FitsInteger(tmp) Then tmp = "" Else tmp = CInt(tmp)
        End If
        T42.Text = tmp

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q42]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", T42.Text)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    Private Sub T15_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T15.ValueChanged
        ' The scroll speed becomes the draw's timer interval, so zero or less is raised to 1 as in
        ' T102_ValueChanged.
        If T15.Value <= 0 Then T15.Value = 1
        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q15]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        ' CStr turns the value into text, so q15 receives a string, as every other column written
        ' here does.
        myCmd.Parameters.AddWithValue("?", CStr(T15.Value))
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves the inverted check state of T22 to q22 through a parameter: "0" when checked, "1" when
    ''' cleared.
    ''' </summary>
    Private Sub T22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T22.CheckedChanged

        Dim m As String
        If T22.Checked Then m = "0" Else m = "1"


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q22]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", m)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

    ''' <summary>
    ''' Saves the inverted check state of T5 to q5 through a parameter: "0" when checked, "1" when
    ''' cleared.
    ''' </summary>
    Private Sub T5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T5.CheckedChanged

        Dim m As String
        If T5.Checked Then m = "0" Else m = "1"


        Dim Myconn As New OleDbConnection '定义一个
        Myconn.ConnectionString = DB_CnStr()
        Myconn.Open() '打开连接

        Dim myCmd As OleDbCommand
        Dim SqlStr As String
        SqlStr = "update qnbase set [q5]=? where [q0]=1"
        myCmd = New OleDbCommand(SqlStr, Myconn)
        myCmd.Parameters.AddWithValue("?", m)
        myCmd.ExecuteNonQuery()

        Myconn.Close()
        Myconn = Nothing
    End Sub

End Class
