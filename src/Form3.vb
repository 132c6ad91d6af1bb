' A Windows Forms window whose closing handler either refuses to close or disposes the images it
' shows, plus two functions that turn a string into text and back. On closing, the background
' images of the form, PanelButton, LJPImg and PLogo are released, then the PictureBox children of
' Panel1 and their images through IsJXTextDispose. The closing handler reads ChouJiangKaiGuan from
' an imported module and the visibility of Panel10. JiaMi writes the UTF-8 bytes of a string as
' decimal numbers joined by underscores, and JieMi reads that format back, so text passed through
' JiaMi then JieMi comes back unchanged.
Imports Microsoft.Win32
Imports System.Drawing.Image
Imports Lottery.Module1
Imports Lottery.Form1
Imports System.Threading
Imports Lottery.Form4
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Imports System
Imports System.Text
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LJXName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LZhuangTai As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LPaoMaDeng As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LJPName As System.Windows.Forms.Label
    Friend WithEvents LJPImg As System.Windows.Forms.Panel
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TJ18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents MRight As System.Windows.Forms.Label
    Friend WithEvents PLogo As System.Windows.Forms.Panel
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripMenuItemCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemMainAuto As System.Windows.Forms.ToolStripMenuItem

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds WS_EX_COMPOSITED on top of the base styles, so the styles the base class sets are
            ' kept. WS_EX_LAYERED is not set: a layered window is not drawn until its layered
            ' attributes are applied.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property
    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused only when ChouJiangKaiGuan is False and Panel10 is hidden; both other
        ' cases run the same release steps as the Else branch below.
        If ChouJiangKaiGuan = False Then
            If Panel10.Visible = False Then
                MsgBox("The draw is going on, please stop after the closure.")
                e.Cancel = True
            Else
                ' Each release has its own Try, so a Nothing image raises a NullReferenceException
                ' that is swallowed without skipping the remaining releases.
                Try
                    Me.BackgroundImage.Dispose()
                Catch ex As Exception
                End Try
                Try
                    PanelButton.BackgroundImage.Dispose()
                Catch ex As Exception

                End Try
                Try
                    LJPImg.BackgroundImage.Dispose()
                Catch ex As Exception

                End Try
                Try
                    PLogo.BackgroundImage.Dispose()
                Catch ex As Exception

                End Try
                Try
                    IsJXTextDispose(Panel1.Controls)
                Catch ex As Exception

                End Try
                ' Runs after every release has been attempted, so the memory of the disposed
                ' images can be reclaimed.
                GC.Collect()
            End If
        Else
            Try
                Me.BackgroundImage.Dispose()
            Catch ex As Exception

            End Try
            Try
                PanelButton.BackgroundImage.Dispose()
            Catch ex As Exception

            End Try

            Try
                LJPImg.BackgroundImage.Dispose()
            Catch ex As Exception

            End Try

            Try
                PLogo.BackgroundImage.Dispose()
            Catch ex As Exception

            End Try

            Try
                IsJXTextDispose(Panel1.Controls)
            Catch ex As Exception

            End Try

            GC.Collect()
        End If
    End Sub
    ''' <summary>
    ''' Only direct children of the collection are checked, not controls nested inside them. Each
    ''' PictureBox has its image disposed before the control itself. The loop runs over a copy, since
    ''' a disposed control leaves the collection. An exception stops the loop, and the caller
    ''' swallows it.
    ''' </summary>
    Public Sub IsJXTextDispose(ByVal objs As Control.ControlCollection)
        For Each var As Control In New ArrayList(objs)
            If TypeOf (var) Is PictureBox Then
                CType(var, PictureBox).Image.Dispose()
                var.Dispose()
            End If
        Next
    End Sub
    ''' <summary>
    ''' The result is typed Object because no return type is declared.
    ''' </summary>
    Public Function JiaMi(ByVal JM As String)
        Dim tB() As Byte, i%, MID1$
        MID1 = ""
        Try
            ' Multi-byte characters give several numbers; for example "é" becomes the bytes 195
            ' and 169, written as "195_169".
            tB = System.Text.Encoding.UTF8.GetBytes(JM)
            For i = 0 To UBound(tB)
                ' Every byte is followed by an underscore, so "AB" builds "65_66_" here.
                MID1$ = MID1 & tB(i) & "_"
            Next
            ' Drops the final underscore: "65_66_" becomes "65_66". For an empty input the byte
            ' array is empty, Left gets a length of -1 and throws, and the catch leaves the result
            ' as "".
            MID1$ = Strings.Left(MID1, Len(MID1) - 1)
        Catch ex As Exception
        End Try
        Return MID1
    End Function
    Public Function JieMi(ByVal JM As String)
        Dim i%, MID1$
        Try
            Dim T() As String
            Dim Buffer1() As Byte
            ' Set before any step that can fail, so every caught exception returns "" instead of a
            ' partial result.
            MID1 = ""
            ' Splitting "65_66" gives {"65", "66"}, and the buffer is sized to that count with
            ' UBound.
            T = Split(JM, "_")
            ReDim Preserve Buffer1(UBound(T))
            For i = 0 To UBound(T)
                ' Each part must be a whole number from 0 to 255; text such as "abc" or "300"
                ' throws, and the function returns "".
                Buffer1(i) = CByte(T(i))
            Next
            ' "65_66" decodes to "AB". Byte runs that are not valid UTF-8 do not throw here; the
            ' decoder inserts replacement characters, so only JiaMi output is sure to come back as
            ' the text it started from.
            MID1 = System.Text.Encoding.UTF8.GetString(Buffer1)
        Catch ex As Exception

        End Try
        Return MID1$
    End Function
End Class
