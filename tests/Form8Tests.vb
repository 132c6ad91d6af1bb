Imports System.IO
Imports System.Reflection
Imports Lottery

''' <summary>
''' The results page (Form8) and the cover page (Form9), opened with what a draw leaves: winners in
''' shuju under the draw key and shuju/Config.txt as the draw screen (Form3) writes it.
''' </summary>
Public Class Form8Tests
    ''' <summary>
    ''' Draw name that Press writes to qnbase.q90 and Drawn writes to shuju.Q11, so the winners
    ''' added here belong to the draw the screen opens. Its date part is what the results page shows
    ''' in LDate.
    ''' </summary>
    Private Const DrawKey As String = "2026-03-01 10:00:00"

    ''' <summary>
    ''' Typed as Object, so Form1, Form3, Form8 and Form9 are resolved late-bound on the project's
    ''' My.Forms default instances. A form that was closed comes back as a new instance on the next
    ''' access.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Object
        Get
            Return Lottery.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' A key of the draw screen, from the program's start: Form1's Start draw opens Form3 on the
    ''' finished draw of drawName (DrawKey unless given) in the given mode; F7 shows the prize of the last round (which the
    ''' round leaves in YiChouWanJiang), F8 all prizes, F1 the cover page.
    ''' </summary>
    Private Shared Function Press(ByVal key As Keys, Optional ByVal mode As String = "TextDraw", Optional ByVal lastPrize As Integer = 1, Optional ByVal drawName As String = DrawKey) As Form
        ' Any mode other than "PictureDraw" is treated as a text draw.
        Dim picture As Boolean = mode = "PictureDraw"
        ' Sets the settings-row columns the draw screen reads when Form1 opens it: the draw name,
        ' the picture flag, and where the entries come from (the photo folder for a picture draw,
        ' hao.txt for a text draw).
        Sql("update qnbase set q90='" & drawName & "',q91='-2',q119='" & If(picture, "1", "0") & "',q3='" & If(picture, "/shuju/tu/", "shuju/hao.txt") & "'")
        Dim f1 As Form1 = Forms.Form1
        f1.Show()
        Ui.Click(f1.Button2)
        Dim f3 As Form3 = Forms.Form3
        ' The finished round normally leaves the prize id in this private field, and F7 reads it.
        ' Setting it by reflection lets a test choose the prize, e.g. lastPrize 2 makes F7 show
        ' only Prize 2.
        GetType(Form3).GetField("YiChouWanJiang", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f3, lastPrize)
        Raise(f3, "KeyUp", New KeyEventArgs(key))
        ' F7 and F8 both open the results page, so every key other than F1 returns Form8.
        Return If(key = Keys.F1, CType(Forms.Form9, Form), Forms.Form8)
    End Function

    ''' <summary>Runs SQL on the program's database, made from db.sql first as the program makes it.</summary>
    Private Shared Sub Sql(ByVal s As String)
        ' The db.sql script runs only while db.mdb does not exist. Later calls in the same run
        ' reuse the database with the rows earlier calls left.
        If Not File.Exists(Path.Combine(Application.StartupPath, "db.mdb")) Then Ui.Scalar(File.ReadAllText(Path.Combine(Application.StartupPath, "db.sql")))
        Ui.Scalar(s)
    End Sub

    ''' <summary>Adds prize id (jiangxiang.Q0) with its winners of this draw, as InsertShuJu writes them.</summary>
    Private Shared Sub Drawn(ByVal id As Integer, ByVal mode As String, ByVal ParamArray names() As String)
        ' A jiangxiang row is added only for ids above 1. Q18 holds the winner count as text, so
        ' Drawn(2, …, "Li Na", "Wang Fang") writes '2'. Q20 '1' is the single column that
        ' StaticListAndColumnsByWinnerCount relies on.
        If id > 1 Then Sql("insert into jiangxiang (Q0,Q1,Q8,Q18,Q19,Q20,Q22,Q23,Q35,Q42) values (" & id & ",'Prize " & id & "'," & id & ",'" & names.Length & "','1','1','20','20','Center','0')")
        For Each n As String In names
            ' One shuju row per winner: the prize id, the name "Prize id", a time whose minute is
            ' the id (id 2 gives 10:02:00), the winner, a photo path in picture mode only, the
            ' mode, the winner count, the gift "Gift id" and DrawKey as the draw, whatever
            ' drawName Press is given.
            Sql(String.Format("insert into shuju (Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,Q11) values ('{0}','Prize {0}','2026-03-01 10:0{0}:00','{1}','{2}','{3}','1','1','{4}','Gift {0}','{5}')",
                              id, n, If(mode = "PictureDraw", "/shuju/tu/" & n & ".png", ""), mode, names.Length, DrawKey))
        Next
    End Sub

    ''' <summary>The visible texts of the winners list, headings included, in the order they were laid out.</summary>
    Private Shared Function Shown(ByVal f As Form8) As List(Of String)
        ' Headings and names are both labels, so tests that want only names drop headings by
        ' position (Skip(1)) or by their full-width parenthesis.
        Return f.Panel1.Controls.OfType(Of Label)().Where(Function(l) l.Visible).Select(Function(l) l.Text).ToList()
    End Function

    ''' <summary>Raises a key or mouse event on a control as the user's key or mouse does.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        ' Calls the protected On<name> method of Control, which runs the form's own handlers for
        ' that event without real input. It works for KeyUp, MouseDown, MouseMove, MouseUp and
        ' MouseClick.
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Presses the left button at (5,5), moves to (5+dx,5+dy) with the button held, and releases
    ''' there. A handler that measures from the press point therefore sees a move of exactly
    ''' (dx,dy).
    ''' </summary>
    Private Shared Sub Drag(ByVal c As Control, ByVal dx As Integer, ByVal dy As Integer)
        Raise(c, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(c, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5 + dx, 5 + dy, 0))
        Raise(c, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5 + dx, 5 + dy, 0))
    End Sub

    ''' <summary>Picks an item of c's right-click menu; a font dialog is answered with 20 pt in red.</summary>
    Private Shared Sub Menu(ByVal c As Control, ByVal item As String, Optional ByVal dialog As FontDialog = Nothing)
        ' Polls every 100 ms while the menu item's dialog is up. The tick fills the passed
        ' FontDialog with 20 pt red, closes each modal open form with Cancel, and stops itself.
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                        answer.Stop()
                                        dialog.Font = New Font(FontFamily.GenericSansSerif, 20)
                                        dialog.Color = Color.Red
                                        d.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        ' Started only when a dialog is passed, so menu items without one (Hide, Center, MainAuto)
        ' are never answered or closed by the timer.
        If dialog IsNot Nothing Then answer.Start()
        ' A right-click names the clicked control as the menu's source before the menu opens.
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.ContextMenuStrip, New Object() {c})
        ' Opened at c's top-left corner before the click, as a right-click would open it.
        c.ContextMenuStrip.Show(c, Point.Empty)
        ' Items are found by name, so "Hide" picks ToolStripMenuItemHide and "MainAuto" picks
        ' ToolStripMenuItemMainAuto.
        CType(c.ContextMenuStrip.Items("ToolStripMenuItem" & item), ToolStripMenuItem).PerformClick()
        c.ContextMenuStrip.Close()
        ' Disposed after the menu closes, so no tick can land on a later dialog.
        answer.Dispose()
    End Sub

    ''' <summary>The settings row's values of the given columns, joined by "|" (null as "").</summary>
    Private Shared Function Q(ByVal columns As String) As String
        ' "q151,q11,q12" becomes select ifnull(q151,'')||'|'||ifnull(q11,'')||'|'||ifnull(q12,'')
        ' from qnbase. A null last column gives a trailing bar, as in "1|180|". Columns must be
        ' separated by bare commas.
        Return Ui.Scalar("select ifnull(" & columns.Replace(",", ",'')||'|'||ifnull(") & ",'') from qnbase")
    End Function

    <Fact>
    Public Sub F7ShowsThePrizeDrawnLastAndF8AllPrizesOfThisDraw()
        Ui.Run(Sub()
                   Drawn(1, "TextDraw", "Zhang Wei")
                   Drawn(2, "TextDraw", "Li Na", "Wang Fang")
                   ' A winner of another draw key, which neither F7 nor F8 may show.
                   Sql("insert into shuju (Q1,Q2,Q4,Q11) values ('1','First prize','Old Winner','2025-01-01 09:00:00')")
                   Dim f As Form8 = Press(Keys.F7, lastPrize:=2)
                   ' The heading carries the prize name, its winner count in full-width
                   ' parentheses, and the gift, followed by that prize's names in insertion order.
                   Assert.Equal({"Prize 2（2）" & vbCrLf & "（Prize:Gift 2）" & vbCrLf, "Li Na", "Wang Fang"}, Shown(f))
                   Assert.Equal("2026-03-01", f.LDate.Text)
                   f.Close()
                   ' The results page was closed, so Press opens a new one, this time on F8.
                   f = Press(Keys.F8)
                   ' All winners of this draw appear without the old winner, with Prize 2's names
                   ' listed ahead of Prize 1's.
                   Assert.Equal({"Li Na", "Wang Fang", "Zhang Wei"}, Shown(f).Where(Function(t) Not t.Contains("（")))
               End Sub)
    End Sub

    <Fact>
    Public Sub EndOfTheDrawOffersTheResultsAsQ93AndQ94Say()
        Ui.Run(Sub()
                   ' Clears q93 and q94 before Form1 opens the draw screen, which then plays the
                   ' rounds with Space.
                   Sql("update qnbase set q93='0',q94='0'")
                   Dim f1 As Form1 = Forms.Form1
                   f1.Show()
                   Ui.Click(f1.Button2)
                   Dim f3 As Form3 = Forms.Form3
                   Raise(f3, "KeyUp", New KeyEventArgs(Keys.Space))
                   Raise(f3, "KeyUp", New KeyEventArgs(Keys.Space))
                   Ui.Wait(350)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Raise(f3, "KeyUp", New KeyEventArgs(Keys.Space))
                   Assert.Contains("view the results", Ui.Messages.Last())
                   ' Skip(1) drops the prize heading. What remains must be exactly the one name
                   ' the draw stored in shuju.Q4.
                   Assert.Equal({CStr(Ui.Scalar("select Q4 from shuju"))}, Shown(Forms.Form8).Skip(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub PictureDrawShowsThePhotosWithNamesAsQ42Says()
        Ui.Run(Sub()
                   For Each n As String In {"Li Na", "Wang Fang"}
                       Using b As New Bitmap(40, 30)
                           ' 40×30 photos saved at the paths Drawn writes to shuju.Q5, so each
                           ' PictureBox can be matched by its image size.
                           b.Save(Path.Combine(Application.StartupPath, "shuju/tu/" & n & ".png"), Imaging.ImageFormat.Png)
                       End Using
                   Next
                   Drawn(1, "PictureDraw", "Li Na")
                   Drawn(2, "PictureDraw", "Wang Fang")
                   ' Only Prize 2's Q42 becomes '1', and Wang Fang's name must then be missing
                   ' while Li Na's stays.
                   Sql("update jiangxiang set Q42='1' where Q0=2")
                   Dim f As Form8 = Press(Keys.F8, "PictureDraw")
                   Dim photos = f.Panel1.Controls.OfType(Of PictureBox)().ToList()
                   Assert.Equal(2, photos.Count)
                   Assert.All(photos, Sub(p) Assert.Equal(New Size(40, 30), p.Image.Size))
                   Assert.Contains("Li Na", Shown(f))
                   Assert.DoesNotContain("Wang Fang", Shown(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub PagesInAWindowWithNoTitleAndPhotosWithNoCaptionFlagOpen()
        Ui.Run(Sub()
                   Drawn(1, "PictureDraw", "Li Na")
                   ' With Q42 null for every prize, the photo is shown with no name label.
                   Sql("update jiangxiang set Q42=NULL")
                   ' With q46 set, the results page opens as a normal window with an empty title.
                   Sql("update qnbase set q46='1'")
                   Dim f As Form8 = Press(Keys.F8, "PictureDraw")
                   Assert.Equal({FormWindowState.Normal, ""}, {f.WindowState, f.Text})
                   Assert.Single(f.Panel1.Controls.OfType(Of PictureBox)())
                   Assert.DoesNotContain("Li Na", Shown(f))
                   ' The draw screen reads Q13 and Q20 itself when it opens, so they are changed once it is open.
                   Sql("update qnbase set q13='1',q20=NULL,q109='Welcome'")
                   Dim c As Form9 = Press(Keys.F1, "PictureDraw")
                   Assert.Equal({FormWindowState.Normal, "", "Welcome"}, {c.WindowState, c.Text, c.L109.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub ADrawKeyThatIsNoDateShowsItsWinnersWithoutADate()
        Ui.Run(Sub()
                   Drawn(1, "TextDraw", "Zhang Wei")
                   ' Drawn always writes DrawKey, so the row is moved to the draw name that Press
                   ' opens.
                   Sql("update shuju set Q11='Spring party'")
                   ' "Spring party" has no date part, so LDate stays empty and its tooltip holds
                   ' the whole key.
                   Dim f As Form8 = Press(Keys.F8, drawName:="Spring party")
                   Assert.Equal({"Zhang Wei"}, Shown(f).Skip(1))
                   Assert.Equal({"", "Spring party"}, {f.LDate.Text, f.ToolTip1.GetToolTip(f.LDate)})
               End Sub)
    End Sub

    <Fact>
    Public Sub DigitsAreHiddenByDisplayColumnAsQ5ToQ7Say()
        Ui.Run(Sub()
                   ' With q6 '4' and q7 '7', display columns 4 to 7 are starred. "13812345678"
                   ' keeps 138 and 5678, giving 138****5678. "Ann" ends at column 3 and is left as
                   ' it is.
                   Sql("update qnbase set q5='0',q6='4',q7='7'")
                   Drawn(1, "TextDraw", "13812345678", "张三丰", "Ann")
                   Dim f As Form8 = Press(Keys.F8)
                   ' A character above code 256 takes two columns: 张 is 1-2, 三 3-4, 丰 5-6.
                   Assert.Equal({"138****5678", "张**", "Ann"}, Shown(f).Skip(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ListScrollsAtQ52AndSpacePausesAndResumesAndEscCloses()
        Ui.Run(Sub()
                   Sql("update qnbase set q52='30'")
                   Drawn(1, "TextDraw", "Zhang Wei")
                   Dim f As Form8 = Press(Keys.F8)
                   ' q52 becomes the scroll timer's interval in milliseconds.
                   Assert.Equal(30, f.Timer1.Interval)
                   Dim top As Integer = f.Panel1.Top
                   Ui.Wait(200)
                   Assert.True(f.Panel1.Top < top)
                   Raise(f, "KeyUp", New KeyEventArgs(Keys.Space))
                   ' Read after the first Space: while paused, the panel's top must stay put for
                   ' 200 ms.
                   top = f.Panel1.Top
                   Ui.Wait(200)
                   Assert.Equal(top, f.Panel1.Top)
                   Raise(f, "KeyUp", New KeyEventArgs(Keys.Space))
                   Ui.Wait(200)
                   Assert.True(f.Panel1.Top < top)
                   Raise(f, "KeyUp", New KeyEventArgs(Keys.Escape))
                   ' Esc disposes the results page rather than hiding it.
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub StaticListAndColumnsByWinnerCount()
        Ui.Run(Sub()
                   ' q142 turns off scrolling (the panel stays at the origin, timer off), and q143
                   ' picks the column count by winner count.
                   Sql("update qnbase set q142='1',q143='1',q53='600'")
                   Drawn(1, "TextDraw", "A1")
                   Drawn(2, "TextDraw", "B1", "B2")
                   Drawn(3, "TextDraw", "C1", "C2", "C3", "C4", "C5")
                   Dim f As Form8 = Press(Keys.F8)
                   Ui.Wait(300)
                   Assert.Equal(Point.Empty, f.Panel1.Location)
                   Assert.False(f.Timer1.Enabled)
                   ' Every prize is set to one column (Q20); Q143 lays them out 1, 2 and 3 wide instead.
                   Dim names = f.Panel1.Controls.OfType(Of Label)().Where(Function(l) l.Visible AndAlso Not l.AutoSize).ToList()
                   For Each p In {"A", "B", "C"}
                       Dim cells = names.Where(Function(l) l.Text.StartsWith(p)).ToList()
                       ' " ABC".IndexOf gives 1, 2 and 3 for A, B and C. These are the column
                       ' counts expected for 1, 2 and 5 winners, counted as distinct Left values.
                       Assert.Equal(" ABC".IndexOf(p), cells.Select(Function(l) l.Left).Distinct().Count())
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub CoverShowsItsSettingsAndEscSpaceEnterOrClickBringsTheDrawScreenBack()
        Ui.Run(Sub()
                   Using b As New Bitmap(40, 30)
                       b.Save(Path.Combine(Application.StartupPath, "shuju/tu/cover.png"), Imaging.ImageFormat.Png)
                   End Using
                   ' q106 and q107 give the background image and its Tile layout, q134 the logo,
                   ' and q111 and q112 L109's top and left, checked below as (40,120).
                   Sql("update qnbase set q109='Welcome',q148='0',q113='Annual party',q149='0',q133='0',q134='shuju/tu/cover.png',q106='shuju/tu/cover.png',q107='Tile',q111='120',q112='40'")
                   Dim closers() As Action(Of Form) = {Sub(c) Raise(c, "KeyUp", New KeyEventArgs(Keys.Escape)), Sub(c) Raise(c, "KeyUp", New KeyEventArgs(Keys.Space)),
                                                       Sub(c) Raise(c, "KeyUp", New KeyEventArgs(Keys.Enter)), Sub(c) Raise(c, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 9, 9, 0))}
                   For Each close In closers
                       ' Each pass reopens the cover with a fresh Start draw, since each way of
                       ' closing disposes it.
                       Dim f As Form9 = Press(Keys.F1)
                       Assert.Equal({"Welcome", "Annual party"}, {f.L109.Text, f.L113.Text})
                       Assert.True(f.L109.Visible AndAlso f.L113.Visible AndAlso f.PLogo.Visible)
                       Assert.Equal(New Point(40, 120), f.L109.Location)
                       Assert.Equal(ImageLayout.Tile, f.BackgroundImageLayout)
                       Assert.NotNull(f.BackgroundImage)
                       Assert.NotNull(f.PLogo.BackgroundImage)
                       close(f)
                       Assert.True(f.IsDisposed)
                       Assert.True(Forms.Form3.Visible)
                       ' Hidden again so the next pass's Visible check reflects only that pass's
                       ' way of closing.
                       Forms.Form3.Hide()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ResultsPageDragMenuAndAutoLayoutAreKeptForTheNextOpen()
        Ui.Run(Sub()
                   Sql("update qnbase set q45='Results',q150='0',q50='Well done',q151='0',q9='Winners',q153='0'")
                   Drawn(1, "TextDraw", "Zhang Wei")
                   Dim f As Form8 = Press(Keys.F8)
                   ' The dragged place of L45 must come back unchanged when the page is reopened.
                   Drag(f.L45, 30, 20)
                   Dim l45 As Point = f.L45.Location
                   ' A right-click without a move keeps the item's own place, not the one dragged before.
                   Raise(f.L50, "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Raise(f.L50, "MouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Menu(f.L50, "Hide")
                   Menu(f.L9, "Center")
                   ' The last label is the only winner's name. Its font change is saved in q103,
                   ' starting with the colour name.
                   Menu(f.Panel1.Controls.OfType(Of Label)().Last(), "Font", f.FontDialog1)
                   ' Hiding L50 sets q151 to '1', and centring L9 writes q11 while leaving q12
                   ' empty.
                   Assert.Equal("1|180|", Q("q151,q11,q12"))
                   ' The right-click stored L50's own top and left in q70 and q71, not the offset
                   ' of the earlier drag.
                   Assert.Equal(f.L50.Top & "|" & f.L50.Left, Q("q70,q71"))
                   Assert.StartsWith("Red,", Q("q103"))
                   f.Close()
                   f = Press(Keys.F8)
                   Assert.Equal(l45, f.L45.Location)
                   Assert.False(f.L50.Visible)
                   ' Centred means equal gaps on both sides, within one pixel.
                   Assert.InRange(f.Width - f.L9.Right - f.L9.Left, -1, 1)
                   Assert.Equal(20.0F, f.Panel1.Controls.OfType(Of Label)().Last().Font.Size)
                   ' MainAuto on the form itself resets the layout and writes q33 and q27.
                   Menu(f, "MainAuto")
                   Assert.Equal("30|", Q("q33,q27"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CoverPageDragMenuAndAutoLayoutAreKeptForTheNextOpen()
        Ui.Run(Sub()
                   Sql("update qnbase set q109='Welcome',q148='0',q113='Annual party',q149='0',q133='0'")
                   Dim f As Form9 = Press(Keys.F1)
                   ' The logo's dragged place must come back unchanged on reopening.
                   Drag(f.PLogo, 25, 15)
                   Dim logo As Point = f.PLogo.Location
                   ' A right-click without a move keeps the item's own place, not the one dragged before.
                   Menu(f.L113, "Hide")
                   Raise(f.L109, "MouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Raise(f.L109, "MouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Menu(f.L109, "Font", f.FontDialog1)
                   ' Hiding L113 sets q149 to '1'. The right-click on L109 stored its own top in
                   ' q111.
                   Assert.Equal("1|300", Q("q149,q111"))
                   f.Close()
                   f = Press(Keys.F1)
                   Assert.Equal(logo, f.PLogo.Location)
                   Assert.False(f.L113.Visible)
                   ' The red and 20 pt chosen in the dialog are applied to L109 again when the
                   ' cover is reopened.
                   Assert.Equal(Color.Red.ToArgb(), f.L109.ForeColor.ToArgb())
                   Assert.Equal(20.0F, f.L109.Font.Size)
                   Menu(f, "MainAuto")
                   ' MainAuto on the cover resets the layout and writes q137, q138, q115 and q116,
                   ' the last left empty.
                   Assert.Equal("100|100|404|", Q("q137,q138,q115,q116"))
               End Sub)
    End Sub
End Class
