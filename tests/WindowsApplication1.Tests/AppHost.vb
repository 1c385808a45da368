Imports System.Collections.Concurrent
Imports System.Reflection

''' <summary>
''' Starts the program through its own start (My.MyApplication.Main) on a thread of its own, runs
''' test steps on that thread, and answers the program's modal dialogs as a user would: a timer on
''' that thread ticks inside their modal loops, closes each message box and fills in each file dialog.
''' </summary>
Friend Module AppHost
    Private uiThread As Thread
    Private ending As Thread
    Private mainForm As frmMain
    ''' <summary>The texts of the message boxes the program showed, in order.</summary>
    Friend ReadOnly Messages As New ConcurrentQueue(Of String)
    ''' <summary>
    ''' Answers for the next dialogs: a DialogResult for a message box (OK when none waits), a path
    ''' for a file dialog (Cancel when none waits, or for Nothing).
    ''' </summary>
    Friend ReadOnly Answers As New ConcurrentQueue(Of Object)

    Friend ReadOnly Property Folder As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>
    ''' Ends the running program, if any, writes Keyfile.dat (Nothing removes it, keepKeyFile leaves
    ''' it as it is) and starts the program afresh, returning once its main window has loaded.
    ''' </summary>
    Friend Function Start(Optional keyFileText As String = """NOT-A-VALID-KEY""", Optional keepKeyFile As Boolean = False) As frmMain
        Shutdown()
        Dim keyFile As String = IO.Path.Combine(Folder, "Keyfile.dat")
        If keepKeyFile Then
        ElseIf keyFileText Is Nothing Then
            IO.File.Delete(keyFile)
        Else
            IO.File.WriteAllText(keyFile, keyFileText & vbCrLf)
        End If
        mdlTools.criticalvalue = 0.01
        Dim up As New ManualResetEventSlim()
        Dim failure As Exception = Nothing
        uiThread = New Thread(
            Sub()
                Dim answerer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler answerer.Tick, AddressOf AnswerDialogs
                answerer.Start()
                ' The default instance that OnCreateMainForm hands to the start; Shown follows its Load.
                mainForm = My.MyProject.Forms.frmMain
                AddHandler mainForm.Shown, Sub() up.Set()
                Try
                    My.MyApplication.Main(New String() {})
                Catch ex As Exception
                    failure = ex
                    up.Set()
                End Try
                answerer.Dispose()
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        If Not up.Wait(60000) Then Throw New TimeoutException("the main window did not come up")
        If failure IsNot Nothing Then Throw New InvalidOperationException("the program did not start", failure)
        Return mainForm
    End Function

    ''' <summary>Closes the main window, as a user would, and waits for the program to end.</summary>
    Friend Sub Shutdown()
        If uiThread Is Nothing Then Return
        If uiThread.IsAlive AndAlso mainForm.IsHandleCreated Then
            mainForm.BeginInvoke(New Action(AddressOf mainForm.Close))
        Else
            ' The program closed its window itself (Application.Exit); under Mono a message box shown
            ' after that takes the loop's quit message, so the thread's own timer ends the loop.
            ending = uiThread
        End If
        Dim ended As Boolean = uiThread.Join(30000)
        uiThread = Nothing
        If Not ended Then Throw New TimeoutException("the program did not end")
        Dim dropped As Object = Nothing
        While Answers.TryDequeue(dropped) : End While
        Dim said As String = Nothing
        While Messages.TryDequeue(said) : End While
    End Sub

    ''' <summary>Runs a step on the program's thread, where its default form instance lives.</summary>
    Friend Sub OnUI(stepToRun As Action)
        mainForm.Invoke(stepToRun)
    End Sub

    Friend Function OnUI(Of T)(stepToRun As Func(Of T)) As T
        Return CType(mainForm.Invoke(stepToRun), T)
    End Function

    ''' <summary>The message boxes shown so far, oldest first, and forgets them.</summary>
    Friend Function TakeMessages() As List(Of String)
        Dim said As New List(Of String)
        Dim text As String = Nothing
        While Messages.TryDequeue(text)
            said.Add(text)
        End While
        Return said
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        If Thread.CurrentThread Is ending Then
            CType(sender, System.Windows.Forms.Timer).Stop()
            ' Mono posts the quit message to the context's main window, gone by now: a window of
            ' this thread takes its place.
            Dim quitWindow As New Form()
            Dim created As IntPtr = quitWindow.Handle
            My.MyProject.Application.ApplicationContext.MainForm = quitWindow
            My.MyProject.Application.ApplicationContext.ExitThread()
            Return
        End If
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Select Case open.GetType().Name
                Case "MessageBoxForm"
                    If Not open.Visible Then Continue For
                    Messages.Enqueue(CStr(Field(open, "msgbox_text")))
                    Dim answer As Object = Nothing
                    If Not (Answers.TryPeek(answer) AndAlso TypeOf answer Is DialogResult AndAlso Answers.TryDequeue(answer)) Then answer = DialogResult.OK
                    open.DialogResult = CType(answer, DialogResult)
                Case "DialogForm"
                    If Not open.Visible Then Continue For
                    Dim dialog As Object = Field(open, "owner")
                    Dim answer As Object = Nothing
                    If Answers.TryPeek(answer) AndAlso Not TypeOf answer Is DialogResult Then Answers.TryDequeue(answer) Else answer = Nothing
                    If answer Is Nothing Then
                        CType(Field(dialog, "cancelButton"), Button).PerformClick()
                    Else
                        CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = CStr(answer)
                        CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                    End If
            End Select
        Next
    End Sub

    Private Function Field(target As Object, name As String) As Object
        Dim t As Type = target.GetType()
        While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        End While
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function
End Module
