' Manages the award list backed by the jiangxiang table of an Access database. ShowJX fills
' ListBox1 with Q1 in Q8 order and rebuilds JiangXiangArr, whose entry at each list position is
' that row's Q0 key. The up, down, add and delete buttons change the table or the list and then
' bring the two back into step, so a list index can be used as an index into JiangXiangArr. SetJX
' copies the selected row's columns into the TJ controls, parsing three comma-separated font
' specifications on the way. Each database routine opens a fresh connection built from DB_CnStr.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Imaging

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected award one place up. The list item and its JiangXiangArr key swap with the
    ''' ones above, then both rows get their new list position written to Q8 so that the next ShowJX
    ''' keeps this order. For example, with index 2 selected, the keys at 1 and 2 swap, the moved
    ''' row gets Q8 = 1 and the other row gets Q8 = 2. Nothing moves at index 0 or when nothing is
    ''' selected.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim temp As Integer

        Dim obj As Object
        obj = Me.ListBox1.SelectedItem
        If Not obj Is Nothing Then
            Dim index As Integer
            index = ListBox1.SelectedIndex
            If index > 0 Then
                ' The same object is removed and reinserted one slot higher, then reselected so
                ' the selection follows it.
                Me.ListBox1.Items.RemoveAt(index)
                Me.ListBox1.Items.Insert(index - 1, obj)
                Me.ListBox1.SelectedIndex = index - 1
                JiangXiangListID = index - 1
                ' JiangXiangArr holds the keys as strings, so the swap passes through the Integer
                ' temp and is converted back with CStr.
                temp = Me.JiangXiangArr(index)
                Me.JiangXiangArr(index) = Me.JiangXiangArr(index - 1)
                Me.JiangXiangArr(index - 1) = CStr(temp)
                ' Positions are written after the swap, so each key is stored with the index it
                ' now occupies.
                JiangXiangSX(Me.JiangXiangArr(index), index)
                JiangXiangSX(Me.JiangXiangArr(index - 1), index - 1)
            End If
        End If
        ' Runs whether or not anything moved.
        QingChuJiang()
    End Sub

    ''' <summary>
    ''' Mirrors btnUp_Click in the other direction. The last item cannot move down, because index +
    ''' 1 would pass the end of the list. With index 1 of three selected, keys 1 and 2 swap and get
    ''' Q8 values 1 and 2.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim temp As Integer
        Dim obj As Object
        obj = Me.ListBox1.SelectedItem
        If Not obj Is Nothing Then
            Dim index As Integer
            index = Me.ListBox1.SelectedIndex
            If index < Me.ListBox1.Items.Count - 1 Then
                Me.ListBox1.Items.RemoveAt(index)
                Me.ListBox1.Items.Insert(index + 1, obj)
                Me.ListBox1.SelectedIndex = index + 1
                JiangXiangListID = index + 1

                temp = Me.JiangXiangArr(index)
                Me.JiangXiangArr(index) = Me.JiangXiangArr(index + 1)
                Me.JiangXiangArr(index + 1) = CStr(temp)
                JiangXiangSX(Me.JiangXiangArr(index), index)
                JiangXiangSX(Me.JiangXiangArr(index + 1), index + 1)
            End If
        End If
        QingChuJiang()
    End Sub

    ''' <summary>
    ''' Stores SXid as the Q8 sort position of the jiangxiang row whose Q0 key is id. Both values go
    ''' into the SQL text as numbers, and if no row matches, the update changes nothing.
    ''' </summary>
    Public Sub JiangXiangSX(ByVal id As Integer, ByVal SXid As Integer)
        Dim conn As New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim uiSql = "update jiangxiang set [q8]=" & SXid & " where [q0]=" & id & ""    '排序号
        comm = New OleDb.OleDbCommand(uiSql, conn)
        comm.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
    End Sub
    ''' <summary>
    ''' Reloads the list from the table and renumbers it. Rows come out by Q8 ascending, with ties
    ''' ordered by larger Q0 first, and each row's Q8 is rewritten to its list index, so gaps and
    ''' duplicates in Q8 become 0, 1, 2 and so on. For example, rows (Q0 4, Q8 0), (Q0 9, Q8 2) and
    ''' (Q0 7, Q8 2) list as 4, 9, 7 and are stored with Q8 0, 1, 2.
    ''' </summary>
    Public Sub ShowJX()
        ListBox1.Items.Clear()
        Dim conn As New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        comm = New OleDb.OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 desc", conn)  '排序号、序号,以上的排序号输入后，本句不需要修改。
        ' Sort starts at 0 and serves as both the insert position and the new Q8 value for the
        ' current row.
        Dim Sort As Integer
        Dim reader As OleDb.OleDbDataReader = comm.ExecuteReader()
        Dim JiangXiang As String
        JiangXiang = ""
        While reader.Read()
            ListBox1.Items.Insert(Sort, reader.Item("Q1"))      '奖项名称
            JiangXiang = JiangXiang & reader.Item("Q0") & "_"   '序号
            ' This update runs on its own connection while the reader stays open on conn.
            JiangXiangSX(reader.Item("Q0"), Sort)                '排序号
            Sort = Sort + 1
        End While
        reader.Close()
        conn.Close()
        conn = Nothing
        ' The trailing underscore leaves one extra empty element. Keys 4, 9 and 7 give "4_9_7_",
        ' which splits into four entries with the last one empty, so only indexes below the item
        ' count map to rows.
        JiangXiangArr = Split(JiangXiang, "_")      '序号集合
    End Sub
    ''' <summary>
    ''' Loads the award at the list selection into the editing controls. It looks up the row by the
    ''' Q0 key that JiangXiangArr holds for the selected index and copies each column into its TJ
    ''' control, using empty text, unchecked or 0 where a column is null or empty. An exception
    ''' outside the three font blocks ends the load silently, and controls not yet reached keep
    ''' their previous values.
    ''' </summary>
    Sub SetJX()
        Try
            Dim conn As OleDb.OleDbConnection
            Dim comm As OleDb.OleDbCommand
            Dim JX0 As Integer       '奖项序号
            If IsDBNull(ListBox1.SelectedIndex) Then
                JX0 = 1
                JiangXiangListID = 1
            Else
                ' The string key is converted to Integer here. With no selection the index is -1,
                ' and the outer catch ends the load.
                JX0 = JiangXiangArr(ListBox1.SelectedIndex)
                JiangXiangListID = ListBox1.SelectedIndex        '奖项序号
            End If
            conn = New OleDb.OleDbConnection
            conn.ConnectionString = DB_CnStr()
            conn.Open()
            comm = New OleDb.OleDbCommand("select * from jiangxiang where [q0]=" & JX0 & " order by Q8 asc,Q0 desc", conn)
            Dim reader As OleDb.OleDbDataReader = comm.ExecuteReader()
            Dim JiangXiang As String
            JiangXiang = ""
            ' Q0 is matched exactly, so at most the first row found is used. If no row is found,
            ' every control keeps its current value.
            If reader.Read() Then
                TJ0.Text = reader.Item("Q0") : JiangXiangID = reader.Item("Q0")        '序号
                If IsDBNull(reader.Item("Q1")) Then
                    TJ1.Text = ""
                Else : TJ1.Text = reader.Item("Q1")   '奖项名称
                End If
                ' Flag columns store "0" for checked, and null or any other value unchecks. Q24,
                ' Q36 and Q42 follow the same rule.
                If IsDBNull(reader.Item("Q12")) Then
                    TJ12.Checked = False
                ElseIf reader.Item("Q12") = "0" Then
                    TJ12.Checked = True
                Else
                    TJ12.Checked = False
                End If
                '编号
                Try
                    ' Q13 is either null or empty, which gives the default bold 42-point font in
                    ' black, or ten comma-separated fields. These are the HTML colour, family
                    ' name, size, GraphicsUnit number, charset byte and vertical flag, followed by
                    ' 1 or not for bold, italic, underline and strikeout.
                    If IsDBNull(reader.Item("Q13")) Then
                        TJ13.ForeColor = System.Drawing.Color.Black
                        TJ13.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        If reader.Item("Q13") = "" Then
                            TJ13.ForeColor = System.Drawing.Color.Black
                            TJ13.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                        Else
                            ' For example, "Red,Arial,36,3,0,False,1,0,0,0" gives red bold Arial
                            ' at size 36 in unit 3, which is GraphicsUnit.Point. Fewer than ten
                            ' fields, an unknown colour or family, or an unparsable number throws.
                            ' The catch then skips the rest of the block, so the colour may
                            ' already be applied while the font keeps its earlier value.
                            Dim sSplit() = Split(reader.Item("Q13"), ",")
                            Dim drawColor As System.Drawing.Color
                            Dim drawFamily As System.Drawing.FontFamily
                            Dim sGra As System.Drawing.GraphicsUnit
                            Dim drawStyle As System.Drawing.FontStyle
                            Dim sColor As String = sSplit(0)
                            Dim sFontFamily As String = sSplit(1)
                            Dim sFontSize As String = sSplit(2)
                            Dim sFontUnit As String = sSplit(3)
                            Dim sChar As String = sSplit(4)
                            Dim sVertical As String = sSplit(5)
                            Dim sBold As String = sSplit(6)
                            Dim sItalic As String = sSplit(7)
                            Dim sUnderline As String = sSplit(8)
                            Dim sStrikeout As String = sSplit(9)

                            drawColor = System.Drawing.ColorTranslator.FromHtml(sColor)
                            TJ13.ForeColor = drawColor
                            drawFamily = New FontFamily(sFontFamily)
                            drawStyle = FontStyle.Regular
                            ' Each style field is compared as a number and adds its bit only when
                            ' it equals 1, so "0" or "2" adds nothing and several flags can
                            ' combine.
                            If sBold = 1 Then drawStyle = drawStyle Or FontStyle.Bold
                            If sItalic = 1 Then drawStyle = drawStyle Or FontStyle.Italic
                            If sUnderline = 1 Then drawStyle = drawStyle Or FontStyle.Underline
                            If sStrikeout = 1 Then drawStyle = drawStyle Or FontStyle.Strikeout
                            ' The unit field holds the numeric GraphicsUnit value and is converted
                            ' implicitly from text.
                            sGra = sFontUnit
                            TJ13.Font = New System.Drawing.Font(drawFamily, CSng(sFontSize), drawStyle, sGra, CByte(sChar), CBool(sVertical))
                        End If
                    End If
                Catch ex As Exception
                    Exit Try
                End Try
                If IsDBNull(reader.Item("Q14")) Then
                    TJ14.Text = ""
                Else : TJ14.Text = reader.Item("Q14") '名称
                End If
                If IsDBNull(reader.Item("Q15")) Then
                    TJ15.Text = ""
                Else : TJ15.Text = reader.Item("Q15") '参数
                End If
                If IsDBNull(reader.Item("Q16")) Then
                    TJ16.Text = ""
                Else : TJ16.Text = reader.Item("Q16") '参数
                End If
                If IsDBNull(reader.Item("Q17")) Then
                    TJ17.Text = ""
                Else : TJ17.Text = reader.Item("Q17")  '参数
                End If
                ' Q18, Q19 and Q20 are read as whole numbers from text, and null or empty gives 0.
                If IsDBNull(reader.Item("Q18")) Then
                    TJ18.Value = 0
                ElseIf reader.Item("Q18") = "" Then
                    TJ18.Value = 0
                Else
                    TJ18.Value = CInt(reader.Item("Q18"))  '后台设置的X轴坐标
                End If
                If IsDBNull(reader.Item("Q19")) Then
                    TJ19.Value = 0
                ElseIf reader.Item("Q19") = "" Then
                    TJ19.Value = 0
                Else
                    TJ19.Value = CInt(reader.Item("Q19"))  '后台设置的Y轴坐标
                End If
                If IsDBNull(reader.Item("Q20")) Then
                    TJ20.Value = 0
                ElseIf reader.Item("Q20") = "" Then
                    TJ20.Value = 0
                Else
                    TJ20.Value = CInt(reader.Item("Q20"))  '后台设置的Z坐标代表宽度
                End If
                '名单
                Try
                    ' Same ten-field font layout and fallback as Q13, applied to TJ21. On failure
                    ' TJ21 keeps its earlier font.
                    If IsDBNull(reader.Item("Q21")) Then
                        TJ21.ForeColor = System.Drawing.Color.Black
                        TJ21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        If reader.Item("Q21") = "" Then
                            TJ21.ForeColor = System.Drawing.Color.Black
                            TJ21.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                        Else
                            Dim sSplit() = Split(reader.Item("Q21"), ",")
                            Dim drawColor As System.Drawing.Color
                            Dim drawFamily As System.Drawing.FontFamily
                            Dim sGra As System.Drawing.GraphicsUnit
                            Dim drawStyle As System.Drawing.FontStyle
                            Dim sColor As String = sSplit(0)
                            Dim sFontFamily As String = sSplit(1)
                            Dim sFontSize As String = sSplit(2)
                            Dim sFontUnit As String = sSplit(3)
                            Dim sChar As String = sSplit(4)
                            Dim sVertical As String = sSplit(5)
                            Dim sBold As String = sSplit(6)
                            Dim sItalic As String = sSplit(7)
                            Dim sUnderline As String = sSplit(8)
                            Dim sStrikeout As String = sSplit(9)

                            drawColor = System.Drawing.ColorTranslator.FromHtml(sColor)
                            TJ21.ForeColor = drawColor
                            drawFamily = New FontFamily(sFontFamily)
                            drawStyle = FontStyle.Regular
                            If sBold = 1 Then drawStyle = drawStyle Or FontStyle.Bold
                            If sItalic = 1 Then drawStyle = drawStyle Or FontStyle.Italic
                            If sUnderline = 1 Then drawStyle = drawStyle Or FontStyle.Underline
                            If sStrikeout = 1 Then drawStyle = drawStyle Or FontStyle.Strikeout
                            sGra = sFontUnit
                            TJ21.Font = New System.Drawing.Font(drawFamily, CSng(sFontSize), drawStyle, sGra, CByte(sChar), CBool(sVertical))
                        End If
                    End If
                Catch ex As Exception
                    Exit Try
                End Try
                If IsDBNull(reader.Item("Q22")) Then
                    TJ22.Text = ""
                Else : TJ22.Text = reader.Item("Q22") '参数
                End If
                If IsDBNull(reader.Item("Q23")) Then
                    TJ23.Text = ""
                Else : TJ23.Text = reader.Item("Q23") '参数
                End If
                If IsDBNull(reader.Item("Q24")) Then
                    TJ24.Checked = False
                ElseIf reader.Item("Q24") = "0" Then
                    TJ24.Checked = True
                Else
                    TJ24.Checked = False
                End If
                If IsDBNull(reader.Item("Q25")) Then
                    TJ25.Text = ""
                Else : TJ25.Text = reader.Item("Q25") '参数
                End If
                '说明
                Try
                    ' Same ten-field font layout and fallback as Q13, applied to TJ26.
                    If IsDBNull(reader.Item("Q26")) Then
                        TJ26.ForeColor = System.Drawing.Color.Black
                        TJ26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                    Else
                        If reader.Item("Q26") = "" Then
                            TJ26.ForeColor = System.Drawing.Color.Black
                            TJ26.Font = New System.Drawing.Font("宋体", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
                        Else
                            Dim sSplit() = Split(reader.Item("Q26"), ",")
                            Dim drawColor As System.Drawing.Color
                            Dim drawFamily As System.Drawing.FontFamily
                            Dim sGra As System.Drawing.GraphicsUnit
                            Dim drawStyle As System.Drawing.FontStyle
                            Dim sColor As String = sSplit(0)
                            Dim sFontFamily As String = sSplit(1)
                            Dim sFontSize As String = sSplit(2)
                            Dim sFontUnit As String = sSplit(3)
                            Dim sChar As String = sSplit(4)
                            Dim sVertical As String = sSplit(5)
                            Dim sBold As String = sSplit(6)
                            Dim sItalic As String = sSplit(7)
                            Dim sUnderline As String = sSplit(8)
                            Dim sStrikeout As String = sSplit(9)

                            drawColor = System.Drawing.ColorTranslator.FromHtml(sColor)
                            TJ26.ForeColor = drawColor
                            drawFamily = New FontFamily(sFontFamily)
                            drawStyle = FontStyle.Regular
                            If sBold = 1 Then drawStyle = drawStyle Or FontStyle.Bold
                            If sItalic = 1 Then drawStyle = drawStyle Or FontStyle.Italic
                            If sUnderline = 1 Then drawStyle = drawStyle Or FontStyle.Underline
                            If sStrikeout = 1 Then drawStyle = drawStyle Or FontStyle.Strikeout
                            sGra = sFontUnit
                            TJ26.Font = New System.Drawing.Font(drawFamily, CSng(sFontSize), drawStyle, sGra, CByte(sChar), CBool(sVertical))
                        End If
                    End If
                Catch ex As Exception
                    Exit Try
                End Try
                If IsDBNull(reader.Item("Q27")) Then
                    TJ27.Text = ""
                Else : TJ27.Text = reader.Item("Q27") '参数
                End If
                If IsDBNull(reader.Item("Q28")) Then
                    TJ28.Text = ""
                Else : TJ28.Text = reader.Item("Q28") '参数
                End If
                If IsDBNull(reader.Item("Q36")) Then
                    TJ36.Checked = False
                ElseIf reader.Item("Q36") = "0" Then
                    TJ36.Checked = True
                Else
                    TJ36.Checked = False
                End If
                If IsDBNull(reader.Item("Q37")) Then
                    TJ37.Text = ""
                Else : TJ37.Text = reader.Item("Q37") '参数
                End If
                If IsDBNull(reader.Item("Q38")) Then
                    TJ38.Text = ""
                Else : TJ38.Text = reader.Item("Q38") '参数
                End If
                If IsDBNull(reader.Item("Q39")) Then
                    TJ39.Text = ""
                Else : TJ39.Text = reader.Item("Q39") '参数
                End If
                If IsDBNull(reader.Item("Q40")) Then
                    TJ40.Text = ""
                Else : TJ40.Text = reader.Item("Q40") '参数
                End If
                If IsDBNull(reader.Item("Q41")) Then
                    TJ41.Text = ""
                Else : TJ41.Text = reader.Item("Q41") '参数
                End If
                If IsDBNull(reader.Item("Q42")) Then
                    TJ42.Checked = False
                ElseIf reader.Item("Q42") = "0" Then
                    TJ42.Checked = True
                Else
                    TJ42.Checked = False
                End If
                If IsDBNull(reader.Item("Q43")) Then
                    TJ43.Text = ""
                Else : TJ43.Text = reader.Item("Q43") '参数
                End If
                If IsDBNull(reader.Item("Q44")) Then
                    TJ44.Text = ""
                Else : TJ44.Text = reader.Item("Q44") '参数
                End If
                ' Q45 and Q35 fall back to fixed display texts when null, rather than to empty
                ' text.
                If IsDBNull(reader.Item("Q45")) Then
                    TJ45.Text = "Proportional display"
                Else : TJ45.Text = reader.Item("Q45")
                End If
                If IsDBNull(reader.Item("Q35")) Then
                    TJ35.Text = "Left"
                Else : TJ35.Text = reader.Item("Q35")
                End If
            End If
            reader.Close()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            Exit Try
        End Try
    End Sub


    ''' <summary>
    ''' Builds the Jet 4.0 OLE DB connection string for the password-protected db.mdb in the
    ''' application's startup folder. Every database routine in this class calls it before opening
    ''' its connection.
    ''' </summary>
    Public Function DB_CnStr() As String
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0" & ";Data Source=" & Application.StartupPath & "./db.mdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ''' <summary>
    ''' True where CInt can take the text: IsNumeric accepts it and it rounds, as CInt does, into the
    ''' Integer range. The numeric boxes treat any other text, such as an over-long number, as not a number.
    ''' </summary>
    Private Function FitsInteger(ByVal v As String) As Boolean
        Return IsNumeric(v) AndAlso Math.Round(CDbl(v)) >= Integer.MinValue AndAlso Math.Round(CDbl(v)) <= Integer.MaxValue
    End Function

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        ' Refuses to delete when only one award remains, so this button never empties the list.
        If ListBox1.Items.Count <= 1 Then MsgBox("Please note: at least one award must be kept!" & vbCrLf & vbCrLf & LianXi) : Exit Sub '联系信息
        Dim obj As Object
        obj = Me.ListBox1.SelectedItem
        If Not obj Is Nothing Then
            Dim index As Integer
            index = ListBox1.SelectedIndex
            If index >= 0 And index <= Me.ListBox1.Items.Count - 1 Then
                Dim conn As New OleDb.OleDbConnection
                Dim comm As OleDb.OleDbCommand
                conn.ConnectionString = DB_CnStr()
                conn.Open()
                ' Deletes by the key at the selected position, which depends on JiangXiangArr
                ' being in step with the list order.
                Dim uiSql = "delete * from jiangxiang where [q0]=" & CInt(Me.JiangXiangArr(index)) & ""
                comm = New OleDb.OleDbCommand(uiSql, conn)
                comm.ExecuteNonQuery()
                conn.Close()
                conn = Nothing
            End If
        End If
        ' Reloads and renumbers Q8 after the delete, then selects and loads the last award. This
        ' runs even when no row was deleted.
        ShowJX()
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        SetJX()
        QingChuJiang()
    End Sub
    ''' <summary>
    ''' Inserts a new award with default column values and with Q8 set to the current item count, so
    ''' it sorts after every existing row. For example, with three awards, Q8 is '3' and the new
    ''' award lands at index 3. Q9 records the current time, and ShowJX then renumbers the rows
    ''' before the new award is selected and loaded.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim conn As New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        conn.ConnectionString = DB_CnStr()
        conn.Open()
        Dim uiSql = "insert into jiangxiang(Q1,Q8,Q9,Q12,Q14,Q16,Q18,Q19,Q20,Q22,Q23,Q27,Q28,Q35,Q38,Q39,Q40,Q41,Q42,Q43,Q44) values('New awards','" & ListBox1.Items.Count & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','0','190','320','1','1','1','20','20','300','r','Center','200','200','350','r','0','220','220')"
        comm = New OleDb.OleDbCommand(uiSql, conn)
        comm.ExecuteNonQuery()
        conn.Close()
        conn = Nothing
        ShowJX()
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        SetJX()
        QingChuJiang()
    End Sub
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' Each click reloads the controls from the database for the selected award.
        SetJX()
    End Sub

End Class
