Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one long-lived UI thread with a message loop, as the program runs, so that the
''' forms' default instances and timers live on one thread. Every message box that opens is answered
''' from here (the next queued answer, else OK) and its text is kept in Messages.
''' </summary>
Public Class Ui
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    Private Shared host As Control

    Shared Sub New()
        Dim ready As New ManualResetEvent(False)
        Dim made As Control = Nothing
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    made = New Control()
                                    Dim handle As IntPtr = made.Handle
                                    Dim answerer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler answerer.Tick, AddressOf AnswerMessageBoxes
                                    answerer.Start()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ready.Set()
                                If failure Is Nothing Then Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then Throw New InvalidOperationException("No window can be made (is there a display?)", failure)
        host = made
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            host.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
                                                            t.Join()
                                                        End Sub
    End Sub

    ''' <summary>
    ''' Runs body on the UI thread, after closing every form and starting the database and the
    ''' draw's state files anew, as on a first start.
    ''' </summary>
    Public Shared Sub Run(ByVal body As Action)
        Dim err As Exception = Nothing
        host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Fresh()
                                              body()
                                          Catch ex As Exception
                                              err = ex
                                          End Try
                                      End Sub))
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private Shared Sub Fresh()
        Dim forms As Object = Lottery.My.MyProject.Forms
        For Each p As PropertyInfo In forms.GetType().GetProperties()
            If GetType(Form).IsAssignableFrom(p.PropertyType) AndAlso p.CanWrite Then p.SetValue(forms, Nothing)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Messages.Clear()
        Answers.Clear()
        Dim dir As String = Application.StartupPath
        File.Delete(Path.Combine(dir, "db.mdb"))
        For Each f As String In Directory.GetFiles(Path.Combine(dir, "shuju"))
            If Path.GetFileName(f) <> "hao.txt" Then File.Delete(f)
        Next
    End Sub

    Private Shared Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>A click on the control, through its Click event as a user's click raises it.</summary>
    Public Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Lets the message loop run for the given time, so that timers tick and windows show.</summary>
    Public Shared Sub Wait(ByVal milliseconds As Integer)
        Dim stopAt As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < stopAt
    End Sub

    ''' <summary>The first value that a query on the program's database gives, or Nothing.</summary>
    Public Shared Function Scalar(ByVal sql As String) As Object
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Application.StartupPath, "db.mdb"))
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
