' Runs FrmMain in a single-threaded apartment, as WinForms requires. Each test queues UiDriver
' handlers for the modal dialogs before it creates the window, so those handlers fire inside the
' dialogs' own message loops. SetUp wipes the working folders and the remembered names. TearDown
' drops the handlers that never fired and closes the window.
<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' One test a job of FrmMain, started as the program starts it: sign-in, then the station.
''' </summary>
<TestFixture>
Public Class FrmMainTests

    ''' <summary>
    ''' The window of the current test. It may already be disposed when a test closes it or cancels
    ''' sign-in.
    ''' </summary>
    Private _main As FrmMain

    <SetUp>
    Public Sub ClearState()
        ' The delete is recursive, so P1/S1 and every other station folder is new in each test.
        If Directory.Exists(UtsPath.ProjectDirPath) Then Directory.Delete(UtsPath.ProjectDirPath, True)
        ' Clears the saved names and the in-process names, so no test loads a station without its
        ' dialog unless it asks to.
        Remember(Nothing, Nothing)
    End Sub

    <TearDown>
    Public Sub CloseMain()
        ' Without this, a handler whose dialog never showed would fire in a later test.
        StopAll()
        If _main IsNot Nothing AndAlso _main.IsDisposed = False Then _main.Close()
    End Sub

    ''' <summary>
    ''' Stores the names as a previous run would have, and forgets them in this process.
    ''' </summary>
    Private Shared Sub Remember(projectName As String, stationName As String)
        Global.UTS_Win.My.MySettings.Default.LastProjectName = projectName
        Global.UTS_Win.My.MySettings.Default.LastStationName = stationName
        Global.UTS_Win.My.MySettings.Default.Save()
        ' Clearing the in-process copies makes the next start read only the saved values, as a new
        ' process would.
        WinSettings.LastProjectName = Nothing
        WinSettings.LastStationName = Nothing
    End Sub

    ''' <summary>
    ''' The handlers must be queued before New FrmMain, because the dialogs open modally while the
    ''' window starts up. Passing Nothing skips the station pick.
    ''' </summary>
    Private Sub StartMain(Optional projectName As String = "P1", Optional stationName As String = "S1")
        SignIn("op1")
        If projectName IsNot Nothing Then PickStation(projectName, stationName)
        _main = New FrmMain
        _main.Show()
        ' A caption containing "Packet:" marks a loaded station. WaitFor stops after five seconds,
        ' and its result is ignored here.
        WaitFor(Function() _main.IsDisposed OrElse _main.Text.Contains("Packet:"))
    End Sub

    ''' <summary>
    ''' Assumes each station tab holds its page as its first control.
    ''' </summary>
    Private Function PageText(index As FrmMain.TabControlEnum) As String
        Return CType(_main.TabMain.TabPages(index).Controls(0), FrmStationPage).LblStation.Text
    End Function

    <Test>
    Public Sub Start_PaintsStatusBar()
        StartMain()
        Dim labels = {_main.TssLblNetWorkStatus, _main.TssLblDatabaseStatus, _main.TssLblComPortStatus, _main.TssLblTestStatus, _main.TssLblEditStatus}
        Assert.That(labels.Select(Function(l) l.Image IsNot Nothing), Has.All.True)
        ' The network text depends on the machine's live connection, so the expected value is
        ' computed in the same way.
        Assert.That(labels.Select(Function(l) l.Text), [Is].EqualTo({If(New Devices.Network().IsAvailable, "网络已连接", "网络未连接"), "数据已同步", "串口已断连", "未测试", "信息未修改"}))
    End Sub

    <Test>
    Public Sub Start_CreatesWorkingDirectories()
        StartMain()
        Assert.That(Directory.Exists(UtsPath.ProjectDirPath))
    End Sub

    <Test>
    Public Sub SignIn_ShowsUserInCaptionAndProjectPage()
        StartMain()
        Assert.That(_main.Text, Does.StartWith("UTS        User:op1        Packet:S1"))
        Assert.That(CType(_main.TabMain.TabPages(0).Controls(0), FrmProject).LblUser.Text, [Is].EqualTo("User:op1"))
    End Sub

    <Test>
    Public Sub SignIn_Cancel_ClosesMainWindow()
        OnForm(Of LoginForm)(Sub(f) f.BtnCancel.PerformClick())
        ' Outside Application.Run the pending Shown still comes to the closed window.
        OnForm(Of DlgLoadStation)(Sub(f) f.BtnCancel.PerformClick())
        _main = New FrmMain
        _main.Show()
        ' Either a disposed window or a hidden one counts as closed.
        Assert.That(WaitFor(Function() _main.IsDisposed OrElse _main.Visible = False))
    End Sub

    <Test>
    Public Sub SignIn_EmptyUserId_IsRefusedAndFormStaysOpen()
        Dim messages = OnMessageBox()
        Dim stillOpen = False
        OnForm(Of LoginForm)(Sub(f)
                                 f.TxtPassword.Text = "pw"
                                 f.BtnOK.PerformClick()
                                 ' This is read inside the handler because Cancel closes the form
                                 ' right after.
                                 stillOpen = f.Visible AndAlso f.DialogResult = DialogResult.None
                                 f.BtnCancel.PerformClick()
                             End Sub)
        ' ShowDialog runs its own message loop, which is where the queued timers fire.
        Using frm As New LoginForm
            Assert.That(frm.ShowDialog(), [Is].EqualTo(DialogResult.Cancel))
        End Using
        ' Each OnMessageBox handler fires only once, so this checks the text of the single box.
        ' The id check runs before CheckUser, so the service's message never appears.
        Assert.That(messages, [Is].EqualTo({"请输入用户名"}))
        Assert.That(stillOpen)
    End Sub

    <Test>
    Public Sub LoadStation_NewStation_CreatesPacketAndPagesShowIt()
        StartMain()
        ' A new station gets a packet file whose content is the station name.
        Assert.That(File.ReadAllText(Path.Combine(UtsPath.StationDirPath("P1", "S1"), "S1.pkt")), [Is].EqualTo("S1"))
        For Each page In {FrmMain.TabControlEnum.TpStationDesign, FrmMain.TabControlEnum.TpStationPlan, FrmMain.TabControlEnum.TpStationTest}
            Assert.That(PageText(page), Does.Contain("项目:P1    项目站:S1    Packet:S1"))
        Next
    End Sub

    <Test>
    Public Sub LoadStation_EmptyNames_AreRefusedAndDialogStaysOpen()
        Dim messages = OnMessageBox()
        Dim stillOpen = False
        OnForm(Of DlgLoadStation)(Sub(f)
                                      f.BtnOK.PerformClick()
                                      stillOpen = f.Visible AndAlso f.DialogResult = DialogResult.None
                                      f.BtnCancel.PerformClick()
                                  End Sub)
        Using dlg As New DlgLoadStation
            ' Only the project is filled in. The station stays blank, so OK is refused.
            Assert.That(dlg.ShowDialog("P1", ""), [Is].EqualTo(DialogResult.Cancel))
        End Using
        Assert.That(messages, [Is].EqualTo({"请输入项目和项目站名称"}))
        Assert.That(stillOpen)
    End Sub

    <Test>
    Public Sub OpenStation_SwitchesStationAndPagesFollow()
        StartMain()
        ' Queued before the click, because the dialog opens modally inside PerformClick.
        PickStation("P2", "S2")
        _main.TsBtnOpenStation.PerformClick()
        Assert.That(_main.Text, Does.EndWith("Packet:S2"))
        Assert.That(PageText(FrmMain.TabControlEnum.TpStationTest), Does.Contain("项目:P2    项目站:S2"))
    End Sub

    <Test>
    Public Sub Pages_SwitchByMenuAndToolbar()
        StartMain()
        Dim items As New Dictionary(Of ToolStripItem, FrmMain.TabControlEnum) From {
            {_main.MsiStationTest, FrmMain.TabControlEnum.TpStationTest}, {_main.MsiStationPlan, FrmMain.TabControlEnum.TpStationPlan},
            {_main.MsiStationDesign, FrmMain.TabControlEnum.TpStationDesign}, {_main.TsBtnStationPlan, FrmMain.TabControlEnum.TpStationPlan},
            {_main.TsBtnStationTest, FrmMain.TabControlEnum.TpStationTest}, {_main.TsBtnStationDesign, FrmMain.TabControlEnum.TpStationDesign}}
        For Each item In items
            item.Key.PerformClick()
            ' The item's name labels the failure, so the report shows which menu item or button
            ' did not switch the tab.
            Assert.That(_main.TabMain.SelectedIndex, [Is].EqualTo(CInt(item.Value)), item.Key.Name)
        Next
    End Sub

    <Test>
    Public Sub LastStation_LoadsWithoutDialogAfterRestart()
        StartMain()
        _main.Close()
        ' The names saved when the window closed remain, as they would after a restart.
        WinSettings.LastProjectName = Nothing
        WinSettings.LastStationName = Nothing
        Dim dialogShown = False
        OnForm(Of DlgLoadStation)(Sub(f)
                                      dialogShown = True
                                      f.BtnCancel.PerformClick()
                                  End Sub)
        ' Nothing skips PickStation. If the dialog shows anyway, the handler above cancels it and
        ' records that it appeared.
        StartMain(Nothing)
        Assert.That(_main.Text, Does.EndWith("Packet:S1"))
        Assert.That(PageText(FrmMain.TabControlEnum.TpStationDesign), Does.Contain("项目:P1    项目站:S1"))
        Assert.That(dialogShown, [Is].False)
    End Sub

    <Test>
    Public Sub LastStation_Missing_ShowsDialog()
        ' The setup deleted all folders, so the remembered P9/S9 station does not exist and the
        ' dialog has to appear.
        Remember("P9", "S9")
        StartMain("P3", "S3")
        Assert.That(_main.Text, Does.EndWith("Packet:S3"))
    End Sub

    <Test>
    Public Sub SerialPortMonitor_ReportsPorts()
        Dim output As New StringWriter
        Dim stdout = Console.Out
        ' Captures the console writes of the serial-port monitor.
        Console.SetOut(output)
        Try
            StartMain()
            ' The first poll always writes a line, even with no ports. In that case the empty
            ' joined string differs from the initial Nothing, because String.Equals("", Nothing)
            ' is False.
            Assert.That(WaitFor(Function() output.ToString().Contains("串口:")))
        Finally
            ' Restores the real console so later tests do not write into the captured text.
            Console.SetOut(stdout)
        End Try
    End Sub

    <Test>
    Public Sub About_ShowsProductAndVersion()
        StartMain()
        ' Registered after start-up so it catches only the box that About shows.
        Dim messages = OnMessageBox()
        _main.MsiAbout.PerformClick()
        Assert.That(messages, [Is].EqualTo({"UTS 1.0.0.0"}))
    End Sub
End Class
