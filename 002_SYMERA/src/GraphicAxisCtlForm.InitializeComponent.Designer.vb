Partial Class GraphicAxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphicAxisCtlForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._CmdReset_2 = New System.Windows.Forms.Button
        Me._CmdROrg_2 = New System.Windows.Forms.Button
        Me._CmdReturnOrg_2 = New System.Windows.Forms.Button
        Me._CmdReturnOrg_1 = New System.Windows.Forms.Button
        Me._CmdROrg_1 = New System.Windows.Forms.Button
        Me._CmdReset_1 = New System.Windows.Forms.Button
        Me._CmdReset_0 = New System.Windows.Forms.Button
        Me._CmdROrg_0 = New System.Windows.Forms.Button
        Me._CmdReturnOrg_0 = New System.Windows.Forms.Button
        Me._CmdYJOG_2 = New System.Windows.Forms.Button
        Me._CmdYJOG_3 = New System.Windows.Forms.Button
        Me._CmdYMove_1 = New System.Windows.Forms.Button
        Me._CmdStop_3 = New System.Windows.Forms.Button
        Me._CmdXJOG_0 = New System.Windows.Forms.Button
        Me._CmdXJOG_1 = New System.Windows.Forms.Button
        Me._CmdXMove_0 = New System.Windows.Forms.Button
        Me._CmdStop_2 = New System.Windows.Forms.Button
        Me._CmdYJOG_0 = New System.Windows.Forms.Button
        Me._CmdYJOG_1 = New System.Windows.Forms.Button
        Me._CmdYMove_0 = New System.Windows.Forms.Button
        Me._CmdXJOG_2 = New System.Windows.Forms.Button
        Me._CmdXJOG_3 = New System.Windows.Forms.Button
        Me._CmdStop_0 = New System.Windows.Forms.Button
        Me._CmdStop_1 = New System.Windows.Forms.Button
        Me._CmdXMove_1 = New System.Windows.Forms.Button
        Me._CmdZMove_1 = New System.Windows.Forms.Button
        Me._CmdZMove_0 = New System.Windows.Forms.Button
        Me._CmdZJOG_1 = New System.Windows.Forms.Button
        Me._CmdZStop_1 = New System.Windows.Forms.Button
        Me._CmdZStop_0 = New System.Windows.Forms.Button
        Me._CmdZJOG_0 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdExit = New System.Windows.Forms.Button
        Me.FrameAxis = New System.Windows.Forms.Panel
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._OptZoom_0 = New System.Windows.Forms.RadioButton
        Me._OptZoom_1 = New System.Windows.Forms.RadioButton
        Me._OptZoom_2 = New System.Windows.Forms.RadioButton
        Me._OptZoom_3 = New System.Windows.Forms.RadioButton
        Me._OptZoom_4 = New System.Windows.Forms.RadioButton
        Me._OptZoom_5 = New System.Windows.Forms.RadioButton
        Me._OptZoom_6 = New System.Windows.Forms.RadioButton
        Me._OptZoom_7 = New System.Windows.Forms.RadioButton
        Me.CmdAreaCenter = New System.Windows.Forms.Button
        Me.CmdAreaLeft = New System.Windows.Forms.Button
        Me.CmdAreaRight = New System.Windows.Forms.Button
        Me.CmdAreaDown = New System.Windows.Forms.Button
        Me.CmdAreaUp = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._FrameCtl_2 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_2 = New System.Windows.Forms.TextBox
        Me.CmbSpeed = New System.Windows.Forms.ComboBox
        Me._FrameCtl_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_1 = New System.Windows.Forms.TextBox
        Me._FrameCtl_0 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_0 = New System.Windows.Forms.TextBox
        Me.PctArea = New System.Windows.Forms.PictureBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.CmdMem = New System.Windows.Forms.Button
        Me.CmdMove = New System.Windows.Forms.Button
        Me.PctAreaZ = New System.Windows.Forms.PictureBox
        Me.CmdAreaZUp = New System.Windows.Forms.Button
        Me.CmdAreaZDown = New System.Windows.Forms.Button
        Me.FrameAreaDisp = New System.Windows.Forms.GroupBox
        Me.LblCursor = New System.Windows.Forms.Label
        Me.LblArea = New System.Windows.Forms.Label
        Me.LabelErr = New System.Windows.Forms.Label
        Me.CDlFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.CDlFileSave = New System.Windows.Forms.SaveFileDialog
        Me.CmdROrg = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdReset = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdReturnOrg = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdStop = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdXJOG = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdXMove = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdYJOG = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdYMove = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdZJOG = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdZMove = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdZStop = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.FrameCtl = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.OptZoom = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.TextCurrentPos = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.FrameAxis.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me._FrameCtl_2.SuspendLayout()
        Me._FrameCtl_1.SuspendLayout()
        Me._FrameCtl_0.SuspendLayout()
        CType(Me.PctArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctAreaZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAreaDisp.SuspendLayout()
        CType(Me.CmdROrg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdReset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdReturnOrg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdXJOG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdXMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdYJOG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdYMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdZJOG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdZMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdZStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameCtl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextCurrentPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_CmdReset_2
        '
        Me._CmdReset_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReset_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReset_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReset_2.Image = CType(resources.GetObject("_CmdReset_2.Image"), System.Drawing.Image)
        Me.CmdReset.SetIndex(Me._CmdReset_2, CType(2, Short))
        Me._CmdReset_2.Location = New System.Drawing.Point(6, 39)
        Me._CmdReset_2.Name = "_CmdReset_2"
        Me._CmdReset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReset_2.Size = New System.Drawing.Size(34, 34)
        Me._CmdReset_2.TabIndex = 47
        Me._CmdReset_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReset_2, "Reset")
        Me._CmdReset_2.UseVisualStyleBackColor = False
        '
        '_CmdROrg_2
        '
        Me._CmdROrg_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdROrg_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdROrg_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdROrg_2.Image = CType(resources.GetObject("_CmdROrg_2.Image"), System.Drawing.Image)
        Me.CmdROrg.SetIndex(Me._CmdROrg_2, CType(2, Short))
        Me._CmdROrg_2.Location = New System.Drawing.Point(45, 39)
        Me._CmdROrg_2.Name = "_CmdROrg_2"
        Me._CmdROrg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdROrg_2.Size = New System.Drawing.Size(34, 34)
        Me._CmdROrg_2.TabIndex = 46
        Me._CmdROrg_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdROrg_2, "LogicalOrigin")
        Me._CmdROrg_2.UseVisualStyleBackColor = False
        '
        '_CmdReturnOrg_2
        '
        Me._CmdReturnOrg_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReturnOrg_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReturnOrg_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReturnOrg_2.Image = CType(resources.GetObject("_CmdReturnOrg_2.Image"), System.Drawing.Image)
        Me.CmdReturnOrg.SetIndex(Me._CmdReturnOrg_2, CType(2, Short))
        Me._CmdReturnOrg_2.Location = New System.Drawing.Point(84, 39)
        Me._CmdReturnOrg_2.Name = "_CmdReturnOrg_2"
        Me._CmdReturnOrg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReturnOrg_2.Size = New System.Drawing.Size(34, 34)
        Me._CmdReturnOrg_2.TabIndex = 45
        Me._CmdReturnOrg_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReturnOrg_2, "Origin")
        Me._CmdReturnOrg_2.UseVisualStyleBackColor = False
        '
        '_CmdReturnOrg_1
        '
        Me._CmdReturnOrg_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReturnOrg_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReturnOrg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReturnOrg_1.Image = CType(resources.GetObject("_CmdReturnOrg_1.Image"), System.Drawing.Image)
        Me.CmdReturnOrg.SetIndex(Me._CmdReturnOrg_1, CType(1, Short))
        Me._CmdReturnOrg_1.Location = New System.Drawing.Point(84, 39)
        Me._CmdReturnOrg_1.Name = "_CmdReturnOrg_1"
        Me._CmdReturnOrg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReturnOrg_1.Size = New System.Drawing.Size(34, 34)
        Me._CmdReturnOrg_1.TabIndex = 42
        Me._CmdReturnOrg_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReturnOrg_1, "Origin")
        Me._CmdReturnOrg_1.UseVisualStyleBackColor = False
        '
        '_CmdROrg_1
        '
        Me._CmdROrg_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdROrg_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdROrg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdROrg_1.Image = CType(resources.GetObject("_CmdROrg_1.Image"), System.Drawing.Image)
        Me.CmdROrg.SetIndex(Me._CmdROrg_1, CType(1, Short))
        Me._CmdROrg_1.Location = New System.Drawing.Point(45, 39)
        Me._CmdROrg_1.Name = "_CmdROrg_1"
        Me._CmdROrg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdROrg_1.Size = New System.Drawing.Size(34, 34)
        Me._CmdROrg_1.TabIndex = 41
        Me._CmdROrg_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdROrg_1, "LogicalOrigin")
        Me._CmdROrg_1.UseVisualStyleBackColor = False
        '
        '_CmdReset_1
        '
        Me._CmdReset_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReset_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReset_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReset_1.Image = CType(resources.GetObject("_CmdReset_1.Image"), System.Drawing.Image)
        Me.CmdReset.SetIndex(Me._CmdReset_1, CType(1, Short))
        Me._CmdReset_1.Location = New System.Drawing.Point(6, 39)
        Me._CmdReset_1.Name = "_CmdReset_1"
        Me._CmdReset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReset_1.Size = New System.Drawing.Size(34, 34)
        Me._CmdReset_1.TabIndex = 40
        Me._CmdReset_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReset_1, "Reset")
        Me._CmdReset_1.UseVisualStyleBackColor = False
        '
        '_CmdReset_0
        '
        Me._CmdReset_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReset_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReset_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReset_0.Image = CType(resources.GetObject("_CmdReset_0.Image"), System.Drawing.Image)
        Me.CmdReset.SetIndex(Me._CmdReset_0, CType(0, Short))
        Me._CmdReset_0.Location = New System.Drawing.Point(6, 39)
        Me._CmdReset_0.Name = "_CmdReset_0"
        Me._CmdReset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReset_0.Size = New System.Drawing.Size(34, 34)
        Me._CmdReset_0.TabIndex = 36
        Me._CmdReset_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReset_0, "Reset")
        Me._CmdReset_0.UseVisualStyleBackColor = False
        '
        '_CmdROrg_0
        '
        Me._CmdROrg_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdROrg_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdROrg_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdROrg_0.Image = CType(resources.GetObject("_CmdROrg_0.Image"), System.Drawing.Image)
        Me.CmdROrg.SetIndex(Me._CmdROrg_0, CType(0, Short))
        Me._CmdROrg_0.Location = New System.Drawing.Point(45, 39)
        Me._CmdROrg_0.Name = "_CmdROrg_0"
        Me._CmdROrg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdROrg_0.Size = New System.Drawing.Size(34, 34)
        Me._CmdROrg_0.TabIndex = 35
        Me._CmdROrg_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdROrg_0, "LogicalOrigin")
        Me._CmdROrg_0.UseVisualStyleBackColor = False
        '
        '_CmdReturnOrg_0
        '
        Me._CmdReturnOrg_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdReturnOrg_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdReturnOrg_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdReturnOrg_0.Image = CType(resources.GetObject("_CmdReturnOrg_0.Image"), System.Drawing.Image)
        Me.CmdReturnOrg.SetIndex(Me._CmdReturnOrg_0, CType(0, Short))
        Me._CmdReturnOrg_0.Location = New System.Drawing.Point(84, 39)
        Me._CmdReturnOrg_0.Name = "_CmdReturnOrg_0"
        Me._CmdReturnOrg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdReturnOrg_0.Size = New System.Drawing.Size(34, 34)
        Me._CmdReturnOrg_0.TabIndex = 34
        Me._CmdReturnOrg_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdReturnOrg_0, "Origin")
        Me._CmdReturnOrg_0.UseVisualStyleBackColor = False
        '
        '_CmdYJOG_2
        '
        Me._CmdYJOG_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdYJOG_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYJOG_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYJOG_2.Image = CType(resources.GetObject("_CmdYJOG_2.Image"), System.Drawing.Image)
        Me.CmdYJOG.SetIndex(Me._CmdYJOG_2, CType(2, Short))
        Me._CmdYJOG_2.Location = New System.Drawing.Point(48, 446)
        Me._CmdYJOG_2.Name = "_CmdYJOG_2"
        Me._CmdYJOG_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYJOG_2.Size = New System.Drawing.Size(154, 25)
        Me._CmdYJOG_2.TabIndex = 31
        Me._CmdYJOG_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYJOG_2, "JOG")
        Me._CmdYJOG_2.UseVisualStyleBackColor = False
        '
        '_CmdYJOG_3
        '
        Me._CmdYJOG_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdYJOG_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYJOG_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYJOG_3.Image = CType(resources.GetObject("_CmdYJOG_3.Image"), System.Drawing.Image)
        Me.CmdYJOG.SetIndex(Me._CmdYJOG_3, CType(3, Short))
        Me._CmdYJOG_3.Location = New System.Drawing.Point(308, 446)
        Me._CmdYJOG_3.Name = "_CmdYJOG_3"
        Me._CmdYJOG_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYJOG_3.Size = New System.Drawing.Size(154, 25)
        Me._CmdYJOG_3.TabIndex = 30
        Me._CmdYJOG_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYJOG_3, "JOG")
        Me._CmdYJOG_3.UseVisualStyleBackColor = False
        '
        '_CmdYMove_1
        '
        Me._CmdYMove_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdYMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYMove_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYMove_1.Image = CType(resources.GetObject("_CmdYMove_1.Image"), System.Drawing.Image)
        Me.CmdYMove.SetIndex(Me._CmdYMove_1, CType(1, Short))
        Me._CmdYMove_1.Location = New System.Drawing.Point(202, 446)
        Me._CmdYMove_1.Name = "_CmdYMove_1"
        Me._CmdYMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYMove_1.Size = New System.Drawing.Size(107, 25)
        Me._CmdYMove_1.TabIndex = 29
        Me._CmdYMove_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYMove_1, "Move")
        Me._CmdYMove_1.UseVisualStyleBackColor = False
        '
        '_CmdStop_3
        '
        Me._CmdStop_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdStop_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdStop_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdStop_3.Image = CType(resources.GetObject("_CmdStop_3.Image"), System.Drawing.Image)
        Me.CmdStop.SetIndex(Me._CmdStop_3, CType(3, Short))
        Me._CmdStop_3.Location = New System.Drawing.Point(463, 446)
        Me._CmdStop_3.Name = "_CmdStop_3"
        Me._CmdStop_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdStop_3.Size = New System.Drawing.Size(25, 25)
        Me._CmdStop_3.TabIndex = 28
        Me._CmdStop_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdStop_3, "Stop")
        Me._CmdStop_3.UseVisualStyleBackColor = False
        '
        '_CmdXJOG_0
        '
        Me._CmdXJOG_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdXJOG_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXJOG_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXJOG_0.Image = CType(resources.GetObject("_CmdXJOG_0.Image"), System.Drawing.Image)
        Me.CmdXJOG.SetIndex(Me._CmdXJOG_0, CType(0, Short))
        Me._CmdXJOG_0.Location = New System.Drawing.Point(463, 33)
        Me._CmdXJOG_0.Name = "_CmdXJOG_0"
        Me._CmdXJOG_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXJOG_0.Size = New System.Drawing.Size(25, 154)
        Me._CmdXJOG_0.TabIndex = 27
        Me._CmdXJOG_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXJOG_0, "JOG")
        Me._CmdXJOG_0.UseVisualStyleBackColor = False
        '
        '_CmdXJOG_1
        '
        Me._CmdXJOG_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdXJOG_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXJOG_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXJOG_1.Image = CType(resources.GetObject("_CmdXJOG_1.Image"), System.Drawing.Image)
        Me.CmdXJOG.SetIndex(Me._CmdXJOG_1, CType(1, Short))
        Me._CmdXJOG_1.Location = New System.Drawing.Point(463, 292)
        Me._CmdXJOG_1.Name = "_CmdXJOG_1"
        Me._CmdXJOG_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXJOG_1.Size = New System.Drawing.Size(25, 154)
        Me._CmdXJOG_1.TabIndex = 26
        Me._CmdXJOG_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXJOG_1, "JOG")
        Me._CmdXJOG_1.UseVisualStyleBackColor = False
        '
        '_CmdXMove_0
        '
        Me._CmdXMove_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdXMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXMove_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXMove_0.Image = CType(resources.GetObject("_CmdXMove_0.Image"), System.Drawing.Image)
        Me.CmdXMove.SetIndex(Me._CmdXMove_0, CType(0, Short))
        Me._CmdXMove_0.Location = New System.Drawing.Point(463, 185)
        Me._CmdXMove_0.Name = "_CmdXMove_0"
        Me._CmdXMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXMove_0.Size = New System.Drawing.Size(25, 107)
        Me._CmdXMove_0.TabIndex = 25
        Me._CmdXMove_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXMove_0, "Move")
        Me._CmdXMove_0.UseVisualStyleBackColor = False
        '
        '_CmdStop_2
        '
        Me._CmdStop_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdStop_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdStop_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdStop_2.Image = CType(resources.GetObject("_CmdStop_2.Image"), System.Drawing.Image)
        Me.CmdStop.SetIndex(Me._CmdStop_2, CType(2, Short))
        Me._CmdStop_2.Location = New System.Drawing.Point(463, 8)
        Me._CmdStop_2.Name = "_CmdStop_2"
        Me._CmdStop_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdStop_2.Size = New System.Drawing.Size(25, 25)
        Me._CmdStop_2.TabIndex = 24
        Me._CmdStop_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdStop_2, "Stop")
        Me._CmdStop_2.UseVisualStyleBackColor = False
        '
        '_CmdYJOG_0
        '
        Me._CmdYJOG_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdYJOG_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYJOG_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYJOG_0.Image = CType(resources.GetObject("_CmdYJOG_0.Image"), System.Drawing.Image)
        Me.CmdYJOG.SetIndex(Me._CmdYJOG_0, CType(0, Short))
        Me._CmdYJOG_0.Location = New System.Drawing.Point(48, 8)
        Me._CmdYJOG_0.Name = "_CmdYJOG_0"
        Me._CmdYJOG_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYJOG_0.Size = New System.Drawing.Size(154, 25)
        Me._CmdYJOG_0.TabIndex = 23
        Me._CmdYJOG_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYJOG_0, "JOG")
        Me._CmdYJOG_0.UseVisualStyleBackColor = False
        '
        '_CmdYJOG_1
        '
        Me._CmdYJOG_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdYJOG_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYJOG_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYJOG_1.Image = CType(resources.GetObject("_CmdYJOG_1.Image"), System.Drawing.Image)
        Me.CmdYJOG.SetIndex(Me._CmdYJOG_1, CType(1, Short))
        Me._CmdYJOG_1.Location = New System.Drawing.Point(308, 8)
        Me._CmdYJOG_1.Name = "_CmdYJOG_1"
        Me._CmdYJOG_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYJOG_1.Size = New System.Drawing.Size(154, 25)
        Me._CmdYJOG_1.TabIndex = 22
        Me._CmdYJOG_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYJOG_1, "JOG")
        Me._CmdYJOG_1.UseVisualStyleBackColor = False
        '
        '_CmdYMove_0
        '
        Me._CmdYMove_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdYMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdYMove_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdYMove_0.Image = CType(resources.GetObject("_CmdYMove_0.Image"), System.Drawing.Image)
        Me.CmdYMove.SetIndex(Me._CmdYMove_0, CType(0, Short))
        Me._CmdYMove_0.Location = New System.Drawing.Point(202, 8)
        Me._CmdYMove_0.Name = "_CmdYMove_0"
        Me._CmdYMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdYMove_0.Size = New System.Drawing.Size(107, 25)
        Me._CmdYMove_0.TabIndex = 21
        Me._CmdYMove_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdYMove_0, "Move")
        Me._CmdYMove_0.UseVisualStyleBackColor = False
        '
        '_CmdXJOG_2
        '
        Me._CmdXJOG_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdXJOG_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXJOG_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXJOG_2.Image = CType(resources.GetObject("_CmdXJOG_2.Image"), System.Drawing.Image)
        Me.CmdXJOG.SetIndex(Me._CmdXJOG_2, CType(2, Short))
        Me._CmdXJOG_2.Location = New System.Drawing.Point(24, 32)
        Me._CmdXJOG_2.Name = "_CmdXJOG_2"
        Me._CmdXJOG_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXJOG_2.Size = New System.Drawing.Size(25, 154)
        Me._CmdXJOG_2.TabIndex = 20
        Me._CmdXJOG_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXJOG_2, "JOG")
        Me._CmdXJOG_2.UseVisualStyleBackColor = False
        '
        '_CmdXJOG_3
        '
        Me._CmdXJOG_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdXJOG_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXJOG_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXJOG_3.Image = CType(resources.GetObject("_CmdXJOG_3.Image"), System.Drawing.Image)
        Me.CmdXJOG.SetIndex(Me._CmdXJOG_3, CType(3, Short))
        Me._CmdXJOG_3.Location = New System.Drawing.Point(24, 292)
        Me._CmdXJOG_3.Name = "_CmdXJOG_3"
        Me._CmdXJOG_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXJOG_3.Size = New System.Drawing.Size(25, 154)
        Me._CmdXJOG_3.TabIndex = 19
        Me._CmdXJOG_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXJOG_3, "JOG")
        Me._CmdXJOG_3.UseVisualStyleBackColor = False
        '
        '_CmdStop_0
        '
        Me._CmdStop_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdStop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdStop_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdStop_0.Image = CType(resources.GetObject("_CmdStop_0.Image"), System.Drawing.Image)
        Me.CmdStop.SetIndex(Me._CmdStop_0, CType(0, Short))
        Me._CmdStop_0.Location = New System.Drawing.Point(24, 8)
        Me._CmdStop_0.Name = "_CmdStop_0"
        Me._CmdStop_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdStop_0.Size = New System.Drawing.Size(25, 25)
        Me._CmdStop_0.TabIndex = 18
        Me._CmdStop_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdStop_0, "Stop")
        Me._CmdStop_0.UseVisualStyleBackColor = False
        '
        '_CmdStop_1
        '
        Me._CmdStop_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdStop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdStop_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdStop_1.Image = CType(resources.GetObject("_CmdStop_1.Image"), System.Drawing.Image)
        Me.CmdStop.SetIndex(Me._CmdStop_1, CType(1, Short))
        Me._CmdStop_1.Location = New System.Drawing.Point(24, 446)
        Me._CmdStop_1.Name = "_CmdStop_1"
        Me._CmdStop_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdStop_1.Size = New System.Drawing.Size(25, 25)
        Me._CmdStop_1.TabIndex = 17
        Me._CmdStop_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdStop_1, "Stop")
        Me._CmdStop_1.UseVisualStyleBackColor = False
        '
        '_CmdXMove_1
        '
        Me._CmdXMove_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdXMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdXMove_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdXMove_1.Image = CType(resources.GetObject("_CmdXMove_1.Image"), System.Drawing.Image)
        Me.CmdXMove.SetIndex(Me._CmdXMove_1, CType(1, Short))
        Me._CmdXMove_1.Location = New System.Drawing.Point(24, 185)
        Me._CmdXMove_1.Name = "_CmdXMove_1"
        Me._CmdXMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdXMove_1.Size = New System.Drawing.Size(25, 107)
        Me._CmdXMove_1.TabIndex = 16
        Me._CmdXMove_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdXMove_1, "Move")
        Me._CmdXMove_1.UseVisualStyleBackColor = False
        '
        '_CmdZMove_1
        '
        Me._CmdZMove_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdZMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZMove_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZMove_1.Image = CType(resources.GetObject("_CmdZMove_1.Image"), System.Drawing.Image)
        Me.CmdZMove.SetIndex(Me._CmdZMove_1, CType(1, Short))
        Me._CmdZMove_1.Location = New System.Drawing.Point(490, 239)
        Me._CmdZMove_1.Name = "_CmdZMove_1"
        Me._CmdZMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZMove_1.Size = New System.Drawing.Size(25, 100)
        Me._CmdZMove_1.TabIndex = 10
        Me._CmdZMove_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZMove_1, "Move")
        Me._CmdZMove_1.UseVisualStyleBackColor = False
        '
        '_CmdZMove_0
        '
        Me._CmdZMove_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdZMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZMove_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZMove_0.Image = CType(resources.GetObject("_CmdZMove_0.Image"), System.Drawing.Image)
        Me.CmdZMove.SetIndex(Me._CmdZMove_0, CType(0, Short))
        Me._CmdZMove_0.Location = New System.Drawing.Point(490, 139)
        Me._CmdZMove_0.Name = "_CmdZMove_0"
        Me._CmdZMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZMove_0.Size = New System.Drawing.Size(25, 100)
        Me._CmdZMove_0.TabIndex = 9
        Me._CmdZMove_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZMove_0, "Move")
        Me._CmdZMove_0.UseVisualStyleBackColor = False
        '
        '_CmdZJOG_1
        '
        Me._CmdZJOG_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdZJOG_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZJOG_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZJOG_1.Image = CType(resources.GetObject("_CmdZJOG_1.Image"), System.Drawing.Image)
        Me.CmdZJOG.SetIndex(Me._CmdZJOG_1, CType(1, Short))
        Me._CmdZJOG_1.Location = New System.Drawing.Point(490, 339)
        Me._CmdZJOG_1.Name = "_CmdZJOG_1"
        Me._CmdZJOG_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZJOG_1.Size = New System.Drawing.Size(25, 107)
        Me._CmdZJOG_1.TabIndex = 8
        Me._CmdZJOG_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZJOG_1, "JOG")
        Me._CmdZJOG_1.UseVisualStyleBackColor = False
        '
        '_CmdZStop_1
        '
        Me._CmdZStop_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdZStop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZStop_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZStop_1.Image = CType(resources.GetObject("_CmdZStop_1.Image"), System.Drawing.Image)
        Me.CmdZStop.SetIndex(Me._CmdZStop_1, CType(1, Short))
        Me._CmdZStop_1.Location = New System.Drawing.Point(490, 446)
        Me._CmdZStop_1.Name = "_CmdZStop_1"
        Me._CmdZStop_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZStop_1.Size = New System.Drawing.Size(25, 25)
        Me._CmdZStop_1.TabIndex = 7
        Me._CmdZStop_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZStop_1, "Stop")
        Me._CmdZStop_1.UseVisualStyleBackColor = False
        '
        '_CmdZStop_0
        '
        Me._CmdZStop_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._CmdZStop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZStop_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZStop_0.Image = CType(resources.GetObject("_CmdZStop_0.Image"), System.Drawing.Image)
        Me.CmdZStop.SetIndex(Me._CmdZStop_0, CType(0, Short))
        Me._CmdZStop_0.Location = New System.Drawing.Point(490, 8)
        Me._CmdZStop_0.Name = "_CmdZStop_0"
        Me._CmdZStop_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZStop_0.Size = New System.Drawing.Size(25, 25)
        Me._CmdZStop_0.TabIndex = 6
        Me._CmdZStop_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZStop_0, "Stop")
        Me._CmdZStop_0.UseVisualStyleBackColor = False
        '
        '_CmdZJOG_0
        '
        Me._CmdZJOG_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._CmdZJOG_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdZJOG_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdZJOG_0.Image = CType(resources.GetObject("_CmdZJOG_0.Image"), System.Drawing.Image)
        Me.CmdZJOG.SetIndex(Me._CmdZJOG_0, CType(0, Short))
        Me._CmdZJOG_0.Location = New System.Drawing.Point(490, 33)
        Me._CmdZJOG_0.Name = "_CmdZJOG_0"
        Me._CmdZJOG_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdZJOG_0.Size = New System.Drawing.Size(25, 107)
        Me._CmdZJOG_0.TabIndex = 5
        Me._CmdZJOG_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._CmdZJOG_0, "JOG")
        Me._CmdZJOG_0.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(774, 26)
        Me.MainMenu1.TabIndex = 2
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileLoad, Me.mnuFileSave})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(40, 22)
        Me.mnuFile.Text = "File"
        '
        'mnuFileLoad
        '
        Me.mnuFileLoad.Name = "mnuFileLoad"
        Me.mnuFileLoad.Size = New System.Drawing.Size(178, 22)
        Me.mnuFileLoad.Text = "Load Position File"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(178, 22)
        Me.mnuFileSave.Text = "Save Position File"
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Location = New System.Drawing.Point(695, 488)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(73, 33)
        Me.CmdExit.TabIndex = 0
        Me.CmdExit.Text = "Exit"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'FrameAxis
        '
        Me.FrameAxis.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAxis.Controls.Add(Me.Frame1)
        Me.FrameAxis.Controls.Add(Me._CmdYMove_1)
        Me.FrameAxis.Controls.Add(Me.CmdAreaCenter)
        Me.FrameAxis.Controls.Add(Me.CmdAreaLeft)
        Me.FrameAxis.Controls.Add(Me.CmdAreaRight)
        Me.FrameAxis.Controls.Add(Me.CmdAreaDown)
        Me.FrameAxis.Controls.Add(Me.CmdAreaUp)
        Me.FrameAxis.Controls.Add(Me.Frame2)
        Me.FrameAxis.Controls.Add(Me._CmdYJOG_2)
        Me.FrameAxis.Controls.Add(Me._CmdYJOG_3)
        Me.FrameAxis.Controls.Add(Me._CmdStop_3)
        Me.FrameAxis.Controls.Add(Me._CmdXJOG_0)
        Me.FrameAxis.Controls.Add(Me._CmdXJOG_1)
        Me.FrameAxis.Controls.Add(Me._CmdXMove_0)
        Me.FrameAxis.Controls.Add(Me._CmdStop_2)
        Me.FrameAxis.Controls.Add(Me._CmdYJOG_0)
        Me.FrameAxis.Controls.Add(Me._CmdYJOG_1)
        Me.FrameAxis.Controls.Add(Me._CmdYMove_0)
        Me.FrameAxis.Controls.Add(Me._CmdXJOG_2)
        Me.FrameAxis.Controls.Add(Me._CmdXJOG_3)
        Me.FrameAxis.Controls.Add(Me._CmdStop_0)
        Me.FrameAxis.Controls.Add(Me._CmdStop_1)
        Me.FrameAxis.Controls.Add(Me._CmdXMove_1)
        Me.FrameAxis.Controls.Add(Me.PctArea)
        Me.FrameAxis.Controls.Add(Me.Frame3)
        Me.FrameAxis.Controls.Add(Me._CmdZMove_1)
        Me.FrameAxis.Controls.Add(Me._CmdZMove_0)
        Me.FrameAxis.Controls.Add(Me._CmdZJOG_1)
        Me.FrameAxis.Controls.Add(Me._CmdZStop_1)
        Me.FrameAxis.Controls.Add(Me._CmdZStop_0)
        Me.FrameAxis.Controls.Add(Me._CmdZJOG_0)
        Me.FrameAxis.Controls.Add(Me.PctAreaZ)
        Me.FrameAxis.Controls.Add(Me.CmdAreaZUp)
        Me.FrameAxis.Controls.Add(Me.CmdAreaZDown)
        Me.FrameAxis.Controls.Add(Me.FrameAreaDisp)
        Me.FrameAxis.Controls.Add(Me.LabelErr)
        Me.FrameAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameAxis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxis.Location = New System.Drawing.Point(4, 24)
        Me.FrameAxis.Name = "FrameAxis"
        Me.FrameAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAxis.Size = New System.Drawing.Size(770, 521)
        Me.FrameAxis.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._OptZoom_0)
        Me.Frame1.Controls.Add(Me._OptZoom_1)
        Me.Frame1.Controls.Add(Me._OptZoom_2)
        Me.Frame1.Controls.Add(Me._OptZoom_3)
        Me.Frame1.Controls.Add(Me._OptZoom_4)
        Me.Frame1.Controls.Add(Me._OptZoom_5)
        Me.Frame1.Controls.Add(Me._OptZoom_6)
        Me.Frame1.Controls.Add(Me._OptZoom_7)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(688, 160)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(73, 209)
        Me.Frame1.TabIndex = 54
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Zoom"
        '
        '_OptZoom_0
        '
        Me._OptZoom_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_0.Checked = True
        Me._OptZoom_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_0, CType(0, Short))
        Me._OptZoom_0.Location = New System.Drawing.Point(8, 16)
        Me._OptZoom_0.Name = "_OptZoom_0"
        Me._OptZoom_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_0.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_0.TabIndex = 62
        Me._OptZoom_0.TabStop = True
        Me._OptZoom_0.Text = "* 1"
        Me._OptZoom_0.UseVisualStyleBackColor = False
        '
        '_OptZoom_1
        '
        Me._OptZoom_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_1, CType(1, Short))
        Me._OptZoom_1.Location = New System.Drawing.Point(8, 40)
        Me._OptZoom_1.Name = "_OptZoom_1"
        Me._OptZoom_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_1.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_1.TabIndex = 61
        Me._OptZoom_1.TabStop = True
        Me._OptZoom_1.Text = "* 2"
        Me._OptZoom_1.UseVisualStyleBackColor = False
        '
        '_OptZoom_2
        '
        Me._OptZoom_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_2, CType(2, Short))
        Me._OptZoom_2.Location = New System.Drawing.Point(8, 64)
        Me._OptZoom_2.Name = "_OptZoom_2"
        Me._OptZoom_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_2.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_2.TabIndex = 60
        Me._OptZoom_2.TabStop = True
        Me._OptZoom_2.Text = "* 4"
        Me._OptZoom_2.UseVisualStyleBackColor = False
        '
        '_OptZoom_3
        '
        Me._OptZoom_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_3, CType(3, Short))
        Me._OptZoom_3.Location = New System.Drawing.Point(8, 88)
        Me._OptZoom_3.Name = "_OptZoom_3"
        Me._OptZoom_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_3.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_3.TabIndex = 59
        Me._OptZoom_3.TabStop = True
        Me._OptZoom_3.Text = "* 8"
        Me._OptZoom_3.UseVisualStyleBackColor = False
        '
        '_OptZoom_4
        '
        Me._OptZoom_4.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_4, CType(4, Short))
        Me._OptZoom_4.Location = New System.Drawing.Point(8, 112)
        Me._OptZoom_4.Name = "_OptZoom_4"
        Me._OptZoom_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_4.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_4.TabIndex = 58
        Me._OptZoom_4.TabStop = True
        Me._OptZoom_4.Text = "* 16"
        Me._OptZoom_4.UseVisualStyleBackColor = False
        '
        '_OptZoom_5
        '
        Me._OptZoom_5.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_5, CType(5, Short))
        Me._OptZoom_5.Location = New System.Drawing.Point(8, 136)
        Me._OptZoom_5.Name = "_OptZoom_5"
        Me._OptZoom_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_5.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_5.TabIndex = 57
        Me._OptZoom_5.TabStop = True
        Me._OptZoom_5.Text = "* 32"
        Me._OptZoom_5.UseVisualStyleBackColor = False
        '
        '_OptZoom_6
        '
        Me._OptZoom_6.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_6, CType(6, Short))
        Me._OptZoom_6.Location = New System.Drawing.Point(8, 160)
        Me._OptZoom_6.Name = "_OptZoom_6"
        Me._OptZoom_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_6.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_6.TabIndex = 56
        Me._OptZoom_6.TabStop = True
        Me._OptZoom_6.Text = "* 64"
        Me._OptZoom_6.UseVisualStyleBackColor = False
        '
        '_OptZoom_7
        '
        Me._OptZoom_7.BackColor = System.Drawing.SystemColors.Control
        Me._OptZoom_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptZoom_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZoom.SetIndex(Me._OptZoom_7, CType(7, Short))
        Me._OptZoom_7.Location = New System.Drawing.Point(8, 184)
        Me._OptZoom_7.Name = "_OptZoom_7"
        Me._OptZoom_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptZoom_7.Size = New System.Drawing.Size(57, 17)
        Me._OptZoom_7.TabIndex = 55
        Me._OptZoom_7.TabStop = True
        Me._OptZoom_7.Text = "* 128"
        Me._OptZoom_7.UseVisualStyleBackColor = False
        '
        'CmdAreaCenter
        '
        Me.CmdAreaCenter.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaCenter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaCenter.Location = New System.Drawing.Point(512, 472)
        Me.CmdAreaCenter.Name = "CmdAreaCenter"
        Me.CmdAreaCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaCenter.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaCenter.TabIndex = 53
        Me.CmdAreaCenter.Text = "C"
        Me.CmdAreaCenter.UseVisualStyleBackColor = False
        '
        'CmdAreaLeft
        '
        Me.CmdAreaLeft.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaLeft.Image = CType(resources.GetObject("CmdAreaLeft.Image"), System.Drawing.Image)
        Me.CmdAreaLeft.Location = New System.Drawing.Point(24, 472)
        Me.CmdAreaLeft.Name = "CmdAreaLeft"
        Me.CmdAreaLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaLeft.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaLeft.TabIndex = 52
        Me.CmdAreaLeft.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaLeft.UseVisualStyleBackColor = False
        '
        'CmdAreaRight
        '
        Me.CmdAreaRight.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaRight.Image = CType(resources.GetObject("CmdAreaRight.Image"), System.Drawing.Image)
        Me.CmdAreaRight.Location = New System.Drawing.Point(490, 472)
        Me.CmdAreaRight.Name = "CmdAreaRight"
        Me.CmdAreaRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaRight.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaRight.TabIndex = 51
        Me.CmdAreaRight.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaRight.UseVisualStyleBackColor = False
        '
        'CmdAreaDown
        '
        Me.CmdAreaDown.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaDown.Image = CType(resources.GetObject("CmdAreaDown.Image"), System.Drawing.Image)
        Me.CmdAreaDown.Location = New System.Drawing.Point(0, 446)
        Me.CmdAreaDown.Name = "CmdAreaDown"
        Me.CmdAreaDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaDown.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaDown.TabIndex = 50
        Me.CmdAreaDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaDown.UseVisualStyleBackColor = False
        '
        'CmdAreaUp
        '
        Me.CmdAreaUp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaUp.Image = CType(resources.GetObject("CmdAreaUp.Image"), System.Drawing.Image)
        Me.CmdAreaUp.Location = New System.Drawing.Point(0, 8)
        Me.CmdAreaUp.Name = "CmdAreaUp"
        Me.CmdAreaUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaUp.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaUp.TabIndex = 49
        Me.CmdAreaUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaUp.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._FrameCtl_2)
        Me.Frame2.Controls.Add(Me.CmbSpeed)
        Me.Frame2.Controls.Add(Me._FrameCtl_1)
        Me.Frame2.Controls.Add(Me._FrameCtl_0)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(544, 160)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(140, 339)
        Me.Frame2.TabIndex = 32
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Stage"
        '
        '_FrameCtl_2
        '
        Me._FrameCtl_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameCtl_2.Controls.Add(Me._TextCurrentPos_2)
        Me._FrameCtl_2.Controls.Add(Me._CmdReset_2)
        Me._FrameCtl_2.Controls.Add(Me._CmdROrg_2)
        Me._FrameCtl_2.Controls.Add(Me._CmdReturnOrg_2)
        Me._FrameCtl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCtl.SetIndex(Me._FrameCtl_2, CType(2, Short))
        Me._FrameCtl_2.Location = New System.Drawing.Point(8, 248)
        Me._FrameCtl_2.Name = "_FrameCtl_2"
        Me._FrameCtl_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameCtl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameCtl_2.Size = New System.Drawing.Size(127, 79)
        Me._FrameCtl_2.TabIndex = 44
        Me._FrameCtl_2.TabStop = False
        Me._FrameCtl_2.Text = "Z-Position"
        '
        '_TextCurrentPos_2
        '
        Me._TextCurrentPos_2.AcceptsReturn = True
        Me._TextCurrentPos_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextCurrentPos_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_2, CType(2, Short))
        Me._TextCurrentPos_2.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_2.MaxLength = 0
        Me._TextCurrentPos_2.Name = "_TextCurrentPos_2"
        Me._TextCurrentPos_2.ReadOnly = True
        Me._TextCurrentPos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_2.Size = New System.Drawing.Size(112, 19)
        Me._TextCurrentPos_2.TabIndex = 48
        Me._TextCurrentPos_2.Text = "0"
        Me._TextCurrentPos_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbSpeed
        '
        Me.CmbSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSpeed.Location = New System.Drawing.Point(6, 16)
        Me.CmbSpeed.Name = "CmbSpeed"
        Me.CmbSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSpeed.Size = New System.Drawing.Size(127, 20)
        Me.CmbSpeed.TabIndex = 43
        '
        '_FrameCtl_1
        '
        Me._FrameCtl_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameCtl_1.Controls.Add(Me._CmdReturnOrg_1)
        Me._FrameCtl_1.Controls.Add(Me._CmdROrg_1)
        Me._FrameCtl_1.Controls.Add(Me._CmdReset_1)
        Me._FrameCtl_1.Controls.Add(Me._TextCurrentPos_1)
        Me._FrameCtl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCtl.SetIndex(Me._FrameCtl_1, CType(1, Short))
        Me._FrameCtl_1.Location = New System.Drawing.Point(6, 152)
        Me._FrameCtl_1.Name = "_FrameCtl_1"
        Me._FrameCtl_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameCtl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameCtl_1.Size = New System.Drawing.Size(127, 79)
        Me._FrameCtl_1.TabIndex = 38
        Me._FrameCtl_1.TabStop = False
        Me._FrameCtl_1.Text = "Y-Position"
        '
        '_TextCurrentPos_1
        '
        Me._TextCurrentPos_1.AcceptsReturn = True
        Me._TextCurrentPos_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextCurrentPos_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_1, CType(1, Short))
        Me._TextCurrentPos_1.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_1.MaxLength = 0
        Me._TextCurrentPos_1.Name = "_TextCurrentPos_1"
        Me._TextCurrentPos_1.ReadOnly = True
        Me._TextCurrentPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_1.Size = New System.Drawing.Size(112, 19)
        Me._TextCurrentPos_1.TabIndex = 39
        Me._TextCurrentPos_1.Text = "0"
        Me._TextCurrentPos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameCtl_0
        '
        Me._FrameCtl_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameCtl_0.Controls.Add(Me._TextCurrentPos_0)
        Me._FrameCtl_0.Controls.Add(Me._CmdReset_0)
        Me._FrameCtl_0.Controls.Add(Me._CmdROrg_0)
        Me._FrameCtl_0.Controls.Add(Me._CmdReturnOrg_0)
        Me._FrameCtl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCtl.SetIndex(Me._FrameCtl_0, CType(0, Short))
        Me._FrameCtl_0.Location = New System.Drawing.Point(6, 56)
        Me._FrameCtl_0.Name = "_FrameCtl_0"
        Me._FrameCtl_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameCtl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameCtl_0.Size = New System.Drawing.Size(127, 79)
        Me._FrameCtl_0.TabIndex = 33
        Me._FrameCtl_0.TabStop = False
        Me._FrameCtl_0.Text = "X-Position"
        '
        '_TextCurrentPos_0
        '
        Me._TextCurrentPos_0.AcceptsReturn = True
        Me._TextCurrentPos_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextCurrentPos_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_0, CType(0, Short))
        Me._TextCurrentPos_0.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_0.MaxLength = 0
        Me._TextCurrentPos_0.Name = "_TextCurrentPos_0"
        Me._TextCurrentPos_0.ReadOnly = True
        Me._TextCurrentPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_0.Size = New System.Drawing.Size(112, 19)
        Me._TextCurrentPos_0.TabIndex = 37
        Me._TextCurrentPos_0.Text = "0"
        Me._TextCurrentPos_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PctArea
        '
        Me.PctArea.BackColor = System.Drawing.Color.White
        Me.PctArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PctArea.Location = New System.Drawing.Point(49, 32)
        Me.PctArea.Name = "PctArea"
        Me.PctArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PctArea.Size = New System.Drawing.Size(414, 414)
        Me.PctArea.TabIndex = 15
        Me.PctArea.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.DGV1)
        Me.Frame3.Controls.Add(Me.CmdMem)
        Me.Frame3.Controls.Add(Me.CmdMove)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(544, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(215, 145)
        Me.Frame3.TabIndex = 11
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Position"
        '
        'DGV1
        '
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(6, 16)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowTemplate.Height = 21
        Me.DGV1.Size = New System.Drawing.Size(118, 121)
        Me.DGV1.TabIndex = 67
        '
        'CmdMem
        '
        Me.CmdMem.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMem.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMem.Image = CType(resources.GetObject("CmdMem.Image"), System.Drawing.Image)
        Me.CmdMem.Location = New System.Drawing.Point(132, 16)
        Me.CmdMem.Name = "CmdMem"
        Me.CmdMem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMem.Size = New System.Drawing.Size(74, 49)
        Me.CmdMem.TabIndex = 13
        Me.CmdMem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdMem.UseVisualStyleBackColor = False
        '
        'CmdMove
        '
        Me.CmdMove.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMove.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMove.Image = CType(resources.GetObject("CmdMove.Image"), System.Drawing.Image)
        Me.CmdMove.Location = New System.Drawing.Point(132, 88)
        Me.CmdMove.Name = "CmdMove"
        Me.CmdMove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMove.Size = New System.Drawing.Size(74, 49)
        Me.CmdMove.TabIndex = 12
        Me.CmdMove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdMove.UseVisualStyleBackColor = False
        '
        'PctAreaZ
        '
        Me.PctAreaZ.BackColor = System.Drawing.Color.White
        Me.PctAreaZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PctAreaZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctAreaZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PctAreaZ.Location = New System.Drawing.Point(514, 33)
        Me.PctAreaZ.Name = "PctAreaZ"
        Me.PctAreaZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PctAreaZ.Size = New System.Drawing.Size(25, 414)
        Me.PctAreaZ.TabIndex = 4
        Me.PctAreaZ.TabStop = False
        '
        'CmdAreaZUp
        '
        Me.CmdAreaZUp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaZUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaZUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaZUp.Image = CType(resources.GetObject("CmdAreaZUp.Image"), System.Drawing.Image)
        Me.CmdAreaZUp.Location = New System.Drawing.Point(514, 8)
        Me.CmdAreaZUp.Name = "CmdAreaZUp"
        Me.CmdAreaZUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaZUp.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaZUp.TabIndex = 3
        Me.CmdAreaZUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaZUp.UseVisualStyleBackColor = False
        '
        'CmdAreaZDown
        '
        Me.CmdAreaZDown.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAreaZDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAreaZDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAreaZDown.Image = CType(resources.GetObject("CmdAreaZDown.Image"), System.Drawing.Image)
        Me.CmdAreaZDown.Location = New System.Drawing.Point(514, 446)
        Me.CmdAreaZDown.Name = "CmdAreaZDown"
        Me.CmdAreaZDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAreaZDown.Size = New System.Drawing.Size(25, 25)
        Me.CmdAreaZDown.TabIndex = 2
        Me.CmdAreaZDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAreaZDown.UseVisualStyleBackColor = False
        '
        'FrameAreaDisp
        '
        Me.FrameAreaDisp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAreaDisp.Controls.Add(Me.LblCursor)
        Me.FrameAreaDisp.Controls.Add(Me.LblArea)
        Me.FrameAreaDisp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAreaDisp.Location = New System.Drawing.Point(56, 468)
        Me.FrameAreaDisp.Name = "FrameAreaDisp"
        Me.FrameAreaDisp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAreaDisp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAreaDisp.Size = New System.Drawing.Size(426, 49)
        Me.FrameAreaDisp.TabIndex = 63
        Me.FrameAreaDisp.TabStop = False
        '
        'LblCursor
        '
        Me.LblCursor.BackColor = System.Drawing.SystemColors.Control
        Me.LblCursor.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCursor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblCursor.Location = New System.Drawing.Point(8, 30)
        Me.LblCursor.Name = "LblCursor"
        Me.LblCursor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCursor.Size = New System.Drawing.Size(412, 17)
        Me.LblCursor.TabIndex = 65
        Me.LblCursor.Text = "Cursor （15000 , 18000 , 19000）"
        '
        'LblArea
        '
        Me.LblArea.BackColor = System.Drawing.SystemColors.Control
        Me.LblArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblArea.Location = New System.Drawing.Point(8, 12)
        Me.LblArea.Name = "LblArea"
        Me.LblArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblArea.Size = New System.Drawing.Size(412, 17)
        Me.LblArea.TabIndex = 64
        Me.LblArea.Text = "Area   （-50000 , 80000 , -10000）～（88000 , -80000 , 10000）"
        '
        'LabelErr
        '
        Me.LabelErr.BackColor = System.Drawing.SystemColors.Control
        Me.LabelErr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelErr.ForeColor = System.Drawing.Color.Red
        Me.LabelErr.Location = New System.Drawing.Point(72, 488)
        Me.LabelErr.Name = "LabelErr"
        Me.LabelErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelErr.Size = New System.Drawing.Size(381, 15)
        Me.LabelErr.TabIndex = 67
        Me.LabelErr.Text = "エラー発生のため操作できません。処理を終了してください。"
        Me.LabelErr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelErr.Visible = False
        '
        'GraphicAxisCtlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(774, 549)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.FrameAxis)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GraphicAxisCtlForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graphic Axis Control"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FrameAxis.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me._FrameCtl_2.ResumeLayout(False)
        Me._FrameCtl_2.PerformLayout()
        Me._FrameCtl_1.ResumeLayout(False)
        Me._FrameCtl_1.PerformLayout()
        Me._FrameCtl_0.ResumeLayout(False)
        Me._FrameCtl_0.PerformLayout()
        CType(Me.PctArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctAreaZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAreaDisp.ResumeLayout(False)
        CType(Me.CmdROrg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdReset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdReturnOrg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdXJOG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdXMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdYJOG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdYMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdZJOG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdZMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdZStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameCtl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextCurrentPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
