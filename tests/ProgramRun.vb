Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Starts the program as its Sub Main does (a new My.MyApplication, whose Run creates Form1), with a fresh
''' empty home for the trial files. Every start runs on one window thread shared by all tests, as Mono's
''' Windows Forms posts Application.Exit to the thread that made its first window. A timer there closes
''' each message box and file dialog as it appears and keeps what the box said, so no test waits for a
''' person.
''' </summary>
Public Class ProgramRun
    Private Shared ReadOnly starts As New BlockingCollection(Of Action)
    Private Shared windowThread As Thread

    Public ReadOnly Home As String
    ' The file name that the save dialog is given.
    Public SaveAs As String
    Public Window As Form1
    Private ReadOnly shown As New List(Of String)
    Private ReadOnly seen As New List(Of Form)
    Private ReadOnly done As New ManualResetEvent(False)

    ' A later start of the program is given the home of an earlier one.
    Public Sub New(Optional ByVal home As String = Nothing)
        Me.Home = If(home, IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
        IO.Directory.CreateDirectory(Me.Home)
    End Sub

    Public Sub Start()
        If windowThread Is Nothing Then
            windowThread = New Thread(Sub()
                                          For Each run As Action In starts.GetConsumingEnumerable()
                                              run()
                                          Next
                                      End Sub)
            windowThread.IsBackground = True
            windowThread.SetApartmentState(ApartmentState.STA)
            windowThread.Start()
        End If
        starts.Add(AddressOf RunProgram)
    End Sub

    Private Sub RunProgram()
        Application.DoEvents() ' drops a quit that an earlier start left in the queue
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Home)
        Dim timer As New Windows.Forms.Timer With {.Interval = 10}
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
        Try
            Call New Global.HardwareScanner_1.My.MyApplication().Run(New String() {})
        Finally
            timer.Dispose()
            ' Mono's libgdiplus may crash when the finalizer frees a font while a window draws: this run's
            ' forms and fonts go now, while nothing draws.
            Global.HardwareScanner_1.My.MyProject.Forms.Form1 = Nothing
            Global.HardwareScanner_1.My.MyProject.Forms.About = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            done.Set()
        End Try
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If TypeOf form Is Form1 AndAlso Not seen.Contains(form) Then
                    AddHandler form.Shown, Sub() Window = DirectCast(form, Form1)
                    seen.Add(form)
                ElseIf form.Visible AndAlso form.IsHandleCreated Then
                    Select Case form.GetType().Name
                        Case "MessageBoxForm"
                            ' Closed again at each tick while it stays: with the scan thread's box open too, Mono may drop a close.
                            form.BeginInvoke(New MethodInvoker(AddressOf form.Close))
                            If Not seen.Contains(form) Then
                                SyncLock shown
                                    shown.Add(CStr(form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)))
                                End SyncLock
                                seen.Add(form)
                            End If
                        Case "DialogForm"
                            ' The save dialog: type SaveAs as the file name and press Save. Its form serves each save.
                            If seen.Contains(form) Then Continue For
                            AddHandler form.VisibleChanged, Sub() seen.Remove(form)
                            Dim controls As Control() = form.Controls.Cast(Of Control).ToArray()
                            Dim label As Control = controls.First(Function(c) c.Text = "File name:")
                            controls.OfType(Of ComboBox).OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First().Text = SaveAs
                            form.BeginInvoke(New MethodInvoker(AddressOf controls.OfType(Of Button).First(Function(c) c.Text = "Save").PerformClick))
                            seen.Add(form)
                    End Select
                End If
            Next
        Catch ex As Exception
            ' The scan thread's own message box changed the list or is not ready yet: look again at the next tick.
        End Try
    End Sub

    ''' <summary>What the message boxes said so far, in order.</summary>
    Public Function Messages() As String()
        SyncLock shown
            Return shown.ToArray()
        End SyncLock
    End Function

    ''' <summary>Waits until the main window is shown, after the trial check.</summary>
    Public Function WaitForWindow() As Form1
        WaitFor(Function() Window IsNot Nothing OrElse done.WaitOne(0))
        Return Window
    End Function

    ''' <summary>Runs a step on the window's own thread, as a click there would.</summary>
    Public Sub [Do](ByVal steps As Action)
        Window.Invoke(steps)
    End Sub

    ''' <summary>The program's scan thread, to see that a stop really ended it.</summary>
    Public Function ScanThread() As Thread
        Return CType(GetType(Form1).GetField("ThreadTest", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), Thread)
    End Function

    ''' <summary>Whether the program ended, waiting for it at most the given time.</summary>
    Public Function Ended(Optional ByVal seconds As Integer = 20) As Boolean
        Return done.WaitOne(seconds * 1000)
    End Function

    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>Ends a program a test left running, and removes its home.</summary>
    Public Sub Finish()
        If Window IsNot Nothing AndAlso Window.IsHandleCreated AndAlso Not Ended(0) Then Window.BeginInvoke(New MethodInvoker(AddressOf Application.Exit))
        Ended()
        Try
            IO.Directory.Delete(Home, True)
        Catch ex As IO.IOException
        End Try
    End Sub
End Class
