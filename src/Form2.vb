' Loads the saved draw settings into this form when it opens and copies them onto its controls.
' Form2_Load first runs ShowJX, selects the first ListBox1 entry and runs SetJX inside a Try that
' swallows errors. It then opens an OleDb connection from DB_CnStr, reads the qnbase row whose Q0
' is 1, and copies each Qnn column into the matching Tnn or Bnn control. NULL and empty values
' fall back to per-setting defaults, check-box flags are stored as text, and each font setting is
' one comma-separated string rebuilt into a Color and a Font. Load also sets the shared values
' LianXi, MingDanUrl and JXEdit, and the Q91 status text needs ListBox1 to already hold items.
Imports System.Data.OleDb
Imports System.Drawing.FontStyle
Imports System.Drawing.Color
Imports System.Drawing.GraphicsUnit
Imports System.Management


Partial Public Class Form2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs when the form is first loaded, and the order of its steps matters. The default LianXi
    ''' text comes first so that Q120 can override it, and the list setup runs before the database
    ''' read because the Q91 status indexes ListBox1.Items. Each font block has its own Try, so one
    ''' malformed font string does not stop the other settings from loading. Text, check-box and
    ''' number settings are not wrapped, so an exception in one of them leaves Load at that point
    ''' and every later control keeps its designer value.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Default contact text. It is replaced only when Q120 holds a non-NULL, non-empty value,
        ' so a missing or blank column keeps this string.
        LianXi = "Tel: 86-555-0100(WeChat) Telephone: 86-555-0101  Website:www.drawtool.example  QQ:10000 Skype:support@drawtool.example"

        ' Every failure in this group is swallowed by the empty Catch. If ShowJX throws, the
        ' selection and SetJX are both skipped, and Load still goes on to read the database.
        Try
            ShowJX()
            ' Index 0 needs at least one item in ListBox1. On an empty list this setter throws
            ' ArgumentOutOfRangeException, control jumps to the empty Catch, and SetJX never runs.
            ListBox1.SelectedIndex = 0
            Call SetJX()
        Catch ex As Exception

        End Try

        ' The connection is local to this method and is closed at the end of Load, after every
        ' column has been copied.
        Dim cn3 As OleDbConnection
        cn3 = New OleDbConnection()
        cn3.ConnectionString = DB_CnStr()
        ' Open is outside any Try. If the database from DB_CnStr cannot be opened, the exception
        ' leaves Load before any saved setting reaches the controls.
        cn3.Open()

        ' Selects every column of the row whose Q0 equals 1. Each column name read below must
        ' exist in qnbase, or the reader's indexer throws IndexOutOfRangeException at that point.
        Dim cmd3 As OleDbCommand = New OleDbCommand("select * from qnbase where Q0=1", cn3)
        ' The reader keeps the connection busy until rd5.Close at the end of the method, so no
        ' other command can run on cn3 in between.
        Dim rd5 As OleDbDataReader = cmd3.ExecuteReader()
        ' If no row matches, Read returns False: every control keeps its designer value and LianXi
        ' keeps the default set above. If several rows match, only the first one returned is used.
        If rd5.Read() = True Then
            '纸张材质[0]
            If (IsDBNull(rd5("Q119"))) Then
                ' Q119 chooses between two options. Only the text "1" selects T119b, sets Label18
                ' to the photo caption and shows the TJ42, TJ43, TJ44 and TJ45 controls with their
                ' two labels. NULL or any other value selects T119a and hides all six.
                Me.T119a.Checked = True
                Label18.Text = "Winning list font"

                ' These six controls are always shown or hidden together, so any new control tied
                ' to this option must be added to all three branches.
                TJ42.Visible = False
                Label41.Visible = False
                TJ43.Visible = False
                Label42.Visible = False
                TJ44.Visible = False
                TJ45.Visible = False
            Else
                ' For example, Q119 = "1" checks T119b and shows the extra controls, while Q119 =
                ' "0" or "2" falls to the Else branch and hides them again.
                If (rd5("Q119") = "1") Then
                    Me.T119b.Checked = True
                    Label18.Text = "Photo name font"

                    TJ42.Visible = True
                    Label41.Visible = True
                    TJ43.Visible = True
                    Label42.Visible = True
                    TJ44.Visible = True
                    TJ45.Visible = True

                Else
                    ' Same state as the NULL case, so any stored value other than "1" behaves
                    ' exactly like a missing one.
                    Me.T119a.Checked = True
                    Label18.Text = "Winning list font"

                    TJ42.Visible = False
                    Label41.Visible = False
                    TJ43.Visible = False
                    Label42.Visible = False
                    TJ44.Visible = False
                    TJ45.Visible = False

                End If

            End If
            '小音乐[0]
            If (IsDBNull(rd5("Q22"))) Then
                ' Q22 is the first check-box flag in this method. Most flags use the same text
                ' encoding: "0" means checked, and NULL or any other text, including "1", means
                ' unchecked.
                Me.T22.Checked = False
            Else
                If (rd5("Q22") = "0") Then
                    Me.T22.Checked = True
                Else
                    Me.T22.Checked = False
                End If
            End If

            '联系方式[1]
            If (IsDBNull(rd5("Q120"))) Then
            Else

                ' A blank Q120 is skipped just like a NULL one, so only real text replaces the
                ' default contact string set at the top of Load.
                If (rd5("Q120") = "") Then

                Else
                    ' LianXi is shared outside this method. The column value reaches it through an
                    ' implicit Object-to-String conversion.
                    LianXi = rd5("Q120")
                End If
            End If


            '添加幸运数字[1]
            If (IsDBNull(rd5("Q13"))) Then
                ' NULL checks T13; T13_CheckedChanged then disables T42 and T43 and saves "0".
                Me.T13.Checked = True
            Else
                If (rd5("Q13") = "0") Then
                    ' With "0", T13 is checked and the two text boxes T42 and T43 are disabled.
                    ' Any other non-NULL value unchecks T13 and enables both boxes. So T42 and T43
                    ' can be edited only while T13 is unchecked.
                    Me.T13.Checked = True

                    ' Enabled is set directly only in these two non-NULL branches.
                    Me.T42.Enabled = False
                    Me.T43.Enabled = False
                Else
                    Me.T13.Checked = False

                    Me.T42.Enabled = True
                    Me.T43.Enabled = True
                End If
            End If

            '幸运数字名称[1]
            If (IsDBNull(rd5("Q42"))) Then
                ' Text settings all follow one pattern: NULL becomes an empty box, and any other
                ' value is shown exactly as stored, without trimming or validation.
                Me.T42.Text = ""
            Else
                Me.T42.Text = rd5("Q42")
            End If

            '幸运数字编号[1]
            If (IsDBNull(rd5("Q43"))) Then
                Me.T43.Text = ""
            Else
                ' T43 receives the raw stored text; nothing here checks that it holds a number.
                Me.T43.Text = rd5("Q43")
            End If

            '结果等待时间[1]
            If (IsDBNull(rd5("Q15"))) Then
                ' Numeric settings fall back to a default when NULL or empty, here 180.
                ' Non-numeric text makes CInt throw InvalidCastException. A number outside T15's
                ' Minimum..Maximum makes the Value setter throw ArgumentOutOfRangeException.
                ' Neither exception is caught in this method.
                Me.T15.Value = 180
            Else
                If (rd5("Q15") = "") Then
                    Me.T15.Value = 180
                Else
                    ' CInt rounds fractional text to the nearest integer, with halves going to the
                    ' even neighbour. For example, "2.5" becomes 2 and "3.5" becomes 4.
                    Me.T15.Value = CInt(rd5("Q15"))
                End If
            End If

            '确认方法[1]
            If (IsDBNull(rd5("Q16"))) Then
                ' T16 gets the stored text unchanged; an empty string and NULL both end up as an
                ' empty box.
                Me.T16.Text = ""
            Else
                Me.T16.Text = rd5("Q16")
            End If


            If (IsDBNull(rd5("Q144"))) Then
                ' Unlike the other text settings, a NULL Q144 is shown as "all" instead of an
                ' empty box. An empty string stored in Q144 is still shown as empty.
                Me.T144.Text = "all"
            Else
                Me.T144.Text = rd5("Q144")
            End If

            '抽奖标题[20]
            If (IsDBNull(rd5("Q20"))) Then
                ' Q20 holds only text. The font used to show that text is stored separately in Q21
                ' and applied to B21 below.
                Me.T20.Text = ""
            Else
                Me.T20.Text = rd5("Q20")
            End If

            ' Each font setting is parsed inside its own Try with a Catch that ignores every
            ' error. A malformed string therefore leaves the control with whatever colour and font
            ' it had before, apart from the colour case noted below.
            Try


                '抽奖标题字体[21]
                If (IsDBNull(rd5("Q21"))) Then
                    ' NULL and empty Q21 both reset B21 to black, bold, 42-point text in the
                    ' hard-coded default family. The same Font construction is repeated in both
                    ' branches.
                    B21.ForeColor = Color.Black
                    Me.B21.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q21") = "") Then
                        B21.ForeColor = Color.Black
                        Me.B21.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        ' The stored string must have at least ten comma-separated fields, in this
                        ' order: colour, family name, size, unit, charset, vertical flag, then the
                        ' bold, italic, underline and strikeout flags. Extra fields are ignored.
                        ' With fewer than ten, the indexing below throws before any property of
                        ' B21 is changed.
                        T025 = Split(rd5("Q21"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        ' T025 is declared as a plain Array, so each element access is late-bound.
                        ' Every element is a String produced by Split.
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' rs6 is read by ColorTranslator.FromHtml, which accepts values such as
                        ' "#FF0000" or a colour name such as "Red". An unparseable value throws
                        ' here, leaving both the colour and the font unchanged.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)
                        '新建颜色资源

                        B21.ForeColor = colorX
                        ' ForeColor has already been assigned at this point. If the family name in
                        ' ys6 is not installed, the FontFamily constructor throws, and B21 ends up
                        ' with the new colour but its old font.
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        ' The flags are Strings compared with the number 1, so each is converted
                        ' to a number first. "1" turns the style on, "0" leaves it off, and a
                        ' non-numeric flag throws and abandons the rest of the block.
                        If (ys1 = 1) Then '是否加粗
                            ' FontStyle is a flags enum and Regular is zero, so Or combines the
                            ' styles. For example, bold and underline flags of "1" give Bold Or
                            ' Underline.
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        ' The size text is converted implicitly from String to Single, so "24"
                        ' becomes 24.0. A non-numeric size throws before the font is replaced.
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' ts6 is converted to GraphicsUnit by its number, so "3" means Point and
                        ' "2" means Pixel. tj6 and xh6 fill the Byte charset and Boolean
                        ' vertical-font parameters. For example,
                        ' "#FF0000,Arial,24,3,0,False,1,0,1,0" gives red Arial text at 24 points,
                        ' bold and underlined.
                        Me.B21.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If
                End If
            Catch ex As Exception
            End Try

            '抽奖标题副题[23]
            If (IsDBNull(rd5("Q23"))) Then
                Me.T23.Text = ""
            Else
                ' Q23 is plain text. Its font companion Q24 is read next as plain text too, not
                ' parsed like Q21.
                Me.T23.Text = rd5("Q23")
            End If

            '抽奖标题副题字体[24]
            If (IsDBNull(rd5("Q24"))) Then
                Me.T24.Text = ""
            Else
                Me.T24.Text = rd5("Q24")
            End If

            '导入文件名称[25]
            If (IsDBNull(rd5("Q25"))) Then
                Me.T25.Text = ""
            Else
                Me.T25.Text = rd5("Q25")
            End If

            ' Same ten-field format and ignore-all Catch as the Q21 block, applied to B26 instead.
            ' Q21 and Q26 are independent, so one can fail while the other loads.
            Try


                '导入文件字体[26]
                If (IsDBNull(rd5("Q26"))) Then
                    ' A missing Q26 gives B26 the same black, bold, 42-point default as B21.
                    B26.ForeColor = Color.Black
                    Me.B26.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q26") = "") Then
                        B26.ForeColor = Color.Black
                        Me.B26.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        ' Split does no quoting. A family name that contains a comma would shift
                        ' every later field, and the size and flag conversions would then throw.
                        T025 = Split(rd5("Q26"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.B26.ForeColor = colorX

                        ' As in the B21 block, the colour is already applied before this
                        ' constructor can fail on an unknown family.
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)

                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源

                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位

                        ' Only this final assignment replaces B26's font, so a failure anywhere
                        ' above it leaves the previous font in place.
                        Me.B26.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try


            '导入数量[28]
            If (IsDBNull(rd5("Q28"))) Then
                ' T28 and T29 receive the raw text; nothing here checks that they hold numbers.
                Me.T28.Text = ""
            Else
                Me.T28.Text = rd5("Q28")
            End If

            '导入图片数量[29]
            If (IsDBNull(rd5("Q29"))) Then
                Me.T29.Text = ""
            Else
                Me.T29.Text = rd5("Q29")
            End If


            '随机图片文件夹[1]
            If (IsDBNull(rd5("Q1"))) Then
                ' Folder and file settings such as Q1, Q2 and Q3 are shown exactly as stored; none
                ' is checked for existence on disk here.
                Me.TextBox1.Text = ""
            Else
                Me.TextBox1.Text = rd5("Q1")
            End If

            '显示抽奖结果文件夹[2]
            If (IsDBNull(rd5("Q2"))) Then
                Me.T2.Text = ""
            Else
                Me.T2.Text = rd5("Q2")
            End If


            '名单地址[3]
            If (IsDBNull(rd5("Q3"))) Then
                Me.T3.Text = ""
                ' Q3 feeds both T3 and the shared MingDanUrl. After this block the two always hold
                ' the same text, including the empty string when Q3 is NULL.
                MingDanUrl = ""
            Else
                Me.T3.Text = rd5("Q3")
                MingDanUrl = rd5("Q3")
            End If

            '只能抽一次[5]
            If (IsDBNull(rd5("Q5"))) Then
                Me.T5.Checked = False
            Else
                If (rd5("Q5") = "0") Then
                    Me.T5.Checked = True
                Else
                    Me.T5.Checked = False
                End If
            End If

            '共抽取几轮[6]
            If (IsDBNull(rd5("Q6"))) Then
                ' Q6, Q7 and Q145 all default to 0 when NULL or empty. That only works if 0 lies
                ' inside each control's Minimum..Maximum; otherwise the setter throws.
                Me.T6.Value = 0
            Else
                If (rd5("Q6") = "") Then
                    Me.T6.Value = 0
                Else
                    ' For example, a stored "12" sets T6 to 12, while "twelve" makes CInt throw
                    ' and ends Load at this line.
                    Me.T6.Value = CInt(rd5("Q6"))
                End If
            End If

            '每轮抽几份[7]
            If (IsDBNull(rd5("Q7"))) Then
                Me.T7.Value = 0
            Else
                If (rd5("Q7") = "") Then
                    Me.T7.Value = 0
                Else
                    Me.T7.Value = CInt(rd5("Q7"))
                End If
            End If


            ' Q145 follows the same NULL-or-empty-means-zero rule as Q6 and Q7.
            If (IsDBNull(rd5("Q145"))) Then
                Me.T145.Value = 0
            Else
                If (rd5("Q145") = "") Then
                    Me.T145.Value = 0
                Else
                    Me.T145.Value = CInt(rd5("Q145"))
                End If
            End If

            '保存抽奖图片文件夹[17]
            If (IsDBNull(rd5("Q17"))) Then
                ' The next several settings are plain text copied as stored: Q17, Q8, Q4 and Q104.
                Me.T17.Text = ""
            Else
                Me.T17.Text = rd5("Q17")
            End If
            '保存抽奖结果文件[8]
            If (IsDBNull(rd5("Q8"))) Then
                Me.T8.Text = ""
            Else
                Me.T8.Text = rd5("Q8")
            End If

            '幸运数字[4]
            If (IsDBNull(rd5("Q4"))) Then
                Me.T4.Text = ""
            Else
                Me.T4.Text = rd5("Q4")
            End If

            '幸运数字[104]
            If (IsDBNull(rd5("Q104"))) Then
                Me.T104.Text = ""
            Else
                Me.T104.Text = rd5("Q104")
            End If

            '自动生成全部中奖名单[57]
            If (IsDBNull(rd5("Q57"))) Then
                ' Q57 and Q146 through Q153 are all check-box flags using the "0"-means-checked
                ' rule. A stored "1", "true" or any other text leaves the box unchecked.
                Me.T57.Checked = False
            Else
                If (rd5("Q57") = "0") Then
                    Me.T57.Checked = True
                Else
                    Me.T57.Checked = False
                End If
            End If

            '自动上传[146]
            If (IsDBNull(rd5("Q146"))) Then
                Me.T146.Checked = False
            Else
                If (rd5("Q146") = "0") Then
                    ' For example, Q146 = "0" checks T146, while Q146 = "1" unchecks it.
                    Me.T146.Checked = True
                Else
                    Me.T146.Checked = False
                End If
            End If

            '自动上传[147]
            If (IsDBNull(rd5("Q147"))) Then
                Me.T147.Checked = False
            Else
                If (rd5("Q147") = "0") Then
                    Me.T147.Checked = True
                Else
                    Me.T147.Checked = False
                End If
            End If


            ' Q148 to Q153 are read one after another with identical logic. Adding a new flag here
            ' means copying the same three-way NULL, "0" and other branch.
            If (IsDBNull(rd5("Q148"))) Then
                Me.T148.Checked = False
            Else
                If (rd5("Q148") = "0") Then
                    Me.T148.Checked = True
                Else
                    Me.T148.Checked = False
                End If
            End If

            If (IsDBNull(rd5("Q149"))) Then
                Me.T149.Checked = False
            Else
                If (rd5("Q149") = "0") Then
                    Me.T149.Checked = True
                Else
                    Me.T149.Checked = False
                End If
            End If

            If (IsDBNull(rd5("Q150"))) Then
                Me.T150.Checked = False
            Else
                If (rd5("Q150") = "0") Then
                    Me.T150.Checked = True
                Else
                    Me.T150.Checked = False
                End If
            End If
            ' Q151 = "0" checks T151, whereas Q151 = "false" or NULL leaves it unchecked.
            If (IsDBNull(rd5("Q151"))) Then
                Me.T151.Checked = False
            Else
                If (rd5("Q151") = "0") Then
                    Me.T151.Checked = True
                Else
                    Me.T151.Checked = False
                End If
            End If

            If (IsDBNull(rd5("Q152"))) Then
                Me.T152.Checked = False
            Else
                If (rd5("Q152") = "0") Then
                    Me.T152.Checked = True
                Else
                    Me.T152.Checked = False
                End If
            End If
            If (IsDBNull(rd5("Q153"))) Then
                Me.T153.Checked = False
            Else
                If (rd5("Q153") = "0") Then
                    Me.T153.Checked = True
                Else
                    Me.T153.Checked = False
                End If
            End If

            '自动上传文件夹[58]
            If (IsDBNull(rd5("Q58"))) Then
                ' T58 and T14 are shown as plain text, copied as stored with no transformation.
                Me.T58.Text = ""
            Else
                Me.T58.Text = rd5("Q58")
            End If

            '密码[14]
            If (IsDBNull(rd5("Q14"))) Then
                Me.T14.Text = ""
            Else
                Me.T14.Text = rd5("Q14")
            End If


            '背景音乐\V4\V4\Sound\[59]
            If (IsDBNull(rd5("Q59"))) Then
                ' Q59 to Q62 are file or folder texts, each defaulting to an empty box when NULL.
                Me.T59.Text = ""
            Else
                Me.T59.Text = rd5("Q59")
            End If

            '抽奖结果背景\V4\V4\KJResult.jpg[60]
            If (IsDBNull(rd5("Q60"))) Then
                Me.T60.Text = ""
            Else
                Me.T60.Text = rd5("Q60")
            End If

            '抽奖结果个数背景\V4\V4\KJResult1.jpg[61]
            If (IsDBNull(rd5("Q61"))) Then
                Me.T61.Text = ""
            Else
                Me.T61.Text = rd5("Q61")
            End If

            '更新历史\V4\V4\BUpdate.txt[62]
            If (IsDBNull(rd5("Q62"))) Then
                Me.T62.Text = ""
            Else
                Me.T62.Text = rd5("Q62")
            End If

            '背景音乐XJ\V4\V4\Sound\[121]
            If (IsDBNull(rd5("Q121"))) Then
                ' Q121 is a check-box flag even though the neighbouring Q122 to Q124 hold text, so
                ' T121 is checked only when Q121 is exactly "0".
                Me.T121.Checked = False
            Else
                If (rd5("Q121") = "0") Then
                    Me.T121.Checked = True
                Else
                    Me.T121.Checked = False
                End If
            End If


            '抽奖结果背景XJ\V4\V4\KJResult.jpg[122]
            If (IsDBNull(rd5("Q122"))) Then
                Me.T122.Text = ""
            Else
                Me.T122.Text = rd5("Q122")
            End If

            '抽奖结果个数背景XJ\V4\V4\KJResult1.jpg[123]
            If (IsDBNull(rd5("Q123"))) Then
                Me.T123.Text = ""
            Else
                Me.T123.Text = rd5("Q123")
            End If


            '更新历史XJ\V4\V4\BUpdate.txt[124]
            If (IsDBNull(rd5("Q124"))) Then
                Me.T124.Text = ""
            Else
                Me.T124.Text = rd5("Q124")
            End If


            '背景音乐info\V4\V4\Sound\[125]
            If (IsDBNull(rd5("Q125"))) Then
                Me.T125.Text = ""
            Else
                Me.T125.Text = rd5("Q125")
            End If

            '抽奖结果背景info\V4\V4\KJResult.jpg[126]
            If (IsDBNull(rd5("Q126"))) Then
                ' Q125 and Q126 are plain texts shown as stored.
                Me.T126.Text = ""
            Else
                Me.T126.Text = rd5("Q126")
            End If


            '自动删除表格[127]
            If (IsDBNull(rd5("Q127"))) Then
                ' T127 uses the usual flag rule: only "0" checks it.
                Me.T127.Checked = False
            Else
                If (rd5("Q127") = "0") Then
                    Me.T127.Checked = True
                Else
                    Me.T127.Checked = False
                End If
            End If

            '我的名单[128]
            If (IsDBNull(rd5("Q128"))) Then
                ' Q128 through Q132 are plain texts, each copied into its own box.
                Me.T128.Text = ""
            Else
                Me.T128.Text = rd5("Q128")
            End If

            '一等奖[129]
            If (IsDBNull(rd5("Q129"))) Then
                Me.T129.Text = ""
            Else
                Me.T129.Text = rd5("Q129")
            End If


            '二等奖[130]
            If (IsDBNull(rd5("Q130"))) Then
                Me.T130.Text = ""
            Else
                Me.T130.Text = rd5("Q130")
            End If


            '三等奖[131]
            If (IsDBNull(rd5("Q131"))) Then
                Me.T131.Text = ""
            Else
                Me.T131.Text = rd5("Q131")
            End If


            '四等奖[132]
            If (IsDBNull(rd5("Q132"))) Then
                Me.T132.Text = ""
            Else
                Me.T132.Text = rd5("Q132")
            End If


            '红包名单[133]
            If (IsDBNull(rd5("Q133"))) Then
                ' T133 is a flag between runs of text settings and is checked only for "0".
                Me.T133.Checked = False
            Else
                If (rd5("Q133") = "0") Then
                    Me.T133.Checked = True
                Else
                    Me.T133.Checked = False
                End If
            End If

            '微信[134]
            If (IsDBNull(rd5("Q134"))) Then
                ' Q134 to Q138 are plain texts copied into T134 to T138.
                Me.T134.Text = ""
            Else
                Me.T134.Text = rd5("Q134")
            End If


            '微信头像[135]
            If (IsDBNull(rd5("Q135"))) Then
                Me.T135.Text = ""
            Else
                Me.T135.Text = rd5("Q135")
            End If


            '红包金额[136]
            If (IsDBNull(rd5("Q136"))) Then
                Me.T136.Text = ""
            Else
                Me.T136.Text = rd5("Q136")
            End If

            '恭喜[137]
            If (IsDBNull(rd5("Q137"))) Then
                Me.T137.Text = ""
            Else
                Me.T137.Text = rd5("Q137")
            End If

            '获得[138]
            If (IsDBNull(rd5("Q138"))) Then
                Me.T138.Text = ""
            Else
                Me.T138.Text = rd5("Q138")
            End If


            '自动删除图片[76]
            If (IsDBNull(rd5("Q76"))) Then
                ' T76 is checked only when Q76 is "0".
                Me.T76.Checked = False
            Else
                If (rd5("Q76") = "0") Then
                    Me.T76.Checked = True
                Else
                    Me.T76.Checked = False
                End If
            End If


            '显示图片[141]
            If (IsDBNull(rd5("Q141"))) Then
                ' Q141, Q142 and Q143 reverse the usual flag rule. NULL or any value other than
                ' "1" checks the box, and only "1" unchecks it, so these three start checked when
                ' the column is missing.
                Me.T141.Checked = True
            Else
                If (rd5("Q141") = "1") Then
                    Me.T141.Checked = False
                Else
                    Me.T141.Checked = True
                End If
            End If


            '显示文件夹名称[142]
            If (IsDBNull(rd5("Q142"))) Then
                Me.T142.Checked = True
            Else
                If (rd5("Q142") = "1") Then
                    Me.T142.Checked = False
                Else
                    Me.T142.Checked = True
                End If
            End If

            '显示图片名称[143]
            If (IsDBNull(rd5("Q143"))) Then
                Me.T143.Checked = True
            Else
                If (rd5("Q143") = "1") Then
                    ' For example, Q143 = "0" leaves T143 checked here, whereas Q22 = "0" checks
                    ' T22 above for a different reason: Q143 is checked because it is not "1", Q22
                    ' because it equals "0".
                    Me.T143.Checked = False
                Else
                    Me.T143.Checked = True
                End If
            End If

            ' Q77 uses the same ten-field font format as Q21, but the colour and font go onto the
            ' T77 control.
            Try

                '点名姓名标题字体[77]
                If (IsDBNull(rd5("Q77"))) Then
                    ' A missing or blank Q77 resets T77 to black, bold, 42-point text.
                    T77.ForeColor = Color.Black
                    Me.T77.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    If (rd5("Q77") = "") Then
                        T77.ForeColor = Color.Black
                        Me.T77.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q77"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)


                        ' An invalid colour field stops the block here, before T77 changes in any
                        ' way.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T77.ForeColor = colorX

                        ' An unknown family name throws after T77's colour has already changed.
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)

                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源

                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位

                        ' T77's font changes only if every field up to this point converted
                        ' successfully.
                        Me.T77.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try


            '点名标题副题[78]
            If (IsDBNull(rd5("Q78"))) Then
                ' Q78 to Q81 are plain texts, each copied as stored into T78 to T81.
                Me.T78.Text = ""
            Else
                Me.T78.Text = rd5("Q78")
            End If

            '点名标题副题[79]
            If (IsDBNull(rd5("Q79"))) Then
                Me.T79.Text = ""
            Else
                Me.T79.Text = rd5("Q79")
            End If

            '保存时间[80]
            If (IsDBNull(rd5("Q80"))) Then
                Me.T80.Text = ""
            Else
                Me.T80.Text = rd5("Q80")
            End If

            '密码[81]
            If (IsDBNull(rd5("Q81"))) Then
                Me.T81.Text = ""
            Else
                Me.T81.Text = rd5("Q81")
            End If


            '天气城市[100]
            If (IsDBNull(rd5("Q100"))) Then
                Me.T100.Text = ""
            Else
                Me.T100.Text = rd5("Q100")
            End If

            '其他城市天气[101]
            If (IsDBNull(rd5("Q101"))) Then
                Me.T101.Text = ""
            Else
                Me.T101.Text = rd5("Q101")
            End If

            '循环运行[102]
            If (IsDBNull(rd5("Q102"))) Then
                ' Q102 defaults to 200 when NULL or empty. Like the other numeric settings, it
                ' must fit T102's range.
                Me.T102.Value = 200
            Else
                If (rd5("Q102") = "") Then
                    Me.T102.Value = 200
                Else
                    Me.T102.Value = CInt(rd5("Q102"))
                End If
            End If


            '满屏显示[82]
            If (IsDBNull(rd5("Q82"))) Then
                ' T82 is checked only when Q82 is "0".
                Me.T82.Checked = False
            Else
                If (rd5("Q82") = "0") Then
                    Me.T82.Checked = True
                Else
                    Me.T82.Checked = False
                End If
            End If

            ' Q83 uses the same font format, but its NULL and empty default is 20 points, not the
            ' 42 used by every other font setting in this method.
            Try

                '任务小红旗字体[83]
                If (IsDBNull(rd5("Q83"))) Then
                    ' Default for T83: black, bold, 20 points.
                    T83.ForeColor = Color.Black
                    Me.T83.Font = New System.Drawing.Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q83") = "") Then
                        T83.ForeColor = Color.Black
                        Me.T83.Font = New System.Drawing.Font("宋体", 20, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        ' Splitting and field order are the same as in the other font blocks, so a
                        ' string copied from Q21 would work here too.
                        T025 = Split(rd5("Q83"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)


                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T83.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)

                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源

                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位

                        ' Replacing T83's font is the last step, so any earlier conversion failure
                        ' keeps the old font.
                        Me.T83.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try

            '任务标题[86]
            If (IsDBNull(rd5("Q86"))) Then
                ' Q86 and Q87 are plain texts shown in T86 and T87.
                Me.T86.Text = ""
            Else
                Me.T86.Text = rd5("Q86")
            End If

            '任务内容[87]
            If (IsDBNull(rd5("Q87"))) Then
                Me.T87.Text = ""
            Else
                Me.T87.Text = rd5("Q87")
            End If


            '声光效果[46]
            If (IsDBNull(rd5("Q46"))) Then
                ' T46 is checked only when Q46 is "0".
                Me.T46.Checked = False
            Else
                If (rd5("Q46") = "0") Then
                    Me.T46.Checked = True
                Else
                    Me.T46.Checked = False
                End If
            End If

            '图片名称1[47]
            If (IsDBNull(rd5("Q47"))) Then
                Me.T47.Text = ""
            Else
                Me.T47.Text = rd5("Q47")
            End If

            '图片名称2[48]
            If (IsDBNull(rd5("Q48"))) Then
                Me.T48.Text = ""
            Else
                Me.T48.Text = rd5("Q48")
            End If

            '图片名称3[49]
            If (IsDBNull(rd5("Q49"))) Then
                Me.T49.Text = ""
            Else
                Me.T49.Text = rd5("Q49")
            End If

            '网址在线[98]
            If (IsDBNull(rd5("Q98"))) Then
                ' Q98 and Q45 are shown as stored, with no format checks.
                Me.T98.Text = ""
            Else
                Me.T98.Text = rd5("Q98")
            End If

            '本期奖品[45]
            If (IsDBNull(rd5("Q45"))) Then
                Me.T45.Text = ""
            Else
                Me.T45.Text = rd5("Q45")
            End If


            ' Q32 is parsed with the same font format and applied to T32's colour and font.
            Try

                '本期奖品字体[32]
                If (IsDBNull(rd5("Q32"))) Then
                    ' NULL Q32 gives T32 the black, bold, 42-point default.
                    T32.ForeColor = Color.Black
                    Me.T32.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    If (rd5("Q32") = "") Then
                        T32.ForeColor = Color.Black
                        Me.T32.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        ' At least ten fields are needed; a shorter Q32 throws on the first
                        ' missing index, and T32 stays unchanged.
                        T025 = Split(rd5("Q32"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)


                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T32.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)

                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源

                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位

                        ' Only reached when all ten fields convert; T32 then shows the stored
                        ' colour and font together.
                        Me.T32.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try

            '本期标语[33]
            If (IsDBNull(rd5("Q33"))) Then
                Me.T33.Text = ""
            Else
                Me.T33.Text = rd5("Q33")
            End If


            '本期数量[27]
            If (IsDBNull(rd5("Q27"))) Then
                ' Q33, Q27 and Q50 are plain texts; Q27 and Q50 are not checked for being numbers.
                Me.T27.Text = ""
            Else
                Me.T27.Text = rd5("Q27")
            End If

            '一等奖数量[50]
            If (IsDBNull(rd5("Q50"))) Then
                Me.T50.Text = ""
            Else
                Me.T50.Text = rd5("Q50")
            End If


            ' Q51 uses the same font format, applied to T51.
            Try


                '一等奖字体[51]
                If (IsDBNull(rd5("Q51"))) Then
                    ' The NULL and empty defaults for T51 are black, bold, 42 points.
                    T51.ForeColor = Color.Black
                    Me.T51.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q51") = "") Then
                        T51.ForeColor = Color.Black
                        Me.T51.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q51"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)


                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T51.ForeColor = colorX
                        ' T51 keeps its new colour even if this family lookup fails.
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If

                        Dim fontSize2 As Single = dx6
                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位

                        ' T51's font is replaced only at this final step.
                        Me.T51.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try

            '结果标题[70]
            If (IsDBNull(rd5("Q70"))) Then
                ' Q70, Q71 and Q67 are plain texts.
                Me.T70.Text = ""
            Else
                Me.T70.Text = rd5("Q70")
            End If

            '结果副题[71]
            If (IsDBNull(rd5("Q71"))) Then
                Me.T71.Text = ""
            Else
                Me.T71.Text = rd5("Q71")
            End If

            '名字连接字符[67]
            If (IsDBNull(rd5("Q67"))) Then
                ' T67 receives the stored text verbatim, including any leading or trailing spaces.
                Me.T67.Text = ""
            Else
                Me.T67.Text = rd5("Q67")
            End If

            ' Q72 uses the same font format, applied to T72.
            Try

                '结果标题字体[72]
                If (IsDBNull(rd5("Q72"))) Then
                    T72.ForeColor = Color.Black
                    Me.T72.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    If (rd5("Q72") = "") Then
                        T72.ForeColor = Color.Black
                        Me.T72.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q72"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' The colour parse comes first; when it fails, T72 keeps both its colour
                        ' and its font.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T72.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' T72 gets the new font only when every field converted.
                        Me.T72.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)

                    End If

                End If
            Catch ex As Exception
            End Try


            '结果副题[68]
            If (IsDBNull(rd5("Q68"))) Then
                Me.T68.Text = ""
            Else
                Me.T68.Text = rd5("Q68")
            End If

            '结果多少[69]
            If (IsDBNull(rd5("Q69"))) Then
                ' Q68, Q69 and Q9 are plain texts copied as stored.
                Me.T69.Text = ""
            Else
                Me.T69.Text = rd5("Q69")
            End If

            '名字连接[9]
            If (IsDBNull(rd5("Q9"))) Then
                Me.T9.Text = ""
            Else
                Me.T9.Text = rd5("Q9")
            End If

            ' Q10 uses the same font format, applied to T10.
            Try

                '名字连接字体[10]
                If (IsDBNull(rd5("Q10"))) Then
                    T10.ForeColor = Color.Black
                    Me.T10.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                Else
                    If (rd5("Q10") = "") Then
                        T10.ForeColor = Color.Black
                        Me.T10.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q10"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' An invalid colour in the first field stops the block with T10 untouched.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T10.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' T10's font is replaced only after all ten fields have converted.
                        Me.T10.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If

                End If
            Catch ex As Exception
            End Try

            '恭喜祝贺[11]
            If (IsDBNull(rd5("Q11"))) Then
                ' Q11 and Q12 are plain texts.
                Me.T11.Text = ""
            Else
                Me.T11.Text = rd5("Q11")
            End If

            '恭喜祝贺描述[12]
            If (IsDBNull(rd5("Q12"))) Then
                Me.T12.Text = ""
            Else
                Me.T12.Text = rd5("Q12")
            End If

            '抽奖结果播报[93]
            If (IsDBNull(rd5("Q93"))) Then
                ' Q93, Q94 and Q63 are flags: each box is checked only when its column is "0".
                Me.T93.Checked = False
            Else
                If (rd5("Q93") = "0") Then
                    Me.T93.Checked = True
                Else
                    Me.T93.Checked = False
                End If
            End If

            '每个人姓名播报[94]
            If (IsDBNull(rd5("Q94"))) Then
                Me.T94.Checked = False
            Else
                If (rd5("Q94") = "0") Then
                    Me.T94.Checked = True
                Else
                    Me.T94.Checked = False
                End If
            End If

            '播报前先播一段音乐语音[63]
            If (IsDBNull(rd5("Q63"))) Then
                Me.T63.Checked = False
            Else
                If (rd5("Q63") = "0") Then
                    Me.T63.Checked = True
                Else
                    Me.T63.Checked = False
                End If
            End If

            ' Q64 uses the same font format, applied to T64.
            Try

                '播报前先播一段字体[64]
                If (IsDBNull(rd5("Q64"))) Then
                    T64.ForeColor = Color.Black
                    Me.T64.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q64") = "") Then
                        T64.ForeColor = Color.Black
                        Me.T64.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q64"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' Once this colour parse succeeds, T64's colour changes even if a later
                        ' field fails.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T64.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' The final font assignment for T64 happens only when every earlier step
                        ' succeeds.
                        Me.T64.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If

                End If
            Catch ex As Exception
            End Try

            '恭喜广播名单[65]
            If (IsDBNull(rd5("Q65"))) Then
                ' Q65, Q66 and Q53 to Q56 are plain texts, each defaulting to empty.
                Me.T65.Text = ""
            Else
                Me.T65.Text = rd5("Q65")
            End If

            '备用文件夹[66]
            If (IsDBNull(rd5("Q66"))) Then
                Me.T66.Text = ""
            Else
                Me.T66.Text = rd5("Q66")
            End If

            '展示文件夹1[53]
            If (IsDBNull(rd5("Q53"))) Then
                ' T53 to T56 are filled one by one from Q53 to Q56, with the same NULL-to-empty
                ' rule.
                Me.T53.Text = ""
            Else
                Me.T53.Text = rd5("Q53")
            End If

            '展示文件夹2[54]
            If (IsDBNull(rd5("Q54"))) Then
                Me.T54.Text = ""
            Else
                Me.T54.Text = rd5("Q54")
            End If
            '展示文件夹3[55]
            If (IsDBNull(rd5("Q55"))) Then
                Me.T55.Text = ""
            Else
                Me.T55.Text = rd5("Q55")
            End If
            '展示文件夹4[56]
            If (IsDBNull(rd5("Q56"))) Then
                Me.T56.Text = ""
            Else
                Me.T56.Text = rd5("Q56")
            End If

            '展示文件夹影响[52]
            If (IsDBNull(rd5("Q52"))) Then
                ' Q52 defaults to 600 when NULL or empty, the largest fallback among the numeric
                ' settings in this method.
                Me.T52.Value = 600
            Else
                If (rd5("Q52") = "") Then
                    Me.T52.Value = 600
                Else
                    Me.T52.Value = CInt(rd5("Q52"))
                End If
            End If


            '抽奖状态[91]
            'LZhuangTai JXEdit
            If (IsDBNull(rd5("Q91"))) Then
                ' Q91 drives both the status label and the shared JXEdit flag. NULL, empty and
                ' "-1" all mean not started, and "-2" means finished; all of these set JXEdit to
                ' True. Only an in-progress value sets JXEdit to False.
                Me.LZhuangTai.Text = "The draw has not yet begun."
                JXEdit = True
            Else
                ' An empty Q91 is handled exactly like NULL.
                If (rd5("Q91") = "") Then

                    Me.LZhuangTai.Text = "The draw has not yet begun."
                    JXEdit = True
                Else
                    ' "-1" is the third value that means not started.
                    If (rd5("Q91") = "-1") Then
                        Me.LZhuangTai.Text = "The draw has not yet begun."
                        JXEdit = True
                    Else
                        If (rd5("Q91") = "-2") Then
                            ' The finished text puts Q90 in square brackets. For example, Q90 =
                            ' "X" gives "[X]The draw is over.".
                            Me.LZhuangTai.Text = "[" & rd5("Q90") & "]The draw is over."
                            JXEdit = True
                        Else
                            ' Any other Q91 is used as an index into ListBox1.Items, so it must
                            ' convert to a whole number from 0 to Items.Count - 1. For example,
                            ' Q90 = "X", Q91 = "1" with second item "B" and Q92 = "5" gives
                            ' "[X]The draw is going on,【B】Has been extracted5.". An index outside
                            ' the list throws, and no Try surrounds this line.
                            Me.LZhuangTai.Text = "[" & rd5("Q90") & "]The draw is going on,【" & ListBox1.Items(rd5("Q91")) & "】Has been extracted" & rd5("Q92") & "."
                            ' This is the only path that sets JXEdit to False, which happens only
                            ' while a draw is in progress.
                            JXEdit = False
                        End If

                    End If

                End If

            End If

            ' Q103 uses the same font format, applied to T103.
            Try
                '提示说明字体[103]
                If (IsDBNull(rd5("Q103"))) Then
                    T103.ForeColor = Color.Black
                    Me.T103.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q103") = "") Then
                        T103.ForeColor = Color.Black
                        Me.T103.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q103"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' If this colour parse fails, T103 is left completely as it was.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T103.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' T103 receives the new font only when every field converts.
                        Me.T103.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If

                End If
            Catch ex As Exception
            End Try

            '显示图片[105]
            If (IsDBNull(rd5("Q105"))) Then
                ' T105 is checked only when Q105 is "0".
                Me.T105.Checked = False
            Else
                If (rd5("Q105") = "0") Then
                    Me.T105.Checked = True
                Else
                    Me.T105.Checked = False
                End If
            End If
            '数据[106]
            If (IsDBNull(rd5("Q106"))) Then
                Me.T106.Text = ""
            Else
                Me.T106.Text = rd5("Q106")
            End If
            '名称[107]
            If (IsDBNull(rd5("Q107"))) Then
                Me.T107.Text = ""
            Else
                Me.T107.Text = rd5("Q107")
            End If

            '前坐标[108]
            If (IsDBNull(rd5("Q108"))) Then
                ' Q108 and Q109 are shown as plain strings; no numeric parsing happens here.
                Me.T108.Text = ""
            Else
                Me.T108.Text = rd5("Q108")
            End If
            '后坐标[109]
            If (IsDBNull(rd5("Q109"))) Then
                Me.T109.Text = ""
            Else
                Me.T109.Text = rd5("Q109")
            End If

            ' Q110 uses the same font format, applied to T110.
            Try

                '英文字体[110]
                If (IsDBNull(rd5("Q110"))) Then
                    T110.ForeColor = Color.Black
                    Me.T110.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q110") = "") Then
                        T110.ForeColor = Color.Black
                        Me.T110.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        T025 = Split(rd5("Q110"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        ' As in the other font blocks, the colour is applied before the family and
                        ' size are converted.
                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T110.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' A failure before this line leaves T110 with its previous font.
                        Me.T110.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If

                End If
            Catch ex As Exception
            End Try

            '图片1标题[111]
            If (IsDBNull(rd5("Q111"))) Then
                Me.T111.Text = ""
            Else
                Me.T111.Text = rd5("Q111")
            End If

            '图片1值1[112]
            If (IsDBNull(rd5("Q112"))) Then
                ' Q111 to Q113 are plain texts copied into T111 to T113.
                Me.T112.Text = ""
            Else
                Me.T112.Text = rd5("Q112")
            End If

            '图片1值2[113]
            If (IsDBNull(rd5("Q113"))) Then
                Me.T113.Text = ""
            Else
                Me.T113.Text = rd5("Q113")
            End If

            ' Q114 sits between plain text settings, but it is parsed as a font string, and its
            ' result changes T114's colour and font, not its text.
            Try

                '图片1值3[114]
                If (IsDBNull(rd5("Q114"))) Then
                    T114.ForeColor = Color.Black
                    Me.T114.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)

                Else
                    If (rd5("Q114") = "") Then
                        T114.ForeColor = Color.Black
                        Me.T114.Font = New System.Drawing.Font("宋体", 42, FontStyle.Bold, GraphicsUnit.Point, 134)
                    Else


                        Dim T025 As Array
                        ' A Q114 with fewer than ten fields throws on the first missing index, and
                        ' T114 keeps its previous look.
                        T025 = Split(rd5("Q114"), ",")

                        Dim rs6, ys6, dx6, ts6, tj6, xh6, ys1 As String
                        rs6 = T025(0)
                        ys6 = T025(1)
                        dx6 = T025(2)
                        ts6 = T025(3)
                        tj6 = T025(4)
                        xh6 = T025(5)
                        ys1 = T025(6)

                        Dim rs7, ys7, dx7 As String
                        rs7 = T025(7)
                        ys7 = T025(8)
                        dx7 = T025(9)

                        Dim colorX As Color = ColorTranslator.FromHtml(rs6)

                        '新建颜色资源

                        Me.T114.ForeColor = colorX
                        Dim myFontFamily As FontFamily = New System.Drawing.FontFamily(ys6)
                        Dim myFontStyle As FontStyle
                        myFontStyle = FontStyle.Regular
                        If (ys1 = 1) Then '是否加粗
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Bold
                        End If
                        If (rs7 = 1) Then '是否倾斜
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Italic
                        End If
                        If (ys7 = 1) Then '是否下划线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Underline
                        End If
                        If (dx7 = 1) Then '是否删除线
                            myFontStyle = myFontStyle Or System.Drawing.FontStyle.Strikeout
                        End If
                        Dim fontSize2 As Single = dx6

                        ' 设置字体新建字体资源
                        Dim myGraphicsUnit2 As System.Drawing.GraphicsUnit = ts6 '设置字体单位
                        ' T114's font changes only after all ten fields have converted.
                        Me.T114.Font = New Font(myFontFamily, fontSize2, myFontStyle, myGraphicsUnit2, tj6, xh6)
                    End If

                End If
            Catch ex As Exception
            End Try

            '图片2标题[115]
            If (IsDBNull(rd5("Q115"))) Then
                Me.T115.Text = ""
            Else
                Me.T115.Text = rd5("Q115")
            End If

            '图片2值1[116]
            If (IsDBNull(rd5("Q116"))) Then
                ' Q115 and Q116 are plain texts.
                Me.T116.Text = ""
            Else
                Me.T116.Text = rd5("Q116")
            End If

            '红包动画[117]
            If (IsDBNull(rd5("Q117"))) Then
                ' T117 is checked only when Q117 is "0".
                Me.T117.Checked = False
            Else
                If (rd5("Q117") = "0") Then
                    Me.T117.Checked = True
                Else
                    Me.T117.Checked = False
                End If
            End If

            '祝福诗词[118]
            If (IsDBNull(rd5("Q118"))) Then
                ' Q118 is the last setting read, and it follows the same flag rule as the others.
                Me.T118.Checked = False
            Else
                If (rd5("Q118") = "0") Then
                    Me.T118.Checked = True
                Else
                    Me.T118.Checked = False
                End If
            End If


        End If
        ' The reader is closed before the connection, which releases the command's hold on cn3 so
        ' the connection can then be closed.
        rd5.Close()
        cn3.Close()
        ' Clearing the local reference after Close leaves nothing in this method holding the
        ' connection object.
        cn3 = Nothing

    End Sub

End Class
