Imports System.IO
Imports Lottery

''' <summary>The main window (Form1) and the password prompt (Form4), from the program's start.</summary>
Public Class Form1Tests
    ''' <summary>
    ''' Returned as Object, so Forms.Form1, Forms.Form5 and the others are resolved late-bound at
    ''' run time, each giving the project's default instance of that form.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Object
        Get
            Return Lottery.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function StartProgram() As Form1
        ' The default instance is used so that the forms the program itself opens through My.Forms
        ' are the ones the test then inspects.
        Dim f1 As Form1 = Forms.Form1
        f1.Show()
        Return f1
    End Function

    <Fact>
    Public Sub StartsInTrialMode()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   Assert.Contains("trial version", f1.Text)
                   ' Single fails unless exactly one message came up at start, and that message
                   ' must name the trial version.
                   Assert.Contains("trial version", Ui.Messages.Single())
                   Assert.True(f1.Button3.Visible)
                   Assert.Equal("Start draw", f1.Button2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationPanelRefusesAWrongKey()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   Ui.Click(f1.Button3)
                   Assert.True(f1.Panel2.Visible)
                   ' The machine key shown is 17 upper-case hex digits; the key typed below has
                   ' another shape, so it must be refused.
                   Assert.Matches("^[0-9A-F]{17}$", f1.TKey.Text)
                   f1.TCDKey.Text = "00-00-00-00-00-00"
                   Ui.Click(f1.BKey)
                   Assert.Contains("incorrect", Ui.Messages.Last())
                   Assert.NotNull(f1.P1.Image)
                   Assert.Contains("trial version", f1.Text)
                   ' A refused key leaves Q19 of the settings row NULL, so nothing was stored for
                   ' it.
                   Assert.True(IsDBNull(Ui.Scalar("select Q19 from qnbase where Q0=1")))
               End Sub)
    End Sub

    <Fact>
    Public Sub FifthClickInTrialOpensTheRegistrationPanel()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   ' Four openings of the draw data pass in trial mode; Form5 is closed each time
                   ' so that the next click opens it again rather than finding it already open.
                   For i As Integer = 1 To 4
                       Ui.Click(f1.Button5)
                       Forms.Form5.Close()
                   Next
                   Assert.False(f1.Panel2.Visible)
                   ' The fifth click opens the registration panel instead.
                   Ui.Click(f1.Button5)
                   Assert.True(f1.Panel2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub RestartDrawAsksThenResetsTheDraw()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   ' The No answer is queued before the click because the question is asked during
                   ' it; after No the button still reads Start draw.
                   Ui.Answers.Enqueue(DialogResult.No)
                   Ui.Click(f1.Button4)
                   Assert.Contains("new draw", Ui.Messages.Last())
                   Assert.Equal("Start draw", f1.Button2.Text)
                   ' Q91 and Q92 are first set to other values so that the reset to -1 and 0 after
                   ' Yes can be seen.
                   Ui.Scalar("update qnbase set Q91='0',Q92='3' where Q0=1")
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Ui.Click(f1.Button4)
                   Assert.Equal("-1", Ui.Scalar("select Q91 from qnbase where Q0=1"))
                   Assert.Equal("0", Ui.Scalar("select Q92 from qnbase where Q0=1"))
                   ' After the reset the button offers to continue, and the draw screen Form3 is
                   ' already open.
                   Assert.Equal("Continue the current draw", f1.Button2.Text)
                   Assert.True(Forms.Form3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub DrawSetAndDrawDataOpenWithoutPromptWhenNoPasswordIsSet()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   ' With no password stored, Form4 opens the target form at once, so Form2 and
                   ' Form5 become visible without any typing.
                   Ui.Click(f1.Button1)
                   Assert.True(Forms.Form2.Visible)
                   Ui.Click(f1.Button5)
                   Assert.True(Forms.Form5.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub DrawDataAsksThePasswordSetInForm7()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   Dim f7 As Form7 = Forms.Form7
                   f7.Show()
                   ' Button1 of Form7 writes T18 into qnbase q18, the value that Form4 then asks
                   ' for.
                   f7.T18.Text = "secret"
                   Ui.Click(f7.Button1)
                   Ui.Click(f1.Button5)
                   Dim f4 As Form4 = Forms.Form4
                   Assert.True(f4.Visible)
                   f4.T18.Text = "secret"
                   ' The right password opens Form5 and hides Form4.
                   Ui.Click(f4.Button1)
                   Assert.True(Forms.Form5.Visible)
                   Assert.False(f4.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub DrawDataListsTheRecordedWinners()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   ' Both winners share one draw value in Q11 and leave Q0 to the database, so
                   ' within the draw Form5 lists them by Q0, the row inserted first on top.
                   Ui.Scalar("insert into shuju(Q1,Q2,Q3,Q4,Q7,Q10,Q11) values('1','First prize','2026-12-01 10:00:05','Li Na','1','Bike','2026-12-01 10:00:00')")
                   Ui.Scalar("insert into shuju(Q1,Q2,Q3,Q4,Q7,Q10,Q11) values('1','First prize','2026-12-01 10:00:05','Wu Tao','1','Bike','2026-12-01 10:00:00')")
                   Ui.Click(f1.Button5)
                   Dim f5 As Form5 = Forms.Form5
                   Dim grid As DataGridView = f5.DataGridView1
                   Assert.Equal(2, grid.Rows.Count)
                   ' Column 3 is Q4, headed Winner by the alias in Form5's select.
                   Assert.Equal("Winner", grid.Columns(3).HeaderText)
                   Assert.Equal("Li Na", grid.Rows(0).Cells(3).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub OffersTheScreensAndHasTheHelpPage()
        Ui.Run(Sub()
                   Dim f1 As Form1 = StartProgram()
                   ' The screen list starts with Current screen, then one item per screen with the
                   ' first named Main screen, hence AllScreens.Length + 1 items.
                   Assert.Equal("Current screen", f1.ComboBox1.Text)
                   Assert.Equal("Main screen", f1.ComboBox1.Items(1))
                   Assert.Equal(Screen.AllScreens.Length + 1, f1.ComboBox1.Items.Count)
                   ' The help page must lie under the startup folder for Form1 to open it.
                   Assert.True(File.Exists(Application.StartupPath & "/help/help.htm"))
               End Sub)
    End Sub
End Class
