Imports System.IO
Imports System.Reflection
Imports Lottery

''' <summary>The draw screen (Form3), opened from Form1's "Start draw" as a user does.</summary>
Public Class Form3Tests
    Private Shared ReadOnly Property Forms As Object
        Get
            Return Lottery.My.MyProject.Forms
        End Get
    End Property

    ' A second prize (3 winners, 2 a round) drawn before the seeded first prize (1 winner).
    Private Const SecondPrize As String = "insert into jiangxiang (Q1,Q8,Q12,Q18,Q19,Q20) values ('Second prize',1,'0','3','2','2')"

    ''' <summary>Shows Form1, runs the given SQL on its database, then opens Form3 with "Start draw".</summary>
    Private Shared Function Open(ParamArray sql() As String) As Form3
        ' Form1 is shown, the SQL is run, then Start draw is clicked; Form3 reads the settings
        ' when it loads, so the SQL has to come before the click.
        Dim f1 As Form1 = Forms.Form1
        f1.Show()
        For Each s As String In sql
            Ui.Scalar(s)
        Next
        Ui.Click(f1.Button2)
        Return Forms.Form3
    End Function

    Private Shared Sub Raise(ByVal target As Object, ByVal name As String, ByVal arg As EventArgs)
        ' Calls the protected On method chosen by the exact EventArgs type, so Form3's handlers
        ' run as for real input, with no need for focus or a visible window.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {arg.GetType()}, Nothing).Invoke(target, New Object() {arg})
    End Sub

    ''' <summary>A key released on the draw screen.</summary>
    Private Shared Sub Key(ByVal f As Form3, ByVal k As Keys)
        Raise(f, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    Private Shared Sub Mouse(ByVal c As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal b As MouseButtons = MouseButtons.Left)
        ' A single left click by default, at x and y relative to the control, with no wheel
        ' movement.
        Raise(c, name, New MouseEventArgs(b, 1, x, y, 0))
    End Sub

    ''' <summary>A right-click that opens the control's menu, as Windows sends it.</summary>
    Private Shared Sub Menu(ByVal c As Control)
        ' Going through WndProc lets the control's own menu handling run, including the menu's
        ' Opening handling, which decides which items are offered.
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {Message.Create(c.Handle, &H7B, c.Handle, New IntPtr(-1))})
    End Sub

    ''' <summary>One round: a press starts the names rolling, the next stops them; then the round is saved.</summary>
    Private Shared Sub Round(ByVal f As Form3, Optional ByVal k As Keys = Keys.Space)
        Key(f, k)
        Key(f, k)
        ' 350 ms is left for the stop to finish and the round to be saved before shuju is read.
        Ui.Wait(350)
    End Sub

    Private Shared Function Winners(Optional ByVal where As String = "1=1") As List(Of String)
        Dim all As New List(Of String)
        ' The count is read first, then one row per query by limit and offset ordered by Q0, so
        ' the names come back in the order they were saved.
        Dim n As Integer = CInt(Ui.Scalar("select count(*) from shuju where " & where))
        For i As Integer = 0 To n - 1
            all.Add(CStr(Ui.Scalar("select Q4 from shuju where " & where & " order by Q0 limit 1 offset " & i)))
        Next
        Return all
    End Function

    Private Shared Function Cells(ByVal f As Form3) As List(Of String)
        ' Winner cells are the labels in Panel1 whose names start with JX_, in control order.
        Return f.Panel1.Controls.OfType(Of Label)().Where(Function(l) l.Name.StartsWith("JX_")).Select(Function(l) l.Text).ToList()
    End Function

    Private Shared Function Q(ByVal col As String) As String
        ' Settings are read from the qnbase row with Q0=1, the row Form7 also updates.
        Return CStr(Ui.Scalar("select " & col & " from qnbase where Q0=1"))
    End Function

    Private Shared Sub List(ByVal file As String, ByVal count As Integer)
        ' Writes Name 01 up to Name NN, one per CRLF line, into shuju/; count 3 gives Name 01,
        ' Name 02 and Name 03.
        IO.File.WriteAllText(Path.Combine(Application.StartupPath, "shuju", file), String.Concat(Enumerable.Range(1, count).Select(Function(i) "Name " & i.ToString("00") & vbCrLf)))
    End Sub

    <Fact>
    Public Sub OpensWithTheStoredScreen()
        Ui.Run(Sub()
                   ' Q13 1 is Full screen off, so the stored 900 x 650 size applies; Q125 gives
                   ' the logo top of 150.
                   Dim f3 = Open("update qnbase set Q13='1', Q42='900', Q43='650', Q25='Annual party', Q147='0', Q82='0', Q121='0', Q122='images/good.png', Q125='150'")
                   Assert.True(f3.Visible)
                   Assert.Equal(New Size(900, 650), f3.Size)
                   Assert.Equal("Lucky draw", f3.Text)
                   ' The window text and the title label both show the title, Q20.
                   Assert.Equal("Lucky draw", f3.L20.Text)
                   Assert.True(f3.L20.Visible)
                   Assert.Equal("Annual party", f3.L25.Text)
                   Assert.Equal("The draw has not yet begun!", f3.LZhuangTai.Text)
                   Assert.True(f3.PanelButton.Visible)
                   Assert.True(f3.PLogo.Visible)
                   Assert.NotNull(f3.PLogo.BackgroundImage)
                   Assert.Equal(150, f3.PLogo.Top)
                   ' Left times two plus Width equals the form width when L20 is centred; the
                   ' range allows one pixel of rounding around 900.
                   Assert.InRange(f3.L20.Left * 2 + f3.L20.Width, 899, 901)
                   f3.Close()
                   ' With Q20 NULL the window text is empty, yet the screen still opens.
                   f3 = Open("update qnbase set Q20=null")
                   Assert.Equal("", f3.Text)
                   Assert.Equal("The draw has not yet begun!", f3.LZhuangTai.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RoundsAreDrawnSavedAndPassToTheNextPrize()
        Ui.Run(Sub()
                   ' SecondPrize asks for 3 winners, 2 a round, so it takes one round of 2 and one
                   ' of 1.
                   Dim f3 = Open(SecondPrize)
                   Assert.Equal(FormBorderStyle.None, f3.FormBorderStyle)
                   Key(f3, Keys.Space)
                   Assert.StartsWith("Being extracted【Second prize】", f3.LZhuangTai.Text)
                   ' Space starts the names rolling and Enter stops them; every key used here both
                   ' starts and stops a round.
                   Key(f3, Keys.Enter)
                   Ui.Wait(350)
                   Dim first = Winners()
                   Assert.Equal(2, first.Count)
                   ' The two cells show the same two names that were saved, in any order.
                   Assert.Equal(first.OrderBy(Function(s) s), Cells(f3).OrderBy(Function(s) s))
                   ' Q91 and Q92 hold the draw's progress; after the first round they read 1 and
                   ' 2.
                   Assert.Equal("1", Q("Q91"))
                   Assert.Equal("2", Q("Q92"))
                   ' Each winner row records Second prize, round 1 in Q7, 2 a round in Q8, 3 in
                   ' all in Q9, text draw mode, and the current draw key Q90 in Q11.
                   Assert.Equal(2L, Ui.Scalar("select count(*) from shuju where Q1='2' and Q2='Second prize' and Q7='1' and Q8='2' and Q9='3' and Q6='TextDraw' and Q11=(select Q90 from qnbase)"))
                   ' Two clicks on PanelButton start and stop a round, as two key presses do.
                   Ui.Click(f3.PanelButton)
                   Ui.Click(f3.PanelButton)
                   Ui.Wait(350)
                   ' The last Second prize winner is drawn alone in round 2.
                   Assert.Equal(1L, Ui.Scalar("select count(*) from shuju where Q2='Second prize' and Q7='2'"))
                   ' PageDown also starts and stops; it draws the one First prize winner.
                   Round(f3, Keys.PageDown)
                   Assert.Equal(1L, Ui.Scalar("select count(*) from shuju where Q2='First prize'"))
                   ' A press after every prize is drawn shows the end of the draw and sets Q91 to
                   ' -2.
                   Key(f3, Keys.PageUp)
                   Assert.EndsWith("The draw is over.", f3.LZhuangTai.Text)
                   Assert.Equal("-2", Q("Q91"))
                   Dim dir As String = Path.Combine(Application.StartupPath, "shuju")
                   ' zhong.txt holds the 4 winners and shengyu.txt the 16 names left, since the
                   ' starting list has 20.
                   Assert.Equal(4, File.ReadAllLines(Path.Combine(dir, "zhong.txt")).Length)
                   Assert.Equal(16, File.ReadAllLines(Path.Combine(dir, "shengyu.txt")).Length)
                   Assert.Contains("【First prize】", File.ReadAllText(Path.Combine(dir, "YiZhongJiangMingDan.txt")))
               End Sub)
    End Sub

    <Fact>
    Public Sub NoOneWinsTwiceByDefault()
        Ui.Run(Sub()
                   ' 20 winners at 5 a round from the 20-name list: 4 rounds use it up, and
                   ' without repeated winning all 20 must differ.
                   Dim f3 = Open("update jiangxiang set Q18='20', Q19='5'")
                   For i As Integer = 1 To 4
                       Round(f3)
                   Next
                   Dim all = Winners()
                   Assert.Equal(20, all.Count)
                   Assert.Equal(20, all.Distinct().Count())
               End Sub)
    End Sub

    <Fact>
    Public Sub RepeatedWinningDrawsFromTheWholeListEveryRound()
        Ui.Run(Sub()
                   List("two.txt", 2)
                   ' With Repeated winning, each of the 12 rounds of 1 draws from the whole 2-name
                   ' list, so only those two names appear.
                   Dim f3 = Open("update qnbase set Q16='Repeated winning', Q3='shuju/two.txt'", "update jiangxiang set Q18='12'")
                   For i As Integer = 1 To 12
                       Round(f3)
                   Next
                   Dim all = Winners()
                   Assert.Equal(12, all.Count)
                   Assert.Equal({"Name 01", "Name 02"}, all.Distinct().OrderBy(Function(s) s))
               End Sub)
    End Sub

    <Fact>
    Public Sub ARoundForMoreThanTheNamesLeftNeitherHangsNorShowsAWinnerAgain()
        ' A round that never ends holds the window thread for good, so the run is then stopped with a message.
        Using watch As New Threading.Timer(Sub(s) Environment.FailFast("A round for more than the names left did not end"), Nothing, 20000, Threading.Timeout.Infinite)
            Ui.Run(Sub()
                       List("two.txt", 2)
                       ' 3 winners in one round from 2 names: the round must still end, with 3
                       ' cells laid out and only the two names saved.
                       Dim f3 = Open("update qnbase set Q16='Repeated winning', Q3='shuju/two.txt'", "update jiangxiang set Q18='3', Q19='3'")
                       Round(f3)
                       Assert.Equal({"Name 01", "Name 02"}, Winners().Distinct().OrderBy(Function(s) s))
                       Assert.Equal(3, Cells(f3).Count)
                   End Sub)
        End Using
        Ui.Run(Sub()
                   List("three.txt", 3)
                   ' Second case: 3 names, no repeats, 2 a round, so after the first round only 1
                   ' name is left.
                   Dim f3 = Open("update qnbase set Q3='shuju/three.txt'", "update jiangxiang set Q18='2', Q19='2'")
                   Round(f3)
                   ' F3 opens the supplementary panel, which adds a copy of the first listed prize
                   ' asking for 2 more winners.
                   Key(f3, Keys.F3)
                   f3.ComboBox1.SelectedIndex = 0
                   f3.TJ18.Value = 2
                   Ui.Click(f3.Button1)
                   ' This round asks 2 from the 1 name left; it draws that name alone, and the
                   ' cells show only that winner.
                   Round(f3)
                   Dim all = Winners()
                   Assert.Equal({"Name 01", "Name 02", "Name 03"}, all.OrderBy(Function(s) s))
                   Assert.Equal({all.Last()}, Cells(f3))
               End Sub)
    End Sub

    <Fact>
    Public Sub PressesWithinTheProtectionTimeAreIgnored()
        Ui.Run(Sub()
                   ' Q145 sets the protection time: the second Space right after the first is
                   ' ignored, so nothing is saved 400 ms later.
                   Dim f3 = Open("update qnbase set Q145='1'")
                   Key(f3, Keys.Space)
                   Key(f3, Keys.Space)
                   Ui.Wait(400)
                   Assert.Equal(0L, Ui.Scalar("select count(*) from shuju"))
                   Ui.Wait(800)
                   ' 1200 ms after the start, Space is accepted and stops the round, saving one
                   ' winner.
                   Key(f3, Keys.Space)
                   Ui.Wait(400)
                   Assert.Equal(1L, Ui.Scalar("select count(*) from shuju"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PictureDrawShowsTheWinnersPhotos()
        Dim dir As String = Path.Combine(Application.StartupPath, "shuju", "tu", "form3")
        Ui.Run(Sub()
                   Directory.CreateDirectory(dir)
                   For Each n As String In {"Ann", "Ben", "Cat"}
                       Using b As New Bitmap(30, 20)
                           b.Save(Path.Combine(dir, n & ".png"), Imaging.ImageFormat.Png)
                       End Using
                   Next
                   ' Picture mode with Q3 as a folder: each file name without its extension
                   ' becomes a winner name; Q43 and Q44 NULL leave the photo size unset.
                   Dim f3 = Open("update qnbase set Q119='1', Q3='/shuju/tu/form3/'", "update jiangxiang set Q18='3', Q19='3', Q43=null, Q44=null")
                   Round(f3)
                   Assert.Equal({"Ann", "Ben", "Cat"}, Winners().OrderBy(Function(s) s))
                   ' Q5 stores Q3 plus the name plus .png, joined here with SQLite's || operator.
                   Assert.Equal(3L, Ui.Scalar("select count(*) from shuju where Q6='PictureDraw' and Q5='/shuju/tu/form3/' || Q4 || '.png'"))
                   Dim pics = f3.Panel1.Controls.OfType(Of PictureBox)().ToList()
                   Assert.Equal(3, pics.Count)
                   ' With no stored size, each photo is shown at its own 30 x 20.
                   Assert.All(pics, Sub(p) Assert.Equal(New Size(30, 20), p.Image.Size))
                   ' Auto-arrange with no stored photo size shrinks the three rows to fit the screen.
                   Menu(pics(0))
                   f3.ToolStripMenuItemAuto.PerformClick()
                   ' Auto-arrange stores the chosen height in Q44 and applies it to every photo.
                   Dim height As Integer = CInt(Ui.Scalar("select Q44 from jiangxiang"))
                   Assert.InRange(height, 1, 219)
                   Assert.All(f3.Panel1.Controls.OfType(Of PictureBox)(), Sub(p) Assert.Equal(height, p.Height))
               End Sub)
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ClosingAndOpeningAgainContinuesAndRestartBeginsAnew()
        Ui.Run(Sub()
                   Dim f1 As Form1 = Forms.Form1
                   Dim f3 = Open(SecondPrize)
                   ' One round draws 2 of the Second prize, then the screen is closed in the
                   ' middle of the draw.
                   Round(f3)
                   f3.Close()
                   ' Form1 now offers to continue the draw.
                   Assert.Equal("Continue the current draw", f1.Button2.Text)
                   Ui.Click(f1.Button2)
                   f3 = Forms.Form3
                   Round(f3)
                   Dim all = Winners("Q2='Second prize'")
                   ' Continuing draws the remaining 1 of 3, and no name repeats.
                   Assert.Equal(3, all.Distinct().Count())
                   Assert.Equal(1L, Ui.Scalar("select count(*) from shuju where Q7='2'"))
                   f3.Close()
                   Ui.Wait(1000) ' the draw key counts whole seconds
                   ' Yes restarts; the new draw gets a new key in Q90, which keeps its rows apart
                   ' from the old ones.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Ui.Click(f1.Button4)
                   f3 = Forms.Form3
                   Assert.Equal("The draw has not yet begun!", f3.LZhuangTai.Text)
                   Round(f3)
                   ' Round 1 rows under the current key are only the 2 of the new draw, though the
                   ' old draw also saved 2 in round 1.
                   Assert.Equal(2L, Ui.Scalar("select count(*) from shuju where Q7='1' and Q11=(select Q90 from qnbase)"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SupplementaryDrawCopiesAPrizeToBeDrawnNext()
        Ui.Run(Sub()
                   Dim f3 = Open(SecondPrize)
                   Round(f3)
                   ' F3 shows Panel3; ComboBox1 index 0 is the prize to copy and TJ18 the number
                   ' of winners for the copy.
                   Key(f3, Keys.F3)
                   Assert.True(f3.Panel3.Visible)
                   f3.ComboBox1.SelectedIndex = 0
                   f3.TJ18.Value = 2
                   Ui.Click(f3.Button1)
                   Assert.False(f3.Panel3.Visible)
                   ' The copy is a new jiangxiang row named Fill pump plus the prize name, with
                   ' the chosen count of 2 in Q18.
                   Assert.Equal("2", Ui.Scalar("select Q18 from jiangxiang where Q1='Fill pump First prize'"))
                   Round(f3)
                   Round(f3)
                   Round(f3)
                   ' The second round finishes Second prize and the third draws the copy's 2,
                   ' before the original First prize.
                   Assert.Equal({"Second prize", "Second prize", "Second prize", "Fill pump First prize", "Fill pump First prize"}, Enumerable.Range(0, 5).Select(Function(i) CStr(Ui.Scalar("select Q2 from shuju order by Q0 limit 1 offset " & i))))
               End Sub)
    End Sub

    <Fact>
    Public Sub MarqueeRunsAndSoundsAreAskedForAsSet()
        Ui.Run(Sub()
                   ' Q76 0 turns the marquee on with the text in Q101; Q4, Q17 and Q8 are the
                   ' opening, rolling and winning sounds.
                   Dim f3 = Open("update qnbase set Q76='0', Q101='Welcome', Q4='Music/open.wav', Q17='Music/roll.wav', Q8='Music/win.wav'")
                   ' SoundPlayer is a private field, read by reflection; its SoundLocation shows
                   ' which sound was asked for last.
                   Dim player = CType(GetType(Form3).GetField("SoundPlayer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f3), Media.SoundPlayer)
                   Assert.EndsWith("open.wav", player.SoundLocation)
                   Dim left As Integer = f3.LPaoMaDeng.Left
                   Ui.Wait(300)
                   Assert.True(f3.Panel2.Visible)
                   Assert.Equal("Welcome", f3.LPaoMaDeng.Text)
                   ' After 300 ms the marquee label has moved left.
                   Assert.True(f3.LPaoMaDeng.Left < left)
                   Key(f3, Keys.Space)
                   Assert.EndsWith("roll.wav", player.SoundLocation)
                   Key(f3, Keys.Space)
                   Assert.EndsWith("win.wav", player.SoundLocation)
                   Ui.Wait(400)
                   ' The winner's name is added to the marquee text.
                   Assert.Contains(Winners().Single(), f3.LPaoMaDeng.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LayoutEditsAreSavedAndShownOnTheNextOpen()
        Ui.Run(Sub()
                   Dim f3 = Open("update qnbase set Q25='Annual party', Q147='0'")
                   Menu(f3.Panel1)
                   ' Opened on Panel1, the menu does not offer Hide.
                   Assert.False(f3.ToolStripMenuItemHide.Visible)
                   f3.ToolStripMenuItemMainAuto.PerformClick()
                   ' Main auto-arrange stores 30, empty, 100 and 100 in q23, q24, q125 and q126;
                   ' an empty left means centred, as Center shows below.
                   Assert.Equal({"30", "", "100", "100"}, {Q("q23"), Q("q24"), Q("q125"), Q("q126")})
                   Dim top As Integer = f3.L20.Top, left As Integer = f3.L20.Left
                   ' Dragging L20 from (5,5) to (25,45) moves it 20 right and 40 down, and the new
                   ' top and left go to q23 and q24.
                   Mouse(f3.L20, "OnMouseDown", 5, 5)
                   Mouse(f3.L20, "OnMouseMove", 25, 45)
                   Mouse(f3.L20, "OnMouseUp", 25, 45)
                   Assert.Equal({CStr(top + 40), CStr(left + 20)}, {Q("q23"), Q("q24")})
                   ' A right-button press and release on PanelButton saves its position in q61 and
                   ' q62 without moving it.
                   Mouse(f3.PanelButton, "OnMouseDown", 5, 5, MouseButtons.Right)
                   Mouse(f3.PanelButton, "OnMouseUp", 5, 5, MouseButtons.Right)
                   Assert.Equal({CStr(f3.PanelButton.Top), CStr(f3.PanelButton.Left)}, {Q("q61"), Q("q62")})
                   Menu(f3.L20)
                   f3.ToolStripMenuItemCenter.PerformClick()
                   ' Center clears q24 and keeps the top.
                   Assert.Equal({CStr(top + 40), ""}, {Q("q23"), Q("q24")})
                   Menu(f3.L25)
                   f3.ToolStripMenuItemHide.PerformClick()
                   ' Hide on L25 sets q147 to 1, so the next open keeps it hidden.
                   Assert.Equal("1", Q("q147"))
                   Round(f3)
                   ' JX_0 is the first winner cell; dragging it 30 down stores the grid's top in
                   ' jiangxiang Q16.
                   Dim cell As Label = f3.Panel1.Controls.OfType(Of Label)().First(Function(l) l.Name = "JX_0")
                   Mouse(cell, "OnMouseDown", 5, 5)
                   Mouse(cell, "OnMouseMove", 5, 35)
                   Mouse(cell, "OnMouseUp", 5, 35)
                   Assert.Equal(CStr(cell.Top), Ui.Scalar("select Q16 from jiangxiang"))
                   ' A second drag moves the grid 30 to the right.
                   Mouse(cell, "OnMouseDown", 5, 5)
                   Mouse(cell, "OnMouseMove", 35, 5)
                   Mouse(cell, "OnMouseUp", 35, 5)
                   Dim at As Point = cell.Location
                   ' The grid's font dialog is closed, and the grid is laid out again where it was dragged to.
                   Dim answer As New Timer With {.Interval = 100}
                   AddHandler answer.Tick, Sub()
                                               ' Every modal window open at the tick is answered
                                               ' with Cancel.
                                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                                   answer.Dispose()
                                                   d.DialogResult = DialogResult.Cancel
                                               Next
                                           End Sub
                   answer.Start()
                   Menu(cell)
                   f3.ToolStripMenuItemFont.PerformClick()
                   Assert.Equal(at, f3.Panel1.Controls("JX_0").Location)
                   f3.Close()
                   ' Open with no SQL, so the stored layout is read as it was left.
                   f3 = Open()
                   Assert.False(f3.L25.Visible)
                   Assert.Equal(top + 40, f3.L20.Top)
               End Sub)
    End Sub

    <Fact>
    Public Sub FunctionKeysOpenResultsAndCoverAndEscClosesOnlyWhenStopped()
        Ui.Run(Sub()
                   Dim f3 = Open()
                   Key(f3, Keys.Space)
                   ' Escape does not close the screen while names roll, and Close shows a message
                   ' and leaves it open.
                   Key(f3, Keys.Escape)
                   f3.Close()
                   Assert.Contains("The draw is going on", Ui.Messages.Last())
                   Assert.True(f3.Visible)
                   Key(f3, Keys.Space)
                   ' The second Space stops the round, and the wait lets it finish.
                   Ui.Wait(350)
                   ' F8 opens Form8 and writes Config.txt, whose last line is 0.
                   Key(f3, Keys.F8)
                   Assert.True(Forms.Form8.Visible)
                   Assert.EndsWith(vbCrLf & "0", File.ReadAllText(Path.Combine(Application.StartupPath, "shuju", "Config.txt")))
                   Forms.Form8.Close()
                   ' F1 opens Form9.
                   Key(f3, Keys.F1)
                   Assert.True(Forms.Form9.Visible)
                   Forms.Form9.Close()
                   ' Once stopped, Escape closes and disposes Form3.
                   Key(f3, Keys.Escape)
                   Assert.True(f3.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutomaticOperationOpensTheDrawScreenWithoutAClick()
        Ui.Run(Sub()
                   Forms.Form1.Show()
                   ' Q22 0 is the checked state, so automatic operation is on.
                   Ui.Scalar("update qnbase set Q22='0'")
                   ' Disposing Form1 makes Forms.Form1 a new instance, which reads Q22 when it
                   ' loads.
                   Forms.Form1.Dispose()
                   Dim f1 As Form1 = Forms.Form1
                   f1.Show()
                   ' 400 ms is left for the draw screen to open without a click.
                   Ui.Wait(400)
                   Assert.True(Forms.Form3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialCutsTheListTo30NamesAndCoversAfter30Presses()
        Ui.Run(Sub()
                   ' 40 names are written, but the trial keeps 30; 30 winners at 2 a round take 15
                   ' rounds.
                   List("big.txt", 40)
                   Dim f3 = Open("update qnbase set Q3='shuju/big.txt'", "update jiangxiang set Q18='30', Q19='2'")
                   For i As Integer = 1 To 15
                       ' The cover Panel7 stays hidden through 14 rounds, that is 28 presses.
                       Assert.False(f3.Panel7.Visible)
                       Round(f3)
                   Next
                   ' The winners are exactly Name 01 to Name 30, so the trial keeps the first 30
                   ' lines.
                   Assert.Equal(Enumerable.Range(1, 30).Select(Function(i) "Name " & i.ToString("00")), Winners().OrderBy(Function(s) s))
                   Assert.True(f3.Panel7.Visible)
                   ' Button3 on the cover closes Form3.
                   Ui.Click(f3.Button3)
                   Assert.True(f3.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialRefusesMoreThan30WinnersAndItsNagCoverClosesEvenMidRound()
        Ui.Run(Sub()
                   List("big.txt", 40)
                   ' Asking for 31 winners is refused in the trial, and the screen is not shown.
                   Dim f3 = Open("update qnbase set Q3='shuju/big.txt'", "update jiangxiang set Q18='31'")
                   Assert.Contains("can not be more than 30", Ui.Messages.Last())
                   Assert.False(f3.Visible)
                   f3 = Open("update jiangxiang set Q18='1'")
                   ' A round is started and not stopped.
                   Key(f3, Keys.Space)
                   For i As Integer = 1 To 5
                       ' Five ticks of Timer4, raised directly with no waiting, bring up the cover
                       ' Panel10 in the middle of the round.
                       Raise(f3.Timer4, "OnTick", EventArgs.Empty)
                   Next
                   Assert.True(f3.Panel10.Visible)
                   ' Button4 closes Form3 even while the names roll.
                   Ui.Click(f3.Button4)
                   Assert.True(f3.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub AWrongDrawListIsToldAndTheScreenCloses()
        Ui.Run(Sub()
                   ' A list file that does not exist is refused.
                   Dim f3 = Open("update qnbase set Q3='shuju/none.txt'")
                   Assert.Contains("Draw list is incorrect", Ui.Messages.Last())
                   Assert.False(f3.Visible)
                   ' An empty Q3 is refused with its own message.
                   f3 = Open("update qnbase set Q3=''")
                   Assert.Contains("Current draw list is empty!", Ui.Messages.Last())
                   Assert.False(f3.Visible)
                   ' 21 winners asked from the 20-name list are refused.
                   f3 = Open("update qnbase set Q3='shuju/hao.txt'", "update jiangxiang set Q18='21'")
                   Assert.Contains("less than winning data", Ui.Messages.Last())
                   Assert.False(f3.Visible)
                   ' Form1 stays open after each refusal.
                   Assert.True(Forms.Form1.Visible)
               End Sub)
    End Sub
End Class
