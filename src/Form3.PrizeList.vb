' Loads prize settings from a password-protected Access database into parallel per-prize arrays on
' the form, fills a prize picker, and derives machine-bound key strings from hardware identifiers.
' ShowJX reads every jiangxiang row and builds one delimited string per column. It then splits
' each string into an array, so the same index addresses the same prize row in every array, and
' calls BuJiangShowJX to rebind ComboBox1. key hashes a disk signature and a processor id into
' KeyStr. CDKey must run after key, because it hashes chenggong joined to KeyStr into KCDKeyStr.
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Diagnostics.Process
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these arrays is filled by ShowJX from one jiangxiang column, in Q8-ascending,
    ''' Q0-descending order. Because every value is followed by the delimiter, each array ends with
    ''' one extra empty entry: 3 rows give indexes 0 to 2 plus an empty index 3.
    ''' </summary>
    Private JiangXiangIdArr() As Object
    Private JiangXiangNameXianShiArr() As Object
    Private JiangXiangTxtTopArr() As Object
    Private JiangXiangTxtLeftArr() As Object
    Private JiangXiangTxtFontArr() As Object
    Private JiangXiangTxtJianTopArr() As Object
    Private JiangXiangTxtJianLeftArr() As Object
    Private JiangXiangTxtAgentArr() As Object
    Private JiangXiangImgXianShiNameArr() As Object
    Private JiangXiangImgWidthArr() As Object
    Private JiangXiangImgHeightArr() As Object
    Private JiangXiangImgFangShiArr() As Object
    Private JiangXiangJPNameXianShiArr() As Object
    Private JiangXiangJPImgXianShiArr() As Object
    ''' <summary>
    ''' Filled from columns Q18, Q19 and Q20 respectively, index-aligned with the other prize
    ''' arrays.
    ''' </summary>
    Private JiangXiangZhongJiangRenShuArr(), MeiPingXianShiArr(), LieShuArr() As Object     '已经抽出多少奖，总已抽奖数，每屏显示多少个，第几列
    ''' <summary>
    ''' ShowJX adds each row's Q18 to whatever this already holds, without setting it to zero first.
    ''' </summary>
    Private ZongZhongJiangRenShu As Integer

    ''' <summary>
    ''' Text mixed into the hash input in key; it is read as it stands when key runs.
    ''' </summary>
    Private uint1 As String
    ''' <summary>
    ''' Text placed in front of KeyStr before CDKey hashes it.
    ''' </summary>
    Private chenggong As String

    Dim KCDKeyStr As String
    Dim KeyStr As String

    ''' <summary>
    ''' Reads KeyStr, so key must have run first or the hash covers chenggong alone. The dashes from
    ''' funcMD5 are kept here, so the 17 characters from position 7 are a mix of hex pairs and
    ''' dashes.
    ''' </summary>
    Public Sub CDKey()
        Dim str As String

        str = chenggong & KeyStr
        ' funcMD5 yields 47 characters ("XX-" times 15 plus "XX"), so Mid(...,7,17) takes
        ' positions 7 through 23.
        KCDKeyStr = Mid(funcMD5(str), 7, 17)
    End Sub

    Public Sub key()
        Dim kk, str, ss As String
        Dim dd As UInteger
        Try
            ' Only the disk with Index 0 is queried. If WMI fails, dd stays 0 and the key is still
            ' built from the remaining parts.
            Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive Where Index = 0")
            Dim disk As ManagementObject

            For Each disk In searcher.Get()
                ' If several objects come back, the last one's signature wins.
                dd = disk("signature")
            Next
        Catch ex As Exception

        End Try
        Try
            Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            Dim disk As ManagementObject
            ' "CPU" remains only when the query succeeds but returns no processors. An exception
            ' sets ss to empty text instead.
            ss = "CPU"
            For Each disk In searcher.Get()
                ss = disk("ProcessorId")
            Next
        Catch ex As Exception
            ss = ""
        End Try
        kk = ""
        Try
            Dim s As String

            s = ""
            Dim objWMIService, objItems, objItem
            ' Late-bound WMI access through GetObject, so member names such as macaddress are
            ' resolved at run time.
            objWMIService = GetObject("Winmgmts:")
            objItems = objWMIService.InstancesOf("Win32_NetworkAdapterConfiguration")
            For Each objItem In objItems
                s = s & objItem.macaddress
            Next
            ' 17 characters is the length of one colon-separated MAC address, so kk keeps the
            ' first adapter's address that has one.
            kk = Strings.Left(s, 17)
        Catch ex As Exception

        End Try
        Dim wcstr As String
        wcstr = "demouser" & uint1
        str = wcstr
        ' Concatenation order matters: fixed text, uint1, the disk signature as decimal digits,
        ' fixed text, then the processor id. Any change to that order changes every generated key.
        str = str & dd & "SaltText" & ss
        ' Unlike CDKey, the dashes are stripped first, so the 32-character hex digest is cut to
        ' its characters 7 through 23.
        KeyStr = Mid(Replace(funcMD5(str), "-", ""), 7, 17)

    End Sub

    ''' <summary>
    ''' Trim removes surrounding spaces before hashing. UnicodeEncoding encodes UTF-16
    ''' little-endian, two bytes per character. The 16-byte digest is returned as dash-separated
    ''' uppercase hex pairs.
    ''' </summary>
    Public Function funcMD5(ByVal str As String) As String
        Dim hasher As HashAlgorithm = CryptoConfig.CreateFromName("MD5")
        funcMD5 = BitConverter.ToString(hasher.ComputeHash(New UnicodeEncoding().GetBytes(Trim(str))))
    End Function

    Public Function DB_CnStr() As String
        ' Jet 4.0 connection string for db.mdb, addressed from Application.StartupPath. Every data
        ' method here opens and closes its own connection with it.
        DB_CnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
    End Function

    '导入部门
    Public Sub BuJiangShowJX()
        ' Fills ComboBox1 with prize names, in Q8 order, showing Q1 and returning Q0 as the
        ' selected value.
        Dim conn As New OleDbConnection()
        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter '创建适配器

        Dim ds As New DataSet()        '创建数据集

        Dim dr As DataRow

        conn.ConnectionString = DB_CnStr()
        conn.Open()
        cmd = New OleDbCommand()

        cmd.Connection = conn
        cmd.CommandText = "select Q0,Q1 from jiangxiang order by Q8 asc"
        da = New OleDbDataAdapter(cmd)
        ' The DataSet is disconnected, so closing the connection afterwards leaves the bound table
        ' usable.
        da.Fill(ds, "shuju")         '填充dataset
        Dim dt As DataTable     '创建datatable
        dt = ds.Tables(0)
        dr = dt.NewRow()
        ComboBox1.DataSource = dt
        ComboBox1.DisplayMember = "Q1"
        ComboBox1.ValueMember = "Q0"
        conn.Close()
        conn = Nothing
    End Sub

    '从数据库中取出所有奖项信息
    Public Sub ShowJX()
        Dim conn As New OleDb.OleDbConnection()
        Dim rs As OleDb.OleDbCommand

        conn.ConnectionString = DB_CnStr()
        conn.Open()

        ' The secondary Q0 descending sort fixes the order of rows with equal Q8, and that order
        ' is the index every prize array shares.
        rs = New OleDb.OleDbCommand("select * from jiangxiang order by Q8 asc,Q0 desc", conn)

        Dim i As Integer
        Dim JiangXiangImagesFangShi, JiangXiangImageWidth, JiangXiangImageHeight, JiangXiangImgXianShiName, JiangXiangNameAll, JiangXiangJPNameAll, JiangXiangJPNameFontAll, JiangXiangNameFontAll, JiangXiangNameTopAll, JiangXiangNameLeftAll, JiangXiangId_all, JiangXiangNameXianShiAll, JiangXiangTxtTopAll, JiangXiangTxtJianTopAll, JiangXiangTxtJianLeftAll, JiangXiangTxtLeftAll, JiangXiangTxtFontAll, JiangXiangTxtAgentAll, JiangXiangJPNameTopAll, JiangXiangJPNameLeftAll, JiangXiangJPNameXianShiAll As String '所有奖项
        Dim JiangXiangJPImgXianShiAll, JiangXiangJPImgAll, JiangXiangJPImgWidthAll, JiangXiangJPImgHeightAll, JiangXiangJPImgTopAll, JiangXiangJPImgLeftAll As String
        Dim RenShu, MeiPingXianShi, LieShu As String
        Dim read As OleDb.OleDbDataReader
        read = rs.ExecuteReader
        JiangXiangId_all = ""
        JiangXiangImgXianShiName = ""
        JiangXiangImageHeight = ""
        JiangXiangImageWidth = ""
        JiangXiangImagesFangShi = ""
        JiangXiangNameAll = ""
        JiangXiangNameFontAll = ""
        JiangXiangNameLeftAll = ""
        JiangXiangNameTopAll = ""
        JiangXiangNameXianShiAll = ""
        JiangXiangTxtFontAll = ""
        JiangXiangTxtJianLeftAll = ""
        JiangXiangTxtJianTopAll = ""
        JiangXiangTxtLeftAll = ""
        JiangXiangTxtTopAll = ""
        JiangXiangTxtAgentAll = ""
        RenShu = ""
        MeiPingXianShi = ""
        LieShu = ""
        JiangXiangJPNameXianShiAll = ""
        JiangXiangJPNameAll = ""
        JiangXiangJPNameFontAll = ""
        JiangXiangJPNameTopAll = ""
        JiangXiangJPNameLeftAll = ""
        JiangXiangJPImgXianShiAll = ""
        JiangXiangJPImgAll = ""
        JiangXiangJPImgWidthAll = ""
        JiangXiangJPImgHeightAll = ""
        JiangXiangJPImgTopAll = ""
        JiangXiangJPImgLeftAll = ""

        ' Each column value is appended with the "_^*" delimiter. A value that itself contains
        ' "_^*" would split into extra entries and shift every later index in that one array out
        ' of line with the others.
        Do While read.Read

            JiangXiangId_all = JiangXiangId_all & read("Q0") & "_^*"
            JiangXiangNameAll = JiangXiangNameAll & read("Q1") & "_^*"
            JiangXiangNameXianShiAll = JiangXiangNameXianShiAll & read("Q12") & "_^*"
            JiangXiangNameFontAll = JiangXiangNameFontAll & read("Q13") & "_^*"
            JiangXiangNameTopAll = JiangXiangNameTopAll & read("Q14") & "_^*"
            JiangXiangNameLeftAll = JiangXiangNameLeftAll & read("Q15") & "_^*"
            JiangXiangTxtTopAll = JiangXiangTxtTopAll & read("Q16") & "_^*"
            JiangXiangTxtLeftAll = JiangXiangTxtLeftAll & read("Q17") & "_^*"
            JiangXiangTxtFontAll = JiangXiangTxtFontAll & read("Q21") & "_^*"
            JiangXiangTxtJianTopAll = JiangXiangTxtJianTopAll & read("Q22") & "_^*"
            JiangXiangTxtJianLeftAll = JiangXiangTxtJianLeftAll & read("Q23") & "_^*"
            RenShu = RenShu & read("Q18") & "_^*"
            ' Numeric addition, so Q18 must hold a number for every row.
            ZongZhongJiangRenShu = ZongZhongJiangRenShu + read("Q18")
            MeiPingXianShi = MeiPingXianShi & read("Q19") & "_^*"
            LieShu = LieShu & read("Q20") & "_^*"

            JiangXiangJPNameXianShiAll = JiangXiangJPNameXianShiAll & read("Q24") & "_^*"
            JiangXiangJPNameAll = JiangXiangJPNameAll & read("Q25") & "_^*"
            JiangXiangJPNameFontAll = JiangXiangJPNameFontAll & read("Q26") & "_^*"
            JiangXiangJPNameTopAll = JiangXiangJPNameTopAll & read("Q27") & "_^*"
            JiangXiangJPNameLeftAll = JiangXiangJPNameLeftAll & read("Q28") & "_^*"
            JiangXiangTxtAgentAll = JiangXiangTxtAgentAll & read("Q35") & "_^*"
            JiangXiangJPImgXianShiAll = JiangXiangJPImgXianShiAll & read("Q36") & "_^*"
            ' Q37 is stored relative, and the full image path is built here by prefixing the
            ' startup folder.
            JiangXiangJPImgAll = JiangXiangJPImgAll & Application.StartupPath & "/" & read("Q37") & "_^*"
            JiangXiangJPImgWidthAll = JiangXiangJPImgWidthAll & read("Q38") & "_^*"
            JiangXiangJPImgHeightAll = JiangXiangJPImgHeightAll & read("Q39") & "_^*"
            JiangXiangJPImgTopAll = JiangXiangJPImgTopAll & read("Q40") & "_^*"
            JiangXiangJPImgLeftAll = JiangXiangJPImgLeftAll & read("Q41") & "_^*"
            JiangXiangImgXianShiName = JiangXiangImgXianShiName & read("Q42") & "_^*"
            JiangXiangImageWidth = JiangXiangImageWidth & read("Q43") & "_^*"
            JiangXiangImageHeight = JiangXiangImageHeight & read("Q44") & "_^*"


            JiangXiangImagesFangShi = JiangXiangImagesFangShi & read("Q45") & "_^*"


            i = i + 1
        Loop
        read.Close()
        conn.Close()
        conn = Nothing
        JiangXiangIdArr = Split(JiangXiangId_all, "_^*")
        JiangXiangNameArr = Split(JiangXiangNameAll, "_^*")
        JiangXiangNameXianShiArr = Split(JiangXiangNameXianShiAll, "_^*")
        JiangXiangNameFontArr = Split(JiangXiangNameFontAll, "_^*")
        JiangXiangNameTopArr = Split(JiangXiangNameTopAll, "_^*")
        JiangXiangNameLeftArr = Split(JiangXiangNameLeftAll, "_^*")
        ' With the trailing empty entry, UBound equals the row count, so subtracting 1 gives the
        ' last real row's index. Example: 4 rows give UBound 4 and DangQianJiangXiang 3.
        DangQianJiangXiang = UBound(JiangXiangNameArr) - 1       '没有特等奖的话，后台管理里面的姓名要从第二个开始
        JiangXiangTxtTopArr = Split(JiangXiangTxtTopAll, "_^*")
        JiangXiangTxtLeftArr = Split(JiangXiangTxtLeftAll, "_^*")
        JiangXiangTxtFontArr = Split(JiangXiangTxtFontAll, "_^*")
        JiangXiangTxtJianTopArr = Split(JiangXiangTxtJianTopAll, "_^*")
        JiangXiangTxtJianLeftArr = Split(JiangXiangTxtJianLeftAll, "_^*")
        JiangXiangTxtAgentArr = Split(JiangXiangTxtAgentAll, "_^*")
        JiangXiangZhongJiangRenShuArr = Split(RenShu, "_^*")   ' 每一等奖
        MeiPingXianShiArr = Split(MeiPingXianShi, "_^*")    '每一等奖
        LieShuArr = Split(LieShu, "_^*")  ' 每一奖

        JiangXiangJPNameXianShiArr = Split(JiangXiangJPNameXianShiAll, "_^*")
        JiangXiangJPNameArr = Split(JiangXiangJPNameAll, "_^*")
        JiangXiangJPNameFontArr = Split(JiangXiangJPNameFontAll, "_^*")
        JiangXiangJPNameTopArr = Split(JiangXiangJPNameTopAll, "_^*")
        JiangXiangJPNameLeftArr = Split(JiangXiangJPNameLeftAll, "_^*")
        JiangXiangJPImgXianShiArr = Split(JiangXiangJPImgXianShiAll, "_^*")
        JiangXiangJPImgArr = Split(JiangXiangJPImgAll, "_^*")
        JiangXiangJPImgWidthArr = Split(JiangXiangJPImgWidthAll, "_^*")
        JiangXiangJPImgHeightArr = Split(JiangXiangJPImgHeightAll, "_^*")
        JiangXiangJPImgTopArr = Split(JiangXiangJPImgTopAll, "_^*")
        JiangXiangJPImgLeftArr = Split(JiangXiangJPImgLeftAll, "_^*")
        JiangXiangImgXianShiNameArr = Split(JiangXiangImgXianShiName, "_^*")
        JiangXiangImgWidthArr = Split(JiangXiangImageWidth, "_^*")
        JiangXiangImgHeightArr = Split(JiangXiangImageHeight, "_^*")
        JiangXiangImgFangShiArr = Split(JiangXiangImagesFangShi, "_^*")
        ' Rebinds ComboBox1 after the arrays are rebuilt, so the picker reflects the same database
        ' read.
        BuJiangShowJX()
    End Sub

    ''' <summary>
    ''' Clicking the panel button hands off to ChouJiang, which takes no arguments.
    ''' </summary>
    Private Sub PanelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelButton.Click

        ChouJiang()
    End Sub
End Class
