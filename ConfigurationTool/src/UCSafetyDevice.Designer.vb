Partial Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCSafetyDevice))
        Me.tmrFastRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.tabSD = New DevExpress.XtraTab.XtraTabControl()
        Me.tabSDConfiguration = New DevExpress.XtraTab.XtraTabPage()
        Me.grpAlarmStatus = New System.Windows.Forms.GroupBox()
        Me.cmdTestAlarm = New System.Windows.Forms.Button()
        Me.lblPointCount = New System.Windows.Forms.Label()
        Me.cmdBL = New System.Windows.Forms.Button()
        Me.lblAlarmIDC = New System.Windows.Forms.Label()
        Me.lblAlarmFlow = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblAlarmSource = New System.Windows.Forms.Label()
        Me.lblSystemStatus = New System.Windows.Forms.Label()
        Me.picSystemStatus = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpDevice = New System.Windows.Forms.GroupBox()
        Me.lblLogger = New System.Windows.Forms.Label()
        Me.prgLogger = New System.Windows.Forms.ProgressBar()
        Me.cmdEraseLog = New System.Windows.Forms.Button()
        Me.cmdDownloadLog = New System.Windows.Forms.Button()
        Me.grpGraph = New System.Windows.Forms.GroupBox()
        Me.cmdResetGraph = New System.Windows.Forms.Button()
        Me.cmdAutoScale = New System.Windows.Forms.Button()
        Me.cmdRecalculate = New System.Windows.Forms.Button()
        Me.cmdClearPoints = New System.Windows.Forms.Button()
        Me.grpConfig = New System.Windows.Forms.GroupBox()
        Me.tableAlarm = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboHSAlarmOn = New System.Windows.Forms.ComboBox()
        Me.cboLSAlarmOn = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboAuxInput = New System.Windows.Forms.ComboBox()
        Me.lblCurrentAuxState = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudAlarmResetTime = New System.Windows.Forms.NumericUpDown()
        Me.chkDisableReset = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudGuardTime = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.TCUpperLimitLine = New Steema.TeeChart.Styles.Line()
        Me.TCLowerLimitLine = New Steema.TeeChart.Styles.Line()
        Me.TCFlowPoints = New Steema.TeeChart.Styles.Points()
        Me.TCCurveFit = New Steema.TeeChart.Styles.Line()
        Me.TCCursor = New Steema.TeeChart.Styles.Points()
        Me.TCDragPointUpper = New Steema.TeeChart.Tools.DragPoint()
        Me.TCDragPointLower = New Steema.TeeChart.Tools.DragPoint()
        Me.TCMarkTips = New Steema.TeeChart.Tools.MarksTip()
        Me.TCNPUpper = New Steema.TeeChart.Tools.NearestPoint()
        Me.TCNPLower = New Steema.TeeChart.Tools.NearestPoint()
        Me.TCAnnotation = New Steema.TeeChart.Tools.Annotation()
        Me.tabSDGauges = New DevExpress.XtraTab.XtraTabPage()
        Me.grpGaugeConfig = New System.Windows.Forms.GroupBox()
        Me.grpDimmer = New System.Windows.Forms.GroupBox()
        Me.radioDimmer = New DevExpress.XtraEditors.RadioGroup()
        Me.grpMaxFlow = New System.Windows.Forms.GroupBox()
        Me.radioMaxFlow = New DevExpress.XtraEditors.RadioGroup()
        Me.grpAlarmFlash = New System.Windows.Forms.GroupBox()
        Me.lblFlash = New DevExpress.XtraEditors.LabelControl()
        Me.lblSpeed = New DevExpress.XtraEditors.LabelControl()
        Me.radioFlashType = New DevExpress.XtraEditors.RadioGroup()
        Me.radioFlashSpeed = New DevExpress.XtraEditors.RadioGroup()
        Me.grpColorPicker = New System.Windows.Forms.GroupBox()
        Me.sliderNeedle = New DevComponents.DotNetBar.Controls.Slider()
        Me.lblPresets = New DevExpress.XtraEditors.LabelControl()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.sliderBlue = New DevComponents.DotNetBar.Controls.Slider()
        Me.sliderGreen = New DevComponents.DotNetBar.Controls.Slider()
        Me.sliderRed = New DevComponents.DotNetBar.Controls.Slider()
        Me.gaugeWhite = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.CircularGauge2 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.ArcScaleBackgroundLayerComponent3 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleComponent3 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.ArcScaleBackgroundLayerComponent4 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleNeedleComponent2 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent()
        Me.ArcScaleComponent4 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.gaugeBlack = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.CircularGauge1 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.ArcScaleBackgroundLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.ArcScaleBackgroundLayerComponent2 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleNeedleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent()
        Me.ArcScaleComponent2 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.tabSDColorPicker = New DevExpress.XtraTab.XtraTabPage()
        Me.grpLiveGauges = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpFaceplateColor = New System.Windows.Forms.GroupBox()
        Me.radioFaceplateColor = New DevExpress.XtraEditors.RadioGroup()
        Me.gaugeFlow = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.CircularGauge4 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.ArcScaleBackgroundLayerComponent7 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleComponent7 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.ArcScaleBackgroundLayerComponent8 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleNeedleComponent4 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent()
        Me.ArcScaleComponent8 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.gaugeIDC = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.CircularGauge3 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.ArcScaleBackgroundLayerComponent5 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleComponent5 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.ArcScaleBackgroundLayerComponent6 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.ArcScaleNeedleComponent3 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent()
        Me.ArcScaleComponent6 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.tmrSlowRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.tmrConfigurationSave = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.tabSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSD.SuspendLayout()
        Me.tabSDConfiguration.SuspendLayout()
        Me.grpAlarmStatus.SuspendLayout()
        CType(Me.picSystemStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpDevice.SuspendLayout()
        Me.grpGraph.SuspendLayout()
        Me.grpConfig.SuspendLayout()
        Me.tableAlarm.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nudAlarmResetTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nudGuardTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSDGauges.SuspendLayout()
        Me.grpGaugeConfig.SuspendLayout()
        Me.grpDimmer.SuspendLayout()
        CType(Me.radioDimmer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMaxFlow.SuspendLayout()
        CType(Me.radioMaxFlow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAlarmFlash.SuspendLayout()
        CType(Me.radioFlashType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radioFlashSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpColorPicker.SuspendLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CircularGauge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleNeedleComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CircularGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleNeedleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSDColorPicker.SuspendLayout()
        Me.grpLiveGauges.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFaceplateColor.SuspendLayout()
        CType(Me.radioFaceplateColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CircularGauge4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleNeedleComponent4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CircularGauge3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleNeedleComponent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSD
        '
        Me.tabSD.Location = New System.Drawing.Point(40, 3)
        Me.tabSD.Name = "tabSD"
        Me.tabSD.SelectedTabPage = Me.tabSDConfiguration
        Me.tabSD.Size = New System.Drawing.Size(792, 550)
        Me.tabSD.TabIndex = 6
        Me.tabSD.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabSDConfiguration, Me.tabSDGauges, Me.tabSDColorPicker})
        '
        'tabSDConfiguration
        '
        Me.tabSDConfiguration.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tabSDConfiguration.Appearance.PageClient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabSDConfiguration.Appearance.PageClient.Options.UseBackColor = True
        Me.tabSDConfiguration.Appearance.PageClient.Options.UseForeColor = True
        Me.tabSDConfiguration.Controls.Add(Me.grpAlarmStatus)
        Me.tabSDConfiguration.Controls.Add(Me.TableLayoutPanel1)
        Me.tabSDConfiguration.Controls.Add(Me.grpConfig)
        Me.tabSDConfiguration.Controls.Add(Me.TChart1)
        Me.tabSDConfiguration.ImageIndex = 0
        Me.tabSDConfiguration.Name = "tabSDConfiguration"
        Me.tabSDConfiguration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSDConfiguration.Size = New System.Drawing.Size(785, 521)
        Me.tabSDConfiguration.Text = "Water/Methanol Failsafe Device Configuration"
        '
        'grpAlarmStatus
        '
        Me.grpAlarmStatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.grpAlarmStatus.Controls.Add(Me.cmdTestAlarm)
        Me.grpAlarmStatus.Controls.Add(Me.lblPointCount)
        Me.grpAlarmStatus.Controls.Add(Me.cmdBL)
        Me.grpAlarmStatus.Controls.Add(Me.lblAlarmIDC)
        Me.grpAlarmStatus.Controls.Add(Me.lblAlarmFlow)
        Me.grpAlarmStatus.Controls.Add(Me.Label13)
        Me.grpAlarmStatus.Controls.Add(Me.Label12)
        Me.grpAlarmStatus.Controls.Add(Me.Label8)
        Me.grpAlarmStatus.Controls.Add(Me.lblAlarmSource)
        Me.grpAlarmStatus.Controls.Add(Me.lblSystemStatus)
        Me.grpAlarmStatus.Controls.Add(Me.picSystemStatus)
        Me.grpAlarmStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAlarmStatus.Location = New System.Drawing.Point(566, 317)
        Me.grpAlarmStatus.Name = "grpAlarmStatus"
        Me.grpAlarmStatus.Size = New System.Drawing.Size(216, 185)
        Me.grpAlarmStatus.TabIndex = 12
        Me.grpAlarmStatus.TabStop = False
        Me.grpAlarmStatus.Text = "Alarm Status"
        '
        'cmdTestAlarm
        '
        Me.cmdTestAlarm.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTestAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestAlarm.Location = New System.Drawing.Point(57, 159)
        Me.cmdTestAlarm.Name = "cmdTestAlarm"
        Me.cmdTestAlarm.Size = New System.Drawing.Size(96, 20)
        Me.cmdTestAlarm.TabIndex = 58
        Me.cmdTestAlarm.Text = "Alarm Test"
        Me.cmdTestAlarm.UseVisualStyleBackColor = True
        '
        'lblPointCount
        '
        Me.lblPointCount.AutoSize = True
        Me.lblPointCount.Location = New System.Drawing.Point(6, 48)
        Me.lblPointCount.Name = "lblPointCount"
        Me.lblPointCount.Size = New System.Drawing.Size(16, 17)
        Me.lblPointCount.TabIndex = 55
        Me.lblPointCount.Text = "0"
        Me.lblPointCount.Visible = False
        '
        'cmdBL
        '
        Me.cmdBL.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBL.Location = New System.Drawing.Point(6, 20)
        Me.cmdBL.Name = "cmdBL"
        Me.cmdBL.Size = New System.Drawing.Size(61, 23)
        Me.cmdBL.TabIndex = 54
        Me.cmdBL.Text = "Blargh"
        Me.cmdBL.UseVisualStyleBackColor = True
        Me.cmdBL.Visible = False
        '
        'lblAlarmIDC
        '
        Me.lblAlarmIDC.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAlarmIDC.AutoSize = True
        Me.lblAlarmIDC.Location = New System.Drawing.Point(140, 128)
        Me.lblAlarmIDC.Name = "lblAlarmIDC"
        Me.lblAlarmIDC.Size = New System.Drawing.Size(28, 17)
        Me.lblAlarmIDC.TabIndex = 53
        Me.lblAlarmIDC.Text = "n/a"
        '
        'lblAlarmFlow
        '
        Me.lblAlarmFlow.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAlarmFlow.AutoSize = True
        Me.lblAlarmFlow.Location = New System.Drawing.Point(140, 111)
        Me.lblAlarmFlow.Name = "lblAlarmFlow"
        Me.lblAlarmFlow.Size = New System.Drawing.Size(28, 17)
        Me.lblAlarmFlow.TabIndex = 52
        Me.lblAlarmFlow.Text = "n/a"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(106, 17)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "Alarm INJ (%) : "
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 17)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Alarm Flow (cc/min) : "
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Source :"
        '
        'lblAlarmSource
        '
        Me.lblAlarmSource.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAlarmSource.AutoSize = True
        Me.lblAlarmSource.Location = New System.Drawing.Point(140, 94)
        Me.lblAlarmSource.Name = "lblAlarmSource"
        Me.lblAlarmSource.Size = New System.Drawing.Size(66, 17)
        Me.lblAlarmSource.TabIndex = 48
        Me.lblAlarmSource.Text = "No Alarm"
        '
        'lblSystemStatus
        '
        Me.lblSystemStatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSystemStatus.AutoSize = True
        Me.lblSystemStatus.Location = New System.Drawing.Point(107, 48)
        Me.lblSystemStatus.Name = "lblSystemStatus"
        Me.lblSystemStatus.Size = New System.Drawing.Size(49, 17)
        Me.lblSystemStatus.TabIndex = 47
        Me.lblSystemStatus.Text = "Offline"
        '
        'picSystemStatus
        '
        Me.picSystemStatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.picSystemStatus.BackgroundImage = My.Resources.Resources.led_circle_grey_svg
        Me.picSystemStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSystemStatus.Location = New System.Drawing.Point(14, 22)
        Me.picSystemStatus.Name = "picSystemStatus"
        Me.picSystemStatus.Size = New System.Drawing.Size(66, 66)
        Me.picSystemStatus.TabIndex = 28
        Me.picSystemStatus.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.grpDevice, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpGraph, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(645, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(140, 305)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'grpDevice
        '
        Me.grpDevice.Controls.Add(Me.lblLogger)
        Me.grpDevice.Controls.Add(Me.prgLogger)
        Me.grpDevice.Controls.Add(Me.cmdEraseLog)
        Me.grpDevice.Controls.Add(Me.cmdDownloadLog)
        Me.grpDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDevice.Location = New System.Drawing.Point(3, 186)
        Me.grpDevice.Name = "grpDevice"
        Me.grpDevice.Size = New System.Drawing.Size(134, 116)
        Me.grpDevice.TabIndex = 1
        Me.grpDevice.TabStop = False
        Me.grpDevice.Text = "Logger"
        '
        'lblLogger
        '
        Me.lblLogger.AutoSize = True
        Me.lblLogger.Location = New System.Drawing.Point(4, 20)
        Me.lblLogger.Name = "lblLogger"
        Me.lblLogger.Size = New System.Drawing.Size(44, 17)
        Me.lblLogger.TabIndex = 49
        Me.lblLogger.Text = "100%"
        '
        'prgLogger
        '
        Me.prgLogger.Location = New System.Drawing.Point(49, 22)
        Me.prgLogger.Name = "prgLogger"
        Me.prgLogger.Size = New System.Drawing.Size(76, 15)
        Me.prgLogger.TabIndex = 48
        '
        'cmdEraseLog
        '
        Me.cmdEraseLog.Location = New System.Drawing.Point(7, 84)
        Me.cmdEraseLog.Name = "cmdEraseLog"
        Me.cmdEraseLog.Size = New System.Drawing.Size(121, 25)
        Me.cmdEraseLog.TabIndex = 1
        Me.cmdEraseLog.Text = "Clear Log"
        Me.cmdEraseLog.UseVisualStyleBackColor = True
        '
        'cmdDownloadLog
        '
        Me.cmdDownloadLog.Location = New System.Drawing.Point(7, 48)
        Me.cmdDownloadLog.Name = "cmdDownloadLog"
        Me.cmdDownloadLog.Size = New System.Drawing.Size(121, 25)
        Me.cmdDownloadLog.TabIndex = 0
        Me.cmdDownloadLog.Text = "Download Log"
        Me.cmdDownloadLog.UseVisualStyleBackColor = True
        '
        'grpGraph
        '
        Me.grpGraph.Controls.Add(Me.cmdResetGraph)
        Me.grpGraph.Controls.Add(Me.cmdAutoScale)
        Me.grpGraph.Controls.Add(Me.cmdRecalculate)
        Me.grpGraph.Controls.Add(Me.cmdClearPoints)
        Me.grpGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGraph.Location = New System.Drawing.Point(3, 3)
        Me.grpGraph.Name = "grpGraph"
        Me.grpGraph.Size = New System.Drawing.Size(134, 177)
        Me.grpGraph.TabIndex = 0
        Me.grpGraph.TabStop = False
        Me.grpGraph.Text = "Graph"
        '
        'cmdResetGraph
        '
        Me.cmdResetGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetGraph.Location = New System.Drawing.Point(7, 101)
        Me.cmdResetGraph.Name = "cmdResetGraph"
        Me.cmdResetGraph.Size = New System.Drawing.Size(121, 23)
        Me.cmdResetGraph.TabIndex = 50
        Me.cmdResetGraph.Text = "Reset Limits"
        Me.cmdResetGraph.UseVisualStyleBackColor = True
        '
        'cmdAutoScale
        '
        Me.cmdAutoScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAutoScale.Location = New System.Drawing.Point(7, 27)
        Me.cmdAutoScale.Name = "cmdAutoScale"
        Me.cmdAutoScale.Size = New System.Drawing.Size(121, 23)
        Me.cmdAutoScale.TabIndex = 3
        Me.cmdAutoScale.Text = "Auto Scale"
        Me.cmdAutoScale.UseVisualStyleBackColor = True
        '
        'cmdRecalculate
        '
        Me.cmdRecalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecalculate.Location = New System.Drawing.Point(7, 64)
        Me.cmdRecalculate.Name = "cmdRecalculate"
        Me.cmdRecalculate.Size = New System.Drawing.Size(121, 23)
        Me.cmdRecalculate.TabIndex = 1
        Me.cmdRecalculate.Text = "Auto Set Limits"
        Me.cmdRecalculate.UseVisualStyleBackColor = True
        '
        'cmdClearPoints
        '
        Me.cmdClearPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearPoints.Location = New System.Drawing.Point(7, 138)
        Me.cmdClearPoints.Name = "cmdClearPoints"
        Me.cmdClearPoints.Size = New System.Drawing.Size(121, 25)
        Me.cmdClearPoints.TabIndex = 0
        Me.cmdClearPoints.Text = "Clear Graph"
        Me.cmdClearPoints.UseVisualStyleBackColor = True
        '
        'grpConfig
        '
        Me.grpConfig.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.grpConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpConfig.Controls.Add(Me.tableAlarm)
        Me.grpConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpConfig.Location = New System.Drawing.Point(6, 317)
        Me.grpConfig.Name = "grpConfig"
        Me.grpConfig.Size = New System.Drawing.Size(554, 185)
        Me.grpConfig.TabIndex = 9
        Me.grpConfig.TabStop = False
        Me.grpConfig.Text = "Alarm Configuration"
        '
        'tableAlarm
        '
        Me.tableAlarm.ColumnCount = 3
        Me.tableAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableAlarm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableAlarm.Controls.Add(Me.Label5, 0, 7)
        Me.tableAlarm.Controls.Add(Me.Label9, 0, 3)
        Me.tableAlarm.Controls.Add(Me.Label10, 0, 4)
        Me.tableAlarm.Controls.Add(Me.Label4, 0, 8)
        Me.tableAlarm.Controls.Add(Me.Label14, 0, 1)
        Me.tableAlarm.Controls.Add(Me.cboHSAlarmOn, 1, 7)
        Me.tableAlarm.Controls.Add(Me.cboLSAlarmOn, 1, 8)
        Me.tableAlarm.Controls.Add(Me.Label3, 2, 7)
        Me.tableAlarm.Controls.Add(Me.Label6, 2, 8)
        Me.tableAlarm.Controls.Add(Me.cboAuxInput, 2, 1)
        Me.tableAlarm.Controls.Add(Me.lblCurrentAuxState, 1, 1)
        Me.tableAlarm.Controls.Add(Me.TableLayoutPanel2, 1, 4)
        Me.tableAlarm.Controls.Add(Me.chkDisableReset, 2, 4)
        Me.tableAlarm.Controls.Add(Me.TableLayoutPanel3, 1, 3)
        Me.tableAlarm.Location = New System.Drawing.Point(12, 17)
        Me.tableAlarm.Name = "tableAlarm"
        Me.tableAlarm.RowCount = 9
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableAlarm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableAlarm.Size = New System.Drawing.Size(536, 165)
        Me.tableAlarm.TabIndex = 42
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "12V Output"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 17)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Alarm Delay"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 17)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Alarm Reset"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 17)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "GND Output"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 17)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Aux Input Status"
        '
        'cboHSAlarmOn
        '
        Me.cboHSAlarmOn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboHSAlarmOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHSAlarmOn.FormattingEnabled = True
        Me.cboHSAlarmOn.Items.AddRange(New Object() {"Off when alarm is triggered", "On when alarm is triggered"})
        Me.cboHSAlarmOn.Location = New System.Drawing.Point(143, 123)
        Me.cboHSAlarmOn.Name = "cboHSAlarmOn"
        Me.cboHSAlarmOn.Size = New System.Drawing.Size(196, 24)
        Me.cboHSAlarmOn.TabIndex = 20
        '
        'cboLSAlarmOn
        '
        Me.cboLSAlarmOn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboLSAlarmOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLSAlarmOn.FormattingEnabled = True
        Me.cboLSAlarmOn.Items.AddRange(New Object() {"Off when alarm is triggered", "On when alarm is triggered"})
        Me.cboLSAlarmOn.Location = New System.Drawing.Point(143, 153)
        Me.cboLSAlarmOn.Name = "cboLSAlarmOn"
        Me.cboLSAlarmOn.Size = New System.Drawing.Size(196, 24)
        Me.cboLSAlarmOn.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(354, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 17)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "(1.5 Amps Max)"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(354, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 17)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "(1.5 Amps Max)"
        '
        'cboAuxInput
        '
        Me.cboAuxInput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboAuxInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuxInput.Enabled = False
        Me.cboAuxInput.FormattingEnabled = True
        Me.cboAuxInput.Items.AddRange(New Object() {"Alarm triggered when grounded", "Alarm triggered when not grounded"})
        Me.cboAuxInput.Location = New System.Drawing.Point(405, 11)
        Me.cboAuxInput.Name = "cboAuxInput"
        Me.cboAuxInput.Size = New System.Drawing.Size(77, 24)
        Me.cboAuxInput.TabIndex = 26
        Me.cboAuxInput.Visible = False
        '
        'lblCurrentAuxState
        '
        Me.lblCurrentAuxState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCurrentAuxState.AutoSize = True
        Me.lblCurrentAuxState.Location = New System.Drawing.Point(228, 14)
        Me.lblCurrentAuxState.Name = "lblCurrentAuxState"
        Me.lblCurrentAuxState.Size = New System.Drawing.Size(27, 17)
        Me.lblCurrentAuxState.TabIndex = 55
        Me.lblCurrentAuxState.Text = "Off"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nudAlarmResetTime, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(135, 82)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(213, 27)
        Me.TableLayoutPanel2.TabIndex = 58
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(109, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 17)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "seconds"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudAlarmResetTime
        '
        Me.nudAlarmResetTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.nudAlarmResetTime.Location = New System.Drawing.Point(20, 3)
        Me.nudAlarmResetTime.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAlarmResetTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAlarmResetTime.Name = "nudAlarmResetTime"
        Me.nudAlarmResetTime.Size = New System.Drawing.Size(65, 23)
        Me.nudAlarmResetTime.TabIndex = 63
        Me.nudAlarmResetTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAlarmResetTime.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkDisableReset
        '
        Me.chkDisableReset.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkDisableReset.AutoSize = True
        Me.chkDisableReset.Location = New System.Drawing.Point(354, 85)
        Me.chkDisableReset.Name = "chkDisableReset"
        Me.chkDisableReset.Size = New System.Drawing.Size(148, 21)
        Me.chkDisableReset.TabIndex = 63
        Me.chkDisableReset.Text = "Disable Auto Reset"
        Me.chkDisableReset.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.nudGuardTime, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(135, 49)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(213, 27)
        Me.TableLayoutPanel3.TabIndex = 64
        '
        'nudGuardTime
        '
        Me.nudGuardTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.nudGuardTime.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudGuardTime.Location = New System.Drawing.Point(20, 3)
        Me.nudGuardTime.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudGuardTime.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudGuardTime.Name = "nudGuardTime"
        Me.nudGuardTime.Size = New System.Drawing.Size(65, 23)
        Me.nudGuardTime.TabIndex = 60
        Me.nudGuardTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudGuardTime.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(109, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "milliseconds"
        '
        'TChart1
        '
        Me.TChart1.Aspect.ElevationFloat = 345.0R
        Me.TChart1.Aspect.RotationFloat = 345.0R
        Me.TChart1.Aspect.View3D = False
        Me.TChart1.Axes.Bottom.AutomaticMaximum = False
        Me.TChart1.Axes.Bottom.AutomaticMinimum = False
        Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Bottom.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Bottom.Increment = 10.0R
        Me.TChart1.Axes.Bottom.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Bottom.Maximum = 100.0R
        Me.TChart1.Axes.Bottom.MaximumOffset = 5
        Me.TChart1.Axes.Bottom.Minimum = 0.0R
        Me.TChart1.Axes.Bottom.MinimumOffset = 5
        Me.TChart1.Axes.Bottom.Ticks.Length = 2
        Me.TChart1.Axes.Bottom.Title.Caption = "Injection (%)"
        Me.TChart1.Axes.Bottom.Title.Font.Bold = True
        Me.TChart1.Axes.Bottom.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Bottom.Title.Font.Size = 12
        Me.TChart1.Axes.Bottom.Title.Font.SizeFloat = 12.0!
        Me.TChart1.Axes.Bottom.Title.Lines = New String() {"Injection (%)"}
        Me.TChart1.Axes.Depth.Automatic = True
        Me.TChart1.Axes.Depth.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Depth.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Depth.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Depth.Ticks.Length = 2
        Me.TChart1.Axes.Depth.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Depth.Title.Font.Size = 9
        Me.TChart1.Axes.Depth.Title.Font.SizeFloat = 9.0!
        Me.TChart1.Axes.DepthTop.Automatic = True
        Me.TChart1.Axes.DepthTop.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.DepthTop.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.DepthTop.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.DepthTop.Ticks.Length = 2
        Me.TChart1.Axes.DepthTop.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.DepthTop.Title.Font.Size = 9
        Me.TChart1.Axes.DepthTop.Title.Font.SizeFloat = 9.0!
        Me.TChart1.Axes.Left.AutomaticMaximum = False
        Me.TChart1.Axes.Left.AutomaticMinimum = False
        Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Left.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Left.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Left.Labels.Font.Shadow.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Left.Maximum = 1000.0R
        Me.TChart1.Axes.Left.MaximumOffset = 10
        Me.TChart1.Axes.Left.Minimum = 0.0R
        Me.TChart1.Axes.Left.MinimumOffset = 5
        Me.TChart1.Axes.Left.Ticks.Length = 2
        Me.TChart1.Axes.Left.Title.Caption = "Flow (cc/min)"
        Me.TChart1.Axes.Left.Title.Font.Bold = True
        Me.TChart1.Axes.Left.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Left.Title.Font.Shadow.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Left.Title.Font.Size = 12
        Me.TChart1.Axes.Left.Title.Font.SizeFloat = 12.0!
        Me.TChart1.Axes.Left.Title.Lines = New String() {"Flow (cc/min)"}
        Me.TChart1.Axes.Right.Automatic = True
        Me.TChart1.Axes.Right.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Right.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Right.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Right.Labels.Font.Shadow.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Right.Ticks.Length = 2
        Me.TChart1.Axes.Right.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Right.Title.Font.Size = 9
        Me.TChart1.Axes.Right.Title.Font.SizeFloat = 9.0!
        Me.TChart1.Axes.Right.Visible = False
        Me.TChart1.Axes.Top.Automatic = True
        Me.TChart1.Axes.Top.Grid.Color = System.Drawing.Color.Gray
        Me.TChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TChart1.Axes.Top.Grid.ZPosition = 0.0R
        Me.TChart1.Axes.Top.Labels.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Top.Ticks.Length = 2
        Me.TChart1.Axes.Top.Title.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Axes.Top.Title.Font.Size = 9
        Me.TChart1.Axes.Top.Title.Font.SizeFloat = 9.0!
        Me.TChart1.BackColor = System.Drawing.SystemColors.ControlText
        Me.TChart1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart1.Header.AdjustFrame = False
        Me.TChart1.Header.Font.Bold = True
        Me.TChart1.Header.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Header.Font.Size = 12
        Me.TChart1.Header.Font.SizeFloat = 12.0!
        Me.TChart1.Header.Lines = New String() {""}
        Me.TChart1.Header.Visible = False
        Me.TChart1.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom
        Me.TChart1.Legend.Bevel.ColorOne = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Legend.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Legend.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Legend.Font.Size = 9
        Me.TChart1.Legend.Font.SizeFloat = 9.0!
        Me.TChart1.Legend.Shadow.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Legend.Shadow.Visible = True
        Me.TChart1.Legend.Title.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Legend.Title.Font.Bold = True
        Me.TChart1.Legend.Title.Pen.Visible = False
        Me.TChart1.Location = New System.Drawing.Point(6, 6)
        Me.TChart1.Name = "TChart1"
        Me.TChart1.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None
        Me.TChart1.Panel.Brush.Color = System.Drawing.SystemColors.ControlText
        Me.TChart1.Panel.Gradient.EndColor = System.Drawing.Color.Yellow
        Me.TChart1.Panel.Gradient.MiddleColor = System.Drawing.Color.Empty
        Me.TChart1.Panel.Gradient.StartColor = System.Drawing.Color.White
        Me.TChart1.Panel.MarginBottom = 10.0R
        Me.TChart1.Panel.MarginLeft = 15.0R
        Me.TChart1.Panel.MarginRight = 15.0R
        Me.TChart1.Panel.MarginTop = 10.0R
        Me.TChart1.Panel.MarginUnits = Steema.TeeChart.PanelMarginUnits.Pixels
        Me.TChart1.Panel.Pen.Width = 0
        Me.TChart1.Panel.Shadow.Height = 0
        Me.TChart1.Panel.Shadow.Width = 0
        Me.TChart1.Panning.Allow = Steema.TeeChart.ScrollModes.None
        Me.TChart1.Series.Add(Me.TCUpperLimitLine)
        Me.TChart1.Series.Add(Me.TCLowerLimitLine)
        Me.TChart1.Series.Add(Me.TCFlowPoints)
        Me.TChart1.Series.Add(Me.TCCurveFit)
        Me.TChart1.Series.Add(Me.TCCursor)
        Me.TChart1.Size = New System.Drawing.Size(633, 305)
        Me.TChart1.TabIndex = 6
        Me.TChart1.Tools.Add(Me.TCDragPointUpper)
        Me.TChart1.Tools.Add(Me.TCDragPointLower)
        Me.TChart1.Tools.Add(Me.TCMarkTips)
        Me.TChart1.Tools.Add(Me.TCNPUpper)
        Me.TChart1.Tools.Add(Me.TCNPLower)
        Me.TChart1.Tools.Add(Me.TCAnnotation)
        Me.TChart1.Walls.Back.AutoHide = False
        Me.TChart1.Walls.Bottom.AutoHide = False
        Me.TChart1.Walls.Left.AutoHide = False
        Me.TChart1.Walls.Right.AutoHide = False
        Me.TChart1.Walls.Right.Brush.Color = System.Drawing.Color.Silver
        Me.TChart1.Zoom.Allow = False
        '
        'TCUpperLimitLine
        '
        Me.TCUpperLimitLine.Brush.Color = System.Drawing.Color.Red
        Me.TCUpperLimitLine.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCUpperLimitLine.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.TCUpperLimitLine.Marks.Callout.ArrowHeadSize = 8
        Me.TCUpperLimitLine.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.TCUpperLimitLine.Marks.Callout.Distance = 0
        Me.TCUpperLimitLine.Marks.Callout.Draw3D = False
        Me.TCUpperLimitLine.Marks.Callout.Length = 10
        Me.TCUpperLimitLine.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCUpperLimitLine.Marks.Shadow.Visible = True
        Me.TCUpperLimitLine.Marks.Symbol.Shadow.Visible = True
        Me.TCUpperLimitLine.Pointer.Brush.Color = System.Drawing.Color.Red
        Me.TCUpperLimitLine.Pointer.Dark3D = False
        Me.TCUpperLimitLine.Pointer.Draw3D = False
        Me.TCUpperLimitLine.Pointer.HorizSize = 5
        Me.TCUpperLimitLine.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.TCUpperLimitLine.Pointer.VertSize = 5
        Me.TCUpperLimitLine.Pointer.Visible = True
        Me.TCUpperLimitLine.Title = "Upper Limit"
        Me.TCUpperLimitLine.XValues.DataMember = "X"
        Me.TCUpperLimitLine.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.TCUpperLimitLine.YValues.DataMember = "Y"
        '
        'TCLowerLimitLine
        '
        Me.TCLowerLimitLine.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TCLowerLimitLine.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCLowerLimitLine.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.TCLowerLimitLine.Marks.Callout.ArrowHeadSize = 8
        Me.TCLowerLimitLine.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.TCLowerLimitLine.Marks.Callout.Distance = 0
        Me.TCLowerLimitLine.Marks.Callout.Draw3D = False
        Me.TCLowerLimitLine.Marks.Callout.Length = 10
        Me.TCLowerLimitLine.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCLowerLimitLine.Marks.Shadow.Visible = True
        Me.TCLowerLimitLine.Marks.Symbol.Shadow.Visible = True
        Me.TCLowerLimitLine.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TCLowerLimitLine.Pointer.Dark3D = False
        Me.TCLowerLimitLine.Pointer.Draw3D = False
        Me.TCLowerLimitLine.Pointer.HorizSize = 5
        Me.TCLowerLimitLine.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.TCLowerLimitLine.Pointer.VertSize = 5
        Me.TCLowerLimitLine.Pointer.Visible = True
        Me.TCLowerLimitLine.Title = "Lower Limit"
        Me.TCLowerLimitLine.XValues.DataMember = "X"
        Me.TCLowerLimitLine.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.TCLowerLimitLine.YValues.DataMember = "Y"
        '
        'TCFlowPoints
        '
        Me.TCFlowPoints.Depth = -10
        Me.TCFlowPoints.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCFlowPoints.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.TCFlowPoints.Marks.Callout.ArrowHeadSize = 8
        Me.TCFlowPoints.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.TCFlowPoints.Marks.Callout.Distance = 0
        Me.TCFlowPoints.Marks.Callout.Draw3D = False
        Me.TCFlowPoints.Marks.Callout.Length = 0
        Me.TCFlowPoints.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCFlowPoints.Marks.Shadow.Visible = True
        Me.TCFlowPoints.Marks.Symbol.Shadow.Visible = True
        Me.TCFlowPoints.Pointer.Brush.Color = System.Drawing.Color.Yellow
        Me.TCFlowPoints.Pointer.Brush.ForegroundColor = System.Drawing.Color.Empty
        Me.TCFlowPoints.Pointer.Pen.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCFlowPoints.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCFlowPoints.Pointer.Visible = True
        Me.TCFlowPoints.Title = "INJ% vs Flow"
        Me.TCFlowPoints.XValues.DataMember = "X"
        Me.TCFlowPoints.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.TCFlowPoints.YValues.DataMember = "Y"
        '
        'TCCurveFit
        '
        Me.TCCurveFit.Brush.Color = System.Drawing.Color.Blue
        Me.TCCurveFit.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TCCurveFit.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.TCCurveFit.Marks.Callout.ArrowHeadSize = 8
        Me.TCCurveFit.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.TCCurveFit.Marks.Callout.Distance = 0
        Me.TCCurveFit.Marks.Callout.Draw3D = False
        Me.TCCurveFit.Marks.Callout.Length = 10
        Me.TCCurveFit.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCCurveFit.Marks.Shadow.Visible = True
        Me.TCCurveFit.Marks.Symbol.Shadow.Visible = True
        Me.TCCurveFit.Pointer.Brush.Color = System.Drawing.Color.Blue
        Me.TCCurveFit.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCCurveFit.Title = "CurveFit"
        Me.TCCurveFit.Visible = False
        Me.TCCurveFit.XValues.DataMember = "X"
        Me.TCCurveFit.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.TCCurveFit.YValues.DataMember = "Y"
        '
        'TCCursor
        '
        Me.TCCursor.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.TCCursor.Marks.Callout.ArrowHead = Steema.TeeChart.Styles.ArrowHeadStyles.None
        Me.TCCursor.Marks.Callout.ArrowHeadSize = 8
        Me.TCCursor.Marks.Callout.Brush.Color = System.Drawing.Color.Black
        Me.TCCursor.Marks.Callout.Distance = 0
        Me.TCCursor.Marks.Callout.Draw3D = False
        Me.TCCursor.Marks.Callout.Length = 0
        Me.TCCursor.Marks.Callout.Style = Steema.TeeChart.Styles.PointerStyles.Rectangle
        Me.TCCursor.Marks.Shadow.Visible = True
        Me.TCCursor.Marks.Symbol.Shadow.Visible = True
        Me.TCCursor.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TCCursor.Pointer.HorizSize = 6
        Me.TCCursor.Pointer.Pen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TCCursor.Pointer.Pen.Width = 3
        Me.TCCursor.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.DiagCross
        Me.TCCursor.Pointer.VertSize = 6
        Me.TCCursor.Pointer.Visible = True
        Me.TCCursor.Title = "Cursor"
        Me.TCCursor.Visible = False
        Me.TCCursor.XValues.DataMember = "X"
        Me.TCCursor.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.TCCursor.YValues.DataMember = "Y"
        '
        'TCDragPointUpper
        '
        Me.TCDragPointUpper.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.TCDragPointUpper.Series = Me.TCUpperLimitLine
        Me.TCDragPointUpper.Style = Steema.TeeChart.Tools.DragPointStyles.Y
        '
        'TCDragPointLower
        '
        Me.TCDragPointLower.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.TCDragPointLower.Series = Me.TCLowerLimitLine
        Me.TCDragPointLower.Style = Steema.TeeChart.Tools.DragPointStyles.Y
        '
        'TCMarkTips
        '
        Me.TCMarkTips.Series = Me.TCFlowPoints
        Me.TCMarkTips.Style = Steema.TeeChart.Styles.MarksStyles.XY
        '
        'TCNPUpper
        '
        Me.TCNPUpper.DrawLine = False
        Me.TCNPUpper.Pen.Color = System.Drawing.Color.White
        Me.TCNPUpper.Series = Me.TCUpperLimitLine
        Me.TCNPUpper.Size = 10
        Me.TCNPUpper.Style = Steema.TeeChart.Tools.NearestPointStyles.None
        '
        'TCNPLower
        '
        Me.TCNPLower.DrawLine = False
        Me.TCNPLower.Pen.Color = System.Drawing.Color.White
        Me.TCNPLower.Series = Me.TCLowerLimitLine
        Me.TCNPLower.Size = 10
        Me.TCNPLower.Style = Steema.TeeChart.Tools.NearestPointStyles.None
        '
        'TCAnnotation
        '
        Me.TCAnnotation.Cursor = System.Windows.Forms.Cursors.Default
        Me.TCAnnotation.Height = 38
        Me.TCAnnotation.Left = 435
        Me.TCAnnotation.Position = Steema.TeeChart.Tools.AnnotationPositions.RightTop
        Me.TCAnnotation.Shape.Bottom = 128
        Me.TCAnnotation.Shape.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCAnnotation.Shape.CustomPosition = True
        Me.TCAnnotation.Shape.Font.Bold = True
        Me.TCAnnotation.Shape.Font.Brush.Color = System.Drawing.Color.White
        Me.TCAnnotation.Shape.Font.Size = 11
        Me.TCAnnotation.Shape.Font.SizeFloat = 11.0!
        Me.TCAnnotation.Shape.Left = 435
        Me.TCAnnotation.Shape.Lines = New String() {"Flow: 0 cc/min", "INJ: 0 %"}
        Me.TCAnnotation.Shape.Right = 556
        Me.TCAnnotation.Shape.Shadow.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TCAnnotation.Shape.Shadow.Height = 0
        Me.TCAnnotation.Shape.Shadow.Visible = True
        Me.TCAnnotation.Shape.Shadow.Width = 0
        Me.TCAnnotation.Shape.Top = 90
        Me.TCAnnotation.Text = "Flow: 0 cc/min" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "INJ: 0 %"
        Me.TCAnnotation.Top = 90
        Me.TCAnnotation.Width = 121
        '
        'tabSDGauges
        '
        Me.tabSDGauges.Controls.Add(Me.grpGaugeConfig)
        Me.tabSDGauges.Name = "tabSDGauges"
        Me.tabSDGauges.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSDGauges.Size = New System.Drawing.Size(785, 521)
        Me.tabSDGauges.Text = "Gauge Configuration"
        '
        'grpGaugeConfig
        '
        Me.grpGaugeConfig.BackgroundImage = My.Resources.Resources.FlowGauge_transp_half
        Me.grpGaugeConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpGaugeConfig.Controls.Add(Me.grpDimmer)
        Me.grpGaugeConfig.Controls.Add(Me.grpMaxFlow)
        Me.grpGaugeConfig.Controls.Add(Me.grpAlarmFlash)
        Me.grpGaugeConfig.Controls.Add(Me.grpColorPicker)
        Me.grpGaugeConfig.Controls.Add(Me.gaugeWhite)
        Me.grpGaugeConfig.Controls.Add(Me.gaugeBlack)
        Me.grpGaugeConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGaugeConfig.ForeColor = System.Drawing.Color.Transparent
        Me.grpGaugeConfig.Location = New System.Drawing.Point(3, 3)
        Me.grpGaugeConfig.Name = "grpGaugeConfig"
        Me.grpGaugeConfig.Size = New System.Drawing.Size(779, 515)
        Me.grpGaugeConfig.TabIndex = 0
        Me.grpGaugeConfig.TabStop = False
        '
        'grpDimmer
        '
        Me.grpDimmer.Controls.Add(Me.radioDimmer)
        Me.grpDimmer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDimmer.Location = New System.Drawing.Point(491, 375)
        Me.grpDimmer.Name = "grpDimmer"
        Me.grpDimmer.Size = New System.Drawing.Size(285, 104)
        Me.grpDimmer.TabIndex = 6
        Me.grpDimmer.TabStop = False
        Me.grpDimmer.Text = "Dimmer Max Brightness"
        '
        'radioDimmer
        '
        Me.radioDimmer.AutoSizeInLayoutControl = True
        Me.radioDimmer.EditValue = "12V"
        Me.radioDimmer.Location = New System.Drawing.Point(6, 35)
        Me.radioDimmer.Name = "radioDimmer"
        Me.radioDimmer.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioDimmer.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.radioDimmer.Properties.Appearance.Options.UseBackColor = True
        Me.radioDimmer.Properties.Appearance.Options.UseFont = True
        Me.radioDimmer.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioDimmer.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("12V", "12 Volts"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GND", "Ground")})
        Me.radioDimmer.Size = New System.Drawing.Size(85, 53)
        Me.radioDimmer.TabIndex = 0
        '
        'grpMaxFlow
        '
        Me.grpMaxFlow.Controls.Add(Me.radioMaxFlow)
        Me.grpMaxFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMaxFlow.Location = New System.Drawing.Point(15, 359)
        Me.grpMaxFlow.Name = "grpMaxFlow"
        Me.grpMaxFlow.Size = New System.Drawing.Size(284, 104)
        Me.grpMaxFlow.TabIndex = 4
        Me.grpMaxFlow.TabStop = False
        Me.grpMaxFlow.Text = "Flow Range"
        '
        'radioMaxFlow
        '
        Me.radioMaxFlow.EditValue = "500"
        Me.radioMaxFlow.Location = New System.Drawing.Point(24, 19)
        Me.radioMaxFlow.Name = "radioMaxFlow"
        Me.radioMaxFlow.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioMaxFlow.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.radioMaxFlow.Properties.Appearance.Options.UseBackColor = True
        Me.radioMaxFlow.Properties.Appearance.Options.UseFont = True
        Me.radioMaxFlow.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioMaxFlow.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("500", "500 cc/min"), New DevExpress.XtraEditors.Controls.RadioGroupItem("1000", "1000 cc/min")})
        Me.radioMaxFlow.Size = New System.Drawing.Size(101, 57)
        Me.radioMaxFlow.TabIndex = 0
        '
        'grpAlarmFlash
        '
        Me.grpAlarmFlash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.grpAlarmFlash.Controls.Add(Me.lblFlash)
        Me.grpAlarmFlash.Controls.Add(Me.lblSpeed)
        Me.grpAlarmFlash.Controls.Add(Me.radioFlashType)
        Me.grpAlarmFlash.Controls.Add(Me.radioFlashSpeed)
        Me.grpAlarmFlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAlarmFlash.Location = New System.Drawing.Point(497, 19)
        Me.grpAlarmFlash.Name = "grpAlarmFlash"
        Me.grpAlarmFlash.Size = New System.Drawing.Size(227, 325)
        Me.grpAlarmFlash.TabIndex = 3
        Me.grpAlarmFlash.TabStop = False
        Me.grpAlarmFlash.Text = "Alarm Flash"
        '
        'lblFlash
        '
        Me.lblFlash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFlash.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.lblFlash.Appearance.Options.UseFont = True
        Me.lblFlash.Location = New System.Drawing.Point(55, 56)
        Me.lblFlash.Name = "lblFlash"
        Me.lblFlash.Size = New System.Drawing.Size(30, 16)
        Me.lblFlash.TabIndex = 6
        Me.lblFlash.Text = "Flash"
        '
        'lblSpeed
        '
        Me.lblSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSpeed.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.lblSpeed.Appearance.Options.UseFont = True
        Me.lblSpeed.Location = New System.Drawing.Point(55, 230)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(70, 16)
        Me.lblSpeed.TabIndex = 5
        Me.lblSpeed.Text = "Flash Speed"
        '
        'radioFlashType
        '
        Me.radioFlashType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.radioFlashType.AutoSizeInLayoutControl = True
        Me.radioFlashType.EditValue = "Backlighting"
        Me.radioFlashType.Location = New System.Drawing.Point(55, 78)
        Me.radioFlashType.Name = "radioFlashType"
        Me.radioFlashType.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioFlashType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.radioFlashType.Properties.Appearance.Options.UseBackColor = True
        Me.radioFlashType.Properties.Appearance.Options.UseFont = True
        Me.radioFlashType.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioFlashType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Nothing", "Nothing"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Backlighting", "Backlighting"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Needle", "Needle"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Both", "Both")})
        Me.radioFlashType.Size = New System.Drawing.Size(119, 96)
        Me.radioFlashType.TabIndex = 2
        '
        'radioFlashSpeed
        '
        Me.radioFlashSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.radioFlashSpeed.AutoSizeInLayoutControl = True
        Me.radioFlashSpeed.EditValue = "Slow"
        Me.radioFlashSpeed.Location = New System.Drawing.Point(55, 252)
        Me.radioFlashSpeed.Name = "radioFlashSpeed"
        Me.radioFlashSpeed.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioFlashSpeed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.radioFlashSpeed.Properties.Appearance.Options.UseBackColor = True
        Me.radioFlashSpeed.Properties.Appearance.Options.UseFont = True
        Me.radioFlashSpeed.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioFlashSpeed.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Slow", "Slow"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Fast", "Fast")})
        Me.radioFlashSpeed.Size = New System.Drawing.Size(85, 54)
        Me.radioFlashSpeed.TabIndex = 1
        '
        'grpColorPicker
        '
        Me.grpColorPicker.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpColorPicker.Controls.Add(Me.sliderNeedle)
        Me.grpColorPicker.Controls.Add(Me.lblPresets)
        Me.grpColorPicker.Controls.Add(Me.RadioGroup1)
        Me.grpColorPicker.Controls.Add(Me.sliderBlue)
        Me.grpColorPicker.Controls.Add(Me.sliderGreen)
        Me.grpColorPicker.Controls.Add(Me.sliderRed)
        Me.grpColorPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpColorPicker.Location = New System.Drawing.Point(290, 19)
        Me.grpColorPicker.Name = "grpColorPicker"
        Me.grpColorPicker.Size = New System.Drawing.Size(200, 382)
        Me.grpColorPicker.TabIndex = 2
        Me.grpColorPicker.TabStop = False
        Me.grpColorPicker.Text = "Backlighting Color"
        '
        'sliderNeedle
        '
        Me.sliderNeedle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.sliderNeedle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sliderNeedle.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.sliderNeedle.Location = New System.Drawing.Point(13, 149)
        Me.sliderNeedle.Maximum = 127
        Me.sliderNeedle.Name = "sliderNeedle"
        Me.sliderNeedle.Size = New System.Drawing.Size(175, 34)
        Me.sliderNeedle.TabIndex = 5
        Me.sliderNeedle.Text = "Needle Intensity"
        Me.sliderNeedle.TrackMarker = False
        Me.sliderNeedle.Value = 0
        '
        'lblPresets
        '
        Me.lblPresets.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPresets.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.lblPresets.Appearance.Options.UseFont = True
        Me.lblPresets.Location = New System.Drawing.Point(62, 211)
        Me.lblPresets.Name = "lblPresets"
        Me.lblPresets.Size = New System.Drawing.Size(71, 16)
        Me.lblPresets.TabIndex = 4
        Me.lblPresets.Text = "GALRILOR Presets"
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.RadioGroup1.EditValue = "RED"
        Me.RadioGroup1.Location = New System.Drawing.Point(62, 230)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadioGroup1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup1.Properties.Appearance.Options.UseFont = True
        Me.RadioGroup1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.RadioGroup1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.RadioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("RED", "Red"), New DevExpress.XtraEditors.Controls.RadioGroupItem("CIVICWHITE", "White"), New DevExpress.XtraEditors.Controls.RadioGroupItem("DODGEWHITE", "Violet"), New DevExpress.XtraEditors.Controls.RadioGroupItem("GMTEAL", "Teal"), New DevExpress.XtraEditors.Controls.RadioGroupItem("FORDGREEN", "Light Green"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BLUE", "Blue"), New DevExpress.XtraEditors.Controls.RadioGroupItem("ORANGE", "Orange")})
        Me.RadioGroup1.Size = New System.Drawing.Size(91, 146)
        Me.RadioGroup1.TabIndex = 3
        '
        'sliderBlue
        '
        Me.sliderBlue.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.sliderBlue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sliderBlue.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.sliderBlue.Location = New System.Drawing.Point(13, 109)
        Me.sliderBlue.Maximum = 127
        Me.sliderBlue.Name = "sliderBlue"
        Me.sliderBlue.Size = New System.Drawing.Size(175, 34)
        Me.sliderBlue.TabIndex = 2
        Me.sliderBlue.Text = "Blue"
        Me.sliderBlue.TrackMarker = False
        Me.sliderBlue.Value = 0
        '
        'sliderGreen
        '
        Me.sliderGreen.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.sliderGreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sliderGreen.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.sliderGreen.Location = New System.Drawing.Point(13, 66)
        Me.sliderGreen.Maximum = 127
        Me.sliderGreen.Name = "sliderGreen"
        Me.sliderGreen.Size = New System.Drawing.Size(175, 34)
        Me.sliderGreen.TabIndex = 1
        Me.sliderGreen.Text = "Green"
        Me.sliderGreen.TrackMarker = False
        Me.sliderGreen.Value = 0
        '
        'sliderRed
        '
        Me.sliderRed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.sliderRed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sliderRed.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.sliderRed.Location = New System.Drawing.Point(13, 19)
        Me.sliderRed.Maximum = 127
        Me.sliderRed.Name = "sliderRed"
        Me.sliderRed.Size = New System.Drawing.Size(175, 42)
        Me.sliderRed.TabIndex = 0
        Me.sliderRed.Text = "Red"
        Me.sliderRed.TrackMarker = False
        Me.sliderRed.Value = 0
        '
        'gaugeWhite
        '
        Me.gaugeWhite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gaugeWhite.BackgroundImage = My.Resources.Resources._0_500_H2O_Flow_White_Face
        Me.gaugeWhite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.gaugeWhite.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.CircularGauge2})
        Me.gaugeWhite.Location = New System.Drawing.Point(513, 19)
        Me.gaugeWhite.Name = "gaugeWhite"
        Me.gaugeWhite.Size = New System.Drawing.Size(260, 260)
        Me.gaugeWhite.TabIndex = 1
        Me.gaugeWhite.Visible = False
        '
        'CircularGauge2
        '
        Me.CircularGauge2.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.ArcScaleBackgroundLayerComponent3, Me.ArcScaleBackgroundLayerComponent4})
        Me.CircularGauge2.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.CircularGauge2.Name = "CircularGauge2"
        Me.CircularGauge2.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.ArcScaleNeedleComponent2})
        Me.CircularGauge2.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent3, Me.ArcScaleComponent4})
        '
        'ArcScaleBackgroundLayerComponent3
        '
        Me.ArcScaleBackgroundLayerComponent3.ArcScale = Me.ArcScaleComponent3
        Me.ArcScaleBackgroundLayerComponent3.Name = "arcScaleBackgroundLayerComponent7"
        Me.ArcScaleBackgroundLayerComponent3.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull180
        Me.ArcScaleBackgroundLayerComponent3.ZOrder = 1000
        '
        'ArcScaleComponent3
        '
        Me.ArcScaleComponent3.AppearanceTickmarkText.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ArcScaleComponent3.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:LightGrey")
        Me.ArcScaleComponent3.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent3.EndAngle = 60.0!
        Me.ArcScaleComponent3.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent3.MajorTickmark.ShapeOffset = -11.0!
        Me.ArcScaleComponent3.MajorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent3.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Major
        Me.ArcScaleComponent3.MajorTickmark.TextOffset = -28.0!
        Me.ArcScaleComponent3.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent3.MaxValue = 100.0!
        Me.ArcScaleComponent3.MinorTickCount = 4
        Me.ArcScaleComponent3.MinorTickmark.ShapeOffset = -5.0!
        Me.ArcScaleComponent3.MinorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent3.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Minor
        Me.ArcScaleComponent3.Name = "arcScaleComponent7"
        Me.ArcScaleComponent3.RadiusX = 122.0!
        Me.ArcScaleComponent3.RadiusY = 122.0!
        Me.ArcScaleComponent3.StartAngle = -240.0!
        '
        'ArcScaleBackgroundLayerComponent4
        '
        Me.ArcScaleBackgroundLayerComponent4.ArcScale = Me.ArcScaleComponent3
        Me.ArcScaleBackgroundLayerComponent4.Name = "arcScaleBackgroundLayerComponent10"
        Me.ArcScaleBackgroundLayerComponent4.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull270
        Me.ArcScaleBackgroundLayerComponent4.Size = New System.Drawing.SizeF(216.0!, 216.0!)
        Me.ArcScaleBackgroundLayerComponent4.ZOrder = 999
        '
        'ArcScaleNeedleComponent2
        '
        Me.ArcScaleNeedleComponent2.ArcScale = Me.ArcScaleComponent3
        Me.ArcScaleNeedleComponent2.Name = "arcScaleNeedleComponent7"
        Me.ArcScaleNeedleComponent2.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.Need6
        Me.ArcScaleNeedleComponent2.StartOffset = -23.5!
        Me.ArcScaleNeedleComponent2.ZOrder = -50
        '
        'ArcScaleComponent4
        '
        Me.ArcScaleComponent4.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:Silver")
        Me.ArcScaleComponent4.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent4.EndAngle = -30.0!
        Me.ArcScaleComponent4.MajorTickCount = 8
        Me.ArcScaleComponent4.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent4.MajorTickmark.ShapeOffset = -4.0!
        Me.ArcScaleComponent4.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Major
        Me.ArcScaleComponent4.MajorTickmark.TextOffset = -15.0!
        Me.ArcScaleComponent4.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent4.MaxValue = 700.0!
        Me.ArcScaleComponent4.MinorTickCount = 4
        Me.ArcScaleComponent4.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Minor
        Me.ArcScaleComponent4.Name = "arcScaleComponent11"
        Me.ArcScaleComponent4.RadiusX = 65.0!
        Me.ArcScaleComponent4.RadiusY = 65.0!
        Me.ArcScaleComponent4.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        Me.ArcScaleComponent4.StartAngle = -240.0!
        Me.ArcScaleComponent4.ZOrder = -1
        '
        'gaugeBlack
        '
        Me.gaugeBlack.BackgroundImage = CType(resources.GetObject("gaugeBlack.BackgroundImage"), System.Drawing.Image)
        Me.gaugeBlack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.gaugeBlack.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.CircularGauge1})
        Me.gaugeBlack.Location = New System.Drawing.Point(24, 19)
        Me.gaugeBlack.Name = "gaugeBlack"
        Me.gaugeBlack.Size = New System.Drawing.Size(260, 260)
        Me.gaugeBlack.TabIndex = 0
        Me.gaugeBlack.Visible = False
        '
        'CircularGauge1
        '
        Me.CircularGauge1.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.ArcScaleBackgroundLayerComponent1, Me.ArcScaleBackgroundLayerComponent2})
        Me.CircularGauge1.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.CircularGauge1.Name = "CircularGauge1"
        Me.CircularGauge1.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.ArcScaleNeedleComponent1})
        Me.CircularGauge1.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent1, Me.ArcScaleComponent2})
        '
        'ArcScaleBackgroundLayerComponent1
        '
        Me.ArcScaleBackgroundLayerComponent1.ArcScale = Me.ArcScaleComponent1
        Me.ArcScaleBackgroundLayerComponent1.Name = "arcScaleBackgroundLayerComponent7"
        Me.ArcScaleBackgroundLayerComponent1.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull180
        Me.ArcScaleBackgroundLayerComponent1.ZOrder = 1000
        '
        'ArcScaleComponent1
        '
        Me.ArcScaleComponent1.AppearanceTickmarkText.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ArcScaleComponent1.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:LightGrey")
        Me.ArcScaleComponent1.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent1.EndAngle = 60.0!
        Me.ArcScaleComponent1.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent1.MajorTickmark.ShapeOffset = -11.0!
        Me.ArcScaleComponent1.MajorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent1.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Major
        Me.ArcScaleComponent1.MajorTickmark.TextOffset = -28.0!
        Me.ArcScaleComponent1.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent1.MaxValue = 100.0!
        Me.ArcScaleComponent1.MinorTickCount = 4
        Me.ArcScaleComponent1.MinorTickmark.ShapeOffset = -5.0!
        Me.ArcScaleComponent1.MinorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent1.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Minor
        Me.ArcScaleComponent1.Name = "arcScaleComponent7"
        Me.ArcScaleComponent1.RadiusX = 122.0!
        Me.ArcScaleComponent1.RadiusY = 122.0!
        Me.ArcScaleComponent1.StartAngle = -240.0!
        '
        'ArcScaleBackgroundLayerComponent2
        '
        Me.ArcScaleBackgroundLayerComponent2.ArcScale = Me.ArcScaleComponent1
        Me.ArcScaleBackgroundLayerComponent2.Name = "arcScaleBackgroundLayerComponent10"
        Me.ArcScaleBackgroundLayerComponent2.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull270
        Me.ArcScaleBackgroundLayerComponent2.Size = New System.Drawing.SizeF(216.0!, 216.0!)
        Me.ArcScaleBackgroundLayerComponent2.ZOrder = 999
        '
        'ArcScaleNeedleComponent1
        '
        Me.ArcScaleNeedleComponent1.ArcScale = Me.ArcScaleComponent1
        Me.ArcScaleNeedleComponent1.Name = "arcScaleNeedleComponent7"
        Me.ArcScaleNeedleComponent1.Shader = New DevExpress.XtraGauges.Core.Drawing.StyleShader("Colors[Style1:Red;Style2:White]")
        Me.ArcScaleNeedleComponent1.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.Need6
        Me.ArcScaleNeedleComponent1.StartOffset = -23.5!
        Me.ArcScaleNeedleComponent1.ZOrder = -50
        '
        'ArcScaleComponent2
        '
        Me.ArcScaleComponent2.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:Silver")
        Me.ArcScaleComponent2.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent2.EndAngle = -30.0!
        Me.ArcScaleComponent2.MajorTickCount = 8
        Me.ArcScaleComponent2.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent2.MajorTickmark.ShapeOffset = -4.0!
        Me.ArcScaleComponent2.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Major
        Me.ArcScaleComponent2.MajorTickmark.TextOffset = -15.0!
        Me.ArcScaleComponent2.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent2.MaxValue = 700.0!
        Me.ArcScaleComponent2.MinorTickCount = 4
        Me.ArcScaleComponent2.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Minor
        Me.ArcScaleComponent2.Name = "arcScaleComponent11"
        Me.ArcScaleComponent2.RadiusX = 65.0!
        Me.ArcScaleComponent2.RadiusY = 65.0!
        Me.ArcScaleComponent2.StartAngle = -240.0!
        Me.ArcScaleComponent2.ZOrder = -1
        '
        'tabSDColorPicker
        '
        Me.tabSDColorPicker.Controls.Add(Me.grpLiveGauges)
        Me.tabSDColorPicker.Name = "tabSDColorPicker"
        Me.tabSDColorPicker.Size = New System.Drawing.Size(785, 521)
        Me.tabSDColorPicker.Text = "Live Gauge View"
        '
        'grpLiveGauges
        '
        Me.grpLiveGauges.Controls.Add(Me.PictureBox1)
        Me.grpLiveGauges.Controls.Add(Me.grpFaceplateColor)
        Me.grpLiveGauges.Controls.Add(Me.gaugeFlow)
        Me.grpLiveGauges.Controls.Add(Me.gaugeIDC)
        Me.grpLiveGauges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpLiveGauges.Location = New System.Drawing.Point(0, 0)
        Me.grpLiveGauges.Name = "grpLiveGauges"
        Me.grpLiveGauges.Size = New System.Drawing.Size(785, 521)
        Me.grpLiveGauges.TabIndex = 0
        Me.grpLiveGauges.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.GALRILOR_electronics_transparent_opq2
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(3, 343)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(779, 175)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'grpFaceplateColor
        '
        Me.grpFaceplateColor.Controls.Add(Me.radioFaceplateColor)
        Me.grpFaceplateColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFaceplateColor.Location = New System.Drawing.Point(294, 34)
        Me.grpFaceplateColor.Name = "grpFaceplateColor"
        Me.grpFaceplateColor.Size = New System.Drawing.Size(200, 260)
        Me.grpFaceplateColor.TabIndex = 2
        Me.grpFaceplateColor.TabStop = False
        Me.grpFaceplateColor.Text = "Faceplate Color"
        '
        'radioFaceplateColor
        '
        Me.radioFaceplateColor.Location = New System.Drawing.Point(67, 97)
        Me.radioFaceplateColor.Name = "radioFaceplateColor"
        Me.radioFaceplateColor.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.radioFaceplateColor.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.radioFaceplateColor.Properties.Appearance.Options.UseBackColor = True
        Me.radioFaceplateColor.Properties.Appearance.Options.UseFont = True
        Me.radioFaceplateColor.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.radioFaceplateColor.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("WHITE", "White"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BLACK", "Black")})
        Me.radioFaceplateColor.Size = New System.Drawing.Size(63, 57)
        Me.radioFaceplateColor.TabIndex = 3
        '
        'gaugeFlow
        '
        Me.gaugeFlow.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.CircularGauge4})
        Me.gaugeFlow.Location = New System.Drawing.Point(489, 34)
        Me.gaugeFlow.Name = "gaugeFlow"
        Me.gaugeFlow.Size = New System.Drawing.Size(260, 260)
        Me.gaugeFlow.TabIndex = 1
        '
        'CircularGauge4
        '
        Me.CircularGauge4.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.ArcScaleBackgroundLayerComponent7, Me.ArcScaleBackgroundLayerComponent8})
        Me.CircularGauge4.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.CircularGauge4.Name = "CircularGauge4"
        Me.CircularGauge4.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.ArcScaleNeedleComponent4})
        Me.CircularGauge4.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent7, Me.ArcScaleComponent8})
        '
        'ArcScaleBackgroundLayerComponent7
        '
        Me.ArcScaleBackgroundLayerComponent7.ArcScale = Me.ArcScaleComponent7
        Me.ArcScaleBackgroundLayerComponent7.Name = "arcScaleBackgroundLayerComponent7"
        Me.ArcScaleBackgroundLayerComponent7.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull180
        Me.ArcScaleBackgroundLayerComponent7.ZOrder = 1000
        '
        'ArcScaleComponent7
        '
        Me.ArcScaleComponent7.AppearanceTickmarkText.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ArcScaleComponent7.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:LightGrey")
        Me.ArcScaleComponent7.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent7.EndAngle = 60.0!
        Me.ArcScaleComponent7.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent7.MajorTickmark.ShapeOffset = -11.0!
        Me.ArcScaleComponent7.MajorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent7.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Major
        Me.ArcScaleComponent7.MajorTickmark.TextOffset = -28.0!
        Me.ArcScaleComponent7.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent7.MaxValue = 100.0!
        Me.ArcScaleComponent7.MinorTickCount = 4
        Me.ArcScaleComponent7.MinorTickmark.ShapeOffset = -5.0!
        Me.ArcScaleComponent7.MinorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent7.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Minor
        Me.ArcScaleComponent7.Name = "arcScaleComponent7"
        Me.ArcScaleComponent7.RadiusX = 122.0!
        Me.ArcScaleComponent7.RadiusY = 122.0!
        Me.ArcScaleComponent7.StartAngle = -240.0!
        '
        'ArcScaleBackgroundLayerComponent8
        '
        Me.ArcScaleBackgroundLayerComponent8.ArcScale = Me.ArcScaleComponent7
        Me.ArcScaleBackgroundLayerComponent8.Name = "arcScaleBackgroundLayerComponent10"
        Me.ArcScaleBackgroundLayerComponent8.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull270
        Me.ArcScaleBackgroundLayerComponent8.Size = New System.Drawing.SizeF(216.0!, 216.0!)
        Me.ArcScaleBackgroundLayerComponent8.ZOrder = 999
        '
        'ArcScaleNeedleComponent4
        '
        Me.ArcScaleNeedleComponent4.ArcScale = Me.ArcScaleComponent7
        Me.ArcScaleNeedleComponent4.Name = "arcScaleNeedleComponent7"
        Me.ArcScaleNeedleComponent4.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.Need6
        Me.ArcScaleNeedleComponent4.StartOffset = -23.5!
        Me.ArcScaleNeedleComponent4.ZOrder = -50
        '
        'ArcScaleComponent8
        '
        Me.ArcScaleComponent8.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:Silver")
        Me.ArcScaleComponent8.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent8.EndAngle = -30.0!
        Me.ArcScaleComponent8.MajorTickCount = 8
        Me.ArcScaleComponent8.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent8.MajorTickmark.ShapeOffset = -4.0!
        Me.ArcScaleComponent8.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Major
        Me.ArcScaleComponent8.MajorTickmark.TextOffset = -15.0!
        Me.ArcScaleComponent8.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent8.MaxValue = 700.0!
        Me.ArcScaleComponent8.MinorTickCount = 4
        Me.ArcScaleComponent8.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Minor
        Me.ArcScaleComponent8.Name = "arcScaleComponent11"
        Me.ArcScaleComponent8.RadiusX = 65.0!
        Me.ArcScaleComponent8.RadiusY = 65.0!
        Me.ArcScaleComponent8.StartAngle = -240.0!
        Me.ArcScaleComponent8.ZOrder = -1
        '
        'gaugeIDC
        '
        Me.gaugeIDC.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.CircularGauge3})
        Me.gaugeIDC.Location = New System.Drawing.Point(28, 34)
        Me.gaugeIDC.Name = "gaugeIDC"
        Me.gaugeIDC.Size = New System.Drawing.Size(260, 260)
        Me.gaugeIDC.TabIndex = 0
        '
        'CircularGauge3
        '
        Me.CircularGauge3.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.ArcScaleBackgroundLayerComponent5, Me.ArcScaleBackgroundLayerComponent6})
        Me.CircularGauge3.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.CircularGauge3.Name = "CircularGauge3"
        Me.CircularGauge3.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.ArcScaleNeedleComponent3})
        Me.CircularGauge3.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent5, Me.ArcScaleComponent6})
        '
        'ArcScaleBackgroundLayerComponent5
        '
        Me.ArcScaleBackgroundLayerComponent5.ArcScale = Me.ArcScaleComponent5
        Me.ArcScaleBackgroundLayerComponent5.Name = "arcScaleBackgroundLayerComponent7"
        Me.ArcScaleBackgroundLayerComponent5.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull180
        Me.ArcScaleBackgroundLayerComponent5.ZOrder = 1000
        '
        'ArcScaleComponent5
        '
        Me.ArcScaleComponent5.AppearanceTickmarkText.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.ArcScaleComponent5.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:LightGrey")
        Me.ArcScaleComponent5.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent5.EndAngle = 60.0!
        Me.ArcScaleComponent5.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent5.MajorTickmark.ShapeOffset = -11.0!
        Me.ArcScaleComponent5.MajorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent5.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Major
        Me.ArcScaleComponent5.MajorTickmark.TextOffset = -28.0!
        Me.ArcScaleComponent5.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent5.MaxValue = 100.0!
        Me.ArcScaleComponent5.MinorTickCount = 4
        Me.ArcScaleComponent5.MinorTickmark.ShapeOffset = -5.0!
        Me.ArcScaleComponent5.MinorTickmark.ShapeScale = New DevExpress.XtraGauges.Core.Base.FactorF2D(0.5!, 1.0!)
        Me.ArcScaleComponent5.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.CircularRuler_Minor
        Me.ArcScaleComponent5.Name = "arcScaleComponent7"
        Me.ArcScaleComponent5.RadiusX = 122.0!
        Me.ArcScaleComponent5.RadiusY = 122.0!
        Me.ArcScaleComponent5.StartAngle = -240.0!
        '
        'ArcScaleBackgroundLayerComponent6
        '
        Me.ArcScaleBackgroundLayerComponent6.ArcScale = Me.ArcScaleComponent5
        Me.ArcScaleBackgroundLayerComponent6.Name = "arcScaleBackgroundLayerComponent10"
        Me.ArcScaleBackgroundLayerComponent6.ShapeType = DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType.CircularFull270
        Me.ArcScaleBackgroundLayerComponent6.Size = New System.Drawing.SizeF(216.0!, 216.0!)
        Me.ArcScaleBackgroundLayerComponent6.ZOrder = 999
        '
        'ArcScaleNeedleComponent3
        '
        Me.ArcScaleNeedleComponent3.ArcScale = Me.ArcScaleComponent5
        Me.ArcScaleNeedleComponent3.Name = "arcScaleNeedleComponent7"
        Me.ArcScaleNeedleComponent3.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.Need6
        Me.ArcScaleNeedleComponent3.StartOffset = -23.5!
        Me.ArcScaleNeedleComponent3.ZOrder = -50
        '
        'ArcScaleComponent6
        '
        Me.ArcScaleComponent6.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("Color:Silver")
        Me.ArcScaleComponent6.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 125.0!)
        Me.ArcScaleComponent6.EndAngle = -30.0!
        Me.ArcScaleComponent6.MajorTickCount = 8
        Me.ArcScaleComponent6.MajorTickmark.FormatString = "{0:F0}"
        Me.ArcScaleComponent6.MajorTickmark.ShapeOffset = -4.0!
        Me.ArcScaleComponent6.MajorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Major
        Me.ArcScaleComponent6.MajorTickmark.TextOffset = -15.0!
        Me.ArcScaleComponent6.MajorTickmark.TextOrientation = DevExpress.XtraGauges.Core.Model.LabelOrientation.LeftToRight
        Me.ArcScaleComponent6.MaxValue = 700.0!
        Me.ArcScaleComponent6.MinorTickCount = 4
        Me.ArcScaleComponent6.MinorTickmark.ShapeType = DevExpress.XtraGauges.Core.Model.TickmarkShapeType.Style9_Minor
        Me.ArcScaleComponent6.Name = "arcScaleComponent11"
        Me.ArcScaleComponent6.RadiusX = 65.0!
        Me.ArcScaleComponent6.RadiusY = 65.0!
        Me.ArcScaleComponent6.StartAngle = -240.0!
        Me.ArcScaleComponent6.ZOrder = -1
        '
        'tmrSlowRefresh
        '
        Me.tmrSlowRefresh.Interval = 500
        '
        'tmrConfigurationSave
        '
        Me.tmrConfigurationSave.Interval = 2000
        '
        'UCSafetyDevice
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.tabSD)
        Me.Name = "UCSafetyDevice"
        Me.Size = New System.Drawing.Size(965, 600)
        CType(Me.tabSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSD.ResumeLayout(False)
        Me.tabSDConfiguration.ResumeLayout(False)
        Me.grpAlarmStatus.ResumeLayout(False)
        Me.grpAlarmStatus.PerformLayout()
        CType(Me.picSystemStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpDevice.ResumeLayout(False)
        Me.grpDevice.PerformLayout()
        Me.grpGraph.ResumeLayout(False)
        Me.grpConfig.ResumeLayout(False)
        Me.tableAlarm.ResumeLayout(False)
        Me.tableAlarm.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nudAlarmResetTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nudGuardTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSDGauges.ResumeLayout(False)
        Me.grpGaugeConfig.ResumeLayout(False)
        Me.grpDimmer.ResumeLayout(False)
        CType(Me.radioDimmer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMaxFlow.ResumeLayout(False)
        CType(Me.radioMaxFlow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAlarmFlash.ResumeLayout(False)
        Me.grpAlarmFlash.PerformLayout()
        CType(Me.radioFlashType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radioFlashSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpColorPicker.ResumeLayout(False)
        Me.grpColorPicker.PerformLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CircularGauge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleNeedleComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CircularGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleNeedleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSDColorPicker.ResumeLayout(False)
        Me.grpLiveGauges.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFaceplateColor.ResumeLayout(False)
        CType(Me.radioFaceplateColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CircularGauge4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleNeedleComponent4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CircularGauge3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleNeedleComponent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
