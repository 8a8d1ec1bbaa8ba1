Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the test steps on one UI thread, as the program's own message loop does, and answers the
''' modal windows that the program opens while a step runs.
''' </summary>
Public Module Gui
    Private ReadOnly Steps As New BlockingCollection(Of Action)
    Private UiThread As Thread

    Public Sub Run(body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each nextStep In Steps.GetConsumingEnumerable()
                                          nextStep()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        Steps.Add(Sub()
                      Try
                          body()
                          Application.DoEvents()
                      Catch ex As Exception
                          failure = ExceptionDispatchInfo.Capture(ex)
                      Finally
                          ' A window that was awaited in vain is not answered in a later step.
                          For Each poll In Polls.ToList()
                              poll.Dispose()
                          Next
                          Polls.Clear()
                          done.Set()
                      End Try
                  End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI step did not finish; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & " " & f.Text)))
        failure?.Throw()
    End Sub

    ''' <summary>Once a window of that type (its name, e.g. "MessageBoxForm") is shown, hands it to
    ''' answer. Call it inside Run, before the step that opens the window.</summary>
    Public Sub WhenShown(typeName As String, answer As Action(Of Form))
        Dim poll As New Windows.Forms.Timer With {.Interval = 50}
        Polls.Add(poll)
        AddHandler poll.Tick, Sub()
                                  Dim shown = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible AndAlso Not Answered.Contains(f))
                                  If shown Is Nothing Then Return
                                  poll.Dispose()
                                  Answered.Add(shown)
                                  ' A dialog's window is shown again for its next use.
                                  AddHandler shown.FormClosed, Sub() Answered.Remove(shown)
                                  answer(shown)
                              End Sub
        poll.Start()
    End Sub

    Private ReadOnly Answered As New HashSet(Of Form)
    Private ReadOnly Polls As New List(Of Windows.Forms.Timer)

    ''' <summary>Pumps the UI thread's messages until the condition holds, for half a minute at most.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim clock = Stopwatch.StartNew()
        While Not condition()
            Assert.True(clock.Elapsed.TotalSeconds < 30, "Waited half a minute in vain.")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Answers the next message box with that button, and keeps its text.</summary>
    Public Sub AnswerMessage(button As String, Optional seen As List(Of String) = Nothing)
        WhenShown("MessageBoxForm", Sub(box)
                                        seen?.Add(CStr(Field(box, "msgbox_text")))
                                        Click(box, button)
                                    End Sub)
    End Sub

    ''' <summary>A private field of the object, declared on its type or a base type.</summary>
    Public Function Field(owner As Object, name As String) As Object
        Dim type = owner.GetType()
        While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Raises a control's event the way a mouse or a key does, through its On... method.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        Dim type = target.GetType()
        While type.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) Is Nothing
            type = type.BaseType
        End While
        type.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Invoke(target, {args})
    End Sub

    Public Sub Click(window As Control, text As String)
        Dim found = All(window).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text)
        found.PerformClick()
    End Sub

    Public Function All(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Answers the next folder dialog with OK, which returns the folder it was opened on.</summary>
    Public Sub AcceptFolder()
        WhenShown("DialogForm", Sub(dialog) Click(dialog, "OK"))
    End Sub

    ''' <summary>Types the file names into the next open-file dialog and presses Open.</summary>
    Public Sub ChooseFiles(dialog As FileDialog, ParamArray names As String())
        WhenShown("DialogForm", Sub(window)
                                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = String.Join(" ", names.Select(Function(n) """" & n & """"))
                                    Click(window, "Open")
                                End Sub)
    End Sub
End Module
