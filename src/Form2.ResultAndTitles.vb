' Saves each setting of this form to the database as soon as its control changes. Each saving
' handler opens its own OleDb connection from DB_CnStr, runs one UPDATE on the qnbase row whose q0
' is 1, and closes the connection again. That single row holds every value written here: column qN
' is fed by control TN or BN, and q1 by TextBox1. Numeric boxes are rewritten to a whole number or
' emptied before saving, and font buttons pack a FontDialog choice into one comma-separated
' string. The picture and list buttons copy files into the program folder and then set a text box,
' whose own TextChanged handler stores the relative path.
Imports System.IO
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is a numeric field. Text that IsNumeric accepts is rounded by CInt, and anything else
    ''' clears the box. For example, "3.6" becomes "4", "2.5" becomes "2" because CInt rounds halves
    ''' to even, and "abc" or a lone "-" becomes "". A value outside the Integer range becomes ""
    ''' too.
    ''' </summary>
    Private Sub T48_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T48.TextChanged
        ' A new connection is made for every change event, so each keystroke in T48 opens the
        ' database, writes one value and closes it again.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T48.Text
        ' After this If, X holds either the empty string or the decimal text of an Integer, and
        ' only that is written.
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            ' CInt returns an Integer, and assigning it to the String X turns it back into plain
            ' decimal text. For text FitsInteger accepts, "+07" gives "7" and "-12.5" gives "-12".
            X = CInt(X)
        End If
        ' When the text differs, writing the box raises TextChanged again. Typing "3.6" makes a
        ' nested call that finds "4" already normal; it sets the same text without a further event
        ' and saves "4", then this outer call saves "4" too. Text that is already normal causes no
        ' nested call.
        Me.T48.Text = X
        Dim cm As OleDb.OleDbCommand
        ' The value is quoted straight into the SQL. After the normalization above it is empty or
        ' only digits with an optional minus sign, so q48 receives, for example, '4' or ''.
        cm = New OleDb.OleDbCommand("update qnbase set [q48]='" & Me.T48.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores T49's text unchanged in q49, whether typed or set by Button2_Click as a path relative
    ''' to the program folder.
    ''' </summary>
    Private Sub T49_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T49.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        ' OleDb fills ? markers by position, not by name, so "@q49" is only a label here. A
        ' command with several markers must add its parameters in marker order.
        cm = New OleDb.OleDbCommand("update qnbase set [q49]=? where [q0]=1", cnstr)
        ' The text goes in as a string parameter, so apostrophes need no doubling, unlike the
        ' quoted literal in T45_TextChanged.
        cm.Parameters.AddWithValue("@q49", Me.T49.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick an image for T49 and makes sure the stored path points inside the
    ''' program's images folder.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Clearing FileName first means a cancelled dialog leaves it empty, and the test below
            ' then does nothing.
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Me.OpenFileDialog1.ShowDialog()
            If Me.OpenFileDialog1.FileName <> "" Then
                ' Removing StartupPath and reading six characters from position 2 detects a file
                ' already in the images folder. With StartupPath C:\App and file
                ' C:\App\images\a.png, the rest is \images\a.png, and characters 2 to 7 spell
                ' images.
                If Mid(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    ' Strings.Right drops the first character, the separator, so T49 gets
                    ' images\a.png and the file is used where it is, without copying.
                    Me.T49.Text = Strings.Right(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim SaveImagesPath As String
                    ' Any other image is converted by GetMinPic and written into
                    ' StartupPath/images under its original file name.
                    SaveImagesPath = Application.StartupPath & "/images/"
                    Dim x1 As System.Drawing.Image
                    x1 = GetMinPic(System.Drawing.Image.FromFile(Me.OpenFileDialog1.FileName))
                    x1.Save(SaveImagesPath & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName))
                    ' The image returned by GetMinPic is disposed once it has been written to
                    ' disk.
                    x1.Dispose()
                    x1 = Nothing
                    ' Setting T49 raises T49_TextChanged, which stores this path, for example
                    ' images/a.png, in q49.
                    Me.T49.Text = "images/" & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            ' A failure to load, convert or save the image lands here; T49 keeps its old text, and
            ' the message is shown with the advice and LianXi appended.
            MsgBox(ex.Message & vbCrLf & "Please close the draw interface and try again." & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the combo box's Text, the caption of the chosen item, not its index, so q98 follows
    ''' the item wording.
    ''' </summary>
    Private Sub T98_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T98.SelectedIndexChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q98]=? where [q0]=1", cnstr)
        ' A single positional parameter, bound as in T49_TextChanged.
        cm.Parameters.AddWithValue("@q98", Me.T98.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores T45's free text in q45 on every change.
    ''' </summary>
    Private Sub T45_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T45.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        ' Each apostrophe is doubled so it stays inside the quoted SQL literal: Tom's is sent as
        ' 'Tom''s' and stored as Tom's.
        cm = New OleDb.OleDbCommand("update qnbase set [q45]='" & Replace(Me.T45.Text, "'", "''") & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user restyle T32 with FontDialog and stores font and colour in q32 as one
    ''' comma-separated string.
    ''' </summary>
    Private Sub T32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T32.Click
        ' The dialog is preloaded with T32's current font and colour, so closing it with nothing
        ' changed writes the current style back.
        Me.FontDialog1.Font = Me.T32.Font
        Me.FontDialog1.Color = Me.T32.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        ' T32 shows the new style at once, before the database string is built.
        Me.T32.Font = Me.FontDialog1.Font
        Me.T32.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        ' Color.ToString gives Color [Red] for a named colour, and stripping the wrapper leaves
        ' Red as the first field. A colour without a name gives its A, R, G and B values, which
        ' bring commas of their own into the string.
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        ' Font.ToString has the form [Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]. Mid drops the outer brackets, and splitting on commas yields
        ' five Key=Value parts.
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            ' Only the text after = is kept, with True and False turned into 1 and 0, so the
            ' example adds ,Arial,9,3,1,0. The first part, "Font: Name=Arial", also yields just
            ' Arial.
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        ' Four flags follow in fixed order, bold, italic, underline and strikeout, each 1 or 0. A
        ' bold red Arial 9 gives Red,Arial,9,3,1,0,1,0,0,0 in all.
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        ' The field order built above is the stored format of q32, and the string is quoted
        ' straight into the SQL.
        cm = New OleDb.OleDbCommand("update qnbase set [q32]='" & str & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q33.
    ''' </summary>
    Private Sub T33_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T33.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T33.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        ' As in T48_TextChanged, a changed value re-enters this handler once before the outer
        ' update runs, so a rounded value is saved twice.
        Me.T33.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q33]='" & Me.T33.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q27.
    ''' </summary>
    Private Sub T27_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T27.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T27.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        ' Writing back "7.5" gives "8", which raises one nested TextChanged; that call saves "8"
        ' before this one does.
        Me.T27.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q27]='" & Me.T27.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores T50's free text in q50, with apostrophes doubled as in T45_TextChanged.
    ''' </summary>
    Private Sub T50_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T50.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q50]='" & Replace(Me.T50.Text, "'", "''") & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same font and colour packing as T32_Click, applied to T51 and stored in q51.
    ''' </summary>
    Private Sub T51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T51.Click
        Me.FontDialog1.Font = Me.T51.Font
        Me.FontDialog1.Color = Me.T51.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.T51.Font = Me.FontDialog1.Font
        Me.T51.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        ' The colour name comes first, then the five Font.ToString values, then the four style
        ' flags.
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q51]='" & str & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q70.
    ''' </summary>
    Private Sub T70_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T70.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T70.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        ' Text that is not accepted, such as "abc", becomes "", and q70 then holds an empty string
        ' rather than a number.
        Me.T70.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q70]='" & Me.T70.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q71.
    ''' </summary>
    Private Sub T71_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T71.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T71.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T71.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q71]='" & Me.T71.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores T67's free text in q67, with apostrophes doubled as in T45_TextChanged.
    ''' </summary>
    Private Sub T67_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T67.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q67]='" & Replace(Me.T67.Text, "'", "''") & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same font and colour packing as T32_Click, applied to T72 and stored in q72.
    ''' </summary>
    Private Sub T72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T72.Click
        Me.FontDialog1.Font = Me.T72.Font
        Me.FontDialog1.Color = Me.T72.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.T72.Font = Me.FontDialog1.Font
        Me.T72.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q72]='" & str & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q68.
    ''' </summary>
    Private Sub T68_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T68.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T68.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T68.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q68]='" & Me.T68.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q69.
    ''' </summary>
    Private Sub T69_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T69.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T69.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T69.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q69]='" & Me.T69.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores T9's free text in q9, with apostrophes doubled as in T45_TextChanged.
    ''' </summary>
    Private Sub T9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T9.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q9]='" & Replace(Me.T9.Text, "'", "''") & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same font and colour packing as T32_Click, applied to T10 and stored in q10.
    ''' </summary>
    Private Sub T10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T10.Click
        Me.FontDialog1.Font = Me.T10.Font
        Me.FontDialog1.Color = Me.T10.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.T10.Font = Me.FontDialog1.Font
        Me.T10.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q10]='" & str & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q11.
    ''' </summary>
    Private Sub T11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T11.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T11.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T11.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q11]='" & Me.T11.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same normalize-then-save steps as T48_TextChanged, writing q12.
    ''' </summary>
    Private Sub T12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T12.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T12.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T12.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q12]='" & Me.T12.Text & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    Private Sub T63_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T63.CheckedChanged
        ' A ticked T63 is stored as the text "0" and a cleared one as "1", the reverse of Checked.
        Dim YFQ As String
        If Me.T63.Checked Then
            YFQ = "0"
        Else
            YFQ = "1"
        End If
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        ' Only "0" or "1" can reach this literal, so no quote handling is needed.
        cm = New OleDb.OleDbCommand("update qnbase set [q63]='" & YFQ & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Same font and colour packing as T32_Click, applied to T64 and stored in q64.
    ''' </summary>
    Private Sub T64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T64.Click
        Me.FontDialog1.Font = Me.T64.Font
        Me.FontDialog1.Color = Me.T64.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.T64.Font = Me.FontDialog1.Font
        Me.T64.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q64]='" & str & "' where [q0]=1", cnstr)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same rounding and clearing rule as T48_TextChanged, stored in q43.
    ''' </summary>
    Private Sub T43_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T43.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T43.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T43.Text = X
        Dim cm As OleDb.OleDbCommand
        ' The normalized text is bound as a parameter rather than quoted, but q43 ends with the
        ' same value T48_TextChanged would store.
        cm = New OleDb.OleDbCommand("update qnbase set [q43]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q43", Me.T43.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Stores TextBox1's text in q1, whether typed or written by Button1_Click.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        ' Positional ? parameter, as in T49_TextChanged.
        cm = New OleDb.OleDbCommand("update qnbase set [q1]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q1", Me.TextBox1.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Picks the background picture of the draw page, as Button2_Click does for the result page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            Me.OpenFileDialog1.ShowDialog()
            If Me.OpenFileDialog1.FileName <> "" Then
                ' The same images-folder test as in Button2_Click, but the result goes to
                ' TextBox1.
                If Mid(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    Me.TextBox1.Text = Strings.Right(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(Me.OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim SaveImagesPath As String
                    SaveImagesPath = Application.StartupPath & "/images/"
                    Dim x1 As System.Drawing.Image
                    ' A picture from outside images is converted by GetMinPic and saved there
                    ' under its own file name.
                    x1 = GetMinPic(System.Drawing.Image.FromFile(Me.OpenFileDialog1.FileName))
                    x1.Save(SaveImagesPath & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName))
                    x1.Dispose()
                    x1 = Nothing
                    ' TextBox1_TextChanged saves the path to q1.
                    Me.TextBox1.Text = "images/" & System.IO.Path.GetFileName(Me.OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            ' A failure before the assignment leaves TextBox1 and q1 unchanged.
            MsgBox(ex.Message & vbCrLf & "Please close the draw interface and try again." & vbCrLf & vbCrLf & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Background layout of the draw page, stored as its text like T98.
    ''' </summary>
    Private Sub T2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.SelectedIndexChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q2]=? where [q0]=1", cnstr)
        ' The selected item's caption, not its index, is what q2 holds.
        cm.Parameters.AddWithValue("@q2", Me.T2.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Repeat rule, stored as its text; the draw compares it with "Repeated winning".
    ''' </summary>
    Private Sub T16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T16.SelectedIndexChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q16]=? where [q0]=1", cnstr)
        ' Because the caption is stored, renaming an item in T16 changes the value written here.
        cm.Parameters.AddWithValue("@q16", Me.T16.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Free text like T45_TextChanged, stored in q20.
    ''' </summary>
    Private Sub T20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T20.TextChanged
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q20]=? where [q0]=1", cnstr)
        ' Parameter binding makes apostrophe doubling unnecessary here.
        cm.Parameters.AddWithValue("@q20", Me.T20.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same font and colour string format as T32_Click, stored in q21.
    ''' </summary>
    Private Sub B21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B21.Click
        Me.FontDialog1.Font = Me.B21.Font
        Me.FontDialog1.Color = Me.B21.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.B21.Font = Me.FontDialog1.Font
        Me.B21.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        ' Packed as in T32_Click, for example Red,Arial,9,3,1,0,1,0,0,0, but bound as a parameter
        ' instead of quoted into the SQL.
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q21]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q21", str)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same rounding and clearing rule as T48_TextChanged, stored in q23.
    ''' </summary>
    Private Sub T23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T23.TextChanged
        ' Same normalize-then-save steps as T48_TextChanged, writing q23 through a parameter.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T23.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T23.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q23]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q23", Me.T23.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same rounding and clearing rule as T48_TextChanged, stored in q24.
    ''' </summary>
    Private Sub T24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T24.TextChanged
        ' Same normalize-then-save steps as T48_TextChanged, writing q24 through a parameter.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T24.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T24.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q24]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q24", Me.T24.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Free text like T45_TextChanged, stored in q25.
    ''' </summary>
    Private Sub T25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T25.TextChanged
        ' Stores T25's text as typed in q25.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q25]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q25", Me.T25.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same font and colour string format as T32_Click, stored in q26.
    ''' </summary>
    Private Sub B26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B26.Click
        ' Same font and colour packing as T32_Click, applied to B26 and bound as a parameter into
        ' q26.
        Me.FontDialog1.Font = Me.B26.Font
        Me.FontDialog1.Color = Me.B26.ForeColor
        Me.FontDialog1.ShowDialog()
        Dim a(), b()
        Dim cm As OleDb.OleDbCommand
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Me.B26.Font = Me.FontDialog1.Font
        Me.B26.ForeColor = Me.FontDialog1.Color
        Dim str As String
        Dim g
        str = Replace(Replace(Me.FontDialog1.Color.ToString, "Color [", ""), "]", "")
        a = Split(Mid(Me.FontDialog1.Font.ToString, 2, Len(Me.FontDialog1.Font.ToString) - 2), ",")
        For g = LBound(a) To UBound(a)
            b = Split(a(g), "=")
            str = str & "," & Replace(Replace(b(1), "True", "1"), "False", "0")
        Next
        If Me.FontDialog1.Font.Bold = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Italic = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If

        If Me.FontDialog1.Font.Underline = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        If Me.FontDialog1.Font.Strikeout = True Then
            str = str & ",1"
        Else
            str = str & ",0"
        End If
        cm = New OleDb.OleDbCommand("update qnbase set [q26]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q26", str)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same rounding and clearing rule as T48_TextChanged, stored in q28.
    ''' </summary>
    Private Sub T28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T28.TextChanged
        ' Same normalize-then-save steps as T48_TextChanged, writing q28 through a parameter.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T28.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T28.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q28]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q28", Me.T28.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same rounding and clearing rule as T48_TextChanged, stored in q29.
    ''' </summary>
    Private Sub T29_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T29.TextChanged
        ' Same normalize-then-save steps as T48_TextChanged, writing q29 through a parameter.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim X As String
        X = Me.T29.Text
        If IsDBNull(X) Then
            X = ""
        ElseIf Not FitsInteger(X) Then
            X = ""
        Else
            X = CInt(X)
        End If
        Me.T29.Text = X
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q29]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q29", Me.T29.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' The draw list: the list file in text mode, the photo folder in picture mode.
    ''' T119a_CheckedChanged and B2_Click set it.
    ''' </summary>
    Private Sub T3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3.TextChanged
        ' Whatever B2_Click puts in T3 reaches q3 through this handler.
        Dim cnstr As New OleDb.OleDbConnection
        cnstr.ConnectionString = DB_CnStr()
        cnstr.Open()
        Dim cm As OleDb.OleDbCommand
        cm = New OleDb.OleDbCommand("update qnbase set [q3]=? where [q0]=1", cnstr)
        cm.Parameters.AddWithValue("@q3", Me.T3.Text)
        cm.ExecuteNonQuery()
        cnstr.Close()
        cnstr = Nothing
    End Sub

    ''' <summary>
    ''' Picks the draw list for T3. In text mode it is a .txt list, stored relative to the program
    ''' folder; a list from elsewhere is copied into shuju first, as the music buttons copy into
    ''' Music. In picture mode it is a folder of photos, stored as "/shuju/tu/" is; a folder from
    ''' elsewhere is copied into shuju/tu first.
    ''' </summary>
    Private Sub B2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B2.Click
        ' tPath ends as the value written to T3, which T3_TextChanged then stores in q3.
        Dim tPath As String
        ' T119a chooses the mode: ticked means a text list file, unticked means a folder of
        ' pictures.
        If Me.T119a.Checked Then
            Me.OpenFileDialog1.FileName = ""
            Me.OpenFileDialog1.Filter = "Text File(*.txt)|*.txt"
            Me.OpenFileDialog1.ShowDialog()
            tPath = Me.OpenFileDialog1.FileName
            ' A cancelled dialog leaves FileName empty, so T3 is left as it was.
            If tPath = "" Then Exit Sub
            ' The prefix test includes the separator. With StartupPath C:\App, the file
            ' C:\App\shuju\names.txt is kept in place, and Right drops the leading separator to
            ' give shuju\names.txt.
            If Strings.Left(tPath, Len(Application.StartupPath) + 1) = Application.StartupPath & Path.DirectorySeparatorChar Then
                tPath = Strings.Right(Replace(tPath, Application.StartupPath, ""), Len(Replace(tPath, Application.StartupPath, "")) - 1)
            Else
                ' A list from elsewhere is copied into shuju, overwriting a file of the same name.
                ' D:\lists\names.txt becomes shuju/names.txt.
                File.Copy(tPath, Application.StartupPath & "/shuju/" & Path.GetFileName(tPath), True)
                tPath = "shuju/" & Path.GetFileName(tPath)
            End If
            Me.T3.Text = tPath
        Else
            Dim FolderDialog As New FolderBrowserDialog
            ' Any answer other than OK, such as Cancel, leaves T3 unchanged.
            If FolderDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            tPath = FolderDialog.SelectedPath
            ' A folder whose path begins with StartupPath is used in place. Any other is copied
            ' with its contents, overwriting same-named files, to shuju/tu under its own folder
            ' name.
            If Strings.Left(tPath, Len(Application.StartupPath)) <> Application.StartupPath Then
                My.Computer.FileSystem.CopyDirectory(tPath, Application.StartupPath & "/shuju/tu/" & Path.GetFileName(tPath), True)
                ' The copy's full path replaces tPath so the step below can strip StartupPath.
                ' With StartupPath C:\App, D:\Photos\Class1 ends as /shuju/tu/Class1/.
                tPath = Application.StartupPath & "/shuju/tu/" & Path.GetFileName(tPath)
            End If
            ' The draw joins this to the program folder, so it keeps its leading separator.
            Me.T3.Text = Replace(tPath, Application.StartupPath, "") & "/"
        End If
    End Sub
End Class
