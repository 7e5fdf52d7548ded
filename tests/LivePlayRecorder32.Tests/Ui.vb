Imports System.Threading

''' <summary>
''' Runs each test's body on one UI thread with a message loop, as the program runs, since the
''' program's forms (My.Forms) belong to the thread that made them.
''' </summary>
Public Module Ui
    Private ReadOnly Ready As New ManualResetEvent(False)
    Private Host As Form

    Private Sub Start()
        If Host IsNot Nothing Then Exit Sub
        Dim thread As New Thread(Sub()
                                     Host = New Form With {.ShowInTaskbar = False}
                                     Dim unused = Host.Handle
                                     Ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Ready.WaitOne()
    End Sub

    Public Sub Run(ByVal body As Action)
        Start()
        Host.Invoke(body)
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the time-out.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > deadline Then Throw New TimeoutException("condition not met in time")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The main window as the program shows it, loaded once and shared by the tests.</summary>
    Public Function MainWindow() As Global.LivePlayRecorder32.MainForm
        Dim form = Global.LivePlayRecorder32.My.MyProject.Forms.MainForm
        If Not form.Visible Then
            form.Show()
            Application.DoEvents()
        End If
        Return form
    End Function
End Module
