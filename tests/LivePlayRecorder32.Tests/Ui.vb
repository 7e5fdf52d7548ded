Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test's body on one UI thread with a message loop, as the program runs, since the
''' program's forms (My.Forms) belong to the thread that made them.
''' </summary>
Public Module Ui
    Private ReadOnly Ready As New ManualResetEvent(False)
    Private Host As Form
    Private ReadOnly Pending As New List(Of System.Windows.Forms.Timer)
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public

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

    ''' <summary>Runs the body on the UI thread; answers it left waiting and dialogs it left open end with it.</summary>
    Public Sub Run(ByVal body As Action)
        Start()
        Host.Invoke(Sub()
                        Try
                            body()
                        Finally
                            For Each timer In Pending
                                timer.Dispose()
                            Next
                            Pending.Clear()
                            For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                dialog.Close()
                            Next
                        End Try
                    End Sub)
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

    Public Sub Pump(ByVal seconds As Double)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        WaitFor(Function() DateTime.Now > deadline, seconds + 1)
    End Sub

    ''' <summary>Runs the action on the next modal window (a dialog or a message box) once it shows.</summary>
    Public Sub Answer(ByVal action As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        Pending.Add(timer)
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Exit Sub
                                   timer.Dispose()
                                   Pending.Remove(timer)
                                   action(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with OK; the function gives back its text.</summary>
    Public Function AnswerMessage() As Func(Of String)
        Dim text As String = Nothing
        Answer(Sub(box)
                   text = String.Join(" ", box.GetType().GetFields(Hidden).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(box))))
                   box.Close()
               End Sub)
        Return Function() text
    End Function

    ''' <summary>Answers the next Yes/No message box with Yes.</summary>
    Public Sub AnswerYes()
        Answer(Sub(box) box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
    End Sub

    ''' <summary>Picks a file in Mono's open or save dialog.</summary>
    Public Sub ChooseFile(ByVal dialog As Form, ByVal file As String)
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>Raises a control's event the way a user's action does, through its On... method.</summary>
    Public Sub Fire(ByVal control As Object, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, Hidden, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    Public Function Mouse(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ''' <summary>Calls one of the program's private routines (on a type for a module's).</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal method As String, ParamArray args() As Object) As Object
        Dim type As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Return type.GetMethod(method, Hidden).Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

    ''' <summary>
    ''' The main window as the program shows it, loaded once and shared by the tests. Its
    ''' first-start help is left to the start test.
    ''' </summary>
    Public Function MainWindow(Optional ByVal firstStartHelp As Boolean = False) As Global.LivePlayRecorder32.MainForm
        Dim form = Global.LivePlayRecorder32.My.MyProject.Forms.MainForm
        If Not form.Visible Then
            ' A new main window stands for a new start of the program: the format dialog, whose
            ' hidden lists each start fills, starts afresh too.
            Global.LivePlayRecorder32.My.MyProject.Forms.Rec_FormatForm = Nothing
            form.Show()
            If Not firstStartHelp Then form.TimerShowHelp.Enabled = False
            Application.DoEvents()
        End If
        Return form
    End Function
End Module
