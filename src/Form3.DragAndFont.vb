' Lets the user drag labels and panels on the form at run time and save where they land, and
' change the fonts of text items and store them in the database. Every draggable control follows
' one pattern: MouseDown records the control's place and the grab point and sets that control's
' own flag, MouseMove moves it while the flag is set, and MouseUp clears the flag and saves CurrY
' and CurrX under a pair of column names. CurrX, CurrY, MousX and MousY are shared by all the
' controls. The context menu's Opening handler puts the clicked control's name in IdStr, and the
' Center and Font handlers act on that name, so Opening must run first. Font choices are turned
' into one comma-separated string and written to qnbase or jiangxiang.
Imports System.Data.OleDb
Partial Public Class Form3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' e.X and e.Y are relative to the control, so MousX and MousY hold where inside the label it
    ''' was grabbed.
    ''' </summary>
    Private Sub LZhuangTai_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseDown
        CurrX = LZhuangTai.Left
        CurrY = LZhuangTai.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_LZhuangTai = True
    End Sub

    Private Sub LZhuangTai_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseMove
        If MovBoll_LZhuangTai Then
            ' New Left is Left plus how far the cursor moved from the grab point: Left 100,
            ' grabbed at MousX 10, cursor now at e.X 25 gives 115, after which the cursor is again
            ' 10 pixels inside.
            CurrX = LZhuangTai.Left - MousX + e.X
            CurrY = LZhuangTai.Top - MousY + e.Y
            LZhuangTai.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub LZhuangTai_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LZhuangTai.MouseUp
        ' Clearing the flag first stops any later MouseMove from moving the label until the next
        ' press.
        MovBoll_LZhuangTai = False
        ' CurrX and CurrY start at the label's place on MouseDown, so a click without a move saves
        ' the place it already has.
        WeiZhiTopLeft("q86", "q87", CurrY, CurrX)
    End Sub

    Private Sub PanelButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseDown
        CurrX = PanelButton.Left
        CurrY = PanelButton.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_PanelButton = True
    End Sub

    Private Sub PanelButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseMove
        If MovBoll_PanelButton Then
            CurrX = PanelButton.Left - MousX + e.X
            CurrY = PanelButton.Top - MousY + e.Y
            PanelButton.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub PanelButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelButton.MouseUp
        MovBoll_PanelButton = False
        ' As in every drag handler here, CurrY is passed before CurrX, after the two column names.
        WeiZhiTopLeft("q61", "q62", CurrY, CurrX)
    End Sub

    ''' <summary>
    ''' Moves only while MovBoll_L25 is set, and relies on MousX and MousY having been set when L25
    ''' was pressed.
    ''' </summary>
    Private Sub L25_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseMove
        If MovBoll_L25 Then
            CurrX = L25.Left - MousX + e.X
            CurrY = L25.Top - MousY + e.Y
            L25.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L25_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseUp
        MovBoll_L25 = False
        ' The same column pair is written by the Center menu item when IdStr is "L25", so both
        ' paths store to one place.
        WeiZhiTopLeft("q28", "q29", CurrY, CurrX)
    End Sub

    ''' <summary>
    ''' Panel2 holds LPaoMaDeng, which is why EditFont looks that label up in Panel2.Controls.
    ''' </summary>
    Private Sub Panel2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        CurrX = Panel2.Left
        CurrY = Panel2.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_Panel2 = True
    End Sub

    Private Sub Panel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If MovBoll_Panel2 Then
            CurrX = Panel2.Left - MousX + e.X
            CurrY = Panel2.Top - MousY + e.Y
            Panel2.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub Panel2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        MovBoll_Panel2 = False
        WeiZhiTopLeft("q80", "q81", CurrY, CurrX)
    End Sub

    Private Sub LJXName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseDown
        CurrX = LJXName.Left
        CurrY = LJXName.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_LJXName = True
    End Sub

    Private Sub LJXName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseMove
        If MovBoll_LJXName Then
            CurrX = LJXName.Left - MousX + e.X
            CurrY = LJXName.Top - MousY + e.Y
            LJXName.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub LJXName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJXName.MouseUp
        MovBoll_LJXName = False
        ' Besides saving to the database, the new place is cached as strings in the arrays at
        ' index YiChouWanJiangId, so the cache matches what was saved.
        WeiZhiJiangTopLeft("q14", "q15", CurrY, CurrX)
        JiangXiangNameTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangNameLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub

    Private Sub LJPName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseDown
        CurrX = LJPName.Left
        CurrY = LJPName.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_LJPName = True
    End Sub

    Private Sub LJPName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseMove
        If MovBoll_LJPName Then
            CurrX = LJPName.Left - MousX + e.X
            CurrY = LJPName.Top - MousY + e.Y
            LJPName.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub LJPName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPName.MouseUp
        MovBoll_LJPName = False
        ' Same pattern as LJXName, with its own column pair and its own cached top and left
        ' arrays.
        WeiZhiJiangTopLeft("q27", "q28", CurrY, CurrX)
        JiangXiangJPNameTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangJPNameLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub

    Private Sub LJPImg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseDown
        CurrX = LJPImg.Left
        CurrY = LJPImg.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_LJPImg = True
    End Sub

    Private Sub LJPImg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseMove
        If MovBoll_LJPImg Then
            CurrX = LJPImg.Left - MousX + e.X
            CurrY = LJPImg.Top - MousY + e.Y
            LJPImg.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub LJPImg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LJPImg.MouseUp
        MovBoll_LJPImg = False
        ' The image label's place is saved through the same per-item path and cached at
        ' YiChouWanJiangId.
        WeiZhiJiangTopLeft("q40", "q41", CurrY, CurrX)
        JiangXiangJPImgTopArr(YiChouWanJiangId) = CurrY.ToString
        JiangXiangJPImgLeftArr(YiChouWanJiangId) = CurrX.ToString
    End Sub

    Private Sub PLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseDown
        CurrX = PLogo.Left
        CurrY = PLogo.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_PLogo = True
    End Sub

    Private Sub PLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseMove
        If MovBoll_PLogo Then
            CurrX = PLogo.Left - MousX + e.X
            CurrY = PLogo.Top - MousY + e.Y
            PLogo.Location = New System.Drawing.Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub PLogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseUp
        MovBoll_PLogo = False
        ' The logo panel's place goes through WeiZhiTopLeft, like the other controls that are not
        ' per-item.
        WeiZhiTopLeft("q125", "q126", CurrY, CurrX)
    End Sub

    Private Sub ToolStripMenuItemCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCenter.Click


        ' A name with no underscore gives a one-element array, so Posi(0) is then the whole name;
        ' "JX_3" gives "JX".
        Dim Posi() As Object = Split(IdStr, "_")

        If Posi(0) = "JX" Or Posi(0) = "JXIMG" Then
            ' Per-item labels are centred through IsJXTopLeftCenter over Panel1's controls; the
            ' top in LinShiJXTop is saved with an empty string for the left, and the cached left
            ' entry is cleared.
            IsJXTopLeftCenter(Panel1.Controls) : WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop, "") : JiangXiangTxtLeftArr(YiChouWanJiangId) = ""
        Else
            ' The division gives a Double that is rounded to even when assigned: form width 801
            ' and control 200 give 300.5, stored as 300.
            Me.Controls(IdStr).Left = (Me.Width - Me.Controls(IdStr).Width) / 2
        End If

        ' Only Top is passed here, with an empty string for the left; for the three per-item
        ' labels the new top and left are also copied into their cached arrays.
        If IdStr = "L20" Then WeiZhiTopLeft("q23", "q24", Me.Controls(IdStr).Top, "")
        If IdStr = "L25" Then WeiZhiTopLeft("q28", "q29", Me.Controls(IdStr).Top, "")
        If IdStr = "LZhuangTai" Then WeiZhiTopLeft("q86", "q87", Me.Controls(IdStr).Top, "")
        If IdStr = "PLogo" Then WeiZhiTopLeft("q125", "q126", Me.Controls(IdStr).Top, "")
        If IdStr = "PanelButton" Then WeiZhiTopLeft("q61", "q62", Me.Controls(IdStr).Top, "")
        If IdStr = "LJXName" Then WeiZhiJiangTopLeft("q14", "q15", Me.Controls(IdStr).Top, "") : JiangXiangNameTopArr(YiChouWanJiangId) = Me.Controls(IdStr).Top.ToString : JiangXiangNameLeftArr(YiChouWanJiangId) = Me.Controls(IdStr).Left.ToString
        If IdStr = "LJPName" Then WeiZhiJiangTopLeft("q27", "q28", Me.Controls(IdStr).Top, "") : JiangXiangJPNameTopArr(YiChouWanJiangId) = Me.Controls(IdStr).Top.ToString : JiangXiangJPNameLeftArr(YiChouWanJiangId) = Me.Controls(IdStr).Left.ToString
        If IdStr = "LJPImg" Then WeiZhiJiangTopLeft("q40", "q41", Me.Controls(IdStr).Top, "") : JiangXiangJPImgTopArr(YiChouWanJiangId) = Me.Controls(IdStr).Top.ToString : JiangXiangJPImgLeftArr(YiChouWanJiangId) = Me.Controls(IdStr).Left.ToString
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' sender is the ContextMenuStrip, and SourceControl is the control it was opened on; IdStr
        ' keeps that name for the click handlers that follow.
        IdStr = sender.SourceControl.Name
        Dim Posi() As Object = Split(IdStr, "_")
        ' Font is hidden for image and panel items, which have no text to restyle.
        If IdStr = "PanelButton" Or IdStr = "PLogo" Or IdStr = "LJPImg" Or Posi(0) = "JXIMG" Or IdStr = "Panel1" Then
            ToolStripMenuItemFont.Visible = False
        Else
            ToolStripMenuItemFont.Visible = True
        End If

        ' Centering is not offered for LPaoMaDeng or Panel1.
        If IdStr = "LPaoMaDeng" Or IdStr = "Panel1" Then
            ToolStripMenuItemCenter.Visible = False
        Else
            ToolStripMenuItemCenter.Visible = True
        End If


        ' The Auto item is shown only for per-item labels and images, whose names start with "JX_"
        ' or "JXIMG_".
        If Posi(0) = "JX" Or Posi(0) = "JXIMG" Then
            ToolStripMenuItemAuto.Visible = True
        Else
            ToolStripMenuItemAuto.Visible = False
        End If

        If IdStr = "Panel1" Then
            ToolStripMenuItemMainAuto.Visible = True
        Else
            ToolStripMenuItemMainAuto.Visible = False
        End If

        ' Hide is offered for every single control except the per-item ones and Panel1.
        If Posi(0) = "JX" Or Posi(0) = "JXIMG" Or IdStr = "Panel1" Then
            ToolStripMenuItemHide.Visible = False
        Else
            ToolStripMenuItemHide.Visible = True
        End If
    End Sub

    Private Sub ToolStripMenuItemFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFont.Click

        Dim Posi() As Object = Split(IdStr, "_")
        ' Each fixed label maps to its own qnbase column; LJXName and LJPName go to EditJXFont and
        ' so to the jiangxiang table.
        If IdStr = "L20" Then EditFont("q21")
        If IdStr = "L25" Then EditFont("q26")
        If IdStr = "LZhuangTai" Then EditFont("q83")
        If IdStr = "LPaoMaDeng" Then EditFont("q77")
        If IdStr = "LJXName" Then EditJXFont("q13")
        If IdStr = "LJPName" Then EditJXFont("q26")
        ' For a "JX_" label, the font is chosen once and copied to all visible per-item labels
        ' before JXAddAuto runs.
        If Posi(0) = "JX" Then IsJXTopLeftFont(Panel1.Controls) : JXAddAuto()

    End Sub


    Public Sub EditFont(ByVal Qid As String)
        Try
            If IdStr = "LPaoMaDeng" Then
                ' LPaoMaDeng sits inside Panel2, so it is found in Panel2.Controls; all other
                ' names are looked up on the form.
                Me.FontDialog1.Font = Panel2.Controls(IdStr).Font
                Me.FontDialog1.Color = Panel2.Controls(IdStr).ForeColor
            Else
                Me.FontDialog1.Font = Me.Controls(IdStr).Font
                Me.FontDialog1.Color = Me.Controls(IdStr).ForeColor
            End If
            ' The dialog result is not checked; on Cancel the dialog keeps the preloaded font and
            ' color, so those are applied and written back unchanged.
            Me.FontDialog1.ShowDialog()
            Dim DB_CN As New OleDbConnection
            DB_CN.ConnectionString = DB_CnStr()
            DB_CN.Open()
            If IdStr = "LPaoMaDeng" Then
                Panel2.Controls(IdStr).Font = FontDialog1.Font
                Panel2.Controls(IdStr).ForeColor = FontDialog1.Color
            Else
                Me.Controls(IdStr).Font = FontDialog1.Font
                Me.Controls(IdStr).ForeColor = FontDialog1.Color
            End If
            ' Color.ToString gives "Color [Red]", reduced here to "Red"; a color with no name
            ' gives its A, R, G and B fields, which themselves contain commas.
            Dim txt As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            ' Font.ToString looks like "[Font: Name=..., Size=42, Units=3, GdiCharSet=134,
            ' GdiVerticalFont=False]"; removing the brackets and splitting on commas gives five
            ' "key=value" parts.
            Dim D_Font() As Object = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim Bzhi() As Object
            For i = LBound(D_Font) To UBound(D_Font)
                Bzhi = Split(D_Font(i), "=")
                ' Only the value after "=" is kept, with True and False as 1 and 0, so the example
                ' adds ",...,42,3,134,0" after the color.
                txt = txt & "," & Replace(Replace(Bzhi(1), "True", "1"), "False", "0")
            Next

            ' Bold, italic, underline and strikeout follow as 1 or 0 in that order, so a named
            ' color gives ten fields in all.
            If FontDialog1.Font.Bold Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Italic Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Underline Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Strikeout Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If

            Dim DB_CMD As OleDbCommand
            ' The column name is joined into the SQL text, while the font string goes in as the
            ' one positional "?" parameter; only the row with q0 = 1 is changed.
            Dim DB_CmdStr As String = "update qnbase set [" & Qid & "]=? where [q0]=1"
            DB_CMD = New OleDbCommand(DB_CmdStr, DB_CN)
            DB_CMD.Parameters.AddWithValue("?", txt)
            DB_CMD.ExecuteNonQuery()
            DB_CN.Close()
            DB_CN = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Public Sub EditJXFont(ByVal Qid As String)
        Try
            ' Unlike EditFont, the label is always looked up on the form itself.
            Me.FontDialog1.Font = Me.Controls(IdStr).Font
            Me.FontDialog1.Color = Me.Controls(IdStr).ForeColor
            Me.FontDialog1.ShowDialog()
            Dim DB_CN As New OleDbConnection
            DB_CN.ConnectionString = DB_CnStr()
            DB_CN.Open()
            Me.Controls(IdStr).Font = FontDialog1.Font
            Me.Controls(IdStr).ForeColor = FontDialog1.Color
            Dim txt As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
            Dim D_Font() As Object = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim Bzhi() As Object
            For i = LBound(D_Font) To UBound(D_Font)
                Bzhi = Split(D_Font(i), "=")
                txt = txt & "," & Replace(Replace(Bzhi(1), "True", "1"), "False", "0")
            Next

            If FontDialog1.Font.Bold Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Italic Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Underline Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If
            If FontDialog1.Font.Strikeout Then
                txt = txt & ",1"
            Else
                txt = txt & ",0"
            End If

            Dim DB_CMD As OleDbCommand
            ' The row is chosen by YiChouWanJiang joined into the SQL, while the cached arrays
            ' below are indexed by YiChouWanJiangId.
            Dim DB_CmdStr As String = "update jiangxiang set [" & Qid & "]=? where [q0]=" & YiChouWanJiang & ""
            DB_CMD = New OleDbCommand(DB_CmdStr, DB_CN)
            DB_CMD.Parameters.AddWithValue("?", txt)
            DB_CMD.ExecuteNonQuery()
            DB_CN.Close()
            DB_CN = Nothing
            ' The saved string is cached for the item so the arrays match the jiangxiang row.
            If IdStr = "LJXName" Then JiangXiangNameFontArr(YiChouWanJiangId) = txt
            If IdStr = "LJPName" Then JiangXiangJPNameFontArr(YiChouWanJiangId) = txt
        Catch ex As Exception
        End Try
    End Sub
    '修改讲项字
    Public Sub IsJXTopLeftFont(ByVal objs As Control.ControlCollection)
        Try
            ' Starting values in case no label named "JXa" is found by the first loop.
            Dim tmpFont As New Font("宋体", 42, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, 134, False) '讲项字
            Dim tmpColor As Color
            Dim tmpWidth As Integer
            Dim tmpheight As Integer
            ' The first loop finds the label named "JXa", lets the user pick its font and color,
            ' and saves them to column q21 of the current jiangxiang row.
            For Each Ctrl As Control In objs

                If TypeOf Ctrl Is Label Then
                    If Ctrl.Name = "JXa" Then
                        Me.FontDialog1.Font = Ctrl.Font
                        Me.FontDialog1.Color = Ctrl.ForeColor
                        Me.FontDialog1.ShowDialog()
                        Dim DB_CN As New OleDbConnection
                        DB_CN.ConnectionString = DB_CnStr()
                        DB_CN.Open()
                        Ctrl.Font = FontDialog1.Font
                        Ctrl.ForeColor = FontDialog1.Color
                        ' The chosen font and color are kept both in the locals used by the second
                        ' loop and in JXTxtFont and JXTxtColor.
                        tmpFont = FontDialog1.Font
                        JXTxtFont = FontDialog1.Font
                        tmpColor = FontDialog1.Color
                        JXTxtColor = FontDialog1.Color
                        ' Width and height are read after the new font is applied, so the copies
                        ' get the label's size at that point.
                        tmpWidth = Ctrl.Width
                        tmpheight = Ctrl.Height
                        Dim txt As String = Replace(Replace(FontDialog1.Color.ToString, "Color [", ""), "]", "")
                        Dim D_Font() As Object = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
                        Dim Bzhi() As Object
                        For i = LBound(D_Font) To UBound(D_Font)
                            Bzhi = Split(D_Font(i), "=")
                            txt = txt & "," & Replace(Replace(Bzhi(1), "True", "1"), "False", "0")
                        Next

                        If FontDialog1.Font.Bold Then
                            txt = txt & ",1"
                        Else
                            txt = txt & ",0"
                        End If
                        If FontDialog1.Font.Italic Then
                            txt = txt & ",1"
                        Else
                            txt = txt & ",0"
                        End If
                        If FontDialog1.Font.Underline Then
                            txt = txt & ",1"
                        Else
                            txt = txt & ",0"
                        End If
                        If FontDialog1.Font.Strikeout Then
                            txt = txt & ",1"
                        Else
                            txt = txt & ",0"
                        End If
                        Dim DB_CMD As OleDbCommand
                        Dim DB_CmdStr As String = "update jiangxiang set [q21]=? where [q0]=" & YiChouWanJiang & ""
                        DB_CMD = New OleDbCommand(DB_CmdStr, DB_CN)
                        DB_CMD.Parameters.AddWithValue("?", txt)
                        DB_CMD.ExecuteNonQuery()
                        DB_CN.Close()
                        DB_CN = Nothing
                        JiangXiangTxtFontArr(YiChouWanJiangId) = txt
                        ' Only the first "JXa" label is edited.
                        Exit For
                    End If
                End If
            Next


            ' The second loop copies the font, color and size to labels named "JX_n" with n below
            ' MeiPingXianShi: with 4, "JX_0" to "JX_3" change and "JX_4" does not; "JXa" itself
            ' splits to "JXa" and is skipped.
            For Each Ctrl As Control In objs
                If TypeOf Ctrl Is Label Then
                    Dim Posi() As Object = Split(Ctrl.Name, "_")
                    If Posi(0) = "JX" AndAlso Posi(1) < MeiPingXianShi Then
                        Ctrl.Font = tmpFont
                        Ctrl.ForeColor = tmpColor
                        Ctrl.Width = tmpWidth
                        Ctrl.Height = tmpheight
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
