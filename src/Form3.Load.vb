' Builds the draw screen from stored settings when the form loads. It resets the draw state, then
' reads the first qnbase row with Q0=1 and turns its Q columns into window size, labels, fonts,
' images, timers, sound paths and flags. It then loads the name list file, and in picture mode a
' matching image list, trims or shuffles it, and checks it against the total winner count. When
' any check fails it shows a message and closes the form. When Q91 shows a draw in progress or
' finished, it reloads winners, remaining names and announcement text from files under shuju so
' the draw can resume.
Imports System.IO
Imports System.Data.OleDb
Imports System.Management
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    '窗体加载过程
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form see key presses before the focused control does, so form-level
        ' key handling works whatever control has focus.
        Me.KeyPreview = True
        Me.Focus()

        ' These values are not declared in this method and are reset on every load, so nothing
        ' from an earlier showing carries over; the settings read below overwrite several of them.
        YiZhongJiangMingDanStr = "" '获奖结果用于上传初始化为空
        ' The total winner count starts at 0 here; the checks after the list is built close the
        ' form unless it is above 0 by then.
        ZongZhongJiangRenShu = 0
        ' True means each name can win only once; Q16 can switch it to False, and that also skips
        ' the list-size check further down.
        ChuJiangFangShi = True
        ' Default contact text that is appended to every error message below; a non-empty Q120
        ' replaces it.
        LianXi = "Tel: 86-10000000000(WeChat) Telephone: 86-0000-00000000  Website:www.vendor.example  QQ:1000000000 Skype:support@vendor.example"
        DangQianJiangXiangZhongJiangRenShu = 0 '当前奖项中奖人数用于上传帮助用户保存
        MeiPingXianShi = 9 '每屏显示名数 用于上传帮助用户保存
        LieShu = 4 '抽奖列数
        ChouJiangKaiGuan = True '随机创建抽奖号码
        ChaRuBool = False '抽奖基本设置是否发生了改变
        ChouJiangBaoHuBool = True
        BaoHuShiJianBool = True
        QiDongShu = 0

        Randomize()                     'Makes Rnd() real random
        ' 2*Rnd() lies in [0,2) and CInt rounds to nearest with ties to even, giving 0, 1 or 2.
        ' Rnd()=0.2 gives 0.4, which rounds to 0 for a result of 3, and Rnd()=0.8 gives 1.6, which
        ' rounds to 2 for a result of 5. Any Rnd() between 0.25 and 0.75 gives 1 and so 4, which
        ' makes 4 about twice as likely as 3 or 5.
        T4is = CInt(CSng(2 * Rnd())) + 3      'Put a value from 3 - 5 in variable T4is


        xiangmu1 = wangcheng1
        kaifa2 = xiangmu1 & "cyvenex"
        wangcheng1 = kaifa2 & "xiangmu1"
        chenggong = wangcheng1 & "quannengEN"
        uint1 = "YOUR_LICENSE_SECRET"
        ' key() and CDKey() run after the chained strings above are built and before Q19 is
        ' compared with KCDKeyStr further down.
        key()
        CDKey()
        '故障计时
        Timer4.Enabled = True
        ' Timer2 starts with its designer interval; Q102 replaces that interval later in this
        ' method.
        Timer2.Enabled = True
        ' Panel3 is centred further down, once the final form size is known.
        Panel3.Visible = False
        Panel7.Visible = False '开始按钮隐藏
        Panel10.Visible = False '背景图片
        ' ShowJX runs before any database setting is read in this method.
        ShowJX() '奖项动态展示

        Dim myConn1 As New OleDbConnection
        Dim myCmd As OleDbCommand
        Dim myReader As OleDbDataReader
        ' The reader opened here stays open through the whole method, and every setting below
        ' comes from its current row.
        myConn1.ConnectionString = DB_CnStr()
        myConn1.Open()
        ' Only the first row with Q0=1 is used. If there is none, Read returns False, everything
        ' up to the closing lines is skipped, and only the defaults set above apply.
        myCmd = New OleDbCommand("select * from qnbase where Q0=1", myConn1)
        myReader = myCmd.ExecuteReader
        If myReader.Read Then
            ' Only the exact value "1" selects picture mode (WenOrImg False); null or any other
            ' value gives text mode. WenOrImg decides below whether image lists are loaded and
            ' kept in step with the names.
            If IsDBNull(myReader.Item("Q119")) Then
                WenOrImg = True
                WenOrImgStr = "TextDraw"
            ElseIf myReader.Item("Q119") = "1" Then
                WenOrImg = False
                WenOrImgStr = "PictureDraw"
            Else
                WenOrImg = True
                WenOrImgStr = "TextDraw"
            End If

            ' Null and empty Q120 values leave the default contact text in place.
            If IsDBNull(myReader.Item("Q120")) Then
            ElseIf myReader.Item("Q120") = "" Then
            Else
                LianXi = myReader.Item("Q120")
            End If

            Try
                ' An empty choice or "Current screen" leaves the form where Windows placed it. Any
                ' other text is parsed for a screen index at its first character.
                If Form1.ComboBox1.Text = "Current screen" Or Form1.ComboBox1.Text = "" Then
                ElseIf Form1.ComboBox1.Text = "Main screen" Then
                    ' Centres the form on the first screen. A 1920-wide screen and an 800-wide
                    ' form give Left (1920-800)/2 = 560; the division yields a Double that is
                    ' rounded when stored.
                    Me.Left = (Screen.AllScreens(0).Bounds.Width - Me.Width) / 2 '20 
                    Me.Top = (Screen.AllScreens(0).Bounds.Height - Me.Height) / 2
                Else
                    Dim DYiXianShi As Integer
                    ' The first character of the choice is taken as a zero-based index into
                    ' Screen.AllScreens, so text starting with "1" selects the second screen. A
                    ' non-digit, or an index past the last screen, throws, and the empty Catch
                    ' leaves the position as it was.
                    DYiXianShi = CInt(Mid(Form1.ComboBox1.Text, 1, 1))
                    Me.StartPosition = FormStartPosition.Manual
                    ' Left adds the chosen screen's own Bounds.Left so the form lands on that
                    ' screen. A screen at Left 1920 with width 1280 and an 800-wide form gives
                    ' 1920 + 240 = 2160.
                    Me.Left = Screen.AllScreens(DYiXianShi).Bounds.Left + (Screen.AllScreens(DYiXianShi).Bounds.Width - Me.Width) / 2 '20
                    Me.Top = (Screen.AllScreens(DYiXianShi).Bounds.Height - Me.Height) / 2
                    Me.WindowState = FormWindowState.Normal
                End If
            Catch ex As Exception

            End Try
            ' Q13 null or "0" gives a borderless maximized form with no control box. Any other
            ' value gives a normal window titled from Q20 and sized from Q42/Q43.
            If IsDBNull(myReader.Item("Q13")) Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.WindowState = FormWindowState.Maximized
                Me.FormBorderStyle = FormBorderStyle.None
            ElseIf myReader.Item("Q13") = "0" Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.WindowState = FormWindowState.Maximized
                Me.FormBorderStyle = FormBorderStyle.None


            Else
                Me.MinimizeBox = True
                Me.MaximizeBox = False
                Me.ControlBox = True
                Me.Text = myReader.Item("Q20").ToString


                If IsDBNull(myReader.Item("Q42")) Then
                    ' The window falls back to 800 by 600 when Q42 or Q43 is null or empty; the
                    ' strings are converted to Integer on assignment.
                    Me.Width = "800"
                Else
                    If myReader.Item("Q42") = "" Then
                        Me.Width = "800"
                    Else
                        Me.Width = myReader.Item("Q42")
                    End If
                End If
                If IsDBNull(myReader.Item("Q43")) Then
                    Me.Height = "600"
                Else
                    If myReader.Item("Q43") = "" Then
                        Me.Height = "600"
                    Else
                        Me.Height = myReader.Item("Q43")
                    End If
                End If
                Me.WindowState = FormWindowState.Normal
            End If


            ' Panel1 and Panel3 use Me.Width and Me.Height as they stand after the Q13 branch, so
            ' these lines must stay after it.
            Panel1.Width = Me.Width
            Panel1.Height = Me.Height
            Panel1.Top = 0
            Panel1.Left = 0
            Panel3.Left = (Me.Width - Panel3.Width) / 2 '20 
            Panel3.Top = (Me.Height - Panel3.Height) / 2
            ' ZhongJiangTiShiC is True only when Q19 equals KCDKeyStr exactly. It later chooses
            ' between cutting the list to 30 names and the shuffle-and-cap path.
            If IsDBNull(myReader.Item("Q19")) Then
                ZhongJiangTiShiC = False
            ElseIf myReader.Item("Q19") = KCDKeyStr Then
                ZhongJiangTiShiC = True
            Else
                ZhongJiangTiShiC = False
            End If
            Try


                If IsDBNull(myReader.Item("Q1")) Then
                    ' With Q1 null or empty, Image.FromFile("") throws, and the Catch keeps
                    ' whatever background the form already has.
                    Me.BackgroundImage = Image.FromFile("")
                ElseIf myReader.Item("Q1") = "" Then
                    Me.BackgroundImage = Image.FromFile("")
                Else

                    ' The loaded image is copied into a new Bitmap and the original disposed, so
                    ' the form holds an in-memory copy and the file is not left locked. Q1 is
                    ' relative: "img/bg.jpg" becomes StartupPath/img/bg.jpg.
                    Dim DImg As Image, dBmp
                    DImg = Image.FromFile(Application.StartupPath & "/" & myReader.Item("Q1"))
                    dBmp = New Bitmap(DImg)
                    DImg.Dispose()
                    Me.BackgroundImage = dBmp
                End If
            Catch ex As Exception
            End Try

            ' Q2 must match one of the five layout names; null or unrecognised text gives Stretch.
            If IsDBNull(myReader.Item("Q2")) Then
                Me.BackgroundImageLayout = ImageLayout.Stretch
            ElseIf myReader.Item("Q2") = "Zoom" Then
                Me.BackgroundImageLayout = ImageLayout.Zoom
            ElseIf myReader.Item("Q2") = "Tile" Then
                Me.BackgroundImageLayout = ImageLayout.Tile
            ElseIf myReader.Item("Q2") = "Stretch" Then
                Me.BackgroundImageLayout = ImageLayout.Stretch
            ElseIf myReader.Item("Q2") = "Center" Then
                Me.BackgroundImageLayout = ImageLayout.Center
            ElseIf myReader.Item("Q2") = "None" Then
                Me.BackgroundImageLayout = ImageLayout.None
            Else
                Me.BackgroundImageLayout = ImageLayout.Stretch
            End If

            ' Only the exact text "Repeated winning" lets a name win more than once.
            If IsDBNull(myReader.Item("Q16")) Then
                ChuJiangFangShi = True
            ElseIf myReader.Item("Q16") = "Repeated winning" Then
                ChuJiangFangShi = False
            Else
                ChuJiangFangShi = True
            End If


            If IsDBNull(myReader.Item("Q144")) Then
                GunDongFangShiBool = True
            ElseIf myReader.Item("Q144") = "surplus" Then
                GunDongFangShiBool = False
            Else
                GunDongFangShiBool = True
            End If

            If IsDBNull(myReader.Item("Q20")) Then
                L20.Text = "" '后台主题
            Else
                L20.Text = myReader.Item("Q20")
            End If
            Try
                If IsDBNull(myReader.Item("Q21")) Then
                    L20.ForeColor = Color.Yellow
                    L20.Font = New Font("宋体", 42, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                ElseIf myReader.Item("Q21") = "" Then
                    L20.ForeColor = Color.Yellow
                    L20.Font = New Font("宋体", 42, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                Else
                    ' Q21 holds ten comma-separated fields: HTML colour, font family, size,
                    ' GraphicsUnit number, GDI character set, vertical-font flag, then bold,
                    ' italic, underline and strikeout flags, where 1 turns that style on. For
                    ' example, "#FF0000,Arial,36,3,134,False,1,0,0,0" gives red bold Arial at 36
                    ' points, since 3 is GraphicsUnit.Point. Fewer than ten fields, or a field
                    ' that cannot be converted, throws, and the empty Catch keeps the label's
                    ' current font.
                    Dim Q21Arr
                    Q21Arr = Split(myReader.Item("Q21"), ",")
                    Dim ForeColorStr As String
                    ForeColorStr = Q21Arr(0) '颜色
                    Dim FontFamilyStr As String '字体
                    FontFamilyStr = Q21Arr(1)
                    Dim FontSizeSng As String '字号
                    FontSizeSng = Q21Arr(2)


                    Dim Q21Arr3, Q21Arr4, Q21Arr5, Q21Arr6, Q21Arr7, Q21Arr8, Q21Arr9 As String
                    Q21Arr3 = Q21Arr(3)

                    Q21Arr4 = Q21Arr(4)
                    Q21Arr5 = Q21Arr(5)
                    Q21Arr6 = Q21Arr(6)
                    Q21Arr7 = Q21Arr(7)
                    Q21Arr8 = Q21Arr(8)
                    Q21Arr9 = Q21Arr(9)
                    ' The colour is applied before the font is built, so a bad family name or size
                    ' still leaves the new colour in place.
                    L20.ForeColor = System.Drawing.ColorTranslator.FromHtml(ForeColorStr)
                    Dim fontFamily1 As New FontFamily(FontFamilyStr)
                    Dim aFontStyle As FontStyle
                    aFontStyle = FontStyle.Regular
                    If Q21Arr6 = 1 Then aFontStyle = aFontStyle Or FontStyle.Bold
                    If Q21Arr7 = 1 Then aFontStyle = aFontStyle Or FontStyle.Italic
                    If Q21Arr8 = 1 Then aFontStyle = aFontStyle Or FontStyle.Underline
                    If Q21Arr9 = 1 Then aFontStyle = aFontStyle Or FontStyle.Strikeout
                    Dim FontUnit1 As GraphicsUnit
                    FontUnit1 = CInt(Q21Arr3)
                    L20.Font = New Font(fontFamily1, CSng(FontSizeSng), aFontStyle, FontUnit1, CByte(Q21Arr4), CBool(Q21Arr5))
                End If

            Catch ex As Exception

            End Try
            'label1
            If IsDBNull(myReader.Item("Q23")) Then
                ' The title defaults to top 30 and is centred by its current width: a 1024-wide
                ' form and a 400-wide label give Left 312.
                L20.Top = 30
            Else
                If myReader.Item("Q23") = "" Then
                    L20.Top = 30
                Else
                    L20.Top = myReader.Item("Q23")
                End If
            End If
            If IsDBNull(myReader.Item("Q24")) Then
                L20.Left = (Me.Width - L20.Width) / 2
            Else
                If myReader.Item("Q24") = "" Then
                    L20.Left = (Me.Width - L20.Width) / 2
                Else
                    L20.Left = myReader.Item("Q24")
                End If
            End If
            ' '----------副标题
            If IsDBNull(myReader.Item("Q25")) Then
                L25.Text = "" '后台副题
            Else
                L25.Text = myReader.Item("Q25")
            End If
            Try
                If IsDBNull(myReader.Item("Q26")) Then
                    L25.ForeColor = Color.Yellow
                    L25.Font = New Font("宋体", 42, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                ElseIf myReader.Item("Q26") = "" Then
                    L25.ForeColor = Color.Yellow
                    L25.Font = New Font("宋体", 42, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                Else
                    ' Q26 uses the same ten-field format as Q21 and is applied to the subtitle
                    ' label L25.
                    Dim Q26Arr
                    Q26Arr = Split(myReader.Item("Q26"), ",")
                    Dim ForeColorStr As String
                    ForeColorStr = Q26Arr(0) '颜色
                    Dim FontFamilyStr As String '字体
                    FontFamilyStr = Q26Arr(1)
                    Dim FontSizeSng As String '字号
                    FontSizeSng = Q26Arr(2)


                    Dim Q26Arr3, Q26Arr4, Q26Arr5, Q26Arr6, Q26Arr7, Q26Arr8, Q26Arr9 As String
                    Q26Arr3 = Q26Arr(3)

                    Q26Arr4 = Q26Arr(4)
                    Q26Arr5 = Q26Arr(5)
                    Q26Arr6 = Q26Arr(6)
                    Q26Arr7 = Q26Arr(7)
                    Q26Arr8 = Q26Arr(8)
                    Q26Arr9 = Q26Arr(9)

                    L25.ForeColor = System.Drawing.ColorTranslator.FromHtml(ForeColorStr)
                    Dim fontFamily1 As New FontFamily(FontFamilyStr)
                    Dim aFontStyle As FontStyle
                    aFontStyle = FontStyle.Regular
                    If Q26Arr6 = 1 Then aFontStyle = aFontStyle Or FontStyle.Bold
                    If Q26Arr7 = 1 Then aFontStyle = aFontStyle Or FontStyle.Italic
                    If Q26Arr8 = 1 Then aFontStyle = aFontStyle Or FontStyle.Underline
                    If Q26Arr9 = 1 Then aFontStyle = aFontStyle Or FontStyle.Strikeout
                    Dim FontUnit1 As GraphicsUnit
                    FontUnit1 = CInt(Q26Arr3)
                    L25.Font = New Font(fontFamily1, CSng(FontSizeSng), aFontStyle, FontUnit1, CByte(Q26Arr4), CBool(Q26Arr5))
                End If

            Catch ex As Exception

            End Try
            If IsDBNull(myReader.Item("Q28")) Then
                ' The subtitle defaults to top 86 and is centred the same way as the title.
                L25.Top = 86
            Else
                If myReader.Item("Q28") = "" Then
                    L25.Top = 86
                Else
                    L25.Top = myReader.Item("Q28")
                End If
            End If
            If IsDBNull(myReader.Item("Q29")) Then
                L25.Left = (Me.Width - L25.Width) / 2
            Else
                If myReader.Item("Q29") = "" Then
                    L25.Left = (Me.Width - L25.Width) / 2
                Else
                    L25.Left = myReader.Item("Q29")
                End If
            End If
            '----------副标题
            If IsDBNull(myReader.Item("Q93")) Then
                ' Q93Bool and Q94Bool are True only for "0"; null or any other value gives False.
                Q93Bool = False
            ElseIf myReader.Item("Q93") = "0" Then
                Q93Bool = True
            Else
                Q93Bool = False
            End If

            If IsDBNull(myReader.Item("Q94")) Then
                Q94Bool = False
            ElseIf myReader.Item("Q94") = "0" Then
                Q94Bool = True
            Else
                Q94Bool = False
            End If
            '开始按钮 0显示 1隐藏
            If IsDBNull(myReader.Item("Q57")) Then
                ' Null counts as hidden, the same as any value other than "0"; Q146 and Q147
                ' follow the same rule for the two title labels.
                PanelButton.Visible = False
            ElseIf myReader.Item("Q57") = "0" Then
                PanelButton.Visible = True
            Else
                PanelButton.Visible = False
            End If

            '主标题 0显示 1隐藏 
            If IsDBNull(myReader.Item("Q146")) Then
                L20.Visible = False
            ElseIf myReader.Item("Q146") = "0" Then
                L20.Visible = True
            Else
                L20.Visible = False
            End If
            '副标题 0显示 1隐藏
            If IsDBNull(myReader.Item("Q147")) Then
                L25.Visible = False
            ElseIf myReader.Item("Q147") = "0" Then
                L25.Visible = True
            Else
                L25.Visible = False
            End If
            '开始按钮图片

            Try
                ' KaiShiTu keeps the start-button image path. It is set to "" when Q58 is empty
                ' and also when loading throws, so it is non-empty only when the image actually
                ' loaded.
                If IsDBNull(myReader.Item("Q58")) Then
                    PanelButton.BackgroundImage = Image.FromFile("")
                    KaiShiTu = ""
                ElseIf myReader.Item("Q58") = "" Then
                    PanelButton.BackgroundImage = Image.FromFile("")
                    KaiShiTu = ""
                Else
                    Dim DImg As Image, dBmp
                    DImg = Image.FromFile(Application.StartupPath & "/" & myReader.Item("Q58"))
                    dBmp = New Bitmap(DImg)
                    DImg.Dispose()
                    PanelButton.BackgroundImage = dBmp
                    KaiShiTu = Application.StartupPath & "/" & myReader.Item("Q58")
                End If
            Catch ex As Exception
                KaiShiTu = ""
            End Try
            Try
                ' Only the stop-button image path is stored here; nothing is loaded, so a missing
                ' file is not noticed at this point.
                If IsDBNull(myReader.Item("Q14")) Then
                    TingZhiTu = ""
                ElseIf myReader.Item("Q14") = "" Then
                    TingZhiTu = ""
                Else
                    TingZhiTu = Application.StartupPath & "/" & myReader.Item("Q14") '停止按钮图片
                End If
            Catch ex As Exception
                TingZhiTu = ""
            End Try
            If IsDBNull(myReader.Item("Q59")) Then
                ' The button defaults to 180 by 50. Top and Left use the size just set, so size
                ' must be assigned before position: a 600-high form and a 50-high button give Top
                ' 450.
                PanelButton.Width = "180"
            Else
                If myReader.Item("Q59") = "" Then
                    PanelButton.Width = "180"
                Else
                    PanelButton.Width = myReader.Item("Q59")
                End If
            End If
            If IsDBNull(myReader.Item("Q60")) Then
                PanelButton.Height = "50"
            Else
                If myReader.Item("Q60") = "" Then
                    PanelButton.Height = "50"
                Else
                    PanelButton.Height = myReader.Item("Q60")
                End If
            End If
            If IsDBNull(myReader.Item("Q61")) Then
                PanelButton.Top = Me.Height - PanelButton.Height - 100
            Else
                If myReader.Item("Q61") = "" Then
                    PanelButton.Top = Me.Height - PanelButton.Height - 100
                Else
                    PanelButton.Top = myReader.Item("Q61")
                End If
            End If
            If IsDBNull(myReader.Item("Q62")) Then
                PanelButton.Left = (Me.Width - PanelButton.Width) / 2
            Else
                If myReader.Item("Q62") = "" Then
                    PanelButton.Left = (Me.Width - PanelButton.Width) / 2
                Else
                    PanelButton.Left = myReader.Item("Q62")
                End If
            End If
            'PLogo
            If IsDBNull(myReader.Item("Q121")) Then
                ' The logo panel is shown only when Q121 is "0".
                PLogo.Visible = False
            ElseIf myReader.Item("Q121") = "0" Then
                PLogo.Visible = True
            Else
                PLogo.Visible = False
            End If
            Try
                If IsDBNull(myReader.Item("Q122")) Then
                    ' The logo image uses the same load-and-copy as the background, and a failed
                    ' or empty Q122 keeps the existing image.
                    PLogo.BackgroundImage = Image.FromFile("")
                ElseIf myReader.Item("Q122") = "" Then
                    PLogo.BackgroundImage = Image.FromFile("")
                Else

                    Dim DImg As Image, dBmp
                    DImg = Image.FromFile(Application.StartupPath & "/" & myReader.Item("Q122"))
                    dBmp = New Bitmap(DImg)
                    DImg.Dispose()
                    PLogo.BackgroundImage = dBmp
                End If
            Catch ex As Exception
            End Try
            If IsDBNull(myReader.Item("Q123")) Then
                ' The logo defaults to 200 by 80 at top 100 and is centred using the width just
                ' set.
                PLogo.Width = "200"
            Else
                If myReader.Item("Q123") = "" Then
                    PLogo.Width = "200"
                Else
                    PLogo.Width = myReader.Item("Q123")
                End If
            End If
            If IsDBNull(myReader.Item("Q124")) Then
                PLogo.Height = "80"
            Else
                If myReader.Item("Q124") = "" Then
                    PLogo.Height = "80"
                Else
                    PLogo.Height = myReader.Item("Q124")
                End If
            End If
            If IsDBNull(myReader.Item("Q125")) Then
                PLogo.Top = 100
            Else
                If myReader.Item("Q125") = "" Then
                    PLogo.Top = 100
                Else
                    PLogo.Top = myReader.Item("Q125")
                End If
            End If
            If IsDBNull(myReader.Item("Q126")) Then
                PLogo.Left = (Me.Width - PLogo.Width) / 2
            Else
                If myReader.Item("Q126") = "" Then
                    PLogo.Left = (Me.Width - PLogo.Width) / 2
                Else
                    PLogo.Left = myReader.Item("Q126")
                End If
            End If


            '获取抽奖名单
            If IsDBNull(myReader.Item("Q3")) Then '4
                ' A missing or empty Q3 ends loading. A message is shown, the form and the
                ' connection are closed, and the method exits before any later setting is read.
                MsgBox("Current draw list is empty!" & vbCrLf & "Please set the drawing list!" & vbCrLf & "mutator:[Draw set]-[Basic setting]-[Draw list]" & vbCrLf & vbCrLf & LianXi)
                Me.Close()
                myConn1.Close()
                Exit Sub
            ElseIf myReader.Item("Q3") = "" Then
                MsgBox("Current draw list is empty!" & vbCrLf & "Please set the drawing list!" & vbCrLf & "mutator:[Draw set]-[Basic setting]-[Draw list]" & vbCrLf & vbCrLf & LianXi)
                Me.Close()
                myConn1.Close()
                Exit Sub
            Else
                ' In picture mode the Q3 path gets the startup folder prefixed and ImgChuShiHua
                ' runs with its errors ignored; in text mode Q3 is kept as a path relative to the
                ' startup folder.
                If WenOrImg = False Then
                    TuPianLuJingQ3Str = "" & Application.StartupPath & "" & myReader.Item("Q3")

                    Try
                        ImgChuShiHua()
                    Catch ex As Exception

                    End Try

                Else
                    TuPianLuJingQ3Str = "" & myReader.Item("Q3")

                End If
                '获取抽奖名单到数组ChouJiangMingDanArr ChouJiangMingDanShengYuArr   Q3
                Try
                    Dim n As Integer = 0
                    Dim m As Integer = 0
                    Dim AllStr As String = ""
                    ' The list file is decoded as GB2312 and split on CR LF only, so each CR LF
                    ' line is one entry; a file with bare LF breaks yields a single entry.
                    AllStr = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "/" & TuPianLuJingQ3Str, System.Text.Encoding.GetEncoding("GB2312"))
                    Dim CXArr As Object
                    CXArr = Split(AllStr, vbCrLf)

                    ' The array is first sized for every line, blanks included. Each non-blank
                    ' line goes to index m and each blank line shrinks the array by one, so it
                    ' ends holding exactly the non-blank lines in order. For "A","","B","" it
                    ' starts with four slots: A goes to 0, the array shrinks to three, B goes to
                    ' 1, and the array shrinks to two.
                    ReDim Preserve ChouJiangMingDanArr(UBound(CXArr))

                    ' Lenlong starts at 1, so MaxLenJiangStr stays "" unless some trimmed entry
                    ' measures more than 1 by LenCLong. On ties the first longest entry is kept,
                    ' and the untrimmed line is what gets stored.
                    Dim Lenlong As Integer = 1
                    MaxLenJiangStr = ""
                    For n = 0 To UBound(CXArr)
                        If Trim(CXArr(n)) <> "" Then
                            ChouJiangMingDanArr(m) = CXArr(n)
                            m = m + 1
                            If LenCLong(Trim(CXArr(n))) > Lenlong Then
                                Lenlong = LenCLong(Trim(CXArr(n)))
                                MaxLenJiangStr = CXArr(n)
                            End If
                        Else
                            ReDim Preserve ChouJiangMingDanArr(UBound(ChouJiangMingDanArr) - 1)
                        End If
                    Next
                    ' The longest measure and entry are written back to Q139 and Q140 on every
                    ' load.
                    EditQNBase("Q139", Lenlong) '编辑配置数据中的Q139 姓名最大字数
                    EditQNBase("Q140", MaxLenJiangStr) '编辑配置数据中的Q140 姓名最大字符串
                    If WenOrImg = False Then
                        Try
                            Dim fileReader1 As System.IO.TextReader
                            ' The image list is read from shuju/ImgStrAll.txt, as UTF-8 rather
                            ' than GB2312, and compacted the same way. Image i belongs with name
                            ' i, so both files need their non-blank lines in the same order.
                            fileReader1 = System.IO.File.OpenText(Application.StartupPath & "/shuju/ImgStrAll.txt")
                            n = 0
                            m = 0
                            Dim ImgStr1 As String = ""
                            ImgStr1 = fileReader1.ReadToEnd()
                            fileReader1.Close()
                            fileReader1.Dispose()

                            Dim CXArr1 As Object
                            CXArr1 = Split(ImgStr1, vbCrLf)
                            ReDim Preserve ChouJiangMingDanIMGArr(UBound(CXArr1))
                            For n = 0 To UBound(CXArr1)
                                If Trim(CXArr1(n)) <> "" Then
                                    ChouJiangMingDanIMGArr(m) = CXArr1(n)
                                    m = m + 1
                                Else
                                    ReDim Preserve ChouJiangMingDanIMGArr(UBound(ChouJiangMingDanIMGArr) - 1)
                                End If
                            Next
                            ' Array assignment copies the reference, so the in-place shuffle below
                            ' reorders this array too. A ReDim Preserve on ChouJiangMingDanIMGArr
                            ' then allocates a new array, so this one keeps every entry after the
                            ' trims.
                            ChouJiangMingDanIMGAllArr = ChouJiangMingDanIMGArr

                        Catch ex As Exception

                        End Try
                    End If


                    ' Without a Q19 match, a list over 30 entries is cut to its first 30 in file
                    ' order, images included. The form closes if more than 30 winners are
                    ' configured, but only when the list itself had more than 30 entries.
                    If ZhongJiangTiShiC = False Then
                        If ChouJiangMingDanArr.Length > 30 Then
                            ReDim Preserve ChouJiangMingDanArr(29)
                            If WenOrImg = False Then
                                ReDim Preserve ChouJiangMingDanIMGArr(29)
                            End If
                            If ZongZhongJiangRenShu > 30 Then

                                MsgBox("You are using the lottery software trial version" & vbCrLf & "Trial version of the total number of winners can not be more than 30." & vbCrLf & "Please adjust the trial after the trial, please contact us to buy the official version of the serial number." & vbCrLf & vbCrLf & LianXi)
                                Me.Close()
                                myConn1.Close()
                                Exit Sub
                            End If
                        End If

                    Else
                        n = UBound(ChouJiangMingDanArr)
                        Dim sj As String
                        Dim CS As Integer
                        Dim ImgCs As String
                        Randomize()   '你会发现你把这个Randomize放在另外任何一个地方都是无效的，除非你先使用Randlmize函数很多次，Randomize只不过是个开关和一点对RND随机函数的初始化；
                        ' This is a Fisher–Yates shuffle from the last index down: each step swaps
                        ' slot n with a random slot from 0 to n. With n=4 and Rnd()=0.5,
                        ' Int(2.5)=2 swaps slots 4 and 2. In picture mode the image array gets the
                        ' same swap, so name i still matches image i.
                        For n = UBound(ChouJiangMingDanArr) To 0 Step -1
                            CS = Int(Rnd() * (n + 1)) '获取一个随机数
                            sj = ChouJiangMingDanArr(n)
                            ChouJiangMingDanArr(n) = ChouJiangMingDanArr(CS)
                            ChouJiangMingDanArr(CS) = sj
                            If WenOrImg = False Then
                                ImgCs = ChouJiangMingDanIMGArr(n)
                                ChouJiangMingDanIMGArr(n) = ChouJiangMingDanIMGArr(CS)
                                ChouJiangMingDanIMGArr(CS) = ImgCs

                            End If
                        Next
                        ' The shuffled list is capped at 700 entries when 300 or fewer winners are
                        ' configured, otherwise at twice the winner count; 400 winners gives 800.
                        ' Because the cap follows the shuffle, the kept names are a random subset,
                        ' not the first lines of the file.
                        Dim MaxCj As Integer
                        If ZongZhongJiangRenShu > 300 Then
                            MaxCj = ZongZhongJiangRenShu * 2
                        Else
                            MaxCj = 700
                        End If
                        If ChouJiangMingDanArr.Length > MaxCj Then
                            ReDim Preserve ChouJiangMingDanArr((MaxCj - 1))
                            If WenOrImg = False Then
                                ReDim Preserve ChouJiangMingDanIMGArr((MaxCj - 1))

                            End If
                        End If

                    End If

                    ' The remaining list starts as the same array object as the full list, until a
                    ' ReDim Preserve on either name allocates a new one. ReDim with upper bound -1
                    ' leaves the winners list empty with length 0.
                    ChouJiangMingDanShengYuArr = ChouJiangMingDanArr
                    ReDim ChouJiangMingDanZhongArr(-1)
                    '获取文字图片抽奖名单已保存备用
                    If WenOrImg = False Then
                        ChouJiangMingDanShengYuIMGArr = ChouJiangMingDanIMGArr
                    End If


                Catch ex As Exception
                    ' Any failure while reading or building the list, such as a missing file,
                    ' shows the exception message and closes the form.
                    MsgBox(ex.Message & vbCrLf & "Draw list is incorrect, please set the correct" & vbCrLf & vbCrLf & LianXi)
                    Me.Close()
                    myConn1.Close()
                    Exit Sub
                End Try
            End If

            '总共中奖人数
            If ZongZhongJiangRenShu <= 0 Then
                ' This runs after the list is built, so a total of zero or less stops loading even
                ' when the list itself is fine.
                MsgBox("Winning award data for 0" & vbCrLf & vbCrLf & "Please re set, or contact our official technical support." & vbCrLf & vbCrLf & LianXi)
                Me.Close()
                myConn1.Close()
                Exit Sub
            End If
            '总共中奖人数 大于 抽奖名单人数
            If ChuJiangFangShi = True Then
                ' When each name may win only once, the list must hold at least as many entries as
                ' winners; UBound+1 is the count. 40 names and 50 winners closes the form. The
                ' count is taken after the cuts above, so a shortened list can fail here.
                If ZongZhongJiangRenShu > (UBound(ChouJiangMingDanArr) + 1) Then
                    MsgBox("Draw list of data, less than winning data!" & vbCrLf & vbCrLf & "Please increase the draw list of data, or reduce the number of winning awards." & vbCrLf & vbCrLf & LianXi)
                    Me.Close()
                    myConn1.Close()
                    Exit Sub
                End If
            End If


            If IsDBNull(myReader.Item("Q90")) Then
                ' The draw label defaults to the current time as yyyy-MM-dd HH:mm:ss; the
                ' not-started cases below reset it to the current time even when Q90 is set.
                ChouJiangQiShu = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            ElseIf myReader.Item("Q90") = "" Then
                ChouJiangQiShu = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            Else
                ChouJiangQiShu = myReader.Item("Q90")
            End If

            '跑马灯起始时间
            If IsDBNull(myReader.Item("Q101")) Then
                PaoMaDengKaiShiZhi = ""

            Else
                PaoMaDengKaiShiZhi = myReader.Item("Q101")

            End If
            ' The announcement text starts from Q101, or "" when Q101 is null. It is replaced
            ' below by YiZhongJiangMingDan.txt when the draw is finished or in progress and that
            ' file can be read.
            YiZhongJiangMingDanStr = PaoMaDengKaiShiZhi
            ' Q91 holds draw progress. Null, empty and "-1" mean not started; "-2" means finished;
            ' any other value is taken as the index of the award being drawn.
            If IsDBNull(myReader.Item("Q91")) Then
                LZhuangTai.Text = "The draw has not yet begun!"
                ZhuangTaiLeftSub()
                ChouJiangHuoDongZhuangTai = "-1"
                ChouJiangQiShu = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            ElseIf myReader.Item("Q91") = "" Then
                LZhuangTai.Text = "The draw has not yet begun!"
                ZhuangTaiLeftSub()
                ChouJiangHuoDongZhuangTai = "-1"
                ChouJiangQiShu = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            ElseIf myReader.Item("Q91") = "-1" Then
                LZhuangTai.Text = "The draw has not yet begun!"
                ZhuangTaiLeftSub()
                ChouJiangHuoDongZhuangTai = "-1"
                ChouJiangQiShu = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            ElseIf myReader.Item("Q91") = "-2" Then
                ChouJiangHuoDongZhuangTai = "-2"
                LZhuangTai.Text = "[" & myReader.Item("Q90") & "]The draw is over."
                ZhuangTaiLeftSub()
                ' For a finished draw, the announcement text is reloaded from file; if the file is
                ' missing, the Q101 text stays.
                DangQianJiangXiang = -2
                Try
                    Dim fileReader As System.IO.TextReader
                    fileReader = System.IO.File.OpenText(Application.StartupPath & "/shuju/YiZhongJiangMingDan.txt")
                    YiZhongJiangMingDanStr = fileReader.ReadToEnd()
                    fileReader.Close()
                    fileReader.Dispose()
                Catch ex As Exception

                End Try
            Else
                ' The index is used directly in JiangXiangZhongJiangRenShuArr and
                ' MeiPingXianShiArr below, so it must lie within their bounds.
                DangQianJiangXiang = myReader.Item("Q91")
                ChouJiangHuoDongZhuangTai = CInt(myReader.Item("Q91"))
                '每次下一奖项开始备0
                If IsDBNull(myReader.Item("Q92")) Then
                    DangQianJiangXiangZhongJiangRenShu = 0
                ElseIf myReader.Item("Q92") = "" Then
                    DangQianJiangXiangZhongJiangRenShu = 0
                Else
                    DangQianJiangXiangZhongJiangRenShu = myReader.Item("Q92")
                    '恢复抽将时使用
                    If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= DangQianJiangXiangZhongJiangRenShu Then
                        DangQianJiangXiang = DangQianJiangXiang - 1
                        DangQianJiangXiangZhongJiangRenShu = 0
                    Else
                        DangQianJiangXiangLunShu = DangQianJiangXiangZhongJiangRenShu \ MeiPingXianShiArr(DangQianJiangXiang)
                    End If

                End If
                '中奖名单 ChouJiangMingDanZhongArr

                Try
                    Dim fileReader As System.IO.TextReader
                    ' zhong.txt holds the winners so far, one per line, and is compacted like the
                    ' name list; a missing file leaves the empty winners array from above.
                    fileReader = System.IO.File.OpenText(Application.StartupPath & "/shuju/zhong.txt")
                    Dim n As Integer = 0
                    Dim m As Integer = 0
                    Dim AllStr As String = ""
                    AllStr = fileReader.ReadToEnd()
                    fileReader.Close()
                    fileReader.Dispose()

                    Dim CXArr As Object
                    CXArr = Split(AllStr, vbCrLf)

                    ReDim Preserve ChouJiangMingDanZhongArr(UBound(CXArr))
                    For n = 0 To UBound(CXArr)
                        If Trim(CXArr(n)) <> "" Then
                            ChouJiangMingDanZhongArr(m) = CXArr(n)
                            m = m + 1
                        Else
                            ReDim Preserve ChouJiangMingDanZhongArr(UBound(ChouJiangMingDanZhongArr) - 1)
                        End If
                    Next
                Catch ex As Exception

                End Try
                '剩余抽奖名单
                Try
                    Dim fileReader As System.IO.TextReader
                    ' shengyu.txt replaces the remaining list, and its ReDim Preserve allocates a
                    ' new array, so the full list stays untouched. If the file is missing, the
                    ' remaining list stays the freshly built full list.
                    fileReader = System.IO.File.OpenText(Application.StartupPath & "/shuju/shengyu.txt")
                    Dim n As Integer = 0
                    Dim m As Integer = 0
                    Dim AllStr As String = ""
                    AllStr = fileReader.ReadToEnd()
                    fileReader.Close()
                    fileReader.Dispose()

                    Dim CXArr As Object
                    CXArr = Split(AllStr, vbCrLf)

                    ReDim Preserve ChouJiangMingDanShengYuArr(UBound(CXArr))

                    For n = 0 To UBound(CXArr)
                        If Trim(CXArr(n)) <> "" Then
                            ChouJiangMingDanShengYuArr(m) = CXArr(n)
                            m = m + 1
                        Else
                            ReDim Preserve ChouJiangMingDanShengYuArr(UBound(ChouJiangMingDanShengYuArr) - 1)
                        End If
                    Next

                Catch ex As Exception

                End Try
                If WenOrImg = False Then
                    Try
                        Dim fileReader As System.IO.TextReader
                        ' shengyuIMG.txt must list images in the same order as shengyu.txt, so
                        ' remaining name i keeps image i.
                        fileReader = System.IO.File.OpenText(Application.StartupPath & "/shuju/shengyuIMG.txt")
                        Dim n As Integer = 0
                        Dim m As Integer = 0
                        Dim AllStr As String = ""
                        AllStr = fileReader.ReadToEnd()
                        fileReader.Close()
                        fileReader.Dispose()

                        Dim CXArr As Object
                        CXArr = Split(AllStr, vbCrLf)

                        ReDim Preserve ChouJiangMingDanShengYuIMGArr(UBound(CXArr))

                        For n = 0 To UBound(CXArr)
                            If Trim(CXArr(n)) <> "" Then
                                ChouJiangMingDanShengYuIMGArr(m) = CXArr(n)
                                m = m + 1
                            Else
                                ReDim Preserve ChouJiangMingDanShengYuIMGArr(UBound(ChouJiangMingDanShengYuIMGArr) - 1)
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                End If
                '获取已经中奖名单
                Try
                    Dim fileReader As System.IO.TextReader
                    ' In the in-progress case, the announcement text is replaced only when this
                    ' file can be read.
                    fileReader = System.IO.File.OpenText(Application.StartupPath & "/shuju/YiZhongJiangMingDan.txt")
                    YiZhongJiangMingDanStr = fileReader.ReadToEnd()
                    fileReader.Close()
                    fileReader.Dispose()
                Catch ex As Exception

                End Try
            End If

            If ChouJiangHuoDongZhuangTai = "-1" Then '抽奖未开始
                ' Timer3 starts only when the draw has not begun and Q105 is "0"; null or any
                ' other value leaves it as it is.
                If IsDBNull(myReader.Item("Q105")) Then
                ElseIf myReader.Item("Q105") = "0" Then
                    Timer3.Enabled = True
                End If
            End If

            If IsDBNull(myReader.Item("Q82")) Then
                ' The status label is shown only when Q82 is "0".
                LZhuangTai.Visible = False
            ElseIf myReader.Item("Q82") = "0" Then
                LZhuangTai.Visible = True
            Else
                LZhuangTai.Visible = False
            End If
            Try
                ' Q83 uses the same ten-field format as Q21; the default is yellow, bold,
                ' 20-point.
                If IsDBNull(myReader.Item("Q83")) Then
                    LZhuangTai.ForeColor = Color.Yellow
                    LZhuangTai.Font = New Font("宋体", 20, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                ElseIf myReader.Item("Q83") = "" Then
                    LZhuangTai.ForeColor = Color.Yellow '文字颜色
                    LZhuangTai.Font = New Font("宋体", 20, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                Else
                    Dim Q83Arr
                    Q83Arr = Split(myReader.Item("Q83"), ",")
                    Dim ForeColorStr As String
                    ForeColorStr = Q83Arr(0) '颜色
                    Dim FontFamilyStr As String '字体
                    FontFamilyStr = Q83Arr(1)
                    Dim FontSizeSng As String '字号
                    FontSizeSng = Q83Arr(2)
                    Dim Q83Arr3, Q83Arr4, Q83Arr5, Q83Arr6, Q83Arr7, Q83Arr8, Q83Arr9 As String
                    Q83Arr3 = Q83Arr(3)

                    Q83Arr4 = Q83Arr(4)
                    Q83Arr5 = Q83Arr(5)
                    Q83Arr6 = Q83Arr(6)
                    Q83Arr7 = Q83Arr(7)
                    Q83Arr8 = Q83Arr(8)
                    Q83Arr9 = Q83Arr(9)
                    LZhuangTai.ForeColor = System.Drawing.ColorTranslator.FromHtml(ForeColorStr)
                    Dim fontFamily1 As New FontFamily(FontFamilyStr)
                    Dim aFontStyle As FontStyle
                    aFontStyle = FontStyle.Regular
                    If Q83Arr6 = 1 Then aFontStyle = aFontStyle Or FontStyle.Bold
                    If Q83Arr7 = 1 Then aFontStyle = aFontStyle Or FontStyle.Italic
                    If Q83Arr8 = 1 Then aFontStyle = aFontStyle Or FontStyle.Underline
                    If Q83Arr9 = 1 Then aFontStyle = aFontStyle Or FontStyle.Strikeout
                    Dim FontUnit1 As GraphicsUnit
                    FontUnit1 = CInt(Q83Arr3)
                    LZhuangTai.Font = New Font(fontFamily1, CSng(FontSizeSng), aFontStyle, FontUnit1, CByte(Q83Arr4), CBool(Q83Arr5))
                End If
            Catch ex As Exception

            End Try
            
            If IsDBNull(myReader.Item("Q86")) Then
                ' The status label defaults to 50 pixels above the bottom edge and is centred
                ' horizontally.
                LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
            Else
                If myReader.Item("Q86") = "" Then
                    LZhuangTai.Top = Me.Height - LZhuangTai.Height - 50
                Else
                    LZhuangTai.Top = myReader.Item("Q86")
                End If
            End If
            If IsDBNull(myReader.Item("Q87")) Then
                ' ZhuangTaiLeftSub was already called in the Q91 branch above, before
                ' ZhuangTaiLeft is updated here on this load.
                ZhuangTaiLeft = ""
                LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
            Else
                If myReader.Item("Q87") = "" Then
                    ZhuangTaiLeft = ""
                    LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
                Else
                    ZhuangTaiLeft = CInt(myReader.Item("Q87"))
                    LZhuangTai.Left = myReader.Item("Q87")
                End If
            End If

            If IsDBNull(myReader.Item("Q76")) Then
                ' The marquee panel is shown only when Q76 is "0".
                Panel2.Visible = False
            ElseIf myReader.Item("Q76") = "0" Then
                Panel2.Visible = True
            Else
                Panel2.Visible = False
            End If
            '收费版本允许显示跑马灯 
            Dim ZhongJiangTiShiCB As Boolean
            ' Unless Q141 is exactly "1", the marquee is forced hidden whenever more than 30
            ' winners are configured, overriding Q76. Q141 null with 40 winners hides it.
            If IsDBNull(myReader.Item("Q141")) Then
                ZhongJiangTiShiCB = True
            ElseIf myReader.Item("Q141") = "1" Then
                ZhongJiangTiShiCB = False
            Else
                ZhongJiangTiShiCB = True
            End If
            If ZhongJiangTiShiCB = True Then
                If ZongZhongJiangRenShu > 30 Then
                    Panel2.Visible = False
                End If
            End If
            Try
                ' Q77 uses the same ten-field format for the marquee label.
                If IsDBNull(myReader.Item("Q77")) Then
                    LPaoMaDeng.ForeColor = Color.Yellow
                    LPaoMaDeng.Font = New Font("宋体", 20, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                ElseIf myReader.Item("Q77") = "" Then
                    LPaoMaDeng.ForeColor = Color.Yellow
                    LPaoMaDeng.Font = New Font("宋体", 20, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Point, CByte(134), False)
                Else
                    Dim Q77Arr
                    Q77Arr = Split(myReader.Item("Q77"), ",")
                    Dim ForeColorStr As String
                    ForeColorStr = Q77Arr(0) '颜色
                    Dim FontFamilyStr As String '字体
                    FontFamilyStr = Q77Arr(1)
                    Dim FontSizeSng As String '字号
                    FontSizeSng = Q77Arr(2)
                    Dim Q77Arr3, Q77Arr4, Q77Arr5, Q77Arr6, Q77Arr7, Q77Arr8, Q77Arr9 As String
                    Q77Arr3 = Q77Arr(3)
                    Q77Arr4 = Q77Arr(4)
                    Q77Arr5 = Q77Arr(5)
                    Q77Arr6 = Q77Arr(6)
                    Q77Arr7 = Q77Arr(7)
                    Q77Arr8 = Q77Arr(8)
                    Q77Arr9 = Q77Arr(9)
                    LPaoMaDeng.ForeColor = System.Drawing.ColorTranslator.FromHtml(ForeColorStr)
                    Dim fontFamily1 As New FontFamily(FontFamilyStr)
                    Dim aFontStyle As FontStyle
                    aFontStyle = FontStyle.Regular
                    If Q77Arr6 = 1 Then aFontStyle = aFontStyle Or FontStyle.Bold
                    If Q77Arr7 = 1 Then aFontStyle = aFontStyle Or FontStyle.Italic
                    If Q77Arr8 = 1 Then aFontStyle = aFontStyle Or FontStyle.Underline
                    If Q77Arr9 = 1 Then aFontStyle = aFontStyle Or FontStyle.Strikeout
                    Dim FontUnit1 As GraphicsUnit
                    FontUnit1 = CInt(Q77Arr3)
                    LPaoMaDeng.Font = New Font(fontFamily1, CSng(FontSizeSng), aFontStyle, FontUnit1, CByte(Q77Arr4), CBool(Q77Arr5))
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(myReader.Item("Q100")) Then
                PaoMaDengFangXiang = True
            ElseIf myReader.Item("Q100") = "Scroll down vertically" Then
                PaoMaDengFangXiang = False
            Else
                PaoMaDengFangXiang = True
            End If

            ' Defaults depend on direction. Horizontal gives a strip the form's width, 40 high, at
            ' the bottom, so a 768-high form gives Top 728; vertical gives a column 200 wide, the
            ' form's height, at the top. Left defaults to 0 both ways.
            If IsDBNull(myReader.Item("Q78")) Then
                If PaoMaDengFangXiang = True Then
                    Panel2.Width = Me.Width
                Else
                    Panel2.Width = 200
                End If

            Else
                If myReader.Item("Q78") = "" Then

                    If PaoMaDengFangXiang = True Then
                        Panel2.Width = Me.Width
                    Else
                        Panel2.Width = 200
                    End If
                Else
                    Panel2.Width = myReader.Item("Q78")
                End If
            End If
            If IsDBNull(myReader.Item("Q79")) Then
                If PaoMaDengFangXiang = True Then
                    Panel2.Height = 40
                Else
                    Panel2.Height = Me.Height
                End If
            Else
                If myReader.Item("Q79") = "" Then
                    If PaoMaDengFangXiang = True Then
                        Panel2.Height = 40
                    Else
                        Panel2.Height = Me.Height
                    End If

                Else
                    Panel2.Height = myReader.Item("Q79")
                End If
            End If

            If IsDBNull(myReader.Item("Q80")) Then
                If PaoMaDengFangXiang = True Then
                    Panel2.Top = Me.Height - Panel2.Height
                Else
                    Panel2.Top = 0
                End If

            Else
                If myReader.Item("Q80") = "" Then
                    If PaoMaDengFangXiang = True Then
                        Panel2.Top = Me.Height - Panel2.Height
                    Else
                        Panel2.Top = 0
                    End If
                Else
                    Panel2.Top = myReader.Item("Q80")
                End If
            End If
            If IsDBNull(myReader.Item("Q81")) Then
                If PaoMaDengFangXiang = True Then
                    Panel2.Left = 0
                Else
                    Panel2.Left = 0
                End If
            Else
                If myReader.Item("Q81") = "" Then
                    If PaoMaDengFangXiang = True Then
                        Panel2.Left = 0
                    Else
                        Panel2.Left = 0
                    End If
                Else
                    Panel2.Left = myReader.Item("Q81")
                End If
            End If
            '用于设置文字水平垂直滚动跑马灯
            If PaoMaDengFangXiang = True Then
                ' The label starts halfway along the scroll axis, so a 1024-wide horizontal strip
                ' puts Left at 512. This has to run after the panel size is final.
                LPaoMaDeng.Left = Panel2.Width / 2
            Else
                LPaoMaDeng.Top = Panel2.Height / 2
            End If
            '跑马灯滚动速度
            If IsDBNull(myReader.Item("Q102")) Then
                ' Q102 is the marquee interval in milliseconds, default 90. Timer.Interval must be
                ' at least 1, and this assignment sits outside any Catch.
                Timer2.Interval = 90
            ElseIf myReader.Item("Q102") = "" Then
                Timer2.Interval = 90
            Else
                Timer2.Interval = myReader.Item("Q102")
            End If

            ' A value containing ":", such as a drive letter, is used as-is; anything else is
            ' taken relative to the startup folder, so "music/roll.mp3" becomes
            ' StartupPath/music/roll.mp3. Null gives "".
            If IsDBNull(myReader.Item("Q17")) Then
                MusicGunDong = ""
            ElseIf InStr(myReader.Item("Q17"), ":") <> 0 Then '包含冒号 完整地址
                MusicGunDong = myReader.Item("Q17")
            Else
                MusicGunDong = Application.StartupPath & "/" & myReader.Item("Q17")
            End If
            If IsDBNull(myReader.Item("Q8")) Then
                MusicZhong = ""
            ElseIf InStr(myReader.Item("Q8"), ":") <> 0 Then '包含冒号 完整地址
                MusicZhong = myReader.Item("Q8")
            Else
                MusicZhong = Application.StartupPath & "/" & myReader.Item("Q8")
            End If

            If IsDBNull(myReader.Item("Q4")) Then
                MusicKaiQi = ""
            ElseIf InStr(myReader.Item("Q4"), ":") <> 0 Then '包含冒号 完整地址
                MusicKaiQi = myReader.Item("Q4")
            Else
                MusicKaiQi = Application.StartupPath & "/" & myReader.Item("Q4")
            End If
            ' The opening sound is handed to PlayFile as soon as its path is known, while loading
            ' is still going on.
            PlayFile(MusicKaiQi)

            '是否隐藏号码威百分比 Q5 起始号码 Q6 结束号码 Q7
            If IsDBNull(myReader.Item("Q5")) Then
                ' Number hiding is on only when Q5 is "0"; Q6 and Q7 give its start and end
                ' numbers, each defaulting to 0.
                YinCangHaoMaWei = False
            ElseIf myReader.Item("Q5") = "0" Then
                YinCangHaoMaWei = True
            Else
                YinCangHaoMaWei = False
            End If
            If IsDBNull(myReader.Item("Q6")) Then
                YinCangHaoMaWeiSart = 0
            ElseIf myReader.Item("Q6") = "" Then
                YinCangHaoMaWeiSart = 0
            Else
                YinCangHaoMaWeiSart = myReader.Item("Q6")
            End If
            If IsDBNull(myReader.Item("Q7")) Then
                YinCangHaoMaWeiEnd = 0
            ElseIf myReader.Item("Q7") = "" Then
                YinCangHaoMaWeiEnd = 0
            Else
                YinCangHaoMaWeiEnd = myReader.Item("Q7")
            End If

            If IsDBNull(myReader.Item("Q145")) Then
                ' BaoHuShiJianInt defaults to 0 when Q145 is null or empty.
                BaoHuShiJianInt = 0
            ElseIf myReader.Item("Q145") = "" Then
                BaoHuShiJianInt = 0
            Else
                BaoHuShiJianInt = myReader.Item("Q145")
            End If

            If IsDBNull(myReader.Item("Q15")) Then
                ' Q15 is Timer1's interval in milliseconds, default 100, under the same at-least-1
                ' rule as Q102.
                Timer1.Interval = 100
            ElseIf myReader.Item("Q15") = "" Then
                Timer1.Interval = 100
            Else
                Timer1.Interval = myReader.Item("Q15")
            End If

        End If

        ' On the normal path the reader and connection are closed, including when no Q0=1 row was
        ' found.
        myReader.Close()
        myConn1.Close()
        myConn1 = Nothing
    End Sub

End Class
