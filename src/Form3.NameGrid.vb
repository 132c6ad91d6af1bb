' Draws the prize-draw grid, rolls names and photos through it, saves each round's winners and
' lets the grid be dragged and its position stored. JXAdd rebuilds the grid for the current prize,
' and IsJXText refreshes its cells from the rolling candidates or the winners. SaveRound writes
' the round through InsertShuJu and moves on to the next prize once the prize is full. The
' JX_Mouse handlers and IsJXTopLeft move every cell together. WeiZhiJiangTopLeft then stores the
' new corner for the prize.
Imports System.Data.OleDb

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True builds a grid of text labels only; False builds a picture per cell, with an optional
    ''' name label under it.
    ''' </summary>
    Dim WenOrImg As Boolean '文字还是图片
    ''' <summary>
    ''' Candidate names; JXAdd picks random entries from index 0 to UBound-1 as placeholder text.
    ''' </summary>
    Dim ChouJiangMingDanArr() As Object '抽奖的名单数组
    Dim NeiDingBol As Boolean '是否保留中将的
    ''' <summary>
    ''' Photo paths relative to the startup folder, index-aligned with ChouJiangMingDanArr so one
    ''' random index picks a matching name and photo.
    ''' </summary>
    Dim ChouJiangMingDanIMGArr() As Object '抽奖名单的图片
    Dim BianHua() As Object '名单预备
    Dim ZhongArr() As Object '中奖名单
    ''' <summary>
    ''' MeiPingXianShi is both the number of grid cells built and the amount SaveRound adds to the
    ''' prize's winner count per round; LieShu is the cells per row before wrapping.
    ''' </summary>
    Dim MeiPingXianShi, LieShu As Integer '每屏显示人数  每行列数
    Dim BianHuaIMG() As Object '图片名单预备
    Dim ZhongIMGArr() As Object '中奖图片名单

#Region "其他全局变量"
    ''' <summary>
    ''' Winners saved so far for the current prize, persisted as Q92 and reset to 0 when the prize's
    ''' quota is reached.
    ''' </summary>
    Dim DangQianJiangXiangZhongJiangRenShu As Integer '当前奖项中将人数
    Dim JXTxtFont As System.Drawing.Font '页面文字字体
    Dim JXTxtColor As System.Drawing.Color '页面文字颜色
    ''' <summary>
    ''' JXTxtTop/JXTxtLeft are the grid's top-left corner, and the Jian values are the gaps between
    ''' cells; a JXTxtLeft of 999999999 makes JXAdd centre the grid horizontally.
    ''' </summary>
    Dim JXTxtTop, JXTxtLeft, JXTxtJianTop, JXTxtJianLeft As Integer '页面文字的其它设置
    Dim DangQianJiangXiangLunShu, DangQianJiangXiangZongLunShu As Integer '当前奖将的分轮数
    ''' <summary>
    ''' Running summary of winners, grouped under 【prize】 headings, built by SaveRound and
    ''' InsertShuJu.
    ''' </summary>
    Dim YiZhongJiangMingDanStr As String '已中将的名单
    Dim YinCangHaoMaWei As Boolean '是否隐藏手机号中间四位
    ''' <summary>
    ''' Inclusive range of running display width, counted by LenC, whose characters are replaced
    ''' with "*".
    ''' </summary>
    Dim YinCangHaoMaWeiSart, YinCangHaoMaWeiEnd As Integer '隐藏手机号的第几位到几位
    ''' <summary>
    ''' Longest string to be shown; a hidden AutoSize label measures it so every cell gets the same
    ''' size.
    ''' </summary>
    Dim MaxLenJiangStr As String '用那个字符创建空白，最长的字符串
    ''' <summary>
    ''' Index into the JiangXiangTxt position arrays updated after a drag; the database row is
    ''' picked separately by YiChouWanJiang.
    ''' </summary>
    Dim YiChouWanJiangId As Integer '已抽满的奖项
    ''' <summary>
    ''' CurrX/CurrY are the offset applied to every cell on the next IsJXTopLeft call, and
    ''' MousX/MousY are where the button went down.
    ''' </summary>
    Dim CurrX, CurrY, MousX, MousY As Integer '鼠标位置
    Dim MovBoll_Jiang As Boolean
    ''' <summary>
    ''' Corner of cell 0 recorded by IsJXTopLeft during a drag and saved on mouse-up.
    ''' </summary>
    Dim LinShiJXTop, LinShiJXLeft As Integer '文字页面偏移值
    Dim LinShiJXIMGWidth, LinShiJXIMGHeight As Integer 'Ip偏移值

    Public Sub SaveRound()

        ' Cleared for the whole save and set back only at the end, so other code reading it sees
        ' that a save is in progress.
        ChouJiangBaoHuBool = False

        Dim JiangXiangMingCheng As String
        If JiangXiangNameArr(DangQianJiangXiang) = "" Then
            JiangXiangMingCheng = ""
        Else
            JiangXiangMingCheng = "【" & JiangXiangNameArr(DangQianJiangXiang) & "】" & vbNewLine & vbNewLine
        End If
        ' The prize index counts down (see the decrement below), so UBound-1 is the first prize
        ' drawn: its first round starts the summary afresh, while later prizes append their
        ' heading after a blank gap.
        If DangQianJiangXiang = UBound(JiangXiangNameArr) - 1 Then
            If DangQianJiangXiangLunShu = 1 Then
                YiZhongJiangMingDanStr = JiangXiangMingCheng
            End If
        Else
            If DangQianJiangXiangLunShu = 1 Then
                YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & vbNewLine & vbNewLine & JiangXiangMingCheng
            End If
        End If
        ' Order matters: InsertShuJu appends the winners after the heading just added, and it
        ' masks ZhongArr in place, so the steps after it see masked numbers.
        InsertShuJu()
        ZhongShengYuXie()
        If NeiDingBol = True Then
            DangNeiDingJiangXie()
            NeiDingJiangXie()
        End If
        YiZhongJiangMingDanXie()
        ' Adds the cell count, not the rows inserted. With a quota of 10 and 5 cells, round 1
        ' gives 5 and round 2 gives 10, which meets the quota below.
        DangQianJiangXiangZhongJiangRenShu = DangQianJiangXiangZhongJiangRenShu + MeiPingXianShi
        EditQNBase("Q92", DangQianJiangXiangZhongJiangRenShu)
        LZhuangTai.Text = "Already extract【" & JiangXiangNameArr(DangQianJiangXiang) & "】，" & MeiPingXianShi & "（" & DangQianJiangXiangLunShu & "st round/a total of" & DangQianJiangXiangZongLunShu & "round，Already extract" & DangQianJiangXiangZhongJiangRenShu & "/A total of" & JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) & "）"

        ZhuangTaiLeftSub()
        ' Once the quota is met, the next SaveRound works on the prize at the next lower index,
        ' starting from round and count 0.
        If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= DangQianJiangXiangZhongJiangRenShu Then
            DangQianJiangXiang -= 1
            DangQianJiangXiangZhongJiangRenShu = 0
            DangQianJiangXiangLunShu = 0
        End If

        ChouJiangBaoHuBool = True

    End Sub
    Sub InsertShuJu()

        ChouJiangBaoHuBool = False

        ' One connection serves every insert of the round and is closed after the loop.
        Dim OleDbConn As New OleDbConnection
        OleDbConn.ConnectionString = DB_CnStr()
        OleDbConn.Open()
        Dim OleDbCmd As OleDbCommand

        '参数的增删改      
        Dim I As Integer
        Dim ZhongIMGPATH, sql, WenOrImgs As String

        ' Stored in Q6 so each row records whether the draw used text or pictures.
        If WenOrImg = True Then
            WenOrImgs = "TextDraw"
        Else
            WenOrImgs = "PictureDraw"
        End If

        ' Covers indexes 0 to UBound(ZhongArr)-1, one row per winner.
        For I = 0 To UBound(ZhongArr) - 1
            ' Stores the photo path relative to the startup folder, so the same path can be
            ' prefixed with Application.StartupPath again when loading.
            ZhongIMGPATH = Replace(ZhongIMGArr(I), System.Windows.Forms.Application.StartupPath, "")
            ' OleDb binds "?" placeholders by position, so the AddWithValue calls must keep the
            ' Q1..Q11 column order; the "@" names are not used for matching.
            sql = "insert into shuju(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11) values(?,?,?,?,?,?,?,?,?,?,?)"
            OleDbCmd = New OleDbCommand(sql, OleDbConn)
            OleDbCmd.Parameters.AddWithValue("@Q1", Convert.ToString(JiangXiangIdArr(DangQianJiangXiang)))
            OleDbCmd.Parameters.AddWithValue("@Q2", Convert.ToString(JiangXiangNameArr(DangQianJiangXiang)))
            ' Every row of the round gets its own timestamp as text, taken when that row is
            ' inserted.
            OleDbCmd.Parameters.AddWithValue("@Q3", Format(Now(), "yyyy-MM-dd HH:mm:ss"))
            OleDbCmd.Parameters.AddWithValue("@Q4", If(CStr(ZhongArr(I)), ""))
            OleDbCmd.Parameters.AddWithValue("@Q5", If(ZhongIMGPATH, ""))
            OleDbCmd.Parameters.AddWithValue("@Q6", WenOrImgs)
            OleDbCmd.Parameters.AddWithValue("@Q7", CStr(DangQianJiangXiangLunShu))
            OleDbCmd.Parameters.AddWithValue("@Q8", CStr(DangQianJiangXiangZongLunShu))
            OleDbCmd.Parameters.AddWithValue("@Q9", Convert.ToString(JiangXiangZhongJiangRenShuArr(DangQianJiangXiang)))
            OleDbCmd.Parameters.AddWithValue("@Q10", Convert.ToString(JiangXiangJPNameArr(DangQianJiangXiang)))
            OleDbCmd.Parameters.AddWithValue("@Q11", If(ChouJiangQiShu, ""))
            OleDbCmd.ExecuteNonQuery()
            ' Masking happens after the insert, so the database keeps the full value while the
            ' summary string and ZhongArr get the masked one.
            If YinCangHaoMaWei = True Then
                ZhongArr(I) = LenC(ZhongArr(I))
            End If
            '已中将的名单
            YiZhongJiangMingDanStr = YiZhongJiangMingDanStr & ZhongArr(I) & Space(4) & vbNewLine

        Next

        OleDbConn.Close()
        OleDbConn = Nothing

    End Sub
    Private Sub JX_MouseDown(sender As Object, e As MouseEventArgs)
        ' A move of 0 records where cell 0 is, so a click without a move saves the grid where it is.
        CurrX = 0
        CurrY = 0
        IsJXTopLeft(Panel1.Controls)
        ' Anchor for JX_MouseMove; coordinates are relative to the control that was pressed, which
        ' is the control that gets moved.
        MousX = e.X
        MousY = e.Y
        MovBoll_Jiang = True
    End Sub

    Private Sub JX_MouseMove(sender As Object, e As MouseEventArgs)
        If MovBoll_Jiang = True Then
            ' The offset is anchor minus current position. Pressing at X=50 and moving to X=60
            ' gives CurrX=-10, so every cell shifts 10 right. The pressed control moves with the
            ' cursor, so the next event reads near 50 again and each step stays small.
            CurrX = MousX - e.X
            CurrY = MousY - e.Y
            '控件移动(拖动效果)
            IsJXTopLeft(Panel1.Controls)
        End If
    End Sub
    Private Sub JX_MouseUp(sender As Object, e As MouseEventArgs)
        MovBoll_Jiang = False
        ' Writes the recorded corner to columns q16/q17 of the current prize's row, then updates
        ' the in-memory copies so the next JXAdd rebuilds the grid at the dragged spot.
        WeiZhiJiangTopLeft("q16", "q17", LinShiJXTop.ToString, LinShiJXLeft.ToString)
        JiangXiangTxtTopArr(YiChouWanJiangId) = LinShiJXTop.ToString
        JXTxtTop = LinShiJXTop.ToString
        JiangXiangTxtLeftArr(YiChouWanJiangId) = LinShiJXLeft.ToString
        JXTxtLeft = LinShiJXLeft.ToString
    End Sub
    ''' <summary>
    ''' 判断页面文字的每个控件,并调整文字上左边距
    ''' </summary>
    ''' <param name="objs"></param>
    Sub IsJXTopLeft(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        Dim gg() As Object
        For Each ctrl As Control In objs
            If TypeOf ctrl Is Label Then
                ' Cell names are "JX_k" or "JXIMG_k". The hidden measuring label "JXa" splits into
                ' one part, so it fails the gg(0) test and gg(1) is never read for it.
                gg = Split(ctrl.Name, "_")
                If gg(0) = "JX" Then '判断知道是文体状态
                    ' gg(1) is a string here, and late binding turns it into a number for the
                    ' comparison with MeiPingXianShi.
                    If gg(1) < MeiPingXianShi Then
                        ctrl.Location = New Point(ctrl.Left - CurrX, ctrl.Top - CurrY)
                        ' In text mode, label 0 gives the grid corner. In picture mode the labels
                        ' still move, but the corner comes from picture 0 below, because the label
                        ' sits under the picture.
                        If WenOrImg = True AndAlso CInt(gg(1)) = 0 Then
                            LinShiJXTop = ctrl.Top
                            LinShiJXLeft = ctrl.Left
                        End If
                    End If
                End If
            End If
            If WenOrImg = False Then
                If TypeOf ctrl Is PictureBox Then '处理图片移动
                    Dim imgid As PictureBox = ctrl
                    gg = Split(ctrl.Name, "_")
                    If gg(0) = "JXIMG" Then '判断知道是图片状态
                        If gg(1) < MeiPingXianShi Then
                            imgid.Location = New Point(imgid.Left - CurrX, imgid.Top - CurrY)
                            If CInt(gg(1)) = 0 Then
                                LinShiJXTop = imgid.Top
                                LinShiJXLeft = imgid.Left
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' 向数据库写入 页面文字的 上左边距
    ''' </summary>
    Sub WeiZhiJiangTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String) ' IntId是哪一个id（如：q48） IntVal是什么值
        Dim OleDbConn As New OleDbConnection
        OleDbConn.ConnectionString = DB_CnStr()
        OleDbConn.Open()
        Dim OleDbCmd As OleDbCommand

        '参数的增删改      
        Dim sql As String
        ' Column names are joined into the SQL text because OleDb parameters can carry only
        ' values; the two values bind to the "?" marks in order.
        sql = "update jiangxiang set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=" & YiChouWanJiang & ""
        OleDbCmd = New OleDbCommand(sql, OleDbConn)
        OleDbCmd.Parameters.AddWithValue("@TopIntVal", If(TopIntVal, ""))
        OleDbCmd.Parameters.AddWithValue("@LeftIntVal", If(LeftIntVal, ""))
        OleDbCmd.ExecuteNonQuery()

        OleDbConn.Close()
        OleDbConn = Nothing
    End Sub


    Sub JXAdd()

        Dim I, J, K As Integer
        I = 0
        J = 0
        ' The last screen's names and photos are disposed, as Clear alone keeps them alive.
        For Each Ctrl As Control In New ArrayList(Panel1.Controls)
            Ctrl.Dispose()
            If TypeOf Ctrl Is PictureBox AndAlso CType(Ctrl, PictureBox).Image IsNot Nothing Then CType(Ctrl, PictureBox).Image.Dispose()
        Next
        Panel1.Controls.Clear()
        If WenOrImg = True Then
            Dim lab1 As New Label() '名字宽度
            lab1.Name = "JXa"
            lab1.ForeColor = JXTxtColor
            lab1.Font = JXTxtFont
            ' Two spaces of padding keep neighbouring names apart. Because AutoSize is on,
            ' lab1.Width/Height become the size of every cell.
            lab1.Text = MaxLenJiangStr + Space(2)
            lab1.AutoSize = True
            lab1.Visible = False
            Panel1.Controls.Add(lab1)
            For K = 0 To MeiPingXianShi - 1
                Dim lab As New Label() '非图片
                lab.Name = "JX_" & K
                lab.ForeColor = JXTxtColor
                lab.Font = JXTxtFont
                ' Int(Rnd()*UBound) gives 0 to UBound-1; with UBound 100 the pick falls in 0..99.
                lab.Text = ChouJiangMingDanArr(Int(Rnd() * UBound(ChouJiangMingDanArr)))
                lab.AutoSize = False
                lab.Width = lab1.Width
                lab.Height = lab1.Height
                lab.ContextMenuStrip = ContextMenuStrip1 '右键菜单
                ' A DBNull or unknown alignment setting falls back to MiddleLeft.
                If IsDBNull(JiangXiangTxtAgentArr(DangQianJiangXiang)) Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Left" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Right" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Center" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Else
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End If
                If JXTxtLeft = 999999999 Then
                    ' Centres the whole row. With a width of 1000, cells 150 wide, a gap of 20 and
                    ' 5 columns: (1000-(170*5-20))/2 = 85. The result replaces the sentinel, so it
                    ' is computed once and later cells use it.
                    JXTxtLeft = (Me.Width - ((lab1.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                End If
                lab.Location = New Point(JXTxtLeft + J * (JXTxtJianLeft + lab1.Width), JXTxtTop + I * (JXTxtJianTop + lab1.Height))
                lab.BackColor = Color.Transparent '背景透明
                AddHandler lab.MouseDown, AddressOf JX_MouseDown '按下鼠标时触发 
                AddHandler lab.MouseMove, AddressOf JX_MouseMove '鼠标移动时触发 
                AddHandler lab.MouseUp, AddressOf JX_MouseUp '鼠标弹起时触发 
                Panel1.Controls.Add(lab)

                If J = LieShu - 1 Then
                    J = -1
                    I = I + 1
                End If
                J = J + 1
            Next
        Else
            Dim lab1 As New Label() '名字宽度
            lab1.Name = "JXa"
            lab1.ForeColor = JXTxtColor
            lab1.Font = JXTxtFont
            lab1.Text = MaxLenJiangStr + Space(2)
            lab1.AutoSize = True
            lab1.Visible = False
            Panel1.Controls.Add(lab1)
            For K = 0 To MeiPingXianShi - 1
                Dim lab As New Label() '名字
                Dim imageControl As New PictureBox '图片
                lab.Name = "JX_" & K
                imageControl.Name = "JXIMG_" & K
                lab.ForeColor = JXTxtColor
                lab.Font = JXTxtFont
                ' One random index serves both the name and the photo, so they stay paired.
                Dim ImgInt As Integer = Int(Rnd() * UBound(ChouJiangMingDanArr))
                lab.Text = ChouJiangMingDanArr(ImgInt)
                lab.AutoSize = False
                lab.Width = lab1.Width
                lab.Height = lab1.Height
                lab.ContextMenuStrip = ContextMenuStrip1 '右键菜单
                If IsDBNull(JiangXiangTxtAgentArr(DangQianJiangXiang)) Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Left" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Right" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                ElseIf JiangXiangTxtAgentArr(DangQianJiangXiang) = "Center" Then
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Else
                    lab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End If
                Try
                    Dim img As Image
                    Dim newimg As Image
                    ' Copying into a new Bitmap and disposing the image loaded by FromFile
                    ' releases the file, which FromFile would otherwise keep locked.
                    newimg = Image.FromFile(Application.StartupPath & ChouJiangMingDanIMGArr(ImgInt))
                    img = New Bitmap(newimg)
                    newimg.Dispose()
                    imageControl.Image = img
                Catch ex As Exception
                    Try
                        ' Falls back to error.png; if that also fails, the picture box stays empty
                        ' and the build goes on.
                        imageControl.Image = Image.FromFile(Application.StartupPath & "/images/error.png")
                    Catch exx As Exception
                    End Try
                End Try
                '图片大小
                If IsDBNull(JiangXiangImgWidthArr(DangQianJiangXiang)) Then
                    imageControl.Width = 220
                ElseIf JiangXiangImgWidthArr(DangQianJiangXiang) = "" Then
                    imageControl.Width = 220
                Else
                    imageControl.Width = JiangXiangImgWidthArr(DangQianJiangXiang)
                End If
                If IsDBNull(JiangXiangImgHeightArr(DangQianJiangXiang)) Then
                    imageControl.Height = 220
                ElseIf JiangXiangImgHeightArr(DangQianJiangXiang) = "" Then
                    imageControl.Height = 220
                Else
                    imageControl.Height = JiangXiangImgHeightArr(DangQianJiangXiang)
                End If
                ' Holds the size of the last picture built, which is the same for every cell of
                ' the prize.
                LinShiJXIMGWidth = imageControl.Width
                LinShiJXIMGHeight = imageControl.Height


                If JXTxtLeft = 999999999 Then
                    JXTxtLeft = (Me.Width - ((imageControl.Width + JXTxtJianLeft) * LieShu - JXTxtJianLeft)) / 2
                End If

                ' With "0" the name shows under its picture, centred by (picture width - label
                ' width)/2, and each row's pitch includes the label height. With any other value
                ' the label is hidden and rows sit closer.
                If JiangXiangImgXianShiNameArr(DangQianJiangXiang) = "0" Then
                    imageControl.Location = New Point(JXTxtLeft + J * (JXTxtJianLeft + imageControl.Width), JXTxtTop + I * (JXTxtJianTop + imageControl.Height + lab1.Height))
                    lab.Location = New Point(JXTxtLeft + J * (JXTxtJianLeft + imageControl.Width) + (imageControl.Width - lab1.Width) / 2, JXTxtTop + I * (JXTxtJianTop + imageControl.Height + lab1.Height) + imageControl.Height)
                Else
                    imageControl.Location = New Point(JXTxtLeft + J * (JXTxtJianLeft + imageControl.Width), JXTxtTop + I * (JXTxtJianTop + imageControl.Height))
                    lab.Visible = False
                End If
                lab.BackColor = Color.Transparent '背景透明
                imageControl.BackColor = Color.Transparent
                imageControl.ContextMenuStrip = ContextMenuStrip1 '右键菜单
                ' Maps the stored fit mode to a SizeMode; DBNull or an unknown value uses Zoom.
                If IsDBNull(JiangXiangImgFangShiArr(DangQianJiangXiang)) Then
                    imageControl.SizeMode = PictureBoxSizeMode.Zoom
                ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "Fixed size" Then
                    imageControl.SizeMode = PictureBoxSizeMode.StretchImage
                ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "Original image cutting" Then
                    imageControl.SizeMode = PictureBoxSizeMode.Normal
                ElseIf JiangXiangImgFangShiArr(DangQianJiangXiang) = "Center cut" Then
                    imageControl.SizeMode = PictureBoxSizeMode.CenterImage
                Else
                    imageControl.SizeMode = PictureBoxSizeMode.Zoom
                End If
                AddHandler imageControl.MouseDown, AddressOf JX_MouseDown '按下鼠标时触发 
                AddHandler imageControl.MouseMove, AddressOf JX_MouseMove '鼠标移动时触发 
                AddHandler imageControl.MouseUp, AddressOf JX_MouseUp '鼠标弹起时触发 
                ' The picture is added before its label, so IsJXTopLeft reaches picture 0 before
                ' label 0.
                Panel1.Controls.Add(imageControl)

                AddHandler lab.MouseDown, AddressOf JX_MouseDown '按下鼠标时触发 
                AddHandler lab.MouseMove, AddressOf JX_MouseMove '鼠标移动时触发 
                AddHandler lab.MouseUp, AddressOf JX_MouseUp '鼠标弹起时触发 
                Panel1.Controls.Add(lab)


                If J = LieShu - 1 Then
                    J = -1
                    I = I + 1
                End If
                J = J + 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' 判断开奖页面的每个控件 文字
    ''' </summary>
    ''' <param name="objs"></param>
    Sub IsJXText(ByVal objs As System.Windows.Forms.Control.ControlCollection)
        Dim gg() As Object
        For Each ctrl As Control In objs
            If TypeOf ctrl Is Label Then
                gg = Split(ctrl.Name, "_")
                If gg(0) = "JX" Then '判断知道是文体状态
                    If gg(1) < MeiPingXianShi Then
                        ' While ChouJiangKaiGuan is False the cells roll through the BianHua
                        ' candidates, and once it is True they show the winners in ZhongArr at the
                        ' same indexes.
                        If ChouJiangKaiGuan = False Then
                            ctrl.Text = BianHua(gg(1))
                        Else
                            ctrl.Text = ZhongArr(gg(1))
                        End If
                        ' Masking applies only to the displayed text, on top of whichever array
                        ' supplied it.
                        If YinCangHaoMaWei = True Then
                            ctrl.Text = LenC(ctrl.Text)
                        End If
                    End If
                End If
            End If
            If WenOrImg = False Then
                If TypeOf ctrl Is PictureBox Then '处理图片
                    Dim imgid As PictureBox = ctrl
                    gg = Split(ctrl.Name, "_")
                    If gg(0) = "JXIMG" Then '判断知道是图片状态
                        If gg(1) < MeiPingXianShi Then
                            ' Photos follow the same switch, using BianHuaIMG or ZhongIMGArr,
                            ' which stay index-aligned with the name arrays.
                            If ChouJiangKaiGuan = False Then
                                Try
                                    Dim img As Image
                                    Dim newimg As Image
                                    newimg = Image.FromFile(Application.StartupPath & BianHuaIMG(gg(1)))
                                    img = New Bitmap(newimg)
                                    newimg.Dispose()
                                    imgid.Image = img
                                Catch ex As Exception
                                    Try
                                        imgid.Image = Image.FromFile(Application.StartupPath & "/images/error.png")
                                    Catch exx As Exception
                                    End Try
                                End Try
                            Else
                                Try
                                    Dim img As Image
                                    Dim newimg As Image
                                    newimg = Image.FromFile(Application.StartupPath & ZhongIMGArr(gg(1)))
                                    img = New Bitmap(newimg)
                                    newimg.Dispose()
                                    imgid.Image = img
                                Catch ex As Exception
                                    Try
                                        imgid.Image = Image.FromFile(Application.StartupPath & "/images/error.png")
                                    Catch exx As Exception
                                    End Try
                                End Try
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Masks by running display width, not character index. A character whose code is above 256
    ''' counts 2, others count 1, and a character is starred when the running total after it falls
    ''' inside the range. With range 4..7, "13812345678" becomes "138****5678". With range 3..4, the
    ''' wide characters of a three-character name reach totals 2, 4 and 6, so only the middle one is
    ''' starred. A wide character is replaced by a single "*".
    ''' </summary>
    Private Function LenC(ByVal ps As String)
        Dim result As String = ""
        Dim i, charLen As Integer
        For i = 1 To Len(ps)
            If (AscW(Mid(ps, i, 1)) > 256) Then
                charLen = charLen + 2
            Else
                charLen = charLen + 1
            End If

            If (charLen >= YinCangHaoMaWeiSart And charLen <= YinCangHaoMaWeiEnd) Then
                result = result & "*"
            Else
                result = result & Mid(ps, i, 1)
            End If
        Next
        LenC = result
    End Function


#End Region

End Class
