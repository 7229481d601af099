<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FServiceInstaller
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FServiceInstaller))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnSuspendJob = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbnHelp = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabDataSvc = New System.Windows.Forms.TabPage()
        Me.dgvDataJobs = New System.Windows.Forms.DataGridView()
        Me.JobName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.susp = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gboxCommands = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdStopDataService = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdStartDataService = New System.Windows.Forms.Button()
        Me.gboxInstall = New System.Windows.Forms.GroupBox()
        Me.cmdInstallDataSvc = New System.Windows.Forms.Button()
        Me.lblDataServiceState = New System.Windows.Forms.Label()
        Me.lblSvcStateCap = New System.Windows.Forms.Label()
        Me.tabImgSvc = New System.Windows.Forms.TabPage()
        Me.dgvImageJobs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdStopImageSvc = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdStartImageSrv = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdInstallImageSvc = New System.Windows.Forms.Button()
        Me.lblImageServiceState = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabBlogSvc = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdStopBlogService = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdStartBlogService = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdInstallBlogService = New System.Windows.Forms.Button()
        Me.lblBlogServiceState = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabDataSvc.SuspendLayout()
        CType(Me.dgvDataJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxCommands.SuspendLayout()
        Me.gboxInstall.SuspendLayout()
        Me.tabImgSvc.SuspendLayout()
        CType(Me.dgvImageJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabBlogSvc.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnSuspendJob, Me.tsbtnRefresh, Me.tsbtnExit, Me.tsbnHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(525, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnSuspendJob
        '
        Me.tsbtnSuspendJob.Image = My.Resources.Resources.applications_16
        Me.tsbtnSuspendJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSuspendJob.Name = "tsbtnSuspendJob"
        Me.tsbtnSuspendJob.Size = New System.Drawing.Size(158, 22)
        Me.tsbtnSuspendJob.Text = "&Suspend/UnSuspend Job"
        Me.tsbtnSuspendJob.ToolTipText = "Will not take effect until you stop and start the service again."
        '
        'tsbtnRefresh
        '
        Me.tsbtnRefresh.Image = My.Resources.Resources.refresh_16
        Me.tsbtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRefresh.Name = "tsbtnRefresh"
        Me.tsbtnRefresh.Size = New System.Drawing.Size(101, 22)
        Me.tsbtnRefresh.Text = "Refresh Status"
        '
        'tsbtnExit
        '
        Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExit.Image = My.Resources.Resources.close_16
        Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExit.Name = "tsbtnExit"
        Me.tsbtnExit.Size = New System.Drawing.Size(45, 22)
        Me.tsbtnExit.Text = "&Exit"
        '
        'tsbnHelp
        '
        Me.tsbnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbnHelp.Image = My.Resources.Resources.help_16
        Me.tsbnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbnHelp.Name = "tsbnHelp"
        Me.tsbnHelp.Size = New System.Drawing.Size(52, 22)
        Me.tsbnHelp.Tag = "http://help.example/service-controller/"
        Me.tsbnHelp.Text = "&Help"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabDataSvc)
        Me.TabControl1.Controls.Add(Me.tabImgSvc)
        Me.TabControl1.Controls.Add(Me.tabBlogSvc)
        Me.TabControl1.Location = New System.Drawing.Point(6, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(519, 512)
        Me.TabControl1.TabIndex = 5
        '
        'tabDataSvc
        '
        Me.tabDataSvc.Controls.Add(Me.dgvDataJobs)
        Me.tabDataSvc.Controls.Add(Me.gboxCommands)
        Me.tabDataSvc.Controls.Add(Me.gboxInstall)
        Me.tabDataSvc.Controls.Add(Me.lblDataServiceState)
        Me.tabDataSvc.Controls.Add(Me.lblSvcStateCap)
        Me.tabDataSvc.Location = New System.Drawing.Point(4, 27)
        Me.tabDataSvc.Name = "tabDataSvc"
        Me.tabDataSvc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDataSvc.Size = New System.Drawing.Size(511, 481)
        Me.tabDataSvc.TabIndex = 0
        Me.tabDataSvc.Text = "Data Service"
        Me.tabDataSvc.UseVisualStyleBackColor = True
        '
        'dgvDataJobs
        '
        Me.dgvDataJobs.AllowUserToAddRows = False
        Me.dgvDataJobs.AllowUserToDeleteRows = False
        Me.dgvDataJobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDataJobs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.JobName, Me.JobType, Me.susp})
        Me.dgvDataJobs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDataJobs.Location = New System.Drawing.Point(11, 51)
        Me.dgvDataJobs.MultiSelect = False
        Me.dgvDataJobs.Name = "dgvDataJobs"
        Me.dgvDataJobs.ReadOnly = True
        Me.dgvDataJobs.RowHeadersVisible = False
        Me.dgvDataJobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDataJobs.Size = New System.Drawing.Size(490, 181)
        Me.dgvDataJobs.TabIndex = 21
        '
        'JobName
        '
        Me.JobName.HeaderText = "Job Name"
        Me.JobName.Name = "JobName"
        Me.JobName.ReadOnly = True
        Me.JobName.Width = 200
        '
        'JobType
        '
        Me.JobType.HeaderText = "Incoming File"
        Me.JobType.Name = "JobType"
        Me.JobType.ReadOnly = True
        Me.JobType.Width = 200
        '
        'susp
        '
        Me.susp.HeaderText = "Susp"
        Me.susp.Name = "susp"
        Me.susp.ReadOnly = True
        Me.susp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.susp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.susp.Width = 50
        '
        'gboxCommands
        '
        Me.gboxCommands.Controls.Add(Me.Label3)
        Me.gboxCommands.Controls.Add(Me.cmdStopDataService)
        Me.gboxCommands.Controls.Add(Me.Label2)
        Me.gboxCommands.Controls.Add(Me.cmdStartDataService)
        Me.gboxCommands.Location = New System.Drawing.Point(11, 238)
        Me.gboxCommands.Name = "gboxCommands"
        Me.gboxCommands.Size = New System.Drawing.Size(490, 168)
        Me.gboxCommands.TabIndex = 20
        Me.gboxCommands.TabStop = False
        Me.gboxCommands.Text = "Service Commands"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(145, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(308, 53)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Stops the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you do not re-start it, the service will start ag" & _
    "ain when you restart Windows."
        '
        'cmdStopDataService
        '
        Me.cmdStopDataService.Location = New System.Drawing.Point(15, 102)
        Me.cmdStopDataService.Name = "cmdStopDataService"
        Me.cmdStopDataService.Size = New System.Drawing.Size(106, 56)
        Me.cmdStopDataService.TabIndex = 2
        Me.cmdStopDataService.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStopDataService.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(145, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(308, 53)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Starts the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You need to have defined some jobs before doing this or" & _
    " it will just stop again."
        '
        'cmdStartDataService
        '
        Me.cmdStartDataService.Location = New System.Drawing.Point(15, 28)
        Me.cmdStartDataService.Name = "cmdStartDataService"
        Me.cmdStartDataService.Size = New System.Drawing.Size(106, 56)
        Me.cmdStartDataService.TabIndex = 0
        Me.cmdStartDataService.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStartDataService.UseVisualStyleBackColor = True
        '
        'gboxInstall
        '
        Me.gboxInstall.Controls.Add(Me.cmdInstallDataSvc)
        Me.gboxInstall.Location = New System.Drawing.Point(11, 412)
        Me.gboxInstall.Name = "gboxInstall"
        Me.gboxInstall.Size = New System.Drawing.Size(490, 65)
        Me.gboxInstall.TabIndex = 19
        Me.gboxInstall.TabStop = False
        Me.gboxInstall.Text = "Install / Uninstall"
        '
        'cmdInstallDataSvc
        '
        Me.cmdInstallDataSvc.Location = New System.Drawing.Point(57, 23)
        Me.cmdInstallDataSvc.Name = "cmdInstallDataSvc"
        Me.cmdInstallDataSvc.Size = New System.Drawing.Size(377, 27)
        Me.cmdInstallDataSvc.TabIndex = 0
        Me.cmdInstallDataSvc.Text = "Install the QVS Data Service"
        Me.cmdInstallDataSvc.UseVisualStyleBackColor = True
        '
        'lblDataServiceState
        '
        Me.lblDataServiceState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataServiceState.Location = New System.Drawing.Point(223, 10)
        Me.lblDataServiceState.Name = "lblDataServiceState"
        Me.lblDataServiceState.Size = New System.Drawing.Size(278, 27)
        Me.lblDataServiceState.TabIndex = 18
        Me.lblDataServiceState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSvcStateCap
        '
        Me.lblSvcStateCap.BackColor = System.Drawing.Color.Transparent
        Me.lblSvcStateCap.Location = New System.Drawing.Point(8, 14)
        Me.lblSvcStateCap.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSvcStateCap.Name = "lblSvcStateCap"
        Me.lblSvcStateCap.Size = New System.Drawing.Size(208, 18)
        Me.lblSvcStateCap.TabIndex = 17
        Me.lblSvcStateCap.Text = "The QVS Data Service is:"
        Me.lblSvcStateCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabImgSvc
        '
        Me.tabImgSvc.Controls.Add(Me.dgvImageJobs)
        Me.tabImgSvc.Controls.Add(Me.GroupBox3)
        Me.tabImgSvc.Controls.Add(Me.GroupBox4)
        Me.tabImgSvc.Controls.Add(Me.lblImageServiceState)
        Me.tabImgSvc.Controls.Add(Me.Label13)
        Me.tabImgSvc.Location = New System.Drawing.Point(4, 27)
        Me.tabImgSvc.Name = "tabImgSvc"
        Me.tabImgSvc.Size = New System.Drawing.Size(511, 481)
        Me.tabImgSvc.TabIndex = 2
        Me.tabImgSvc.Text = "Image Service"
        Me.tabImgSvc.UseVisualStyleBackColor = True
        '
        'dgvImageJobs
        '
        Me.dgvImageJobs.AllowUserToAddRows = False
        Me.dgvImageJobs.AllowUserToDeleteRows = False
        Me.dgvImageJobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImageJobs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewCheckBoxColumn1})
        Me.dgvImageJobs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvImageJobs.Location = New System.Drawing.Point(11, 51)
        Me.dgvImageJobs.MultiSelect = False
        Me.dgvImageJobs.Name = "dgvImageJobs"
        Me.dgvImageJobs.ReadOnly = True
        Me.dgvImageJobs.RowHeadersVisible = False
        Me.dgvImageJobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvImageJobs.Size = New System.Drawing.Size(490, 181)
        Me.dgvImageJobs.TabIndex = 15
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Job Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 190
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Job Type"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Interval (Mins)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 135
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Susp"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cmdStopImageSvc)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.cmdStartImageSrv)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 238)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(490, 167)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Service Commands"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(145, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(308, 53)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Stops the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you do not re-start it, the service will start ag" & _
    "ain when you restart Windows."
        '
        'cmdStopImageSvc
        '
        Me.cmdStopImageSvc.Location = New System.Drawing.Point(15, 102)
        Me.cmdStopImageSvc.Name = "cmdStopImageSvc"
        Me.cmdStopImageSvc.Size = New System.Drawing.Size(106, 56)
        Me.cmdStopImageSvc.TabIndex = 2
        Me.cmdStopImageSvc.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStopImageSvc.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(145, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(308, 53)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Starts the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You need to have defined some jobs before doing this or" & _
    " it will just stop again."
        '
        'cmdStartImageSrv
        '
        Me.cmdStartImageSrv.Location = New System.Drawing.Point(15, 28)
        Me.cmdStartImageSrv.Name = "cmdStartImageSrv"
        Me.cmdStartImageSrv.Size = New System.Drawing.Size(106, 56)
        Me.cmdStartImageSrv.TabIndex = 0
        Me.cmdStartImageSrv.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStartImageSrv.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdInstallImageSvc)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 412)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(490, 62)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Install / Uninstall"
        '
        'cmdInstallImageSvc
        '
        Me.cmdInstallImageSvc.Location = New System.Drawing.Point(57, 23)
        Me.cmdInstallImageSvc.Name = "cmdInstallImageSvc"
        Me.cmdInstallImageSvc.Size = New System.Drawing.Size(377, 27)
        Me.cmdInstallImageSvc.TabIndex = 0
        Me.cmdInstallImageSvc.Text = "Install the QVS Image Service"
        Me.cmdInstallImageSvc.UseVisualStyleBackColor = True
        '
        'lblImageServiceState
        '
        Me.lblImageServiceState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageServiceState.Location = New System.Drawing.Point(223, 10)
        Me.lblImageServiceState.Name = "lblImageServiceState"
        Me.lblImageServiceState.Size = New System.Drawing.Size(278, 27)
        Me.lblImageServiceState.TabIndex = 12
        Me.lblImageServiceState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(11, 14)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 18)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "The QVS Image Service is:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabBlogSvc
        '
        Me.tabBlogSvc.Controls.Add(Me.GroupBox1)
        Me.tabBlogSvc.Controls.Add(Me.GroupBox2)
        Me.tabBlogSvc.Controls.Add(Me.lblBlogServiceState)
        Me.tabBlogSvc.Controls.Add(Me.Label7)
        Me.tabBlogSvc.Location = New System.Drawing.Point(4, 27)
        Me.tabBlogSvc.Name = "tabBlogSvc"
        Me.tabBlogSvc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBlogSvc.Size = New System.Drawing.Size(511, 481)
        Me.tabBlogSvc.TabIndex = 1
        Me.tabBlogSvc.Text = "Blog Alert Service"
        Me.tabBlogSvc.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmdStopBlogService)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmdStartBlogService)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(490, 172)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Service Commands"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(145, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(308, 56)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Stops the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you do not re-start it, the service will start ag" & _
    "ain when you restart Windows."
        '
        'cmdStopBlogService
        '
        Me.cmdStopBlogService.Location = New System.Drawing.Point(15, 100)
        Me.cmdStopBlogService.Name = "cmdStopBlogService"
        Me.cmdStopBlogService.Size = New System.Drawing.Size(106, 56)
        Me.cmdStopBlogService.TabIndex = 2
        Me.cmdStopBlogService.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStopBlogService.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(145, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(308, 56)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Starts the service running." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You need to have defined some jobs before doing this or" & _
    " it will just stop again."
        '
        'cmdStartBlogService
        '
        Me.cmdStartBlogService.Location = New System.Drawing.Point(15, 28)
        Me.cmdStartBlogService.Name = "cmdStartBlogService"
        Me.cmdStartBlogService.Size = New System.Drawing.Size(106, 56)
        Me.cmdStartBlogService.TabIndex = 0
        Me.cmdStartBlogService.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Service"
        Me.cmdStartBlogService.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdInstallBlogService)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 412)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(490, 62)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Install / Uninstall"
        '
        'cmdInstallBlogService
        '
        Me.cmdInstallBlogService.Location = New System.Drawing.Point(57, 23)
        Me.cmdInstallBlogService.Name = "cmdInstallBlogService"
        Me.cmdInstallBlogService.Size = New System.Drawing.Size(377, 27)
        Me.cmdInstallBlogService.TabIndex = 0
        Me.cmdInstallBlogService.Text = "Install the Blog Alert Service"
        Me.cmdInstallBlogService.UseVisualStyleBackColor = True
        '
        'lblBlogServiceState
        '
        Me.lblBlogServiceState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBlogServiceState.Location = New System.Drawing.Point(212, 10)
        Me.lblBlogServiceState.Name = "lblBlogServiceState"
        Me.lblBlogServiceState.Size = New System.Drawing.Size(289, 27)
        Me.lblBlogServiceState.TabIndex = 20
        Me.lblBlogServiceState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(7, 14)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(172, 18)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "The Blog Alert Service is:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Khaki
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 543)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(511, 68)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FServiceInstaller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(525, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FServiceInstaller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QVS Data/Image Service Controller"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabDataSvc.ResumeLayout(False)
        CType(Me.dgvDataJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxCommands.ResumeLayout(False)
        Me.gboxInstall.ResumeLayout(False)
        Me.tabImgSvc.ResumeLayout(False)
        CType(Me.dgvImageJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.tabBlogSvc.ResumeLayout(False)
        Me.tabBlogSvc.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSuspendJob As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabDataSvc As System.Windows.Forms.TabPage
    Friend WithEvents dgvDataJobs As System.Windows.Forms.DataGridView
    Friend WithEvents JobName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents susp As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gboxCommands As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdStopDataService As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdStartDataService As System.Windows.Forms.Button
    Friend WithEvents gboxInstall As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInstallDataSvc As System.Windows.Forms.Button
    Friend WithEvents lblDataServiceState As System.Windows.Forms.Label
    Friend WithEvents lblSvcStateCap As System.Windows.Forms.Label
    Friend WithEvents tabBlogSvc As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdStopBlogService As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdStartBlogService As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInstallBlogService As System.Windows.Forms.Button
    Friend WithEvents lblBlogServiceState As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tsbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabImgSvc As System.Windows.Forms.TabPage
    Friend WithEvents dgvImageJobs As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdStopImageSvc As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdStartImageSrv As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInstallImageSvc As System.Windows.Forms.Button
    Friend WithEvents lblImageServiceState As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
