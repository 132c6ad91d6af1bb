' Builds and saves the preset draw lists, runs the form's timers, plays sounds, copies prize rows
' and lets labels be dragged and their positions saved. Two list builders split the shared name
' list NeiDingMingDanArr into blocks by reading "[if][", "[else][" and "[end][" marker lines.
' NeiDingJiangZongBuZhong and DangNeiDingJiang should run before DangNeiDingJiangXie, because that
' writer saves the arrays and strings they fill. The timers drive a scrolling banner, a delayed
' prompt panel, one-shot actions and a protection countdown. Label drags share the CurrX, CurrY,
' MousX and MousY fields and end by storing the final position in the qnbase table.
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.Security.Cryptography
Imports System.Text
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects two sets from NeiDingMingDanArr: lines between "[else][bingo]" and "[end][bingo]"
    ''' go into NeiDingBuZhongZongArr and NeiDingYiChouZhongStr, and lines between any "[if][" line
    ''' and the next "[else][" line go into NeiDingZhongAllArr and NeiDingZhongAllStr.
    ''' </summary>
    Sub NeiDingJiangZongBuZhong()
        Try
            Dim inBuZhong As Boolean
            Dim inZhong As Boolean
            Dim i As Integer
            Dim buZhongCount As Integer
            Dim zhongCount As Integer
            i = 0
            buZhongCount = 0
            zhongCount = 0
            inBuZhong = False
            inZhong = False
            ' Both arrays start as long as the name list. Every line that is not captured shrinks
            ' the array by one, so it ends exactly as long as the number of captured lines. For
            ' example, with 10 lines and 3 captured, 10 − 7 = 3.
            ReDim Preserve NeiDingBuZhongZongArr(UBound(NeiDingMingDanArr))
            ReDim Preserve NeiDingZhongAllArr(UBound(NeiDingMingDanArr))

            For i = 0 To UBound(NeiDingMingDanArr)
                ' The end marker is checked before the copy and the start marker after it, so
                ' neither marker line is ever captured. This test matches on the prefix only.
                If Microsoft.VisualBasic.Left(NeiDingMingDanArr(i), 12) = "[end][bingo]" Then inBuZhong = False

                If inBuZhong Then
                    NeiDingBuZhongZongArr(buZhongCount) = NeiDingMingDanArr(i)
                    ' Each excluded entry is wrapped as "^name^", so later lookups can match a
                    ' whole name by searching for the delimited form.
                    NeiDingYiChouZhongStr = NeiDingYiChouZhongStr & "^" & NeiDingMingDanArr(i) & "^"
                    buZhongCount = buZhongCount + 1
                Else
                    ReDim Preserve NeiDingBuZhongZongArr(UBound(NeiDingBuZhongZongArr) - 1)
                End If
                If Microsoft.VisualBasic.Left(NeiDingMingDanArr(i), 13) = "[else][bingo]" Then inBuZhong = True

                If Microsoft.VisualBasic.Left(NeiDingMingDanArr(i), 7) = "[else][" Then inZhong = False

                If inZhong Then
                    NeiDingZhongAllArr(zhongCount) = NeiDingMingDanArr(i)
                    NeiDingZhongAllStr = NeiDingZhongAllStr & NeiDingZhongAllArr(zhongCount) & "^"
                    zhongCount = zhongCount + 1
                Else
                    ReDim Preserve NeiDingZhongAllArr(UBound(NeiDingZhongAllArr) - 1)
                End If
                If Microsoft.VisualBasic.Left(NeiDingMingDanArr(i), 5) = "[if][" Then inZhong = True
            Next i

        Catch ex As Exception

        End Try
        ' This runs outside the Try, so the all-winners string is appended even if the loop failed
        ' partway.
        NeiDingYiChouZhongStr = NeiDingYiChouZhongStr & NeiDingZhongAllStr
    End Sub

    ''' <summary>
    ''' Joins NeiDingZhongArr one entry per line, passes the text through JiaMi and overwrites
    ''' shuju/systemz.ini as UTF-8. Any error is swallowed, so a failed write is not reported.
    ''' </summary>
    Sub NeiDingJiangXie()
        Try
            Dim NeiDingStr As String
            Dim n As Integer
            Dim FileStr As String
            NeiDingStr = ""
            FileStr = ""
            n = 0

            For n = 0 To NeiDingZhongArr.Length - 1
                NeiDingStr = NeiDingStr & NeiDingZhongArr(n) & vbCrLf
            Next
            Dim sw As New StreamWriter(Application.StartupPath & "/shuju/systemz.ini", False, Encoding.UTF8)
            sw.Write(JiaMi(NeiDingStr))
            sw.Close()
            sw.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same marker scan as NeiDingJiangZongBuZhong, but only for the current prize id
    ''' JiangXiangIdArr(DangQianJiangXiang), and compares whole lines instead of prefixes.
    ''' </summary>
    Sub DangNeiDingJiang()
        Try
            Dim NeiDingStr As String
            Dim FileStr As String
            Dim n1 As Integer
            Dim n2 As Integer
            Dim n3 As Integer
            n1 = 0
            n2 = 0
            n3 = 0
            Dim DangBoolStart As Boolean
            Dim DangBoolEnd As Boolean
            Dim DangBoolBuZhong As Boolean
            DangBoolStart = False
            DangBoolEnd = False
            DangBoolBuZhong = False
            ' Each uncaptured line shrinks NeiDingDangZhongArr by one, so it ends sized to the
            ' lines between "[if][id]" and "[else][id]".
            ReDim Preserve NeiDingDangZhongArr(UBound(NeiDingMingDanArr))
            ReDim Preserve NeiDingBuZhongArr(UBound(NeiDingMingDanArr))
            For n1 = 0 To UBound(NeiDingMingDanArr)
                If NeiDingMingDanArr(n1) = "[else][" & JiangXiangIdArr(DangQianJiangXiang) & "]" Then
                    DangBoolBuZhong = False
                End If
                If DangBoolBuZhong Then
                    NeiDingDangZhongArr(n3) = NeiDingMingDanArr(n1)
                    n3 = n3 + 1
                Else
                    ReDim Preserve NeiDingDangZhongArr(UBound(NeiDingDangZhongArr) - 1)
                End If
                If NeiDingMingDanArr(n1) = "[if][" & JiangXiangIdArr(DangQianJiangXiang) & "]" Then
                    DangBoolBuZhong = True
                End If

                ' Lines between "[else][id]" and "[end][id]" are appended as "^name^" to
                ' NeiDingDangQianBuZhongStr. The string is never cleared here, so repeated calls
                ' keep adding to it.
                If NeiDingMingDanArr(n1) = "[end][" & JiangXiangIdArr(DangQianJiangXiang) & "]" Then
                    DangBoolEnd = False
                End If
                If DangBoolEnd Then
                    NeiDingDangQianBuZhongStr = NeiDingDangQianBuZhongStr & "^" & NeiDingMingDanArr(n1) & "^"
                End If
                If NeiDingMingDanArr(n1) = "[else][" & JiangXiangIdArr(DangQianJiangXiang) & "]" Then
                    DangBoolEnd = True
                End If
            Next n1

            NeiDingStr = ""
            FileStr = ""
            n2 = 0
            For n2 = 0 To NeiDingBuZhongArr.Length - 1
                NeiDingStr = NeiDingStr & NeiDingBuZhongArr(n2) & vbCrLf
            Next
            NeiDingStr = NeiDingStr & NeiDingBuZhongArr.Length & vbCrLf & UBound(NeiDingBuZhongArr) & vbCrLf
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current prize's preset winners to systemdz.ini and the combined excluded and
    ''' winner string to system.ini, both through JiaMi. If the first write throws, the second one
    ''' is skipped.
    ''' </summary>
    Sub DangNeiDingJiangXie()
        Try
            Dim NeiDingStr As String
            Dim n As Integer
            Dim FileStr As String
            NeiDingStr = ""
            FileStr = ""
            n = 0

            For n = 0 To NeiDingDangZhongArr.Length - 1
                NeiDingStr = NeiDingStr & NeiDingDangZhongArr(n) & vbCrLf
            Next

            Dim sw As New StreamWriter(Application.StartupPath & "/shuju/systemdz.ini", False, Encoding.UTF8)
            sw.Write(JiaMi(NeiDingStr))
            sw.Close()
            sw.Dispose()

            Dim sw4 As New StreamWriter(Application.StartupPath & "/shuju/system.ini", False, Encoding.UTF8)
            sw4.Write(JiaMi(NeiDingYiChouZhongStr))
            sw4.Close()
            sw4.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    '-------------------------------------------------
    Sub YiZhongJiangMingDanXie()
        ' This has no Try, so an I/O failure while writing the winners list propagates to the
        ' caller.
        Dim sw1 As New StreamWriter(Application.StartupPath & "/shuju/YiZhongJiangMingDan.txt", False, Encoding.UTF8)
        sw1.Write(YiZhongJiangMingDanStr)
        sw1.Close()
        sw1.Dispose()
    End Sub

    ''' <summary>
    ''' Scrolls the winners banner 9 pixels per tick, horizontally or vertically depending on
    ''' PaoMaDengFangXiang.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim ZhuangXieStr As String
        If PaoMaDengFangXiang = True Then
            Dim str() As String
            ZhuangXieStr = ""
            str = Split(YiZhongJiangMingDanStr, vbCrLf)
            Dim i As Integer
            For i = 0 To UBound(str)
                ' Keeps only the last 151 lines, joined with no separator. For example, with 200
                ' lines UBound is 199, so indexes 49 through 199 are used.
                If i >= UBound(str) - 150 Then
                    ZhuangXieStr = ZhuangXieStr & str(i)
                End If
            Next
            LPaoMaDeng.Text = ZhuangXieStr


            LPaoMaDeng.Left = LPaoMaDeng.Left - 9


            ' Once the label has moved fully past the left edge, it restarts at the right edge of
            ' Panel2.
            If LPaoMaDeng.Left < -LPaoMaDeng.Width Then
                LPaoMaDeng.Left = Panel2.Width
            End If
        Else
            LPaoMaDeng.Text = YiZhongJiangMingDanStr

            LPaoMaDeng.Top = LPaoMaDeng.Top - 9

            If LPaoMaDeng.Top < -LPaoMaDeng.Height Then
                LPaoMaDeng.Top = Panel2.Height
            End If

        End If
    End Sub
    ''' <summary>
    ''' Stops any current sound when the path is empty, does not end in lowercase ".wav" (so ".WAV"
    ''' is rejected), or fails to load.
    ''' </summary>
    Sub PlayFile(ByVal WavPath As String)
        If WavPath = "" Then SoundPlayer.Stop() : Exit Sub
        If Microsoft.VisualBasic.Right(WavPath, 4) <> ".wav" Then SoundPlayer.Stop() : Exit Sub
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As Exception
            SoundPlayer.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' Same checks as PlayFile, but the sound repeats until it is stopped.
    ''' </summary>
    Sub PlayFileLoop(ByVal WavPath As String)
        If WavPath = "" Then SoundPlayer.Stop() : Exit Sub
        If Microsoft.VisualBasic.Right(WavPath, 4) <> ".wav" Then SoundPlayer.Stop() : Exit Sub
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.PlayLooping()
        Catch ex As Exception
            SoundPlayer.Stop()
        End Try

    End Sub
    ''' <summary>
    ''' Counts ticks in T4i. When ZhongJiangTiShiC is set, it hides Panel10 and stops the timer
    ''' instead.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If ZhongJiangTiShiC = True Then
            Panel10.Visible = False
            Timer4.Enabled = False
        Else
            T4i = T4i + 1
            ' Once the count reaches T4is, Panel10 gets a 100-pixel margin on every side. The
            ' timer keeps running, so the layout is reapplied on every later tick.
            If T4i >= T4is Then
                Panel10.Visible = True
                Panel10.Width = Me.Width - 200
                Panel10.Height = Me.Height - 200
                Panel10.Top = "100"
                Panel10.Left = "100"
                Panel11.Width = Panel10.Width
                Panel11.Height = "40"
                Panel12.Top = "5"
                Panel12.Left = Panel10.Width - Panel12.Width - 5
                Button4.Top = Panel10.Height - Button4.Height - 20
                ' Centres the button: a 1000-pixel panel with a 100-pixel button gives Left = 450.
                Button4.Left = (Panel10.Width - Button4.Width) / 2
                Me.TopMost = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Panel12, Button4, Panel9 and Button3 all close both this form and Form8.
    ''' </summary>
    Private Sub Panel12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel12.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Panel9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel9.Click
        Me.Close()
        Form8.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
        Form8.Close()
    End Sub

    ''' <summary>
    ''' Panel5 and Button2 only hide Panel3 and return focus to the form.
    ''' </summary>
    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel5.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel3.Visible = False
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Label9 and TextBox1 are shown only while the combo's selected value is 0.
    ''' </summary>
    Private Sub TJ18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TJ18.GotFocus
        If ComboBox1.SelectedValue = 0 Then
            Label9.Visible = True
            TextBox1.Visible = True
        Else
            Label9.Visible = False
            TextBox1.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' A selected value of 0 copies nothing; Panel3 is hidden either way.
        If ComboBox1.SelectedValue = 0 Then
        Else
            FuZhiShuJi()
        End If
        Panel3.Visible = False
        Me.Focus()

    End Sub
    ''' <summary>
    ''' Inserts a copy of the jiangxiang row whose Q0 equals the combo's value. Q1, Q8, Q9 and Q18
    ''' are replaced, and every other column is copied unchanged.
    ''' </summary>
    Sub FuZhiShuJi()
        Dim Hjiangxiang As Data.OleDb.OleDbConnection
        Dim HComm As Data.OleDb.OleDbCommand
        Dim Dczds As Integer
        Dim dangBool As Boolean
        ' Example with DangQianJiangXiang = 2. If the round count is 0, Dczds and Q8 become 3,
        ' then the current prize becomes 3 and Q91 is stored as 4. If the round count is nonzero,
        ' Q8 is 2, the current prize becomes 3 and Q91 is 3.
        If DangQianJiangXiangLunShu = 0 Then
            Dczds = DangQianJiangXiang + 1
            dangBool = True
        Else
            Dczds = DangQianJiangXiang
            dangBool = False
        End If
        ' Both branches give Q8IntLX the same value; the only difference is that Q8BooleanLX is
        ' cleared.
        If Q8BooleanLX Then
            Q8IntLX = Dczds
            Q8BooleanLX = False
        Else
            Q8IntLX = Dczds
        End If
        Hjiangxiang = New Data.OleDb.OleDbConnection
        Hjiangxiang.ConnectionString = DB_CnStr()
        Hjiangxiang.Open()
        Dim sql As String

        ' Q1 is the only "?" placeholder, and it is bound by position to the parameter added
        ' below. Q9 takes the current timestamp.
        sql = "INSERT INTO jiangxiang(Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11,Q12,Q13,Q14,Q15,Q16,Q17,Q18,Q19,Q20,Q21,Q22,Q23,Q24,Q25,Q26,Q27,Q28,Q29,Q30,Q31,Q32,Q33,Q34,Q35,Q36,Q37,Q38,Q39,Q40,Q41,Q42,Q43,Q44,Q45) SELECT " _
        & "?,Q2,Q3,Q4,Q5,Q6,Q7," & Q8IntLX & ",'" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "',Q10,Q11,Q12,Q13,Q14,Q15,Q16,Q17,'" & TJ18.Value & "',Q19,Q20,Q21,Q22,Q23,Q24,Q25,Q26,Q27,Q28,Q29,Q30,Q31,Q32,Q33,Q34,Q35,Q36,Q37,Q38,Q39,Q40,Q41,Q42,Q43,Q44,Q45 FROM jiangxiang WHERE Q0=" & ComboBox1.SelectedValue & " "
        HComm = New Data.OleDb.OleDbCommand(sql, Hjiangxiang)
        HComm.Parameters.AddWithValue("?", "Fill pump " & ComboBox1.Text)
        HComm.ExecuteNonQuery()
        Hjiangxiang.Close()
        Hjiangxiang = Nothing

        ' ShowJX runs after the insert, before the current prize index changes.
        ShowJX()
        If dangBool Then
            DangQianJiangXiang = Dczds
            Dczds = DangQianJiangXiang + 1
        Else
            DangQianJiangXiang = Dczds + 1
            Dczds = DangQianJiangXiang
        End If
        EditQNBase("Q91", Dczds)
        '------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Walks every folder under TuPianLuJingQ3Str and writes two lists of the image files it finds:
    ''' relative paths to ImgStrAll.txt and bare names to ImgStr.txt.
    ''' </summary>
    Sub ImgChuShiHua()
        Dim ImgStrStr As String
        Dim ImgStrStrAll As String
        Dim nb As Integer
        Dim nbArr() As String
        Dim dirPath As String
        Dim subPath As String
        Dim subDir As Integer
        Dim strList() As String
        Dim listCount As Integer
        ImgStrStr = ""
        ImgStrStrAll = ""
        listCount = 1
        subDir = 0
        nb = 0
        ReDim strList(0)
        strList(0) = TuPianLuJingQ3Str
' strList is a queue. Each pass appends the subfolders of entry subDir and moves on by one, until
' subDir passes the last entry, so every nested folder gets listed.
BuildList:
        For Each dirPath In Directory.GetDirectories(strList(subDir))
            ReDim Preserve strList(listCount)
            strList(listCount) = dirPath
            listCount = listCount + 1  '计算目录中子目录的数量
        Next
        subDir = subDir + 1               '累加目录数
        If strList.GetUpperBound(0) >= subDir Then GoTo BuildList
        For Each dirPath In strList
            For Each subPath In Directory.GetFiles(dirPath)
                Try
                    Dim fi As New IO.FileInfo(subPath)
                    If fi.Exists Then
                        ReDim Preserve nbArr(nb)
                        ' Extensions are matched only in all-lowercase or all-uppercase forms, so
                        ' a name ending in "Jpg" is skipped.
                        If Microsoft.VisualBasic.Right(fi.Name, 3) = "jpg" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "JPG" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "gif" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "GIF" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "bmp" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "BMP" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "png" Or Microsoft.VisualBasic.Right(fi.Name, 3) = "PNG" Or Microsoft.VisualBasic.Right(fi.Name, 4) = "jpeg" Or Microsoft.VisualBasic.Right(fi.Name, 4) = "JPEG" Then
                            ImgStrStrAll = ImgStrStrAll & Replace(subPath, Application.StartupPath, "") & vbCrLf
                            ' A ".jpeg" name loses 5 characters and the others lose 4. For
                            ' example, "a.jpeg" and "b.png" become "a" and "b".
                            If Microsoft.VisualBasic.Right(fi.Name, 4) = "jpeg" Or Microsoft.VisualBasic.Right(fi.Name, 4) = "JPEG" Then
                                ImgStrStr = ImgStrStr & Microsoft.VisualBasic.Left(fi.Name, Len(fi.Name) - 5) & vbCrLf
                            Else
                                ImgStrStr = ImgStrStr & Microsoft.VisualBasic.Left(fi.Name, Len(fi.Name) - 4) & vbCrLf
                            End If
                        End If
                        nb = nb + 1
                    End If
                Catch ex As Exception
                End Try
            Next
        Next

        Dim sw As New StreamWriter(Application.StartupPath & "/shuju/ImgStrAll.txt", False, Encoding.UTF8)
        sw.Write(ImgStrStrAll)
        sw.Close()
        sw.Dispose()
        '--
        Dim sw2 As New StreamWriter(Application.StartupPath & "/shuju/ImgStr.txt", False, Encoding.UTF8)
        sw2.Write(ImgStrStr)
        sw2.Close()
        sw2.Dispose()
        ' After this, TuPianLuJingQ3Str holds the list file's path, not the folder that was
        ' scanned.
        TuPianLuJingQ3Str = "shuju/ImgStr.txt"
    End Sub
    ''' <summary>
    ''' Shows Form9 once, then disables itself.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Form9.Show()
        Timer3.Enabled = False
    End Sub
    '------------------------------------------------------------------------------
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' Runs once: clears the flag, calls SaveRound and disables itself.
        ChouJiangBaoHuBool = False
        SaveRound()
        Timer5.Enabled = False

    End Sub
    ''' <summary>
    ''' A right-click shows MRight at the pointer with its coordinates, clamped so it stays inside
    ''' the form. Any other button hides it.
    ''' </summary>
    Private Sub Form3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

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
    ''' Same behaviour as the form's handler, but e.X and e.Y are relative to Panel1 and are used as
    ''' they are.
    ''' </summary>
    Private Sub Panel1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseClick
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
    ''' Returns a display width: characters with a code above 256 count 2 and all others count 1.
    ''' For example, "ab中" gives 4. No return type is declared, so the result is an Object.
    ''' </summary>
    Private Function LenCLong(ByVal ps As String)
        Dim n As Integer
        Dim s As Integer
        s = 0
        For n = 1 To Len(ps)
            If AscW(Mid(ps, n, 1)) > 256 Then
                s = s + 2
            Else
                s = s + 1
            End If
        Next

        LenCLong = s

    End Function

    ''' <summary>
    ''' Adds PLogo's offset so the pointer position is in form coordinates before placing MRight.
    ''' </summary>
    Private Sub PLogo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseClick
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

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        ' Sets BaoHuShiJianBool on the BaoHuShiJianInt-th tick, then resets and stops. For
        ' example, a value of 3 fires on the third tick, after sTime has gone 0, 1, 2.
        If sTime >= BaoHuShiJianInt - 1 Then
            BaoHuShiJianBool = True
            sTime = 0
            Timer6.Enabled = False
        Else
            sTime = sTime + 1
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves the label's position and the grab point inside it, so MouseMove can shift the label by
    ''' the pointer's movement.
    ''' </summary>
    Private Sub L20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseDown
        CurrX = L20.Left
        CurrY = L20.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_L20 = True

    End Sub

    Private Sub L20_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseMove
        If MovBoll_L20 Then
            ' e.X is relative to the label, so adding its change since MouseDown to Left moves the
            ' label by exactly that amount.
            CurrX = L20.Left - MousX + e.X
            CurrY = L20.Top - MousY + e.Y
            L20.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L20.MouseUp
        MovBoll_L20 = False
        ' Saves the last position, or the MouseDown position if nothing moved, to columns q23 and
        ' q24.
        WeiZhiTopLeft("q23", "q24", CurrY, CurrX)
    End Sub
    ''' <summary>
    ''' Writes a top and left value into the named columns of qnbase row q0 = 1. The column names
    ''' are built into the SQL text, while the values are bound in order as strings.
    ''' </summary>
    Sub WeiZhiTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim CnMM As OleDb.OleDbConnection = New OleDb.OleDbConnection
        CnMM.ConnectionString = DB_CnStr()
        CnMM.Open()
        Dim CmdMM As OleDb.OleDbCommand
        Dim DBstr As String
        DBstr = "update qnbase set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=1"
        CmdMM = New OleDb.OleDbCommand(DBstr, CnMM)
        CmdMM.Parameters.AddWithValue("?", TopIntVal & "")
        CmdMM.Parameters.AddWithValue("?", LeftIntVal & "")
        CmdMM.ExecuteNonQuery()
        CnMM.Close()
        CnMM = Nothing
    End Sub

    ''' <summary>
    ''' Begins an L25 drag using the same shared position fields as L20.
    ''' </summary>
    Private Sub L25_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L25.MouseDown
        CurrX = L25.Left
        CurrY = L25.Top
        MousX = e.X
        MousY = e.Y
        MovBoll_L25 = True
    End Sub


End Class
