Imports System.IO
Imports System.Reflection
Imports Lottery

''' <summary>The "Draw set" form (Form2), opened as the program opens it: Form1, Draw set, Form4.</summary>
Public Class Form2Tests
    Private Shared ReadOnly Property Forms As Object
        Get
            ' Late-bound, like Form1Tests, giving the project's default form instances.
            Return Lottery.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Form1's Draw set button; with no password Form4 opens Form2 at once.</summary>
    Private Shared Function Open() As Form2
        Dim f1 As Form1 = Forms.Form1
        f1.Show()
        ' Form2 is returned as the default instance Form4 opened, so the test works on the live
        ' form.
        Ui.Click(f1.Button1)
        Return Forms.Form2
    End Function

    ''' <summary>Closes Form2 and opens it anew, so that everything shown is read back.</summary>
    Private Shared Function Reopen() As Form2
        ' Closing a shown form disposes it, so the next Forms.Form2 is a new form that loads every
        ' field again from the database.
        Forms.Form2.Close()
        Return Open()
    End Function

    Private Shared Function Q(ByVal sql As String) As String
        ' CStr makes stored numbers compare as text, so q38 holding 200 reads as "200".
        Return CStr(Ui.Scalar(sql))
    End Function

    ''' <summary>
    ''' Answers the next file, folder or font dialog as a user does: a file name is typed and Open
    ''' pressed, or the folder or font is chosen and OK pressed.
    ''' </summary>
    Private Shared Sub Pick(ByVal value As Object)
        ' The dialog is answered from a 50 ms timer because ShowDialog does not return until the
        ' dialog closes, which would block the click that opened it.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' FirstOrDefault gives Nothing while no dialog window is up yet;
                               ' the tick then just waits for the next interval.
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               ' The timer is disposed at the first dialog found, so each Pick
                               ' answers exactly one dialog.
                               t.Dispose()
                               ' The private owner field of the dialog window leads back to the
                               ' FileDialog, FontDialog or FolderBrowserDialog object being shown.
                               Dim d As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                               If TypeOf d Is FileDialog Then
                                   ' A file dialog is answered through its own name box and Open
                                   ' handler, so the path goes through the same handling as a
                                   ' typed name and a press on Open.
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), ComboBox).Text = value
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, New Object() {Nothing, EventArgs.Empty})
                               Else
                                   ' d is an Object, so Font and SelectedPath are set late-bound;
                                   ' anything that is not a FontDialog is taken for a folder
                                   ' dialog.
                                   If TypeOf d Is FontDialog Then d.Font = value Else d.SelectedPath = value
                                   ' Setting DialogResult on the modal window ends its ShowDialog
                                   ' with OK.
                                   f.DialogResult = DialogResult.OK
                               End If
                           End Sub
        ' Started before the click that opens the dialog, since that click does not return until
        ' the dialog closes.
        t.Start()
    End Sub

    ''' <summary>A fresh folder outside the program's folder for the files a user picks.</summary>
    Private Shared Function Outside() As String
        ' A fixed folder under the temp path, deleted with its contents first so that files from
        ' an earlier run do not remain.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "form2tests")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    <Fact>
    Public Sub OpensFilledWithStoredSettingsAndPrizeList()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   Assert.True(f2.Visible)
                   ' These are the values in the database as the program starts: title, scroll
                   ' speed, repeat rule and the draw list path.
                   Assert.Equal("Lucky draw", f2.T20.Text)
                   Assert.Equal(100D, f2.T15.Value)
                   Assert.Equal("Repeated winning is not allowed", f2.T16.Text)
                   Assert.Equal("shuju/hao.txt", f2.T3.Text)
                   Assert.True(f2.T13.Checked)
                   ' Full screen (T13) checked keeps the width box T42 disabled.
                   Assert.False(f2.T42.Enabled)
                   Assert.Equal(New Object() {"First prize"}, f2.ListBox1.Items.Cast(Of Object)().ToArray())
                   Assert.Equal("First prize", f2.TJ1.Text)
                   Assert.Equal("200", f2.TJ38.Text)
                   ' TJ41 shows r for a prize picture aligned right.
                   Assert.Equal("r", f2.TJ41.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachKindOfSettingIsSavedAndShownAgain()
        Dim dir As String = Outside()
        Dim pic As String = Path.Combine(dir, "f2bg.png")
        ' 3000 x 2000 is wider than the main screen is expected to be, so saving must shrink it to
        ' at most the screen's size.
        Using b As New Bitmap(3000, 2000)
            b.Save(pic, Imaging.ImageFormat.Png)
        End Using
        Dim wav As String = Path.Combine(dir, "f2roll.wav")
        ' An empty wav is enough, because only the copy into Music/ and the stored path are
        ' checked.
        File.WriteAllBytes(wav, New Byte() {})
        Try
            Ui.Run(Sub()
                       Dim f2 As Form2 = Open()
                       f2.T20.Text = "Year end draw"
                       f2.T23.Text = "12"
                       f2.T13.Checked = False
                       f2.T5.Checked = True
                       f2.T22.Checked = True
                       f2.T2.Text = "Tile"
                       f2.T16.Text = "Repeated winning"
                       ' Each Pick is set up before the click whose dialog it answers: B21 for the
                       ' font, Button1 for the background picture, B4 for the rolling sound.
                       Pick(New Font(FontFamily.GenericSerif, 20, FontStyle.Bold))
                       Ui.Click(f2.B21)
                       Pick(pic)
                       Ui.Click(f2.Button1)
                       Pick(wav)
                       Ui.Click(f2.B4)
                       ' Picked files are copied under the program folder and stored as relative
                       ' paths in images/ and Music/.
                       Assert.Equal("images/f2bg.png", Q("select q1 from qnbase"))
                       Assert.Equal("Music/f2roll.wav", Q("select q17 from qnbase"))
                       ' Checked stores 0 and unchecked stores 1: T5 checked gives q5 0, T13
                       ' unchecked gives q13 1.
                       Assert.Equal("0", Q("select q5 from qnbase"))
                       Assert.Equal("1", Q("select q13 from qnbase"))

                       f2 = Reopen()
                       Assert.Equal("Year end draw", f2.T20.Text)
                       Assert.Equal("12", f2.T23.Text)
                       Assert.False(f2.T13.Checked)
                       ' With Full screen off, the width box T42 is enabled again on load.
                       Assert.True(f2.T42.Enabled)
                       Assert.True(f2.T5.Checked)
                       Assert.True(f2.T22.Checked)
                       Assert.Equal("Tile", f2.T2.Text)
                       Assert.Equal("Repeated winning", f2.T16.Text)
                       Assert.Equal(FontFamily.GenericSerif.Name, f2.B21.Font.Name)
                       Assert.Equal(20.0F, f2.B21.Font.Size)
                       Assert.True(f2.B21.Font.Bold)
                       Assert.Equal("images/f2bg.png", f2.TextBox1.Text)
                       Assert.Equal("Music/f2roll.wav", f2.T17.Text)
                       ' Image.FromFile keeps the file locked until disposed, so Using releases it
                       ' before Finally deletes it.
                       Using saved As Image = Image.FromFile(Path.Combine(Application.StartupPath, "images/f2bg.png"))
                           ' A width at most the main screen's and under 3000 shows that the
                           ' picture was shrunk, not copied as it was.
                           Assert.True(saved.Width <= Screen.PrimaryScreen.Bounds.Width AndAlso saved.Width < 3000)
                       End Using
                       Assert.True(File.Exists(Path.Combine(Application.StartupPath, "Music/f2roll.wav")))
                   End Sub)
        Finally
            ' The copies under the program folder are removed even when an assertion fails, so
            ' other tests find images/ and Music/ as they were.
            File.Delete(Path.Combine(Application.StartupPath, "images/f2bg.png"))
            File.Delete(Path.Combine(Application.StartupPath, "Music/f2roll.wav"))
        End Try
    End Sub

    <Fact>
    Public Sub PrizeListAddRenameMoveDeleteAndPerPrizeSettings()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   ' btnAdd adds a prize named New awards and selects it, so the following edits
                   ' change that prize.
                   Ui.Click(f2.btnAdd)
                   Assert.Equal("New awards", f2.ListBox1.SelectedItem)
                   ' Each TJ box writes its jiangxiang column as it changes; no save button is
                   ' pressed.
                   f2.TJ1.Text = "Second prize"
                   f2.TJ38.Text = "150"
                   f2.TJ41.Text = "40"
                   ' First prize keeps 200, so the edit reached only the selected row.
                   Assert.Equal("200", Q("select q38 from jiangxiang where q1='First prize'"))
                   Assert.Equal("150", Q("select q38 from jiangxiang where q1='Second prize'"))
                   Ui.Click(f2.btnUp)
                   ' btnUp stores the new position in q8, 0 for the top of the list.
                   Assert.Equal("0", Q("select q8 from jiangxiang where q1='Second prize'"))

                   f2 = Reopen()
                   ' The reopened list follows the stored q8 order and selects its first item,
                   ' whose per-prize values fill the TJ boxes.
                   Assert.Equal(New Object() {"Second prize", "First prize"}, f2.ListBox1.Items.Cast(Of Object)().ToArray())
                   Assert.Equal("150", f2.TJ38.Text)
                   Assert.Equal("40", f2.TJ41.Text)
                   ' btnDown keeps Second prize selected as it moves down, so btnMove then deletes
                   ' that prize.
                   Ui.Click(f2.btnDown)
                   Ui.Click(f2.btnMove)
                   Assert.Equal(New Object() {"First prize"}, f2.ListBox1.Items.Cast(Of Object)().ToArray())
                   Assert.Equal("First prize", f2.TJ1.Text)
                   ' A count of 1 shows the row is gone from jiangxiang, not only from the list.
                   Assert.Equal("1", Q("select count(*) from jiangxiang"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TextOrPictureDrawSavesModeAndListPath()
        Dim dir As String = Outside()
        Dim photos As String = Path.Combine(dir, "f2photos")
        Directory.CreateDirectory(photos)
        ' An empty file is enough, since only the copy is checked.
        File.WriteAllText(Path.Combine(photos, "Ann.jpg"), "")
        Dim list As String = Path.Combine(dir, "f2list.txt")
        File.WriteAllText(list, "Ann" & vbCrLf & "Bob")
        Try
            Ui.Run(Sub()
                       Dim f2 As Form2 = Open()
                       ' T119b switches to picture draw: q119 becomes 1 and q3 falls back to the
                       ' photo folder /shuju/tu/.
                       Ui.Click(f2.T119b)
                       Assert.Equal("1", Q("select q119 from qnbase"))
                       Assert.Equal("/shuju/tu/", Q("select q3 from qnbase"))
                       ' In picture mode the picked folder is copied into shuju/tu/, and q3 stores
                       ' it with a slash at both ends.
                       Pick(photos)
                       Ui.Click(f2.B2)
                       Assert.Equal("/shuju/tu/f2photos/", Q("select q3 from qnbase"))
                       Assert.True(File.Exists(Application.StartupPath & "/shuju/tu/f2photos/Ann.jpg"))

                       Ui.Click(f2.T119a)
                       ' Back in text draw, q119 is 0 and q3 returns to the default list
                       ' shuju/hao.txt.
                       Assert.Equal("0", Q("select q119 from qnbase"))
                       Assert.Equal("shuju/hao.txt", Q("select q3 from qnbase"))
                       ' In text mode a picked file is copied into shuju/ unchanged, and q3 stores
                       ' that relative path.
                       Pick(list)
                       Ui.Click(f2.B2)
                       Assert.Equal("shuju/f2list.txt", Q("select q3 from qnbase"))
                       Assert.Equal("Ann" & vbCrLf & "Bob", File.ReadAllText(Application.StartupPath & "/shuju/f2list.txt"))
                       Assert.Equal("shuju/f2list.txt", Reopen().T3.Text)
                   End Sub)
        Finally
            ' The copied photo folder is removed even when an assertion fails.
            Directory.Delete(Path.Combine(Application.StartupPath, "shuju/tu/f2photos"), True)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordSetHereIsAskedByForm4()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   ' Button6 opens Form7, titled for Draw set.
                   Ui.Click(f2.Button6)
                   Dim f7 As Form7 = Forms.Form7
                   Assert.True(f7.Visible)
                   Assert.Equal("Draw set", f7.LTit.Text)
                   f7.T18.Text = "abc"
                   Ui.Click(f7.Button1)
                   ' Form7 stores the text as typed in q18.
                   Assert.Equal("abc", Q("select q18 from qnbase"))

                   ' Form2 is closed so that Form1's Button1 must pass through Form4 again.
                   f2.Close()
                   Dim f1 As Form1 = Forms.Form1
                   Ui.Click(f1.Button1)
                   Dim f4 As Form4 = Forms.Form4
                   Assert.True(f4.Visible)
                   f4.T18.Text = "wrong"
                   ' A wrong password shows a message and keeps Form4 open for another try.
                   Ui.Click(f4.Button1)
                   Assert.Contains("incorrect", Ui.Messages.Last())
                   Assert.False(f4.IsDisposed)
                   f4.T18.Text = "abc"
                   Ui.Click(f4.Button1)
                   ' The right password then opens Form2.
                   Assert.True(Forms.Form2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub LettersInNumericBoxesAreCleared()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   ' Setting Text runs the box's change handler, which clears text that is not a
                   ' whole number and stores the empty text.
                   f2.T23.Text = "12a"
                   Assert.Equal("", f2.T23.Text)
                   Assert.Equal("", Q("select q23 from qnbase"))
                   f2.T24.Text = "3.6"
                   ' 3.6 is stored rounded, as 4.
                   Assert.Equal("4", Q("select q24 from qnbase"))
                   f2.TJ38.Text = "x"
                   ' Prize boxes follow the same rule and store an empty q38.
                   Assert.Equal("", Q("select q38 from jiangxiang"))
                   ' The prize picture's Left keeps "r" (right) and turns other text into "r".
                   f2.TJ41.Text = "left"
                   Assert.Equal("r", f2.TJ41.Text)
                   f2.TJ41.Text = "35"
                   Assert.Equal("35", Q("select q41 from jiangxiang"))
                   ' The scroll speed is a timer interval: 0 becomes 1.
                   f2.T15.Value = 0
                   Assert.Equal(1D, f2.T15.Value)
                   Assert.Equal("1", Q("select q15 from qnbase"))
               End Sub)
    End Sub

    <Fact>
    Public Sub OverLongNumbersInNumericBoxesAreClearedAndTheFormGoesOn()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   ' One box of each kind of numeric handler; a number past the Integer range is not a number.
                   For Each box As TextBox In New TextBox() {f2.T23, f2.T59, f2.T65, f2.T123, f2.T138}
                       box.Text = "99999999999"
                       Assert.Equal("", box.Text)
                       ' Each box is named T plus its column number, so T23 maps to q23 and
                       ' Substring(1) gives the column.
                       Assert.Equal("", Q("select q" & box.Name.Substring(1) & " from qnbase"))
                   Next
                   ' A negative number past the Integer range is cleared as well.
                   f2.TJ14.Text = "-99999999999"
                   Assert.Equal("", Q("select q14 from jiangxiang"))
                   f2.TJ41.Text = "99999999999"
                   ' TJ41 falls back to r rather than to empty text.
                   Assert.Equal("r", Q("select q41 from jiangxiang"))
                   f2.T23.Text = "12"
                   ' A valid number afterwards is stored, so the handler keeps working after the
                   ' overflow.
                   Assert.Equal("12", Q("select q23 from qnbase"))
                   Assert.True(f2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckboxesStoreZeroWhenCheckedAndFullScreenLocksSize()
        Ui.Run(Sub()
                   Forms.Form1.Show()
                   ' NULL in q13 and q22 tests how Form2's load treats a setting with no value.
                   Ui.Scalar("update qnbase set q13=null, q22=null where q0=1")
                   Dim f2 As Form2 = Open()
                   ' A stored NULL shows Full screen checked, with width and height locked.
                   Assert.True(f2.T13.Checked)
                   Assert.False(f2.T42.Enabled OrElse f2.T43.Enabled)
                   ' Load writes the shown state back, so q13 now holds 0 for checked.
                   Assert.Equal("0", Q("select q13 from qnbase"))
                   ' A NULL q22 shows unchecked, unlike q13.
                   Assert.False(f2.T22.Checked)
                   f2.T22.Checked = True
                   ' Checked stores 0 and unchecked 1 here too.
                   Assert.Equal("0", Q("select q22 from qnbase"))
                   f2.T22.Checked = False
                   Assert.Equal("1", Q("select q22 from qnbase"))
                   f2.T13.Checked = False
                   Assert.True(f2.T42.Enabled AndAlso f2.T43.Enabled)
                   f2.T42.Text = "800"
                   ' Once unlocked, the width box stores what is typed.
                   Assert.Equal("800", Q("select q42 from qnbase"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MovedPrizeStaysSelectedWhenRenamedSoDeleteRemovesIt()
        Ui.Run(Sub()
                   Dim f2 As Form2 = Open()
                   ' The new prize is added and moved up while it stays selected.
                   Ui.Click(f2.btnAdd)
                   Ui.Click(f2.btnUp)
                   ' Renaming updates the list item in place, so the selection stays on it.
                   f2.TJ1.Text = "Moved"
                   Assert.Equal("Moved", f2.ListBox1.SelectedItem)
                   Ui.Click(f2.btnMove)
                   ' btnMove deletes the selected row under its new name.
                   Assert.Equal("0", Q("select count(*) from jiangxiang where q1='Moved'"))
                   Assert.Equal(New Object() {"First prize"}, f2.ListBox1.Items.Cast(Of Object)().ToArray())
                   ' The last prize cannot be deleted.
                   Ui.Click(f2.btnMove)
                   Assert.Contains("at least one award", Ui.Messages.Last())
                   Assert.Equal("1", Q("select count(*) from jiangxiang"))
               End Sub)
    End Sub
End Class
