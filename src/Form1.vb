' Runs the main window of a draw program and ties its registration to the machine it runs on. On
' load, key() hashes the first disk's signature and the processor ID into a machine code shown in
' TKey. QiDong() then derives the expected key from that code through CDKey() and compares it with
' the key stored in column Q19 of the qnbase row where Q0=1, in an Access database. ChuShiHua()
' reads Q22 to decide whether to start minimized and open Form3 on a timer. ZhuCeBool holds the
' registered state that every button handler checks, and BKey_Click stores a correctly typed key
' through edit().
Imports System.Management
Imports System.Data.OleDb
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography
Public Class Form1
    Dim uint1 As String
    Dim xiangmu1 As String
    Dim kaifa2 As String
    Dim wangcheng1 As String
    Dim chenggong As String
    ''' <summary>
    ''' Expected registration key computed by CDKey(), in hyphenated hex pairs such as
    ''' "CC-DD-EE-FF-A1-B2".
    ''' </summary>
    Dim KCDKeyStr As String
    ''' <summary>
    ''' Machine code from key(), 17 hex characters with no hyphens; CDKey() reads it, so key() must
    ''' run first.
    ''' </summary>
    Dim KeyStr As String
    Dim LianXi As String
    ''' <summary>
    ''' Set by ChuShiHua() when Q22 is "0"; makes the form start minimized and lets Timer1 open
    ''' Form3.
    ''' </summary>
    Dim ZiQiDong As Boolean
    ''' <summary>
    ''' True once the stored or typed key matches KCDKeyStr; the click handlers count clicks and
    ''' reveal Panel2 only while this is False.
    ''' </summary>
    Dim ZhuCeBool As Boolean
    ''' <summary>
    ''' Counts button clicks while unregistered; it is never reset, so Panel2 stays visible after
    ''' the fifth click.
    ''' </summary>
    Dim JSQInt As Integer
    Public Function funcMD5(ByVal str As String) As String
        Dim md5Obj As HashAlgorithm = CryptoConfig.CreateFromName("MD5")
        ' Trims the input and encodes it as UTF-16 little-endian, so every character contributes
        ' two bytes to the hash.
        Dim bytesToHash() As Byte = (New UnicodeEncoding).GetBytes(Trim(str))
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        ' Returns uppercase hex pairs joined by hyphens, 47 characters for the 16-byte digest, for
        ' example "0A-1B-2C-...".
        Return BitConverter.ToString(bytesToHash)
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Passes a mode string to Form4 through its LTit label before showing it; Button5 uses the
        ' same form with a different string.
        Form4.LTit.Text = "LoginDrawSet"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            ' With ">=", every click after the fifth re-applies the same visibility, so nothing
            ' changes further.
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Form3.Show()
        Catch ex As Exception
        End Try
        ' The caption changes as soon as Form3 is requested, whether or not Show succeeded.
        Button2.Text = "Continue the current draw"
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LianXi = "Tel: 86-10000000000(WeChat) Telephone: 86-000-00000000  Website:www.vendor.example  QQ:123456789 Skype:sales@vendor.example"
        ZiQiDong = False
        ' Builds chenggong by chaining the fields in this order; chenggong prefixes the hash input
        ' in CDKey(), so changing any literal here changes every expected key.
        xiangmu1 = wangcheng1
        kaifa2 = xiangmu1 & "cyvenex"
        wangcheng1 = kaifa2 & "xiangmu1"
        chenggong = wangcheng1 & "quannengEN"
        uint1 = "<license-salt>"
        ' Must precede QiDong(), because QiDong() calls CDKey(), which needs KeyStr from key().
        Call key()
        Button1.Enabled = True
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        LKey.Visible = True
        LCDKey.Visible = True
        TKey.Visible = True
        TCDKey.Visible = True
        BKey.Visible = True
        P1.Visible = True
        Panel1.Visible = True
        ' QiDong() sets ZhuCeBool and the visibility of the registration controls, overriding the
        ' blanket settings above.
        Call QiDong()
        Call ChuShiHua()
        If ZiQiDong = True Then
            WindowState = FormWindowState.Minimized
            Timer1.Enabled = True
        End If
        If ZhuCeBool = False Then
            Button3.Visible = True
        End If


        Try
            ComboBox1.Items.Add("Current screen")
            ' Index 0 is selected before the screens are added; with two monitors the list becomes
            ' "Current screen", "Main screen", "1 split screen".
            ComboBox1.SelectedIndex = 0
            For i As Integer = 0 To Screen.AllScreens.Length - 1
                If i = 0 Then
                    ComboBox1.Items.Add("Main screen")
                Else
                    ComboBox1.Items.Add("" & i & " split screen")
                End If
            Next

        Catch EX As Exception

        End Try
    End Sub
    Public Sub ChuShiHua()
        Dim comm As OleDbCommand
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        comm = New OleDbCommand("select * from qnbase where Q0=1", cn)
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        ' Only the first row with Q0=1 is read; if no row exists, ZiQiDong keeps the False set in
        ' Form1_Load.
        If dr.Read Then
            If IsDBNull(dr("Q22")) Then
                Label1.Text = Label1.Text & "2"
            Else
                ' Only the exact value "0" turns auto-start on; any other non-null value turns it
                ' off.
                If (dr("Q22")) = "0" Then
                    ZiQiDong = True
                Else
                    ZiQiDong = False
                End If
            End If
        End If
        dr.Close()
        cn.Close()
        cn = Nothing
    End Sub
    Public Sub QiDong()
        Call CDKey()
        Dim comm As OleDbCommand
        Dim cn As New OleDbConnection
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        comm = New OleDbCommand("select * from qnbase where Q0=1", cn)
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        If dr.Read Then
            If IsDBNull(dr("Q19")) Then
                Me.Text = "Lottery software 4.0.0.6-trial version"
                ZhuCeBool = False
                LKey.Visible = True
                LCDKey.Visible = True
                TKey.Visible = True
                TCDKey.Visible = True
                BKey.Visible = True
                P1.Visible = True
                LinkLabel1.Visible = False
                LinkLabel2.Visible = True
                Panel1.Visible = True
                MsgBox("You are using the lottery software trial version" & vbCrLf & "Trial version is limited, can only be extracted in the first 30 numbers." & vbCrLf & "After the trial, please contact us to buy genuine serial number." & vbCrLf & vbCrLf & LianXi)
            Else
                ' A stored key counts only if it equals the key computed for this machine, so a
                ' key copied from another machine falls into the unregistered branch.
                If (KCDKeyStr) = (dr("Q19")) Then
                    Me.Text = "Lottery software 4.0.0.6-Official version"
                    ZhuCeBool = True
                    LKey.Visible = False
                    LCDKey.Visible = False
                    TKey.Visible = False
                    TCDKey.Visible = False
                    BKey.Visible = False
                    P1.Visible = False
                    LinkLabel1.Visible = False
                    LinkLabel2.Visible = False
                    Panel1.Visible = False
                Else
                    Me.Text = "Lottery software 4.0.0.6-trial version"
                    ZhuCeBool = False
                    LKey.Visible = True
                    LCDKey.Visible = True
                    TKey.Visible = True
                    TCDKey.Visible = True
                    BKey.Visible = True
                    P1.Visible = True
                    LinkLabel1.Visible = False
                    LinkLabel2.Visible = True
                    Panel1.Visible = True
                    MsgBox("You are using the lottery software trial version" & vbCrLf & "Trial version is limited, can only be extracted in the first 30 numbers." & vbCrLf & "After the trial, please contact us to buy genuine serial number." & vbCrLf & vbCrLf & LianXi)
                End If
            End If
            ' A null, empty or "-1" Q91 means no draw is in progress; any other value, including
            ' "-2", offers to continue.
            If IsDBNull(dr("Q91")) Then
                Button2.Text = "Start draw"
            Else
                If (dr("Q91")) = "" Then
                    Button2.Text = "Start draw"
                Else
                    If (dr("Q91")) = "-1" Then
                        Button2.Text = "Start draw"
                    Else
                        If (dr("Q91")) = "-2" Then
                            Button2.Text = "Continue the current draw"
                        Else
                            Button2.Text = "Continue the current draw"
                        End If
                    End If
                End If
            End If
        End If
        dr.Close()
        cn.Close()
        cn = Nothing
    End Sub
    Public Sub CDKey()
        Dim KeyINt As String
        KeyINt = chenggong & KeyStr
        ' No hyphens are removed here, so characters 7 to 23 of the hyphenated hash give six bytes
        ' as "CC-DD-EE-FF-GG-HH". These are the digest's third to eighth bytes, 17 characters
        ' long.
        KCDKeyStr = Mid(funcMD5(KeyINt), 7, 17)
    End Sub
    Public Sub key()
        Dim DiskSignature As UInteger
        Dim MacStr As String
        Dim KeyJoin As String
        Dim CpuStr As String
        Dim KeyHead As String
        Try
            Dim diskSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive Where Index = 0")
            For Each disk As ManagementObject In diskSearcher.Get()
                ' Only the disk with Index 0 is queried; if the query fails, DiskSignature keeps
                ' its default of 0.
                DiskSignature = CUInt(disk("signature"))
            Next
        Catch ex As Exception
        End Try
        Try
            Dim cpuSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            ' "CPU" remains only when the query returns no processors. With several processors,
            ' the last ProcessorId wins, and an exception empties the string.
            CpuStr = "CPU"
            For Each cpu As ManagementObject In cpuSearcher.Get()
                CpuStr = CStr(cpu("ProcessorId"))
            Next
        Catch ex As Exception
            CpuStr = ""
        End Try
        MacStr = ""
        Try
            Dim macAll As String = ""
            Dim adapters As Object = GetObject("Winmgmts:").InstancesOf("Win32_NetworkAdapterConfiguration")
            For Each adapter As Object In adapters
                macAll = macAll & adapter.macaddress
            Next
            MacStr = Strings.Left(macAll, 17)
        Catch ex As Exception
        End Try
        KeyHead = "wangcheng" & uint1
        KeyJoin = KeyHead
        ' Example of the joined input: "wangcheng", then the salt, then a signature such as
        ' 305419896 in decimal, then "WenZiEn", then the processor ID.
        KeyJoin = KeyJoin & CStr(DiskSignature) & "WenZiEn" & CpuStr
        ' Removing the hyphens leaves 32 hex characters, and positions 7 to 23 give a 17-character
        ' machine code.
        TKey.Text = Mid(Replace(funcMD5(KeyJoin), "-", ""), 7, 17)
        KeyStr = Mid(Replace(funcMD5(KeyJoin), "-", ""), 7, 17)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim answer As MsgBoxResult
        answer = MsgBox("Whether to open a new draw?", MsgBoxStyle.YesNo, "Draw software prompts you")
        '定义结果
        If answer = MsgBoxResult.Yes Then
            Button2.Text = "Continue the current draw"
            Dim strsql As String
            Dim comm As OleDbCommand
            Dim cn As New OleDbConnection
            cn.ConnectionString = DB_CnStr()
            cn.Open()
            ' Resets the draw state in the database so that the next QiDong() shows "Start draw";
            ' this button's caption is still set to continue.
            strsql = "update qnbase set [q91]='-1',[q92]='0' where [q0]=1"
            comm = New OleDbCommand(strsql, cn)
            comm.ExecuteNonQuery()
            cn.Close()
            cn = Nothing
            Try
                Form3.Show()
            Catch ex As Exception
            End Try
        End If
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form4.LTit.Text = "LoginViewDrawData"
        Form4.Show()
        If ZhuCeBool = False Then
            JSQInt = JSQInt + 1
            If JSQInt >= 5 Then
                Panel2.Visible = True
                Button3.Visible = False
            End If
        End If
    End Sub

    Private Sub TKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TKey.TextChanged

    End Sub

    Private Sub BKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BKey.Click
        ' Recomputes the expected key from the current KeyStr before comparing it.
        CDKey()

        ' TCDKey is uppercased as it is typed, so it can match the uppercase hex from funcMD5, but
        ' the hyphens must be typed too.
        If TCDKey.Text = KCDKeyStr Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Call edit()
            LKey.Visible = False
            LCDKey.Visible = False
            TKey.Visible = False
            TCDKey.Visible = False
            BKey.Visible = False
            P1.Visible = False
            ' The path is relative, so it resolves against the process's current directory, not
            ' the startup folder.
            P1.Image = Image.FromFile("images/good.png")
            LinkLabel1.Visible = False
            LinkLabel2.Visible = False
            Panel1.Visible = False
            Me.Text = "Lottery software 4.0.0.6-Official version"
            ZhuCeBool = True
            MsgBox("Congratulations on your registration, please enjoy it.")
        Else
            P1.Image = Image.FromFile("images/delete.png")
            MsgBox("The CDKey you entered is incorrect, please contact us to resolve." & vbCrLf & vbCrLf & LianXi)
        End If
    End Sub
    Public Sub edit()
        Dim comm As OleDbCommand
        Dim cn As New OleDbConnection
        Dim strsql As String
        cn.ConnectionString = DB_CnStr()
        cn.Open()
        comm = New OleDbCommand()
        strsql = "update qnbase set [q19]=? where [q0]=1"
        comm = New OleDbCommand(strsql, cn)
        ' OleDb binds "?" parameters by position, so the name passed here has no effect; the typed
        ' key is stored in q19 for QiDong() on later starts.
        comm.Parameters.AddWithValue("?", TCDKey.Text)
        comm.ExecuteNonQuery()
        cn.Close()
        cn = Nothing
    End Sub
    Public Function DB_CnStr() As String
        ' Opens db.mdb under the startup folder through the Jet 4.0 provider, using a database
        ' password.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;" & "Jet OLEDB:Database Password=<db-password>"
    End Function

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/about.htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/show.aspx?id=630")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://shop.vendor.example/")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/")
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer right after the first tick makes the automatic opening of Form3
        ' happen once.
        Form3.Show()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Counts characters with a code above 256 as two and all others as one; "ab中" gives 1+1+2 = 4.
    ''' The result is returned as Object.
    ''' </summary>
    Private Function LenCLong(ByVal ps As String)
        Dim l As Integer
        Dim i As Integer

        For i = 1 To Len(ps)
            If AscW(Mid(ps, i, 1)) > 256 Then
                l = l + 2
            Else
                l = l + 1
            End If
        Next
        LenCLong = l
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ZhuCeBool = False Then
            ' Shows Panel2 on demand while unregistered, ahead of the five-click counter.
            Panel2.Visible = True
            Button3.Visible = False
        End If
    End Sub

    Private Sub TCDKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCDKey.TextChanged
        TCDKey.Text = UCase(TCDKey.Text)
        ' Reassigning Text puts the caret back at the start, so it is moved to the end to let
        ' typing continue.
        TCDKey.SelectionStart = TCDKey.Text.Length
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Opens the help page through the shell, so its default handler displays it.
        System.Diagnostics.Process.Start(Application.StartupPath & "/help/help.htm")
    End Sub

End Class
