' Hosts the main window of the test-station tool. On Load it makes sure the working directories
' exist, copies the remembered project and station names from application settings into
' WinSettings, optionally signs the user in, builds the page tabs and paints the status bar from
' the status fields. Once the window is shown it loads the remembered station, silently if
' possible and otherwise through a dialog, then opens or creates its packet. It then updates
' WinSettings and the caption and raises StationChanged so the design, flow and test pages follow.
' Menu and toolbar items switch pages by index, and closing writes WinSettings back to settings.
Imports UTS_Core.UTSModule.Login
Imports UTS_Core.UTSModule.Station
Imports UTS_Core.UTSModule.Test
Imports UTS_Core.UTSModule.Project
Imports UTS_Core.UTSModule.License

''' <summary>
''' Pages hosted in TabMain learn about station changes only through the StationChanged event, which
''' they subscribe to as their tab is created.
''' </summary>
Public Class FrmMain

#Region "0.Fields"
    ''' <summary>
    ''' Current status values; InitializingForm hands each one to its matching Update method, so
    ''' these initial values are what the status bar shows at startup.
    ''' </summary>
    Private _networkStatus As NetWorkStatusEnum = NetWorkStatusEnum.Connected
    Private _databaseSyncStatus As DatabaseSyncStatusEnum = DatabaseSyncStatusEnum.Completed
    Private _testStatus As TestStatusEnum = TestStatusEnum.None
    Private _comPortConnectStatus As ComPortConnectStatusEnum = ComPortConnectStatusEnum.UnConnected
    Private _stationEditStatus As StationEditStatusEnum = StationEditStatusEnum.None
#End Region

#Region "1.status bar"

    ''' <summary>
    ''' 0.网络状态
    ''' </summary>
    Public Enum NetWorkStatusEnum
        Connected
        UnConnected
    End Enum

    ''' <summary>
    ''' 0.显示网络状态
    ''' </summary>
    Private Sub UpdateNetWorkStatus(ByVal netStatus As NetWorkStatusEnum)
        ' Icon, colour and text are set together; the image keys must match the names registered
        ' on ImgMainStatus, and any value other than Connected shows the red state.
        Select Case netStatus
            Case NetWorkStatusEnum.Connected
                Me.TssLblNetWorkStatus.Image = Me.ImgMainStatus.Images("uts_green_25x25.png")
                Me.TssLblNetWorkStatus.ForeColor = Color.Lime
                Me.TssLblNetWorkStatus.Text = "网络已连接"
            Case Else
                Me.TssLblNetWorkStatus.Image = Me.ImgMainStatus.Images("uts_red_25x25.png")
                Me.TssLblNetWorkStatus.ForeColor = Color.Red
                Me.TssLblNetWorkStatus.Text = "网络未连接"
        End Select
    End Sub

    ''' <summary>
    ''' Maps the Boolean availability to the enum, keeps it in _networkStatus and repaints the label
    ''' at once, unlike the parameterless overload.
    ''' </summary>
    Private Sub NetworkAvailabilityChanged(sender As Object, e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs)
        If e.IsNetworkAvailable Then
            _networkStatus = NetWorkStatusEnum.Connected
        Else
            _networkStatus = NetWorkStatusEnum.UnConnected
        End If
        Me.UpdateNetWorkStatus(_networkStatus)
    End Sub

    ''' <summary>
    ''' Subscribes to availability changes and stores the current availability in _networkStatus
    ''' without touching the label, so the caller must repaint afterwards. Each call creates a new
    ''' Network object and adds another handler.
    ''' </summary>
    Private Sub UpdateNetWorkStatus()
        Dim network As New Microsoft.VisualBasic.Devices.Network()
        AddHandler network.NetworkAvailabilityChanged, AddressOf Me.NetworkAvailabilityChanged

        If network.IsAvailable Then
            _networkStatus = NetWorkStatusEnum.Connected
        Else
            _networkStatus = NetWorkStatusEnum.UnConnected
        End If

    End Sub
    ''' <summary>
    ''' 1.显示数据同步状态
    ''' </summary>
    Public Enum DatabaseSyncStatusEnum
        Completed
        Completing
        UnCompleted
    End Enum
    Public Event DatabaseSyncStatusChanged(ByVal status As DatabaseSyncStatusEnum)

    ''' <summary>
    ''' 更新数据状态
    ''' </summary>
    Private Sub UpdateDatabaseStatus(ByVal dbStatus As DatabaseSyncStatusEnum)

        ' Each known state sets icon, colour and text; Case Else is reached only by a value
        ' outside the enum, such as an integer 7 cast to it, which is logged while the label keeps
        ' its previous look.
        Select Case dbStatus
            Case DatabaseSyncStatusEnum.Completed
                Me.TssLblDatabaseStatus.Image = Me.ImgMainStatus.Images("database_green_21x21.png")
                Me.TssLblDatabaseStatus.ForeColor = Color.Lime
                Me.TssLblDatabaseStatus.Text = "数据已同步"
            Case DatabaseSyncStatusEnum.Completing
                Me.TssLblDatabaseStatus.Image = Me.ImgMainStatus.Images("database_yellow_21x21.png")
                Me.TssLblDatabaseStatus.ForeColor = Color.Yellow
                Me.TssLblDatabaseStatus.Text = "数据同步中"
            Case DatabaseSyncStatusEnum.UnCompleted
                Me.TssLblDatabaseStatus.Image = Me.ImgMainStatus.Images("database_red_21x21.png")
                Me.TssLblDatabaseStatus.ForeColor = Color.Red
                Me.TssLblDatabaseStatus.Text = "数据未同步"
            Case Else
                Console.WriteLine(String.Format("UpdateDatabaseStatus Unknown:{0}", dbStatus))
        End Select


    End Sub

    ''' <summary>
    ''' 2.显示测试状态
    ''' </summary>
    Public Enum TestStatusEnum
        None
        Testing
        TestPass
        TestFail
    End Enum
    Public Event TestStatusChanged(ByVal status As TestStatusEnum)

    ''' <summary>
    ''' 更新测试状态
    ''' </summary>
    Private Sub UpdateTestStatus(ByVal testStatus As TestStatusEnum)

        ' None and TestPass share the green server icon and differ only in colour (blue against
        ' lime) and text.
        Select Case testStatus
            Case TestStatusEnum.None
                Me.TssLblTestStatus.Image = Me.ImgMainStatus.Images("server_green_25x25.png")
                Me.TssLblTestStatus.ForeColor = Color.Blue
                Me.TssLblTestStatus.Text = "未测试"
            Case TestStatusEnum.Testing
                Me.TssLblTestStatus.Image = Me.ImgMainStatus.Images("server_yellow_27x27.png")
                Me.TssLblTestStatus.ForeColor = Color.Yellow
                Me.TssLblTestStatus.Text = "测试中"
            Case TestStatusEnum.TestPass
                Me.TssLblTestStatus.Image = Me.ImgMainStatus.Images("server_green_25x25.png")
                Me.TssLblTestStatus.ForeColor = Color.Lime
                Me.TssLblTestStatus.Text = "测试成功"
            Case TestStatusEnum.TestFail
                Me.TssLblTestStatus.Image = Me.ImgMainStatus.Images("server_red_27x27.png")
                Me.TssLblTestStatus.ForeColor = Color.Red
                Me.TssLblTestStatus.Text = "测试失败"
            Case Else
                Console.WriteLine(String.Format("UpdateTestStatus Unknown:{0}", testStatus))
        End Select


    End Sub

    ''' <summary>
    ''' 3.显示串口状态
    ''' </summary>
    Public Enum ComPortConnectStatusEnum
        Connected
        Connecting
        UnConnected
    End Enum
    Public Event ComPortConnectStatusChanged(ByVal status As ComPortConnectStatusEnum)

    ''' <summary>
    ''' 更新串口状态
    ''' </summary>
    Private Sub UpdateComPortStatus(ByVal comPortStatus As ComPortConnectStatusEnum)

        ' Same pattern as the test label: green for Connected, yellow for Connecting, red for
        ' UnConnected.
        Select Case comPortStatus
            Case ComPortConnectStatusEnum.Connected
                Me.TssLblComPortStatus.Image = Me.ImgMainStatus.Images("server_green_25x25.png")
                Me.TssLblComPortStatus.ForeColor = Color.Lime
                Me.TssLblComPortStatus.Text = "串口已连接"
            Case ComPortConnectStatusEnum.Connecting
                Me.TssLblComPortStatus.Image = Me.ImgMainStatus.Images("server_yellow_27x27.png")
                Me.TssLblComPortStatus.ForeColor = Color.Yellow
                Me.TssLblComPortStatus.Text = "串口连接中"
            Case ComPortConnectStatusEnum.UnConnected
                Me.TssLblComPortStatus.Image = Me.ImgMainStatus.Images("server_red_27x27.png")
                Me.TssLblComPortStatus.ForeColor = Color.Red
                Me.TssLblComPortStatus.Text = "串口已断连"
            Case Else
                Console.WriteLine(String.Format("UpdateComPortStatus Unknown:{0}", comPortStatus))
        End Select

    End Sub

    ''' <summary>
    ''' 4.显示项目站编辑状态
    ''' </summary>
    Public Enum StationEditStatusEnum
        None
        Changed
        Saved
    End Enum
    Public Event StationEditStatusChanged(ByVal status As StationEditStatusEnum)

    ''' <summary>
    ''' 更新项目站编辑状态
    ''' </summary>
    Private Sub UpdateStationEditStatus(ByVal status As StationEditStatusEnum)

        ' None is drawn yellow, Changed red and Saved green.
        Select Case status
            Case StationEditStatusEnum.None
                Me.TssLblEditStatus.Image = Me.ImgMainStatus.Images("server_yellow_27x27.png")
                Me.TssLblEditStatus.ForeColor = Color.Yellow
                Me.TssLblEditStatus.Text = "信息未修改"
            Case StationEditStatusEnum.Changed
                Me.TssLblEditStatus.Image = Me.ImgMainStatus.Images("server_red_27x27.png")
                Me.TssLblEditStatus.ForeColor = Color.Red
                Me.TssLblEditStatus.Text = "信息已修改"
            Case StationEditStatusEnum.Saved
                Me.TssLblEditStatus.Image = Me.ImgMainStatus.Images("server_green_25x25.png")
                Me.TssLblEditStatus.ForeColor = Color.Lime
                Me.TssLblEditStatus.Text = "信息已保存"
            Case Else
                Console.WriteLine(String.Format("UpdateStationEditStatus Unknown:{0}", status))
        End Select


    End Sub

#End Region

#Region "2.main form info"

    ''' <summary>
    ''' 主窗体Tab页面
    ''' </summary>
    Public Enum TabControlEnum
        ''' <summary>
        ''' Member order doubles as TabMain indices: pages are added as Project, StationDesign,
        ''' StationPlan, StationTest, so the values 0 to 3 select them, and reordering either side
        ''' sends navigation to the wrong page.
        ''' </summary>
        TpProject
        TpStationDesign
        TpStationPlan
        TpStationTest
        TpHelp
        TpAbout
    End Enum

    ''' <summary>
    ''' 登录用户信息
    ''' </summary>
    Public Property UserInfo As UserInfo
    ''' <summary>
    ''' Assigned only together with UserInfo on a successful login; it stays Nothing when login is
    ''' skipped or cancelled.
    ''' </summary>
    Public Property UserLicense As License
    ''' <summary>
    ''' 用户工位
    ''' </summary>
    Public Property UserStation As StationInfo
    ''' <summary>
    ''' Raised after a station is loaded and its packet opened or created, and after WinSettings and
    ''' the caption are updated.
    ''' </summary>
    Public Event StationChanged(ByVal station As StationInfo)

    ''' <summary>
    ''' When LoginParams turns login off, UserInfo and UserLicense stay Nothing and the title and
    ''' project page work without a user. Any dialog result other than OK asks the window to close.
    ''' </summary>
    Private Sub ShowLoginForm()

        ' 检查是否需要显示登录窗口
        If LoginParams.IsShowLoginForm = False Then Exit Sub

        Using frm As New LoginForm
            Dim r = frm.ShowDialog()
            If r = DialogResult.OK Then
                Me.UserInfo = frm.UserLoginInfo
                Me.UserLicense = frm.UserLicense
            Else
                Me.Close()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Builds the caption from the product name and optional user and packet parts, each preceded
    ''' by eight spaces; e.g. product UTS, user op1 and packet P1 give "UTS        User:op1
    ''' Packet:P1". A part whose object is Nothing is left out.
    ''' </summary>
    Private Sub ShowFormTitle()

        Dim sTitle As New Text.StringBuilder
        sTitle.Append(My.Application.Info.ProductName)

        If Me.UserInfo IsNot Nothing Then
            sTitle.Append(String.Empty.PadRight(8, " "c))
            sTitle.Append("User:")
            sTitle.Append(Me.UserInfo.UserId)
        End If

        If Me.UserStation IsNot Nothing AndAlso Me.UserStation.Packet IsNot Nothing Then
            sTitle.Append(String.Empty.PadRight(8, " "c))
            sTitle.Append("Packet:")
            sTitle.Append(Me.UserStation.Packet.Name)
        End If

        Me.Text = sTitle.ToString
    End Sub

    ''' <summary>
    ''' 向TabControl中添加Project页面
    ''' </summary>
    Private Sub AddProjectFormToTabControl(ByVal pageName As String, ByVal pageText As String)

        ' 如果已经存在返回已经存在的Project页面
        If Me.TabMain.TabPages.ContainsKey(pageName) Then Exit Sub

        ' 创建并添加Project页面
        Dim tpProject = New TabPage With {.Name = pageName, .Text = pageText}

        ' The project page receives the signed-in user, which may be Nothing when login is
        ' skipped.
        Dim frmProject = New FrmProject
        frmProject.ShowForm(tpProject, Me.UserInfo)

        Me.TabMain.TabPages.Add(tpProject)
    End Sub

    ''' <summary>
    ''' 向TabControl中添加StationDesign页面
    ''' </summary>
    Private Sub AddStationDesignFormToTabControl(ByVal pageName As String, ByVal pageText As String)

        ' 如果已经存在返回已经存在的Project页面
        If Me.TabMain.TabPages.ContainsKey(pageName) Then Exit Sub

        ' 创建并添加Project页面
        Dim tpStation As New TabPage() With {.Name = pageName, .Text = pageText}

        ' 显示页面
        Dim frmStation As New FrmStationDesign
        ' The page subscribes before it is shown, so it receives every later StationChanged,
        ' including the one raised after the window first appears.
        AddHandler Me.StationChanged, AddressOf frmStation.Station_Changed

        frmStation.ShowForm(tpStation)

        Me.TabMain.TabPages.Add(tpStation)
    End Sub

    ''' <summary>
    ''' 向TabControl中添加StationPlan页面
    ''' </summary>
    Private Sub AddStationPlanFormToTabControl(ByVal pageName As String, ByVal pageText As String)

        ' 如果已经存在返回已经存在的Project页面
        If Me.TabMain.TabPages.ContainsKey(pageName) Then Exit Sub

        ' 创建并添加Project页面
        Dim tpStation As New TabPage() With {.Name = pageName, .Text = pageText}

        ' 显示页面
        Dim frmStation As New FrmStationPlan
        ' Subscribed for the same reason as the design page, so the flow page tracks the current
        ' station.
        AddHandler Me.StationChanged, AddressOf frmStation.Station_Changed

        frmStation.ShowForm(tpStation)

        Me.TabMain.TabPages.Add(tpStation)
    End Sub

    ''' <summary>
    ''' 向TabControl中添加StationTest页面
    ''' </summary>
    Private Sub AddStationTestFormToTabControl(ByVal pageName As String, ByVal pageText As String)

        ' 如果已经存在返回已经存在的Project页面
        If Me.TabMain.TabPages.ContainsKey(pageName) Then Exit Sub

        ' 创建并添加Project页面
        Dim tpStation As New TabPage() With {.Name = pageName, .Text = pageText}

        ' 显示页面
        Dim frmStation As New FrmStationTest
        ' Subscribed for the same reason, so the test page tracks the current station.
        AddHandler Me.StationChanged, AddressOf frmStation.Station_Changed

        frmStation.ShowForm(tpStation)

        Me.TabMain.TabPages.Add(tpStation)
    End Sub


    ''' <summary>
    ''' 显示项目资料
    ''' </summary>
    Private Sub InitTabMain()

        '隐藏TabControl的TabPage标签
        Me.TabMain.SizeMode = TabSizeMode.Fixed
        ' With headers collapsed to zero width, pages can only be switched through the menu and
        ' toolbar handlers, which set SelectedIndex.
        Me.TabMain.ItemSize = New Size(0, 1)

        '添加Project页面
        Me.AddProjectFormToTabControl(TabControlEnum.TpProject.ToString, "Project")
        '添加StationDesign页面
        Me.AddStationDesignFormToTabControl(TabControlEnum.TpStationDesign.ToString, "StationDesign")
        '添加StationPlan页面
        Me.AddStationPlanFormToTabControl(TabControlEnum.TpStationPlan.ToString, "StationPlan")
        '添加StationTest页面
        Me.AddStationTestFormToTabControl(TabControlEnum.TpStationTest.ToString, "StationTest")

        '重新选择页面,设置主窗体默认显示Tab页面
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationDesign

    End Sub

    ''' <summary>
    ''' Called directly rather than through the event, just before StationChanged is raised, so the
    ''' settings and caption are current when the pages react. It needs station.ParentProject to be
    ''' set.
    ''' </summary>
    Private Sub Station_Changed(ByVal station As StationInfo)
        '记录项目站名称
        WinSettings.LastProjectName = station.ParentProject.Name
        WinSettings.LastStationName = station.Name

        'Main
        Me.ShowFormTitle()

    End Sub


    ''' <summary>
    ''' Tries the remembered project and station without showing the dialog. A false result falls
    ''' back to the interactive ChangeUserStation. Any exception, including one from packet loading
    ''' or a page's StationChanged handler, is shown in a message box naming the remembered project
    ''' and station. UserStation may already point at the new station by then.
    ''' </summary>
    Private Sub ChangeUserStationWithoutShow()
        Using frm As New DlgLoadStation
            frm.UserInfo = Me.UserInfo
            Try
                Dim r = frm.InitProjectStationInfoWithoutShow(WinSettings.LastProjectName, WinSettings.LastStationName)
                If r = True Then
                    Me.UserStation = frm.StationInfo

                    ' A packet without a file name is new and is created; otherwise it is loaded
                    ' from its file.
                    If String.IsNullOrEmpty(Me.UserStation.Packet.FileName) Then
                        Me.UserStation.Packet.CreatePacket()
                    Else
                        Me.UserStation.Packet.LoadPacket()
                    End If

                    Station_Changed(Me.UserStation)
                    'Station
                    RaiseEvent StationChanged(Me.UserStation)
                Else
                    ChangeUserStation()
                End If

            Catch ex As Exception
                MsgBox(String.Format("加载项目 {0} 项目站：{1}失败,{2}", WinSettings.LastProjectName, WinSettings.LastStationName, ex.Message))
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Shows the load dialog with the remembered names. Cancel leaves UserStation, the settings and
    ''' the pages untouched. OK runs the same packet and notification steps as the silent path, with
    ''' errors reported in a message box.
    ''' </summary>
    Private Sub ChangeUserStation()
        Using frm As New DlgLoadStation
            frm.UserInfo = Me.UserInfo
            Dim r = frm.ShowDialog(WinSettings.LastProjectName, WinSettings.LastStationName)
            If r = DialogResult.OK Then

                Try
                    Me.UserStation = frm.StationInfo

                    If String.IsNullOrEmpty(Me.UserStation.Packet.FileName) Then
                        Me.UserStation.Packet.CreatePacket()
                    Else
                        Me.UserStation.Packet.LoadPacket()
                    End If

                    Station_Changed(Me.UserStation)
                    'Station
                    RaiseEvent StationChanged(Me.UserStation)

                Catch ex As Exception
                    MsgBox(String.Format("加载项目站失败,{0}", ex.Message))
                End Try

            End If
        End Using
    End Sub


    ''' <summary>
    ''' 初始化窗体元素
    ''' </summary>
    Private Sub InitializingForm()
        '显示主窗体头
        ShowFormTitle()
        '显示主窗体
        InitTabMain()

        '更新网络状态
        UpdateNetWorkStatus()

        '初始化状态到状态栏上
        UpdateNetWorkStatus(_networkStatus)
        UpdateDatabaseStatus(_databaseSyncStatus)
        UpdateComPortStatus(_comPortConnectStatus)
        UpdateStationEditStatus(_stationEditStatus)
        UpdateTestStatus(_testStatus)
    End Sub

#End Region

#Region "3.directories and settings"

    ''' <summary>
    ''' Delegates the directory checks to UtsPath; Load runs this before reading settings or signing
    ''' in.
    ''' </summary>
    Private Sub CheckDirectory()
        UtsPath.CheckDirectory()
    End Sub
    ''' <summary>
    ''' Reload re-reads the stored settings. The last project and station names are then copied into
    ''' WinSettings, which the rest of the form reads and writes instead of My.Settings.
    ''' </summary>
    Private Sub LoadSettings()
        ' 1.加载主窗体设置信息
        My.Settings.Reload()

        WinSettings.LastProjectName = My.Settings.LastProjectName
        WinSettings.LastStationName = My.Settings.LastStationName

    End Sub

    ''' <summary>
    ''' Reverse of LoadSettings: copies WinSettings back and persists it, so names recorded by
    ''' Station_Changed survive a restart.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.LastProjectName = WinSettings.LastProjectName
        My.Settings.LastStationName = WinSettings.LastStationName
        My.Settings.Save()
    End Sub

#End Region

#Region "4.monitor state thread"

    ''' <summary>
    ''' Polls every 100 ms until the form is disposed, then logs that the window closed.
    ''' </summary>
    Private Sub MonitorStatusThreadCallback()

        '显示监控状态
        While Not Me.IsDisposed '窗体处理对象未销毁则循环

            System.Threading.Thread.Sleep(100)

        End While

        Console.WriteLine("窗体已正常关闭")
    End Sub

    Private Sub ComportThreadCallback()
        TestComportTask.ComportTask()
    End Sub

    ''' <summary>
    ''' 启动监控状态线程
    ''' </summary>
    Private Sub StartStatusMonitorThread()

        '监测主窗体显示状态
        _threadMonitorStatus = New System.Threading.Thread(AddressOf MonitorStatusThreadCallback)
        ' Background threads end with the process, so closing the main form does not wait for
        ' either loop.
        _threadMonitorStatus.IsBackground = True
        _threadMonitorStatus.Start()

        '监测串口
        _threadComport = New System.Threading.Thread(AddressOf ComportThreadCallback)
        _threadComport.IsBackground = True
        _threadComport.Start()

    End Sub

    ''' <summary>
    ''' Thread references are kept in fields so the started threads stay reachable from the form.
    ''' </summary>
    Private _threadMonitorStatus As System.Threading.Thread
    Private _threadComport As System.Threading.Thread
    Private _threadProtectedThread As System.Threading.Thread


#End Region

#Region "20.main form events"
    ''' <summary>
    ''' Login runs before InitializingForm so the caption can include the user and the project page
    ''' receives UserInfo. Settings are loaded first because station loading later reads
    ''' WinSettings.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '首要步骤任务
        ' 1.检查文件目录
        CheckDirectory()

        ' 2.加载主窗体设置信息
        LoadSettings()

        '正常启动时步骤
        ' 1.显示登录窗体
        ShowLoginForm()
        ' 2.初始化窗体的各个元素
        InitializingForm()
        ' 3.启动监控状态线程
        StartStatusMonitorThread()

    End Sub

    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' 必须在登录窗体后的<FrmMain_Load>事件之后激发,否则窗体不会刷新显示
        ChangeUserStationWithoutShow()
    End Sub

    ''' <summary>
    ''' Menu and toolbar handlers only change SelectedIndex and rely on TabControlEnum order
    ''' matching the order pages were added.
    ''' </summary>
    Private Sub MsiStationTest_Click(sender As Object, e As EventArgs) Handles MsiStationTest.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationTest
    End Sub

    Private Sub MsiStationDesign_Click(sender As Object, e As EventArgs) Handles MsiStationDesign.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationDesign
    End Sub

    Private Sub MsiStationPlan_Click(sender As Object, e As EventArgs) Handles MsiStationPlan.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationPlan
    End Sub

    ''' <summary>
    ''' Opens the interactive station dialog; on success every subscribed page receives
    ''' StationChanged.
    ''' </summary>
    Private Sub TsBtnOpenStation_Click(sender As Object, e As EventArgs) Handles TsBtnOpenStation.Click
        ChangeUserStation()
    End Sub

    Private Sub TsBtnStationTest_Click(sender As Object, e As EventArgs) Handles TsBtnStationTest.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationTest
    End Sub

    Private Sub TsBtnStationDesign_Click(sender As Object, e As EventArgs) Handles TsBtnStationDesign.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationDesign
    End Sub

    Private Sub TsBtnStationPlan_Click(sender As Object, e As EventArgs) Handles TsBtnStationPlan.Click
        Me.TabMain.SelectedIndex = TabControlEnum.TpStationPlan
    End Sub

    Private Sub MsiAbout_Click(sender As Object, e As EventArgs) Handles MsiAbout.Click
        MsgBox(My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString())
    End Sub

    ''' <summary>
    ''' Persists the remembered project and station on every close, including a close requested
    ''' after a cancelled login.
    ''' </summary>
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

#End Region

End Class
