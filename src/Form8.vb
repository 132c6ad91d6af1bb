' Builds a maximised or windowed display of draw results and scrolls it upward on a timer.
' Form8_Load reads layout, fonts, visibility and sound settings from the qnbase row with Q0=1. It
' then reads the draw key and mode from shuju/Config.txt and calls JiangXiang, which adds one
' header per result group and hands each group to MingDanTxt or MingDanIMG to lay out its entries
' inside Panel1. LieShu has to run before each group's layout, because it fills the spacing and
' alignment fields that the layout reads. Timer1 then moves Panel1 upward and wraps it. Dragging,
' the context menu and the font dialog write positions, fonts and visibility back to qnbase, so
' the next load rebuilds the edited layout.
Imports System.Data.OleDb
Imports System.IO

Public Class Form8
    ''' <summary>
    ''' True builds the text-only list through MingDanTxt; False builds the picture list through
    ''' MingDanIMG. Load first sets it from Q119, then overrides it from the second line of
    ''' Config.txt when that file can be read.
    ''' </summary>
    Dim WenOrImg As Boolean
    ''' <summary>
    ''' Raw second line of Config.txt. Only the exact value "PictureDraw" selects picture mode;
    ''' anything else gives text.
    ''' </summary>
    Dim WenOrImgStr As String

    ''' <summary>
    ''' First line of Config.txt. Every shuju query matches it against Q11. When it is empty or was
    ''' never read, Load skips JiangXiang and Panel1 stays empty.
    ''' </summary>
    Dim ChouJiangQiShu As String
    '------------------------------------------------
    Dim YinCangHaoMaWei As Boolean
    ''' <summary>
    ''' YinCangHaoMaWei is True only when Q5 is "0". The start and end are width positions counted
    ''' from 1 that LenC compares against. Both are 0 when unset, and that range masks nothing.
    ''' </summary>
    Dim YinCangHaoMaWeiSart As Integer
    Dim YinCangHaoMaWeiEnd As Integer

    ''' <summary>
    ''' Colour and font copied onto every generated list label. Only the Q103 block in Load and
    ''' IsJXTopLeftFont assign these fields. The per-label font blocks in Load declare a local
    ''' ImgColor that shadows this field, so they leave it alone.
    ''' </summary>
    Dim ImgColor As System.Drawing.Color
    Dim ImgFont As Font

    ''' <summary>
    ''' MaxLenJiang is the padded width MingDan gives each entry (default 10). MaxLenJiangStr is the
    ''' sample text whose measured size fixes every entry cell in MingDanTxt and MingDanIMG.
    ''' </summary>
    Dim MaxLenJiang As Integer
    Dim MaxLenJiangStr As String

    ''' <summary>
    ''' Row gap, column gap and text alignment for the group currently being laid out. LieShu
    ''' overwrites them for each group, so after the build they hold the values of the last group
    ''' that had a jiangxiang row.
    ''' </summary>
    Dim JXJianJuTop As Integer
    Dim JXJianJuLeft As Integer
    Dim JXJuZhong As String
    ''' <summary>
    ''' Becomes False when Q142 is "1". The list is then pinned at Top 0 and the timer starts
    ''' disabled.
    ''' </summary>
    Dim GunDongBool As Boolean

    ''' <summary>
    ''' Third line of Config.txt, 0 when absent. When nonzero, JiangXiang shows only the group whose
    ''' Q1 equals it.
    ''' </summary>
    Dim YiChouWanJiang As Integer = 0
    ''' <summary>
    ''' True unless Q143 is "1". When True, entries wrap by the per-group column count from LieShu.
    ''' When False, the group's entry count picks one, two or three columns.
    ''' </summary>
    Dim AnJiangXiangLieXianShiBool As Boolean

    ''' <summary>
    ''' One drag flag per movable control. MouseDown sets it and MouseUp clears it, so MouseMove
    ''' only moves the control that is actually being dragged.
    ''' </summary>
    Dim MovBoll_PLogo As Boolean
    Dim MovBoll_L45 As Boolean
    Dim MovBoll_L50 As Boolean
    Dim MovBoll_L67 As Boolean
    Dim MovBoll_L9 As Boolean
    Dim MovBoll_LDate As Boolean
    Dim MovBoll_Panel2 As Boolean

    ''' <summary>
    ''' CurrX/CurrY follow the dragged control's new place and are what MouseUp saves. MousX/MousY
    ''' are the grab point inside the control at MouseDown.
    ''' </summary>
    Dim CurrX As Integer
    Dim CurrY As Integer
    Dim MousX As Integer
    Dim MousY As Integer

    ''' <summary>
    ''' Name of the control the context menu was opened over. The Font, Center and Hide handlers
    ''' branch on it.
    ''' </summary>
    Dim IdStr As String
    ''' <summary>
    ''' A single player for the whole form, so a new sound replaces the old one and FormClosing can
    ''' stop whatever is playing.
    ''' </summary>
    Dim SoundPlayer As New Media.SoundPlayer

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' 0x02000000 is WS_EX_COMPOSITED, which double-buffers the window together with its
            ' child controls and reduces flicker while Panel1 moves every tick. WS_EX_LAYERED is not
            ' set: a layered window is not drawn until its layered attributes are applied.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Each Dispose sits in its own Try. A form without a background image (Nothing) then still
    ''' lets the logo image be released.
    ''' </summary>
    Private Sub Form8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SoundPlayer.Stop()

        Try
            Me.BackgroundImage.Dispose()
        Catch ex As Exception

        End Try
        Try
            PLogo.BackgroundImage.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Escape closes the form. Space pauses or resumes scrolling by toggling Timer1, and it can
    ''' also start a list that Load left still.
    ''' </summary>
    Private Sub Form8_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Space Then
            If Timer1.Enabled = True Then
                Timer1.Enabled = False
            Else
                Timer1.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does all setup in one pass over the qnbase row, and the order matters. Label sizes and Tops
    ''' are set before any Left is centred, and L9 is placed before Panel2's default height is
    ''' derived from it. Panel2 is sized before Panel1 copies its width. The Q103 style and
    ''' Config.txt are read before JiangXiang builds labels with them. If there is no row, nothing
    ''' is configured and the designer layout stays.
    ''' </summary>
    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Opens at the same screen position as Form3.
        Me.Top = Form3.Top
        Me.Left = Form3.Left
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rgd As System.Data.OleDb.OleDbDataReader
        ' The reader on this connection stays open through the whole of Load, including the
        ' JiangXiang call. The helper methods therefore open connections of their own.
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        ' Only the row with Q0=1 holds the settings, and every update in this form targets that
        ' same row.
        cmd = New System.Data.OleDb.OleDbCommand("select * from qnbase where Q0=1", cn)
        rgd = cmd.ExecuteReader()

        ' Q119 "1" selects pictures; null or any other value gives text. The second line of
        ' Config.txt can still override this further down.
        If rgd.Read() Then
            If IsDBNull(rgd.Item("Q119")) Then
                WenOrImg = True
            ElseIf rgd.Item("Q119") = "1" Then
                WenOrImg = False
            Else
                WenOrImg = True
            End If

            ' Q52 is the tick length in milliseconds, 90 when blank. Timer.Interval rejects 0 or
            ' less, so such a value throws here.
            If IsDBNull(rgd.Item("Q52")) Then
                Timer1.Interval = 90
            ElseIf rgd.Item("Q52") = "" Then
                Timer1.Interval = 90
            Else
                Timer1.Interval = rgd.Item("Q52")
            End If

            ' The waiting message is set only when Q91 is null, empty or "-1". Any other value
            ' leaves the label's designer text.
            If IsDBNull(rgd.Item("Q91")) Then
                LPaoMaDeng.Text = "The draw has not yet begun."
            ElseIf rgd.Item("Q91") = "" Then
                LPaoMaDeng.Text = "The draw has not yet begun."
            ElseIf rgd.Item("Q91") = "-1" Then
                LPaoMaDeng.Text = "The draw has not yet begun."
            End If


            ' Q46 null or "0" gives a maximised window without a control box. Any other value
            ' gives a normal window titled with Q45 and sized from Q47 and Q48, or 800 by 600 when
            ' those are blank.
            If IsDBNull(rgd.Item("Q46")) Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.WindowState = FormWindowState.Maximized
            ElseIf rgd.Item("Q46") = "0" Then
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.MinimizeBox = True
                Me.MaximizeBox = False
                Me.ControlBox = True
                Me.Text = rgd.Item("Q45").ToString()

                If IsDBNull(rgd.Item("Q47")) Then
                    Me.Width = 800
                ElseIf rgd.Item("Q47") = "" Then
                    Me.Width = 800
                Else
                    Me.Width = rgd.Item("Q47")
                End If

                If IsDBNull(rgd.Item("Q48")) Then
                    Me.Height = 600
                ElseIf rgd.Item("Q48") = "" Then
                    Me.Height = 600
                Else
                    Me.Height = rgd.Item("Q48")
                End If

                Me.WindowState = FormWindowState.Normal
            End If
            '---------------------本期奖项音频-------------------------------------
            Dim qnWavPath As String
            ' A Q104 value containing a colon, such as a drive path, is used as a full path;
            ' otherwise it is taken relative to the startup folder. Null gives an empty path,
            ' which PlayFile and PlayFileLoop treat as "stop".
            If IsDBNull(rgd.Item("Q104")) Then
                qnWavPath = ""
            Else
                If InStr(rgd.Item("Q104"), ":") <> 0 Then
                    qnWavPath = rgd.Item("Q104")
                Else
                    qnWavPath = Application.StartupPath + "/" & rgd.Item("Q104")
                End If
            End If

            ' Q118 "0" loops the sound; null or any other value plays it once.
            If IsDBNull(rgd.Item("Q118")) Then
                PlayFile(qnWavPath)
            ElseIf rgd.Item("Q118") = "0" Then
                PlayFileLoop(qnWavPath)
            Else
                PlayFile(qnWavPath)
            End If


            '-------------------------------------------------
            Try
                '-----------------------背景图----------------------------
                If IsDBNull(rgd.Item("Q49")) Then
                    Me.BackgroundImage = Image.FromFile("")
                ElseIf rgd.Item("Q49") = "" Then
                    Me.BackgroundImage = Image.FromFile("")
                Else
                    Dim Qnimg As Image
                    Dim Bitimg As Image
                    ' The image read from file is copied into a new Bitmap and the original is
                    ' disposed. GDI+ then no longer holds the file open while the copy stays on
                    ' the form.
                    Qnimg = Image.FromFile(Application.StartupPath + "/" & rgd.Item("Q49"))
                    Bitimg = New Bitmap(Qnimg)
                    Qnimg.Dispose()

                    Me.BackgroundImage = Bitimg

                End If

            Catch ex As Exception

            End Try

            '----------模式-----------------------------

            If IsDBNull(rgd.Item("Q98")) Then
                ' Q98 has to match one of the ImageLayout names exactly. Null or any other text
                ' falls back to Stretch.
                Me.BackgroundImageLayout = ImageLayout.Stretch
            ElseIf rgd.Item("Q98") = "Zoom" Then
                Me.BackgroundImageLayout = ImageLayout.Zoom
            ElseIf rgd.Item("Q98") = "Tile" Then
                Me.BackgroundImageLayout = ImageLayout.Tile
            ElseIf rgd.Item("Q98") = "Stretch" Then
                Me.BackgroundImageLayout = ImageLayout.Stretch
            ElseIf rgd.Item("Q98") = "Center" Then
                Me.BackgroundImageLayout = ImageLayout.Center
            ElseIf rgd.Item("Q98") = "None" Then
                Me.BackgroundImageLayout = ImageLayout.None

            Else
                Me.BackgroundImageLayout = ImageLayout.Stretch

            End If

            If IsDBNull(rgd.Item("Q45")) Then
                L45.Text = ""
            Else
                L45.Text = rgd.Item("Q45")
            End If

            ' Q32 holds ten comma-separated fields written by EditFont: colour, family, size,
            ' GraphicsUnit number, GDI charset, vertical flag, then 1 or 0 for bold, italic,
            ' underline and strikeout. A short list, an unknown family or an unreadable colour
            ' throws, and the Catch keeps the label's designer font and colour. L50 (Q51), LDate
            ' (Q64), L67 (Q72), L9 (Q10) and the list style (Q103) use the same format.
            Try
                '----------字体-----------------

                If IsDBNull(rgd.Item("Q32")) Then
                    L45.ForeColor = Color.Black
                    L45.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q32") = "" Then
                    L45.ForeColor = Color.Black
                    L45.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q32"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim ImgColor As System.Drawing.Color
                    ImgColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    L45.ForeColor = ImgColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    ' Each style field is a string compared with the number 1. "1" switches the
                    ' style on and "0" leaves it off; a non-numeric field throws into the Catch.
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    ' The stored number is converted to the enum by value, so "3" gives
                    ' GraphicsUnit.Point.
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    L45.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                End If
            Catch ex As Exception

            End Try


            ' Flags Q150 to Q153 show a label only when the stored value is "0". Null, or the "1"
            ' that EditHide writes, keeps it hidden.
            If IsDBNull(rgd.Item("Q150")) Then
                L45.Visible = False
            ElseIf rgd.Item("Q150") = "0" Then
                L45.Visible = True
            Else
                L45.Visible = False
            End If

            If IsDBNull(rgd.Item("Q151")) Then
                L50.Visible = False
            ElseIf rgd.Item("Q151") = "0" Then
                L50.Visible = True
            Else
                L50.Visible = False
            End If

            If IsDBNull(rgd.Item("Q152")) Then
                L67.Visible = False
            ElseIf rgd.Item("Q152") = "0" Then
                L67.Visible = True
            Else
                L67.Visible = False
            End If

            If IsDBNull(rgd.Item("Q153")) Then
                L9.Visible = False
            ElseIf rgd.Item("Q153") = "0" Then
                L9.Visible = True
            Else
                L9.Visible = False
            End If

            '-------------top-------------------------

            If IsDBNull(rgd.Item("Q33")) Then
                L45.Top = 30

            ElseIf rgd.Item("Q33") = "" Then
                L45.Top = 30

            Else
                L45.Top = rgd.Item("Q33")
            End If
            '------------left-----------------------------

            If IsDBNull(rgd.Item("Q27")) Then
                ' A blank Q27 centres the label using the current widths. CInt rounds halves to
                ' even, so a form 800 wide and a label 301 wide give 249.5, which becomes 250. A
                ' blank Left is exactly what the Center menu and ToolStripMenuItemMainAuto save in
                ' order to get this centring back.
                L45.Left = CInt((Me.Width - L45.Width) / 2)
            ElseIf rgd.Item("Q27") = "" Then
                L45.Left = CInt((Me.Width - L45.Width) / 2)
            Else
                L45.Left = rgd.Item("Q27")

            End If

            '----------------------logo----------------
            If IsDBNull(rgd.Item("Q127")) Then
                ' Q127 "0" shows the logo. Its size defaults to 200 by 80 at Top 100, and it is
                ' centred when Q132 is blank.
                PLogo.Visible = False
            ElseIf rgd.Item("Q127") = "0" Then
                PLogo.Visible = True
            Else
                PLogo.Visible = False
            End If
            Try
                If IsDBNull(rgd.Item("Q128")) Then
                    PLogo.BackgroundImage = Image.FromFile("")
                ElseIf rgd.Item("Q128") = "" Then
                    PLogo.BackgroundImage = Image.FromFile("")
                Else
                    Dim Qnimg As Image
                    Dim Bitimg As Image
                    Qnimg = Image.FromFile(Application.StartupPath + "/" & rgd.Item("Q128"))
                    Bitimg = New Bitmap(Qnimg)
                    Qnimg.Dispose()
                    PLogo.BackgroundImage = Bitimg

                End If

            Catch ex As Exception

            End Try


            If IsDBNull(rgd.Item("Q129")) Then
                PLogo.Width = 200
            ElseIf rgd.Item("Q129") = "" Then
                PLogo.Width = 200
            Else
                PLogo.Width = rgd.Item("Q129")
            End If

            If IsDBNull(rgd.Item("Q130")) Then
                PLogo.Height = 80
            ElseIf rgd.Item("Q130") = "" Then
                PLogo.Height = 80
            Else
                PLogo.Height = rgd.Item("Q130")
            End If


            If IsDBNull(rgd.Item("Q131")) Then
                PLogo.Top = 100
            ElseIf rgd.Item("Q131") = "" Then
                PLogo.Top = 100
            Else
                PLogo.Top = rgd.Item("Q131")
            End If


            If IsDBNull(rgd.Item("Q132")) Then
                PLogo.Left = CInt((Me.Width - PLogo.Width) / 2)
            ElseIf rgd.Item("Q132") = "" Then
                PLogo.Left = CInt((Me.Width - PLogo.Width) / 2)
            Else
                PLogo.Left = rgd.Item("Q132")

            End If
            '-------------------------50---------------------
            If IsDBNull(rgd.Item("Q50")) Then
                L50.Text = ""
            Else
                L50.Text = rgd.Item("Q50")
            End If

            Try

                'color-------------------
                If IsDBNull(rgd.Item("Q51")) Then
                    L50.ForeColor = Color.Black
                    L50.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q51") = "" Then
                    L50.ForeColor = Color.Black
                    L50.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q51"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim ImgColor As System.Drawing.Color
                    ImgColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    L50.ForeColor = ImgColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    L50.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                End If

            Catch ex As Exception

            End Try


            If IsDBNull(rgd.Item("Q70")) Then
                L50.Top = 96

            ElseIf rgd.Item("Q70") = "" Then
                L50.Top = 96

            Else
                L50.Top = rgd.Item("Q70")
            End If
            '------------left-----------------------------

            If IsDBNull(rgd.Item("Q71")) Then
                L50.Left = CInt((Me.Width - L50.Width) / 2)
            ElseIf rgd.Item("Q71") = "" Then
                L50.Left = CInt((Me.Width - L50.Width) / 2)
            Else
                L50.Left = rgd.Item("Q71")

            End If
            '----------开奖期数---读文本-----------------------------
            Try
                Dim Reader As TextReader = File.OpenText(Application.StartupPath + "/shuju/Config.txt")
                Dim ConfigStr As String
                ConfigStr = Reader.ReadToEnd()
                Reader.Close()
                Reader.Dispose()
                Dim ConfigArr() = Split(ConfigStr, vbCrLf)
                ChouJiangQiShu = ConfigArr(0)
                WenOrImgStr = ConfigArr(1)
                If WenOrImgStr = "PictureDraw" Then
                    WenOrImg = False
                Else
                    WenOrImg = True
                End If
                If (IsDBNull(ConfigArr(0))) Or ConfigArr(0) = "" Then
                    YiChouWanJiang = 0
                Else
                    YiChouWanJiang = ConfigArr(2)
                End If
            Catch ex As Exception
            End Try


            '---------------------------------------------'choujiangshijiancuo---有问题
            If IsDBNull(rgd.Item("Q63")) Then
                ' Q63 "0" shows the date label; null or any other value hides it.
                LDate.Visible = False
            ElseIf rgd.Item("Q63") = "0" Then
                LDate.Visible = True
            Else
                LDate.Visible = False
            End If


            ' The first config line serves both as the query key for shuju.Q11 and as LDate's
            ' text. A key that is missing or not a date leaves LDate empty; the tooltip shows the
            ' raw value.
            Try
                LDate.Text = Format(DateValue(ChouJiangQiShu), "yyyy-MM-dd")
            Catch ex As Exception

            End Try
            ToolTip1.SetToolTip(LDate, ChouJiangQiShu)

            Try
                'color-------------------
                If IsDBNull(rgd.Item("Q64")) Then
                    LDate.ForeColor = Color.Black
                    LDate.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q64") = "" Then
                    LDate.ForeColor = Color.Black
                    LDate.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q64"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim ImgColor As System.Drawing.Color
                    ImgColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    LDate.ForeColor = ImgColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    LDate.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                End If
            Catch ex As Exception

            End Try
            '-------------67----------------------------------------'choujiangshijiancuo

            If IsDBNull(rgd.Item("Q67")) Then
                L67.Text = ""
            Else
                L67.Text = rgd.Item("Q67")
            End If

            Try

                'color-------------------
                If IsDBNull(rgd.Item("Q72")) Then
                    L67.ForeColor = Color.Black
                    L67.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q72") = "" Then
                    L67.ForeColor = Color.Black
                    L67.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q72"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim ImgColor As System.Drawing.Color
                    ImgColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    L67.ForeColor = ImgColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    L67.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                End If
            Catch ex As Exception

            End Try

            '-------------------------------top-------------------

            If IsDBNull(rgd.Item("Q68")) Then
                L67.Top = 140

            ElseIf rgd.Item("Q68") = "" Then
                L67.Top = 140

            Else
                L67.Top = rgd.Item("Q68")
            End If
            ' Both Tops are set before either Left, because the default Lefts depend on whether
            ' L67 and LDate share a row.
            If IsDBNull(rgd.Item("Q65")) Then
                LDate.Top = 140

            ElseIf rgd.Item("Q65") = "" Then
                LDate.Top = 140

            Else
                LDate.Top = rgd.Item("Q65")
            End If
            '----------------------left------------------
            If IsDBNull(rgd.Item("Q69")) Then
                If L67.Top = LDate.Top Then
                    ' When L67 and LDate share a Top, they are centred as one block with a
                    ' 10-pixel gap and LDate first. With a form 800 wide, L67 200 wide and LDate
                    ' 150 wide, LDate.Left is (800-200-150-10)/2 = 220 and L67.Left is 220+150+10
                    ' = 380.
                    L67.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2 + LDate.Width + 10)
                Else
                    L67.Left = CInt((Me.Width - L67.Width) / 2)
                End If
            ElseIf rgd.Item("Q69") = "" Then
                If L67.Top = LDate.Top Then
                    L67.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2 + LDate.Width + 10)
                Else
                    L67.Left = CInt((Me.Width - L67.Width) / 2)
                End If
            Else
                L67.Left = rgd.Item("Q69")

            End If

            If IsDBNull(rgd.Item("Q66")) Then
                If L67.Top = LDate.Top Then
                    LDate.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2)
                Else
                    LDate.Left = CInt((Me.Width - LDate.Width) / 2)
                End If
            ElseIf rgd.Item("Q66") = "" Then
                If L67.Top = LDate.Top Then
                    LDate.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2)
                Else
                    LDate.Left = CInt((Me.Width - LDate.Width) / 2)
                End If
            Else
                LDate.Left = rgd.Item("Q66")

            End If

            '----------------------9---------------------
            If IsDBNull(rgd.Item("Q9")) Then
                L9.Text = ""
            Else
                L9.Text = rgd.Item("Q9")
            End If
            '------------------color-------------------
            Try
                If IsDBNull(rgd.Item("Q10")) Then
                    L9.ForeColor = Color.Black
                    L9.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q10") = "" Then
                    L9.ForeColor = Color.Black
                    L9.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q10"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim ImgColor As System.Drawing.Color
                    ImgColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    L9.ForeColor = ImgColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    L9.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                End If
            Catch ex As Exception

            End Try

            '---------------------top------------------
            If IsDBNull(rgd.Item("Q11")) Then
                L9.Top = 180

            ElseIf rgd.Item("Q11") = "" Then
                L9.Top = 180

            Else
                L9.Top = rgd.Item("Q11")
            End If
            '-----------------------left-------------------

            If IsDBNull(rgd.Item("Q12")) Then
                L9.Left = CInt((Me.Width - L9.Width) / 2)
            ElseIf rgd.Item("Q12") = "" Then
                L9.Left = CInt((Me.Width - L9.Width) / 2)
            Else
                L9.Left = rgd.Item("Q12")

            End If

            '----------------------5---------
            If IsDBNull(rgd.Item("Q5")) Then
                ' Masking is on only for Q5 "0". Q6 and Q7 give the inclusive width range that
                ' LenC masks.
                YinCangHaoMaWei = False
            ElseIf rgd.Item("Q5") = "0" Then
                YinCangHaoMaWei = True
            Else
                YinCangHaoMaWei = False
            End If
            '---------------6--隐藏号码位-起开始-------------
            If IsDBNull(rgd.Item("Q6")) Then
                YinCangHaoMaWeiSart = 0
            ElseIf rgd.Item("Q6") = "" Then
                YinCangHaoMaWeiSart = 0
            Else
                YinCangHaoMaWeiSart = CInt(rgd.Item("Q6"))
            End If
            '---------------7--隐藏号码位-结束-------------
            If IsDBNull(rgd.Item("Q7")) Then
                YinCangHaoMaWeiEnd = 0
            ElseIf rgd.Item("Q7") = "" Then
                YinCangHaoMaWeiEnd = 0
            Else
                YinCangHaoMaWeiEnd = CInt(rgd.Item("Q7"))
            End If
            '-----------------PAOMADENG-----------------
            'Width----------------------
            If IsDBNull(rgd.Item("Q53")) Then
                ' Panel2 defaults to the form width and to the height left under L9 less 10. For
                ' example, a form 600 high with L9 at Top 180 and 60 high gives 350, which is why
                ' L9 is placed first.
                Panel2.Width = Me.Width
            ElseIf rgd.Item("Q53") = "" Then
                Panel2.Width = Me.Width
            Else
                Panel2.Width = rgd.Item("Q53")
            End If

            'height----------------------
            If IsDBNull(rgd.Item("Q54")) Then
                Panel2.Height = Me.Height - L9.Top - L9.Height - 10
            ElseIf rgd.Item("Q54") = "" Then
                Panel2.Height = Me.Height - L9.Top - L9.Height - 10
            Else
                Panel2.Height = rgd.Item("Q54")
            End If

            'top----------------------
            If IsDBNull(rgd.Item("Q55")) Then

                ' The default Top of 222 is the same value ToolStripMenuItemMainAuto resets Panel2
                ' to.
                Panel2.Top = 222
            ElseIf rgd.Item("Q55") = "" Then
                Panel2.Top = 222
            Else
                Panel2.Top = rgd.Item("Q55")
            End If

            'left----------------------
            If IsDBNull(rgd.Item("Q56")) Then
                Panel2.Left = CInt((Me.Width - Panel2.Width) / 2)
            ElseIf rgd.Item("Q56") = "" Then
                Panel2.Left = CInt((Me.Width - Panel2.Width) / 2)
            Else
                Panel2.Left = rgd.Item("Q56")
            End If

            ' Panel1 starts with no height and Panel2's width. Each label that JiangXiang,
            ' MingDanTxt and MingDanIMG add grows its Height, and Timer1 scrolls it from this Top.
            Panel1.Width = Panel2.Width
            Panel1.Height = 0
            Panel1.Top = Panel2.Top
            Panel1.Left = 0
            'color-------------------

            Try

                ' This style is kept in two places: on LPaoMaDeng, and in ImgFont/ImgColor, which
                ' every generated list label copies. IsJXTopLeftFont writes the same Q103 column,
                ' so a font picked for the list comes back here on the next load.
                If IsDBNull(rgd.Item("Q103")) Then
                    LPaoMaDeng.ForeColor = Color.Black
                    ImgColor = Color.Black
                    ImgFont = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    LPaoMaDeng.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                ElseIf rgd.Item("Q103") = "" Then
                    LPaoMaDeng.ForeColor = Color.Black
                    ImgColor = Color.Black
                    ImgFont = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    LPaoMaDeng.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    Dim arrStr() = Split(rgd.Item("Q103"), ",")

                    Dim Font_Color As String = arrStr(0)
                    Dim Font_Family As String = arrStr(1)
                    Dim Font_Size As String = arrStr(2)
                    Dim Font_GraphicsUnit As String = arrStr(3)
                    Dim Font_GdiCharSet As String = arrStr(4)
                    Dim Font_GdiVerticalFont As String = arrStr(5)

                    Dim Font_Bold As String = arrStr(6)
                    Dim Font_Italic As String = arrStr(7)
                    Dim Font_Underline As String = arrStr(8)
                    Dim Font_Strikeout As String = arrStr(9)

                    Dim PaoMaDengColor As System.Drawing.Color
                    PaoMaDengColor = System.Drawing.ColorTranslator.FromHtml(Font_Color)

                    ImgColor = PaoMaDengColor
                    LPaoMaDeng.ForeColor = PaoMaDengColor

                    Dim ImgFamily As New FontFamily(Font_Family)
                    Dim ImgFontStyle As FontStyle = FontStyle.Regular
                    If Font_Bold = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Bold
                    End If
                    If Font_Italic = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Italic
                    End If
                    If Font_Underline = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Underline
                    End If
                    If Font_Strikeout = 1 Then
                        ImgFontStyle = ImgFontStyle Or FontStyle.Strikeout
                    End If
                    Dim ImgGraphics As GraphicsUnit = Font_GraphicsUnit
                    ImgFont = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)
                    LPaoMaDeng.Font = New Font(ImgFamily, Font_Size, ImgFontStyle, ImgGraphics, Font_GdiCharSet, Font_GdiVerticalFont)


                End If
            Catch ex As Exception

            End Try

            '----------------------139---秒读一个------------------
            If IsDBNull(rgd.Item("Q139")) Then
                ' Q139 and Q140 set MingDan's padding width and the text that measures entry
                ' cells. When blank they fall back to 10 and a fixed sample string.
                MaxLenJiang = 10
            ElseIf rgd.Item("Q139") = "" Then
                MaxLenJiang = 10
            Else
                MaxLenJiang = CInt(rgd.Item("Q139"))
            End If

            If IsDBNull(rgd.Item("Q140")) Then
                MaxLenJiangStr = "您好"
            ElseIf rgd.Item("Q140") = "" Then
                MaxLenJiangStr = "您好"
            Else
                MaxLenJiangStr = rgd.Item("Q140")
            End If

            ' Q142 "1" turns scrolling off and Q143 "1" turns the per-group column layout off.
            ' Null or any other value leaves both on.
            If IsDBNull(rgd.Item("Q142")) Then
                GunDongBool = True
            ElseIf rgd.Item("Q142") = "1" Then
                GunDongBool = False
            Else
                GunDongBool = True
            End If

            If IsDBNull(rgd.Item("Q143")) Then
                AnJiangXiangLieXianShiBool = True
            ElseIf rgd.Item("Q143") = "1" Then
                AnJiangXiangLieXianShiBool = False
            Else
                AnJiangXiangLieXianShiBool = True
            End If

            ' A non-scrolling list is pinned to the top with the timer stopped. Pressing Space can
            ' still start it.
            If GunDongBool = False Then
                Panel1.Top = 0
                Timer1.Enabled = False
            End If

            ' An unread Config.txt leaves ChouJiangQiShu as Nothing, which VB treats as equal to
            ' "", so JiangXiang is skipped.
            If IsDBNull(ChouJiangQiShu) Or ChouJiangQiShu = "" Then
            Else
                JiangXiang()
            End If

            ' LPaoMaDeng is placed after any list has been built. The Double results of the
            ' divisions are rounded to whole pixels when assigned.
            LPaoMaDeng.Top = Panel2.Height / 2
            LPaoMaDeng.Left = (Panel2.Width - LPaoMaDeng.Width) / 2
        End If

        ' The reader is closed before its connection; both stay open until Load has finished
        ' everything above.
        rgd.Close()
        cn.Close()
        cn = Nothing

    End Sub
    '-----------------------------little------------------------------------

    Sub JiangXiang()
        ' Builds the list in Panel1, one header per result group followed by that group's entries.
        ' Groups are the shuju rows whose Q11 equals the draw key, grouped by Q1, Q2 and Q10 with
        ' a row count, newest first by max(Q3) and then max(Q0). Columns are read by index: 0 is
        ' the group id passed on, 1 the header text, 2 the optional prize text and 3 the row
        ' count.
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rgd As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        Dim JXSelectYiChouQiShu As String
        ' A nonzero YiChouWanJiang narrows the query to a single group. Because it is an Integer,
        ' it puts only a number into the query text.
        If YiChouWanJiang = 0 Then
            JXSelectYiChouQiShu = ""
        Else
            JXSelectYiChouQiShu = " and Q1='" & YiChouWanJiang & "' "
        End If

        cmd = New System.Data.OleDb.OleDbCommand("select Q1,Q2,Q10,count(*),max(Q3) from shuju where Q11=? " & JXSelectYiChouQiShu & "group by Q1,Q2,Q10 order by max(Q3) desc,max(Q0) desc", cn)
        cmd.Parameters.AddWithValue("?", ChouJiangQiShu)
        rgd = cmd.ExecuteReader()
        Dim JX As System.Windows.Forms.Label
        Dim JXStr As String
        Dim JXa As System.Windows.Forms.Label

        ' The two branches build the same header. They differ only in whether the entries are then
        ' laid out as text or as pictures.
        While rgd.Read()
            If WenOrImg = True Then
                ' The hidden JXa label always includes the prize line. Its size, not JX's own,
                ' sets JX's centred X and the amount Panel1 grows by, so headers keep the same
                ' step whether or not a prize is shown.
                JXa = New Label
                JXa.Name = "JXa"
                JXa.ForeColor = ImgColor
                JXa.Font = ImgFont
                JXa.Text = rgd.Item(1) & "（" & rgd.Item(3) & "）" & vbCrLf & "（Prize:" & rgd.Item(2) & "）" & vbCrLf '赏金
                JXa.AutoSize = True
                JXa.Visible = False
                Panel1.Controls.Add(JXa)

                JX = New Label
                JX.Name = "JX"
                JX.ForeColor = ImgColor
                JX.Font = ImgFont
                ' The prize line is left out when Q10 is null or empty.
                If IsDBNull(rgd.Item(2)) Then
                    JXStr = ""
                ElseIf rgd.Item(2) = "" Then
                    JXStr = ""
                Else
                    JXStr = "（Prize:" & rgd.Item(2) & "）" & vbCrLf '赏金
                End If
                JX.Text = rgd.Item(1) & "（" & rgd.Item(3) & "）" & vbCrLf & JXStr
                JX.ContextMenuStrip = ContextMenuStrip1
                ' JX is placed at Panel1's current bottom. Height then grows so that the group's
                ' entries start below it.
                JX.Location = New Point((Panel1.Width - JXa.Width) / 2, Panel1.Height)
                Panel1.Height = Panel1.Height + JXa.Height
                JX.AutoSize = True
                JX.TextAlign = ContentAlignment.TopCenter
                JX.BackColor = Color.Transparent
                Panel1.Controls.Add(JX)

                ' rgd.Item(3) is the group's row count. MingDanTxt uses it to choose 1, 2 or 3
                ' columns when the per-group column layout is off.
                MingDanTxt(rgd.Item(0), rgd.Item(3))
            Else
                JXa = New Label
                JXa.Name = "JXa"
                JXa.ForeColor = ImgColor
                JXa.Font = ImgFont
                JXa.Text = rgd.Item(1) & "（" & rgd.Item(3) & "）" & vbCrLf & "（Prize:" & rgd.Item(2) & "）" & vbCrLf '赏金
                JXa.AutoSize = True
                JXa.Visible = False
                Panel1.Controls.Add(JXa)

                JX = New Label
                JX.Name = "JX"
                JX.ForeColor = ImgColor
                JX.Font = ImgFont
                If IsDBNull(rgd.Item(2)) Then
                    JXStr = ""
                ElseIf rgd.Item(2) = "" Then
                    JXStr = ""
                Else
                    JXStr = "（Prize:" & rgd.Item(2) & "）" & vbCrLf '赏金
                End If
                JX.Text = rgd.Item(1) & "（" & rgd.Item(3) & "）" & vbCrLf & JXStr
                JX.ContextMenuStrip = ContextMenuStrip1
                JX.Location = New Point((Panel1.Width - JXa.Width) / 2, Panel1.Height)
                Panel1.Height = Panel1.Height + JXa.Height
                JX.AutoSize = True
                JX.TextAlign = ContentAlignment.TopCenter
                JX.BackColor = Color.Transparent
                Panel1.Controls.Add(JX)

                MingDanIMG(rgd.Item(0), rgd.Item(3))
            End If
        End While
        ' The group reader is closed only after the loop. Each MingDanTxt or MingDanIMG call
        ' meanwhile works on its own connection.
        rgd.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Adds one fixed-size label per entry of group JXId, starting at Panel1's current bottom.
    ''' LieShu runs first, both for the column count and for the spacing and alignment fields the
    ''' layout below reads. Every cell takes the size of a hidden label holding MaxLenJiangStr plus
    ''' two spaces, so entries of any length share one grid.
    ''' </summary>
    Public Sub MingDanTxt(ByVal JXId As String, ByVal JXCount As Integer)
        Dim NewLightI As Integer = 0
        ' LieShu returns the group's Q20 column count, or 1 when it is blank. If jiangxiang has no
        ' row for the group, it returns the id itself. A count of 0 makes the integer division
        ' below throw.
        Dim LieShuCount As Integer = CInt(LieShu(CInt(JXId)))
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()

        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rga As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        cmd = New System.Data.OleDb.OleDbCommand("select Q4,Q5 from shuju where Q11=? and Q1=?", cn)
        cmd.Parameters.AddWithValue("?", ChouJiangQiShu)
        cmd.Parameters.AddWithValue("?", JXId)

        rga = cmd.ExecuteReader()
        Dim JX As System.Windows.Forms.Label
        Dim JXa As System.Windows.Forms.Label
        Dim PaiCountCount As Integer = 0
        Dim CountLie As Integer = 0
        ' The query has no ORDER BY, so entries come in whatever order the database returns for
        ' this key and group.
        While rga.Read()
            JXa = New Label
            JXa.Name = "JXa"
            JXa.ForeColor = ImgColor
            JXa.Font = ImgFont
            JXa.Text = MaxLenJiangStr & Space(2)
            JXa.AutoSize = True
            JXa.Visible = False
            Panel1.Controls.Add(JXa)

            JX = New Label
            JX.Name = "JX"
            JX.ForeColor = ImgColor
            JX.Font = ImgFont
            ' With AutoSize off and the measuring label's size copied, every entry cell in the
            ' group is the same size whatever its text.
            JX.AutoSize = False
            JX.Width = JXa.Width
            JX.Height = JXa.Height
            JX.Text = rga.Item("Q4")
            JX.ContextMenuStrip = ContextMenuStrip1
            If YinCangHaoMaWei = True Then '隐藏号码
                ' LenC masks by display-width position, not by character index.
                JX.Text = LenC(JX.Text)
            End If

            If AnJiangXiangLieXianShiBool = True Then '按奖项的列来显示
                ' The two divisions agree only when NewLightI is a multiple of LieShuCount. Since
                ' it starts at 0, a row opens before the first entry and again after every
                ' LieShuCount entries. Height grows by one cell plus JXJianJuTop, and the entry
                ' sits at Height minus the cell height.
                If NewLightI / LieShuCount = NewLightI \ LieShuCount Then
                    NewLightI = 0
                    Panel1.Height = Panel1.Height + JXa.Height + JXJianJuTop
                End If
                ' Each row is centred. With Panel1 800 wide, 3 columns, cells 200 wide and a gap
                ' of 50, the row spans 3*250-50 = 700 and starts at (800-750+50)/2 = 50, so the
                ' cells land at 50, 300 and 550.
                JX.Location = New Point((Panel1.Width - LieShuCount * (JXa.Width + JXJianJuLeft) + JXJianJuLeft) / 2 + NewLightI * (JXa.Width + JXJianJuLeft), Panel1.Height - JXa.Height)
                NewLightI = NewLightI + 1
            Else
                ' Without per-group columns, the entry count decides the layout. 1 gives one
                ' centred column, and 2 gives a pair with a fixed 50-pixel gap, with Height
                ' growing after the second. 3 or more gives rows of three, with CountLie cycling
                ' 0, 1, 2.
                If JXCount = 1 Then
                    JX.Location = New Point((Panel1.Width - JXa.Width) / 2, Panel1.Height)
                    Panel1.Height = Panel1.Height + JXa.Height + JXJianJuTop
                ElseIf JXCount = 2 Then
                    JX.Location = New Point((Panel1.Width - 2 * (JXa.Width + 50) + 50) / 2 + PaiCountCount * (JXa.Width + 50), Panel1.Height)
                    If PaiCountCount = 1 Then
                        Panel1.Height = Panel1.Height + JXa.Height + JXJianJuTop
                    End If
                Else
                    If CountLie = 0 Then
                        Panel1.Height = Panel1.Height + JXa.Height + JXJianJuTop
                    End If
                    JX.Location = New Point((Panel1.Width - 3 * (JXa.Width + 50) + 50) / 2 + CountLie * (JXa.Width + 50), Panel1.Height - JXa.Height)
                    ' Setting -1 before the increment brings CountLie back to 0, so the next entry
                    ' opens a new row.
                    If CountLie = 2 Then
                        CountLie = -1
                    End If
                    CountLie = CountLie + 1
                End If
            End If

            ' JXJuZhong comes from jiangxiang.Q35 through LieShu. Any value other than Left or
            ' Right centres the text.
            If JXJuZhong = "Center" Then
                JX.TextAlign = ContentAlignment.MiddleCenter
            ElseIf JXJuZhong = "Left" Then
                JX.TextAlign = ContentAlignment.MiddleLeft
            ElseIf JXJuZhong = "Right" Then
                JX.TextAlign = ContentAlignment.MiddleRight
            Else
                JX.TextAlign = ContentAlignment.MiddleCenter
            End If
            JX.BackColor = Color.Transparent

            Panel1.Controls.Add(JX)

            PaiCountCount = PaiCountCount + 1
        End While
        ' Leaves 50 pixels under the group before the next header.
        Panel1.Height = Panel1.Height + 50
        rga.Close()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same layout rules as MingDanTxt, but each entry is a 250 by 250 picture with its
    ''' caption label under it. A row is therefore as high as the picture plus one caption cell.
    ''' </summary>
    Public Sub MingDanIMG(ByVal JXId As String, ByVal JXCount As Integer)
        Dim NewLightI As Integer = 0
        Dim LieShuCount As Integer = CInt(LieShu(CInt(JXId)))
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()

        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rga As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()

        cmd = New System.Data.OleDb.OleDbCommand("select Q4,Q5 from shuju where Q11=? and Q1=?", cn)
        cmd.Parameters.AddWithValue("?", ChouJiangQiShu)
        cmd.Parameters.AddWithValue("?", JXId)
        rga = cmd.ExecuteReader()
        Dim JX As System.Windows.Forms.Label
        Dim JXa As System.Windows.Forms.Label
        Dim PaiCountCount As Integer = 0
        Dim CountLie As Integer = 0
        While rga.Read()
            JXa = New Label
            JXa.Name = "JXa"
            JXa.ForeColor = ImgColor
            JXa.Font = ImgFont
            JXa.Text = MaxLenJiangStr & Space(2)
            JXa.AutoSize = True
            JXa.Visible = False
            Panel1.Controls.Add(JXa)

            JX = New Label
            Dim JXIMG As New PictureBox
            JX.Name = "JX"
            JX.ForeColor = ImgColor
            JX.Font = ImgFont
            JX.AutoSize = False
            JX.Width = JXa.Width
            JX.Height = JXa.Height
            JX.ContextMenuStrip = ContextMenuStrip1
            ' The caption shows the entry text only when XianShiImgTit gives 0, which happens when
            ' jiangxiang.Q42 is "0". Otherwise the caption is blank but keeps its size.
            If XianShiImgTit(JXId) = "0" Then
                JX.Text = rga.Item("Q4")
                If YinCangHaoMaWei = True Then '隐藏号码
                    JX.Text = LenC(JX.Text)
                End If
            Else
                JX.Text = ""
            End If
            Try
                ' Q5 is joined to the startup path with no separator added, so stored paths need
                ' their own leading separator. A failed load falls back to images/error.png; if
                ' that file fails as well, the exception is not caught here.
                Dim Qnimg As Image = Image.FromFile(Application.StartupPath & rga.Item("Q5"))
                Dim Bitimg As Image = New Bitmap(Qnimg)
                Qnimg.Dispose()

                JXIMG.Image = Bitimg
            Catch ex As Exception
                JXIMG.Image = Image.FromFile(Application.StartupPath + "/images/error.png")
            End Try
            ' The picture box size is fixed, whatever the source image's size.
            JXIMG.Width = 250
            JXIMG.Height = 250

            If AnJiangXiangLieXianShiBool = True Then '按奖项的列来显示
                ' In column mode the row height includes JXJianJuTop, but the picture is placed at
                ' Height minus picture and caption, so the gap falls above each row. The caption
                ' is centred under its picture: a 120-wide caption under a 250-wide picture is
                ' offset by (250-120)/2 = 65.
                If NewLightI / LieShuCount = NewLightI \ LieShuCount Then
                    NewLightI = 0
                    Panel1.Height = Panel1.Height + JXIMG.Height + JXa.Height + JXJianJuTop
                End If
                '---------------------------------------------------------------
                JXIMG.Location = New Point((Panel1.Width - LieShuCount * (JXIMG.Width + JXJianJuLeft) + JXJianJuLeft) / 2 + NewLightI * (JXIMG.Width + JXJianJuLeft), Panel1.Height - (JXIMG.Height + JXa.Height))
                '----------------------------------------------------------
                JX.Location = New Point((Panel1.Width - LieShuCount * (JXIMG.Width + JXJianJuLeft) + JXJianJuLeft) / 2 + NewLightI * (JXIMG.Width + JXJianJuLeft) + (JXIMG.Width - JXa.Width) / 2, Panel1.Height - JXa.Height)
                NewLightI = NewLightI + 1
            Else
                ' With a single entry, the picture and caption are stacked in one centred column,
                ' and Height grows after each of them in turn.
                If JXCount = 1 Then
                    '-------------------------------------------------
                    JXIMG.Location = New Point((Panel1.Width - JXIMG.Width) / 2, Panel1.Height)
                    Panel1.Height = Panel1.Height + JXIMG.Height
                    '---------------------------------------------
                    JX.Location = New Point((Panel1.Width - JXa.Width) / 2, Panel1.Height)
                    Panel1.Height = Panel1.Height + JXa.Height
                ElseIf JXCount = 2 Then
                    ' Two-up pictures use the fixed 50-pixel gap. The caption sits under its
                    ' picture at Height plus the picture height, and Height grows only after the
                    ' second entry.
                    JXIMG.Location = New Point((Panel1.Width - 2 * (JXIMG.Width + 50) + 50) / 2 + PaiCountCount * (JXIMG.Width + 50), Panel1.Height)
                    '---------------------------------------------
                    JX.Location = New Point((Panel1.Width - 2 * (JXIMG.Width + 50) + 50) / 2 + PaiCountCount * (JXIMG.Width + 50) + (JXIMG.Width - JXa.Width) / 2, Panel1.Height + JXIMG.Height)
                    If PaiCountCount = 1 Then
                        Panel1.Height = Panel1.Height + JXIMG.Height + JXa.Height
                    End If
                Else
                    If CountLie = 0 Then
                        Panel1.Height = Panel1.Height + (JXIMG.Height + JXa.Height)
                    End If
                    JXIMG.Location = New Point((Panel1.Width - 3 * (JXIMG.Width + 50) + 50) / 2 + CountLie * (JXIMG.Width + 50), Panel1.Height - (JXIMG.Height + JXa.Height))
                    '----------------------------------------------------------
                    JX.Location = New Point((Panel1.Width - 3 * (JXIMG.Width + 50) + 50) / 2 + CountLie * (JXIMG.Width + 50) + (JXIMG.Width - JXa.Width) / 2, Panel1.Height - JXa.Height)
                    If CountLie = 2 Then
                        CountLie = -1
                    End If
                    CountLie = CountLie + 1
                End If
            End If
            JX.TextAlign = ContentAlignment.MiddleCenter
            ' Zoom keeps each picture's aspect ratio inside the fixed box.
            JXIMG.SizeMode = PictureBoxSizeMode.Zoom
            JX.BackColor = Color.Transparent
            JXIMG.BackColor = Color.Transparent
            Panel1.Controls.Add(JXIMG)
            Panel1.Controls.Add(JX)
            PaiCountCount = PaiCountCount + 1
        End While
        Panel1.Height = Panel1.Height + 50
        rga.Close()
        cn.Close()
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Returns 0 only when the jiangxiang row with Q0 = JXId has Q42 equal to "0". A null, any
    ''' other value or a missing row returns 1. The return type is Object, and MingDanIMG compares
    ''' the result with "0", which VB evaluates as numbers. CInt turns JXId into a whole number
    ''' before it enters the query text, so a non-numeric id throws.
    ''' </summary>
    Public Function XianShiImgTit(ByVal JXId As String)
        Dim lgb As Integer
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rgd As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        cmd = New System.Data.OleDb.OleDbCommand("select Q42 from jiangxiang where Q0=" & CInt(JXId) & "", cn)
        rgd = cmd.ExecuteReader()
        If rgd.Read() Then
            If Not IsDBNull(rgd.Item(0)) AndAlso rgd.Item(0) = "0" Then
                lgb = 0
            Else
                lgb = 1
            End If
        Else
            lgb = 1
        End If
        rgd.Close()
        cn.Close()
        cn = Nothing
        Return lgb
    End Function

    ''' <summary>
    ''' Counts display width: a character whose code is above 256 counts as 2 and any other as 1.
    ''' Two CJK characters followed by one digit give 2+2+1 = 5.
    ''' </summary>
    Private Function LenCLong(ByVal ps As String)
        Dim i As Integer
        Dim PaiCountLong As Integer
        For i = 1 To Len(ps)
            If AscW(Mid(ps, i, 1)) > 256 Then
                PaiCountLong = PaiCountLong + 2
            Else
                PaiCountLong = PaiCountLong + 1
            End If
        Next
        Return PaiCountLong
    End Function
    ''' <summary>
    ''' Appends a group's entries to LPaoMaDeng.Text as padded text rows. Each entry is masked first
    ''' if masking is on, then padded with spaces up to MaxLenJiang width units. An entry wider than
    ''' that passes a negative count to Space, which throws.
    ''' </summary>
    Public Sub MingDan(ByVal JXId As String, ByVal JXCount As Integer)
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rgd As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim PaiCount As Integer = 1
        Dim LieShuCount As Integer = CInt(LieShu(CInt(JXId)))
        cmd = New System.Data.OleDb.OleDbCommand("select Q4 from shuju where Q11=? and Q1=?", cn)
        cmd.Parameters.AddWithValue("?", ChouJiangQiShu)
        cmd.Parameters.AddWithValue("?", JXId)

        rgd = cmd.ExecuteReader()
        Dim MingDanStr As String = ""
        While rgd.Read()
            MingDanStr = rgd.Item(0)
            If YinCangHaoMaWei = True Then '隐藏号码
                MingDanStr = LenC(MingDanStr)
            End If
            MingDanStr = MingDanStr & Space(CInt(MaxLenJiang - LenCLong(MingDanStr)))
            ' PaiCount starts at 1. With 3 columns, entries 1 and 2 are followed by four spaces
            ' and entry 3 by a line break.
            If PaiCount / LieShuCount = PaiCount \ LieShuCount Then
                LPaoMaDeng.Text = LPaoMaDeng.Text & MingDanStr & vbCrLf
            Else
                LPaoMaDeng.Text = LPaoMaDeng.Text & MingDanStr & Space(4)
            End If
            PaiCount = PaiCount + 1
        End While
        LPaoMaDeng.Text = LPaoMaDeng.Text & vbCrLf
        rgd.Close()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Reads one jiangxiang row and returns its column count Q20, or 1 when it is blank. As a side
    ''' effect it sets JXJianJuTop and JXJianJuLeft (50 when blank) and JXJuZhong ("Center" when
    ''' blank) for the layout that follows. The parameter doubles as the result, so with no row the
    ''' id comes back unchanged and the three fields keep their earlier values.
    ''' </summary>
    Public Function LieShu(ByVal JXID As Integer)
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim rgd As System.Data.OleDb.OleDbDataReader
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        cmd = New System.Data.OleDb.OleDbCommand("select Q20,Q22,Q23,Q35 from jiangxiang where Q0=" & JXID & "", cn)
        rgd = cmd.ExecuteReader()
        If rgd.Read() Then
            If IsDBNull(rgd.Item("Q20")) Then
                JXID = 1
            ElseIf rgd.Item("Q20") = "" Then
                JXID = 1
            Else
                JXID = rgd.Item("Q20")
            End If
            If IsDBNull(rgd.Item("Q22")) Then
                JXJianJuTop = 50
            ElseIf rgd.Item("Q22") = "" Then
                JXJianJuTop = 50
            Else
                JXJianJuTop = rgd.Item("Q22")
            End If
            If IsDBNull(rgd.Item("Q23")) Then
                JXJianJuLeft = 50
            ElseIf rgd.Item("Q23") = "" Then
                JXJianJuLeft = 50
            Else
                JXJianJuLeft = rgd.Item("Q23")
            End If
            If IsDBNull(rgd.Item("Q35")) Then
                JXJuZhong = "Center"
            ElseIf rgd.Item("Q35") = "" Then
                JXJuZhong = "Center"
            Else
                JXJuZhong = rgd.Item("Q35")
            End If
        End If
        rgd.Close()
        cn.Close()
        cn = Nothing
        Return JXID
    End Function

    ''' <summary>
    ''' Replaces with * each character whose running width, counted as in LenCLong, lies between the
    ''' start and end positions. With start 4 and end 7, an 11-digit number keeps digits 1 to 3 and
    ''' 8 to 11 and masks the rest. A wide character is judged by its second position. With both
    ''' bounds at 0 nothing is masked, because the count is always at least 1.
    ''' </summary>
    Private Function LenC(ByVal ps As String)
        Dim StrLR As String
        Dim i As Integer
        Dim GBPaiCount As Integer
        StrLR = ""
        For i = 1 To Len(ps)
            If AscW(Mid(ps, i, 1)) > 256 Then
                GBPaiCount = GBPaiCount + 2
            Else
                GBPaiCount = GBPaiCount + 1
            End If
            If GBPaiCount >= YinCangHaoMaWeiSart And GBPaiCount <= YinCangHaoMaWeiEnd Then
                StrLR = StrLR & "*"
            Else
                StrLR = StrLR & Mid(ps, i, 1)
            End If
        Next
        Return StrLR
    End Function
    ''' <summary>
    ''' Every method opens its own connection to db.mdb in the startup folder with this string, and
    ''' closes it when done.
    ''' </summary>
    Public Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function

    ''' <summary>
    ''' Each tick moves Panel1 up 19 pixels. Once its Top goes below minus its Height, the whole
    ''' list is above the view and restarts at Panel2.Height, the bottom edge. With Height 500, the
    ''' reset happens at the first Top below -500.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If WenOrImg = True Then
            Panel1.Top = Panel1.Top - 19
            If Panel1.Top < (0 - Panel1.Height) Then
                Panel1.Top = Panel2.Height
            End If
        Else
            Panel1.Top = Panel1.Top - 19
            If Panel1.Top < (0 - Panel1.Height) Then
                Panel1.Top = Panel2.Height
            End If
        End If

        ' Lets pending paint and input messages run between ticks.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' An empty path stops whatever is playing. Load reads the whole file synchronously before
    ''' Play. Any failure in loading or playing stops the player and is not reported.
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
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Works like PlayFile but repeats until Stop is called, which FormClosing does.
    ''' </summary>
    Sub PlayFileLoop(ByVal WavPath As String)

        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If

        SoundPlayer.SoundLocation = WavPath

        Try
            SoundPlayer.Load()
            SoundPlayer.PlayLooping()
        Catch ex As Exception
            SoundPlayer.Stop()
            Exit Sub
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub PLogo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseClick
        ' A right click shows MRight at the click point in form coordinates, that is the offset
        ' inside PLogo plus PLogo's position. The text is set before clamping, so it reports the
        ' real point even when the label is pushed back inside the form. With a form 800 wide,
        ' MRight 120 wide and a click at 750, Left becomes 680 while the text still says Left:750.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Top = e.Y + PLogo.Top
            MRight.Left = e.X + PLogo.Left
            MRight.Text = "Top:" & MRight.Top & "Left:" & MRight.Left
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same as the logo handler, except that e is already in form coordinates.
    ''' </summary>
    Private Sub Form8_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Text = "Top:" & e.Y & "Left:" & e.X
            MRight.Top = e.Y
            MRight.Left = e.X
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Adds Panel2's position to the click offset, then clamps the label as the other handlers do.
    ''' </summary>
    Private Sub Panel2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MRight.Visible = True
            MRight.Top = e.Y + Panel2.Top
            MRight.Left = e.X + Panel2.Left
            MRight.Text = "Top:" & MRight.Top & "Left:" & MRight.Left
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
        End If
    End Sub
    '------------------------------------------------------------------------------------
    Private Sub L45_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L45.MouseDown
        ' Stores the grab point inside the label and the label's current place, then sets only
        ' L45's flag.
        MousX = e.X
        MousY = e.Y
        CurrX = L45.Left
        CurrY = L45.Top
        MovBoll_L45 = True
    End Sub
    Private Sub L45_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L45.MouseMove
        If MovBoll_L45 = True Then
            ' e is relative to the label, which has moved with the mouse. Adding e.X minus MousX
            ' therefore shifts it by the cursor's movement since the last event: grabbed at X 10,
            ' a move reported at X 14 moves it 4 pixels right.
            CurrX = L45.Left - MousX + e.X
            CurrY = L45.Top - MousY + e.Y
            L45.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    ''' <summary>
    ''' CurrX/CurrY are shared by all drag handlers. MouseDown sets them to the control's place, so
    ''' a click without a move saves the place unchanged.
    ''' </summary>
    Private Sub L45_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L45.MouseUp
        MovBoll_L45 = False
        Call WeiZhiTopLeft("q33", "q27", CurrY, CurrX)
    End Sub

    ''' <summary>
    ''' Saves a Top/Left pair into the named qnbase columns of row Q0=1. Column names are spliced
    ''' into the SQL text and come only from literals in the callers; the values go in as
    ''' parameters, in the order of the ? marks. Passing "" as Left stores an empty value, which
    ''' Load reads as "centre this control".
    ''' </summary>
    Sub WeiZhiTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)

        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        Dim cmd As System.Data.OleDb.OleDbCommand
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim sqlStr As String


        sqlStr = "update qnbase set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=1"


        cmd = New System.Data.OleDb.OleDbCommand(sqlStr, cn)
        cmd.Parameters.AddWithValue("?", TopIntVal)
        cmd.Parameters.AddWithValue("?", LeftIntVal)

        cmd.ExecuteNonQuery()

        cn.Close()
        cn = Nothing
    End Sub

    Private Sub L50_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L50.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L50.Left
        CurrY = L50.Top
        MovBoll_L50 = True
    End Sub
    Private Sub L50_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L50.MouseMove
        If MovBoll_L50 = True Then
            CurrX = L50.Left - MousX + e.X
            CurrY = L50.Top - MousY + e.Y
            L50.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub L50_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L50.MouseUp
        MovBoll_L50 = False
        ' L50's position goes to Q70/Q71, the columns Load reads for it.
        Call WeiZhiTopLeft("q70", "q71", CurrY, CurrX)
    End Sub

    Private Sub L67_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L67.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L67.Left
        CurrY = L67.Top
        MovBoll_L67 = True
    End Sub
    Private Sub L67_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L67.MouseMove
        If MovBoll_L67 = True Then
            CurrX = L67.Left - MousX + e.X
            CurrY = L67.Top - MousY + e.Y
            L67.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub L67_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L67.MouseUp
        MovBoll_L67 = False
        ' L67's position is saved to Q68/Q69.
        Call WeiZhiTopLeft("q68", "q69", CurrY, CurrX)
    End Sub

    Private Sub L9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L9.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L9.Left
        CurrY = L9.Top
        MovBoll_L9 = True
    End Sub
    Private Sub L9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L9.MouseMove
        If MovBoll_L9 = True Then
            CurrX = L9.Left - MousX + e.X
            CurrY = L9.Top - MousY + e.Y
            L9.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub L9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L9.MouseUp
        MovBoll_L9 = False
        ' L9's position is saved to Q11/Q12 of qnbase.
        Call WeiZhiTopLeft("q11", "q12", CurrY, CurrX)
    End Sub

    Private Sub LDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LDate.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = LDate.Left
        CurrY = LDate.Top
        MovBoll_LDate = True
    End Sub
    Private Sub LDate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LDate.MouseMove
        If MovBoll_LDate = True Then
            CurrX = LDate.Left - MousX + e.X
            CurrY = LDate.Top - MousY + e.Y
            LDate.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub LDate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LDate.MouseUp
        MovBoll_LDate = False
        ' LDate's position is saved to Q65/Q66.
        Call WeiZhiTopLeft("q65", "q66", CurrY, CurrX)
    End Sub

    Private Sub Panel2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = Panel2.Left
        CurrY = Panel2.Top
        MovBoll_Panel2 = True
    End Sub
    Private Sub Panel2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If MovBoll_Panel2 = True Then
            CurrX = Panel2.Left - MousX + e.X
            CurrY = Panel2.Top - MousY + e.Y
            Panel2.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub Panel2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        MovBoll_Panel2 = False
        ' Panel2's position is saved to Q55/Q56.
        Call WeiZhiTopLeft("q55", "q56", CurrY, CurrX)
    End Sub
    '-------------------------------------------------------------

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' SourceControl is the control the menu was opened over, and its Name is kept in IdStr;
        ' sender is used late-bound. Font is hidden for the logo and the form, and the layout
        ' reset is shown only for the form.
        IdStr = sender.SourceControl.Name
        If IdStr = "PLogo" Or IdStr = "Form8" Then
            ToolStripMenuItemFont.Visible = False
        Else
            ToolStripMenuItemFont.Visible = True
        End If

        If IdStr = "Form8" Then
            ToolStripMenuItemMainAuto.Visible = True
        Else
            ToolStripMenuItemMainAuto.Visible = False
        End If

        ' Hide and Center are hidden for list labels, whose names start with JX, and for the form.
        If Strings.Left(IdStr, 2) = "JX" Or IdStr = "Form8" Then
            ToolStripMenuItemHide.Visible = False
        Else
            ToolStripMenuItemHide.Visible = True
        End If
        If Strings.Left(IdStr, 2) = "JX" Or IdStr = "Form8" Then
            ToolStripMenuItemCenter.Visible = False
        Else
            ToolStripMenuItemCenter.Visible = True
        End If
    End Sub

    Private Sub ToolStripMenuItemFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFont.Click
        ' Each top-level label maps to the qnbase column Load reads its font from. Any JX or JXa
        ' list label restyles the whole list instead.
        If IdStr = "L45" Then
            Call EditFont("q32")
        End If
        If IdStr = "L50" Then
            Call EditFont("q51")
        End If
        If IdStr = "L67" Then
            Call EditFont("q72")
        End If
        If IdStr = "L9" Then
            Call EditFont("q10")
        End If
        If IdStr = "LDate" Then
            Call EditFont("q64")
        End If
        If Strings.Left(IdStr, 2) = "JX" Then
            Call IsJXTopLeftFont(Panel1.Controls)
        End If
    End Sub

    Private Sub ToolStripMenuItemCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCenter.Click
        ' Me.Controls.Item finds the control by name among the form's direct children. Only Top is
        ' saved; Left is stored empty, so the next load centres the control again against the
        ' width at that time.
        Me.Controls.Item(IdStr).Left = CInt((Me.Width - Me.Controls.Item(IdStr).Width) / 2)
        If IdStr = "L45" Then
            Call WeiZhiTopLeft("q33", "q27", Me.Controls.Item(IdStr).Top, "")
        End If
        If IdStr = "L50" Then
            Call WeiZhiTopLeft("q70", "q71", Me.Controls.Item(IdStr).Top, "")
        End If
        If IdStr = "L67" Then
            Call WeiZhiTopLeft("q68", "q69", Me.Controls.Item(IdStr).Top, "")
        End If
        If IdStr = "L9" Then
            Call WeiZhiTopLeft("q11", "q12", Me.Controls.Item(IdStr).Top, "")
        End If
        If IdStr = "LDate" Then
            Call WeiZhiTopLeft("q65", "q66", Me.Controls.Item(IdStr).Top, "")
        End If
        If IdStr = "PLogo" Then
            Call WeiZhiTopLeft("q131", "q132", Me.Controls.Item(IdStr).Top, "")
        End If

    End Sub

    Private Sub ToolStripMenuItemHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHide.Click
        ' Hides the control now and stores "1" in its visibility column, which Load treats as
        ' hidden.
        Me.Controls.Item(IdStr).Visible = False
        If IdStr = "L45" Then
            Call EditHide("q150")
        End If
        If IdStr = "L50" Then
            Call EditHide("q151")
        End If
        If IdStr = "L67" Then
            Call EditHide("q152")
        End If
        If IdStr = "L9" Then
            Call EditHide("q153")
        End If
        If IdStr = "LDate" Then
            Call EditHide("q63")
        End If
        If IdStr = "PLogo" Then
            Call EditHide("q127")
        End If

    End Sub

    ''' <summary>
    ''' Opens FontDialog1 on the control's current font and colour, then applies and saves the
    ''' choice in the ten-field format Load parses. The dialog result is not checked, so Cancel
    ''' writes back the unchanged current font.
    ''' </summary>
    Sub EditFont(ByVal Qid As String)
        Dim i As Object
        Try
            FontDialog1.Font = Me.Controls.Item(IdStr).Font
            FontDialog1.Color = Me.Controls.Item(IdStr).ForeColor
            FontDialog1.ShowDialog()
            Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            Me.Controls.Item(IdStr).Font = FontDialog1.Font
            Me.Controls.Item(IdStr).ForeColor = FontDialog1.Color
            Dim ys As String
            ' Color.ToString gives something like "Color [Red]". It is cut down here to "Red",
            ' which ColorTranslator.FromHtml reads back.
            ys = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")

            ' Font.ToString has the form [Font: Name=..., Size=..., Units=..., GdiCharSet=...,
            ' GdiVerticalFont=...]. The brackets are cut off, each part is split on = and
            ' True/False become 1/0. A 12-point font with charset 1 and no styles therefore saves
            ' as colour,family,12,3,1,0, followed by the four style flags.
            Dim arrStr() = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")
            For i = LBound(arrStr) To UBound(arrStr)
                Dim arrStr2() = Split(arrStr(i), "=")
                ys = ys & "," & Replace(Replace(arrStr2(1), "True", "1"), "False", "0")
            Next
            ' The four style flags are appended in the order Load reads them: bold, italic,
            ' underline, strikeout.
            If FontDialog1.Font.Bold = True Then
                ys = ys & ",1"
            Else
                ys = ys & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                ys = ys & ",1"
            Else
                ys = ys & ",0"
            End If
            If FontDialog1.Font.Underline = True Then
                ys = ys & ",1"
            Else
                ys = ys & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                ys = ys & ",1"
            Else
                ys = ys & ",0"
            End If
            Dim cmd As OleDbCommand
            Dim mysql As String

            mysql = "update qnbase set [" & Qid & "]=? where [q0]=1"

            cmd = New System.Data.OleDb.OleDbCommand(mysql, cn)
            cmd.Parameters.AddWithValue("?", ys)

            cmd.ExecuteNonQuery()

            cn.Close()
            cn = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Writes "1" into the given visibility column of row Q0=1. Load shows a control only for "0".
    ''' </summary>
    Sub EditHide(ByVal Qid As String)
        Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        Dim cmd As OleDbCommand
        Dim mysql As String

        mysql = "update qnbase set [" & Qid & "]='1' where [q0]=1"

        cmd = New System.Data.OleDb.OleDbCommand(mysql, cn)
        cmd.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub

    ''' <summary>
    ''' Opens the font dialog once, for the first label in Panel1 whose name starts with JX, which
    ''' also matches the hidden JXa measuring labels. It saves the choice to Q103 and to
    ''' ImgFont/ImgColor, then copies that font and colour to every later JX or JXa label.
    ''' PictureBoxes are skipped.
    ''' </summary>
    Sub IsJXTopLeftFont(ByVal objs As Control.ControlCollection)
        Dim i As Object
        Try
            Dim bol As Boolean = True
            Dim tclr As System.Drawing.Color
            Dim tfnt As Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
            Dim t2wid As Integer
            Dim t2hei As Integer
            For Each ctrl As Control In objs
                If TypeOf ctrl Is Label Then
                    If Strings.Left(ctrl.Name, 2) = "JX" Then
                        ' bol becomes False after the first match, so the dialog appears only once
                        ' per call.
                        If bol = True Then
                            Try
                                FontDialog1.Font = ctrl.Font
                                FontDialog1.Color = ctrl.ForeColor
                                FontDialog1.ShowDialog()
                                Dim cn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
                                cn.ConnectionString = DB_CnStr()
                                cn.Open()
                                ctrl.Font = FontDialog1.Font
                                ctrl.ForeColor = FontDialog1.Color
                                tfnt = ctrl.Font
                                tclr = ctrl.ForeColor
                                t2wid = ctrl.Width
                                t2hei = ctrl.Height
                                ImgFont = tfnt
                                ImgColor = tclr
                                Dim ys As String
                                ys = Replace(Replace(FontDialog1.Color.ToString(), "Color [", ""), "]", "")

                                Dim arrStr() = Split(Mid(FontDialog1.Font.ToString(), 2, Len(FontDialog1.Font.ToString()) - 2), ",")
                                For i = LBound(arrStr) To UBound(arrStr)
                                    Dim arrStr2() = Split(arrStr(i), "=")
                                    ys = ys & "," & Replace(Replace(arrStr2(1), "True", "1"), "False", "0")
                                Next
                                If FontDialog1.Font.Bold = True Then
                                    ys = ys & ",1"
                                Else
                                    ys = ys & ",0"
                                End If
                                If FontDialog1.Font.Italic = True Then
                                    ys = ys & ",1"
                                Else
                                    ys = ys & ",0"
                                End If
                                If FontDialog1.Font.Underline = True Then
                                    ys = ys & ",1"
                                Else
                                    ys = ys & ",0"
                                End If
                                If FontDialog1.Font.Strikeout = True Then
                                    ys = ys & ",1"
                                Else
                                    ys = ys & ",0"
                                End If
                                Dim cmd As OleDbCommand
                                Dim mysql As String

                                mysql = "update qnbase set [q103]=? where [q0]=1"

                                cmd = New System.Data.OleDb.OleDbCommand(mysql, cn)
                                cmd.Parameters.AddWithValue("?", ys)

                                cmd.ExecuteNonQuery()

                                cn.Close()
                                cn = Nothing
                            Catch ex As Exception

                            End Try
                            bol = False
                        End If
                        ' Runs for every matching label, including the first one, which already
                        ' holds these values.
                        ctrl.Font = tfnt
                        ctrl.ForeColor = tclr
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItemMainAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemMainAuto.Click
        ' Resets the main layout to Load's defaults and saves it. The logo goes to a fixed 100,100
        ' and both values are stored. The other controls get their default Top with Left stored
        ' empty, so later loads keep them centred.
        PLogo.Top = 100
        PLogo.Left = 100
        Call WeiZhiTopLeft("q131", "q132", PLogo.Top, PLogo.Left)

        L45.Top = 30
        L45.Left = CInt((Me.Width - L45.Width) / 2)
        Call WeiZhiTopLeft("q33", "q27", L45.Top, "")
        L50.Top = 96
        L50.Left = CInt((Me.Width - L50.Width) / 2)
        Call WeiZhiTopLeft("q70", "q71", L50.Top, "")
        L9.Top = 180
        L9.Left = CInt((Me.Width - L9.Width) / 2)
        Call WeiZhiTopLeft("q11", "q12", L9.Top, "")
        L67.Top = 140
        ' L67 and LDate are centred as one block, as Load does when they share a Top.
        L67.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2 + LDate.Width + 10)
        Call WeiZhiTopLeft("q68", "q69", L67.Top, "")
        LDate.Top = 140
        LDate.Left = CInt((Me.Width - L67.Width - LDate.Width - 10) / 2)
        Call WeiZhiTopLeft("q65", "q66", LDate.Top, "")
        Panel2.Top = 222
        Panel2.Left = CInt((Me.Width - Panel2.Width) / 2)
        Call WeiZhiTopLeft("q55", "q56", Panel2.Top, "")
    End Sub

    Private Sub PLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = PLogo.Left
        CurrY = PLogo.Top
        MovBoll_PLogo = True
    End Sub
    Private Sub PLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseMove
        If MovBoll_PLogo = True Then
            CurrX = PLogo.Left - MousX + e.X
            CurrY = PLogo.Top - MousY + e.Y
            PLogo.Location = New Point(CurrX, CurrY)
        End If
    End Sub
    Private Sub PLogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseUp
        MovBoll_PLogo = False
        ' The logo's position goes to Q131/Q132, which Load reads.
        Call WeiZhiTopLeft("q131", "q132", CurrY, CurrX)
    End Sub

End Class
