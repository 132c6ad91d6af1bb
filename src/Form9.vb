Imports System.Data.OleDb
Public Class Form9
    ''' <summary>
    ''' Set while PLogo is being dragged with the mouse and cleared on release, so PLogo_MouseMove
    ''' moves the logo only between its MouseDown and MouseUp.
    ''' </summary>
    Dim MovBoll_PLogo As Boolean
    Dim MovBoll_L109 As Boolean
    Dim MovBoll_L113 As Boolean
    ''' <summary>
    ''' CurrX and CurrY hold the dragged control's newest left and top. L109, L113 and PLogo all
    ''' share them, so only one drag can be tracked at a time, and MouseUp saves whatever they last
    ''' held.
    ''' </summary>
    Dim CurrX As Integer, CurrY As Integer
    ''' <summary>
    ''' The point inside the control where the mouse was pressed. MouseMove subtracts it so the
    ''' control keeps the same grab point under the cursor.
    ''' </summary>
    Dim MousX As Integer, MousY As Integer
    ''' <summary>
    ''' Name of the control the context menu was opened on ("L109", "L113", "PLogo" or "Form9"). The
    ''' Font, Center and Hide menu handlers read it to pick both the control and its database
    ''' columns.
    ''' </summary>
    Dim IdStr As String
    ''' <summary>
    ''' One player for the whole form, so starting a new sound replaces the old one, and a single
    ''' Stop ends looping playback too.
    ''' </summary>
    Dim SoundPlayer As New System.Media.SoundPlayer

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' The extra extended style (WS_EX_COMPOSITED) is OR'ed onto the base ones so the styles
            ' Windows Forms sets itself are kept. WS_EX_LAYERED is not set: a layered window is not
            ' drawn until its layered attributes are applied.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Composited painting double-buffers the form and its children, which cuts flicker
            ' while labels and the logo are dragged over the background image.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub Form9_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SoundPlayer.Stop()
        ' Each Dispose sits in its own Try because either image may be Nothing when loading
        ' failed, and a failure on the form image must not skip releasing the logo image.
        Try
            Me.BackgroundImage.Dispose()
        Catch ex As Exception
        End Try
        Try
            Me.PLogo.BackgroundImage.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form9_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Escape, Space and Enter all do the same thing: close this form and bring Form3 back to
        ' the front.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Form3.Show()
            Form3.Focus()
            SoundPlayer.Stop()
        End If
        If e.KeyCode = Keys.Space Then
            Me.Close()
            Form3.Show()
            Form3.Focus()
            SoundPlayer.Stop()
        End If
        If e.KeyCode = Keys.Enter Then
            Me.Close()
            Form3.Show()
            Form3.Focus()
            SoundPlayer.Stop()
        End If
    End Sub
    Public Function DB_CnStr() As String
        ' Builds the Jet OLE DB connection string for the db.mdb file beside the executable. Every
        ' read and write in this form opens its own connection with it.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "./db.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    End Function
    Private Sub Form9_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens at Form3's top-left corner, so it appears in the same screen position as
        ' the form it replaces.
        Me.Top = Form3.Top
        Me.Left = Form3.Left

        Dim Cnn As OleDbConnection
        Cnn = New OleDbConnection
        Cnn.ConnectionString = DB_CnStr()
        Cnn.Open()

        Dim myOleDbc As OleDbCommand
        ' All settings come from one row, the one with Q0=1. If no row matches, Read returns False
        ' and the form keeps its designer layout.
        myOleDbc = New OleDbCommand("select * from qnbase where Q0=1", Cnn)
        Dim myOleDbDataReader As OleDbDataReader
        myOleDbDataReader = myOleDbc.ExecuteReader()
        If (myOleDbDataReader.Read) Then
            ' Q13 picks the window mode: null or "0" gives a borderless, maximized window, and any
            ' other value gives a normal window titled from Q20 and sized from Q42/Q43.
            If IsDBNull(myOleDbDataReader("Q13")) Then '不显示标题栏
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                Me.WindowState = FormWindowState.Maximized
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Else
                If myOleDbDataReader("Q13") = "0" Then '不显示标题栏
                    Me.MinimizeBox = False
                    Me.MaximizeBox = False
                    Me.ControlBox = False
                    Me.WindowState = FormWindowState.Maximized
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Else  '正常大小
                    Me.MinimizeBox = True
                    Me.MaximizeBox = False
                    Me.ControlBox = True
                    Me.Text = myOleDbDataReader("Q20").ToString()
                    If IsDBNull(myOleDbDataReader("Q42")) Then
                        ' An empty or null width or height falls back to 800 by 600. A stored
                        ' value is converted implicitly from the column's text.
                        Me.Width = 800
                    Else
                        If myOleDbDataReader("Q42") = "" Then
                            Me.Width = 800
                        Else
                            Me.Width = myOleDbDataReader("Q42")
                        End If
                    End If
                    If IsDBNull(myOleDbDataReader("Q43")) Then
                        Me.Height = 600
                    Else
                        If myOleDbDataReader("Q43") = "" Then
                            Me.Height = 600
                        Else
                            Me.Height = myOleDbDataReader("Q43")
                        End If
                    End If
                    Me.WindowState = FormWindowState.Normal

                End If
            End If

            Dim playfile As String
            If IsDBNull(myOleDbDataReader("Q108")) Then
                playfile = ""
            Else
                ' A path containing ":" (such as a drive letter) is used as it is. Any other path
                ' is taken relative to the startup folder, and a null value gives "" so PlayFile
                ' only stops playback.
                If InStr(myOleDbDataReader("Q108"), ":") Then
                    playfile = myOleDbDataReader("Q108")
                Else
                    playfile = Application.StartupPath & "/" & myOleDbDataReader("Q108")
                End If

            End If
            ' Only Q117 = "0" loops the sound. Null or any other value plays it once.
            If IsDBNull(myOleDbDataReader("Q117")) Then
                Me.PlayFile(playfile)  ' 只播放一次
            Else
                If myOleDbDataReader("Q117") = "0" Then
                    PlayFileLoop(playfile) '循环播放
                Else
                    Me.PlayFile(playfile)  ' 只播放一次
                End If

            End If
            Try
                If IsDBNull(myOleDbDataReader("Q106")) Then
                    ' Image.FromFile with an empty path throws, and the Catch below swallows it,
                    ' so a missing image setting leaves the background set in the designer.
                    Me.BackgroundImage = Image.FromFile("")
                Else

                    If myOleDbDataReader("Q106") = "" Then
                        Me.BackgroundImage = Image.FromFile("")
                    Else

                        Dim img As Image, img2 As Image
                        img = Image.FromFile(Application.StartupPath & "/" & myOleDbDataReader("Q106"))
                        ' Copying into a new Bitmap and disposing the original releases the lock
                        ' Image.FromFile keeps on the file. The image file can then be replaced
                        ' while the form is open.
                        img2 = New Bitmap(img)
                        img.Dispose()
                        Me.BackgroundImage = img2
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(myOleDbDataReader("Q107")) Then
                Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Else
                ' Q107 holds an ImageLayout name. Null or an unknown name falls back to Stretch.
                If myOleDbDataReader("Q107") = "Zoom" Then
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
                ElseIf myOleDbDataReader("Q107") = "Tile" Then
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Tile
                ElseIf myOleDbDataReader("Q107") = "Stretch" Then
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                ElseIf myOleDbDataReader("Q107") = "Center" Then
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
                ElseIf myOleDbDataReader("Q107") = "None" Then
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
                Else
                    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                End If
            End If

            ' L109 is set up from Q109–Q112 and Q148 (text, font, top, left, visibility). L113
            ' gets the same handling from Q113–Q116 and Q149.
            If IsDBNull(myOleDbDataReader("Q109")) Then
                L109.Text = ""
            Else
                L109.Text = myOleDbDataReader("Q109")
            End If
            Try
                If IsDBNull(myOleDbDataReader("Q110")) Then
                    L109.ForeColor = Color.Black
                    L109.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    If myOleDbDataReader("Q110") = "" Then
                        L109.ForeColor = Color.Black
                        L109.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    Else
                        Dim Array() As Object, fcolor As Color, ffamily As FontFamily, fstyle As FontStyle, gunit As GraphicsUnit
                        'q110
                        '#000000,宋体,42,3,134,0,0,0,0,0
                        Array = Split(myOleDbDataReader("Q110"), ",")
                        Dim Font_Color As String = Array(0)
                        Dim Font_Family As String = Array(1)
                        Dim Font_Size As String = Array(2)
                        Dim Font_GraphicsUnit As String = Array(3)
                        Dim Font_GdiCharSet As String = Array(4)
                        Dim Font_GdiVerticalFont As String = Array(5)
                        Dim Font_Bold As String = Array(6)
                        Dim Font_Italic As String = Array(7)
                        Dim Font_Underline As String = Array(8)
                        Dim Font_Strikeout As String = Array(9)
                        ' The color is applied before the font is built, so a bad font field later
                        ' still leaves the new color in place.
                        fcolor = System.Drawing.ColorTranslator.FromHtml(Font_Color)
                        L109.ForeColor = fcolor
                        ffamily = New FontFamily(Font_Family)
                        fstyle = System.Drawing.FontStyle.Regular
                        ' Comparing the string field to 1 converts it to a number, so "1" sets the
                        ' flag and "0" leaves it clear. The flags are OR'ed onto Regular, so
                        ' "1,0,1,0" gives Bold|Underline.
                        If Font_Bold = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Bold
                        End If
                        If Font_Italic = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Italic
                        End If
                        If Font_Underline = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Underline
                        End If
                        If Font_Strikeout = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        ' The unit field is the numeric GraphicsUnit value, so 3 in the sample
                        ' above is GraphicsUnit.Point.
                        gunit = CType(CInt(Font_GraphicsUnit), System.Drawing.GraphicsUnit)
                        L109.Font = New Font(ffamily, Font_Size, fstyle, gunit, Font_GdiCharSet, Font_GdiVerticalFont)
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(myOleDbDataReader("Q111")) Then
                ' With no stored top, L109 sits 300 pixels down.
                L109.Top = 300
            Else
                If myOleDbDataReader("Q111") = "" Then
                    L109.Top = 300
                Else
                    L109.Top = myOleDbDataReader("Q111")
                End If
            End If
            If IsDBNull(myOleDbDataReader("Q112")) Then
                ' With no stored left, the label is centered across the form's outer width; for
                ' example, a width of 800 and a label 300 wide give Left = 250. An empty left is
                ' also what the Center and MainAuto menu items save, so they rely on this branch.
                L109.Left = (Me.Width - L109.Width) / 2
            Else
                If myOleDbDataReader("Q112") = "" Then
                    L109.Left = (Me.Width - L109.Width) / 2
                Else
                    L109.Left = myOleDbDataReader("Q112")
                End If
            End If
            ' L109 shows only when Q148 is exactly "0". Null or any other value hides it, and
            ' EditHide writes "1".
            If IsDBNull(myOleDbDataReader("Q148")) = True Then
                L109.Visible = False
            Else
                If myOleDbDataReader("Q148") = "0" Then
                    L109.Visible = True
                Else
                    L109.Visible = False
                End If
            End If
            ' PLogo visibility follows the same rule from Q133: only "0" shows it.
            If IsDBNull(myOleDbDataReader("Q133")) = True Then
                PLogo.Visible = False
            Else
                If myOleDbDataReader("Q133") = "0" Then
                    PLogo.Visible = True
                Else
                    PLogo.Visible = False
                End If
            End If

            ' The logo image is loaded like the background: an empty or null path throws and is
            ' ignored, and a real file is copied so the file is not left locked.
            Try
                If IsDBNull(myOleDbDataReader("Q134")) Then
                    PLogo.BackgroundImage = Image.FromFile("")
                Else

                    If myOleDbDataReader("Q134") = "" Then
                        PLogo.BackgroundImage = Image.FromFile("")
                    Else

                        Dim img As Image, img2 As Image
                        img = Image.FromFile(Application.StartupPath & "/" & myOleDbDataReader("Q134"))
                        img2 = New Bitmap(img)
                        img.Dispose()
                        PLogo.BackgroundImage = img2
                    End If
                End If
            Catch ex As Exception

            End Try

            ' Logo size defaults to 200 by 80, and its top defaults to 100. It must be sized
            ' before its centered left is computed from PLogo.Width.
            If IsDBNull(myOleDbDataReader("Q135")) Then
                PLogo.Width = 200
            Else
                If myOleDbDataReader("Q135") = "" Then
                    PLogo.Width = 200
                Else
                    PLogo.Width = myOleDbDataReader("Q135")
                End If
            End If
            If IsDBNull(myOleDbDataReader("Q136")) Then
                PLogo.Height = 80
            Else
                If myOleDbDataReader("Q136") = "" Then
                    PLogo.Height = 80
                Else
                    PLogo.Height = myOleDbDataReader("Q136")
                End If
            End If

            'q137 q138 center
            If IsDBNull(myOleDbDataReader("Q137")) Then
                PLogo.Top = 100
            Else
                If myOleDbDataReader("Q137") = "" Then
                    PLogo.Top = 100
                Else
                    PLogo.Top = myOleDbDataReader("Q137")
                End If
            End If
            If IsDBNull(myOleDbDataReader("Q138")) Then
                PLogo.Left = (Me.Width - PLogo.Width) / 2
            Else
                If myOleDbDataReader("Q138") = "" Then
                    PLogo.Left = (Me.Width - PLogo.Width) / 2
                Else
                    PLogo.Left = myOleDbDataReader("Q138")
                End If
            End If

            'q113
            If IsDBNull(myOleDbDataReader("Q113")) Then
                L113.Text = ""
            Else
                L113.Text = myOleDbDataReader("Q113")
            End If

            Try
                If IsDBNull(myOleDbDataReader("Q114")) Then
                    L113.ForeColor = Color.Black
                    L113.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                Else
                    If myOleDbDataReader("Q114") = "" Then
                        L113.ForeColor = Color.Black
                        L113.Font = New Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134, False)
                    Else
                        Dim Array() As Object, fcolor As Color, ffamily As FontFamily, fstyle As FontStyle, gunit As GraphicsUnit
                        'q114
                        '#000000,宋体,42,3,134,0,0,0,0,0
                        Array = Split(myOleDbDataReader("Q114"), ",")
                        Dim Font_Color As String = Array(0)
                        Dim Font_Family As String = Array(1)
                        Dim Font_Size As String = Array(2)
                        Dim Font_GraphicsUnit As String = Array(3)
                        Dim Font_GdiCharSet As String = Array(4)
                        Dim Font_GdiVerticalFont As String = Array(5)
                        Dim Font_Bold As String = Array(6)
                        Dim Font_Italic As String = Array(7)
                        Dim Font_Underline As String = Array(8)
                        Dim Font_Strikeout As String = Array(9)
                        fcolor = System.Drawing.ColorTranslator.FromHtml(Font_Color)
                        L113.ForeColor = fcolor
                        ffamily = New FontFamily(Font_Family)
                        fstyle = System.Drawing.FontStyle.Regular
                        If Font_Bold = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Bold
                        End If
                        If Font_Italic = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Italic
                        End If
                        If Font_Underline = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Underline
                        End If
                        If Font_Strikeout = 1 Then
                            fstyle = fstyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        gunit = CType(CInt(Font_GraphicsUnit), System.Drawing.GraphicsUnit)
                        L113.Font = New Font(ffamily, Font_Size, fstyle, gunit, Font_GdiCharSet, Font_GdiVerticalFont)
                    End If
                End If
            Catch ex As Exception

            End Try

            If IsDBNull(myOleDbDataReader("Q115")) Then
                ' L113 defaults to 404 pixels down, below L109's default of 300.
                L113.Top = 404
            Else
                If myOleDbDataReader("Q115") = "" Then
                    L113.Top = 404
                Else
                    L113.Top = myOleDbDataReader("Q115")
                End If
            End If
            If IsDBNull(myOleDbDataReader("Q116")) Then
                L113.Left = (Me.Width - L113.Width) / 2
            Else
                If myOleDbDataReader("Q116") = "" Then
                    L113.Left = (Me.Width - L113.Width) / 2
                Else
                    L113.Left = myOleDbDataReader("Q116")
                End If
            End If
            ' Q149 shows L113 as Q148 shows L109: only "0" shows it.
            L113.Visible = Not IsDBNull(myOleDbDataReader("Q149")) AndAlso myOleDbDataReader("Q149") = "0"

        End If

        ' The reader must be closed before its connection. The connection is closed even when no
        ' row matched.
        myOleDbDataReader.Close()
        Cnn.Close()
        Cnn = Nothing
    End Sub
    '播放
    Sub PlayFile(ByVal WavPath As String)
        ' An empty path stops any current sound instead of playing, so clearing the Q108 setting
        ' silences the form.
        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        SoundPlayer.SoundLocation = WavPath
        Try
            ' Load reads the whole file first, so a missing or unreadable file throws here. The
            ' Catch stops playback instead of letting the error escape.
            SoundPlayer.Load()
            SoundPlayer.Play()
        Catch ex As Exception
            '文件播放异常
            SoundPlayer.Stop()
        End Try
    End Sub
    '循环播放
    Sub PlayFileLoop(ByVal WavPath As String)
        ' Same as PlayFile, except PlayLooping repeats the sound until Stop is called on close or
        ' exit.
        If WavPath = "" Then
            SoundPlayer.Stop()
            Exit Sub
        End If
        SoundPlayer.SoundLocation = WavPath
        Try
            SoundPlayer.Load()
            SoundPlayer.PlayLooping()
        Catch ex As Exception
            '文件播放异常
            SoundPlayer.Stop()
        End Try
    End Sub
    Private Sub Form9_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Right-click shows the MRight label at the click point with its coordinates, which helps
        ' when typing positions into the settings. Any other button closes the form and returns to
        ' Form3.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            '右键
            MRight.Visible = True
            MRight.Text = "Top:" & e.Y & "Left:" & e.X
            MRight.Top = e.Y
            MRight.Left = e.X
            ' Clamps the label against the form's outer Height and Width so it is not drawn past
            ' the right or bottom edge. For example, a click at Y=590 on a 600-high form with a
            ' 20-high label moves it to Top=580.
            If MRight.Top >= Me.Height - MRight.Height Then
                MRight.Top = Me.Height - MRight.Height
            End If
            If MRight.Left >= Me.Width - MRight.Width Then
                MRight.Left = Me.Width - MRight.Width
            End If
        Else
            MRight.Visible = False
            Me.Close()
            Form3.Show()
            Form3.Focus()
            SoundPlayer.Stop()

        End If

    End Sub

    Private Sub PLogo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            '右键
            MRight.Visible = True
            ' e.X and e.Y are relative to the logo, so the logo's position is added to get form
            ' coordinates. Unlike the form's own handler, the text shows those form coordinates,
            ' taken before clamping.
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
            ' A left click on the logo only hides the coordinate label. It does not close the
            ' form, so dragging the logo does not leave the screen.
            MRight.Visible = False
        End If
    End Sub

    Private Sub PLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseDown
        ' Records where inside the logo the press landed and where the logo stood. If the mouse is
        ' released without moving, MouseUp saves this unchanged position.
        MousX = e.X
        MousY = e.Y
        CurrX = PLogo.Left
        CurrY = PLogo.Top
        MovBoll_PLogo = True
    End Sub

    Private Sub PLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseMove
        If MovBoll_PLogo Then
            ' e.X is relative to the logo, so the logo moves by how far the cursor has drifted
            ' from its grab point. For example, Left=100, grabbed at X=10, now at X=15, gives a
            ' new Left of 105, and the cursor again sits at X=10 inside it.
            CurrX = PLogo.Left - MousX + e.X
            CurrY = PLogo.Top - MousY + e.Y
            PLogo.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    ''' <summary>
    ''' Saves the position that MouseDown took and MouseMove moved, top first, then left.
    ''' </summary>
    Private Sub PLogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLogo.MouseUp
        MovBoll_PLogo = False
        ' Q137 holds the top and Q138 the left, so CurrY goes first.
        WeiZhiTopLeft("q137", "q138", CurrY, CurrX)
    End Sub
    ''' <summary>
    ''' Writes a top and left pair into the named columns of the Q0=1 row. The values are strings,
    ''' so passing "" for the left stores an empty value, which Load reads as "center horizontally".
    ''' </summary>
    Sub WeiZhiTopLeft(ByVal TopIntId As String, ByVal LeftIntId As String, ByVal TopIntVal As String, ByVal LeftIntVal As String)
        Dim Cnn As OleDbConnection
        Dim myOleDbc As OleDbCommand
        Cnn = New OleDbConnection
        Cnn.ConnectionString = DB_CnStr()
        Cnn.Open()

        Dim sqlstr As String
        ' The column names are pasted into the SQL because they cannot be parameters. The values
        ' go through "?" placeholders, which OLE DB fills by position, so the two AddWithValue
        ' calls must stay in top-then-left order.
        sqlstr = "update qnbase set [" & TopIntId & "]=?,[" & LeftIntId & "]=? where [q0]=1"
        myOleDbc = New OleDbCommand(sqlstr, Cnn)
        myOleDbc.Parameters.AddWithValue("?", TopIntVal)
        myOleDbc.Parameters.AddWithValue("?", LeftIntVal)
        myOleDbc.ExecuteNonQuery()

        Cnn.Close()
        Cnn = Nothing
    End Sub
    ''' <summary>
    ''' L109 and L113 use the same drag logic as PLogo, each with its own flag but the shared
    ''' position fields.
    ''' </summary>
    Private Sub L109_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L109.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L109.Left
        CurrY = L109.Top
        MovBoll_L109 = True
    End Sub

    Private Sub L109_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L109.MouseMove
        If MovBoll_L109 Then
            CurrX = L109.Left - MousX + e.X
            CurrY = L109.Top - MousY + e.Y
            L109.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L109_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L109.MouseUp
        MovBoll_L109 = False
        ' L109's position lives in Q111 (top) and Q112 (left).
        WeiZhiTopLeft("q111", "q112", CurrY, CurrX)
    End Sub
    Private Sub L113_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L113.MouseDown
        MousX = e.X
        MousY = e.Y
        CurrX = L113.Left
        CurrY = L113.Top
        MovBoll_L113 = True
    End Sub

    Private Sub L113_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L113.MouseMove
        If MovBoll_L113 Then
            CurrX = L113.Left - MousX + e.X
            CurrY = L113.Top - MousY + e.Y
            L113.Location = New Point(CurrX, CurrY)
        End If
    End Sub

    Private Sub L113_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles L113.MouseUp
        MovBoll_L113 = False
        ' L113's position lives in Q115 (top) and Q116 (left).
        WeiZhiTopLeft("q115", "q116", CurrY, CurrX)
    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' SourceControl is the control the menu was opened on. Storing its name here lets the item
        ' handlers, which run later, know their target.
        IdStr = sender.SourceControl.Name
        ' Only the labels can change font. The form itself offers only the reset-layout item,
        ' while the labels and logo offer Hide and Center.
        If IdStr = "PLogo" Or IdStr = "Form9" Then
            ToolStripMenuItemFont.Visible = False
        Else
            ToolStripMenuItemFont.Visible = True
        End If
        If IdStr = "Form9" Then
            ToolStripMenuItemMainAuto.Visible = True
        Else
            ToolStripMenuItemMainAuto.Visible = False
        End If
        If IdStr = "Form9" Then
            ToolStripMenuItemHide.Visible = False
        Else
            ToolStripMenuItemHide.Visible = True
        End If
        If IdStr = "Form9" Then
            ToolStripMenuItemCenter.Visible = False
        Else
            ToolStripMenuItemCenter.Visible = True
        End If


    End Sub

    Private Sub ToolStripMenuItemFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFont.Click
        ' Each label saves its font to its own column: L109 to Q110 and L113 to Q114.
        If IdStr = "L109" Then
            'q110
            EditFont("q110")
        End If
        If IdStr = "L113" Then
            'q114
            EditFont("q114")
        End If
    End Sub

    Private Sub ToolStripMenuItemCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCenter.Click
        ' Centers against the form's outer width, like Load. The left is then saved as "", so
        ' later loads recompute the center instead of keeping a fixed number.
        Me.Controls(IdStr).Left = (Me.Width - Me.Controls(IdStr).Width) / 2
        If IdStr = "L109" Then
            WeiZhiTopLeft("q111", "q112", Me.Controls(IdStr).Top, "")
        End If
        If IdStr = "L113" Then
            WeiZhiTopLeft("q115", "q116", Me.Controls(IdStr).Top, "")
        End If
        If IdStr = "PLogo" Then
            WeiZhiTopLeft("q137", "q138", Me.Controls(IdStr).Top, "")
        End If
    End Sub

    Private Sub ToolStripMenuItemHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHide.Click
        ' Hides the control at once and persists it. No menu item shows a hidden control again;
        ' that takes a setting of "0".
        Me.Controls(IdStr).Visible = False
        If IdStr = "L109" Then
            'q148
            EditHide("q148")
        End If
        If IdStr = "L113" Then
            'q149
            EditHide("q149")
        End If
        If IdStr = "PLogo" Then
            'Q133
            EditHide("q133")
        End If


    End Sub
    Sub EditFont(ByVal Qid As String)
        Try
            ' Pre-fills the dialog with the control's current font and color. The dialog result is
            ' not checked, so closing it with Cancel writes back the same font and color.
            FontDialog1.Font = Me.Controls(IdStr).Font
            FontDialog1.Color = Me.Controls(IdStr).ForeColor
            FontDialog1.ShowDialog()
            Dim Cnn As OleDbConnection
            Dim myOleDbc As OleDbCommand
            Cnn = New OleDbConnection
            Cnn.ConnectionString = DB_CnStr()
            Cnn.Open()
            Me.Controls(IdStr).Font = FontDialog1.Font
            Me.Controls(IdStr).ForeColor = FontDialog1.Color()
            Dim fcolor As Color
            fcolor = FontDialog1.Color()
            ' For a named color, Color.ToString gives "Color [Red]", which becomes "Red", a form
            ' ColorTranslator.FromHtml accepts when Load reads it back.
            Dim AllStr As String = Replace(Replace(fcolor.ToString, "Color [", ""), "]", "")
            Dim gArray() As Object
            ' Font.ToString looks like "[Font: Name=宋体, Size=42, Units=3, GdiCharSet=134,
            ' GdiVerticalFont=False]". Trimming the brackets and splitting on "," then "=" appends
            ' "宋体,42,3,134,0", the five fields Load expects after the color.
            gArray = Split(Mid(FontDialog1.Font.ToString, 2, Len(FontDialog1.Font.ToString) - 2), ",")
            Dim i As Object
            For i = LBound(gArray) To UBound(gArray)
                Dim PArray() As Object
                PArray = Split(gArray(i), "=")
                AllStr = AllStr & "," & Replace(Replace(PArray(1), "True", "1"), "False", "0")
            Next

            ' The four style flags fill the last four of the ten fields, in the order Load reads
            ' them back: bold, italic, underline, strikeout.
            If FontDialog1.Font.Bold = True Then
                AllStr = AllStr & ",1"
            Else
                AllStr = AllStr & ",0"
            End If
            If FontDialog1.Font.Italic = True Then
                AllStr = AllStr & ",1"
            Else
                AllStr = AllStr & ",0"
            End If
            If FontDialog1.Font.Underline = True Then
                AllStr = AllStr & ",1"
            Else
                AllStr = AllStr & ",0"
            End If
            If FontDialog1.Font.Strikeout = True Then
                AllStr = AllStr & ",1"
            Else
                AllStr = AllStr & ",0"
            End If
            '更新
            Dim sqlstr As String
            sqlstr = "update qnbase set [" & Qid & "]=? where [q0]=1"
            myOleDbc = New OleDbCommand(sqlstr, Cnn)
            myOleDbc.Parameters.AddWithValue("?", AllStr)
            myOleDbc.ExecuteNonQuery()

            Cnn.Close()
            Cnn = Nothing
        Catch ex As Exception

        End Try

    End Sub
    Sub EditHide(ByVal Qid As String)
        Dim Cnn As OleDbConnection
        Dim myOleDbc As OleDbCommand
        Cnn = New OleDbConnection
        Cnn.ConnectionString = DB_CnStr()
        Cnn.Open()

        Dim sqlstr As String
        ' Writes "1", which Load treats as hidden, into the given column of the Q0=1 row. The
        ' column name is pasted into the SQL, so only the fixed names from the Hide handler should
        ' reach it.
        sqlstr = "update qnbase set [" & Qid & "]='1' where [q0]=1"
        myOleDbc = New OleDbCommand(sqlstr, Cnn)
        myOleDbc.ExecuteNonQuery()

        Cnn.Close()
        Cnn = Nothing
    End Sub

    ''' <summary>
    ''' Resets the layout to Load's defaults: both labels at their default tops with an empty saved
    ''' left so they stay centered. The logo, however, is saved at a fixed 100,100 rather than
    ''' centered.
    ''' </summary>
    Private Sub ToolStripMenuItemMainAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemMainAuto.Click
        L109.Top = 300
        L109.Left = (Me.Width - L109.Width) / 2
        WeiZhiTopLeft("q111", "q112", L109.Top, "")
        L113.Top = 404
        L113.Left = (Me.Width - L113.Width) / 2
        WeiZhiTopLeft("q115", "q116", L113.Top, "")
        PLogo.Top = 100
        PLogo.Left = 100
        WeiZhiTopLeft("q137", "q138", PLogo.Top, PLogo.Left)
    End Sub
End Class
