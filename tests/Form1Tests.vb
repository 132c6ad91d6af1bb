Imports Lottery

''' <summary>The main window (Form1) and the password prompt (Form4), from the program's start.</summary>
Public Class Form1Tests
    Private Shared ReadOnly Property Forms As Object
        Get
            Return Lottery.My.MyProject.Forms
        End Get
    End Property

    <Fact>
    Public Sub StartsInTrialMode()
        Ui.Run(Sub()
                   Dim f1 As Form1 = Forms.Form1
                   f1.Show()
                   Assert.Contains("trial version", f1.Text)
                   Assert.Contains("trial version", Ui.Messages.Single())
                   Assert.True(f1.Button3.Visible)
                   Assert.Equal("Start draw", f1.Button2.Text)
               End Sub)
    End Sub
End Class
