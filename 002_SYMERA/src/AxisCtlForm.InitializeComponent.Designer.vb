Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナにより生成されたコード"
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。 
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.Mnu_Dsp = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_All = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax2 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Dsp_Ax4 = New System.Windows.Forms.ToolStripMenuItem
        Me._FrameAxis_0 = New System.Windows.Forms.GroupBox
        Me._ReturnOriginButton_0 = New System.Windows.Forms.Button
        Me._Frame8_0 = New System.Windows.Forms.GroupBox
        Me._JOGnOption_0 = New System.Windows.Forms.RadioButton
        Me._JOGButton_0 = New System.Windows.Forms.Button
        Me._JOGpOption_0 = New System.Windows.Forms.RadioButton
        Me._Frame7_0 = New System.Windows.Forms.GroupBox
        Me._Frame4_0 = New System.Windows.Forms.GroupBox
        Me._TextPulse_0 = New System.Windows.Forms.TextBox
        Me._pFFButton_0 = New System.Windows.Forms.Button
        Me._pRRButton_0 = New System.Windows.Forms.Button
        Me._Frame5_0 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_0 = New System.Windows.Forms.TextBox
        Me._FrameOpenClose_0 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_0 = New System.Windows.Forms.RadioButton
        Me._OptionClose_0 = New System.Windows.Forms.RadioButton
        Me._StopButton_0 = New System.Windows.Forms.Button
        Me._ZeroButton_0 = New System.Windows.Forms.Button
        Me._ResetButton_0 = New System.Windows.Forms.Button
        Me._Frame3_0 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_0 = New System.Windows.Forms.TextBox
        Me._LabelUnit_0 = New System.Windows.Forms.Label
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_0 = New System.Windows.Forms.TextBox
        Me._Frame6_0 = New System.Windows.Forms.GroupBox
        Me._mRRButton_0 = New System.Windows.Forms.Button
        Me._mFFButton_0 = New System.Windows.Forms.Button
        Me._ComboSpeed_0 = New System.Windows.Forms.ComboBox
        Me._FrameVolt_0 = New System.Windows.Forms.GroupBox
        Me._CommandVolt_0 = New System.Windows.Forms.Button
        Me._TextCurrentVolt_0 = New System.Windows.Forms.TextBox
        Me._FrameStep_0 = New System.Windows.Forms.GroupBox
        Me._CommandStep_0 = New System.Windows.Forms.Button
        Me._TextStep_0 = New System.Windows.Forms.TextBox
        Me._FrameAxis_3 = New System.Windows.Forms.GroupBox
        Me._Frame2_3 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_3 = New System.Windows.Forms.TextBox
        Me._Frame3_3 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_3 = New System.Windows.Forms.TextBox
        Me._LabelUnit_3 = New System.Windows.Forms.Label
        Me._ResetButton_3 = New System.Windows.Forms.Button
        Me._ZeroButton_3 = New System.Windows.Forms.Button
        Me._StopButton_3 = New System.Windows.Forms.Button
        Me._Frame6_3 = New System.Windows.Forms.GroupBox
        Me._ComboSpeed_3 = New System.Windows.Forms.ComboBox
        Me._mFFButton_3 = New System.Windows.Forms.Button
        Me._mRRButton_3 = New System.Windows.Forms.Button
        Me._Frame7_3 = New System.Windows.Forms.GroupBox
        Me._Frame4_3 = New System.Windows.Forms.GroupBox
        Me._pRRButton_3 = New System.Windows.Forms.Button
        Me._pFFButton_3 = New System.Windows.Forms.Button
        Me._TextPulse_3 = New System.Windows.Forms.TextBox
        Me._Frame5_3 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_3 = New System.Windows.Forms.TextBox
        Me._FrameOpenClose_3 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_3 = New System.Windows.Forms.RadioButton
        Me._OptionClose_3 = New System.Windows.Forms.RadioButton
        Me._Frame8_3 = New System.Windows.Forms.GroupBox
        Me._JOGpOption_3 = New System.Windows.Forms.RadioButton
        Me._JOGButton_3 = New System.Windows.Forms.Button
        Me._JOGnOption_3 = New System.Windows.Forms.RadioButton
        Me._ReturnOriginButton_3 = New System.Windows.Forms.Button
        Me._FrameStep_3 = New System.Windows.Forms.GroupBox
        Me._TextStep_3 = New System.Windows.Forms.TextBox
        Me._CommandStep_3 = New System.Windows.Forms.Button
        Me._FrameVolt_3 = New System.Windows.Forms.GroupBox
        Me._TextCurrentVolt_3 = New System.Windows.Forms.TextBox
        Me._CommandVolt_3 = New System.Windows.Forms.Button
        Me._FrameAxis_2 = New System.Windows.Forms.GroupBox
        Me._Frame2_2 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_2 = New System.Windows.Forms.TextBox
        Me._Frame3_2 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_2 = New System.Windows.Forms.TextBox
        Me._LabelUnit_2 = New System.Windows.Forms.Label
        Me._ResetButton_2 = New System.Windows.Forms.Button
        Me._ZeroButton_2 = New System.Windows.Forms.Button
        Me._StopButton_2 = New System.Windows.Forms.Button
        Me._Frame6_2 = New System.Windows.Forms.GroupBox
        Me._ComboSpeed_2 = New System.Windows.Forms.ComboBox
        Me._mFFButton_2 = New System.Windows.Forms.Button
        Me._mRRButton_2 = New System.Windows.Forms.Button
        Me._Frame7_2 = New System.Windows.Forms.GroupBox
        Me._Frame4_2 = New System.Windows.Forms.GroupBox
        Me._pRRButton_2 = New System.Windows.Forms.Button
        Me._pFFButton_2 = New System.Windows.Forms.Button
        Me._TextPulse_2 = New System.Windows.Forms.TextBox
        Me._Frame5_2 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_2 = New System.Windows.Forms.TextBox
        Me._FrameOpenClose_2 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_2 = New System.Windows.Forms.RadioButton
        Me._OptionClose_2 = New System.Windows.Forms.RadioButton
        Me._Frame8_2 = New System.Windows.Forms.GroupBox
        Me._JOGpOption_2 = New System.Windows.Forms.RadioButton
        Me._JOGButton_2 = New System.Windows.Forms.Button
        Me._JOGnOption_2 = New System.Windows.Forms.RadioButton
        Me._ReturnOriginButton_2 = New System.Windows.Forms.Button
        Me._FrameStep_2 = New System.Windows.Forms.GroupBox
        Me._TextStep_2 = New System.Windows.Forms.TextBox
        Me._CommandStep_2 = New System.Windows.Forms.Button
        Me._FrameVolt_2 = New System.Windows.Forms.GroupBox
        Me._TextCurrentVolt_2 = New System.Windows.Forms.TextBox
        Me._CommandVolt_2 = New System.Windows.Forms.Button
        Me._FrameAxis_1 = New System.Windows.Forms.GroupBox
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me._TextAxisName_1 = New System.Windows.Forms.TextBox
        Me._Frame3_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentPos_1 = New System.Windows.Forms.TextBox
        Me._LabelUnit_1 = New System.Windows.Forms.Label
        Me._ResetButton_1 = New System.Windows.Forms.Button
        Me._ZeroButton_1 = New System.Windows.Forms.Button
        Me._StopButton_1 = New System.Windows.Forms.Button
        Me._Frame7_1 = New System.Windows.Forms.GroupBox
        Me._Frame4_1 = New System.Windows.Forms.GroupBox
        Me._pRRButton_1 = New System.Windows.Forms.Button
        Me._pFFButton_1 = New System.Windows.Forms.Button
        Me._TextPulse_1 = New System.Windows.Forms.TextBox
        Me._Frame5_1 = New System.Windows.Forms.GroupBox
        Me._TextSpeed_1 = New System.Windows.Forms.TextBox
        Me._FrameOpenClose_1 = New System.Windows.Forms.GroupBox
        Me._OptionOpen_1 = New System.Windows.Forms.RadioButton
        Me._OptionClose_1 = New System.Windows.Forms.RadioButton
        Me._Frame8_1 = New System.Windows.Forms.GroupBox
        Me._JOGpOption_1 = New System.Windows.Forms.RadioButton
        Me._JOGButton_1 = New System.Windows.Forms.Button
        Me._JOGnOption_1 = New System.Windows.Forms.RadioButton
        Me._ReturnOriginButton_1 = New System.Windows.Forms.Button
        Me._Frame6_1 = New System.Windows.Forms.GroupBox
        Me._ComboSpeed_1 = New System.Windows.Forms.ComboBox
        Me._mFFButton_1 = New System.Windows.Forms.Button
        Me._mRRButton_1 = New System.Windows.Forms.Button
        Me._FrameStep_1 = New System.Windows.Forms.GroupBox
        Me._TextStep_1 = New System.Windows.Forms.TextBox
        Me._CommandStep_1 = New System.Windows.Forms.Button
        Me._FrameVolt_1 = New System.Windows.Forms.GroupBox
        Me._TextCurrentVolt_1 = New System.Windows.Forms.TextBox
        Me._CommandVolt_1 = New System.Windows.Forms.Button
        Me.EndButton = New System.Windows.Forms.Button
        Me.LabelErr = New System.Windows.Forms.Label
        Me.ComboSpeed = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.CommandStep = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CommandVolt = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame3 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame4 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame5 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame6 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame7 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Frame8 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.FrameAxis = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.FrameOpenClose = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.FrameStep = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.FrameVolt = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.JOGButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.JOGnOption = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.JOGpOption = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.LabelUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.OptionClose = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.OptionOpen = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.ResetButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.ReturnOriginButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.StopButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.TextAxisName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextCurrentPos = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextCurrentVolt = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextPulse = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextSpeed = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextStep = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.ZeroButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.mFFButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.mRRButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.pFFButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.pRRButton = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me._FrameAxis_0.SuspendLayout()
        Me._Frame8_0.SuspendLayout()
        Me._Frame7_0.SuspendLayout()
        Me._Frame4_0.SuspendLayout()
        Me._Frame5_0.SuspendLayout()
        Me._FrameOpenClose_0.SuspendLayout()
        Me._Frame3_0.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me._Frame6_0.SuspendLayout()
        Me._FrameVolt_0.SuspendLayout()
        Me._FrameStep_0.SuspendLayout()
        Me._FrameAxis_3.SuspendLayout()
        Me._Frame2_3.SuspendLayout()
        Me._Frame3_3.SuspendLayout()
        Me._Frame6_3.SuspendLayout()
        Me._Frame7_3.SuspendLayout()
        Me._Frame4_3.SuspendLayout()
        Me._Frame5_3.SuspendLayout()
        Me._FrameOpenClose_3.SuspendLayout()
        Me._Frame8_3.SuspendLayout()
        Me._FrameStep_3.SuspendLayout()
        Me._FrameVolt_3.SuspendLayout()
        Me._FrameAxis_2.SuspendLayout()
        Me._Frame2_2.SuspendLayout()
        Me._Frame3_2.SuspendLayout()
        Me._Frame6_2.SuspendLayout()
        Me._Frame7_2.SuspendLayout()
        Me._Frame4_2.SuspendLayout()
        Me._Frame5_2.SuspendLayout()
        Me._FrameOpenClose_2.SuspendLayout()
        Me._Frame8_2.SuspendLayout()
        Me._FrameStep_2.SuspendLayout()
        Me._FrameVolt_2.SuspendLayout()
        Me._FrameAxis_1.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me._Frame3_1.SuspendLayout()
        Me._Frame7_1.SuspendLayout()
        Me._Frame4_1.SuspendLayout()
        Me._Frame5_1.SuspendLayout()
        Me._FrameOpenClose_1.SuspendLayout()
        Me._Frame8_1.SuspendLayout()
        Me._Frame6_1.SuspendLayout()
        Me._FrameStep_1.SuspendLayout()
        Me._FrameVolt_1.SuspendLayout()
        CType(Me.ComboSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandVolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameOpenClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameVolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JOGButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JOGnOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JOGpOption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResetButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReturnOriginButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextAxisName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextCurrentPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextCurrentVolt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextPulse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZeroButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mFFButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mRRButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pFFButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pRRButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(567, 26)
        Me.MainMenu1.TabIndex = 138
        '
        'Mnu_Dsp
        '
        Me.Mnu_Dsp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Dsp_All, Me.Mnu_Dsp_Ax1, Me.Mnu_Dsp_Ax2, Me.Mnu_Dsp_Ax3, Me.Mnu_Dsp_Ax4})
        Me.Mnu_Dsp.Name = "Mnu_Dsp"
        Me.Mnu_Dsp.Size = New System.Drawing.Size(44, 22)
        Me.Mnu_Dsp.Text = "表示"
        '
        'Mnu_Dsp_All
        '
        Me.Mnu_Dsp_All.Name = "Mnu_Dsp_All"
        Me.Mnu_Dsp_All.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_All.Text = "すべて表示"
        '
        'Mnu_Dsp_Ax1
        '
        Me.Mnu_Dsp_Ax1.Name = "Mnu_Dsp_Ax1"
        Me.Mnu_Dsp_Ax1.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax1.Text = "1軸"
        '
        'Mnu_Dsp_Ax2
        '
        Me.Mnu_Dsp_Ax2.Name = "Mnu_Dsp_Ax2"
        Me.Mnu_Dsp_Ax2.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax2.Text = "2軸"
        '
        'Mnu_Dsp_Ax3
        '
        Me.Mnu_Dsp_Ax3.Name = "Mnu_Dsp_Ax3"
        Me.Mnu_Dsp_Ax3.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax3.Text = "3軸"
        '
        'Mnu_Dsp_Ax4
        '
        Me.Mnu_Dsp_Ax4.Name = "Mnu_Dsp_Ax4"
        Me.Mnu_Dsp_Ax4.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Dsp_Ax4.Text = "4軸"
        '
        '_FrameAxis_0
        '
        Me._FrameAxis_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_0.Controls.Add(Me._ReturnOriginButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame8_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame7_0)
        Me._FrameAxis_0.Controls.Add(Me._StopButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ZeroButton_0)
        Me._FrameAxis_0.Controls.Add(Me._ResetButton_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame3_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame2_0)
        Me._FrameAxis_0.Controls.Add(Me._Frame6_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameVolt_0)
        Me._FrameAxis_0.Controls.Add(Me._FrameStep_0)
        Me._FrameAxis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxis.SetIndex(Me._FrameAxis_0, CType(0, Short))
        Me._FrameAxis_0.Location = New System.Drawing.Point(0, 24)
        Me._FrameAxis_0.Name = "_FrameAxis_0"
        Me._FrameAxis_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_0.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_0.TabIndex = 1
        Me._FrameAxis_0.TabStop = False
        '
        '_ReturnOriginButton_0
        '
        Me._ReturnOriginButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_0.Image = CType(resources.GetObject("_ReturnOriginButton_0.Image"), System.Drawing.Image)
        Me.ReturnOriginButton.SetIndex(Me._ReturnOriginButton_0, CType(0, Short))
        Me._ReturnOriginButton_0.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_0.Name = "_ReturnOriginButton_0"
        Me._ReturnOriginButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_0.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_0.TabIndex = 25
        Me._ReturnOriginButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_0.UseVisualStyleBackColor = False
        '
        '_Frame8_0
        '
        Me._Frame8_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_0.Controls.Add(Me._JOGnOption_0)
        Me._Frame8_0.Controls.Add(Me._JOGButton_0)
        Me._Frame8_0.Controls.Add(Me._JOGpOption_0)
        Me._Frame8_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.SetIndex(Me._Frame8_0, CType(0, Short))
        Me._Frame8_0.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_0.Name = "_Frame8_0"
        Me._Frame8_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_0.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_0.TabIndex = 20
        Me._Frame8_0.TabStop = False
        Me._Frame8_0.Text = "JOG"
        '
        '_JOGnOption_0
        '
        Me._JOGnOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGnOption.SetIndex(Me._JOGnOption_0, CType(0, Short))
        Me._JOGnOption_0.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_0.Name = "_JOGnOption_0"
        Me._JOGnOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_0.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_0.TabIndex = 24
        Me._JOGnOption_0.TabStop = True
        Me._JOGnOption_0.Text = "-"
        Me._JOGnOption_0.UseVisualStyleBackColor = False
        '
        '_JOGButton_0
        '
        Me._JOGButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_0.Image = CType(resources.GetObject("_JOGButton_0.Image"), System.Drawing.Image)
        Me.JOGButton.SetIndex(Me._JOGButton_0, CType(0, Short))
        Me._JOGButton_0.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_0.Name = "_JOGButton_0"
        Me._JOGButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_0.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_0.TabIndex = 23
        Me._JOGButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_0.UseVisualStyleBackColor = False
        '
        '_JOGpOption_0
        '
        Me._JOGpOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_0.Checked = True
        Me._JOGpOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGpOption.SetIndex(Me._JOGpOption_0, CType(0, Short))
        Me._JOGpOption_0.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_0.Name = "_JOGpOption_0"
        Me._JOGpOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_0.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_0.TabIndex = 21
        Me._JOGpOption_0.TabStop = True
        Me._JOGpOption_0.Text = "+"
        Me._JOGpOption_0.UseVisualStyleBackColor = False
        '
        '_Frame7_0
        '
        Me._Frame7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_0.Controls.Add(Me._Frame5_0)
        Me._Frame7_0.Controls.Add(Me._Frame4_0)
        Me._Frame7_0.Controls.Add(Me._FrameOpenClose_0)
        Me._Frame7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.SetIndex(Me._Frame7_0, CType(0, Short))
        Me._Frame7_0.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_0.Name = "_Frame7_0"
        Me._Frame7_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_0.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_0.TabIndex = 11
        Me._Frame7_0.TabStop = False
        Me._Frame7_0.Text = "指定量移動"
        '
        '_Frame4_0
        '
        Me._Frame4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_0.Controls.Add(Me._TextPulse_0)
        Me._Frame4_0.Controls.Add(Me._pFFButton_0)
        Me._Frame4_0.Controls.Add(Me._pRRButton_0)
        Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_0, CType(0, Short))
        Me._Frame4_0.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_0.Name = "_Frame4_0"
        Me._Frame4_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_0.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_0.TabIndex = 12
        Me._Frame4_0.TabStop = False
        Me._Frame4_0.Text = "移動量"
        '
        '_TextPulse_0
        '
        Me._TextPulse_0.AcceptsReturn = True
        Me._TextPulse_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPulse.SetIndex(Me._TextPulse_0, CType(0, Short))
        Me._TextPulse_0.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_0.MaxLength = 8
        Me._TextPulse_0.Name = "_TextPulse_0"
        Me._TextPulse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_0.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_0.TabIndex = 15
        Me._TextPulse_0.Text = "1000"
        Me._TextPulse_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_pFFButton_0
        '
        Me._pFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_0.Image = CType(resources.GetObject("_pFFButton_0.Image"), System.Drawing.Image)
        Me.pFFButton.SetIndex(Me._pFFButton_0, CType(0, Short))
        Me._pFFButton_0.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_0.Name = "_pFFButton_0"
        Me._pFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_0.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_0.TabIndex = 14
        Me._pFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_0.UseVisualStyleBackColor = False
        '
        '_pRRButton_0
        '
        Me._pRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_0.Image = CType(resources.GetObject("_pRRButton_0.Image"), System.Drawing.Image)
        Me.pRRButton.SetIndex(Me._pRRButton_0, CType(0, Short))
        Me._pRRButton_0.Location = New System.Drawing.Point(154, 15)
        Me._pRRButton_0.Name = "_pRRButton_0"
        Me._pRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_0.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_0.TabIndex = 13
        Me._pRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_0.UseVisualStyleBackColor = False
        '
        '_Frame5_0
        '
        Me._Frame5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_0.Controls.Add(Me._TextSpeed_0)
        Me._Frame5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_0, CType(0, Short))
        Me._Frame5_0.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_0.Name = "_Frame5_0"
        Me._Frame5_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_0.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_0.TabIndex = 16
        Me._Frame5_0.TabStop = False
        Me._Frame5_0.Text = "速度"
        '
        '_TextSpeed_0
        '
        Me._TextSpeed_0.AcceptsReturn = True
        Me._TextSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_0.Enabled = False
        Me._TextSpeed_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_0.ForeColor = System.Drawing.Color.Black
        Me.TextSpeed.SetIndex(Me._TextSpeed_0, CType(0, Short))
        Me._TextSpeed_0.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_0.MaxLength = 0
        Me._TextSpeed_0.Name = "_TextSpeed_0"
        Me._TextSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_0.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_0.TabIndex = 17
        Me._TextSpeed_0.Text = "-"
        Me._TextSpeed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_0
        '
        Me._FrameOpenClose_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_0.Controls.Add(Me._OptionOpen_0)
        Me._FrameOpenClose_0.Controls.Add(Me._OptionClose_0)
        Me._FrameOpenClose_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOpenClose.SetIndex(Me._FrameOpenClose_0, CType(0, Short))
        Me._FrameOpenClose_0.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_0.Name = "_FrameOpenClose_0"
        Me._FrameOpenClose_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_0.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_0.TabIndex = 104
        Me._FrameOpenClose_0.TabStop = False
        Me._FrameOpenClose_0.Text = "FULLCL"
        '
        '_OptionOpen_0
        '
        Me._OptionOpen_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOpen.SetIndex(Me._OptionOpen_0, CType(0, Short))
        Me._OptionOpen_0.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_0.Name = "_OptionOpen_0"
        Me._OptionOpen_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_0.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_0.TabIndex = 106
        Me._OptionOpen_0.TabStop = True
        Me._OptionOpen_0.Text = "TRACK"
        Me._OptionOpen_0.UseVisualStyleBackColor = False
        '
        '_OptionClose_0
        '
        Me._OptionClose_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionClose.SetIndex(Me._OptionClose_0, CType(0, Short))
        Me._OptionClose_0.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_0.Name = "_OptionClose_0"
        Me._OptionClose_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_0.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_0.TabIndex = 105
        Me._OptionClose_0.TabStop = True
        Me._OptionClose_0.Text = "LOCK"
        Me._OptionClose_0.UseVisualStyleBackColor = False
        '
        '_StopButton_0
        '
        Me._StopButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_0.Image = CType(resources.GetObject("_StopButton_0.Image"), System.Drawing.Image)
        Me.StopButton.SetIndex(Me._StopButton_0, CType(0, Short))
        Me._StopButton_0.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_0.Name = "_StopButton_0"
        Me._StopButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_0.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_0.TabIndex = 8
        Me._StopButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_0.UseVisualStyleBackColor = False
        '
        '_ZeroButton_0
        '
        Me._ZeroButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_0.Image = CType(resources.GetObject("_ZeroButton_0.Image"), System.Drawing.Image)
        Me.ZeroButton.SetIndex(Me._ZeroButton_0, CType(0, Short))
        Me._ZeroButton_0.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_0.Name = "_ZeroButton_0"
        Me._ZeroButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_0.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_0.TabIndex = 7
        Me._ZeroButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_0.UseVisualStyleBackColor = False
        '
        '_ResetButton_0
        '
        Me._ResetButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_0.Image = CType(resources.GetObject("_ResetButton_0.Image"), System.Drawing.Image)
        Me.ResetButton.SetIndex(Me._ResetButton_0, CType(0, Short))
        Me._ResetButton_0.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_0.Name = "_ResetButton_0"
        Me._ResetButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_0.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_0.TabIndex = 6
        Me._ResetButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_0.UseVisualStyleBackColor = False
        '
        '_Frame3_0
        '
        Me._Frame3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_0.Controls.Add(Me._TextCurrentPos_0)
        Me._Frame3_0.Controls.Add(Me._LabelUnit_0)
        Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.SetIndex(Me._Frame3_0, CType(0, Short))
        Me._Frame3_0.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_0.Name = "_Frame3_0"
        Me._Frame3_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_0.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_0.TabIndex = 4
        Me._Frame3_0.TabStop = False
        Me._Frame3_0.Text = "現在位置"
        '
        '_TextCurrentPos_0
        '
        Me._TextCurrentPos_0.AcceptsReturn = True
        Me._TextCurrentPos_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_0.Enabled = False
        Me._TextCurrentPos_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_0, CType(0, Short))
        Me._TextCurrentPos_0.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_0.MaxLength = 0
        Me._TextCurrentPos_0.Name = "_TextCurrentPos_0"
        Me._TextCurrentPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_0.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_0.TabIndex = 5
        Me._TextCurrentPos_0.Text = "0"
        Me._TextCurrentPos_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_0
        '
        Me._LabelUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnit.SetIndex(Me._LabelUnit_0, CType(0, Short))
        Me._LabelUnit_0.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_0.Name = "_LabelUnit_0"
        Me._LabelUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_0.Size = New System.Drawing.Size(45, 17)
        Me._LabelUnit_0.TabIndex = 22
        Me._LabelUnit_0.Text = "パルス"
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me._TextAxisName_0)
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_0, CType(0, Short))
        Me._Frame2_0.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_0.TabIndex = 2
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "軸名"
        '
        '_TextAxisName_0
        '
        Me._TextAxisName_0.AcceptsReturn = True
        Me._TextAxisName_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_0.Enabled = False
        Me._TextAxisName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAxisName.SetIndex(Me._TextAxisName_0, CType(0, Short))
        Me._TextAxisName_0.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_0.MaxLength = 0
        Me._TextAxisName_0.Name = "_TextAxisName_0"
        Me._TextAxisName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_0.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_0.TabIndex = 3
        '
        '_Frame6_0
        '
        Me._Frame6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_0.Controls.Add(Me._mRRButton_0)
        Me._Frame6_0.Controls.Add(Me._mFFButton_0)
        Me._Frame6_0.Controls.Add(Me._ComboSpeed_0)
        Me._Frame6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_0, CType(0, Short))
        Me._Frame6_0.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_0.Name = "_Frame6_0"
        Me._Frame6_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_0.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_0.TabIndex = 9
        Me._Frame6_0.TabStop = False
        Me._Frame6_0.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_mRRButton_0
        '
        Me._mRRButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_0.Image = CType(resources.GetObject("_mRRButton_0.Image"), System.Drawing.Image)
        Me.mRRButton.SetIndex(Me._mRRButton_0, CType(0, Short))
        Me._mRRButton_0.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_0.Name = "_mRRButton_0"
        Me._mRRButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_0.TabIndex = 19
        Me._mRRButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_0.UseVisualStyleBackColor = False
        '
        '_mFFButton_0
        '
        Me._mFFButton_0.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_0.Image = CType(resources.GetObject("_mFFButton_0.Image"), System.Drawing.Image)
        Me.mFFButton.SetIndex(Me._mFFButton_0, CType(0, Short))
        Me._mFFButton_0.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_0.Name = "_mFFButton_0"
        Me._mFFButton_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_0.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_0.TabIndex = 18
        Me._mFFButton_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_0.UseVisualStyleBackColor = False
        '
        '_ComboSpeed_0
        '
        Me._ComboSpeed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_0.ForeColor = System.Drawing.Color.Blue
        Me.ComboSpeed.SetIndex(Me._ComboSpeed_0, CType(0, Short))
        Me._ComboSpeed_0.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_0.Name = "_ComboSpeed_0"
        Me._ComboSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_0.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_0.TabIndex = 10
        '
        '_FrameVolt_0
        '
        Me._FrameVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_0.Controls.Add(Me._CommandVolt_0)
        Me._FrameVolt_0.Controls.Add(Me._TextCurrentVolt_0)
        Me._FrameVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVolt.SetIndex(Me._FrameVolt_0, CType(0, Short))
        Me._FrameVolt_0.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_0.Name = "_FrameVolt_0"
        Me._FrameVolt_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_0.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_0.TabIndex = 113
        Me._FrameVolt_0.TabStop = False
        Me._FrameVolt_0.Text = "印加電圧"
        '
        '_CommandVolt_0
        '
        Me._CommandVolt_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_0.Image = CType(resources.GetObject("_CommandVolt_0.Image"), System.Drawing.Image)
        Me.CommandVolt.SetIndex(Me._CommandVolt_0, CType(0, Short))
        Me._CommandVolt_0.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_0.Name = "_CommandVolt_0"
        Me._CommandVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_0.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_0.TabIndex = 115
        Me._CommandVolt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_0.UseVisualStyleBackColor = False
        '
        '_TextCurrentVolt_0
        '
        Me._TextCurrentVolt_0.AcceptsReturn = True
        Me._TextCurrentVolt_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_0.Enabled = False
        Me._TextCurrentVolt_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentVolt.SetIndex(Me._TextCurrentVolt_0, CType(0, Short))
        Me._TextCurrentVolt_0.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_0.MaxLength = 0
        Me._TextCurrentVolt_0.Name = "_TextCurrentVolt_0"
        Me._TextCurrentVolt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_0.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_0.TabIndex = 114
        Me._TextCurrentVolt_0.Text = "1234567890.999"
        Me._TextCurrentVolt_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameStep_0
        '
        Me._FrameStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_0.Controls.Add(Me._CommandStep_0)
        Me._FrameStep_0.Controls.Add(Me._TextStep_0)
        Me._FrameStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStep.SetIndex(Me._FrameStep_0, CType(0, Short))
        Me._FrameStep_0.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_0.Name = "_FrameStep_0"
        Me._FrameStep_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_0.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_0.TabIndex = 125
        Me._FrameStep_0.TabStop = False
        Me._FrameStep_0.Text = "ｽﾃｯﾌﾟ数"
        '
        '_CommandStep_0
        '
        Me._CommandStep_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_0.Image = CType(resources.GetObject("_CommandStep_0.Image"), System.Drawing.Image)
        Me.CommandStep.SetIndex(Me._CommandStep_0, CType(0, Short))
        Me._CommandStep_0.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_0.Name = "_CommandStep_0"
        Me._CommandStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_0.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_0.TabIndex = 127
        Me._CommandStep_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_0.UseVisualStyleBackColor = False
        '
        '_TextStep_0
        '
        Me._TextStep_0.AcceptsReturn = True
        Me._TextStep_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStep.SetIndex(Me._TextStep_0, CType(0, Short))
        Me._TextStep_0.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_0.MaxLength = 5
        Me._TextStep_0.Name = "_TextStep_0"
        Me._TextStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_0.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_0.TabIndex = 126
        Me._TextStep_0.Text = "12000"
        Me._TextStep_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_FrameAxis_3
        '
        Me._FrameAxis_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_3.Controls.Add(Me._Frame2_3)
        Me._FrameAxis_3.Controls.Add(Me._Frame3_3)
        Me._FrameAxis_3.Controls.Add(Me._ResetButton_3)
        Me._FrameAxis_3.Controls.Add(Me._ZeroButton_3)
        Me._FrameAxis_3.Controls.Add(Me._StopButton_3)
        Me._FrameAxis_3.Controls.Add(Me._Frame6_3)
        Me._FrameAxis_3.Controls.Add(Me._Frame7_3)
        Me._FrameAxis_3.Controls.Add(Me._Frame8_3)
        Me._FrameAxis_3.Controls.Add(Me._ReturnOriginButton_3)
        Me._FrameAxis_3.Controls.Add(Me._FrameStep_3)
        Me._FrameAxis_3.Controls.Add(Me._FrameVolt_3)
        Me._FrameAxis_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxis.SetIndex(Me._FrameAxis_3, CType(3, Short))
        Me._FrameAxis_3.Location = New System.Drawing.Point(0, 438)
        Me._FrameAxis_3.Name = "_FrameAxis_3"
        Me._FrameAxis_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_3.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_3.TabIndex = 76
        Me._FrameAxis_3.TabStop = False
        '
        '_Frame2_3
        '
        Me._Frame2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_3.Controls.Add(Me._TextAxisName_3)
        Me._Frame2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_3, CType(3, Short))
        Me._Frame2_3.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_3.Name = "_Frame2_3"
        Me._Frame2_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_3.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_3.TabIndex = 99
        Me._Frame2_3.TabStop = False
        Me._Frame2_3.Text = "軸名"
        '
        '_TextAxisName_3
        '
        Me._TextAxisName_3.AcceptsReturn = True
        Me._TextAxisName_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_3.Enabled = False
        Me._TextAxisName_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAxisName.SetIndex(Me._TextAxisName_3, CType(3, Short))
        Me._TextAxisName_3.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_3.MaxLength = 0
        Me._TextAxisName_3.Name = "_TextAxisName_3"
        Me._TextAxisName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_3.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_3.TabIndex = 100
        '
        '_Frame3_3
        '
        Me._Frame3_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_3.Controls.Add(Me._TextCurrentPos_3)
        Me._Frame3_3.Controls.Add(Me._LabelUnit_3)
        Me._Frame3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.SetIndex(Me._Frame3_3, CType(3, Short))
        Me._Frame3_3.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_3.Name = "_Frame3_3"
        Me._Frame3_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_3.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_3.TabIndex = 96
        Me._Frame3_3.TabStop = False
        Me._Frame3_3.Text = "現在位置"
        '
        '_TextCurrentPos_3
        '
        Me._TextCurrentPos_3.AcceptsReturn = True
        Me._TextCurrentPos_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_3.Enabled = False
        Me._TextCurrentPos_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_3, CType(3, Short))
        Me._TextCurrentPos_3.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_3.MaxLength = 0
        Me._TextCurrentPos_3.Name = "_TextCurrentPos_3"
        Me._TextCurrentPos_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_3.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_3.TabIndex = 97
        Me._TextCurrentPos_3.Text = "0"
        Me._TextCurrentPos_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_3
        '
        Me._LabelUnit_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnit.SetIndex(Me._LabelUnit_3, CType(3, Short))
        Me._LabelUnit_3.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_3.Name = "_LabelUnit_3"
        Me._LabelUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_3.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_3.TabIndex = 98
        Me._LabelUnit_3.Text = "パルス"
        '
        '_ResetButton_3
        '
        Me._ResetButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_3.Image = CType(resources.GetObject("_ResetButton_3.Image"), System.Drawing.Image)
        Me.ResetButton.SetIndex(Me._ResetButton_3, CType(3, Short))
        Me._ResetButton_3.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_3.Name = "_ResetButton_3"
        Me._ResetButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_3.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_3.TabIndex = 95
        Me._ResetButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_3.UseVisualStyleBackColor = False
        '
        '_ZeroButton_3
        '
        Me._ZeroButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_3.Image = CType(resources.GetObject("_ZeroButton_3.Image"), System.Drawing.Image)
        Me.ZeroButton.SetIndex(Me._ZeroButton_3, CType(3, Short))
        Me._ZeroButton_3.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_3.Name = "_ZeroButton_3"
        Me._ZeroButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_3.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_3.TabIndex = 94
        Me._ZeroButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_3.UseVisualStyleBackColor = False
        '
        '_StopButton_3
        '
        Me._StopButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_3.Image = CType(resources.GetObject("_StopButton_3.Image"), System.Drawing.Image)
        Me.StopButton.SetIndex(Me._StopButton_3, CType(3, Short))
        Me._StopButton_3.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_3.Name = "_StopButton_3"
        Me._StopButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_3.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_3.TabIndex = 93
        Me._StopButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_3.UseVisualStyleBackColor = False
        '
        '_Frame6_3
        '
        Me._Frame6_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_3.Controls.Add(Me._ComboSpeed_3)
        Me._Frame6_3.Controls.Add(Me._mFFButton_3)
        Me._Frame6_3.Controls.Add(Me._mRRButton_3)
        Me._Frame6_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_3, CType(3, Short))
        Me._Frame6_3.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_3.Name = "_Frame6_3"
        Me._Frame6_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_3.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_3.TabIndex = 89
        Me._Frame6_3.TabStop = False
        Me._Frame6_3.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_3
        '
        Me._ComboSpeed_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_3.ForeColor = System.Drawing.Color.Blue
        Me.ComboSpeed.SetIndex(Me._ComboSpeed_3, CType(3, Short))
        Me._ComboSpeed_3.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_3.Name = "_ComboSpeed_3"
        Me._ComboSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_3.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_3.TabIndex = 92
        '
        '_mFFButton_3
        '
        Me._mFFButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_3.Image = CType(resources.GetObject("_mFFButton_3.Image"), System.Drawing.Image)
        Me.mFFButton.SetIndex(Me._mFFButton_3, CType(3, Short))
        Me._mFFButton_3.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_3.Name = "_mFFButton_3"
        Me._mFFButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_3.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_3.TabIndex = 91
        Me._mFFButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_3.UseVisualStyleBackColor = False
        '
        '_mRRButton_3
        '
        Me._mRRButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_3.Image = CType(resources.GetObject("_mRRButton_3.Image"), System.Drawing.Image)
        Me.mRRButton.SetIndex(Me._mRRButton_3, CType(3, Short))
        Me._mRRButton_3.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_3.Name = "_mRRButton_3"
        Me._mRRButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_3.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_3.TabIndex = 90
        Me._mRRButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_3.UseVisualStyleBackColor = False
        '
        '_Frame7_3
        '
        Me._Frame7_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_3.Controls.Add(Me._Frame4_3)
        Me._Frame7_3.Controls.Add(Me._Frame5_3)
        Me._Frame7_3.Controls.Add(Me._FrameOpenClose_3)
        Me._Frame7_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.SetIndex(Me._Frame7_3, CType(3, Short))
        Me._Frame7_3.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_3.Name = "_Frame7_3"
        Me._Frame7_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_3.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_3.TabIndex = 82
        Me._Frame7_3.TabStop = False
        Me._Frame7_3.Text = "指定量移動"
        '
        '_Frame4_3
        '
        Me._Frame4_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_3.Controls.Add(Me._pRRButton_3)
        Me._Frame4_3.Controls.Add(Me._pFFButton_3)
        Me._Frame4_3.Controls.Add(Me._TextPulse_3)
        Me._Frame4_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_3, CType(3, Short))
        Me._Frame4_3.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_3.Name = "_Frame4_3"
        Me._Frame4_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_3.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_3.TabIndex = 85
        Me._Frame4_3.TabStop = False
        Me._Frame4_3.Text = "移動量"
        '
        '_pRRButton_3
        '
        Me._pRRButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_3.Image = CType(resources.GetObject("_pRRButton_3.Image"), System.Drawing.Image)
        Me.pRRButton.SetIndex(Me._pRRButton_3, CType(3, Short))
        Me._pRRButton_3.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_3.Name = "_pRRButton_3"
        Me._pRRButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_3.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_3.TabIndex = 88
        Me._pRRButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_3.UseVisualStyleBackColor = False
        '
        '_pFFButton_3
        '
        Me._pFFButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_3.Image = CType(resources.GetObject("_pFFButton_3.Image"), System.Drawing.Image)
        Me.pFFButton.SetIndex(Me._pFFButton_3, CType(3, Short))
        Me._pFFButton_3.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_3.Name = "_pFFButton_3"
        Me._pFFButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_3.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_3.TabIndex = 87
        Me._pFFButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_3.UseVisualStyleBackColor = False
        '
        '_TextPulse_3
        '
        Me._TextPulse_3.AcceptsReturn = True
        Me._TextPulse_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPulse.SetIndex(Me._TextPulse_3, CType(3, Short))
        Me._TextPulse_3.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_3.MaxLength = 8
        Me._TextPulse_3.Name = "_TextPulse_3"
        Me._TextPulse_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_3.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_3.TabIndex = 86
        Me._TextPulse_3.Text = "1000"
        Me._TextPulse_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Frame5_3
        '
        Me._Frame5_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_3.Controls.Add(Me._TextSpeed_3)
        Me._Frame5_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_3, CType(3, Short))
        Me._Frame5_3.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_3.Name = "_Frame5_3"
        Me._Frame5_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_3.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_3.TabIndex = 83
        Me._Frame5_3.TabStop = False
        Me._Frame5_3.Text = "速度"
        '
        '_TextSpeed_3
        '
        Me._TextSpeed_3.AcceptsReturn = True
        Me._TextSpeed_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_3.Enabled = False
        Me._TextSpeed_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_3.ForeColor = System.Drawing.Color.Black
        Me.TextSpeed.SetIndex(Me._TextSpeed_3, CType(3, Short))
        Me._TextSpeed_3.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_3.MaxLength = 0
        Me._TextSpeed_3.Name = "_TextSpeed_3"
        Me._TextSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_3.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_3.TabIndex = 84
        Me._TextSpeed_3.Text = "-"
        Me._TextSpeed_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_3
        '
        Me._FrameOpenClose_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_3.Controls.Add(Me._OptionOpen_3)
        Me._FrameOpenClose_3.Controls.Add(Me._OptionClose_3)
        Me._FrameOpenClose_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOpenClose.SetIndex(Me._FrameOpenClose_3, CType(3, Short))
        Me._FrameOpenClose_3.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_3.Name = "_FrameOpenClose_3"
        Me._FrameOpenClose_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_3.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_3.TabIndex = 110
        Me._FrameOpenClose_3.TabStop = False
        Me._FrameOpenClose_3.Text = "FULLCL"
        '
        '_OptionOpen_3
        '
        Me._OptionOpen_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOpen.SetIndex(Me._OptionOpen_3, CType(3, Short))
        Me._OptionOpen_3.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_3.Name = "_OptionOpen_3"
        Me._OptionOpen_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_3.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_3.TabIndex = 112
        Me._OptionOpen_3.TabStop = True
        Me._OptionOpen_3.Text = "TRACK"
        Me._OptionOpen_3.UseVisualStyleBackColor = False
        '
        '_OptionClose_3
        '
        Me._OptionClose_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionClose.SetIndex(Me._OptionClose_3, CType(3, Short))
        Me._OptionClose_3.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_3.Name = "_OptionClose_3"
        Me._OptionClose_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_3.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_3.TabIndex = 111
        Me._OptionClose_3.TabStop = True
        Me._OptionClose_3.Text = "LOCK"
        Me._OptionClose_3.UseVisualStyleBackColor = False
        '
        '_Frame8_3
        '
        Me._Frame8_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_3.Controls.Add(Me._JOGpOption_3)
        Me._Frame8_3.Controls.Add(Me._JOGButton_3)
        Me._Frame8_3.Controls.Add(Me._JOGnOption_3)
        Me._Frame8_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.SetIndex(Me._Frame8_3, CType(3, Short))
        Me._Frame8_3.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_3.Name = "_Frame8_3"
        Me._Frame8_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_3.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_3.TabIndex = 78
        Me._Frame8_3.TabStop = False
        Me._Frame8_3.Text = "JOG"
        '
        '_JOGpOption_3
        '
        Me._JOGpOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_3.Checked = True
        Me._JOGpOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGpOption.SetIndex(Me._JOGpOption_3, CType(3, Short))
        Me._JOGpOption_3.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_3.Name = "_JOGpOption_3"
        Me._JOGpOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_3.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_3.TabIndex = 81
        Me._JOGpOption_3.TabStop = True
        Me._JOGpOption_3.Text = "+"
        Me._JOGpOption_3.UseVisualStyleBackColor = False
        '
        '_JOGButton_3
        '
        Me._JOGButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_3.Image = CType(resources.GetObject("_JOGButton_3.Image"), System.Drawing.Image)
        Me.JOGButton.SetIndex(Me._JOGButton_3, CType(3, Short))
        Me._JOGButton_3.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_3.Name = "_JOGButton_3"
        Me._JOGButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_3.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_3.TabIndex = 80
        Me._JOGButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_3.UseVisualStyleBackColor = False
        '
        '_JOGnOption_3
        '
        Me._JOGnOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGnOption.SetIndex(Me._JOGnOption_3, CType(3, Short))
        Me._JOGnOption_3.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_3.Name = "_JOGnOption_3"
        Me._JOGnOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_3.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_3.TabIndex = 79
        Me._JOGnOption_3.TabStop = True
        Me._JOGnOption_3.Text = "-"
        Me._JOGnOption_3.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_3
        '
        Me._ReturnOriginButton_3.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_3.Image = CType(resources.GetObject("_ReturnOriginButton_3.Image"), System.Drawing.Image)
        Me.ReturnOriginButton.SetIndex(Me._ReturnOriginButton_3, CType(3, Short))
        Me._ReturnOriginButton_3.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_3.Name = "_ReturnOriginButton_3"
        Me._ReturnOriginButton_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_3.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_3.TabIndex = 77
        Me._ReturnOriginButton_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_3.UseVisualStyleBackColor = False
        '
        '_FrameStep_3
        '
        Me._FrameStep_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_3.Controls.Add(Me._TextStep_3)
        Me._FrameStep_3.Controls.Add(Me._CommandStep_3)
        Me._FrameStep_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStep.SetIndex(Me._FrameStep_3, CType(3, Short))
        Me._FrameStep_3.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_3.Name = "_FrameStep_3"
        Me._FrameStep_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_3.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_3.TabIndex = 134
        Me._FrameStep_3.TabStop = False
        Me._FrameStep_3.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_3
        '
        Me._TextStep_3.AcceptsReturn = True
        Me._TextStep_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStep.SetIndex(Me._TextStep_3, CType(3, Short))
        Me._TextStep_3.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_3.MaxLength = 5
        Me._TextStep_3.Name = "_TextStep_3"
        Me._TextStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_3.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_3.TabIndex = 136
        Me._TextStep_3.Text = "12000"
        Me._TextStep_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_3
        '
        Me._CommandStep_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_3.Image = CType(resources.GetObject("_CommandStep_3.Image"), System.Drawing.Image)
        Me.CommandStep.SetIndex(Me._CommandStep_3, CType(3, Short))
        Me._CommandStep_3.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_3.Name = "_CommandStep_3"
        Me._CommandStep_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_3.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_3.TabIndex = 135
        Me._CommandStep_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_3.UseVisualStyleBackColor = False
        '
        '_FrameVolt_3
        '
        Me._FrameVolt_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_3.Controls.Add(Me._TextCurrentVolt_3)
        Me._FrameVolt_3.Controls.Add(Me._CommandVolt_3)
        Me._FrameVolt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVolt.SetIndex(Me._FrameVolt_3, CType(3, Short))
        Me._FrameVolt_3.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_3.Name = "_FrameVolt_3"
        Me._FrameVolt_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_3.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_3.TabIndex = 122
        Me._FrameVolt_3.TabStop = False
        Me._FrameVolt_3.Text = "印加電圧"
        '
        '_TextCurrentVolt_3
        '
        Me._TextCurrentVolt_3.AcceptsReturn = True
        Me._TextCurrentVolt_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_3.Enabled = False
        Me._TextCurrentVolt_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentVolt.SetIndex(Me._TextCurrentVolt_3, CType(3, Short))
        Me._TextCurrentVolt_3.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_3.MaxLength = 0
        Me._TextCurrentVolt_3.Name = "_TextCurrentVolt_3"
        Me._TextCurrentVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_3.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_3.TabIndex = 124
        Me._TextCurrentVolt_3.Text = "1234567890.999"
        Me._TextCurrentVolt_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_3
        '
        Me._CommandVolt_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_3.Image = CType(resources.GetObject("_CommandVolt_3.Image"), System.Drawing.Image)
        Me.CommandVolt.SetIndex(Me._CommandVolt_3, CType(3, Short))
        Me._CommandVolt_3.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_3.Name = "_CommandVolt_3"
        Me._CommandVolt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_3.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_3.TabIndex = 123
        Me._CommandVolt_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_3.UseVisualStyleBackColor = False
        '
        '_FrameAxis_2
        '
        Me._FrameAxis_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_2.Controls.Add(Me._Frame2_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame3_2)
        Me._FrameAxis_2.Controls.Add(Me._ResetButton_2)
        Me._FrameAxis_2.Controls.Add(Me._ZeroButton_2)
        Me._FrameAxis_2.Controls.Add(Me._StopButton_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame6_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame7_2)
        Me._FrameAxis_2.Controls.Add(Me._Frame8_2)
        Me._FrameAxis_2.Controls.Add(Me._ReturnOriginButton_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameStep_2)
        Me._FrameAxis_2.Controls.Add(Me._FrameVolt_2)
        Me._FrameAxis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxis.SetIndex(Me._FrameAxis_2, CType(2, Short))
        Me._FrameAxis_2.Location = New System.Drawing.Point(0, 300)
        Me._FrameAxis_2.Name = "_FrameAxis_2"
        Me._FrameAxis_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_2.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_2.TabIndex = 51
        Me._FrameAxis_2.TabStop = False
        '
        '_Frame2_2
        '
        Me._Frame2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_2.Controls.Add(Me._TextAxisName_2)
        Me._Frame2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_2, CType(2, Short))
        Me._Frame2_2.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_2.Name = "_Frame2_2"
        Me._Frame2_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_2.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_2.TabIndex = 74
        Me._Frame2_2.TabStop = False
        Me._Frame2_2.Text = "軸名"
        '
        '_TextAxisName_2
        '
        Me._TextAxisName_2.AcceptsReturn = True
        Me._TextAxisName_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_2.Enabled = False
        Me._TextAxisName_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAxisName.SetIndex(Me._TextAxisName_2, CType(2, Short))
        Me._TextAxisName_2.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_2.MaxLength = 0
        Me._TextAxisName_2.Name = "_TextAxisName_2"
        Me._TextAxisName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_2.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_2.TabIndex = 75
        '
        '_Frame3_2
        '
        Me._Frame3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_2.Controls.Add(Me._TextCurrentPos_2)
        Me._Frame3_2.Controls.Add(Me._LabelUnit_2)
        Me._Frame3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.SetIndex(Me._Frame3_2, CType(2, Short))
        Me._Frame3_2.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_2.Name = "_Frame3_2"
        Me._Frame3_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_2.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_2.TabIndex = 71
        Me._Frame3_2.TabStop = False
        Me._Frame3_2.Text = "現在位置"
        '
        '_TextCurrentPos_2
        '
        Me._TextCurrentPos_2.AcceptsReturn = True
        Me._TextCurrentPos_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_2.Enabled = False
        Me._TextCurrentPos_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_2, CType(2, Short))
        Me._TextCurrentPos_2.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_2.MaxLength = 0
        Me._TextCurrentPos_2.Name = "_TextCurrentPos_2"
        Me._TextCurrentPos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_2.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_2.TabIndex = 72
        Me._TextCurrentPos_2.Text = "0"
        Me._TextCurrentPos_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_2
        '
        Me._LabelUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnit.SetIndex(Me._LabelUnit_2, CType(2, Short))
        Me._LabelUnit_2.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_2.Name = "_LabelUnit_2"
        Me._LabelUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_2.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_2.TabIndex = 73
        Me._LabelUnit_2.Text = "パルス"
        '
        '_ResetButton_2
        '
        Me._ResetButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_2.Image = CType(resources.GetObject("_ResetButton_2.Image"), System.Drawing.Image)
        Me.ResetButton.SetIndex(Me._ResetButton_2, CType(2, Short))
        Me._ResetButton_2.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_2.Name = "_ResetButton_2"
        Me._ResetButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_2.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_2.TabIndex = 70
        Me._ResetButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_2.UseVisualStyleBackColor = False
        '
        '_ZeroButton_2
        '
        Me._ZeroButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_2.Image = CType(resources.GetObject("_ZeroButton_2.Image"), System.Drawing.Image)
        Me.ZeroButton.SetIndex(Me._ZeroButton_2, CType(2, Short))
        Me._ZeroButton_2.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_2.Name = "_ZeroButton_2"
        Me._ZeroButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_2.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_2.TabIndex = 69
        Me._ZeroButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_2.UseVisualStyleBackColor = False
        '
        '_StopButton_2
        '
        Me._StopButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_2.Image = CType(resources.GetObject("_StopButton_2.Image"), System.Drawing.Image)
        Me.StopButton.SetIndex(Me._StopButton_2, CType(2, Short))
        Me._StopButton_2.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_2.Name = "_StopButton_2"
        Me._StopButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_2.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_2.TabIndex = 68
        Me._StopButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_2.UseVisualStyleBackColor = False
        '
        '_Frame6_2
        '
        Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_2.Controls.Add(Me._ComboSpeed_2)
        Me._Frame6_2.Controls.Add(Me._mFFButton_2)
        Me._Frame6_2.Controls.Add(Me._mRRButton_2)
        Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_2, CType(2, Short))
        Me._Frame6_2.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_2.Name = "_Frame6_2"
        Me._Frame6_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_2.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_2.TabIndex = 64
        Me._Frame6_2.TabStop = False
        Me._Frame6_2.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_2
        '
        Me._ComboSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_2.ForeColor = System.Drawing.Color.Blue
        Me.ComboSpeed.SetIndex(Me._ComboSpeed_2, CType(2, Short))
        Me._ComboSpeed_2.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_2.Name = "_ComboSpeed_2"
        Me._ComboSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_2.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_2.TabIndex = 67
        '
        '_mFFButton_2
        '
        Me._mFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_2.Image = CType(resources.GetObject("_mFFButton_2.Image"), System.Drawing.Image)
        Me.mFFButton.SetIndex(Me._mFFButton_2, CType(2, Short))
        Me._mFFButton_2.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_2.Name = "_mFFButton_2"
        Me._mFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_2.TabIndex = 66
        Me._mFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_2.UseVisualStyleBackColor = False
        '
        '_mRRButton_2
        '
        Me._mRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_2.Image = CType(resources.GetObject("_mRRButton_2.Image"), System.Drawing.Image)
        Me.mRRButton.SetIndex(Me._mRRButton_2, CType(2, Short))
        Me._mRRButton_2.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_2.Name = "_mRRButton_2"
        Me._mRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_2.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_2.TabIndex = 65
        Me._mRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_2.UseVisualStyleBackColor = False
        '
        '_Frame7_2
        '
        Me._Frame7_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_2.Controls.Add(Me._Frame4_2)
        Me._Frame7_2.Controls.Add(Me._Frame5_2)
        Me._Frame7_2.Controls.Add(Me._FrameOpenClose_2)
        Me._Frame7_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.SetIndex(Me._Frame7_2, CType(2, Short))
        Me._Frame7_2.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_2.Name = "_Frame7_2"
        Me._Frame7_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_2.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_2.TabIndex = 57
        Me._Frame7_2.TabStop = False
        Me._Frame7_2.Text = "指定量移動"
        '
        '_Frame4_2
        '
        Me._Frame4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_2.Controls.Add(Me._pRRButton_2)
        Me._Frame4_2.Controls.Add(Me._pFFButton_2)
        Me._Frame4_2.Controls.Add(Me._TextPulse_2)
        Me._Frame4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_2, CType(2, Short))
        Me._Frame4_2.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_2.Name = "_Frame4_2"
        Me._Frame4_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_2.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_2.TabIndex = 60
        Me._Frame4_2.TabStop = False
        Me._Frame4_2.Text = "移動量"
        '
        '_pRRButton_2
        '
        Me._pRRButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_2.Image = CType(resources.GetObject("_pRRButton_2.Image"), System.Drawing.Image)
        Me.pRRButton.SetIndex(Me._pRRButton_2, CType(2, Short))
        Me._pRRButton_2.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_2.Name = "_pRRButton_2"
        Me._pRRButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_2.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_2.TabIndex = 63
        Me._pRRButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_2.UseVisualStyleBackColor = False
        '
        '_pFFButton_2
        '
        Me._pFFButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_2.Image = CType(resources.GetObject("_pFFButton_2.Image"), System.Drawing.Image)
        Me.pFFButton.SetIndex(Me._pFFButton_2, CType(2, Short))
        Me._pFFButton_2.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_2.Name = "_pFFButton_2"
        Me._pFFButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_2.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_2.TabIndex = 62
        Me._pFFButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_2.UseVisualStyleBackColor = False
        '
        '_TextPulse_2
        '
        Me._TextPulse_2.AcceptsReturn = True
        Me._TextPulse_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPulse.SetIndex(Me._TextPulse_2, CType(2, Short))
        Me._TextPulse_2.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_2.MaxLength = 8
        Me._TextPulse_2.Name = "_TextPulse_2"
        Me._TextPulse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_2.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_2.TabIndex = 61
        Me._TextPulse_2.Text = "1000"
        Me._TextPulse_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Frame5_2
        '
        Me._Frame5_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_2.Controls.Add(Me._TextSpeed_2)
        Me._Frame5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_2, CType(2, Short))
        Me._Frame5_2.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_2.Name = "_Frame5_2"
        Me._Frame5_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_2.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_2.TabIndex = 58
        Me._Frame5_2.TabStop = False
        Me._Frame5_2.Text = "速度"
        '
        '_TextSpeed_2
        '
        Me._TextSpeed_2.AcceptsReturn = True
        Me._TextSpeed_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_2.Enabled = False
        Me._TextSpeed_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_2.ForeColor = System.Drawing.Color.Black
        Me.TextSpeed.SetIndex(Me._TextSpeed_2, CType(2, Short))
        Me._TextSpeed_2.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_2.MaxLength = 0
        Me._TextSpeed_2.Name = "_TextSpeed_2"
        Me._TextSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_2.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_2.TabIndex = 59
        Me._TextSpeed_2.Text = "-"
        Me._TextSpeed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_2
        '
        Me._FrameOpenClose_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_2.Controls.Add(Me._OptionOpen_2)
        Me._FrameOpenClose_2.Controls.Add(Me._OptionClose_2)
        Me._FrameOpenClose_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOpenClose.SetIndex(Me._FrameOpenClose_2, CType(2, Short))
        Me._FrameOpenClose_2.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_2.Name = "_FrameOpenClose_2"
        Me._FrameOpenClose_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_2.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_2.TabIndex = 107
        Me._FrameOpenClose_2.TabStop = False
        Me._FrameOpenClose_2.Text = "FULLCL"
        '
        '_OptionOpen_2
        '
        Me._OptionOpen_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOpen.SetIndex(Me._OptionOpen_2, CType(2, Short))
        Me._OptionOpen_2.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_2.Name = "_OptionOpen_2"
        Me._OptionOpen_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_2.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_2.TabIndex = 109
        Me._OptionOpen_2.TabStop = True
        Me._OptionOpen_2.Text = "TRACK"
        Me._OptionOpen_2.UseVisualStyleBackColor = False
        '
        '_OptionClose_2
        '
        Me._OptionClose_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionClose.SetIndex(Me._OptionClose_2, CType(2, Short))
        Me._OptionClose_2.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_2.Name = "_OptionClose_2"
        Me._OptionClose_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_2.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_2.TabIndex = 108
        Me._OptionClose_2.TabStop = True
        Me._OptionClose_2.Text = "LOCK"
        Me._OptionClose_2.UseVisualStyleBackColor = False
        '
        '_Frame8_2
        '
        Me._Frame8_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_2.Controls.Add(Me._JOGpOption_2)
        Me._Frame8_2.Controls.Add(Me._JOGButton_2)
        Me._Frame8_2.Controls.Add(Me._JOGnOption_2)
        Me._Frame8_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.SetIndex(Me._Frame8_2, CType(2, Short))
        Me._Frame8_2.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_2.Name = "_Frame8_2"
        Me._Frame8_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_2.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_2.TabIndex = 53
        Me._Frame8_2.TabStop = False
        Me._Frame8_2.Text = "JOG"
        '
        '_JOGpOption_2
        '
        Me._JOGpOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_2.Checked = True
        Me._JOGpOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGpOption.SetIndex(Me._JOGpOption_2, CType(2, Short))
        Me._JOGpOption_2.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_2.Name = "_JOGpOption_2"
        Me._JOGpOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_2.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_2.TabIndex = 56
        Me._JOGpOption_2.TabStop = True
        Me._JOGpOption_2.Text = "+"
        Me._JOGpOption_2.UseVisualStyleBackColor = False
        '
        '_JOGButton_2
        '
        Me._JOGButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_2.Image = CType(resources.GetObject("_JOGButton_2.Image"), System.Drawing.Image)
        Me.JOGButton.SetIndex(Me._JOGButton_2, CType(2, Short))
        Me._JOGButton_2.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_2.Name = "_JOGButton_2"
        Me._JOGButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_2.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_2.TabIndex = 55
        Me._JOGButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_2.UseVisualStyleBackColor = False
        '
        '_JOGnOption_2
        '
        Me._JOGnOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGnOption.SetIndex(Me._JOGnOption_2, CType(2, Short))
        Me._JOGnOption_2.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_2.Name = "_JOGnOption_2"
        Me._JOGnOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_2.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_2.TabIndex = 54
        Me._JOGnOption_2.TabStop = True
        Me._JOGnOption_2.Text = "-"
        Me._JOGnOption_2.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_2
        '
        Me._ReturnOriginButton_2.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_2.Image = CType(resources.GetObject("_ReturnOriginButton_2.Image"), System.Drawing.Image)
        Me.ReturnOriginButton.SetIndex(Me._ReturnOriginButton_2, CType(2, Short))
        Me._ReturnOriginButton_2.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_2.Name = "_ReturnOriginButton_2"
        Me._ReturnOriginButton_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_2.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_2.TabIndex = 52
        Me._ReturnOriginButton_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_2.UseVisualStyleBackColor = False
        '
        '_FrameStep_2
        '
        Me._FrameStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_2.Controls.Add(Me._TextStep_2)
        Me._FrameStep_2.Controls.Add(Me._CommandStep_2)
        Me._FrameStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStep.SetIndex(Me._FrameStep_2, CType(2, Short))
        Me._FrameStep_2.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_2.Name = "_FrameStep_2"
        Me._FrameStep_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_2.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_2.TabIndex = 131
        Me._FrameStep_2.TabStop = False
        Me._FrameStep_2.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_2
        '
        Me._TextStep_2.AcceptsReturn = True
        Me._TextStep_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStep.SetIndex(Me._TextStep_2, CType(2, Short))
        Me._TextStep_2.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_2.MaxLength = 5
        Me._TextStep_2.Name = "_TextStep_2"
        Me._TextStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_2.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_2.TabIndex = 133
        Me._TextStep_2.Text = "12000"
        Me._TextStep_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_2
        '
        Me._CommandStep_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_2.Image = CType(resources.GetObject("_CommandStep_2.Image"), System.Drawing.Image)
        Me.CommandStep.SetIndex(Me._CommandStep_2, CType(2, Short))
        Me._CommandStep_2.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_2.Name = "_CommandStep_2"
        Me._CommandStep_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_2.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_2.TabIndex = 132
        Me._CommandStep_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_2.UseVisualStyleBackColor = False
        '
        '_FrameVolt_2
        '
        Me._FrameVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_2.Controls.Add(Me._TextCurrentVolt_2)
        Me._FrameVolt_2.Controls.Add(Me._CommandVolt_2)
        Me._FrameVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVolt.SetIndex(Me._FrameVolt_2, CType(2, Short))
        Me._FrameVolt_2.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_2.Name = "_FrameVolt_2"
        Me._FrameVolt_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_2.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_2.TabIndex = 119
        Me._FrameVolt_2.TabStop = False
        Me._FrameVolt_2.Text = "印加電圧"
        '
        '_TextCurrentVolt_2
        '
        Me._TextCurrentVolt_2.AcceptsReturn = True
        Me._TextCurrentVolt_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_2.Enabled = False
        Me._TextCurrentVolt_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentVolt.SetIndex(Me._TextCurrentVolt_2, CType(2, Short))
        Me._TextCurrentVolt_2.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_2.MaxLength = 0
        Me._TextCurrentVolt_2.Name = "_TextCurrentVolt_2"
        Me._TextCurrentVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_2.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_2.TabIndex = 121
        Me._TextCurrentVolt_2.Text = "1234567890.999"
        Me._TextCurrentVolt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_2
        '
        Me._CommandVolt_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_2.Image = CType(resources.GetObject("_CommandVolt_2.Image"), System.Drawing.Image)
        Me.CommandVolt.SetIndex(Me._CommandVolt_2, CType(2, Short))
        Me._CommandVolt_2.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_2.Name = "_CommandVolt_2"
        Me._CommandVolt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_2.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_2.TabIndex = 120
        Me._CommandVolt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_2.UseVisualStyleBackColor = False
        '
        '_FrameAxis_1
        '
        Me._FrameAxis_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameAxis_1.Controls.Add(Me._Frame2_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame3_1)
        Me._FrameAxis_1.Controls.Add(Me._ResetButton_1)
        Me._FrameAxis_1.Controls.Add(Me._ZeroButton_1)
        Me._FrameAxis_1.Controls.Add(Me._StopButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame7_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame8_1)
        Me._FrameAxis_1.Controls.Add(Me._ReturnOriginButton_1)
        Me._FrameAxis_1.Controls.Add(Me._Frame6_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameStep_1)
        Me._FrameAxis_1.Controls.Add(Me._FrameVolt_1)
        Me._FrameAxis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxis.SetIndex(Me._FrameAxis_1, CType(1, Short))
        Me._FrameAxis_1.Location = New System.Drawing.Point(0, 162)
        Me._FrameAxis_1.Name = "_FrameAxis_1"
        Me._FrameAxis_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameAxis_1.Size = New System.Drawing.Size(568, 136)
        Me._FrameAxis_1.TabIndex = 26
        Me._FrameAxis_1.TabStop = False
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me._TextAxisName_1)
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_1, CType(1, Short))
        Me._Frame2_1.Location = New System.Drawing.Point(6, 9)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(199, 40)
        Me._Frame2_1.TabIndex = 49
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "軸名"
        '
        '_TextAxisName_1
        '
        Me._TextAxisName_1.AcceptsReturn = True
        Me._TextAxisName_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextAxisName_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextAxisName_1.Enabled = False
        Me._TextAxisName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAxisName.SetIndex(Me._TextAxisName_1, CType(1, Short))
        Me._TextAxisName_1.Location = New System.Drawing.Point(6, 15)
        Me._TextAxisName_1.MaxLength = 0
        Me._TextAxisName_1.Name = "_TextAxisName_1"
        Me._TextAxisName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextAxisName_1.Size = New System.Drawing.Size(187, 19)
        Me._TextAxisName_1.TabIndex = 50
        '
        '_Frame3_1
        '
        Me._Frame3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame3_1.Controls.Add(Me._TextCurrentPos_1)
        Me._Frame3_1.Controls.Add(Me._LabelUnit_1)
        Me._Frame3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.SetIndex(Me._Frame3_1, CType(1, Short))
        Me._Frame3_1.Location = New System.Drawing.Point(6, 51)
        Me._Frame3_1.Name = "_Frame3_1"
        Me._Frame3_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_1.Size = New System.Drawing.Size(154, 40)
        Me._Frame3_1.TabIndex = 46
        Me._Frame3_1.TabStop = False
        Me._Frame3_1.Text = "現在位置"
        '
        '_TextCurrentPos_1
        '
        Me._TextCurrentPos_1.AcceptsReturn = True
        Me._TextCurrentPos_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TextCurrentPos_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentPos_1.Enabled = False
        Me._TextCurrentPos_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentPos_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentPos.SetIndex(Me._TextCurrentPos_1, CType(1, Short))
        Me._TextCurrentPos_1.Location = New System.Drawing.Point(6, 15)
        Me._TextCurrentPos_1.MaxLength = 0
        Me._TextCurrentPos_1.Name = "_TextCurrentPos_1"
        Me._TextCurrentPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentPos_1.Size = New System.Drawing.Size(103, 20)
        Me._TextCurrentPos_1.TabIndex = 47
        Me._TextCurrentPos_1.Text = "0"
        Me._TextCurrentPos_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelUnit_1
        '
        Me._LabelUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnit_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnit.SetIndex(Me._LabelUnit_1, CType(1, Short))
        Me._LabelUnit_1.Location = New System.Drawing.Point(108, 18)
        Me._LabelUnit_1.Name = "_LabelUnit_1"
        Me._LabelUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnit_1.Size = New System.Drawing.Size(45, 16)
        Me._LabelUnit_1.TabIndex = 48
        Me._LabelUnit_1.Text = "パルス"
        '
        '_ResetButton_1
        '
        Me._ResetButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ResetButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ResetButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ResetButton_1.Image = CType(resources.GetObject("_ResetButton_1.Image"), System.Drawing.Image)
        Me.ResetButton.SetIndex(Me._ResetButton_1, CType(1, Short))
        Me._ResetButton_1.Location = New System.Drawing.Point(168, 60)
        Me._ResetButton_1.Name = "_ResetButton_1"
        Me._ResetButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ResetButton_1.Size = New System.Drawing.Size(34, 31)
        Me._ResetButton_1.TabIndex = 45
        Me._ResetButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ResetButton_1.UseVisualStyleBackColor = False
        '
        '_ZeroButton_1
        '
        Me._ZeroButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ZeroButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ZeroButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ZeroButton_1.Image = CType(resources.GetObject("_ZeroButton_1.Image"), System.Drawing.Image)
        Me.ZeroButton.SetIndex(Me._ZeroButton_1, CType(1, Short))
        Me._ZeroButton_1.Location = New System.Drawing.Point(168, 99)
        Me._ZeroButton_1.Name = "_ZeroButton_1"
        Me._ZeroButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ZeroButton_1.Size = New System.Drawing.Size(34, 31)
        Me._ZeroButton_1.TabIndex = 44
        Me._ZeroButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ZeroButton_1.UseVisualStyleBackColor = False
        '
        '_StopButton_1
        '
        Me._StopButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._StopButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._StopButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StopButton_1.Image = CType(resources.GetObject("_StopButton_1.Image"), System.Drawing.Image)
        Me.StopButton.SetIndex(Me._StopButton_1, CType(1, Short))
        Me._StopButton_1.Location = New System.Drawing.Point(474, 87)
        Me._StopButton_1.Name = "_StopButton_1"
        Me._StopButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._StopButton_1.Size = New System.Drawing.Size(37, 37)
        Me._StopButton_1.TabIndex = 43
        Me._StopButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._StopButton_1.UseVisualStyleBackColor = False
        '
        '_Frame7_1
        '
        Me._Frame7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame7_1.Controls.Add(Me._Frame4_1)
        Me._Frame7_1.Controls.Add(Me._Frame5_1)
        Me._Frame7_1.Controls.Add(Me._FrameOpenClose_1)
        Me._Frame7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.SetIndex(Me._Frame7_1, CType(1, Short))
        Me._Frame7_1.Location = New System.Drawing.Point(210, 9)
        Me._Frame7_1.Name = "_Frame7_1"
        Me._Frame7_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame7_1.Size = New System.Drawing.Size(352, 64)
        Me._Frame7_1.TabIndex = 32
        Me._Frame7_1.TabStop = False
        Me._Frame7_1.Text = "指定量移動"
        '
        '_Frame4_1
        '
        Me._Frame4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame4_1.Controls.Add(Me._pRRButton_1)
        Me._Frame4_1.Controls.Add(Me._pFFButton_1)
        Me._Frame4_1.Controls.Add(Me._TextPulse_1)
        Me._Frame4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.SetIndex(Me._Frame4_1, CType(1, Short))
        Me._Frame4_1.Location = New System.Drawing.Point(156, 9)
        Me._Frame4_1.Name = "_Frame4_1"
        Me._Frame4_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame4_1.Size = New System.Drawing.Size(190, 49)
        Me._Frame4_1.TabIndex = 35
        Me._Frame4_1.TabStop = False
        Me._Frame4_1.Text = "移動量"
        '
        '_pRRButton_1
        '
        Me._pRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pRRButton_1.Image = CType(resources.GetObject("_pRRButton_1.Image"), System.Drawing.Image)
        Me.pRRButton.SetIndex(Me._pRRButton_1, CType(1, Short))
        Me._pRRButton_1.Location = New System.Drawing.Point(153, 15)
        Me._pRRButton_1.Name = "_pRRButton_1"
        Me._pRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pRRButton_1.Size = New System.Drawing.Size(31, 28)
        Me._pRRButton_1.TabIndex = 38
        Me._pRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pRRButton_1.UseVisualStyleBackColor = False
        '
        '_pFFButton_1
        '
        Me._pFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._pFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pFFButton_1.Image = CType(resources.GetObject("_pFFButton_1.Image"), System.Drawing.Image)
        Me.pFFButton.SetIndex(Me._pFFButton_1, CType(1, Short))
        Me._pFFButton_1.Location = New System.Drawing.Point(6, 15)
        Me._pFFButton_1.Name = "_pFFButton_1"
        Me._pFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pFFButton_1.Size = New System.Drawing.Size(31, 28)
        Me._pFFButton_1.TabIndex = 37
        Me._pFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pFFButton_1.UseVisualStyleBackColor = False
        '
        '_TextPulse_1
        '
        Me._TextPulse_1.AcceptsReturn = True
        Me._TextPulse_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextPulse_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPulse_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPulse_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPulse.SetIndex(Me._TextPulse_1, CType(1, Short))
        Me._TextPulse_1.Location = New System.Drawing.Point(39, 18)
        Me._TextPulse_1.MaxLength = 8
        Me._TextPulse_1.Name = "_TextPulse_1"
        Me._TextPulse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPulse_1.Size = New System.Drawing.Size(109, 20)
        Me._TextPulse_1.TabIndex = 36
        Me._TextPulse_1.Text = "1000"
        Me._TextPulse_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Frame5_1
        '
        Me._Frame5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame5_1.Controls.Add(Me._TextSpeed_1)
        Me._Frame5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.SetIndex(Me._Frame5_1, CType(1, Short))
        Me._Frame5_1.Location = New System.Drawing.Point(6, 15)
        Me._Frame5_1.Name = "_Frame5_1"
        Me._Frame5_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame5_1.Size = New System.Drawing.Size(148, 43)
        Me._Frame5_1.TabIndex = 33
        Me._Frame5_1.TabStop = False
        Me._Frame5_1.Text = "速度"
        '
        '_TextSpeed_1
        '
        Me._TextSpeed_1.AcceptsReturn = True
        Me._TextSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_1.ForeColor = System.Drawing.Color.Black
        Me.TextSpeed.SetIndex(Me._TextSpeed_1, CType(1, Short))
        Me._TextSpeed_1.Location = New System.Drawing.Point(6, 15)
        Me._TextSpeed_1.MaxLength = 0
        Me._TextSpeed_1.Name = "_TextSpeed_1"
        Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_1.Size = New System.Drawing.Size(136, 20)
        Me._TextSpeed_1.TabIndex = 34
        Me._TextSpeed_1.Text = "-"
        Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameOpenClose_1
        '
        Me._FrameOpenClose_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameOpenClose_1.Controls.Add(Me._OptionOpen_1)
        Me._FrameOpenClose_1.Controls.Add(Me._OptionClose_1)
        Me._FrameOpenClose_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOpenClose.SetIndex(Me._FrameOpenClose_1, CType(1, Short))
        Me._FrameOpenClose_1.Location = New System.Drawing.Point(6, 15)
        Me._FrameOpenClose_1.Name = "_FrameOpenClose_1"
        Me._FrameOpenClose_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameOpenClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameOpenClose_1.Size = New System.Drawing.Size(148, 43)
        Me._FrameOpenClose_1.TabIndex = 101
        Me._FrameOpenClose_1.TabStop = False
        Me._FrameOpenClose_1.Text = "FULLCL"
        '
        '_OptionOpen_1
        '
        Me._OptionOpen_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionOpen_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionOpen_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOpen.SetIndex(Me._OptionOpen_1, CType(1, Short))
        Me._OptionOpen_1.Location = New System.Drawing.Point(9, 18)
        Me._OptionOpen_1.Name = "_OptionOpen_1"
        Me._OptionOpen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionOpen_1.Size = New System.Drawing.Size(61, 14)
        Me._OptionOpen_1.TabIndex = 103
        Me._OptionOpen_1.TabStop = True
        Me._OptionOpen_1.Text = "TRACK"
        Me._OptionOpen_1.UseVisualStyleBackColor = False
        '
        '_OptionClose_1
        '
        Me._OptionClose_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionClose_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionClose.SetIndex(Me._OptionClose_1, CType(1, Short))
        Me._OptionClose_1.Location = New System.Drawing.Point(75, 18)
        Me._OptionClose_1.Name = "_OptionClose_1"
        Me._OptionClose_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionClose_1.Size = New System.Drawing.Size(64, 14)
        Me._OptionClose_1.TabIndex = 102
        Me._OptionClose_1.TabStop = True
        Me._OptionClose_1.Text = "LOCK"
        Me._OptionClose_1.UseVisualStyleBackColor = False
        '
        '_Frame8_1
        '
        Me._Frame8_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame8_1.Controls.Add(Me._JOGpOption_1)
        Me._Frame8_1.Controls.Add(Me._JOGButton_1)
        Me._Frame8_1.Controls.Add(Me._JOGnOption_1)
        Me._Frame8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.SetIndex(Me._Frame8_1, CType(1, Short))
        Me._Frame8_1.Location = New System.Drawing.Point(6, 93)
        Me._Frame8_1.Name = "_Frame8_1"
        Me._Frame8_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame8_1.Size = New System.Drawing.Size(154, 37)
        Me._Frame8_1.TabIndex = 28
        Me._Frame8_1.TabStop = False
        Me._Frame8_1.Text = "JOG"
        '
        '_JOGpOption_1
        '
        Me._JOGpOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGpOption_1.Checked = True
        Me._JOGpOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGpOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGpOption.SetIndex(Me._JOGpOption_1, CType(1, Short))
        Me._JOGpOption_1.Location = New System.Drawing.Point(33, 15)
        Me._JOGpOption_1.Name = "_JOGpOption_1"
        Me._JOGpOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGpOption_1.Size = New System.Drawing.Size(28, 16)
        Me._JOGpOption_1.TabIndex = 31
        Me._JOGpOption_1.TabStop = True
        Me._JOGpOption_1.Text = "+"
        Me._JOGpOption_1.UseVisualStyleBackColor = False
        '
        '_JOGButton_1
        '
        Me._JOGButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JOGButton_1.Image = CType(resources.GetObject("_JOGButton_1.Image"), System.Drawing.Image)
        Me.JOGButton.SetIndex(Me._JOGButton_1, CType(1, Short))
        Me._JOGButton_1.Location = New System.Drawing.Point(117, 12)
        Me._JOGButton_1.Name = "_JOGButton_1"
        Me._JOGButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGButton_1.Size = New System.Drawing.Size(22, 22)
        Me._JOGButton_1.TabIndex = 30
        Me._JOGButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._JOGButton_1.UseVisualStyleBackColor = False
        '
        '_JOGnOption_1
        '
        Me._JOGnOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._JOGnOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JOGnOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JOGnOption.SetIndex(Me._JOGnOption_1, CType(1, Short))
        Me._JOGnOption_1.Location = New System.Drawing.Point(75, 15)
        Me._JOGnOption_1.Name = "_JOGnOption_1"
        Me._JOGnOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JOGnOption_1.Size = New System.Drawing.Size(28, 16)
        Me._JOGnOption_1.TabIndex = 29
        Me._JOGnOption_1.TabStop = True
        Me._JOGnOption_1.Text = "-"
        Me._JOGnOption_1.UseVisualStyleBackColor = False
        '
        '_ReturnOriginButton_1
        '
        Me._ReturnOriginButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._ReturnOriginButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ReturnOriginButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ReturnOriginButton_1.Image = CType(resources.GetObject("_ReturnOriginButton_1.Image"), System.Drawing.Image)
        Me.ReturnOriginButton.SetIndex(Me._ReturnOriginButton_1, CType(1, Short))
        Me._ReturnOriginButton_1.Location = New System.Drawing.Point(522, 87)
        Me._ReturnOriginButton_1.Name = "_ReturnOriginButton_1"
        Me._ReturnOriginButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ReturnOriginButton_1.Size = New System.Drawing.Size(37, 37)
        Me._ReturnOriginButton_1.TabIndex = 27
        Me._ReturnOriginButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._ReturnOriginButton_1.UseVisualStyleBackColor = False
        '
        '_Frame6_1
        '
        Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_1.Controls.Add(Me._ComboSpeed_1)
        Me._Frame6_1.Controls.Add(Me._mFFButton_1)
        Me._Frame6_1.Controls.Add(Me._mRRButton_1)
        Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_1, CType(1, Short))
        Me._Frame6_1.Location = New System.Drawing.Point(210, 75)
        Me._Frame6_1.Name = "_Frame6_1"
        Me._Frame6_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_1.Size = New System.Drawing.Size(256, 55)
        Me._Frame6_1.TabIndex = 39
        Me._Frame6_1.TabStop = False
        Me._Frame6_1.Text = "ﾏﾆｭｱﾙ移動"
        '
        '_ComboSpeed_1
        '
        Me._ComboSpeed_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._ComboSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ComboSpeed_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboSpeed_1.ForeColor = System.Drawing.Color.Blue
        Me.ComboSpeed.SetIndex(Me._ComboSpeed_1, CType(1, Short))
        Me._ComboSpeed_1.Location = New System.Drawing.Point(48, 21)
        Me._ComboSpeed_1.Name = "_ComboSpeed_1"
        Me._ComboSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ComboSpeed_1.Size = New System.Drawing.Size(160, 20)
        Me._ComboSpeed_1.TabIndex = 42
        '
        '_mFFButton_1
        '
        Me._mFFButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mFFButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mFFButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mFFButton_1.Image = CType(resources.GetObject("_mFFButton_1.Image"), System.Drawing.Image)
        Me.mFFButton.SetIndex(Me._mFFButton_1, CType(1, Short))
        Me._mFFButton_1.Location = New System.Drawing.Point(6, 15)
        Me._mFFButton_1.Name = "_mFFButton_1"
        Me._mFFButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mFFButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mFFButton_1.TabIndex = 41
        Me._mFFButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mFFButton_1.UseVisualStyleBackColor = False
        '
        '_mRRButton_1
        '
        Me._mRRButton_1.BackColor = System.Drawing.SystemColors.Control
        Me._mRRButton_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._mRRButton_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._mRRButton_1.Image = CType(resources.GetObject("_mRRButton_1.Image"), System.Drawing.Image)
        Me.mRRButton.SetIndex(Me._mRRButton_1, CType(1, Short))
        Me._mRRButton_1.Location = New System.Drawing.Point(216, 15)
        Me._mRRButton_1.Name = "_mRRButton_1"
        Me._mRRButton_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._mRRButton_1.Size = New System.Drawing.Size(34, 31)
        Me._mRRButton_1.TabIndex = 40
        Me._mRRButton_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._mRRButton_1.UseVisualStyleBackColor = False
        '
        '_FrameStep_1
        '
        Me._FrameStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameStep_1.Controls.Add(Me._TextStep_1)
        Me._FrameStep_1.Controls.Add(Me._CommandStep_1)
        Me._FrameStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStep.SetIndex(Me._FrameStep_1, CType(1, Short))
        Me._FrameStep_1.Location = New System.Drawing.Point(210, 75)
        Me._FrameStep_1.Name = "_FrameStep_1"
        Me._FrameStep_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameStep_1.Size = New System.Drawing.Size(93, 55)
        Me._FrameStep_1.TabIndex = 128
        Me._FrameStep_1.TabStop = False
        Me._FrameStep_1.Text = "ｽﾃｯﾌﾟ数"
        '
        '_TextStep_1
        '
        Me._TextStep_1.AcceptsReturn = True
        Me._TextStep_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextStep_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextStep_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextStep.SetIndex(Me._TextStep_1, CType(1, Short))
        Me._TextStep_1.Location = New System.Drawing.Point(8, 24)
        Me._TextStep_1.MaxLength = 5
        Me._TextStep_1.Name = "_TextStep_1"
        Me._TextStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextStep_1.Size = New System.Drawing.Size(37, 19)
        Me._TextStep_1.TabIndex = 130
        Me._TextStep_1.Text = "12000"
        Me._TextStep_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandStep_1
        '
        Me._CommandStep_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandStep_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandStep_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandStep_1.Image = CType(resources.GetObject("_CommandStep_1.Image"), System.Drawing.Image)
        Me.CommandStep.SetIndex(Me._CommandStep_1, CType(1, Short))
        Me._CommandStep_1.Location = New System.Drawing.Point(50, 22)
        Me._CommandStep_1.Name = "_CommandStep_1"
        Me._CommandStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandStep_1.Size = New System.Drawing.Size(39, 25)
        Me._CommandStep_1.TabIndex = 129
        Me._CommandStep_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandStep_1.UseVisualStyleBackColor = False
        '
        '_FrameVolt_1
        '
        Me._FrameVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameVolt_1.Controls.Add(Me._TextCurrentVolt_1)
        Me._FrameVolt_1.Controls.Add(Me._CommandVolt_1)
        Me._FrameVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVolt.SetIndex(Me._FrameVolt_1, CType(1, Short))
        Me._FrameVolt_1.Location = New System.Drawing.Point(302, 75)
        Me._FrameVolt_1.Name = "_FrameVolt_1"
        Me._FrameVolt_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameVolt_1.Size = New System.Drawing.Size(164, 55)
        Me._FrameVolt_1.TabIndex = 116
        Me._FrameVolt_1.TabStop = False
        Me._FrameVolt_1.Text = "印加電圧"
        '
        '_TextCurrentVolt_1
        '
        Me._TextCurrentVolt_1.AcceptsReturn = True
        Me._TextCurrentVolt_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._TextCurrentVolt_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextCurrentVolt_1.Enabled = False
        Me._TextCurrentVolt_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextCurrentVolt_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCurrentVolt.SetIndex(Me._TextCurrentVolt_1, CType(1, Short))
        Me._TextCurrentVolt_1.Location = New System.Drawing.Point(8, 21)
        Me._TextCurrentVolt_1.MaxLength = 0
        Me._TextCurrentVolt_1.Name = "_TextCurrentVolt_1"
        Me._TextCurrentVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextCurrentVolt_1.Size = New System.Drawing.Size(106, 20)
        Me._TextCurrentVolt_1.TabIndex = 118
        Me._TextCurrentVolt_1.Text = "1234567890.999"
        Me._TextCurrentVolt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandVolt_1
        '
        Me._CommandVolt_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandVolt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandVolt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandVolt_1.Image = CType(resources.GetObject("_CommandVolt_1.Image"), System.Drawing.Image)
        Me.CommandVolt.SetIndex(Me._CommandVolt_1, CType(1, Short))
        Me._CommandVolt_1.Location = New System.Drawing.Point(120, 15)
        Me._CommandVolt_1.Name = "_CommandVolt_1"
        Me._CommandVolt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandVolt_1.Size = New System.Drawing.Size(34, 31)
        Me._CommandVolt_1.TabIndex = 117
        Me._CommandVolt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CommandVolt_1.UseVisualStyleBackColor = False
        '
        'EndButton
        '
        Me.EndButton.BackColor = System.Drawing.SystemColors.Control
        Me.EndButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndButton.Location = New System.Drawing.Point(474, 576)
        Me.EndButton.Name = "EndButton"
        Me.EndButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndButton.Size = New System.Drawing.Size(91, 37)
        Me.EndButton.TabIndex = 0
        Me.EndButton.Text = "終了"
        Me.EndButton.UseVisualStyleBackColor = False
        '
        'LabelErr
        '
        Me.LabelErr.BackColor = System.Drawing.SystemColors.Control
        Me.LabelErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelErr.ForeColor = System.Drawing.Color.Red
        Me.LabelErr.Location = New System.Drawing.Point(50, 586)
        Me.LabelErr.Name = "LabelErr"
        Me.LabelErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelErr.Size = New System.Drawing.Size(381, 15)
        Me.LabelErr.TabIndex = 137
        Me.LabelErr.Text = "エラー発生のため操作できません。処理を終了してください。"
        Me.LabelErr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelErr.Visible = False
        '
        'AxisCtlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(567, 614)
        Me.Controls.Add(Me._FrameAxis_0)
        Me.Controls.Add(Me._FrameAxis_3)
        Me.Controls.Add(Me._FrameAxis_2)
        Me.Controls.Add(Me._FrameAxis_1)
        Me.Controls.Add(Me.EndButton)
        Me.Controls.Add(Me.LabelErr)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(249, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AxisCtlForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxisControl"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me._FrameAxis_0.ResumeLayout(False)
        Me._Frame8_0.ResumeLayout(False)
        Me._Frame7_0.ResumeLayout(False)
        Me._Frame4_0.ResumeLayout(False)
        Me._Frame4_0.PerformLayout()
        Me._Frame5_0.ResumeLayout(False)
        Me._Frame5_0.PerformLayout()
        Me._FrameOpenClose_0.ResumeLayout(False)
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_0.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me._Frame6_0.ResumeLayout(False)
        Me._FrameVolt_0.ResumeLayout(False)
        Me._FrameVolt_0.PerformLayout()
        Me._FrameStep_0.ResumeLayout(False)
        Me._FrameStep_0.PerformLayout()
        Me._FrameAxis_3.ResumeLayout(False)
        Me._Frame2_3.ResumeLayout(False)
        Me._Frame2_3.PerformLayout()
        Me._Frame3_3.ResumeLayout(False)
        Me._Frame3_3.PerformLayout()
        Me._Frame6_3.ResumeLayout(False)
        Me._Frame7_3.ResumeLayout(False)
        Me._Frame4_3.ResumeLayout(False)
        Me._Frame4_3.PerformLayout()
        Me._Frame5_3.ResumeLayout(False)
        Me._Frame5_3.PerformLayout()
        Me._FrameOpenClose_3.ResumeLayout(False)
        Me._Frame8_3.ResumeLayout(False)
        Me._FrameStep_3.ResumeLayout(False)
        Me._FrameStep_3.PerformLayout()
        Me._FrameVolt_3.ResumeLayout(False)
        Me._FrameVolt_3.PerformLayout()
        Me._FrameAxis_2.ResumeLayout(False)
        Me._Frame2_2.ResumeLayout(False)
        Me._Frame2_2.PerformLayout()
        Me._Frame3_2.ResumeLayout(False)
        Me._Frame3_2.PerformLayout()
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame7_2.ResumeLayout(False)
        Me._Frame4_2.ResumeLayout(False)
        Me._Frame4_2.PerformLayout()
        Me._Frame5_2.ResumeLayout(False)
        Me._Frame5_2.PerformLayout()
        Me._FrameOpenClose_2.ResumeLayout(False)
        Me._Frame8_2.ResumeLayout(False)
        Me._FrameStep_2.ResumeLayout(False)
        Me._FrameStep_2.PerformLayout()
        Me._FrameVolt_2.ResumeLayout(False)
        Me._FrameVolt_2.PerformLayout()
        Me._FrameAxis_1.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me._Frame2_1.PerformLayout()
        Me._Frame3_1.ResumeLayout(False)
        Me._Frame3_1.PerformLayout()
        Me._Frame7_1.ResumeLayout(False)
        Me._Frame4_1.ResumeLayout(False)
        Me._Frame4_1.PerformLayout()
        Me._Frame5_1.ResumeLayout(False)
        Me._Frame5_1.PerformLayout()
        Me._FrameOpenClose_1.ResumeLayout(False)
        Me._Frame8_1.ResumeLayout(False)
        Me._Frame6_1.ResumeLayout(False)
        Me._FrameStep_1.ResumeLayout(False)
        Me._FrameStep_1.PerformLayout()
        Me._FrameVolt_1.ResumeLayout(False)
        Me._FrameVolt_1.PerformLayout()
        CType(Me.ComboSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandVolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameAxis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameOpenClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameVolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JOGButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JOGnOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JOGpOption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResetButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReturnOriginButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextAxisName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextCurrentPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextCurrentVolt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextPulse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZeroButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mFFButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mRRButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pFFButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pRRButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
