' Each call to Chou toggles a prize draw between running and stopped, and the shared flag
' ChouJiangKaiGuan chooses the branch. Starting finds the current prize by walking the index
' downward past prizes whose winner count is not positive. It saves the session and prize index
' through EditQNBase and lays out the prize labels, image and text style from arrays indexed by
' that prize. It then works out how many names this round draws and hands off to JXAdd,
' DangNeiDingJiang, Zhong and Timer1. When the index drops below zero the draw is marked over and
' the results form may be opened; stopping plays a sound, calls IsJXText on Panel1's controls and
' restores the start image.
Imports System.IO

Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every start and every stop goes through this one method, so a caller only needs to call it
    ''' again to flip the state; the button image swaps between TingZhiTu while running and KaiShiTu
    ''' while stopped.
    ''' </summary>
    Public Sub Chou()
        ' This is cleared on entry. It is set True when a start completes, the end-of-draw branch
        ' finishes or a start fails (in the Catch); the stop branch leaves it False.
        ChouJiangBaoHuBool = False
        Try
            ' QiDongShu counts every call, starts and stops alike, so the overlay check below
            ' fires from the 30th toggle onward rather than the 30th draw.
            QiDongShu = QiDongShu + 1
            If ZhongJiangTiShiC = False Then
                ' Once the threshold is reached and ZhongJiangTiShiC is False, Panel7 is shown
                ' inset 100 pixels on every side and the form is made topmost; this repeats on
                ' each later call, recomputing sizes from the current form size.
                If QiDongShu >= 30 Then
                    Panel7.Visible = True
                    Panel7.Width = Me.Width - 200
                    Panel7.Height = Me.Height - 200
                    Panel7.Top = "100"
                    Panel7.Left = "100"
                    Panel8.Width = Panel7.Width
                    Panel8.Height = "40"
                    Panel9.Top = "5"
                    Panel9.Left = Panel7.Width - Panel9.Width - 5
                    Button3.Top = Panel7.Height - Button3.Height - 20
                    ' The division yields a Double that is implicitly converted to an Integer; for
                    ' example a 500-wide panel and a 75-wide button give 212.5, which rounds to
                    ' 212 under banker's rounding.
                    Button3.Left = (Panel7.Width - Button3.Width) / 2
                    Me.TopMost = True
                End If
            End If

            ' True means nothing is running, so this branch starts a round; the Else branch below
            ' stops one.
            If ChouJiangKaiGuan = True Then
                ChouJiangBaoHuBool = False
                ' From here on, any exception reaches the outer Catch with the switch already
                ' False; the Catch turns it back on, since no round started.
                ChouJiangKaiGuan = False
                ' ChaRuBool False marks that a start is under way; the outer Catch reads it to
                ' decide whether to turn the switch back on.
                ChaRuBool = False
                '还原按钮
                Try
                    ' The file image is copied into a new Bitmap and then disposed, so the button
                    ' keeps a copy in memory and GDI+ releases its lock on the file. If loading
                    ' fails, the old background stays.
                    Dim fileImage As Image = System.Drawing.Image.FromFile(TingZhiTu)
                    Dim btnImg As New Bitmap(fileImage)
                    fileImage.Dispose()
                    '还原按钮
                    Me.PanelButton.BackgroundImage = btnImg
                Catch ex As Exception

                End Try

                ' The loop steps the prize index downward until it finds a prize whose winner
                ' count is above zero. A prize with a count of 0 is skipped; for example, indexes
                ' 2 to 0 with counts 5, 0, 0 move from 2 straight to the end once prize 2 is
                ' finished.
                While True


                    ' A negative index means no prize is left. Q91 is saved as -2, the switch is
                    ' reopened and the method returns before any label or timer work.
                    If DangQianJiangXiang < 0 Then
                        EditQNBase("Q91", "-2")
                        LZhuangTai.Text = "[" & ChouJiangQiShu & "]The draw is over."
                        ZhuangTaiLeftSub()
                        ChouJiangKaiGuan = True
                        '还原按钮
                        Try
                            Dim fileImage As Image = System.Drawing.Image.FromFile(KaiShiTu)
                            Dim btnImg As New Bitmap(fileImage)
                            fileImage.Dispose()
                            '还原按钮
                            Me.PanelButton.BackgroundImage = btnImg
                        Catch ex As Exception

                        End Try
                        ' Q93Bool gates showing results at all; with Q94Bool the user is asked
                        ' first, otherwise the results form opens straight away.
                        If Q93Bool = True Then
                            If Q94Bool = True Then
                                Dim answer As MsgBoxResult

                                answer = MsgBox("Awards have been drawn up, whether to view the results of the lottery?", MsgBoxStyle.YesNo, "Draw software prompts you")
                                If answer = MsgBoxResult.Yes Then
                                    ' Config.txt is overwritten, not appended, as UTF-8 with three
                                    ' lines: the session value, WenOrImgStr and 0. Form8 is shown
                                    ' only after the writer is closed, so the file is complete by
                                    ' then.
                                    Dim configWriter As New StreamWriter(Application.StartupPath & "/shuju/Config.txt", False, System.Text.Encoding.UTF8)
                                    configWriter.Write(ChouJiangQiShu & vbCrLf & WenOrImgStr & vbCrLf & "0")
                                    configWriter.Close()
                                    configWriter.Dispose()
                                    Form8.Show()
                                End If
                            Else
                                Dim configWriter As New StreamWriter(Application.StartupPath & "/shuju/Config.txt", False, System.Text.Encoding.UTF8)
                                configWriter.Write(ChouJiangQiShu & vbCrLf & WenOrImgStr & vbCrLf & "0")
                                configWriter.Close()
                                configWriter.Dispose()
                                Form8.Show()
                            End If

                        End If
                        ChouJiangBaoHuBool = True
                        Exit Sub
                    End If

                    ' A state of -1 means no session is open yet. The current time in yyyy-MM-dd
                    ' HH:mm:ss becomes the session value and is saved under Q90; once the loop
                    ' ends, the state is overwritten with a prize index.
                    If ChouJiangHuoDongZhuangTai = "-1" Then
                        ChouJiangQiShu = Format(Now, "yyyy-MM-dd HH:mm:ss")
                        EditQNBase("Q90", ChouJiangQiShu)
                    End If
                    ' Only a positive winner count for the current prize ends the search.
                    If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) <= 0 Then
                        DangQianJiangXiang = DangQianJiangXiang - 1
                    Else
                        Exit While
                    End If
                End While
                ' After this line the state holds the prize index, so the -1 test above no longer
                ' matches on later starts, and Q91 saves the same index.
                ChouJiangHuoDongZhuangTai = DangQianJiangXiang
                EditQNBase("Q91", DangQianJiangXiang)

                ' A visibility value of 0 shows the label; any other value hides it.
                If JiangXiangNameXianShiArr(DangQianJiangXiang) = "0" Then
                    LJXName.Visible = True
                Else
                    LJXName.Visible = False
                End If
                LJXName.Text = JiangXiangNameArr(DangQianJiangXiang)

                Try
                    If IsDBNull(JiangXiangNameFontArr(DangQianJiangXiang)) Then
                        LJXName.ForeColor = Color.Yellow
                        LJXName.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    Else

                        If JiangXiangNameFontArr(DangQianJiangXiang) = "" Then
                            LJXName.ForeColor = Color.Yellow
                            LJXName.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                        Else

                            ' A font setting is ten comma-separated fields: HTML colour, family
                            ' name, size, GraphicsUnit number, charset, vertical-font flag, then
                            ' bold, italic, underline and strikeout flags given as 1. For example,
                            ' #FFFF00,Arial,36,3,... gives yellow 36-unit Arial in points. Fewer
                            ' than ten fields, or an unknown family, throws, and the empty Catch
                            ' keeps the previous font.
                            Dim arrA() As Object = Split(JiangXiangNameFontArr(DangQianJiangXiang), ",")

                            Dim textZQ As String = arrA(0)
                            Dim textfont As String = arrA(1)
                            Dim textsize As String = arrA(2)
                            Dim textdw As String = arrA(3)
                            Dim textcharset As String = arrA(4)
                            Dim textqdjc As String = arrA(5)
                            Dim textbod As String = arrA(6)
                            Dim textita As String = arrA(7)
                            Dim textath As String = arrA(8)
                            Dim textdel As String = arrA(9)

                            ' The colour is set before the font is built, so a setting whose later
                            ' fields fail to parse can still change the colour.
                            LJXName.ForeColor = ColorTranslator.FromHtml(textZQ)
                            Dim fontFamily As FontFamily = New FontFamily(textfont)
                            Dim TextStyle As FontStyle = FontStyle.Regular
                            ' Each style flag is compared with 1 after implicit string-to-number
                            ' conversion, so 0 or any other number leaves that style off, and
                            ' non-numeric text throws into the empty Catch.
                            If textbod = 1 Then
                                TextStyle = TextStyle Or FontStyle.Bold
                            End If
                            If textita = 1 Then
                                TextStyle = TextStyle Or FontStyle.Italic
                            End If
                            If textath = 1 Then
                                TextStyle = TextStyle Or FontStyle.Underline
                            End If
                            If textdel = 1 Then
                                TextStyle = TextStyle Or FontStyle.Strikeout
                            End If
                            ' The unit text converts to the GraphicsUnit enum value, so 3 means
                            ' Point and 2 means Pixel.
                            Dim TextUnit As GraphicsUnit = textdw
                            LJXName.Font = New Font(fontFamily, textsize, TextStyle, TextUnit, textcharset, CBool(textqdjc))
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' DBNull and an empty string both fall back to the same default; any other value
                ' is converted implicitly to an Integer position.
                If IsDBNull(JiangXiangNameTopArr(DangQianJiangXiang)) Then
                    LJXName.Top = 190
                Else
                    If JiangXiangNameTopArr(DangQianJiangXiang) = "" Then
                        LJXName.Top = 190
                    Else
                        LJXName.Top = JiangXiangNameTopArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangNameLeftArr(DangQianJiangXiang)) Then
                    ' The centred position uses the label's width after its font and text have
                    ' just been set.
                    LJXName.Left = (Me.Width - LJXName.Width) / 2
                Else
                    If JiangXiangNameLeftArr(DangQianJiangXiang) = "" Then
                        LJXName.Left = (Me.Width - LJXName.Width) / 2
                    Else
                        LJXName.Left = JiangXiangNameLeftArr(DangQianJiangXiang)
                    End If
                End If

                If JiangXiangJPNameXianShiArr(DangQianJiangXiang) = "0" Then
                    LJPName.Visible = True
                Else
                    LJPName.Visible = False
                End If
                LJPName.Text = JiangXiangJPNameArr(DangQianJiangXiang)

                Try
                    If IsDBNull(JiangXiangJPNameFontArr(DangQianJiangXiang)) Then
                        LJPName.ForeColor = Color.Yellow
                        LJPName.Font = New Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    Else

                        If JiangXiangJPNameFontArr(DangQianJiangXiang) = "" Then
                            LJPName.ForeColor = Color.Yellow
                            LJPName.Font = New Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                        Else

                            Dim arrA() As Object = Split(JiangXiangJPNameFontArr(DangQianJiangXiang), ",")

                            Dim textZQ As String = arrA(0)
                            Dim textfont As String = arrA(1)
                            Dim textsize As String = arrA(2)
                            Dim textdw As String = arrA(3)
                            Dim textcharset As String = arrA(4)
                            Dim textqdjc As String = arrA(5)
                            Dim textbod As String = arrA(6)
                            Dim textita As String = arrA(7)
                            Dim textath As String = arrA(8)
                            Dim textdel As String = arrA(9)

                            LJPName.ForeColor = ColorTranslator.FromHtml(textZQ)
                            Dim fontFamily As FontFamily = New FontFamily(textfont)
                            Dim TextStyle As FontStyle = FontStyle.Regular
                            If textbod = 1 Then
                                TextStyle = TextStyle Or FontStyle.Bold
                            End If
                            If textita = 1 Then
                                TextStyle = TextStyle Or FontStyle.Italic
                            End If
                            If textath = 1 Then
                                TextStyle = TextStyle Or FontStyle.Underline
                            End If
                            If textdel = 1 Then
                                TextStyle = TextStyle Or FontStyle.Strikeout
                            End If
                            Dim TextUnit As GraphicsUnit = textdw
                            LJPName.Font = New Font(fontFamily, textsize, TextStyle, TextUnit, textcharset, CBool(textqdjc))
                        End If
                    End If
                Catch ex As Exception

                End Try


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
                        ' Besides numbers, the prize-name and prize-image left settings accept r,
                        ' which right-aligns the control 20 pixels from the form's right edge.
                        If JiangXiangJPNameLeftArr(DangQianJiangXiang) = "r" Then
                            LJPName.Left = Me.Width - LJPName.Width - 20
                        Else
                            LJPName.Left = JiangXiangJPNameLeftArr(DangQianJiangXiang)
                        End If

                    End If
                End If

                If JiangXiangJPImgXianShiArr(DangQianJiangXiang) = "0" Then
                    LJPImg.Visible = True
                Else
                    LJPImg.Visible = False
                End If
                Try
                    ' Unlike the button image, a missing or unreadable prize image clears the
                    ' background rather than keeping the previous prize's picture.
                    Dim fileImage As Image = System.Drawing.Image.FromFile(JiangXiangJPImgArr(DangQianJiangXiang))
                    Dim prizeImg As New Bitmap(fileImage)
                    fileImage.Dispose()
                    LJPImg.BackgroundImage = prizeImg
                Catch ex As Exception
                    LJPImg.BackgroundImage = Nothing
                End Try



                ' Width and height are applied before the left position below, so centring and r
                ' alignment use the new size.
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

                ' These values go into form fields rather than onto a control, so other code that
                ' draws the winners' names can use this prize's colour, font, origin and spacing.
                Try
                    If IsDBNull(JiangXiangTxtFontArr(DangQianJiangXiang)) Then
                        JXTxtColor = Color.Yellow
                        JXTxtFont = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)

                    Else
                        If JiangXiangTxtFontArr(DangQianJiangXiang) = "" Then
                            JXTxtColor = Color.Yellow
                            JXTxtFont = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                        Else
                            Dim arrA() As Object = Split(JiangXiangTxtFontArr(DangQianJiangXiang), ",")
                            Dim textZQ As String = arrA(0)
                            Dim textfont As String = arrA(1)
                            Dim textsize As String = arrA(2)
                            Dim textdw As String = arrA(3)
                            Dim textcharset As String = arrA(4)
                            Dim textqdjc As String = arrA(5)
                            Dim textbod As String = arrA(6)
                            Dim textita As String = arrA(7)
                            Dim textath As String = arrA(8)
                            Dim textdel As String = arrA(9)

                            JXTxtColor = ColorTranslator.FromHtml(textZQ)
                            Dim fontFamily As FontFamily = New FontFamily(textfont)
                            Dim TextStyle As FontStyle = FontStyle.Regular
                            If textbod = 1 Then
                                TextStyle = TextStyle Or FontStyle.Bold
                            End If
                            If textita = 1 Then
                                TextStyle = TextStyle Or FontStyle.Italic
                            End If
                            If textath = 1 Then
                                TextStyle = TextStyle Or FontStyle.Underline
                            End If
                            If textdel = 1 Then
                                TextStyle = TextStyle Or FontStyle.Strikeout
                            End If
                            Dim TextUnit As GraphicsUnit = textdw
                            JXTxtFont = New Font(fontFamily, textsize, TextStyle, TextUnit, textcharset, CBool(textqdjc))
                        End If
                    End If
                Catch ex As Exception

                End Try

                If IsDBNull(JiangXiangTxtTopArr(DangQianJiangXiang)) Then
                    JXTxtTop = 320
                Else
                    If JiangXiangTxtTopArr(DangQianJiangXiang) = "" Then
                        JXTxtTop = 320
                    Else
                        JXTxtTop = JiangXiangTxtTopArr(DangQianJiangXiang)
                    End If
                End If

                ' Left and top offsets share the same rule: a missing or empty setting takes the
                ' value written here.
                If IsDBNull(JiangXiangTxtLeftArr(DangQianJiangXiang)) Then
                    JXTxtLeft = 999999999
                Else
                    If JiangXiangTxtLeftArr(DangQianJiangXiang) = "" Then
                        JXTxtLeft = 999999999
                    Else
                        JXTxtLeft = JiangXiangTxtLeftArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangTxtJianTopArr(DangQianJiangXiang)) Then
                    JXTxtJianTop = 20
                Else
                    If JiangXiangTxtJianTopArr(DangQianJiangXiang) = "" Then
                        JXTxtJianTop = 20
                    Else
                        JXTxtJianTop = JiangXiangTxtJianTopArr(DangQianJiangXiang)
                    End If
                End If

                If IsDBNull(JiangXiangTxtJianLeftArr(DangQianJiangXiang)) Then
                    JXTxtJianLeft = 20
                Else
                    If JiangXiangTxtJianLeftArr(DangQianJiangXiang) = "" Then
                        JXTxtJianLeft = 20
                    Else
                        JXTxtJianLeft = JiangXiangTxtJianLeftArr(DangQianJiangXiang)
                    End If
                End If

                ' MeiPingXianShi starts as the configured number of names per round for this
                ' prize, and LieShu defaults to 1 when unset.
                MeiPingXianShi = MeiPingXianShiArr(DangQianJiangXiang)
                If IsDBNull(LieShuArr(DangQianJiangXiang)) Then
                    LieShu = 1
                Else
                    If LieShuArr(DangQianJiangXiang) = "" Then
                        LieShu = 1
                    Else
                        LieShu = LieShuArr(DangQianJiangXiang)
                    End If
                End If

                ' When the total is not a multiple of the round size and the whole rounds are
                ' already drawn, only the remainder is drawn. For example, a total of 10 with 3
                ' per round and 9 already drawn gives 10 Mod 3 = 1 for this round.
                If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShi <> 0 Then
                    If MeiPingXianShi * (JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) \ MeiPingXianShi) = DangQianJiangXiangZhongJiangRenShu Then
                        MeiPingXianShi = JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShi
                    End If
                End If
                ' Without repeated winning a round draws no more names than are left, as a
                ' supplementary prize can ask for more.
                If ChuJiangFangShi = True AndAlso MeiPingXianShi > ChouJiangMingDanShengYuArr.Length Then
                    MeiPingXianShi = ChouJiangMingDanShengYuArr.Length
                End If

                ' Order matters here: JXAdd runs first, then the rolling music loops, then the
                ' preset-winner step and Zhong, and only then does Timer1 start the rolling
                ' display.
                JXAdd()
                PlayFileLoop(MusicGunDong)
                ' DangNeiDingJiang runs only in the first round of a prize, with its carry-over
                ' string cleared beforehand.
                If NeiDingBol = True Then
                    If DangQianJiangXiangLunShu = 0 Then
                        NeiDingDangQianBuZhongStr = ""
                        DangNeiDingJiang()
                    End If
                End If
                Zhong()


                ' The timer runs until a later call takes the stop branch.
                Timer1.Enabled = True

                JiangXiangAdd = True
                DangQianJiangXiangLunShu = DangQianJiangXiangLunShu + 1
                ' The total number of rounds is a ceiling over the configured round size, not the
                ' adjusted one. For example, 10 names at 3 per round give 10 \ 3 = 3, plus 1 for
                ' the remainder, so 4.
                DangQianJiangXiangZongLunShu = JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) \ MeiPingXianShiArr(DangQianJiangXiang)
                If JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) Mod MeiPingXianShiArr(DangQianJiangXiang) <> 0 Then
                    DangQianJiangXiangZongLunShu = DangQianJiangXiangZongLunShu + 1
                End If
                YiChouWanJiang = JiangXiangIdArr(DangQianJiangXiang)
                YiChouWanJiangId = DangQianJiangXiang
                ' The status line shows this round's actual count, the round number out of the
                ' total, and how many of the prize's names are drawn so far.
                LZhuangTai.Text = "Being extracted【" & JiangXiangNameArr(DangQianJiangXiang) & "】，The current round of pumping" & MeiPingXianShi & "（" & DangQianJiangXiangLunShu & "st round/" & DangQianJiangXiangZongLunShu & "round，Already extract" & DangQianJiangXiangZhongJiangRenShu & "/A total of" & JiangXiangZhongJiangRenShuArr(DangQianJiangXiang) & "）"
                ZhuangTaiLeftSub()
                ChouJiangBaoHuBool = True
            Else
                ' The stop branch reopens the switch at once and leaves the protection flag False,
                ' as the note at the top says.
                ChouJiangKaiGuan = True
                ChouJiangBaoHuBool = False
                ' Setting ChaRuBool True before the sound and IsJXText means an exception in this
                ' branch reaches the Catch without changing the switch.
                ChaRuBool = True
                PlayFile(MusicZhong)
                ' IsJXText is given every control in Panel1, which holds the rolling display.
                IsJXText(Panel1.Controls)
                '还原按钮
                Try
                    Dim fileImage As Image = System.Drawing.Image.FromFile(KaiShiTu)
                    Dim btnImg As New Bitmap(fileImage)
                    fileImage.Dispose()
                    '还原按钮
                    Me.PanelButton.BackgroundImage = btnImg
                Catch ex As Exception

                End Try


                ' Q8BooleanLX is set only at the end of a stop that gets this far, so it stays
                ' unchanged when an earlier step here throws.
                Q8BooleanLX = True
            End If
        Catch ex As Exception
            ' Every exception from either branch ends here with a message box; the text points at
            ' the draw list, though the failure may come from any step above.
            MsgBox(ex.Message & vbCrLf & "Possible cause of the draw list is too small or draw the list is empty, please check the draw list!" & vbCrLf & vbCrLf & LianXi)
            ' Both flags are restored only when the failure came from the start branch, so the
            ' user can press start again; after a failed stop they keep whatever the stop branch
            ' had already set.
            If ChaRuBool = False Then ChouJiangKaiGuan = True : ChouJiangBaoHuBool = True
        End Try
    End Sub
End Class
