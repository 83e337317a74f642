<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.StuMain = New System.Windows.Forms.StatusStrip()
        Me.TssLblDatabaseStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLblComPortStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLblNetWorkStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MnsMain = New System.Windows.Forms.MenuStrip()
        Me.MsiUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.注销ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退出QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsiStationTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsiStationDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsiStationPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsMain = New System.Windows.Forms.ToolStrip()
        Me.TsBtnOpenStation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtnStationTest = New System.Windows.Forms.ToolStripButton()
        Me.TsBtnStationDesign = New System.Windows.Forms.ToolStripButton()
        Me.TsBtnStationPlan = New System.Windows.Forms.ToolStripButton()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.ImgMainStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.TssLblTestStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLblEditStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StuMain.SuspendLayout()
        Me.MnsMain.SuspendLayout()
        Me.TsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'StuMain
        '
        Me.StuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TssLblComPortStatus, Me.TssLblDatabaseStatus, Me.TssLblNetWorkStatus, Me.TssLblTestStatus, Me.TssLblEditStatus})
        Me.StuMain.Location = New System.Drawing.Point(0, 552)
        Me.StuMain.Name = "StuMain"
        Me.StuMain.Size = New System.Drawing.Size(937, 22)
        Me.StuMain.TabIndex = 0
        Me.StuMain.Text = "StatusStrip1"
        '
        'TssLblDatabaseStatus
        '
        Me.TssLblDatabaseStatus.AutoSize = False
        Me.TssLblDatabaseStatus.Name = "TssLblDatabaseStatus"
        Me.TssLblDatabaseStatus.Size = New System.Drawing.Size(120, 17)
        Me.TssLblDatabaseStatus.Text = "数据状态"
        '
        'TssLblComPortStatus
        '
        Me.TssLblComPortStatus.AutoSize = False
        Me.TssLblComPortStatus.Name = "TssLblComPortStatus"
        Me.TssLblComPortStatus.Size = New System.Drawing.Size(120, 17)
        Me.TssLblComPortStatus.Text = "串口状态"
        '
        'TssLblNetWorkStatus
        '
        Me.TssLblNetWorkStatus.AutoSize = False
        Me.TssLblNetWorkStatus.Name = "TssLblNetWorkStatus"
        Me.TssLblNetWorkStatus.Size = New System.Drawing.Size(120, 17)
        Me.TssLblNetWorkStatus.Text = "网络状态"
        '
        'MnsMain
        '
        Me.MnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MsiUser, Me.MsiStationTest, Me.MsiStationDesign, Me.MsiStationPlan, Me.MsiHelp, Me.MsiAbout})
        Me.MnsMain.Location = New System.Drawing.Point(0, 0)
        Me.MnsMain.Name = "MnsMain"
        Me.MnsMain.Size = New System.Drawing.Size(937, 25)
        Me.MnsMain.TabIndex = 1
        Me.MnsMain.Text = "MenuStrip1"
        '
        'MsiUser
        '
        Me.MsiUser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.注销ToolStripMenuItem, Me.退出QToolStripMenuItem})
        Me.MsiUser.Name = "MsiUser"
        Me.MsiUser.Size = New System.Drawing.Size(61, 21)
        Me.MsiUser.Text = "用户(&U)"
        '
        '注销ToolStripMenuItem
        '
        Me.注销ToolStripMenuItem.Name = "注销ToolStripMenuItem"
        Me.注销ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.注销ToolStripMenuItem.Text = "注销(&C)"
        '
        '退出QToolStripMenuItem
        '
        Me.退出QToolStripMenuItem.Name = "退出QToolStripMenuItem"
        Me.退出QToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.退出QToolStripMenuItem.Text = "退出(&Q)"
        '
        'MsiStationTest
        '
        Me.MsiStationTest.Name = "MsiStationTest"
        Me.MsiStationTest.Size = New System.Drawing.Size(59, 21)
        Me.MsiStationTest.Text = "测试(&P)"
        '
        'MsiStationDesign
        '
        Me.MsiStationDesign.Name = "MsiStationDesign"
        Me.MsiStationDesign.Size = New System.Drawing.Size(61, 21)
        Me.MsiStationDesign.Text = "设计(&D)"
        '
        'MsiStationPlan
        '
        Me.MsiStationPlan.Name = "MsiStationPlan"
        Me.MsiStationPlan.Size = New System.Drawing.Size(59, 21)
        Me.MsiStationPlan.Text = "流程(&P)"
        '
        'MsiHelp
        '
        Me.MsiHelp.Name = "MsiHelp"
        Me.MsiHelp.Size = New System.Drawing.Size(61, 21)
        Me.MsiHelp.Text = "帮助(&H)"
        '
        'MsiAbout
        '
        Me.MsiAbout.Name = "MsiAbout"
        Me.MsiAbout.Size = New System.Drawing.Size(60, 21)
        Me.MsiAbout.Text = "关于(&A)"
        '
        'TsMain
        '
        Me.TsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtnOpenStation, Me.ToolStripSeparator1, Me.TsBtnStationTest, Me.TsBtnStationDesign, Me.TsBtnStationPlan})
        Me.TsMain.Location = New System.Drawing.Point(0, 25)
        Me.TsMain.Name = "TsMain"
        Me.TsMain.Size = New System.Drawing.Size(937, 25)
        Me.TsMain.TabIndex = 2
        Me.TsMain.Text = "ToolStrip1"
        '
        'TsBtnOpenStation
        '
        Me.TsBtnOpenStation.Image = CType(resources.GetObject("TsBtnOpenStation.Image"), System.Drawing.Image)
        Me.TsBtnOpenStation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnOpenStation.Name = "TsBtnOpenStation"
        Me.TsBtnOpenStation.Size = New System.Drawing.Size(76, 22)
        Me.TsBtnOpenStation.Text = "切换项目"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtnStationTest
        '
        Me.TsBtnStationTest.Image = CType(resources.GetObject("TsBtnStationTest.Image"), System.Drawing.Image)
        Me.TsBtnStationTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnStationTest.Name = "TsBtnStationTest"
        Me.TsBtnStationTest.Size = New System.Drawing.Size(76, 22)
        Me.TsBtnStationTest.Text = "测试页面"
        '
        'TsBtnStationDesign
        '
        Me.TsBtnStationDesign.Image = CType(resources.GetObject("TsBtnStationDesign.Image"), System.Drawing.Image)
        Me.TsBtnStationDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnStationDesign.Name = "TsBtnStationDesign"
        Me.TsBtnStationDesign.Size = New System.Drawing.Size(76, 22)
        Me.TsBtnStationDesign.Text = "设计页面"
        '
        'TsBtnStationPlan
        '
        Me.TsBtnStationPlan.Image = CType(resources.GetObject("TsBtnStationPlan.Image"), System.Drawing.Image)
        Me.TsBtnStationPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnStationPlan.Name = "TsBtnStationPlan"
        Me.TsBtnStationPlan.Size = New System.Drawing.Size(76, 22)
        Me.TsBtnStationPlan.Text = "流程页面"
        '
        'TabMain
        '
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 50)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(937, 502)
        Me.TabMain.TabIndex = 4
        '
        'ImgMainStatus
        '
        Me.ImgMainStatus.ImageStream = CType(resources.GetObject("ImgMainStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgMainStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgMainStatus.Images.SetKeyName(0, "database_green_21x21.png")
        Me.ImgMainStatus.Images.SetKeyName(1, "database_red_21x21.png")
        Me.ImgMainStatus.Images.SetKeyName(2, "database_yellow_21x21.png")
        Me.ImgMainStatus.Images.SetKeyName(3, "server_green_25x25.png")
        Me.ImgMainStatus.Images.SetKeyName(4, "server_red_27x27.png")
        Me.ImgMainStatus.Images.SetKeyName(5, "server_yellow_27x27.png")
        Me.ImgMainStatus.Images.SetKeyName(6, "uts_green_25x25.png")
        Me.ImgMainStatus.Images.SetKeyName(7, "uts_red_25x25.png")
        Me.ImgMainStatus.Images.SetKeyName(8, "uts_yellow_25x25.png")
        '
        'TssLblTestStatus
        '
        Me.TssLblTestStatus.AutoSize = False
        Me.TssLblTestStatus.Name = "TssLblTestStatus"
        Me.TssLblTestStatus.Size = New System.Drawing.Size(120, 17)
        Me.TssLblTestStatus.Text = "测试状态"
        '
        'TssLblEditStatus
        '
        Me.TssLblEditStatus.AutoSize = False
        Me.TssLblEditStatus.Name = "TssLblEditStatus"
        Me.TssLblEditStatus.Size = New System.Drawing.Size(120, 17)
        Me.TssLblEditStatus.Text = "编辑状态"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 574)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.TsMain)
        Me.Controls.Add(Me.MnsMain)
        Me.Controls.Add(Me.StuMain)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StuMain.ResumeLayout(False)
        Me.StuMain.PerformLayout()
        Me.MnsMain.ResumeLayout(False)
        Me.MnsMain.PerformLayout()
        Me.TsMain.ResumeLayout(False)
        Me.TsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StuMain As StatusStrip
    Friend WithEvents MnsMain As MenuStrip
    Friend WithEvents MsiUser As ToolStripMenuItem
    Friend WithEvents 注销ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 退出QToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MsiStationTest As ToolStripMenuItem
    Friend WithEvents MsiStationDesign As ToolStripMenuItem
    Friend WithEvents MsiHelp As ToolStripMenuItem
    Friend WithEvents MsiAbout As ToolStripMenuItem
    Friend WithEvents TsMain As ToolStrip
    Friend WithEvents TabMain As TabControl
    Friend WithEvents TsBtnOpenStation As ToolStripButton
    Friend WithEvents MsiStationPlan As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TsBtnStationTest As ToolStripButton
    Friend WithEvents TsBtnStationDesign As ToolStripButton
    Friend WithEvents TsBtnStationPlan As ToolStripButton
    Friend WithEvents TssLblDatabaseStatus As ToolStripStatusLabel
    Friend WithEvents ImgMainStatus As ImageList
    Friend WithEvents TssLblComPortStatus As ToolStripStatusLabel
    Friend WithEvents TssLblNetWorkStatus As ToolStripStatusLabel
    Friend WithEvents TssLblTestStatus As ToolStripStatusLabel
    Friend WithEvents TssLblEditStatus As ToolStripStatusLabel
End Class
