Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the editor as a user would: raises the events that a control raises, and answers the
''' modal windows (message boxes and dialogs) that open meanwhile from a Windows Forms Timer.
''' </summary>
Friend Module Driver

    Const ANY As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Private ReadOnly m_WindowWork As New Concurrent.BlockingCollection(Of Action)()
    Private ReadOnly m_WindowThread As Thread = StartWindowThread()

    Private Function StartWindowThread() As Thread
        Dim t As New Thread(Sub()
                                For Each work As Action In m_WindowWork.GetConsumingEnumerable()
                                    work()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs action on the one thread that makes and drives every window of the tests, as the
    ''' program has one: Mono's Windows Forms hang or crash when windows are used from several threads.
    ''' </summary>
    Sub OnWindowThread(ByVal action As Action)
        If Thread.CurrentThread Is m_WindowThread Then
            action()
            Return
        End If
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            m_WindowWork.Add(Sub()
                                 Try
                                     action()
                                 Catch ex As Exception
                                     failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                 End Try
                                 done.Set()
                             End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>A control, field or property of target, by name.</summary>
    Function Part(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Dim p As PropertyInfo = t.GetProperty(name, ANY)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        ' Private fields of a base class are found on that class only.
        Do While t.GetField(name, ANY) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, ANY).GetValue(target)
    End Function

    ''' <summary>Raises an event of a control through its On method, as the control itself does.</summary>
    Sub Raise(ByVal control As Object, ByVal eventName As String, ByVal e As EventArgs)
        control.GetType().GetMethod("On" & eventName, ANY, Nothing, New Type() {e.GetType()}, Nothing).Invoke(control, New Object() {e})
        Application.DoEvents()
    End Sub

    Sub Mouse(ByVal form As Form, ByVal eventName As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Raise(Part(form, "PictureBox1"), eventName, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    Sub Click(ByVal form As Form, ByVal menuItem As String)
        CType(Part(form, menuItem), ToolStripItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The default instance of a form, as the program's own code sees it (My.Forms).</summary>
    Function DefaultForm(ByVal name As String) As Form
        Dim project As Type = GetType(wellarex.Form1).Assembly.GetType("wellarex.My.MyProject")
        Return Part(project.GetProperty("Forms", ANY).GetValue(Nothing, Nothing), name)
    End Function

    Function Cell(ByVal form As Form, ByVal x As Integer, ByVal y As Integer) As Integer
        Return CType(Part(form, "m_PatternData"), wellarex.PatternData).getPattern(x, y)
    End Function

    ''' <summary>
    ''' Runs action. Each message box that opens meanwhile has its text recorded and is answered
    ''' with msgBoxAnswer; each other modal window is handed, in turn, to the next of dialogs.
    ''' </summary>
    Function Run(ByVal action As Action, ByVal msgBoxAnswer As DialogResult, ByVal ParamArray dialogs() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim handled As New List(Of Form)
        Dim nextDialog As Integer = 0
        Dim timer As New Windows.Forms.Timer()
        Dim failure As Exception = Nothing

        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In New ArrayList(Application.OpenForms)
                                       If Not f.Visible Then
                                           handled.Remove(f)
                                       ElseIf f.Modal And Not handled.Contains(f) Then
                                           handled.Add(f)
                                           If f.GetType().Name = "MessageBoxForm" Then
                                               texts.Add(Part(f, "msgbox_text"))
                                               f.DialogResult = msgBoxAnswer
                                           ElseIf nextDialog = dialogs.Length Then
                                               failure = If(failure, New Exception("unexpected window " & f.Text))
                                               f.DialogResult = DialogResult.Cancel
                                           Else
                                               ' Answered outside the tick, so that a message box it opens is answered too.
                                               Dim answer As Action(Of Form) = dialogs(nextDialog)
                                               nextDialog += 1
                                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                                   Try
                                                                                       answer(f)
                                                                                   Catch ex As Exception
                                                                                       failure = If(failure, ex)
                                                                                       f.DialogResult = DialogResult.Cancel
                                                                                   End Try
                                                                               End Sub))
                                           End If
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("answering a modal window failed: " & failure.ToString(), failure)
        Return texts
    End Function

    Function Run(ByVal action As Action, ByVal ParamArray dialogs() As Action(Of Form)) As List(Of String)
        Return Run(action, DialogResult.OK, dialogs)
    End Function

End Module

''' <summary>
''' One editor started in a directory of its own, as the program starts it, and closed at the end.
''' </summary>
Public MustInherit Class EditorTest
    Implements IDisposable

    Protected ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "wellarex-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldDirectory As String = Environment.CurrentDirectory
    Protected Editor As wellarex.Form1
    Protected StartMessages As List(Of String)

    Protected Sub New(Optional ByVal start As Boolean = True)
        Directory.CreateDirectory(WorkDir)
        ' Mono's file dialogs open in the desktop folder and refuse to save or open while it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Environment.CurrentDirectory = WorkDir
        If start Then StartEditor()
    End Sub

    Protected Sub StartEditor()
        OnWindowThread(Sub()
                           Editor = New wellarex.Form1()
                           StartMessages = Run(Sub() Editor.Show())
                       End Sub)
    End Sub

    ''' <summary>The pixel at the middle of a cell.</summary>
    Protected Shared Function P(ByVal cell As Integer) As Integer
        Return cell * 14 + 7
    End Function

    ''' <summary>A click on a cell of the grid.</summary>
    Protected Sub Press(ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Mouse(Editor, "MouseDown", button, P(x), P(y))
        Mouse(Editor, "MouseUp", button, P(x), P(y))
    End Sub

    ''' <summary>A slider moved to value, with the Scroll event its move raises.</summary>
    Protected Sub Slide(ByVal trackBar As String, ByVal value As Integer)
        CType(Part(Editor, trackBar), TrackBar).Value = value
        Raise(Part(Editor, trackBar), "Scroll", EventArgs.Empty)
    End Sub

    Protected Function CloseEditor(ByVal answer As DialogResult) As List(Of String)
        Return Run(Sub() Editor.Close(), answer)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        OnWindowThread(Sub()
                           If Editor IsNot Nothing AndAlso Not Editor.IsDisposed Then
                               CloseEditor(DialogResult.OK)
                           End If
                       End Sub)
        Environment.CurrentDirectory = m_OldDirectory
        Directory.Delete(WorkDir, True)
    End Sub

End Class
