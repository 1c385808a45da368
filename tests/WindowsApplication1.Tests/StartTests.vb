''' <summary>The program's start: its main window comes up through My.MyApplication.</summary>
<Collection("program")>
Public Class StartTests
    Implements IDisposable

    <Fact>
    Public Sub MainWindowComesUpWithDefaultLayersAndMachineCode()
        Dim form As frmMain = AppHost.Start()
        ' Reads the framework's non-public MainForm property by reflection, on the UI thread, so
        ' the test can confirm that the form returned by AppHost.Start is the one the application
        ' itself registered as its main window.
        Dim startedWith As Object = OnUI(Function() GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(My.MyProject.Application))
        Assert.Same(form, startedWith)
        Assert.Equal(8, OnUI(Function() form.Tabmain.TabCount))
        Assert.Equal(4, OnUI(Function() form.dgvLayers.RowCount))
        Assert.Equal("3100000", OnUI(Function() CStr(form.dgvLayers.Rows(0).Cells(1).Value)))
        Assert.NotEqual("", OnUI(Function() form.txtCPUid.Text))
        Assert.Equal("NOT-A-VALID-KEY", OnUI(Function() form.txtPassword.Text))
        ' A normal start with its key file should raise no messages at all.
        Assert.Empty(TakeMessages())
    End Sub

    <Fact>
    Public Sub WithoutKeyFileTheProgramOpensAfterItsFileMessage()
        ' Passes Nothing instead of using the default start; the program must then give exactly
        ' one message naming Keyfile.dat and still show its window with a machine code filled in.
        Dim form As frmMain = AppHost.Start(Nothing)
        Dim said As List(Of String) = TakeMessages()
        Assert.Single(said)
        Assert.Contains("Keyfile.dat", said(0))
        Assert.True(OnUI(Function() form.Visible))
        Assert.NotEqual("", OnUI(Function() form.txtCPUid.Text))
    End Sub

    ''' <summary>
    ''' xUnit disposes each test's class instance after the test, so every test shuts the program
    ''' down before the next one starts it again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        AppHost.Shutdown()
    End Sub
End Class
