' Handles the keyboard on the drawing form. Six navigation and confirm keys trigger a draw through
' ChouJiang, and the other function keys act only while ChouJiangKaiGuan is True. ChouJiang lets
' Chou run once per arming: it clears ChouJiangBaoHuBool before calling Chou, and when
' BaoHuShiJianInt is positive it also clears BaoHuShiJianBool and starts Timer6. F2 reads the
' parallel per-prize arrays at index DangQianJiangXiang to fill the labels and the prize picture,
' using fixed defaults for DBNull or empty entries. F5 clears that display, and F7 and F8
' overwrite shuju/Config.txt with three lines and then show Form8.
Imports System.IO
Imports System.Text
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

#Region "创建数组变量"
    ''' <summary>
    ''' Written as the second line of Config.txt by both F7 and F8.
    ''' </summary>
    Dim WenOrImgStr As String
    '创建数组变量
    Dim JiangXiangNameArr(), JiangXiangNameFontArr(), JiangXiangNameTopArr(), JiangXiangNameLeftArr(), JiangXiangJPNameArr(), JiangXiangJPNameFontArr(), JiangXiangJPNameTopArr(), JiangXiangJPNameLeftArr(), JiangXiangJPImgArr(), JiangXiangJPImgWidthArr(), JiangXiangJPImgHeightArr(), JiangXiangJPImgTopArr(), JiangXiangJPImgLeftArr() As Object
#End Region


#Region "创建变量"
    ''' <summary>
    ''' Gates every key handled here except the six keys that call ChouJiang.
    ''' </summary>
    Dim ChouJiangKaiGuan As Boolean
    ''' <summary>
    ''' Index used by F2 into all the per-prize arrays; F2 does nothing when it is negative.
    ''' </summary>
    Dim DangQianJiangXiang As Integer
    ''' <summary>
    ''' Written as the first line of Config.txt by F7 and F8.
    ''' </summary>
    Dim ChouJiangQiShu As String
    ''' <summary>
    ''' When True, a draw made by ChouJiang also enables Timer5.
    ''' </summary>
    Dim ChaRuBool As Boolean
    ''' <summary>
    ''' Written as the third line of Config.txt by F7; F8 writes 0 in its place.
    ''' </summary>
    Dim YiChouWanJiang As Integer
    ''' <summary>
    ''' Selects ChouJiang's branch: zero or less needs only ChouJiangBaoHuBool, while a positive
    ''' value also needs BaoHuShiJianBool.
    ''' </summary>
    Dim BaoHuShiJianInt As Integer
    Dim BaoHuShiJianBool As Boolean
    ''' <summary>
    ''' One-shot arming flag that ChouJiang clears before each Chou call. Nothing in this file sets
    ''' it back to True, so a repeated key press draws nothing until other code re-arms it.
    ''' </summary>
    Dim ChouJiangBaoHuBool As Boolean
    Dim ChouJiangHuoDongZhuangTai As String
    Dim ZhongJiangTiShiC As Boolean = False
    Dim QiDongShu, T4i, T4is, sTime As Integer
    Dim LianXi As String
    Dim wangcheng1, xiangmu1, kaifa2 As String
    Dim KaiShiTu As String = "", TingZhiTu As String = "", TuPianLuJingQ3Str As String = ""
    Dim PaoMaDengFangXiang As Boolean = True
    Dim PaoMaDengKaiShiZhi As String = ""
    Dim MusicGunDong As String = "", MusicZhong As String = "", MusicKaiQi As String = ""
    Dim SoundPlayer As New System.Media.SoundPlayer
    Dim Q93Bool, Q94Bool, Q8BooleanLX, JiangXiangAdd As Boolean
    Dim Q8IntLX As Integer
    Dim MovBoll_L20, MovBoll_L25, MovBoll_LZhuangTai, MovBoll_PanelButton, MovBoll_Panel2, MovBoll_LJXName, MovBoll_LJPName, MovBoll_LJPImg, MovBoll_PLogo As Boolean
    Dim NeiDingMingDanArr(), NeiDingBuZhongArr(), NeiDingBuZhongZongArr(), NeiDingDangZhongArr(), NeiDingZhongAllArr(), NeiDingZhongArr() As Object
    Dim NeiDingDangQianBuZhongStr As String = "", NeiDingYiChouZhongStr As String = "", NeiDingZhongAllStr As String = ""
#End Region


#Region "抽奖"
    ''' <summary>
    ''' Every draw key funnels through here, so this is the only place where Chou is reached from
    ''' the keyboard.
    ''' </summary>
    Public Sub ChouJiang()
        '保护时间为0时
        If BaoHuShiJianInt <= 0 Then
            ' The flag is cleared before Chou runs, so a key event handled while Chou is still
            ' running cannot start a second draw.
            If ChouJiangBaoHuBool = True Then
                ChouJiangBaoHuBool = False
                Chou()
                If ChaRuBool = True Then Timer5.Enabled = True
            End If

            '保护时间大于0时
        ElseIf BaoHuShiJianInt > 0 Then
            If BaoHuShiJianBool = True Then
                If ChouJiangBaoHuBool = True Then
                    ChouJiangBaoHuBool = False
                    Chou()

                    If ChaRuBool = True Then Timer5.Enabled = True
                End If
                ' These two steps run whenever BaoHuShiJianBool was True, even when
                ' ChouJiangBaoHuBool was False and no draw happened. Further calls then do nothing
                ' until BaoHuShiJianBool becomes True again.
                BaoHuShiJianBool = False
                Timer6.Enabled = True
            End If
        End If
    End Sub
#End Region


#Region "键盘事件，抽奖，显示获奖者信息"
    ''' <summary>
    ''' KeyUp fires once per key release, so one press gives at most one ChouJiang call.
    ''' </summary>
    Private Sub Form3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' These six checks run before the ChouJiangKaiGuan test, so drawing works whatever that
        ' switch holds.
        If e.KeyCode = Keys.PageDown Then ChouJiang()
        If e.KeyCode = Keys.Up Then ChouJiang()
        If e.KeyCode = Keys.Down Then ChouJiang()
        If e.KeyCode = Keys.PageUp Then ChouJiang()

        If e.KeyCode = Keys.Enter Then ChouJiang()
        If e.KeyCode = Keys.Space Then ChouJiang()


        If ChouJiangKaiGuan = True Then  '如果抽奖开关为True
            '当Esc
            If e.KeyCode = Keys.Escape Then Me.Close()


            'F2   显示获奖者信息
            If e.KeyCode = Keys.F2 AndAlso DangQianJiangXiang >= 0 Then

                ' Empties Panel1 so that only the prize details set below are shown.
                Panel1.Controls.Clear()

                LJXName.Text = JiangXiangNameArr(DangQianJiangXiang)
                Try
                    If IsDBNull(JiangXiangNameFontArr(DangQianJiangXiang)) Then
                        LJXName.ForeColor = Color.Yellow
                        LJXName.Font = New Font("宋体", 42, (FontStyle.Bold), GraphicsUnit.Point, 134, False)
                    Else
                        If JiangXiangNameFontArr(DangQianJiangXiang) = "" Then
                            LJXName.ForeColor = Color.Yellow
                            LJXName.Font = New Font("宋体", 42, (FontStyle.Bold), GraphicsUnit.Point, 134, False)
                        Else
                            ' Expects ten comma-separated fields: HTML colour, font family, size,
                            ' GraphicsUnit number, charset byte, vertical flag, then bold, italic,
                            ' underline and strikeout flags. For example,
                            ' "#FFFF00,宋体,42,3,134,False,1,0,0,0" gives yellow 42-point bold.
                            Dim strArray() As Object = Split(JiangXiangNameFontArr(DangQianJiangXiang), ",")
                            Dim A1, A2, A3, A4, A5, A6, A7, A8, A9, A10 As String
                            A1 = strArray(0)
                            A2 = strArray(1)
                            A3 = strArray(2)
                            A4 = strArray(3)
                            A5 = strArray(4)
                            A6 = strArray(5)
                            A7 = strArray(6)
                            A8 = strArray(7)
                            A9 = strArray(8)
                            ' With fewer than ten fields the indexing throws before any property
                            ' is set. The empty Catch then leaves the label's previous colour and
                            ' font in place.
                            A10 = strArray(9)


                            LJXName.ForeColor = System.Drawing.ColorTranslator.FromHtml(A1)

                            Dim _Name As New FontFamily(A2)
                            Dim _Style As FontStyle = System.Drawing.FontStyle.Regular
                            ' A7 is a string compared with the number 1, so under late binding "1"
                            ' turns the style on and any other numeric value leaves it off.
                            If A7 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Bold
                            End If
                            If A8 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Italic
                            End If
                            If A9 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Underline
                            End If
                            If A10 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Strikeout
                            End If

                            ' The number is cast straight to the enum, so 3 means Point and 2
                            ' means Pixel.
                            Dim _Unit As GraphicsUnit = CInt(A4)

                            LJXName.Font = New Font(_Name, CSng(A3), _Style, _Unit, CByte(A5), CBool(A6))
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' Default top is 190. A non-empty value is converted implicitly outside any Try,
                ' so text that is not a number ends the handler with a conversion error.
                If IsDBNull(JiangXiangNameTopArr(DangQianJiangXiang)) Then
                    LJXName.Top = 190
                Else
                    If JiangXiangNameTopArr(DangQianJiangXiang) = "" Then
                        LJXName.Top = 190
                    Else
                        LJXName.Top = JiangXiangNameTopArr(DangQianJiangXiang)
                    End If
                End If


                ' Centres the label using its width after the text and font have been set. For
                ' example, a form width of 1024 and a label width of 401 give 311.5, which Integer
                ' assignment rounds to even, 312.
                If IsDBNull(JiangXiangNameLeftArr(DangQianJiangXiang)) Then
                    LJXName.Left = (Me.Width - LJXName.Width) / 2
                Else
                    If JiangXiangNameLeftArr(DangQianJiangXiang) = "" Then
                        LJXName.Left = (Me.Width - LJXName.Width) / 2
                    Else
                        LJXName.Left = JiangXiangNameLeftArr(DangQianJiangXiang)
                    End If
                End If

                LZhuangTai.Text = ""

                LJPName.Visible = True
                ' The prize-name label is made visible here because F5 only empties its text.
                LJPName.Text = JiangXiangJPNameArr(DangQianJiangXiang)

                Try
                    If IsDBNull(JiangXiangJPNameFontArr(DangQianJiangXiang)) Then
                        LJPName.ForeColor = Color.Yellow
                        LJPName.Font = New Font("宋体", 20, (FontStyle.Bold), GraphicsUnit.Point, 134, False)
                    Else
                        If JiangXiangJPNameFontArr(DangQianJiangXiang) = "" Then
                            LJPName.ForeColor = Color.Yellow
                            LJPName.Font = New Font("宋体", 20, (FontStyle.Bold), GraphicsUnit.Point, 134, False)
                        Else
                            Dim strArray() As Object = Split(JiangXiangJPNameFontArr(DangQianJiangXiang), ",")
                            Dim A1, A2, A3, A4, A5, A6, A7, A8, A9, A10 As String
                            A1 = strArray(0)
                            A2 = strArray(1)
                            A3 = strArray(2)
                            A4 = strArray(3)
                            A5 = strArray(4)
                            A6 = strArray(5)
                            A7 = strArray(6)
                            A8 = strArray(7)
                            A9 = strArray(8)
                            A10 = strArray(9)


                            LJPName.ForeColor = System.Drawing.ColorTranslator.FromHtml(A1)

                            Dim _Name As New FontFamily(A2)
                            Dim _Style As FontStyle = System.Drawing.FontStyle.Regular
                            If A7 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Bold
                            End If
                            If A8 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Italic
                            End If
                            If A9 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Underline
                            End If
                            If A10 = 1 Then
                                _Style = _Style Or System.Drawing.FontStyle.Strikeout
                            End If

                            Dim _Unit As GraphicsUnit = CInt(A4)

                            LJPName.Font = New Font(_Name, CSng(A3), _Style, _Unit, CByte(A5), CBool(A6))
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' Default top for the prize name is 300, below the default 190 used for the prize
                ' item name.
                If IsDBNull(JiangXiangJPNameTopArr(DangQianJiangXiang)) Then
                    LJPName.Top = 300
                Else
                    If JiangXiangJPNameTopArr(DangQianJiangXiang) = "" Then
                        LJPName.Top = 300
                    Else
                        LJPName.Top = JiangXiangJPNameTopArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangJPNameLeftArr(DangQianJiangXiang)) Then
                    LJPName.Left = (Me.Width - LJPName.Width) / 2
                Else
                    If JiangXiangJPNameLeftArr(DangQianJiangXiang) = "" Then
                        LJPName.Left = (Me.Width - LJPName.Width) / 2
                    Else
                        ' "r" right-aligns the label with a 20-pixel margin. For example, 1024 -
                        ' 200 - 20 = 804.
                        If JiangXiangJPNameLeftArr(DangQianJiangXiang) = "r" Then
                            LJPName.Left = Me.Width - LJPName.Width - 20
                        Else
                            LJPName.Left = JiangXiangJPNameLeftArr(DangQianJiangXiang)
                        End If

                    End If
                End If


                LJPImg.Visible = True
                ' The picture of an earlier F2 press is disposed before it is replaced.
                If LJPImg.BackgroundImage IsNot Nothing Then LJPImg.BackgroundImage.Dispose()
                Try
                    ' The image is copied into a new Bitmap and the loaded one is disposed, so the
                    ' file on disk is not kept open while it is displayed.
                    Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(JiangXiangJPImgArr(DangQianJiangXiang))
                    Dim img2 As System.Drawing.Bitmap = New System.Drawing.Bitmap(img)
                    img.Dispose()
                    LJPImg.BackgroundImage = img2
                Catch ex As Exception
                    ' A missing file or a DBNull path leaves the picture blank, and the layout
                    ' steps below still run.
                    LJPImg.BackgroundImage = Nothing
                End Try


                ' Width and height are set before Left, so the centring and "r" cases use the new
                ' size. The defaults are 200 by 200 with top 350.
                If IsDBNull(JiangXiangJPImgWidthArr(DangQianJiangXiang)) Then
                    LJPImg.Width = 200
                Else
                    If JiangXiangJPImgWidthArr(DangQianJiangXiang) = "" Then
                        LJPImg.Width = 200
                    Else
                        LJPImg.Width = JiangXiangJPImgWidthArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangJPImgHeightArr(DangQianJiangXiang)) Then
                    LJPImg.Height = 200
                Else
                    If JiangXiangJPImgHeightArr(DangQianJiangXiang) = "" Then
                        LJPImg.Height = 200
                    Else
                        LJPImg.Height = JiangXiangJPImgHeightArr(DangQianJiangXiang)
                    End If
                End If


                If IsDBNull(JiangXiangJPImgTopArr(DangQianJiangXiang)) Then
                    LJPImg.Top = 350
                Else
                    If JiangXiangJPImgTopArr(DangQianJiangXiang) = "" Then
                        LJPImg.Top = 350
                    Else
                        LJPImg.Top = JiangXiangJPImgTopArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangJPImgLeftArr(DangQianJiangXiang)) Then
                    LJPImg.Left = (Me.Width - LJPImg.Width) / 2
                Else
                    If JiangXiangJPImgLeftArr(DangQianJiangXiang) = "" Then
                        LJPImg.Left = (Me.Width - LJPImg.Width) / 2
                    Else
                        If JiangXiangJPImgLeftArr(DangQianJiangXiang) = "r" Then
                            LJPImg.Left = Me.Width - LJPImg.Width - 20
                        Else
                            LJPImg.Left = JiangXiangJPImgLeftArr(DangQianJiangXiang)
                        End If
                    End If
                End If

            End If
            'F2 END 显示获奖者信息


            'F5 抽奖中，清除信息
            If e.KeyCode = Keys.F5 Then
                ' Clears the shown texts and picture without hiding LJPName or LJPImg, so the next
                ' F2 refills them in place.
                Panel1.Controls.Clear()
                LJXName.Text = ""
                LZhuangTai.Text = ""
                LJPName.Text = ""
                LJPImg.BackgroundImage = Nothing
            End If
            'F5 抽奖中，清除信息 END

            'F3 Or F4 改变奖盘的状态
            If e.KeyCode = Keys.F3 Then Panel3.Visible = True
            ' F4 does the same as F3.
            If e.KeyCode = Keys.F4 Then Panel3.Visible = True


            '将抽奖期数、文字或图片设置和已抽完的奖项数写入到“Config.txt”文件中
            If e.KeyCode = Keys.F7 Then
                ' The StreamWriter is opened with append set to False, so the file is replaced
                ' each time, and it is written as UTF-8.
                Try
                    'StreamWriter 对象用于将文本写入文件或一个文本流。写入文本的创建StreamWriter的实例
                    Dim configWriter As New StreamWriter(Application.StartupPath & "/shuju/Config.txt", False, Encoding.UTF8)
                    ' The file holds three lines: period, text-or-image setting, and the count of
                    ' prizes already drawn.
                    configWriter.Write(ChouJiangQiShu & vbNewLine & WenOrImgStr & vbNewLine & YiChouWanJiang)
                    configWriter.Close()
                    configWriter.Dispose()
                    ' Form8 is shown only when the write succeeded, because any IO error jumps to
                    ' the empty Catch.
                    Form8.Show()
                Catch ex As Exception

                End Try

            End If

            ' F8 writes the same file with the count reset to 0. It has no Try, so an IO error
            ' escapes the handler and Form8 is not shown.
            If e.KeyCode = Keys.F8 Then
                Dim configWriter As New StreamWriter(Application.StartupPath & "/shuju/Config.txt", False, Encoding.UTF8)
                configWriter.Write(ChouJiangQiShu & vbNewLine & WenOrImgStr & vbNewLine & "0")
                configWriter.Close()
                configWriter.Dispose()
                Form8.Show()
            End If

            ' Focus is called after Show so that Form9 comes to the front.
            If e.KeyCode = Keys.F1 Then
                Form9.Show()
                Form9.Focus()
            End If

        End If  '抽奖开关:if ChouJiangKaiGuan = True Then END


    End Sub
#End Region


End Class
