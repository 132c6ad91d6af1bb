' Saves form settings to an OleDb database the moment a control changes, one UPDATE per event.
' Each handler builds its own connection from DB_CnStr(), opens it, runs a single statement and
' closes it, so no connection or transaction spans two handlers. Most handlers write one column of
' the qnbase row whose q0 is 1; TJ35 writes the jiangxiang row picked by JiangXiangID. Font
' buttons turn the font dialog's result into a comma-separated string. Check boxes store "0" when
' checked and "1" when cleared, and number boxes are cut down to an integer or blanked. Image
' buttons only set a path text box, and that box's TextChanged handler does the write.
Imports System.Data.OleDb

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds FontDialog1 from T110 so the dialog opens on its current look. The ShowDialog result
    ''' is not checked, so Cancel leaves the seeded font and color in place, and those are applied
    ''' and written back unchanged.
    ''' </summary>
    Private Sub T110_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles T110.Click
        FontDialog1.Font = T110.Font '字体属性
        FontDialog1.Color = T110.ForeColor '字体颜色
        FontDialog1.ShowDialog()

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        ' Applies the chosen font and color to the control before they are serialized, so the
        ' label and the stored string match.
        T110.Font = FontDialog1.Font
        T110.ForeColor = FontDialog1.Color

        Dim ss As String, aa(), cc(), ii
        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String

        ' Color.ToString gives "Color [Red]" for a named color, so this leaves "Red". An unnamed
        ' color gives "Color [A=255, R=10, G=20, B=30]", which leaves "A=255, R=10, G=20, B=30".
        ' The number of comma fields this part adds therefore depends on whether the color has a
        ' name.
        ss = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
        ' Font.ToString looks like "[Font: Name=Arial, Size=9, Units=3, GdiCharSet=1,
        ' GdiVerticalFont=False]". Mid drops the first and last characters (the brackets), and
        ' Split on "," gives five "key=value" pieces.
        aa = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")

        ' Keeps only the text after "=" in each piece and turns True/False into 1/0. The example
        ' above adds ",Arial,9,3,1,0" to the color part.
        For ii = LBound(aa) To UBound(aa)
            cc = Split(aa(ii), "=")
            ss = ss & "," & Replace(Replace(cc(1), "True", "1"), "False", "0")
        Next ii

        ' Four style flags are appended in a fixed order: Bold, Italic, Underline, Strikeout.
        ' Anything that reads the column back must use this order. A plain red Arial 9 gives
        ' "Red,Arial,9,3,1,0,0,0,0,0".
        If FontDialog1.Font.Bold = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Italic = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Underline = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If

        ' qnbase is treated as a single settings row keyed by q0=1. OleDb binds "?" placeholders
        ' by position, so the "@q110" name given below is only a label.
        Zhiling = "update qnbase set [q110]=? where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q110", ss)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the T110 handler, but for T114 and column q114.
    ''' </summary>
    Private Sub T114_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles T114.Click
        FontDialog1.Font = T114.Font '字体属性
        FontDialog1.Color = T114.ForeColor '字体颜色
        FontDialog1.ShowDialog()

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        T114.Font = FontDialog1.Font
        T114.ForeColor = FontDialog1.Color

        Dim ss As String, aa(), cc(), ii
        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String

        ' Same color, font and style serialization as for q110, so both columns share one layout.
        ss = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
        aa = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")

        For ii = LBound(aa) To UBound(aa)
            cc = Split(aa(ii), "=")
            ss = ss & "," & Replace(Replace(cc(1), "True", "1"), "False", "0")
        Next ii

        If FontDialog1.Font.Bold = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Italic = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Underline = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If
        If FontDialog1.Font.Strikeout = True Then : ss = ss & ",1"
        Else : ss = ss & ",0"
        End If

        ' Writes the serialized string into the q114 field of the q0=1 row.
        Zhiling = "update qnbase set [q114]=? where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q114", ss)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' The stored flag is inverted from the check state: checked writes "0" and cleared writes "1".
    ''' </summary>
    Private Sub T117_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T117.CheckedChanged
        Dim T117_As_is As String

        If T117.Checked = True Then
            T117_As_is = "0"
        Else
            T117_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        ' The concatenated value can only be "0" or "1". It is stored as quoted text, not as a
        ' number.
        Dim Zhiling As String = "update qnbase set [q117]='" & T117_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted flag as T117, written to column q118.
    ''' </summary>
    Private Sub T118_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T118.CheckedChanged
        Dim T118_As_is As String

        If T118.Checked = True Then
            T118_As_is = "0"
        Else
            T118_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q118]='" & T118_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    Private Sub Label39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label39.Click

    End Sub

    ''' <summary>
    ''' Writes the selected text to q35 of the jiangxiang row whose q0 equals JiangXiangID. It runs
    ''' on every selection change, including ones set from code.
    ''' </summary>
    Private Sub TJ35_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TJ35.SelectedIndexChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        ' JiangXiangID is pasted in without quotes, so its text must be a valid numeric key for
        ' the WHERE clause.
        Dim Zhiling As String = "update jiangxiang set [q35]=? where [q0]=" & JiangXiangID & ""
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q35", TJ35.Text)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted flag, checked gives "0", written to q93.
    ''' </summary>
    Private Sub T93_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T93.CheckedChanged
        Dim T93_As_is As String

        If T93.Checked = True Then
            T93_As_is = "0"
        Else
            T93_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q93]='" & T93_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted flag, written to q94.
    ''' </summary>
    Private Sub T94_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T94.CheckedChanged
        Dim T94_As_is As String

        If T94.Checked = True Then
            T94_As_is = "0"
        Else
            T94_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q94]='" & T94_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub


    ''' <summary>
    ''' Same inverted flag, written to q121.
    ''' </summary>
    Private Sub T121_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T121.CheckedChanged
        Dim T121_As_is As String

        If T121.Checked = True Then
            T121_As_is = "0"
        Else
            T121_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q121]='" & T121_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Runs on every change to T122, typed or set from code, and each change is one UPDATE. Button7
    ''' depends on this to save the image path it puts in the box.
    ''' </summary>
    Private Sub T122_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T122.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q122]=? where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q122", T122.Text)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick an image for T122. A file already under the startup folder's images
    ''' directory is referenced in place; any other file is passed through GetMinPic1 and saved into
    ''' that directory first.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' Clears FileName before showing the dialog, so Cancel leaves it empty and the If
            ' below skips all work.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If (OpenFileDialog1.FileName <> "") Then
                ' Removes the startup path and checks characters 2 to 7. For C:\App\images\a.png
                ' under C:\App, Replace gives "\images\a.png", so Mid returns "images" and Right
                ' keeps "images\a.png".
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T122.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    ' The picture goes into images under the startup folder with its original file
                    ' name. The text then uses a forward slash ("images/a.png"), while the branch
                    ' above keeps the backslashes of the picked path.
                    Dim path1 As String = Application.StartupPath + "/images/"
                    Dim ImgResource As Image = GetMinPic1(Image.FromFile(OpenFileDialog1.FileName))
                    ImgResource.Save(path1 + System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ' Disposes the image returned by GetMinPic1 once it is saved, releasing its
                    ' bitmap.
                    ImgResource.Dispose()
                    ImgResource = Nothing
                    T122.Text = "images" & "/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            ' Any failure in picking, loading or saving is shown with the message and the LianXi
            ' text, and T122 is left as it was.
            MsgBox(ex.Message & ControlChars.NewLine & "Please close the draw interface and try again." & ControlChars.NewLine & ControlChars.NewLine & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Cuts T123 down to an integer or empty text, puts the result back in the box, then stores it
    ''' in q123.
    ''' </summary>
    Private Sub T123_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T123.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T123_As_is As String

        T123_As_is = T123.Text

        If IsDBNull(T123_As_is) Then
            T123_As_is = ""
        ElseIf Not FitsInteger(T123_As_is) Then
            T123_As_is = ""
        Else
            ' CInt returns an Integer, which is turned back into a String by assignment. If
            ' FitsInteger accepts "007", the box becomes "7".
            T123_As_is = CInt(T123_As_is)
        End If

        ' If the normalized text differs from what was typed, this assignment raises TextChanged
        ' again. That inner call writes the same value, and then this call finishes and writes it
        ' once more.
        T123.Text = T123_As_is

        Dim oOlecmd As OleDbCommand
        ' After normalization the value is empty or integer text, and it is stored quoted as text.
        Dim Zhiling As String = "update qnbase set [q123]='" & T123.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization as T123, stored in q124.
    ''' </summary>
    Private Sub T124_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T124.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T124_As_is As String

        T124_As_is = T124.Text

        If IsDBNull(T124_As_is) Then
            T124_As_is = ""
        ElseIf Not FitsInteger(T124_As_is) Then
            T124_As_is = ""
        Else
            T124_As_is = CInt(T124_As_is)
        End If

        T124.Text = T124_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q124]='" & T124.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q125.
    ''' </summary>
    Private Sub T125_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T125.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T125_As_is As String

        T125_As_is = T125.Text

        If IsDBNull(T125_As_is) Then
            T125_As_is = ""
        ElseIf Not FitsInteger(T125_As_is) Then
            T125_As_is = ""
        Else
            T125_As_is = CInt(T125_As_is)
        End If

        T125.Text = T125_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q125]='" & T125.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q126.
    ''' </summary>
    Private Sub T126_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T126.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T126_As_is As String

        T126_As_is = T126.Text

        If IsDBNull(T126_As_is) Then
            T126_As_is = ""
        ElseIf Not FitsInteger(T126_As_is) Then
            T126_As_is = ""
        Else
            T126_As_is = CInt(T126_As_is)
        End If

        T126.Text = T126_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q126]='" & T126.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted check flag, written to q127.
    ''' </summary>
    Private Sub T127_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T127.CheckedChanged
        Dim T127_As_is As String

        If T127.Checked = True Then
            T127_As_is = "0"
        Else
            T127_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q127]='" & T127_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Saves T128's text through a positional parameter. Button8 fills this box with an image path.
    ''' </summary>
    Private Sub T128_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T128.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q128]=? where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q128", T128.Text)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same image-picking steps as Button7, but the resulting relative path goes into T128.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If (OpenFileDialog1.FileName <> "") Then
                ' Same startup-path test: a file already under images is referenced where it is
                ' instead of being copied.
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T128.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    Dim path1 As String = Application.StartupPath + "/images/"
                    Dim ImgResource As Image = GetMinPic1(Image.FromFile(OpenFileDialog1.FileName))
                    ImgResource.Save(path1 + System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ImgResource.Dispose()
                    ImgResource = Nothing
                    T128.Text = "images" & "/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.NewLine & "Please close the draw interface and try again." & ControlChars.NewLine & ControlChars.NewLine & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same integer normalization and self re-entry as T123, stored in q129.
    ''' </summary>
    Private Sub T129_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T129.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T129_As_is As String

        T129_As_is = T129.Text

        If IsDBNull(T129_As_is) Then
            T129_As_is = ""
        ElseIf Not FitsInteger(T129_As_is) Then
            T129_As_is = ""
        Else
            T129_As_is = CInt(T129_As_is)
        End If

        T129.Text = T129_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q129]='" & T129.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q130.
    ''' </summary>
    Private Sub T130_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T130.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T130_As_is As String

        T130_As_is = T130.Text

        If IsDBNull(T130_As_is) Then
            T130_As_is = ""
        ElseIf Not FitsInteger(T130_As_is) Then
            T130_As_is = ""
        Else
            T130_As_is = CInt(T130_As_is)
        End If

        T130.Text = T130_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q130]='" & T130.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q131.
    ''' </summary>
    Private Sub T131_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T131.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T131_As_is As String

        T131_As_is = T131.Text

        If IsDBNull(T131_As_is) Then
            T131_As_is = ""
        ElseIf Not FitsInteger(T131_As_is) Then
            T131_As_is = ""
        Else
            T131_As_is = CInt(T131_As_is)
        End If

        T131.Text = T131_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q131]='" & T131.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q132.
    ''' </summary>
    Private Sub T132_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T132.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T132_As_is As String

        T132_As_is = T132.Text

        If IsDBNull(T132_As_is) Then
            T132_As_is = ""
        ElseIf Not FitsInteger(T132_As_is) Then
            T132_As_is = ""
        Else
            T132_As_is = CInt(T132_As_is)
        End If

        T132.Text = T132_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q132]='" & T132.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same inverted check flag, written to q133.
    ''' </summary>
    Private Sub T133_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T133.CheckedChanged
        Dim T133_As_is As String

        If T133.Checked = True Then
            T133_As_is = "0"
        Else
            T133_As_is = "1"
        End If

        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q133]='" & T133_As_is & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Saves T134's text through a positional parameter. Button13 fills this box with an image
    ''' path.
    ''' </summary>
    Private Sub T134_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T134.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q134]=? where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.Parameters.AddWithValue("@q134", T134.Text)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same image-picking steps as Button7, but the result goes into T134, which then saves itself
    ''' to q134.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Try
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "All Image Files|*.bmp;*.gif;*.jpeg;*.jpg;*.png"
            OpenFileDialog1.ShowDialog()
            If (OpenFileDialog1.FileName <> "") Then
                If Mid(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), 2, 6) = "images" Then
                    T134.Text = Microsoft.VisualBasic.Right(Replace(OpenFileDialog1.FileName, Application.StartupPath, ""), Len(Replace(OpenFileDialog1.FileName, Application.StartupPath, "")) - 1)
                Else
                    ' Copies a picked file from outside images into the images folder, under the
                    ' same file name.
                    Dim path1 As String = Application.StartupPath + "/images/"
                    Dim ImgResource As Image = GetMinPic1(Image.FromFile(OpenFileDialog1.FileName))
                    ImgResource.Save(path1 + System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                    ImgResource.Dispose()
                    ImgResource = Nothing
                    T134.Text = "images" & "/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.NewLine & "Please close the draw interface and try again." & ControlChars.NewLine & ControlChars.NewLine & LianXi)
        End Try
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q135.
    ''' </summary>
    Private Sub T135_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T135.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T135_As_is As String

        T135_As_is = T135.Text

        If IsDBNull(T135_As_is) Then
            T135_As_is = ""
        ElseIf Not FitsInteger(T135_As_is) Then
            T135_As_is = ""
        Else
            T135_As_is = CInt(T135_As_is)
        End If

        T135.Text = T135_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q135]='" & T135.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q136.
    ''' </summary>
    Private Sub T136_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T136.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T136_As_is As String

        T136_As_is = T136.Text

        If IsDBNull(T136_As_is) Then
            T136_As_is = ""
        ElseIf Not FitsInteger(T136_As_is) Then
            T136_As_is = ""
        Else
            T136_As_is = CInt(T136_As_is)
        End If

        T136.Text = T136_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q136]='" & T136.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub

    ''' <summary>
    ''' Same integer normalization, stored in q137.
    ''' </summary>
    Private Sub T137_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T137.TextChanged
        Dim Myconndata = New OleDbConnection '定义连接
        Myconndata.ConnectionString = DB_CnStr() '连接串
        Myconndata.Open()

        Dim T137_As_is As String

        T137_As_is = T137.Text

        If IsDBNull(T137_As_is) Then
            T137_As_is = ""
        ElseIf Not FitsInteger(T137_As_is) Then
            T137_As_is = ""
        Else
            T137_As_is = CInt(T137_As_is)
        End If

        T137.Text = T137_As_is

        Dim oOlecmd As OleDbCommand
        Dim Zhiling As String = "update qnbase set [q137]='" & T137.Text & "' where [q0]=1"
        oOlecmd = New OleDbCommand(Zhiling, Myconndata)
        oOlecmd.ExecuteNonQuery()
        Myconndata.Close()
        Myconndata = Nothing
    End Sub
End Class
