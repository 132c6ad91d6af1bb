' Lays out, hides and resets the elements of the display form, and saves those changes to the
' database. JXAddAuto fills Panel1 with a grid of cells named "JX_n" (labels) and, in picture
' mode, "JXIMG_n" (picture boxes), and IsJXTopLeftCenter then centres that grid horizontally. The
' context-menu handlers act on the control named in IdStr. Form-wide flags go to the qnbase row
' with q0=1, and per-row values go to the jiangxiang row whose q0 equals YiChouWanJiang.
' ToolStripMenuItemAuto_Click runs the full sequence: clamp the settings, rebuild the grid,
' recentre it, then save the top.
Imports System.Data.OleDb

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

#Region "简单通用设置"
#Region "自动排列"
    ''' <summary>
    ''' Moves each grid cell to its centred column and keeps its current Top. The column is the
    ''' index after "_" Mod LieShu. Example: Me.Width 1000, cell width 200, JXTxtJianLeft 20 and
    ''' LieShu 3 give a grid width of 3*220-20=640, so JXTxtLeft=(1000-640)/2=180, and cell 4
    ''' (column 1) lands at x=400.
    ''' </summary>
    Sub IsJXTopLeftCenter(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        Try
            For Each obj As Control In objs
                If TypeOf obj Is Label Then
                    Dim Arr() As Object = Split(obj.Name, "_")
                    ' AndAlso keeps Arr(1) from being read unless the prefix matches, so the
                    ' hidden "JXa" measuring label is skipped. Only indexes below MeiPingXianShi
                    ' are moved.
                    If Arr(0) = "JX" AndAlso Arr(1) < MeiPingXianShi Then
                        '正文
                        If WenOrImg = True Then
                            JXTxtLeft = (Me.Width - ((obj.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                            obj.Location = New Point(JXTxtLeft + (CInt(Arr(1)) Mod LieShu) * (JXTxtJianLeft + obj.Width), obj.Top) '横向上下文字
                            ' Cell 0 records the grid's top and start so that the caller can save
                            ' them after arranging.
                            If CInt(Arr(1)) = 0 Then
                                LinShiJXTop = obj.Top
                                LinShiJXLeft = JXTxtLeft
                            End If
                        Else
                            ' In picture mode a label is not centred from its own width. It sits
                            ' in its picture's column, shifted by half the width difference. It
                            ' uses the JXTxtLeft that was last computed from a picture and
                            ' LinShiJXIMGWidth, which JXAddAuto set.
                            obj.Location = New Point(JXTxtLeft + (CInt(Arr(1)) Mod LieShu) * (JXTxtJianLeft + LinShiJXIMGWidth) + (LinShiJXIMGWidth - obj.Width) / 2, obj.Top) '文字及图片横向上下
                        End If
                    End If
                End If
                ' The label test above has already run for this control. This second test only
                ' matches picture boxes, and only in picture mode.
                If WenOrImg = False And TypeOf obj Is PictureBox Then '图片
                    Dim Pic As PictureBox = obj
                    Dim Arr() As Object = Split(obj.Name, "_")
                    If Arr(0) = "JXIMG" AndAlso Arr(1) < MeiPingXianShi Then
                        ' The formula is the same as the text one but uses the picture width.
                        ' Because JXAddAuto adds each picture before its label, the label in the
                        ' same cell reuses the JXTxtLeft computed here.
                        JXTxtLeft = (Me.Width - ((Pic.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                        Pic.Location = New Point(JXTxtLeft + (CInt(Arr(1)) Mod LieShu) * (JXTxtJianLeft + Pic.Width), Pic.Top) '横向上下图片
                        If CInt(Arr(1)) = 0 Then
                            LinShiJXTop = Pic.Top
                            LinShiJXLeft = JXTxtLeft
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            '没有控件
        End Try
    End Sub
#End Region

#Region "获奖者隐藏"
    ''' <summary>
    ''' Timer2 is paused while the pointer rests on LPaoMaDeng, and MouseLeave turns it back on.
    ''' </summary>
    Private Sub LPaoMaDeng_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPaoMaDeng.MouseHover
        Timer2.Enabled = False
    End Sub

    Private Sub LPaoMaDeng_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPaoMaDeng.MouseLeave
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides the control named in IdStr for this session. Only the names tested below also have
    ''' their hidden flag saved: form-level ones through EditHide, and per-row ones through
    ''' EditJXHide. Any other name in IdStr must exist in Me.Controls, or setting Visible fails.
    ''' </summary>
    Private Sub ToolStripMenuItemHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHide.Click
        ' LPaoMaDeng is hidden by hiding its container Panel2, not the label itself.
        If IdStr = "LPaoMaDeng" Then
            EditHide("q76")
            Panel2.Visible = False
        Else
            Me.Controls(IdStr).Visible = False
        End If
        If IdStr = "L20" Then
            EditHide("q146")
        End If
        If IdStr = "L25" Then
            EditHide("q147")
        End If

        If IdStr = "LZhuangTai" Then
            EditHide("q82")
        End If
        If IdStr = "PLogo" Then
            EditHide("q121")
        End If
        If IdStr = "PanelButton" Then
            EditHide("q57")
        End If
        '获奖者名称隐藏
        If IdStr = "LJXName" Then
            EditJXHide("q12")
        End If
        '获奖者片名名称隐藏
        If IdStr = "LJPName" Then
            EditJXHide("q24")
        End If
        '获奖者片名图片隐藏
        If IdStr = "LJPImg" Then
            EditJXHide("q36")
        End If
    End Sub

    ''' <summary>
    ''' Sets the given column of the qnbase row with q0=1 to '1', using a connection that it opens
    ''' and closes itself. Qid is placed inside brackets in the SQL text, so it must be a column
    ''' name.
    ''' </summary>
    Public Sub EditHide(ByVal Qid As String)
        Dim oleCnc As New OleDbConnection
        oleCnc.ConnectionString = DB_CnStr()
        oleCnc.Open()
        Dim cmd As OleDbCommand
        Dim s As String = "update qnbase set [" & Qid & "]='1' where [q0]=1"
        cmd = New OleDbCommand(s, oleCnc)
        cmd.ExecuteNonQuery()
        oleCnc.Close()
        oleCnc = Nothing
    End Sub
    ''' <summary>
    ''' Works the same way as EditHide, but in jiangxiang. Only the row whose q0 equals
    ''' YiChouWanJiang is flagged, so the hide applies to the current row alone.
    ''' </summary>
    Public Sub EditJXHide(ByVal Qid As String)
        Dim oleCnc As New OleDbConnection
        oleCnc.ConnectionString = DB_CnStr()
        oleCnc.Open()
        Dim cmd As OleDbCommand
        Dim s As String = "update jiangxiang set [" & Qid & "]='1' where [q0]=" & YiChouWanJiang & ""
        cmd = New OleDbCommand(s, oleCnc)
        cmd.ExecuteNonQuery()
        oleCnc.Close()
        oleCnc = Nothing
    End Sub
#End Region

#Region "重置到初始状态又显示"
    ''' <summary>
    ''' Grid cells (prefix JX or JXIMG) get their spacing, sizes and LieShu refitted to Panel1; the
    ''' adjusted values are saved, and the grid is rebuilt and recentred. Any other control is just
    ''' centred horizontally.
    ''' </summary>
    Private Sub ToolStripMenuItemAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAuto.Click
        Dim Arr() As Object = Split(IdStr, "_")
        If Arr(0) = "JX" Or Arr(0) = "JXIMG" Then
            '手动时自动求证列数
            If CInt(LieShuArr(YiChouWanJiangId)) > CInt(MeiPingXianShiArr(YiChouWanJiangId)) Then
                LieShuArr(YiChouWanJiangId) = MeiPingXianShiArr(YiChouWanJiangId)
                LieShu = MeiPingXianShiArr(YiChouWanJiangId)
                '求证数据库
                EditJXAuto("q20", LieShu)
            End If
            '力求正文
            Dim TxtObj As New Label
            ' This hidden auto-sized label holds the longest text plus two spaces, and its Width
            ' and Height serve below as the text cell size. JXAddAuto's Controls.Clear removes it
            ' again.
            TxtObj.Name = "LinShiTextBox_1"
            TxtObj.Font = JXTxtFont
            TxtObj.Text = MaxLenJiangStr & Space(2)
            TxtObj.AutoSize = True
            TxtObj.Visible = False
            Panel1.Controls.Add(TxtObj)
            '求证横坐标、纵坐标数据库
            If IsDBNull(JiangXiangTxtJianLeftArr(YiChouWanJiangId)) Then
                JXTxtJianLeft = 20
            Else
                If JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "" Then
                    JXTxtJianLeft = 20
                Else
                    JXTxtJianLeft = JiangXiangTxtJianLeftArr(YiChouWanJiangId)
                End If
            End If
            If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) Then
                JiangXiangImgWidthArr(YiChouWanJiangId) = "220"
            Else
                If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                    JiangXiangImgWidthArr(YiChouWanJiangId) = "220"
                End If
            End If
            If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) Then
                JiangXiangImgHeightArr(YiChouWanJiangId) = "220"
            ElseIf JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                JiangXiangImgHeightArr(YiChouWanJiangId) = "220"
            End If
            If WenOrImg = True Then
                '文字
                '一行放不下，计算可以放几行，如过超过了，算调小
                '判断数据库的值
                If LieShuArr(YiChouWanJiangId) * (TxtObj.Width + JXTxtJianLeft) > Panel1.Width Then
                    LieShuArr(YiChouWanJiangId) = (Panel1.Width \ (TxtObj.Width + 20)).ToString
                    LieShu = LieShuArr(YiChouWanJiangId)
                    JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "20"
                    JXTxtJianLeft = 20
                    EditJXAuto("q23", JXTxtJianLeft)
                    EditJXAuto("q20", LieShu)
                End If
            Else
                '图文
                '求行数大于行数，行数大于显示页面直接行为1
                If LieShuArr(YiChouWanJiangId) * (JiangXiangImgWidthArr(YiChouWanJiangId) + JXTxtJianLeft) > Panel1.Width Then
                    JiangXiangImgWidthArr(YiChouWanJiangId) = ((Panel1.Width \ LieShuArr(YiChouWanJiangId)) - 20).ToString
                    JiangXiangTxtJianLeftArr(YiChouWanJiangId) = "20"
                    JXTxtJianLeft = 20
                    EditJXAuto("q43", JiangXiangImgWidthArr(YiChouWanJiangId))
                    EditJXAuto("q23", JXTxtJianLeft)
                End If
                Dim H As Integer '行数
                ' H is the row count rounded up. For example, 10 cells over 4 columns give 2.5≠2,
                ' so H=3, while 8 over 4 give exactly 2.
                If MeiPingXianShiArr(YiChouWanJiangId) / LieShu = MeiPingXianShiArr(YiChouWanJiangId) \ LieShu Then
                    H = MeiPingXianShiArr(YiChouWanJiangId) \ LieShu
                Else
                    H = (MeiPingXianShiArr(YiChouWanJiangId) \ LieShu) + 1
                End If
                ' If H rows of picture, label and vertical gap exceed Panel1.Height minus JXTxtTop
                ' and 85, the picture height is cut to fit. Example: height 800, JXTxtTop 100, H 3
                ' and label 30 give (615\3)-30-20=155.
                If H * (JiangXiangImgHeightArr(YiChouWanJiangId) + TxtObj.Height + JXTxtJianTop) > (Panel1.Height - JXTxtTop - 85) Then
                    JiangXiangImgHeightArr(YiChouWanJiangId) = ((Panel1.Height - JXTxtTop - 85) \ H - TxtObj.Height - 20).ToString
                    JiangXiangTxtJianTopArr(YiChouWanJiangId) = "20"
                    JXTxtJianTop = 20
                    EditJXAuto("q44", JiangXiangImgHeightArr(YiChouWanJiangId))
                    EditJXAuto("q22", JXTxtJianTop)
                End If
            End If
            '调用增加控件，暂时一共排列，判断横坐标
            JXAddAuto()
            '执行展示布局
            IsJXTopLeftCenter(Panel1.Controls)
            '位置移动一遍，与名称同理
            WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop, "")
            JiangXiangTxtLeftArr(YiChouWanJiangId) = ""
        Else
            ' For example, a form 1000 wide and a control 300 wide give Left 350.
            Me.Controls(IdStr).Left = (Me.Width - Me.Controls(IdStr).Width) / 2
        End If
    End Sub
    ''' <summary>
    ''' Writes QVal into the given column of the current jiangxiang row as an OleDb "?" parameter. A
    ''' Nothing value is sent as an empty string.
    ''' </summary>
    Public Sub EditJXAuto(ByVal Qid As String, ByVal QVal As String)
        Dim oleCnc As New OleDbConnection
        oleCnc.ConnectionString = DB_CnStr()
        oleCnc.Open()
        Dim cmd As OleDbCommand
        Dim s As String = "update jiangxiang set [" & Qid & "]=? where [q0]=" & YiChouWanJiang & ""
        cmd = New OleDbCommand(s, oleCnc)
        cmd.Parameters.AddWithValue("@QVal", If(QVal, ""))
        cmd.ExecuteNonQuery()
        oleCnc.Close()
        oleCnc = Nothing
    End Sub
    ''' <summary>
    ''' Clears Panel1 and rebuilds it. First comes the hidden "JXa" measuring label, then
    ''' MeiPingXianShi cells in row-major order, with k as the column and ii as the row, wrapping
    ''' after LieShu columns. Each cell shows a random entry from ChouJiangMingDanArr and gets
    ''' ContextMenuStrip1 and the JX_Mouse drag handlers.
    ''' </summary>
    Sub JXAddAuto()
        Dim ii As Integer = 0
        Dim i, k As Integer
        Dim SuiJi As Integer
        k = 0
        Panel1.Controls.Clear()
        If WenOrImg = True Then
            '文字不能换行，扩展
            Dim TxtObj As New Label
            TxtObj.Name = "JXa"
            TxtObj.ForeColor = JXTxtColor
            TxtObj.Font = JXTxtFont
            TxtObj.Text = MaxLenJiangStr & Space(2)
            TxtObj.AutoSize = True '自动大小
            TxtObj.Visible = False
            Panel1.Controls.Add(TxtObj)
            For i = 0 To MeiPingXianShi - 1
                Dim TxtObj1 As New Label  '一次只添加一个，故所有的label等于一个临时的label
                TxtObj1.Name = "JX_" & i
                TxtObj1.ForeColor = JXTxtColor
                TxtObj1.Font = JXTxtFont
                TxtObj1.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                TxtObj1.AutoSize = False
                TxtObj1.Width = TxtObj.Width
                TxtObj1.Height = TxtObj.Height
                TxtObj1.ContextMenuStrip = ContextMenuStrip1
                ' A stored alignment of "Left", "Right" or "Center" chooses the text alignment.
                ' DBNull or any other value gives MiddleLeft.
                If IsDBNull(JiangXiangTxtAgentArr(YiChouWanJiangId)) Then
                    TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                Else
                    If JiangXiangTxtAgentArr(YiChouWanJiangId) = "Left" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAgentArr(YiChouWanJiangId) = "Right" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                    ElseIf JiangXiangTxtAgentArr(YiChouWanJiangId) = "Center" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Else
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    End If
                End If
                ' While JXTxtLeft still holds 999999999, the centred start is computed from the
                ' first cell. Every later cell reuses it.
                If JXTxtLeft = 999999999 Then
                    JXTxtLeft = (Me.Width - ((TxtObj.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                End If
                ' Example: JXTxtLeft 180, gap 20, width 200, JXTxtTop 100, JXTxtJianTop 10 and
                ' height 30. With LieShu 3, cell 4 has k=1 and ii=1, so it is placed at (400,
                ' 140).
                TxtObj1.Location = New Point(JXTxtLeft + k * (JXTxtJianLeft + TxtObj.Width), JXTxtTop + ii * (JXTxtJianTop + TxtObj.Height))
                TxtObj1.BackColor = Color.Transparent
                AddHandler TxtObj1.MouseDown, AddressOf Me.JX_MouseDown
                AddHandler TxtObj1.MouseMove, AddressOf Me.JX_MouseMove
                AddHandler TxtObj1.MouseUp, AddressOf Me.JX_MouseUp
                Panel1.Controls.Add(TxtObj1)
                ' k is set to -1 so that the k += 1 below starts the next row at column 0.
                If k = LieShu - 1 Then
                    k = -1
                    ii += 1
                End If
                k += 1
            Next
        Else
            Dim TxtObj As New Label
            TxtObj.Name = "JXa"
            TxtObj.ForeColor = JXTxtColor
            TxtObj.Font = JXTxtFont
            TxtObj.Text = MaxLenJiangStr & Space(2)
            TxtObj.AutoSize = True '自动大小
            TxtObj.Visible = False
            Panel1.Controls.Add(TxtObj)
            For i = 0 To MeiPingXianShi - 1
                Dim TxtObj1 As New Label
                Dim PicObj As New PictureBox
                TxtObj1.Name = "JX_" & i
                PicObj.Name = "JXIMG_" & i
                TxtObj1.ForeColor = JXTxtColor
                TxtObj1.Font = JXTxtFont
                ' SuiJi is kept so that the name and the image come from the same index of
                ' ChouJiangMingDanArr and ChouJiangMingDanIMGArr.
                SuiJi = Int(Rnd() * UBound(ChouJiangMingDanArr))
                TxtObj1.Text = ChouJiangMingDanArr(SuiJi)
                TxtObj1.AutoSize = False
                TxtObj1.Width = TxtObj.Width
                TxtObj1.Height = TxtObj.Height
                TxtObj1.ContextMenuStrip = ContextMenuStrip1
                If IsDBNull(JiangXiangTxtAgentArr(YiChouWanJiangId)) Then
                    TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                Else
                    If JiangXiangTxtAgentArr(YiChouWanJiangId) = "Left" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    ElseIf JiangXiangTxtAgentArr(YiChouWanJiangId) = "Right" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                    ElseIf JiangXiangTxtAgentArr(YiChouWanJiangId) = "Center" Then
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Else
                        TxtObj1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                    End If
                End If
                Dim SourceImage As Image
                Dim TempImage As Image
                Try
                    ' The stored path is appended directly to StartupPath. If loading fails,
                    ' images/error.png is tried, and if that also fails the picture stays empty.
                    SourceImage = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(SuiJi))
                    TempImage = New Bitmap(SourceImage) '这样加载不会把图片占用
                    SourceImage.Dispose()
                    PicObj.Image = TempImage
                Catch ex As Exception
                    Try
                        PicObj.Image = Image.FromFile(Application.StartupPath & "/" & "images/error.png")
                    Catch ex1 As Exception
                    End Try
                End Try
                ' An empty or DBNull width or height gives 220; otherwise the stored string is
                ' converted to the size.
                If IsDBNull(JiangXiangImgWidthArr(YiChouWanJiangId)) Then
                    PicObj.Width = 220
                Else
                    If JiangXiangImgWidthArr(YiChouWanJiangId) = "" Then
                        PicObj.Width = 220
                    Else
                        PicObj.Width = JiangXiangImgWidthArr(YiChouWanJiangId)
                    End If
                End If
                If IsDBNull(JiangXiangImgHeightArr(YiChouWanJiangId)) Then
                    PicObj.Height = 220
                Else
                    If JiangXiangImgHeightArr(YiChouWanJiangId) = "" Then
                        PicObj.Height = 220
                    Else
                        PicObj.Height = JiangXiangImgHeightArr(YiChouWanJiangId)
                    End If
                End If
                ' The last cell's picture size is kept so that IsJXTopLeftCenter can place labels
                ' under pictures.
                LinShiJXIMGWidth = PicObj.Width
                LinShiJXIMGHeight = PicObj.Height
                If JXTxtLeft = 999999999 Then
                    JXTxtLeft = (Me.Width - ((PicObj.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                End If
                '手动图片位置
                '名称
                If JiangXiangImgXianShiNameArr(YiChouWanJiangId) = "0" Then
                    PicObj.Location = New Point(JXTxtLeft + k * (JXTxtJianLeft + PicObj.Width), JXTxtTop + ii * (JXTxtJianTop + PicObj.Height + TxtObj.Height))
                    TxtObj1.Location = New Point(JXTxtLeft + k * (JXTxtJianLeft + PicObj.Width) + (PicObj.Width - TxtObj.Width) / 2, JXTxtTop + ii * (JXTxtJianTop + PicObj.Height + TxtObj.Height) + PicObj.Height)
                Else
                    PicObj.Location = New Point(JXTxtLeft + k * (JXTxtJianLeft + PicObj.Width), JXTxtTop + ii * (JXTxtJianTop + PicObj.Height))
                    TxtObj1.Visible = False
                End If
                TxtObj1.BackColor = Color.Transparent
                PicObj.BackColor = Color.Transparent
                PicObj.ContextMenuStrip = ContextMenuStrip1

                ' The stored mode strings map to a SizeMode, and DBNull or any unknown value gives
                ' Zoom.
                If IsDBNull(JiangXiangImgFangShiArr(YiChouWanJiangId)) Then
                    PicObj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
                Else
                    If JiangXiangImgFangShiArr(YiChouWanJiangId) = "Fixed size" Then
                        PicObj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                    ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "Original image cutting" Then
                        PicObj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
                    ElseIf JiangXiangImgFangShiArr(YiChouWanJiangId) = "Center cut" Then
                        PicObj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
                    Else
                        PicObj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
                    End If
                End If
                AddHandler PicObj.MouseDown, AddressOf Me.JX_MouseDown
                AddHandler PicObj.MouseMove, AddressOf Me.JX_MouseMove
                AddHandler PicObj.MouseUp, AddressOf Me.JX_MouseUp
                ' The picture is added before its label, which is the order IsJXTopLeftCenter
                ' relies on.
                Panel1.Controls.Add(PicObj)
                AddHandler TxtObj1.MouseDown, AddressOf Me.JX_MouseDown
                AddHandler TxtObj1.MouseMove, AddressOf Me.JX_MouseMove
                AddHandler TxtObj1.MouseUp, AddressOf Me.JX_MouseUp
                Panel1.Controls.Add(TxtObj1)
                If k = LieShu - 1 Then
                    k = -1
                    ii += 1
                End If
                k += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Puts each fixed element back at a hard-coded default position and passes the new top to
    ''' WeiZhiTopLeft or WeiZhiJiangTopLeft with that element's column pair. For the per-row
    ''' elements, it also copies the new positions as strings into the arrays for YiChouWanJiangId,
    ''' so memory matches what was saved.
    ''' </summary>
    Private Sub ToolStripMenuItemMainAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemMainAuto.Click
        L20.Top = 30
        L20.Left = (Me.Width - L20.Width) / 2
        WeiZhiTopLeft("q23", "q24", L20.Top, "") '标题位置
        L25.Top = 86
        L25.Left = (Me.Width - L25.Width) / 2
        WeiZhiTopLeft("q28", "q29", L25.Top, "") '标题位置
        PanelButton.Top = Me.Height - PanelButton.Height - 100
        PanelButton.Left = (Me.Width - PanelButton.Width) / 2
        WeiZhiTopLeft("q61", "q62", PanelButton.Top, "") '按钮集合位置
        LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
        LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
        WeiZhiTopLeft("q86", "q87", LZhuangTai.Top, "") '状态位置
        '滚动条动画
        If PaoMaDengFangXiang = True Then
            Panel2.Top = Me.Height - Panel2.Height
        Else
            Panel2.Top = 0
        End If
        Panel2.Left = 0
        WeiZhiTopLeft("q80", "q81", Panel2.Top, "") '滚动条动画
        PLogo.Top = 100
        PLogo.Left = 100
        WeiZhiTopLeft("q125", "q126", PLogo.Top, PLogo.Left)
        '-------------获奖者信息
        '获奖者名称初始化
        LJXName.Top = 190
        LJXName.Left = (Me.Width - LJXName.Width) / 2
        WeiZhiJiangTopLeft("q14", "q15", LJXName.Top, "")
        JiangXiangNameTopArr(YiChouWanJiangId) = LJXName.Top.ToString
        JiangXiangNameLeftArr(YiChouWanJiangId) = LJXName.Left.ToString
        '获奖者片名名称初始化
        LJPName.Top = 300
        ' LJPName and LJPImg are right-aligned 20 pixels from the form's edge, and "r" is passed
        ' with their tops where the centred elements pass "".
        LJPName.Left = Me.Width - LJPName.Width - 20
        WeiZhiJiangTopLeft("q27", "q28", LJPName.Top, "r")
        JiangXiangJPNameTopArr(YiChouWanJiangId) = LJPName.Top.ToString
        JiangXiangJPNameLeftArr(YiChouWanJiangId) = LJPName.Left.ToString
        '获奖者片名图片初始化
        LJPImg.Top = 350
        LJPImg.Left = Me.Width - LJPImg.Width - 20
        WeiZhiJiangTopLeft("q40", "q41", LJPImg.Top, "r")
        JiangXiangJPImgTopArr(YiChouWanJiangId) = LJPImg.Top.ToString
        JiangXiangJPImgLeftArr(YiChouWanJiangId) = LJPImg.Left.ToString
    End Sub
#End Region
#End Region
End Class
