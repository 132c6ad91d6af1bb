' Runs the drawing side of the lottery form. Timer1 keeps putting random names (and image paths in
' picture mode) into BianHua for the rolling display. Zhong picks one screen of winners into
' ZhongArr and shuffles them, and ZhongShengYu and ZhongShengYuStr move winners from the remaining
' pool into the winners list. The remaining names and their image paths are parallel arrays kept
' in step by index, but only when WenOrImg is False. Zhong fills GunDongShuJuArr with a copy of
' the pool for the timer's second mode, and ZhongShengYuXie saves the lists to text files.
Imports System.Data.OleDb
Imports System.DateTime
Imports System.Management
Imports System.Text
Imports System.IO
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Dim ChouJiangMingDanZhongArr() As Object '中奖名单数组
    Dim ChouJiangMingDanShengYuArr() As Object '剩余名单数组
    Dim GunDongShuJuArr() As Object '滚动数据

    Dim GunDongShuJuIMGArr() As Object '滚动数据IMG

#Region " 图片模式所需定义 "
    Dim ChouJiangMingDanIMGAllArr() As Object '所有路径
    Dim ChouJiangMingDanShengYuIMGArr() As Object '剩余路径数组
#End Region

    Dim ZhuangTaiLeft As String

    ''' <summary>
    ''' When True, Zhong removes each winner from the pool as it is drawn; when False, it picks
    ''' without removing.
    ''' </summary>
    Dim ChuJiangFangShi As Boolean  '出奖方式
    ''' <summary>
    ''' When True, the timer rolls over the full list ChouJiangMingDanArr; when False, it rolls over
    ''' the pool snapshot that Zhong took.
    ''' </summary>
    Dim GunDongFangShiBool As Boolean '滚动方式

    Dim IdStr As String '显示图片文字和图片用

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim suiji As Integer
        suiji = 0

        ' Sizes BianHua to one entry per screen place, keeping existing entries.
        ReDim Preserve BianHua(MeiPingXianShi - 1)
        ReDim Preserve BianHuaIMG(MeiPingXianShi - 1)

        For i As Integer = 0 To MeiPingXianShi - 1

            If GunDongFangShiBool = True Then
                Try
                    Randomize()
                    ' Gives an index from 0 to UBound: with UBound 9, Rnd*10 truncates to 0..9.
                    ' Any error, such as an empty or unset array, is swallowed and leaves the old
                    ' entry in place.
                    suiji = Int((UBound(ChouJiangMingDanArr) - 0 + 1) * Rnd + 0)
                    BianHua(i) = ChouJiangMingDanArr(suiji)
                    If WenOrImg = False Then
                        BianHuaIMG(i) = ChouJiangMingDanIMGArr(suiji)
                    End If
                Catch ex As Exception
                End Try
            Else
                Try
                    Randomize()
                    suiji = Int((UBound(GunDongShuJuArr) - 0 + 1) * Rnd + 0)
                    BianHua(i) = GunDongShuJuArr(suiji)
                    If WenOrImg = False Then
                        BianHuaIMG(i) = GunDongShuJuIMGArr(suiji)
                    End If
                Catch ex As Exception
                End Try
            End If

        Next

        IsJXText(Panel1.Controls)

    End Sub

    ''' <summary>
    ''' Returns the first path with "\id." or "/id." in it, so id 12 matches ".../12.jpg" but not
    ''' ".../112.jpg". If no path matches, it returns the error image.
    ''' </summary>
    Function ZhongIMGSub(ByVal IdStr As String)
        Dim i As Integer
        i = 0

        For i = 0 To UBound(ChouJiangMingDanIMGAllArr)
            If InStr(ChouJiangMingDanIMGAllArr(i), "\" & IdStr & ".") <> 0 Or InStr(ChouJiangMingDanIMGAllArr(i), "/" & IdStr & ".") <> 0 Then
                ZhongIMGSub = ChouJiangMingDanIMGAllArr(i)
                Exit Function
            End If
        Next
        ZhongIMGSub = Application.StartupPath & "/images/error.png"
    End Function


    Sub Zhong()

        ChouJiangBaoHuBool = False '可抽奖

        ' The snapshot is taken before any name is removed, so the rolling display still shows the
        ' names that were in the pool when the draw began.
        ReDim GunDongShuJuArr(ChouJiangMingDanShengYuArr.Length - 1)
        Array.Copy(ChouJiangMingDanShengYuArr, GunDongShuJuArr, ChouJiangMingDanShengYuArr.Length)
        If WenOrImg = False Then
            ReDim GunDongShuJuIMGArr(ChouJiangMingDanShengYuIMGArr.Length - 1)
            Array.Copy(ChouJiangMingDanShengYuIMGArr, GunDongShuJuIMGArr, ChouJiangMingDanShengYuIMGArr.Length)
        End If

        Randomize()
        ReDim Preserve ZhongArr(MeiPingXianShi - 1)
        ReDim Preserve ZhongIMGArr(MeiPingXianShi - 1)

        Dim ZhongShengYuStr As String = "^"  '中奖后剩余来启的
        Dim i As Integer
        Dim j As Integer
        Dim str1 As String
        Dim str2 As String
        '可以重复抽礼物
        For i = 0 To MeiPingXianShi - 1

            If ChuJiangFangShi = True Then
                Try
                    j = Int(Rnd() * (UBound(ChouJiangMingDanShengYuArr) + 1))
                    ZhongArr(i) = ChouJiangMingDanShengYuArr(j)
                    If WenOrImg = False Then
                        ZhongIMGArr(i) = ChouJiangMingDanShengYuIMGArr(j)
                    End If
                    ' Shrinks the pool at once, so the next place draws from fewer names. The
                    ' exception handler also covers the case where the pool is used up partway
                    ' through a screen.
                    ZhongShengYu(j)

                Catch ex As Exception
                End Try

            Else
                ' The screen's names differ until every name is on it; a screen with more places
                ' than names then takes names again.
                Do
                    j = Int(Rnd() * (UBound(ChouJiangMingDanShengYuArr) + 1))
                Loop While i <= UBound(ChouJiangMingDanShengYuArr) AndAlso InStr(ZhongShengYuStr, "^" & j & "^") <> 0
                ' The "^" delimiters keep index 1 from matching inside "^13^".
                ZhongShengYuStr = ZhongShengYuStr & j & "^"
                ZhongArr(i) = ChouJiangMingDanShengYuArr(j)
                If WenOrImg = False Then
                    ZhongIMGArr(i) = ChouJiangMingDanShengYuIMGArr(j)
                End If
            End If
        Next

        i = UBound(ZhongArr)

        Randomize()

        ' Fisher-Yates shuffle from the end, where each j falls in 0..i. The image array is
        ' swapped with the same j so each name stays paired with its picture.
        For i = UBound(ZhongArr) To 0 Step -1
            j = Int(Rnd() * (i + 1))
            str1 = ZhongArr(i)
            ZhongArr(i) = ZhongArr(j)
            ZhongArr(j) = str1
            If WenOrImg = False Then
                str2 = ZhongIMGArr(i)
                ZhongIMGArr(i) = ZhongIMGArr(j)
                ZhongIMGArr(j) = str2
            End If
        Next

        ' Leaves one extra trailing slot, set to Nothing, which the ReDim near the top of the next
        ' Zhong call trims off again.
        ReDim Preserve ZhongArr(MeiPingXianShi)
        ReDim Preserve ZhongIMGArr(MeiPingXianShi)

    End Sub

    Sub ZhongShengYu(ByVal dangqian As Integer) '未中奖的保存到剩余中

        ' Needs ChouJiangMingDanZhongArr to be already allocated, because UBound of an unset array
        ' throws.
        ReDim Preserve ChouJiangMingDanZhongArr(UBound(ChouJiangMingDanZhongArr) + 1)
        ChouJiangMingDanZhongArr(UBound(ChouJiangMingDanZhongArr)) = ChouJiangMingDanShengYuArr(dangqian)

        Dim j As Integer = 0

        ' Compacts the pool in place, skipping the drawn index. For example, [A,B,C] with dangqian
        ' 1 becomes [A,C] and B goes to the winners.
        For i = 0 To UBound(ChouJiangMingDanShengYuArr)
            If i <> dangqian Then
                ChouJiangMingDanShengYuArr(j) = ChouJiangMingDanShengYuArr(i)
                If WenOrImg = False Then
                    ChouJiangMingDanShengYuIMGArr(j) = ChouJiangMingDanShengYuIMGArr(i)
                End If
                j = j + 1
            End If
        Next

        ' When the last name is removed, j is 0 and the pool becomes an empty array with UBound
        ' -1.
        ReDim Preserve ChouJiangMingDanShengYuArr(j - 1)
        If WenOrImg = False Then
            ReDim Preserve ChouJiangMingDanShengYuIMGArr(j - 1)
        End If

    End Sub

    Sub ZhongShengYuStr(ByVal dangqian As String) '未中奖的保存到剩余中
        ReDim Preserve ChouJiangMingDanZhongArr(UBound(ChouJiangMingDanZhongArr) + 1)
        ' The name is added to the winners even when it is not in the pool.
        ChouJiangMingDanZhongArr(UBound(ChouJiangMingDanZhongArr)) = dangqian

        Dim j As Integer = 0

        For i = 0 To UBound(ChouJiangMingDanShengYuArr)

            ' Names are matched by value, so every copy of the name is dropped from the pool.
            If ChouJiangMingDanShengYuArr(i) <> dangqian Then
                ChouJiangMingDanShengYuArr(j) = ChouJiangMingDanShengYuArr(i)
                If WenOrImg = False Then
                    If InStr(ChouJiangMingDanShengYuIMGArr(i), "\" & dangqian & ".") = 0 And InStr(ChouJiangMingDanShengYuIMGArr(i), "/" & dangqian & ".") = 0 Then
                        ChouJiangMingDanShengYuIMGArr(j) = ChouJiangMingDanShengYuIMGArr(i)
                    End If
                End If
                j = j + 1
            End If
        Next

        ReDim Preserve ChouJiangMingDanShengYuArr(j - 1)
        If WenOrImg = False Then
            ReDim Preserve ChouJiangMingDanShengYuIMGArr(j - 1)


        End If

    End Sub

    Sub ZhongShengYuXie()

        Dim i As Integer
        Dim st1 As String
        Dim st2 As String
        Dim st3 As String
        st1 = ""
        st2 = ""
        st3 = ""

        Dim Bsw As StreamWriter

        i = 0
        ' Each entry is followed by CRLF, so the file ends with a line break. Each list is built
        ' fully in memory and then overwrites its file, because append is False.
        For i = 0 To ChouJiangMingDanZhongArr.Length - 1
            st1 = st1 & ChouJiangMingDanZhongArr(i) & vbCrLf
        Next
        Bsw = New StreamWriter(Application.StartupPath & "/shuju/zhong.txt", False, System.Text.Encoding.UTF8)
        Bsw.Write(st1)
        Bsw.Close()
        Bsw.Dispose()

        i = 0
        For i = 0 To ChouJiangMingDanShengYuArr.Length - 1
            st2 = st2 & ChouJiangMingDanShengYuArr(i) & vbCrLf
        Next
        Bsw = New StreamWriter(Application.StartupPath & "/shuju/shengyu.txt", False, System.Text.Encoding.UTF8)
        Bsw.Write(st2)
        Bsw.Close()
        Bsw.Dispose()

        If WenOrImg = False Then
            i = 0
            For i = 0 To ChouJiangMingDanShengYuIMGArr.Length - 1
                st3 = st3 & ChouJiangMingDanShengYuIMGArr(i) & vbCrLf
            Next
            Bsw = New StreamWriter(Application.StartupPath & "/shuju/shengyuIMG.txt", False, System.Text.Encoding.UTF8)
            Bsw.Write(st3)
            Bsw.Close()
            Bsw.Dispose()

        End If

    End Sub


    Sub EditQNBase(ByVal Q As String, ByVal QZhi As String)

        Dim DbN As New OleDbConnection, SqlCommand1 As OleDbCommand
        Dim SqlStr As String
        DbN.ConnectionString = DB_CnStr()
        DbN.Open()

        ' The column name is joined into the SQL text, while the value goes in as a parameter.
        ' OleDb binds "?" by position, so the "@QZhi" name is not used, and a Nothing value is
        ' stored as an empty string.
        SqlStr = "update qnbase set [" & Q & "]=? where [q0]=1"
        SqlCommand1 = New OleDbCommand(SqlStr, DbN)
        SqlCommand1.Parameters.AddWithValue("@QZhi", If(QZhi, ""))
        SqlCommand1.ExecuteNonQuery()
        DbN.Close()
        DbN = Nothing


    End Sub

    Sub ZhuangTaiLeftSub() '让状态在中间
        ' A non-empty ZhuangTaiLeft turns off centring. For example, a form width of 800 and a
        ' label width of 200 give Left = 300.
        If ZhuangTaiLeft = "" Then
            LZhuangTai.Left = (Me.Width - LZhuangTai.Width) / 2
        End If
    End Sub


End Class
