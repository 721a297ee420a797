<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gpSend = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCls = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.RichTextBox()
        Me.comCMD = New System.Windows.Forms.ComboBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cobFile = New System.Windows.Forms.ComboBox()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.btnSendCmds = New System.Windows.Forms.Button()
        Me.btnSweep_Cyc = New System.Windows.Forms.Button()
        Me.cobModeType = New System.Windows.Forms.ComboBox()
        Me.gpFreq = New System.Windows.Forms.GroupBox()
        Me.lblOffsetFreq = New System.Windows.Forms.Label()
        Me.btnOffSetFreq = New System.Windows.Forms.Button()
        Me.comOffSetFreq = New System.Windows.Forms.ComboBox()
        Me.lblFreqMin1 = New System.Windows.Forms.Label()
        Me.lblFreqMax1 = New System.Windows.Forms.Label()
        Me.btnSetFreq = New System.Windows.Forms.Button()
        Me.btnSet2Min = New System.Windows.Forms.Button()
        Me.btnSet2Max = New System.Windows.Forms.Button()
        Me.lblFreqMax = New System.Windows.Forms.Label()
        Me.lblFreqMin = New System.Windows.Forms.Label()
        Me.comFreq = New System.Windows.Forms.ComboBox()
        Me.gpWave = New System.Windows.Forms.GroupBox()
        Me.lblOffsetWave = New System.Windows.Forms.Label()
        Me.btnOffSetWave = New System.Windows.Forms.Button()
        Me.comOffSetWave = New System.Windows.Forms.ComboBox()
        Me.lblWaveMin1 = New System.Windows.Forms.Label()
        Me.lblWaveMax1 = New System.Windows.Forms.Label()
        Me.btnSetMin1 = New System.Windows.Forms.Button()
        Me.btnSetMax1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSetWave = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cobWave = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.cobPort = New System.Windows.Forms.ComboBox()
        Me.cobBR = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gpSweep = New System.Windows.Forms.GroupBox()
        Me.lblSweep = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cobPause2 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cobPause = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cobStart = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cobStop = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cobStep = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cobWaveStep = New System.Windows.Forms.ComboBox()
        Me.cobWaveStart = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cobWaveStop = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSet1 = New System.Windows.Forms.Button()
        Me.cobScanMode = New System.Windows.Forms.ComboBox()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.rdoOutputOff = New System.Windows.Forms.RadioButton()
        Me.rdoOutputOn = New System.Windows.Forms.RadioButton()
        Me.btnSweep = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gpState = New System.Windows.Forms.GroupBox()
        Me.lblLState = New System.Windows.Forms.Label()
        Me.lblPower1 = New System.Windows.Forms.Label()
        Me.lblLaserState = New System.Windows.Forms.Label()
        Me.rdoLaserStateOff = New System.Windows.Forms.RadioButton()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.rdoLaserStateOn = New System.Windows.Forms.RadioButton()
        Me.gpUpdate = New System.Windows.Forms.GroupBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pbViewport = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.timerSweep = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gpSend.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpFreq.SuspendLayout()
        Me.gpWave.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gpSweep.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gpState.SuspendLayout()
        Me.gpUpdate.SuspendLayout()
        CType(Me.pbViewport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(7, 125)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(982, 574)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gpSend)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.btnSweep_Cyc)
        Me.TabPage1.Controls.Add(Me.cobModeType)
        Me.TabPage1.Controls.Add(Me.gpFreq)
        Me.TabPage1.Controls.Add(Me.gpWave)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.gpSweep)
        Me.TabPage1.Controls.Add(Me.gpState)
        Me.TabPage1.Controls.Add(Me.gpUpdate)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Size = New System.Drawing.Size(974, 539)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "GUI"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gpSend
        '
        Me.gpSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gpSend.Controls.Add(Me.Label2)
        Me.gpSend.Controls.Add(Me.Label1)
        Me.gpSend.Controls.Add(Me.btnCls)
        Me.gpSend.Controls.Add(Me.txtResult)
        Me.gpSend.Controls.Add(Me.comCMD)
        Me.gpSend.Controls.Add(Me.btnSend)
        Me.gpSend.Enabled = False
        Me.gpSend.Location = New System.Drawing.Point(327, 512)
        Me.gpSend.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpSend.Name = "gpSend"
        Me.gpSend.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpSend.Size = New System.Drawing.Size(950, 489)
        Me.gpSend.TabIndex = 0
        Me.gpSend.TabStop = False
        Me.gpSend.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(11, 84)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 19)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Returned Information"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.Label1.Location = New System.Drawing.Point(11, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 19)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Send Command"
        '
        'btnCls
        '
        Me.btnCls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCls.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.btnCls.Location = New System.Drawing.Point(837, 41)
        Me.btnCls.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnCls.Name = "btnCls"
        Me.btnCls.Size = New System.Drawing.Size(80, 38)
        Me.btnCls.TabIndex = 9
        Me.btnCls.Text = "Clear"
        Me.btnCls.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResult.Location = New System.Drawing.Point(11, 112)
        Me.txtResult.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(931, 373)
        Me.txtResult.TabIndex = 7
        Me.txtResult.Text = "    "
        '
        'comCMD
        '
        Me.comCMD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comCMD.Font = New System.Drawing.Font("宋体", 14.5!)
        Me.comCMD.FormattingEnabled = True
        Me.comCMD.Items.AddRange(New Object() {"*IDN?", "SOURCE:STATE ?", "SOURCE:STATE ON", "SOURCE:STATE OFF", "SOURCE:STATUS ?", "SOURCE:FREQUENCY 194000.0", "SOURCE:FREQUENCY ?", "SOURCE:FREQUENCY ?MAX", "SOURCE:FREQUENCY ?MIN", "SOURCE:WAVELENGTH 1550.000", "SOURCE:WAVELENGTH ?", "SOURCE:WAVELENGTH ?MAX", "SOURCE:WAVELENGTH ?MIN", "SOURCE:POWER:UNIT ?", "SOURCE:POWER ?", "SWEEP:FREQ:START 191700", "SWEEP:FREQ:START?", "SWEEP:FREQ:STOP 196100", "SWEEP:FREQ:STOP?", "SWEEP:FREQ:STEP 5", "SWEEP:FREQ:STEP?", "SWEEP:FREQ:PAUSE 1.5", "SWEEP:FREQ:PAUSE?", "SWEEP:WAVE:START?", "SWEEP:WAVE:START 1528", "SWEEP:WAVE:STOP?", "SWEEP:WAVE:STOP 1538", "SWEEP:WAVE:STEP?", "SWEEP:WAVE:STEP 1", "SWEEP:OUTPUT:TOGGLE?", "SWEEP:OUTPUT:TOGGLE ON", "SWEEP:OUTPUT:TOGGLE OFF", "SWEEP:MODE?", "SWEEP:MODE 1,1", "SWEEP:INITIATE", "SWEEP:ABORT"})
        Me.comCMD.Location = New System.Drawing.Point(11, 48)
        Me.comCMD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comCMD.Name = "comCMD"
        Me.comCMD.Size = New System.Drawing.Size(685, 27)
        Me.comCMD.TabIndex = 6
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Font = New System.Drawing.Font("宋体", 14.25!)
        Me.btnSend.Location = New System.Drawing.Point(729, 41)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(76, 38)
        Me.btnSend.TabIndex = 8
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cobFile)
        Me.GroupBox1.Controls.Add(Me.btnFile)
        Me.GroupBox1.Controls.Add(Me.btnSendCmds)
        Me.GroupBox1.Location = New System.Drawing.Point(204, 512)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(615, 152)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'cobFile
        '
        Me.cobFile.FormattingEnabled = True
        Me.cobFile.Location = New System.Drawing.Point(22, 38)
        Me.cobFile.Name = "cobFile"
        Me.cobFile.Size = New System.Drawing.Size(480, 30)
        Me.cobFile.TabIndex = 6
        '
        'btnFile
        '
        Me.btnFile.Location = New System.Drawing.Point(508, 37)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(75, 23)
        Me.btnFile.TabIndex = 5
        Me.btnFile.Text = "File..."
        Me.btnFile.UseVisualStyleBackColor = True
        '
        'btnSendCmds
        '
        Me.btnSendCmds.Location = New System.Drawing.Point(508, 78)
        Me.btnSendCmds.Name = "btnSendCmds"
        Me.btnSendCmds.Size = New System.Drawing.Size(75, 23)
        Me.btnSendCmds.TabIndex = 3
        Me.btnSendCmds.Text = "Send"
        Me.btnSendCmds.UseVisualStyleBackColor = True
        '
        'btnSweep_Cyc
        '
        Me.btnSweep_Cyc.Location = New System.Drawing.Point(798, 489)
        Me.btnSweep_Cyc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSweep_Cyc.Name = "btnSweep_Cyc"
        Me.btnSweep_Cyc.Size = New System.Drawing.Size(160, 29)
        Me.btnSweep_Cyc.TabIndex = 20
        Me.btnSweep_Cyc.Text = "Sweep Cycles"
        Me.btnSweep_Cyc.UseVisualStyleBackColor = True
        Me.btnSweep_Cyc.Visible = False
        '
        'cobModeType
        '
        Me.cobModeType.FormattingEnabled = True
        Me.cobModeType.Items.AddRange(New Object() {"MODE 0", "MODE 1", "MODE 2"})
        Me.cobModeType.Location = New System.Drawing.Point(634, 491)
        Me.cobModeType.Name = "cobModeType"
        Me.cobModeType.Size = New System.Drawing.Size(138, 30)
        Me.cobModeType.TabIndex = 18
        Me.cobModeType.Text = "MODE 0"
        Me.cobModeType.Visible = False
        '
        'gpFreq
        '
        Me.gpFreq.Controls.Add(Me.lblOffsetFreq)
        Me.gpFreq.Controls.Add(Me.btnOffSetFreq)
        Me.gpFreq.Controls.Add(Me.comOffSetFreq)
        Me.gpFreq.Controls.Add(Me.lblFreqMin1)
        Me.gpFreq.Controls.Add(Me.lblFreqMax1)
        Me.gpFreq.Controls.Add(Me.btnSetFreq)
        Me.gpFreq.Controls.Add(Me.btnSet2Min)
        Me.gpFreq.Controls.Add(Me.btnSet2Max)
        Me.gpFreq.Controls.Add(Me.lblFreqMax)
        Me.gpFreq.Controls.Add(Me.lblFreqMin)
        Me.gpFreq.Controls.Add(Me.comFreq)
        Me.gpFreq.Location = New System.Drawing.Point(21, 110)
        Me.gpFreq.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpFreq.Name = "gpFreq"
        Me.gpFreq.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpFreq.Size = New System.Drawing.Size(463, 199)
        Me.gpFreq.TabIndex = 16
        Me.gpFreq.TabStop = False
        Me.gpFreq.Text = "FREQUENCY(GHz)"
        '
        'lblOffsetFreq
        '
        Me.lblOffsetFreq.AutoSize = True
        Me.lblOffsetFreq.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffsetFreq.Location = New System.Drawing.Point(20, 164)
        Me.lblOffsetFreq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOffsetFreq.Name = "lblOffsetFreq"
        Me.lblOffsetFreq.Size = New System.Drawing.Size(72, 22)
        Me.lblOffsetFreq.TabIndex = 21
        Me.lblOffsetFreq.Text = "Offset:"
        Me.lblOffsetFreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOffSetFreq
        '
        Me.btnOffSetFreq.Enabled = False
        Me.btnOffSetFreq.Location = New System.Drawing.Point(306, 159)
        Me.btnOffSetFreq.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnOffSetFreq.Name = "btnOffSetFreq"
        Me.btnOffSetFreq.Size = New System.Drawing.Size(127, 31)
        Me.btnOffSetFreq.TabIndex = 20
        Me.btnOffSetFreq.Text = "Set Offset"
        Me.btnOffSetFreq.UseVisualStyleBackColor = True
        '
        'comOffSetFreq
        '
        Me.comOffSetFreq.Enabled = False
        Me.comOffSetFreq.FormattingEnabled = True
        Me.comOffSetFreq.Location = New System.Drawing.Point(150, 161)
        Me.comOffSetFreq.Name = "comOffSetFreq"
        Me.comOffSetFreq.Size = New System.Drawing.Size(126, 30)
        Me.comOffSetFreq.TabIndex = 19
        Me.comOffSetFreq.Text = "0.0"
        '
        'lblFreqMin1
        '
        Me.lblFreqMin1.AutoSize = True
        Me.lblFreqMin1.Location = New System.Drawing.Point(96, 101)
        Me.lblFreqMin1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFreqMin1.Name = "lblFreqMin1"
        Me.lblFreqMin1.Size = New System.Drawing.Size(92, 22)
        Me.lblFreqMin1.TabIndex = 18
        Me.lblFreqMin1.Text = "191700.0"
        '
        'lblFreqMax1
        '
        Me.lblFreqMax1.AutoSize = True
        Me.lblFreqMax1.Location = New System.Drawing.Point(93, 130)
        Me.lblFreqMax1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFreqMax1.Name = "lblFreqMax1"
        Me.lblFreqMax1.Size = New System.Drawing.Size(92, 22)
        Me.lblFreqMax1.TabIndex = 7
        Me.lblFreqMax1.Text = "196100.0"
        '
        'btnSetFreq
        '
        Me.btnSetFreq.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetFreq.Location = New System.Drawing.Point(306, 24)
        Me.btnSetFreq.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSetFreq.Name = "btnSetFreq"
        Me.btnSetFreq.Size = New System.Drawing.Size(127, 50)
        Me.btnSetFreq.TabIndex = 3
        Me.btnSetFreq.Text = "Set Value"
        Me.btnSetFreq.UseVisualStyleBackColor = True
        '
        'btnSet2Min
        '
        Me.btnSet2Min.Location = New System.Drawing.Point(306, 116)
        Me.btnSet2Min.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSet2Min.Name = "btnSet2Min"
        Me.btnSet2Min.Size = New System.Drawing.Size(127, 31)
        Me.btnSet2Min.TabIndex = 4
        Me.btnSet2Min.Text = "Set to Min"
        Me.btnSet2Min.UseVisualStyleBackColor = True
        '
        'btnSet2Max
        '
        Me.btnSet2Max.Location = New System.Drawing.Point(306, 80)
        Me.btnSet2Max.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSet2Max.Name = "btnSet2Max"
        Me.btnSet2Max.Size = New System.Drawing.Size(127, 31)
        Me.btnSet2Max.TabIndex = 3
        Me.btnSet2Max.Text = "Set to Max"
        Me.btnSet2Max.UseVisualStyleBackColor = True
        '
        'lblFreqMax
        '
        Me.lblFreqMax.AutoSize = True
        Me.lblFreqMax.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreqMax.Location = New System.Drawing.Point(20, 130)
        Me.lblFreqMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFreqMax.Name = "lblFreqMax"
        Me.lblFreqMax.Size = New System.Drawing.Size(56, 22)
        Me.lblFreqMax.TabIndex = 4
        Me.lblFreqMax.Text = "Max:"
        '
        'lblFreqMin
        '
        Me.lblFreqMin.AutoSize = True
        Me.lblFreqMin.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreqMin.Location = New System.Drawing.Point(20, 101)
        Me.lblFreqMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFreqMin.Name = "lblFreqMin"
        Me.lblFreqMin.Size = New System.Drawing.Size(51, 22)
        Me.lblFreqMin.TabIndex = 6
        Me.lblFreqMin.Text = "Min:"
        '
        'comFreq
        '
        Me.comFreq.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comFreq.ForeColor = System.Drawing.Color.Red
        Me.comFreq.FormattingEnabled = True
        Me.comFreq.Location = New System.Drawing.Point(22, 31)
        Me.comFreq.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comFreq.Name = "comFreq"
        Me.comFreq.Size = New System.Drawing.Size(254, 64)
        Me.comFreq.TabIndex = 1
        Me.comFreq.Text = "196100.0"
        '
        'gpWave
        '
        Me.gpWave.Controls.Add(Me.lblOffsetWave)
        Me.gpWave.Controls.Add(Me.btnOffSetWave)
        Me.gpWave.Controls.Add(Me.comOffSetWave)
        Me.gpWave.Controls.Add(Me.lblWaveMin1)
        Me.gpWave.Controls.Add(Me.lblWaveMax1)
        Me.gpWave.Controls.Add(Me.btnSetMin1)
        Me.gpWave.Controls.Add(Me.btnSetMax1)
        Me.gpWave.Controls.Add(Me.Label6)
        Me.gpWave.Controls.Add(Me.btnSetWave)
        Me.gpWave.Controls.Add(Me.Label7)
        Me.gpWave.Controls.Add(Me.cobWave)
        Me.gpWave.Location = New System.Drawing.Point(496, 109)
        Me.gpWave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpWave.Name = "gpWave"
        Me.gpWave.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpWave.Size = New System.Drawing.Size(447, 199)
        Me.gpWave.TabIndex = 7
        Me.gpWave.TabStop = False
        Me.gpWave.Text = "WAVELENGTH(nm)"
        '
        'lblOffsetWave
        '
        Me.lblOffsetWave.AutoSize = True
        Me.lblOffsetWave.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffsetWave.Location = New System.Drawing.Point(20, 164)
        Me.lblOffsetWave.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOffsetWave.Name = "lblOffsetWave"
        Me.lblOffsetWave.Size = New System.Drawing.Size(72, 22)
        Me.lblOffsetWave.TabIndex = 23
        Me.lblOffsetWave.Text = "Offset:"
        Me.lblOffsetWave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOffSetWave
        '
        Me.btnOffSetWave.Location = New System.Drawing.Point(301, 160)
        Me.btnOffSetWave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnOffSetWave.Name = "btnOffSetWave"
        Me.btnOffSetWave.Size = New System.Drawing.Size(127, 31)
        Me.btnOffSetWave.TabIndex = 22
        Me.btnOffSetWave.Text = "Set Offset"
        Me.btnOffSetWave.UseVisualStyleBackColor = True
        '
        'comOffSetWave
        '
        Me.comOffSetWave.FormattingEnabled = True
        Me.comOffSetWave.Location = New System.Drawing.Point(148, 161)
        Me.comOffSetWave.Name = "comOffSetWave"
        Me.comOffSetWave.Size = New System.Drawing.Size(126, 30)
        Me.comOffSetWave.TabIndex = 21
        Me.comOffSetWave.Text = "0.0000"
        '
        'lblWaveMin1
        '
        Me.lblWaveMin1.AutoSize = True
        Me.lblWaveMin1.Location = New System.Drawing.Point(93, 103)
        Me.lblWaveMin1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWaveMin1.Name = "lblWaveMin1"
        Me.lblWaveMin1.Size = New System.Drawing.Size(21, 22)
        Me.lblWaveMin1.TabIndex = 20
        Me.lblWaveMin1.Text = "0"
        '
        'lblWaveMax1
        '
        Me.lblWaveMax1.AutoSize = True
        Me.lblWaveMax1.Location = New System.Drawing.Point(92, 128)
        Me.lblWaveMax1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWaveMax1.Name = "lblWaveMax1"
        Me.lblWaveMax1.Size = New System.Drawing.Size(21, 22)
        Me.lblWaveMax1.TabIndex = 19
        Me.lblWaveMax1.Text = "0"
        '
        'btnSetMin1
        '
        Me.btnSetMin1.Location = New System.Drawing.Point(302, 114)
        Me.btnSetMin1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSetMin1.Name = "btnSetMin1"
        Me.btnSetMin1.Size = New System.Drawing.Size(126, 35)
        Me.btnSetMin1.TabIndex = 17
        Me.btnSetMin1.Text = "Set to Min"
        Me.btnSetMin1.UseVisualStyleBackColor = True
        '
        'btnSetMax1
        '
        Me.btnSetMax1.Location = New System.Drawing.Point(302, 75)
        Me.btnSetMax1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSetMax1.Name = "btnSetMax1"
        Me.btnSetMax1.Size = New System.Drawing.Size(126, 35)
        Me.btnSetMax1.TabIndex = 16
        Me.btnSetMax1.Text = "Set to Max"
        Me.btnSetMax1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 103)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 22)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Min:"
        '
        'btnSetWave
        '
        Me.btnSetWave.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetWave.Location = New System.Drawing.Point(302, 21)
        Me.btnSetWave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSetWave.Name = "btnSetWave"
        Me.btnSetWave.Size = New System.Drawing.Size(127, 50)
        Me.btnSetWave.TabIndex = 13
        Me.btnSetWave.Text = "Set Value"
        Me.btnSetWave.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 128)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 22)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Max:"
        '
        'cobWave
        '
        Me.cobWave.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold)
        Me.cobWave.ForeColor = System.Drawing.Color.Red
        Me.cobWave.FormattingEnabled = True
        Me.cobWave.Location = New System.Drawing.Point(14, 32)
        Me.cobWave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobWave.Name = "cobWave"
        Me.cobWave.Size = New System.Drawing.Size(260, 64)
        Me.cobWave.TabIndex = 12
        Me.cobWave.Text = "1550.000"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnOpen)
        Me.GroupBox3.Controls.Add(Me.cobPort)
        Me.GroupBox3.Controls.Add(Me.cobBR)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 17)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(586, 75)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(461, 25)
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(95, 38)
        Me.btnOpen.TabIndex = 4
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'cobPort
        '
        Me.cobPort.FormattingEnabled = True
        Me.cobPort.Location = New System.Drawing.Point(112, 29)
        Me.cobPort.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobPort.Name = "cobPort"
        Me.cobPort.Size = New System.Drawing.Size(81, 30)
        Me.cobPort.TabIndex = 1
        '
        'cobBR
        '
        Me.cobBR.FormattingEnabled = True
        Me.cobBR.Items.AddRange(New Object() {"9600", "14400", "19200", "38400", "56000", "57600", "115200", "128000", "256000"})
        Me.cobBR.Location = New System.Drawing.Point(318, 29)
        Me.cobBR.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobBR.Name = "cobBR"
        Me.cobBR.Size = New System.Drawing.Size(115, 30)
        Me.cobBR.TabIndex = 3
        Me.cobBR.Text = "115200"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(219, 32)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 22)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Baudrate"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 29)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 22)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "ComPort"
        '
        'gpSweep
        '
        Me.gpSweep.Controls.Add(Me.lblSweep)
        Me.gpSweep.Controls.Add(Me.GroupBox5)
        Me.gpSweep.Controls.Add(Me.btnAbort)
        Me.gpSweep.Controls.Add(Me.rdoOutputOff)
        Me.gpSweep.Controls.Add(Me.rdoOutputOn)
        Me.gpSweep.Controls.Add(Me.btnSweep)
        Me.gpSweep.Controls.Add(Me.Label4)
        Me.gpSweep.Location = New System.Drawing.Point(21, 307)
        Me.gpSweep.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpSweep.Name = "gpSweep"
        Me.gpSweep.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpSweep.Size = New System.Drawing.Size(922, 178)
        Me.gpSweep.TabIndex = 13
        Me.gpSweep.TabStop = False
        '
        'lblSweep
        '
        Me.lblSweep.AutoSize = True
        Me.lblSweep.Location = New System.Drawing.Point(790, 25)
        Me.lblSweep.Name = "lblSweep"
        Me.lblSweep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSweep.Size = New System.Drawing.Size(125, 22)
        Me.lblSweep.TabIndex = 20
        Me.lblSweep.Text = "00000/00000"
        Me.lblSweep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSweep.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cobPause2)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.cobPause)
        Me.GroupBox5.Controls.Add(Me.GroupBox2)
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.btnSet1)
        Me.GroupBox5.Controls.Add(Me.cobScanMode)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(771, 156)
        Me.GroupBox5.TabIndex = 19
        Me.GroupBox5.TabStop = False
        '
        'cobPause2
        '
        Me.cobPause2.FormattingEnabled = True
        Me.cobPause2.Items.AddRange(New Object() {"0.1", "0.5", "1", "1.5", "2", "3", "4", "5", "0.0001", "0.0005", "0.001", "0.005", "0.01", "0.1", "1", "1.5"})
        Me.cobPause2.Location = New System.Drawing.Point(556, 110)
        Me.cobPause2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobPause2.Name = "cobPause2"
        Me.cobPause2.Size = New System.Drawing.Size(99, 30)
        Me.cobPause2.TabIndex = 19
        Me.cobPause2.Text = "0.0001"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(485, 115)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 22)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Dwell"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(485, 66)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 44)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Synch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delay"
        '
        'cobPause
        '
        Me.cobPause.FormattingEnabled = True
        Me.cobPause.Items.AddRange(New Object() {"0.0001", "0.0005", "0.001", "0.005", "0.01", "0.1", "1", "1.5"})
        Me.cobPause.Location = New System.Drawing.Point(556, 74)
        Me.cobPause.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobPause.Name = "cobPause"
        Me.cobPause.Size = New System.Drawing.Size(99, 30)
        Me.cobPause.TabIndex = 12
        Me.cobPause.Text = "0.0001"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cobStart)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cobStop)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cobStep)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(468, 65)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Freq Scan"
        '
        'cobStart
        '
        Me.cobStart.FormattingEnabled = True
        Me.cobStart.Location = New System.Drawing.Point(13, 25)
        Me.cobStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobStart.Name = "cobStart"
        Me.cobStart.Size = New System.Drawing.Size(122, 30)
        Me.cobStart.TabIndex = 0
        Me.cobStart.Text = "191200"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(301, 28)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 22)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "step"
        '
        'cobStop
        '
        Me.cobStop.FormattingEnabled = True
        Me.cobStop.Location = New System.Drawing.Point(173, 24)
        Me.cobStop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobStop.Name = "cobStop"
        Me.cobStop.Size = New System.Drawing.Size(123, 30)
        Me.cobStop.TabIndex = 2
        Me.cobStop.Text = "196200"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(140, 28)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 22)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "to"
        '
        'cobStep
        '
        Me.cobStep.FormattingEnabled = True
        Me.cobStep.Items.AddRange(New Object() {"1", "2", "5", "10", "25", "50", "100"})
        Me.cobStep.Location = New System.Drawing.Point(353, 27)
        Me.cobStep.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobStep.Name = "cobStep"
        Me.cobStep.Size = New System.Drawing.Size(103, 30)
        Me.cobStep.TabIndex = 4
        Me.cobStep.Text = "1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cobWaveStep)
        Me.GroupBox4.Controls.Add(Me.cobWaveStart)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.cobWaveStop)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 75)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(468, 69)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Wave Scan"
        '
        'cobWaveStep
        '
        Me.cobWaveStep.FormattingEnabled = True
        Me.cobWaveStep.Items.AddRange(New Object() {"0.01", "0.02", "0.05", "0.1", "0.2", "0.5", "1", "2", "5"})
        Me.cobWaveStep.Location = New System.Drawing.Point(353, 25)
        Me.cobWaveStep.Name = "cobWaveStep"
        Me.cobWaveStep.Size = New System.Drawing.Size(103, 30)
        Me.cobWaveStep.TabIndex = 19
        Me.cobWaveStep.Text = "0.001"
        '
        'cobWaveStart
        '
        Me.cobWaveStart.FormattingEnabled = True
        Me.cobWaveStart.Location = New System.Drawing.Point(6, 22)
        Me.cobWaveStart.Name = "cobWaveStart"
        Me.cobWaveStart.Size = New System.Drawing.Size(126, 30)
        Me.cobWaveStart.TabIndex = 15
        Me.cobWaveStart.Text = "1528.00"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(298, 27)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 22)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "step"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(137, 25)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 22)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "to"
        '
        'cobWaveStop
        '
        Me.cobWaveStop.FormattingEnabled = True
        Me.cobWaveStop.Location = New System.Drawing.Point(169, 21)
        Me.cobWaveStop.Name = "cobWaveStop"
        Me.cobWaveStop.Size = New System.Drawing.Size(123, 30)
        Me.cobWaveStop.TabIndex = 18
        Me.cobWaveStop.Text = "1565.00"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(485, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 22)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Mode"
        '
        'btnSet1
        '
        Me.btnSet1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnSet1.Location = New System.Drawing.Point(663, 84)
        Me.btnSet1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSet1.Name = "btnSet1"
        Me.btnSet1.Size = New System.Drawing.Size(108, 38)
        Me.btnSet1.TabIndex = 11
        Me.btnSet1.Text = "Set Value"
        Me.btnSet1.UseVisualStyleBackColor = True
        '
        'cobScanMode
        '
        Me.cobScanMode.AutoCompleteCustomSource.AddRange(New String() {"Freq", "Wave"})
        Me.cobScanMode.FormattingEnabled = True
        Me.cobScanMode.Items.AddRange(New Object() {"Freq", "Wave"})
        Me.cobScanMode.Location = New System.Drawing.Point(556, 38)
        Me.cobScanMode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cobScanMode.Name = "cobScanMode"
        Me.cobScanMode.Size = New System.Drawing.Size(99, 30)
        Me.cobScanMode.TabIndex = 13
        Me.cobScanMode.Text = "Wave"
        '
        'btnAbort
        '
        Me.btnAbort.Enabled = False
        Me.btnAbort.Location = New System.Drawing.Point(786, 114)
        Me.btnAbort.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(123, 36)
        Me.btnAbort.TabIndex = 9
        Me.btnAbort.Text = "Abort"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'rdoOutputOff
        '
        Me.rdoOutputOff.AutoSize = True
        Me.rdoOutputOff.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdoOutputOff.Location = New System.Drawing.Point(259, 154)
        Me.rdoOutputOff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rdoOutputOff.Name = "rdoOutputOff"
        Me.rdoOutputOff.Size = New System.Drawing.Size(50, 20)
        Me.rdoOutputOff.TabIndex = 12
        Me.rdoOutputOff.TabStop = True
        Me.rdoOutputOff.Text = "OFF"
        Me.rdoOutputOff.UseVisualStyleBackColor = True
        Me.rdoOutputOff.Visible = False
        '
        'rdoOutputOn
        '
        Me.rdoOutputOn.AutoSize = True
        Me.rdoOutputOn.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.rdoOutputOn.Location = New System.Drawing.Point(187, 154)
        Me.rdoOutputOn.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rdoOutputOn.Name = "rdoOutputOn"
        Me.rdoOutputOn.Size = New System.Drawing.Size(42, 20)
        Me.rdoOutputOn.TabIndex = 11
        Me.rdoOutputOn.TabStop = True
        Me.rdoOutputOn.Text = "ON"
        Me.rdoOutputOn.UseVisualStyleBackColor = True
        Me.rdoOutputOn.Visible = False
        '
        'btnSweep
        '
        Me.btnSweep.Location = New System.Drawing.Point(787, 60)
        Me.btnSweep.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSweep.Name = "btnSweep"
        Me.btnSweep.Size = New System.Drawing.Size(123, 42)
        Me.btnSweep.TabIndex = 8
        Me.btnSweep.Text = "Sweep"
        Me.btnSweep.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 155)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "OUTPUT:TOGGLE"
        Me.Label4.Visible = False
        '
        'gpState
        '
        Me.gpState.Controls.Add(Me.lblLState)
        Me.gpState.Controls.Add(Me.lblPower1)
        Me.gpState.Controls.Add(Me.lblLaserState)
        Me.gpState.Controls.Add(Me.rdoLaserStateOff)
        Me.gpState.Controls.Add(Me.lblPower)
        Me.gpState.Controls.Add(Me.rdoLaserStateOn)
        Me.gpState.Location = New System.Drawing.Point(21, 482)
        Me.gpState.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpState.Name = "gpState"
        Me.gpState.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpState.Size = New System.Drawing.Size(564, 48)
        Me.gpState.TabIndex = 6
        Me.gpState.TabStop = False
        '
        'lblLState
        '
        Me.lblLState.AutoSize = True
        Me.lblLState.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLState.Location = New System.Drawing.Point(514, 8)
        Me.lblLState.Name = "lblLState"
        Me.lblLState.Size = New System.Drawing.Size(44, 46)
        Me.lblLState.TabIndex = 18
        Me.lblLState.Text = "●"
        '
        'lblPower1
        '
        Me.lblPower1.AutoSize = True
        Me.lblPower1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower1.Location = New System.Drawing.Point(125, 19)
        Me.lblPower1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPower1.Name = "lblPower1"
        Me.lblPower1.Size = New System.Drawing.Size(21, 22)
        Me.lblPower1.TabIndex = 17
        Me.lblPower1.Text = "0"
        '
        'lblLaserState
        '
        Me.lblLaserState.AutoSize = True
        Me.lblLaserState.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaserState.Location = New System.Drawing.Point(223, 19)
        Me.lblLaserState.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLaserState.Name = "lblLaserState"
        Me.lblLaserState.Size = New System.Drawing.Size(122, 22)
        Me.lblLaserState.TabIndex = 7
        Me.lblLaserState.Text = "Laser State:"
        '
        'rdoLaserStateOff
        '
        Me.rdoLaserStateOff.AutoSize = True
        Me.rdoLaserStateOff.Location = New System.Drawing.Point(442, 21)
        Me.rdoLaserStateOff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rdoLaserStateOff.Name = "rdoLaserStateOff"
        Me.rdoLaserStateOff.Size = New System.Drawing.Size(67, 26)
        Me.rdoLaserStateOff.TabIndex = 9
        Me.rdoLaserStateOff.TabStop = True
        Me.rdoLaserStateOff.Text = "OFF"
        Me.rdoLaserStateOff.UseVisualStyleBackColor = True
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower.Location = New System.Drawing.Point(23, 19)
        Me.lblPower.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(76, 22)
        Me.lblPower.TabIndex = 5
        Me.lblPower.Text = "Power:"
        '
        'rdoLaserStateOn
        '
        Me.rdoLaserStateOn.AutoSize = True
        Me.rdoLaserStateOn.Location = New System.Drawing.Point(371, 21)
        Me.rdoLaserStateOn.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rdoLaserStateOn.Name = "rdoLaserStateOn"
        Me.rdoLaserStateOn.Size = New System.Drawing.Size(56, 26)
        Me.rdoLaserStateOn.TabIndex = 8
        Me.rdoLaserStateOn.TabStop = True
        Me.rdoLaserStateOn.Text = "ON"
        Me.rdoLaserStateOn.UseVisualStyleBackColor = True
        '
        'gpUpdate
        '
        Me.gpUpdate.Controls.Add(Me.btnClear)
        Me.gpUpdate.Controls.Add(Me.btnUpdate)
        Me.gpUpdate.Location = New System.Drawing.Point(622, 17)
        Me.gpUpdate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpUpdate.Name = "gpUpdate"
        Me.gpUpdate.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpUpdate.Size = New System.Drawing.Size(197, 75)
        Me.gpUpdate.TabIndex = 5
        Me.gpUpdate.TabStop = False
        '
        'btnClear
        '
        Me.btnClear.Enabled = False
        Me.btnClear.Location = New System.Drawing.Point(109, 24)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(69, 35)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Location = New System.Drawing.Point(12, 26)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(89, 35)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'pbViewport
        '
        Me.pbViewport.BackColor = System.Drawing.Color.Black
        Me.pbViewport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbViewport.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbViewport.Image = CType(resources.GetObject("pbViewport.Image"), System.Drawing.Image)
        Me.pbViewport.Location = New System.Drawing.Point(0, 0)
        Me.pbViewport.Name = "pbViewport"
        Me.pbViewport.Size = New System.Drawing.Size(994, 125)
        Me.pbViewport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbViewport.TabIndex = 3
        Me.pbViewport.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.StatusStrip1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 702)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(994, 24)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(17, 19)
        Me.ToolStripStatusLabel2.Text = "  "
        '
        'timerSweep
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(994, 726)
        Me.Controls.Add(Me.pbViewport)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TLS-1006 (V1.23)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gpSend.ResumeLayout(False)
        Me.gpSend.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gpFreq.ResumeLayout(False)
        Me.gpFreq.PerformLayout()
        Me.gpWave.ResumeLayout(False)
        Me.gpWave.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gpSweep.ResumeLayout(False)
        Me.gpSweep.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gpState.ResumeLayout(False)
        Me.gpState.PerformLayout()
        Me.gpUpdate.ResumeLayout(False)
        CType(Me.pbViewport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents gpSend As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCls As System.Windows.Forms.Button
    Friend WithEvents comCMD As System.Windows.Forms.ComboBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtResult As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents gpFreq As System.Windows.Forms.GroupBox
    Friend WithEvents lblFreqMin1 As System.Windows.Forms.Label
    Friend WithEvents lblFreqMax1 As System.Windows.Forms.Label
    Friend WithEvents btnSetFreq As System.Windows.Forms.Button
    Friend WithEvents btnSet2Min As System.Windows.Forms.Button
    Friend WithEvents btnSet2Max As System.Windows.Forms.Button
    Friend WithEvents lblFreqMax As System.Windows.Forms.Label
    Friend WithEvents lblFreqMin As System.Windows.Forms.Label
    Friend WithEvents comFreq As System.Windows.Forms.ComboBox
    Friend WithEvents gpWave As System.Windows.Forms.GroupBox
    Friend WithEvents lblWaveMin1 As System.Windows.Forms.Label
    Friend WithEvents lblWaveMax1 As System.Windows.Forms.Label
    Friend WithEvents btnSetMin1 As System.Windows.Forms.Button
    Friend WithEvents btnSetMax1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSetWave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cobWave As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents cobPort As System.Windows.Forms.ComboBox
    Friend WithEvents cobBR As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gpSweep As System.Windows.Forms.GroupBox
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents rdoOutputOff As System.Windows.Forms.RadioButton
    Friend WithEvents btnSet1 As System.Windows.Forms.Button
    Friend WithEvents btnSweep As System.Windows.Forms.Button
    Friend WithEvents rdoOutputOn As System.Windows.Forms.RadioButton
    Friend WithEvents cobStep As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cobStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cobStop As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gpState As System.Windows.Forms.GroupBox
    Friend WithEvents lblPower1 As System.Windows.Forms.Label
    Friend WithEvents lblLaserState As System.Windows.Forms.Label
    Friend WithEvents rdoLaserStateOff As System.Windows.Forms.RadioButton
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents rdoLaserStateOn As System.Windows.Forms.RadioButton
    Friend WithEvents gpUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnSendCmds As System.Windows.Forms.Button
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cobFile As System.Windows.Forms.ComboBox
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cobScanMode As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cobWaveStep As System.Windows.Forms.ComboBox
    Friend WithEvents cobWaveStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cobWaveStop As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cobModeType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents pbViewport As System.Windows.Forms.PictureBox
    Friend WithEvents lblLState As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cobPause As System.Windows.Forms.ComboBox
    Friend WithEvents cobPause2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSweep_Cyc As System.Windows.Forms.Button
    Friend WithEvents lblSweep As System.Windows.Forms.Label
    Friend WithEvents timerSweep As System.Windows.Forms.Timer
    Friend WithEvents btnOffSetFreq As System.Windows.Forms.Button
    Friend WithEvents comOffSetFreq As System.Windows.Forms.ComboBox
    Friend WithEvents btnOffSetWave As System.Windows.Forms.Button
    Friend WithEvents comOffSetWave As System.Windows.Forms.ComboBox
    Friend WithEvents lblOffsetFreq As System.Windows.Forms.Label
    Friend WithEvents lblOffsetWave As System.Windows.Forms.Label

End Class
