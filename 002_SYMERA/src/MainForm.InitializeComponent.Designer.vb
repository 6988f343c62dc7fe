Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.Mnu_File = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Load = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Tmp1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_DeviceFile_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_DeviceFile_Load = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_File_Tmp2 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_File_End = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Env = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Tmp1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_Info_Ver = New System.Windows.Forms.ToolStripMenuItem
        Me.Mnu_Info_Tmp2 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnu_Info_Regi = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StopMes = New System.Windows.Forms.Button
        Me.StartMes = New System.Windows.Forms.Button
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame1 = New System.Windows.Forms.Panel
        Me.Frame11 = New System.Windows.Forms.GroupBox
        Me.Frame18 = New System.Windows.Forms.GroupBox
        Me.TextCntUSB = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Frame17 = New System.Windows.Forms.GroupBox
        Me.TextCntGPIB = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Frame16 = New System.Windows.Forms.GroupBox
        Me.TextCntRS232C = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Frame15 = New System.Windows.Forms.GroupBox
        Me.TextCntEnableSeigyo = New System.Windows.Forms.TextBox
        Me.TextCntSeigyo = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Frame14 = New System.Windows.Forms.GroupBox
        Me.TextCntKeisoku = New System.Windows.Forms.TextBox
        Me.TextCntEnableKeisoku = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.TextCntEnableMark = New System.Windows.Forms.TextBox
        Me.TextCntMark = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.CommandAdd = New System.Windows.Forms.Button
        Me.CommandDel = New System.Windows.Forms.Button
        Me.CommandSet = New System.Windows.Forms.Button
        Me.CommandTerm = New System.Windows.Forms.Button
        Me.CommandCtl = New System.Windows.Forms.Button
        Me.CommandClear = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.Panel
        Me.ComboFuncMain = New System.Windows.Forms.ComboBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._OptionForm_0 = New System.Windows.Forms.RadioButton
        Me._OptionForm_1 = New System.Windows.Forms.RadioButton
        Me._OptionForm_2 = New System.Windows.Forms.RadioButton
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TextFile = New System.Windows.Forms.TextBox
        Me.CommandRefFile = New System.Windows.Forms.Button
        Me.Frame5 = New System.Windows.Forms.Panel
        Me.AddCommand = New System.Windows.Forms.Button
        Me.CommandEnv = New System.Windows.Forms.Button
        Me._FrameInfo_0 = New System.Windows.Forms.GroupBox
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.TextMesNum = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.FrameTrgIO = New System.Windows.Forms.GroupBox
        Me.ShapeIO = New System.Windows.Forms.PictureBox
        Me.ShapeTrg = New System.Windows.Forms.PictureBox
        Me.TextIO = New System.Windows.Forms.TextBox
        Me._Label3_0 = New System.Windows.Forms.Label
        Me._LabelIO_0 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._TextMove_0 = New System.Windows.Forms.TextBox
        Me._TextPitch_0 = New System.Windows.Forms.TextBox
        Me._TextSpeed_0 = New System.Windows.Forms.TextBox
        Me._TextSpeed_1 = New System.Windows.Forms.TextBox
        Me._TextMove_1 = New System.Windows.Forms.TextBox
        Me._TextSpeed_2 = New System.Windows.Forms.TextBox
        Me._TextMove_2 = New System.Windows.Forms.TextBox
        Me._TextPitch_1 = New System.Windows.Forms.TextBox
        Me._TextPitch_2 = New System.Windows.Forms.TextBox
        Me._TextSpeed_3 = New System.Windows.Forms.TextBox
        Me._TextMove_3 = New System.Windows.Forms.TextBox
        Me._TextPitch_3 = New System.Windows.Forms.TextBox
        Me._LabelCont1_0 = New System.Windows.Forms.Label
        Me._LabelCont1_1 = New System.Windows.Forms.Label
        Me._LabelCont1_2 = New System.Windows.Forms.Label
        Me._LabelCont1_3 = New System.Windows.Forms.Label
        Me._LabelSpd_0 = New System.Windows.Forms.Label
        Me._LabelMove_0 = New System.Windows.Forms.Label
        Me._LabelPitch_0 = New System.Windows.Forms.Label
        Me._LabelSpd_1 = New System.Windows.Forms.Label
        Me._LabelMove_1 = New System.Windows.Forms.Label
        Me._LabelSpd_2 = New System.Windows.Forms.Label
        Me._LabelMove_2 = New System.Windows.Forms.Label
        Me._LabelPitch_1 = New System.Windows.Forms.Label
        Me._LabelPitch_2 = New System.Windows.Forms.Label
        Me._LabelSpd_3 = New System.Windows.Forms.Label
        Me._LabelMove_3 = New System.Windows.Forms.Label
        Me._LabelPitch_3 = New System.Windows.Forms.Label
        Me.DelCommand = New System.Windows.Forms.Button
        Me.ClearCommand = New System.Windows.Forms.Button
        Me._FrameInfo_2 = New System.Windows.Forms.GroupBox
        Me.TextSeigyo = New System.Windows.Forms.TextBox
        Me.TextKakunin = New System.Windows.Forms.TextBox
        Me.TextTaiki = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frame10 = New System.Windows.Forms.Panel
        Me.ComboFunc = New System.Windows.Forms.ComboBox
        Me.CommandStage = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.Panel
        Me.TextCnt = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ListViewUse = New System.Windows.Forms.ListView
        Me._FrameInfo_1 = New System.Windows.Forms.GroupBox
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.TextDummy = New System.Windows.Forms.TextBox
        Me.TextReTryS = New System.Windows.Forms.TextBox
        Me.TextReTryNum = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TextEditLength = New System.Windows.Forms.TextBox
        Me.TextEditStart = New System.Windows.Forms.TextBox
        Me.TextDataEdit = New System.Windows.Forms.TextBox
        Me.TextDataDiv = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextSokutei = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._FrameInfo_3 = New System.Windows.Forms.GroupBox
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.FrameExcel = New System.Windows.Forms.Panel
        Me.Frame19 = New System.Windows.Forms.GroupBox
        Me.CmdSaveFileRef = New System.Windows.Forms.Button
        Me.TxtSaveFile = New System.Windows.Forms.TextBox
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me._OptSave_2 = New System.Windows.Forms.RadioButton
        Me._OptSave_1 = New System.Windows.Forms.RadioButton
        Me._OptSave_0 = New System.Windows.Forms.RadioButton
        Me.CmdExcelClear = New System.Windows.Forms.Button
        Me.Frame24 = New System.Windows.Forms.GroupBox
        Me.ListMeasDev = New System.Windows.Forms.ListBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdDefault = New System.Windows.Forms.Button
        Me.Frame23 = New System.Windows.Forms.GroupBox
        Me.CmbFGridT = New System.Windows.Forms.ComboBox
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.Frame22 = New System.Windows.Forms.GroupBox
        Me._OptClearStartPos_1 = New System.Windows.Forms.RadioButton
        Me._OptClearStartPos_0 = New System.Windows.Forms.RadioButton
        Me.ChkDispErrMsg = New System.Windows.Forms.CheckBox
        Me.ChkInstStartMsg = New System.Windows.Forms.CheckBox
        Me.ChkReturnStartPos = New System.Windows.Forms.CheckBox
        Me.ChkMultiSheet = New System.Windows.Forms.CheckBox
        Me.CmdInstFileRef = New System.Windows.Forms.Button
        Me.TxtInstFile = New System.Windows.Forms.TextBox
        Me.LblClearStartPos = New System.Windows.Forms.Label
        Me.Frame21 = New System.Windows.Forms.GroupBox
        Me.TxtComment = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Frame20 = New System.Windows.Forms.GroupBox
        Me.CmbDevList = New System.Windows.Forms.ComboBox
        Me.CmdDevSet = New System.Windows.Forms.Button
        Me.FrameMarkDev = New System.Windows.Forms.GroupBox
        Me.CmbMarkDev = New System.Windows.Forms.ComboBox
        Me.TxtMark = New System.Windows.Forms.TextBox
        Me.TxtNoMark = New System.Windows.Forms.TextBox
        Me.LblMarkDev = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Frame25 = New System.Windows.Forms.GroupBox
        Me.CmbMeasType = New System.Windows.Forms.ComboBox
        Me.CDlOpen = New System.Windows.Forms.OpenFileDialog
        Me.CDlSave = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CommandEnd = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.FrameProgInfo = New System.Windows.Forms.GroupBox
        Me.LabelDay = New System.Windows.Forms.Label
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMesTitle = New System.Windows.Forms.Label
        Me.LabelMesCnt = New System.Windows.Forms.Label
        Me.LabelMsg = New System.Windows.Forms.Label
        Me.FrameInfo = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LabelCont1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LabelIO = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LabelMove = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LabelPitch = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LabelSpd = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.OptClearStartPos = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.OptSave = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.OptionForm = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.TextMove = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextPitch = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TextSpeed = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort3 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort4 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort5 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort6 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort7 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort8 = New System.IO.Ports.SerialPort(Me.components)
        Me.PasswordProtect1 = New Newtone.ProtectKit.Win.PasswordProtect(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.Frame15.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._FrameInfo_0.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.FrameTrgIO.SuspendLayout()
        CType(Me.ShapeIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeTrg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._FrameInfo_2.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me._FrameInfo_1.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.FrameExcel.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.Frame23.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame22.SuspendLayout()
        Me.Frame21.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.FrameMarkDev.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me.FrameProgInfo.SuspendLayout()
        CType(Me.FrameInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCont1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSpd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptClearStartPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextMove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File, Me.Mnu_Env, Me.Mnu_Info})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(598, 26)
        Me.MainMenu1.TabIndex = 164
        '
        'Mnu_File
        '
        Me.Mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File_Save, Me.Mnu_File_Load, Me.Mnu_File_Tmp1, Me.Mnu_DeviceFile_Save, Me.Mnu_DeviceFile_Load, Me.Mnu_File_Tmp2, Me.Mnu_File_End})
        Me.Mnu_File.Name = "Mnu_File"
        Me.Mnu_File.Size = New System.Drawing.Size(68, 22)
        Me.Mnu_File.Text = "ファイル"
        '
        'Mnu_File_Save
        '
        Me.Mnu_File_Save.Name = "Mnu_File_Save"
        Me.Mnu_File_Save.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_Save.Text = "設定ファイルの保存"
        '
        'Mnu_File_Load
        '
        Me.Mnu_File_Load.Name = "Mnu_File_Load"
        Me.Mnu_File_Load.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_Load.Text = "設定ファイルの読込"
        '
        'Mnu_File_Tmp1
        '
        Me.Mnu_File_Tmp1.Name = "Mnu_File_Tmp1"
        Me.Mnu_File_Tmp1.Size = New System.Drawing.Size(181, 6)
        '
        'Mnu_DeviceFile_Save
        '
        Me.Mnu_DeviceFile_Save.Name = "Mnu_DeviceFile_Save"
        Me.Mnu_DeviceFile_Save.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_DeviceFile_Save.Text = "装置ファイルの保存"
        '
        'Mnu_DeviceFile_Load
        '
        Me.Mnu_DeviceFile_Load.Name = "Mnu_DeviceFile_Load"
        Me.Mnu_DeviceFile_Load.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_DeviceFile_Load.Text = "装置ファイルの読込"
        '
        'Mnu_File_Tmp2
        '
        Me.Mnu_File_Tmp2.Name = "Mnu_File_Tmp2"
        Me.Mnu_File_Tmp2.Size = New System.Drawing.Size(181, 6)
        '
        'Mnu_File_End
        '
        Me.Mnu_File_End.Name = "Mnu_File_End"
        Me.Mnu_File_End.Size = New System.Drawing.Size(184, 22)
        Me.Mnu_File_End.Text = "終了"
        '
        'Mnu_Env
        '
        Me.Mnu_Env.Name = "Mnu_Env"
        Me.Mnu_Env.Size = New System.Drawing.Size(68, 22)
        Me.Mnu_Env.Text = "動作環境"
        '
        'Mnu_Info
        '
        Me.Mnu_Info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Info_Help, Me.Mnu_Info_Tmp1, Me.Mnu_Info_Ver, Me.Mnu_Info_Tmp2, Me.Mnu_Info_Regi})
        Me.Mnu_Info.Name = "Mnu_Info"
        Me.Mnu_Info.Size = New System.Drawing.Size(44, 22)
        Me.Mnu_Info.Text = "情報"
        '
        'Mnu_Info_Help
        '
        Me.Mnu_Info_Help.Name = "Mnu_Info_Help"
        Me.Mnu_Info_Help.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Help.Text = "ヘルプ"
        Me.Mnu_Info_Help.Visible = False
        '
        'Mnu_Info_Tmp1
        '
        Me.Mnu_Info_Tmp1.Name = "Mnu_Info_Tmp1"
        Me.Mnu_Info_Tmp1.Size = New System.Drawing.Size(133, 6)
        Me.Mnu_Info_Tmp1.Visible = False
        '
        'Mnu_Info_Ver
        '
        Me.Mnu_Info_Ver.Name = "Mnu_Info_Ver"
        Me.Mnu_Info_Ver.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Ver.Text = "バージョン"
        '
        'Mnu_Info_Tmp2
        '
        Me.Mnu_Info_Tmp2.Name = "Mnu_Info_Tmp2"
        Me.Mnu_Info_Tmp2.Size = New System.Drawing.Size(133, 6)
        '
        'Mnu_Info_Regi
        '
        Me.Mnu_Info_Regi.Name = "Mnu_Info_Regi"
        Me.Mnu_Info_Regi.Size = New System.Drawing.Size(136, 22)
        Me.Mnu_Info_Regi.Text = "登録"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'StopMes
        '
        Me.StopMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StopMes.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopMes.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StopMes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopMes.Location = New System.Drawing.Point(328, 486)
        Me.StopMes.Name = "StopMes"
        Me.StopMes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopMes.Size = New System.Drawing.Size(82, 40)
        Me.StopMes.TabIndex = 92
        Me.StopMes.Text = "計測停止"
        Me.StopMes.UseVisualStyleBackColor = False
        '
        'StartMes
        '
        Me.StartMes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StartMes.Cursor = System.Windows.Forms.Cursors.Default
        Me.StartMes.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartMes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StartMes.Location = New System.Drawing.Point(232, 486)
        Me.StartMes.Name = "StartMes"
        Me.StartMes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartMes.Size = New System.Drawing.Size(82, 40)
        Me.StartMes.TabIndex = 91
        Me.StartMes.Text = "計測開始"
        Me.StartMes.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(0, 24)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(598, 451)
        Me.SSTab1.TabIndex = 1
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(590, 425)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "機器の登録"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Frame11)
        Me.Frame1.Controls.Add(Me.CommandAdd)
        Me.Frame1.Controls.Add(Me.CommandDel)
        Me.Frame1.Controls.Add(Me.CommandSet)
        Me.Frame1.Controls.Add(Me.CommandTerm)
        Me.Frame1.Controls.Add(Me.CommandCtl)
        Me.Frame1.Controls.Add(Me.CommandClear)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.ListView1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(589, 394)
        Me.Frame1.TabIndex = 2
        Me.Frame1.Text = "Frame1"
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.Frame18)
        Me.Frame11.Controls.Add(Me.Frame17)
        Me.Frame11.Controls.Add(Me.Frame16)
        Me.Frame11.Controls.Add(Me.Frame15)
        Me.Frame11.Controls.Add(Me.Frame14)
        Me.Frame11.Controls.Add(Me.Frame13)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(418, -6)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(169, 343)
        Me.Frame11.TabIndex = 98
        Me.Frame11.TabStop = False
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.TextCntUSB)
        Me.Frame18.Controls.Add(Me.Label24)
        Me.Frame18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame18.Location = New System.Drawing.Point(8, 298)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(153, 39)
        Me.Frame18.TabIndex = 120
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "USB"
        '
        'TextCntUSB
        '
        Me.TextCntUSB.AcceptsReturn = True
        Me.TextCntUSB.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntUSB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntUSB.Enabled = False
        Me.TextCntUSB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntUSB.Location = New System.Drawing.Point(86, 14)
        Me.TextCntUSB.MaxLength = 0
        Me.TextCntUSB.Name = "TextCntUSB"
        Me.TextCntUSB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntUSB.Size = New System.Drawing.Size(53, 19)
        Me.TextCntUSB.TabIndex = 121
        Me.TextCntUSB.Text = "---"
        Me.TextCntUSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(10, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 122
        Me.Label24.Text = "接続数："
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.TextCntGPIB)
        Me.Frame17.Controls.Add(Me.Label23)
        Me.Frame17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame17.Location = New System.Drawing.Point(8, 254)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(153, 39)
        Me.Frame17.TabIndex = 117
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "GPIB"
        '
        'TextCntGPIB
        '
        Me.TextCntGPIB.AcceptsReturn = True
        Me.TextCntGPIB.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntGPIB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntGPIB.Enabled = False
        Me.TextCntGPIB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntGPIB.Location = New System.Drawing.Point(86, 14)
        Me.TextCntGPIB.MaxLength = 0
        Me.TextCntGPIB.Name = "TextCntGPIB"
        Me.TextCntGPIB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntGPIB.Size = New System.Drawing.Size(53, 19)
        Me.TextCntGPIB.TabIndex = 118
        Me.TextCntGPIB.Text = "---"
        Me.TextCntGPIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(10, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 119
        Me.Label23.Text = "接続数："
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.TextCntRS232C)
        Me.Frame16.Controls.Add(Me.Label21)
        Me.Frame16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame16.Location = New System.Drawing.Point(8, 210)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame16.Size = New System.Drawing.Size(153, 39)
        Me.Frame16.TabIndex = 114
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "RS232C"
        '
        'TextCntRS232C
        '
        Me.TextCntRS232C.AcceptsReturn = True
        Me.TextCntRS232C.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntRS232C.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntRS232C.Enabled = False
        Me.TextCntRS232C.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntRS232C.Location = New System.Drawing.Point(88, 14)
        Me.TextCntRS232C.MaxLength = 0
        Me.TextCntRS232C.Name = "TextCntRS232C"
        Me.TextCntRS232C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntRS232C.Size = New System.Drawing.Size(53, 19)
        Me.TextCntRS232C.TabIndex = 116
        Me.TextCntRS232C.Text = "---"
        Me.TextCntRS232C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(10, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "接続数："
        '
        'Frame15
        '
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.Controls.Add(Me.TextCntEnableSeigyo)
        Me.Frame15.Controls.Add(Me.TextCntSeigyo)
        Me.Frame15.Controls.Add(Me.Label18)
        Me.Frame15.Controls.Add(Me.Label22)
        Me.Frame15.ForeColor = System.Drawing.Color.Blue
        Me.Frame15.Location = New System.Drawing.Point(8, 138)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame15.Size = New System.Drawing.Size(153, 59)
        Me.Frame15.TabIndex = 109
        Me.Frame15.TabStop = False
        Me.Frame15.Text = "制御器"
        '
        'TextCntEnableSeigyo
        '
        Me.TextCntEnableSeigyo.AcceptsReturn = True
        Me.TextCntEnableSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableSeigyo.Enabled = False
        Me.TextCntEnableSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableSeigyo.Location = New System.Drawing.Point(86, 36)
        Me.TextCntEnableSeigyo.MaxLength = 0
        Me.TextCntEnableSeigyo.Name = "TextCntEnableSeigyo"
        Me.TextCntEnableSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableSeigyo.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableSeigyo.TabIndex = 111
        Me.TextCntEnableSeigyo.Text = "---"
        Me.TextCntEnableSeigyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntSeigyo
        '
        Me.TextCntSeigyo.AcceptsReturn = True
        Me.TextCntSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntSeigyo.Enabled = False
        Me.TextCntSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntSeigyo.Location = New System.Drawing.Point(86, 12)
        Me.TextCntSeigyo.MaxLength = 0
        Me.TextCntSeigyo.Name = "TextCntSeigyo"
        Me.TextCntSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntSeigyo.Size = New System.Drawing.Size(53, 19)
        Me.TextCntSeigyo.TabIndex = 110
        Me.TextCntSeigyo.Text = "---"
        Me.TextCntSeigyo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(10, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(57, 13)
        Me.Label18.TabIndex = 113
        Me.Label18.Text = "登録数："
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 36)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(71, 13)
        Me.Label22.TabIndex = 112
        Me.Label22.Text = "使用可能数："
        '
        'Frame14
        '
        Me.Frame14.BackColor = System.Drawing.SystemColors.Control
        Me.Frame14.Controls.Add(Me.TextCntKeisoku)
        Me.Frame14.Controls.Add(Me.TextCntEnableKeisoku)
        Me.Frame14.Controls.Add(Me.Label17)
        Me.Frame14.Controls.Add(Me.Label20)
        Me.Frame14.ForeColor = System.Drawing.Color.Blue
        Me.Frame14.Location = New System.Drawing.Point(8, 76)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14.Size = New System.Drawing.Size(153, 59)
        Me.Frame14.TabIndex = 104
        Me.Frame14.TabStop = False
        Me.Frame14.Text = "計測器"
        '
        'TextCntKeisoku
        '
        Me.TextCntKeisoku.AcceptsReturn = True
        Me.TextCntKeisoku.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntKeisoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntKeisoku.Enabled = False
        Me.TextCntKeisoku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntKeisoku.Location = New System.Drawing.Point(86, 12)
        Me.TextCntKeisoku.MaxLength = 0
        Me.TextCntKeisoku.Name = "TextCntKeisoku"
        Me.TextCntKeisoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntKeisoku.Size = New System.Drawing.Size(53, 19)
        Me.TextCntKeisoku.TabIndex = 106
        Me.TextCntKeisoku.Text = "---"
        Me.TextCntKeisoku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntEnableKeisoku
        '
        Me.TextCntEnableKeisoku.AcceptsReturn = True
        Me.TextCntEnableKeisoku.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableKeisoku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableKeisoku.Enabled = False
        Me.TextCntEnableKeisoku.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableKeisoku.Location = New System.Drawing.Point(86, 36)
        Me.TextCntEnableKeisoku.MaxLength = 0
        Me.TextCntEnableKeisoku.Name = "TextCntEnableKeisoku"
        Me.TextCntEnableKeisoku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableKeisoku.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableKeisoku.TabIndex = 105
        Me.TextCntEnableKeisoku.Text = "---"
        Me.TextCntEnableKeisoku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(10, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(57, 15)
        Me.Label17.TabIndex = 108
        Me.Label17.Text = "登録数："
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 107
        Me.Label20.Text = "使用可能数："
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.TextCntEnableMark)
        Me.Frame13.Controls.Add(Me.TextCntMark)
        Me.Frame13.Controls.Add(Me.Label19)
        Me.Frame13.Controls.Add(Me.Label16)
        Me.Frame13.ForeColor = System.Drawing.Color.Blue
        Me.Frame13.Location = New System.Drawing.Point(8, 14)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(153, 59)
        Me.Frame13.TabIndex = 99
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "コントローラ"
        '
        'TextCntEnableMark
        '
        Me.TextCntEnableMark.AcceptsReturn = True
        Me.TextCntEnableMark.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntEnableMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntEnableMark.Enabled = False
        Me.TextCntEnableMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntEnableMark.Location = New System.Drawing.Point(86, 34)
        Me.TextCntEnableMark.MaxLength = 0
        Me.TextCntEnableMark.Name = "TextCntEnableMark"
        Me.TextCntEnableMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntEnableMark.Size = New System.Drawing.Size(53, 19)
        Me.TextCntEnableMark.TabIndex = 103
        Me.TextCntEnableMark.Text = "---"
        Me.TextCntEnableMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCntMark
        '
        Me.TextCntMark.AcceptsReturn = True
        Me.TextCntMark.BackColor = System.Drawing.SystemColors.Window
        Me.TextCntMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCntMark.Enabled = False
        Me.TextCntMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCntMark.Location = New System.Drawing.Point(86, 12)
        Me.TextCntMark.MaxLength = 0
        Me.TextCntMark.Name = "TextCntMark"
        Me.TextCntMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCntMark.Size = New System.Drawing.Size(53, 19)
        Me.TextCntMark.TabIndex = 102
        Me.TextCntMark.Text = "---"
        Me.TextCntMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "使用可能数："
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(10, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "登録数："
        '
        'CommandAdd
        '
        Me.CommandAdd.BackColor = System.Drawing.Color.White
        Me.CommandAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandAdd.Image = CType(resources.GetObject("CommandAdd.Image"), System.Drawing.Image)
        Me.CommandAdd.Location = New System.Drawing.Point(16, 346)
        Me.CommandAdd.Name = "CommandAdd"
        Me.CommandAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandAdd.Size = New System.Drawing.Size(49, 43)
        Me.CommandAdd.TabIndex = 10
        Me.CommandAdd.Text = "追加"
        Me.CommandAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandAdd.UseVisualStyleBackColor = False
        '
        'CommandDel
        '
        Me.CommandDel.BackColor = System.Drawing.Color.White
        Me.CommandDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandDel.Image = CType(resources.GetObject("CommandDel.Image"), System.Drawing.Image)
        Me.CommandDel.Location = New System.Drawing.Point(74, 346)
        Me.CommandDel.Name = "CommandDel"
        Me.CommandDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandDel.Size = New System.Drawing.Size(49, 43)
        Me.CommandDel.TabIndex = 9
        Me.CommandDel.Text = "削除"
        Me.CommandDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandDel.UseVisualStyleBackColor = False
        '
        'CommandSet
        '
        Me.CommandSet.BackColor = System.Drawing.Color.White
        Me.CommandSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSet.Image = CType(resources.GetObject("CommandSet.Image"), System.Drawing.Image)
        Me.CommandSet.Location = New System.Drawing.Point(190, 346)
        Me.CommandSet.Name = "CommandSet"
        Me.CommandSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSet.Size = New System.Drawing.Size(49, 43)
        Me.CommandSet.TabIndex = 8
        Me.CommandSet.Text = "設定"
        Me.CommandSet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandSet.UseVisualStyleBackColor = False
        '
        'CommandTerm
        '
        Me.CommandTerm.BackColor = System.Drawing.Color.White
        Me.CommandTerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandTerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandTerm.Image = CType(resources.GetObject("CommandTerm.Image"), System.Drawing.Image)
        Me.CommandTerm.Location = New System.Drawing.Point(328, 346)
        Me.CommandTerm.Name = "CommandTerm"
        Me.CommandTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandTerm.Size = New System.Drawing.Size(49, 43)
        Me.CommandTerm.TabIndex = 7
        Me.CommandTerm.Text = "ﾀｰﾐﾅﾙ"
        Me.CommandTerm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandTerm.UseVisualStyleBackColor = False
        '
        'CommandCtl
        '
        Me.CommandCtl.BackColor = System.Drawing.Color.White
        Me.CommandCtl.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCtl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCtl.Image = CType(resources.GetObject("CommandCtl.Image"), System.Drawing.Image)
        Me.CommandCtl.Location = New System.Drawing.Point(270, 346)
        Me.CommandCtl.Name = "CommandCtl"
        Me.CommandCtl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCtl.Size = New System.Drawing.Size(49, 43)
        Me.CommandCtl.TabIndex = 6
        Me.CommandCtl.Text = "操作"
        Me.CommandCtl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandCtl.UseVisualStyleBackColor = False
        '
        'CommandClear
        '
        Me.CommandClear.BackColor = System.Drawing.Color.White
        Me.CommandClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandClear.Image = CType(resources.GetObject("CommandClear.Image"), System.Drawing.Image)
        Me.CommandClear.Location = New System.Drawing.Point(132, 346)
        Me.CommandClear.Name = "CommandClear"
        Me.CommandClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandClear.Size = New System.Drawing.Size(49, 43)
        Me.CommandClear.TabIndex = 5
        Me.CommandClear.Text = "初期化"
        Me.CommandClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandClear.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Controls.Add(Me.ComboFuncMain)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(418, 338)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(169, 52)
        Me.Frame3.TabIndex = 3
        Me.Frame3.Text = "Frame3"
        '
        'ComboFuncMain
        '
        Me.ComboFuncMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboFuncMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFuncMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFuncMain.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboFuncMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboFuncMain.Items.AddRange(New Object() {"プログラム指示計測", "Excel指示計測"})
        Me.ComboFuncMain.Location = New System.Drawing.Point(16, 18)
        Me.ComboFuncMain.Name = "ComboFuncMain"
        Me.ComboFuncMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFuncMain.Size = New System.Drawing.Size(139, 20)
        Me.ComboFuncMain.TabIndex = 4
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(415, 337)
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(590, 425)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "プログラム指示計測"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._OptionForm_0)
        Me.Frame2.Controls.Add(Me._OptionForm_1)
        Me.Frame2.Controls.Add(Me._OptionForm_2)
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(6, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(199, 46)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "結果の出力形式"
        '
        '_OptionForm_0
        '
        Me._OptionForm_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionForm.SetIndex(Me._OptionForm_0, CType(0, Short))
        Me._OptionForm_0.Location = New System.Drawing.Point(6, 21)
        Me._OptionForm_0.Name = "_OptionForm_0"
        Me._OptionForm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_0.Size = New System.Drawing.Size(77, 16)
        Me._OptionForm_0.TabIndex = 15
        Me._OptionForm_0.TabStop = True
        Me._OptionForm_0.Text = "出力しない"
        Me._OptionForm_0.UseVisualStyleBackColor = False
        '
        '_OptionForm_1
        '
        Me._OptionForm_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionForm.SetIndex(Me._OptionForm_1, CType(1, Short))
        Me._OptionForm_1.Location = New System.Drawing.Point(84, 21)
        Me._OptionForm_1.Name = "_OptionForm_1"
        Me._OptionForm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_1.Size = New System.Drawing.Size(46, 16)
        Me._OptionForm_1.TabIndex = 14
        Me._OptionForm_1.TabStop = True
        Me._OptionForm_1.Text = "Text"
        Me._OptionForm_1.UseVisualStyleBackColor = False
        '
        '_OptionForm_2
        '
        Me._OptionForm_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionForm_2.Checked = True
        Me._OptionForm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionForm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionForm.SetIndex(Me._OptionForm_2, CType(2, Short))
        Me._OptionForm_2.Location = New System.Drawing.Point(140, 21)
        Me._OptionForm_2.Name = "_OptionForm_2"
        Me._OptionForm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionForm_2.Size = New System.Drawing.Size(55, 16)
        Me._OptionForm_2.TabIndex = 13
        Me._OptionForm_2.TabStop = True
        Me._OptionForm_2.Text = "Excel"
        Me._OptionForm_2.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TextFile)
        Me.Frame4.Controls.Add(Me.CommandRefFile)
        Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame4.Location = New System.Drawing.Point(207, 24)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(385, 46)
        Me.Frame4.TabIndex = 16
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "結果出力先"
        '
        'TextFile
        '
        Me.TextFile.AcceptsReturn = True
        Me.TextFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextFile.Enabled = False
        Me.TextFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextFile.Location = New System.Drawing.Point(60, 18)
        Me.TextFile.MaxLength = 0
        Me.TextFile.Name = "TextFile"
        Me.TextFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextFile.Size = New System.Drawing.Size(319, 19)
        Me.TextFile.TabIndex = 18
        '
        'CommandRefFile
        '
        Me.CommandRefFile.BackColor = System.Drawing.SystemColors.Control
        Me.CommandRefFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandRefFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandRefFile.Location = New System.Drawing.Point(6, 18)
        Me.CommandRefFile.Name = "CommandRefFile"
        Me.CommandRefFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandRefFile.Size = New System.Drawing.Size(52, 19)
        Me.CommandRefFile.TabIndex = 17
        Me.CommandRefFile.Text = "参照"
        Me.CommandRefFile.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame5.Controls.Add(Me.AddCommand)
        Me.Frame5.Controls.Add(Me.CommandEnv)
        Me.Frame5.Controls.Add(Me._FrameInfo_0)
        Me.Frame5.Controls.Add(Me.DelCommand)
        Me.Frame5.Controls.Add(Me.ClearCommand)
        Me.Frame5.Controls.Add(Me._FrameInfo_2)
        Me.Frame5.Controls.Add(Me.Frame10)
        Me.Frame5.Controls.Add(Me.CommandStage)
        Me.Frame5.Controls.Add(Me.Frame6)
        Me.Frame5.Controls.Add(Me.ListViewUse)
        Me.Frame5.Controls.Add(Me._FrameInfo_1)
        Me.Frame5.Controls.Add(Me._FrameInfo_3)
        Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(3, 72)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(589, 346)
        Me.Frame5.TabIndex = 19
        Me.Frame5.Text = "使用機器"
        '
        'AddCommand
        '
        Me.AddCommand.BackColor = System.Drawing.Color.White
        Me.AddCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddCommand.Image = CType(resources.GetObject("AddCommand.Image"), System.Drawing.Image)
        Me.AddCommand.Location = New System.Drawing.Point(2, 303)
        Me.AddCommand.Name = "AddCommand"
        Me.AddCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddCommand.Size = New System.Drawing.Size(46, 40)
        Me.AddCommand.TabIndex = 88
        Me.AddCommand.Text = "追加"
        Me.AddCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddCommand.UseVisualStyleBackColor = False
        '
        'CommandEnv
        '
        Me.CommandEnv.BackColor = System.Drawing.Color.White
        Me.CommandEnv.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnv.Image = CType(resources.GetObject("CommandEnv.Image"), System.Drawing.Image)
        Me.CommandEnv.Location = New System.Drawing.Point(147, 303)
        Me.CommandEnv.Name = "CommandEnv"
        Me.CommandEnv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnv.Size = New System.Drawing.Size(46, 40)
        Me.CommandEnv.TabIndex = 90
        Me.CommandEnv.Text = "設定"
        Me.CommandEnv.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandEnv.UseVisualStyleBackColor = False
        '
        '_FrameInfo_0
        '
        Me._FrameInfo_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_0.Controls.Add(Me.Frame12)
        Me._FrameInfo_0.Controls.Add(Me.FrameTrgIO)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_0)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_0)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_0)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_1)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_1)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_2)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_2)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_1)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_2)
        Me._FrameInfo_0.Controls.Add(Me._TextSpeed_3)
        Me._FrameInfo_0.Controls.Add(Me._TextMove_3)
        Me._FrameInfo_0.Controls.Add(Me._TextPitch_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelCont1_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelSpd_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelMove_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelPitch_3)
        Me._FrameInfo_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameInfo.SetIndex(Me._FrameInfo_0, CType(0, Short))
        Me._FrameInfo_0.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_0.Name = "_FrameInfo_0"
        Me._FrameInfo_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_0.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_0.TabIndex = 24
        Me._FrameInfo_0.TabStop = False
        Me._FrameInfo_0.Text = "ｺﾝﾄﾛｰﾗの情報"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.TextMesNum)
        Me.Frame12.Controls.Add(Me.Label15)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(6, 282)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(163, 29)
        Me.Frame12.TabIndex = 95
        Me.Frame12.TabStop = False
        '
        'TextMesNum
        '
        Me.TextMesNum.AcceptsReturn = True
        Me.TextMesNum.BackColor = System.Drawing.SystemColors.Window
        Me.TextMesNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMesNum.Enabled = False
        Me.TextMesNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMesNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMesNum.Location = New System.Drawing.Point(80, 10)
        Me.TextMesNum.MaxLength = 0
        Me.TextMesNum.Name = "TextMesNum"
        Me.TextMesNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMesNum.Size = New System.Drawing.Size(75, 18)
        Me.TextMesNum.TabIndex = 97
        Me.TextMesNum.Text = "999999999"
        Me.TextMesNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(2, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 96
        Me.Label15.Text = "移動ポイント："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameTrgIO
        '
        Me.FrameTrgIO.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTrgIO.Controls.Add(Me.ShapeIO)
        Me.FrameTrgIO.Controls.Add(Me.ShapeTrg)
        Me.FrameTrgIO.Controls.Add(Me.TextIO)
        Me.FrameTrgIO.Controls.Add(Me._Label3_0)
        Me.FrameTrgIO.Controls.Add(Me._LabelIO_0)
        Me.FrameTrgIO.Controls.Add(Me._Label2_0)
        Me.FrameTrgIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTrgIO.Location = New System.Drawing.Point(6, 308)
        Me.FrameTrgIO.Name = "FrameTrgIO"
        Me.FrameTrgIO.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTrgIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTrgIO.Size = New System.Drawing.Size(163, 29)
        Me.FrameTrgIO.TabIndex = 37
        Me.FrameTrgIO.TabStop = False
        '
        'ShapeIO
        '
        Me.ShapeIO.BackColor = System.Drawing.Color.Lime
        Me.ShapeIO.Location = New System.Drawing.Point(90, 12)
        Me.ShapeIO.Name = "ShapeIO"
        Me.ShapeIO.Size = New System.Drawing.Size(12, 12)
        Me.ShapeIO.TabIndex = 43
        Me.ShapeIO.TabStop = False
        '
        'ShapeTrg
        '
        Me.ShapeTrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeTrg.Location = New System.Drawing.Point(40, 12)
        Me.ShapeTrg.Name = "ShapeTrg"
        Me.ShapeTrg.Size = New System.Drawing.Size(12, 12)
        Me.ShapeTrg.TabIndex = 42
        Me.ShapeTrg.TabStop = False
        '
        'TextIO
        '
        Me.TextIO.AcceptsReturn = True
        Me.TextIO.BackColor = System.Drawing.SystemColors.Window
        Me.TextIO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextIO.Enabled = False
        Me.TextIO.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextIO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIO.Location = New System.Drawing.Point(116, 12)
        Me.TextIO.MaxLength = 2
        Me.TextIO.Name = "TextIO"
        Me.TextIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextIO.Size = New System.Drawing.Size(19, 18)
        Me.TextIO.TabIndex = 38
        Me.TextIO.Text = "15"
        Me.TextIO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(138, 14)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(20, 10)
        Me._Label3_0.TabIndex = 41
        Me._Label3_0.Text = "Bit"
        '
        '_LabelIO_0
        '
        Me._LabelIO_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIO_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIO_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIO.SetIndex(Me._LabelIO_0, CType(0, Short))
        Me._LabelIO_0.Location = New System.Drawing.Point(64, 12)
        Me._LabelIO_0.Name = "_LabelIO_0"
        Me._LabelIO_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIO_0.Size = New System.Drawing.Size(31, 13)
        Me._LabelIO_0.TabIndex = 40
        Me._LabelIO_0.Text = "I/O："
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(2, 12)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(43, 13)
        Me._Label2_0.TabIndex = 39
        Me._Label2_0.Text = "トリガ："
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_TextMove_0
        '
        Me._TextMove_0.AcceptsReturn = True
        Me._TextMove_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_0.Enabled = False
        Me._TextMove_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove.SetIndex(Me._TextMove_0, CType(0, Short))
        Me._TextMove_0.Location = New System.Drawing.Point(45, 45)
        Me._TextMove_0.MaxLength = 0
        Me._TextMove_0.Name = "_TextMove_0"
        Me._TextMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_0.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_0.TabIndex = 36
        Me._TextMove_0.Text = "Text1"
        Me._TextMove_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextPitch_0
        '
        Me._TextPitch_0.AcceptsReturn = True
        Me._TextPitch_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_0.Enabled = False
        Me._TextPitch_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPitch.SetIndex(Me._TextPitch_0, CType(0, Short))
        Me._TextPitch_0.Location = New System.Drawing.Point(45, 63)
        Me._TextPitch_0.MaxLength = 0
        Me._TextPitch_0.Name = "_TextPitch_0"
        Me._TextPitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_0.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_0.TabIndex = 35
        Me._TextPitch_0.Text = "Text2"
        Me._TextPitch_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextSpeed_0
        '
        Me._TextSpeed_0.AcceptsReturn = True
        Me._TextSpeed_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_0.Enabled = False
        Me._TextSpeed_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed.SetIndex(Me._TextSpeed_0, CType(0, Short))
        Me._TextSpeed_0.Location = New System.Drawing.Point(45, 27)
        Me._TextSpeed_0.MaxLength = 0
        Me._TextSpeed_0.Name = "_TextSpeed_0"
        Me._TextSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_0.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_0.TabIndex = 34
        Me._TextSpeed_0.Text = "S500000F500000R1000"
        Me._TextSpeed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextSpeed_1
        '
        Me._TextSpeed_1.AcceptsReturn = True
        Me._TextSpeed_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_1.Enabled = False
        Me._TextSpeed_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed.SetIndex(Me._TextSpeed_1, CType(1, Short))
        Me._TextSpeed_1.Location = New System.Drawing.Point(45, 96)
        Me._TextSpeed_1.MaxLength = 0
        Me._TextSpeed_1.Name = "_TextSpeed_1"
        Me._TextSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_1.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_1.TabIndex = 33
        Me._TextSpeed_1.Text = "S500000F500000R1000"
        Me._TextSpeed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextMove_1
        '
        Me._TextMove_1.AcceptsReturn = True
        Me._TextMove_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_1.Enabled = False
        Me._TextMove_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove.SetIndex(Me._TextMove_1, CType(1, Short))
        Me._TextMove_1.Location = New System.Drawing.Point(45, 114)
        Me._TextMove_1.MaxLength = 0
        Me._TextMove_1.Name = "_TextMove_1"
        Me._TextMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_1.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_1.TabIndex = 32
        Me._TextMove_1.Text = "Text1"
        Me._TextMove_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextSpeed_2
        '
        Me._TextSpeed_2.AcceptsReturn = True
        Me._TextSpeed_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_2.Enabled = False
        Me._TextSpeed_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed.SetIndex(Me._TextSpeed_2, CType(2, Short))
        Me._TextSpeed_2.Location = New System.Drawing.Point(45, 165)
        Me._TextSpeed_2.MaxLength = 0
        Me._TextSpeed_2.Name = "_TextSpeed_2"
        Me._TextSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_2.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_2.TabIndex = 31
        Me._TextSpeed_2.Text = "S500000F500000R1000"
        Me._TextSpeed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextMove_2
        '
        Me._TextMove_2.AcceptsReturn = True
        Me._TextMove_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_2.Enabled = False
        Me._TextMove_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove.SetIndex(Me._TextMove_2, CType(2, Short))
        Me._TextMove_2.Location = New System.Drawing.Point(45, 183)
        Me._TextMove_2.MaxLength = 0
        Me._TextMove_2.Name = "_TextMove_2"
        Me._TextMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_2.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_2.TabIndex = 30
        Me._TextMove_2.Text = "Text1"
        Me._TextMove_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextPitch_1
        '
        Me._TextPitch_1.AcceptsReturn = True
        Me._TextPitch_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_1.Enabled = False
        Me._TextPitch_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPitch.SetIndex(Me._TextPitch_1, CType(1, Short))
        Me._TextPitch_1.Location = New System.Drawing.Point(45, 132)
        Me._TextPitch_1.MaxLength = 0
        Me._TextPitch_1.Name = "_TextPitch_1"
        Me._TextPitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_1.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_1.TabIndex = 29
        Me._TextPitch_1.Text = "Text2"
        Me._TextPitch_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextPitch_2
        '
        Me._TextPitch_2.AcceptsReturn = True
        Me._TextPitch_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_2.Enabled = False
        Me._TextPitch_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPitch.SetIndex(Me._TextPitch_2, CType(2, Short))
        Me._TextPitch_2.Location = New System.Drawing.Point(45, 201)
        Me._TextPitch_2.MaxLength = 0
        Me._TextPitch_2.Name = "_TextPitch_2"
        Me._TextPitch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_2.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_2.TabIndex = 28
        Me._TextPitch_2.Text = "Text2"
        Me._TextPitch_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextSpeed_3
        '
        Me._TextSpeed_3.AcceptsReturn = True
        Me._TextSpeed_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextSpeed_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextSpeed_3.Enabled = False
        Me._TextSpeed_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextSpeed_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed.SetIndex(Me._TextSpeed_3, CType(3, Short))
        Me._TextSpeed_3.Location = New System.Drawing.Point(45, 234)
        Me._TextSpeed_3.MaxLength = 0
        Me._TextSpeed_3.Name = "_TextSpeed_3"
        Me._TextSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextSpeed_3.Size = New System.Drawing.Size(124, 18)
        Me._TextSpeed_3.TabIndex = 27
        Me._TextSpeed_3.Text = "S500000F500000R1000"
        Me._TextSpeed_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextMove_3
        '
        Me._TextMove_3.AcceptsReturn = True
        Me._TextMove_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextMove_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextMove_3.Enabled = False
        Me._TextMove_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextMove_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove.SetIndex(Me._TextMove_3, CType(3, Short))
        Me._TextMove_3.Location = New System.Drawing.Point(45, 252)
        Me._TextMove_3.MaxLength = 0
        Me._TextMove_3.Name = "_TextMove_3"
        Me._TextMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextMove_3.Size = New System.Drawing.Size(124, 18)
        Me._TextMove_3.TabIndex = 26
        Me._TextMove_3.Text = "Text1"
        Me._TextMove_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TextPitch_3
        '
        Me._TextPitch_3.AcceptsReturn = True
        Me._TextPitch_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextPitch_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextPitch_3.Enabled = False
        Me._TextPitch_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TextPitch_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPitch.SetIndex(Me._TextPitch_3, CType(3, Short))
        Me._TextPitch_3.Location = New System.Drawing.Point(45, 270)
        Me._TextPitch_3.MaxLength = 0
        Me._TextPitch_3.Name = "_TextPitch_3"
        Me._TextPitch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextPitch_3.Size = New System.Drawing.Size(124, 18)
        Me._TextPitch_3.TabIndex = 25
        Me._TextPitch_3.Text = "Text2"
        Me._TextPitch_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LabelCont1_0
        '
        Me._LabelCont1_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_0.ForeColor = System.Drawing.Color.Blue
        Me.LabelCont1.SetIndex(Me._LabelCont1_0, CType(0, Short))
        Me._LabelCont1_0.Location = New System.Drawing.Point(48, 12)
        Me._LabelCont1_0.Name = "_LabelCont1_0"
        Me._LabelCont1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_0.Size = New System.Drawing.Size(56, 13)
        Me._LabelCont1_0.TabIndex = 57
        Me._LabelCont1_0.Text = "1軸："
        '
        '_LabelCont1_1
        '
        Me._LabelCont1_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_1.ForeColor = System.Drawing.Color.Blue
        Me.LabelCont1.SetIndex(Me._LabelCont1_1, CType(1, Short))
        Me._LabelCont1_1.Location = New System.Drawing.Point(48, 81)
        Me._LabelCont1_1.Name = "_LabelCont1_1"
        Me._LabelCont1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_1.Size = New System.Drawing.Size(64, 13)
        Me._LabelCont1_1.TabIndex = 56
        Me._LabelCont1_1.Text = "2軸："
        '
        '_LabelCont1_2
        '
        Me._LabelCont1_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_2.ForeColor = System.Drawing.Color.Blue
        Me.LabelCont1.SetIndex(Me._LabelCont1_2, CType(2, Short))
        Me._LabelCont1_2.Location = New System.Drawing.Point(48, 150)
        Me._LabelCont1_2.Name = "_LabelCont1_2"
        Me._LabelCont1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_2.Size = New System.Drawing.Size(66, 13)
        Me._LabelCont1_2.TabIndex = 55
        Me._LabelCont1_2.Text = "3軸："
        '
        '_LabelCont1_3
        '
        Me._LabelCont1_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCont1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCont1_3.ForeColor = System.Drawing.Color.Blue
        Me.LabelCont1.SetIndex(Me._LabelCont1_3, CType(3, Short))
        Me._LabelCont1_3.Location = New System.Drawing.Point(48, 219)
        Me._LabelCont1_3.Name = "_LabelCont1_3"
        Me._LabelCont1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCont1_3.Size = New System.Drawing.Size(68, 13)
        Me._LabelCont1_3.TabIndex = 54
        Me._LabelCont1_3.Text = "4軸："
        '
        '_LabelSpd_0
        '
        Me._LabelSpd_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpd.SetIndex(Me._LabelSpd_0, CType(0, Short))
        Me._LabelSpd_0.Location = New System.Drawing.Point(9, 27)
        Me._LabelSpd_0.Name = "_LabelSpd_0"
        Me._LabelSpd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_0.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_0.TabIndex = 53
        Me._LabelSpd_0.Text = "速度"
        Me._LabelSpd_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelMove_0
        '
        Me._LabelMove_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMove.SetIndex(Me._LabelMove_0, CType(0, Short))
        Me._LabelMove_0.Location = New System.Drawing.Point(1, 45)
        Me._LabelMove_0.Name = "_LabelMove_0"
        Me._LabelMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_0.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_0.TabIndex = 52
        Me._LabelMove_0.Text = "移動量"
        Me._LabelMove_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelPitch_0
        '
        Me._LabelPitch_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPitch.SetIndex(Me._LabelPitch_0, CType(0, Short))
        Me._LabelPitch_0.Location = New System.Drawing.Point(9, 63)
        Me._LabelPitch_0.Name = "_LabelPitch_0"
        Me._LabelPitch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_0.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_0.TabIndex = 51
        Me._LabelPitch_0.Text = "ピッチ"
        Me._LabelPitch_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelSpd_1
        '
        Me._LabelSpd_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpd.SetIndex(Me._LabelSpd_1, CType(1, Short))
        Me._LabelSpd_1.Location = New System.Drawing.Point(9, 99)
        Me._LabelSpd_1.Name = "_LabelSpd_1"
        Me._LabelSpd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_1.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_1.TabIndex = 50
        Me._LabelSpd_1.Text = "速度"
        Me._LabelSpd_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelMove_1
        '
        Me._LabelMove_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMove.SetIndex(Me._LabelMove_1, CType(1, Short))
        Me._LabelMove_1.Location = New System.Drawing.Point(1, 114)
        Me._LabelMove_1.Name = "_LabelMove_1"
        Me._LabelMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_1.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_1.TabIndex = 49
        Me._LabelMove_1.Text = "移動量"
        Me._LabelMove_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelSpd_2
        '
        Me._LabelSpd_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpd.SetIndex(Me._LabelSpd_2, CType(2, Short))
        Me._LabelSpd_2.Location = New System.Drawing.Point(9, 165)
        Me._LabelSpd_2.Name = "_LabelSpd_2"
        Me._LabelSpd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_2.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_2.TabIndex = 48
        Me._LabelSpd_2.Text = "速度"
        Me._LabelSpd_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelMove_2
        '
        Me._LabelMove_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMove.SetIndex(Me._LabelMove_2, CType(2, Short))
        Me._LabelMove_2.Location = New System.Drawing.Point(1, 183)
        Me._LabelMove_2.Name = "_LabelMove_2"
        Me._LabelMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_2.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_2.TabIndex = 47
        Me._LabelMove_2.Text = "移動量"
        Me._LabelMove_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelPitch_1
        '
        Me._LabelPitch_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPitch.SetIndex(Me._LabelPitch_1, CType(1, Short))
        Me._LabelPitch_1.Location = New System.Drawing.Point(9, 132)
        Me._LabelPitch_1.Name = "_LabelPitch_1"
        Me._LabelPitch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_1.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_1.TabIndex = 46
        Me._LabelPitch_1.Text = "ピッチ"
        Me._LabelPitch_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelPitch_2
        '
        Me._LabelPitch_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPitch.SetIndex(Me._LabelPitch_2, CType(2, Short))
        Me._LabelPitch_2.Location = New System.Drawing.Point(9, 201)
        Me._LabelPitch_2.Name = "_LabelPitch_2"
        Me._LabelPitch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_2.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_2.TabIndex = 45
        Me._LabelPitch_2.Text = "ピッチ"
        Me._LabelPitch_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelSpd_3
        '
        Me._LabelSpd_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelSpd_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSpd_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpd.SetIndex(Me._LabelSpd_3, CType(3, Short))
        Me._LabelSpd_3.Location = New System.Drawing.Point(9, 234)
        Me._LabelSpd_3.Name = "_LabelSpd_3"
        Me._LabelSpd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSpd_3.Size = New System.Drawing.Size(36, 13)
        Me._LabelSpd_3.TabIndex = 44
        Me._LabelSpd_3.Text = "速度"
        Me._LabelSpd_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelMove_3
        '
        Me._LabelMove_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelMove_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelMove_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMove.SetIndex(Me._LabelMove_3, CType(3, Short))
        Me._LabelMove_3.Location = New System.Drawing.Point(1, 252)
        Me._LabelMove_3.Name = "_LabelMove_3"
        Me._LabelMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelMove_3.Size = New System.Drawing.Size(46, 13)
        Me._LabelMove_3.TabIndex = 43
        Me._LabelMove_3.Text = "移動量"
        Me._LabelMove_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelPitch_3
        '
        Me._LabelPitch_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelPitch_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelPitch_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPitch.SetIndex(Me._LabelPitch_3, CType(3, Short))
        Me._LabelPitch_3.Location = New System.Drawing.Point(9, 270)
        Me._LabelPitch_3.Name = "_LabelPitch_3"
        Me._LabelPitch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelPitch_3.Size = New System.Drawing.Size(34, 13)
        Me._LabelPitch_3.TabIndex = 42
        Me._LabelPitch_3.Text = "ピッチ"
        Me._LabelPitch_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DelCommand
        '
        Me.DelCommand.BackColor = System.Drawing.Color.White
        Me.DelCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.DelCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DelCommand.Image = CType(resources.GetObject("DelCommand.Image"), System.Drawing.Image)
        Me.DelCommand.Location = New System.Drawing.Point(51, 303)
        Me.DelCommand.Name = "DelCommand"
        Me.DelCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DelCommand.Size = New System.Drawing.Size(46, 40)
        Me.DelCommand.TabIndex = 89
        Me.DelCommand.Text = "削除"
        Me.DelCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DelCommand.UseVisualStyleBackColor = False
        '
        'ClearCommand
        '
        Me.ClearCommand.BackColor = System.Drawing.Color.White
        Me.ClearCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearCommand.Image = CType(resources.GetObject("ClearCommand.Image"), System.Drawing.Image)
        Me.ClearCommand.Location = New System.Drawing.Point(99, 303)
        Me.ClearCommand.Name = "ClearCommand"
        Me.ClearCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearCommand.Size = New System.Drawing.Size(46, 40)
        Me.ClearCommand.TabIndex = 87
        Me.ClearCommand.Text = "初期化"
        Me.ClearCommand.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ClearCommand.UseVisualStyleBackColor = False
        '
        '_FrameInfo_2
        '
        Me._FrameInfo_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_2.Controls.Add(Me.TextSeigyo)
        Me._FrameInfo_2.Controls.Add(Me.TextKakunin)
        Me._FrameInfo_2.Controls.Add(Me.TextTaiki)
        Me._FrameInfo_2.Controls.Add(Me.Label8)
        Me._FrameInfo_2.Controls.Add(Me.Label9)
        Me._FrameInfo_2.Controls.Add(Me.Label10)
        Me._FrameInfo_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameInfo.SetIndex(Me._FrameInfo_2, CType(2, Short))
        Me._FrameInfo_2.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_2.Name = "_FrameInfo_2"
        Me._FrameInfo_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_2.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_2.TabIndex = 77
        Me._FrameInfo_2.TabStop = False
        Me._FrameInfo_2.Text = "制御器の情報"
        '
        'TextSeigyo
        '
        Me.TextSeigyo.AcceptsReturn = True
        Me.TextSeigyo.BackColor = System.Drawing.SystemColors.Window
        Me.TextSeigyo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSeigyo.Enabled = False
        Me.TextSeigyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSeigyo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSeigyo.Location = New System.Drawing.Point(6, 33)
        Me.TextSeigyo.MaxLength = 0
        Me.TextSeigyo.Name = "TextSeigyo"
        Me.TextSeigyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSeigyo.Size = New System.Drawing.Size(163, 18)
        Me.TextSeigyo.TabIndex = 80
        Me.TextSeigyo.Text = "Text1"
        '
        'TextKakunin
        '
        Me.TextKakunin.AcceptsReturn = True
        Me.TextKakunin.BackColor = System.Drawing.SystemColors.Window
        Me.TextKakunin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextKakunin.Enabled = False
        Me.TextKakunin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextKakunin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextKakunin.Location = New System.Drawing.Point(6, 81)
        Me.TextKakunin.MaxLength = 0
        Me.TextKakunin.Name = "TextKakunin"
        Me.TextKakunin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextKakunin.Size = New System.Drawing.Size(163, 18)
        Me.TextKakunin.TabIndex = 79
        Me.TextKakunin.Text = "Text1"
        '
        'TextTaiki
        '
        Me.TextTaiki.AcceptsReturn = True
        Me.TextTaiki.BackColor = System.Drawing.SystemColors.Window
        Me.TextTaiki.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTaiki.Enabled = False
        Me.TextTaiki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextTaiki.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTaiki.Location = New System.Drawing.Point(69, 114)
        Me.TextTaiki.MaxLength = 0
        Me.TextTaiki.Name = "TextTaiki"
        Me.TextTaiki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTaiki.Size = New System.Drawing.Size(46, 18)
        Me.TextTaiki.TabIndex = 78
        Me.TextTaiki.Text = "Text1"
        Me.TextTaiki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextTaiki.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 83
        Me.Label8.Text = "制御命令："
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "確認命令："
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "待機時間："
        Me.Label10.Visible = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.ComboFunc)
        Me.Frame10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(243, 303)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(98, 40)
        Me.Frame10.TabIndex = 85
        '
        'ComboFunc
        '
        Me.ComboFunc.BackColor = System.Drawing.Color.White
        Me.ComboFunc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFunc.ForeColor = System.Drawing.Color.Blue
        Me.ComboFunc.Items.AddRange(New Object() {"自動計測", "自動計測-M", "手動計測"})
        Me.ComboFunc.Location = New System.Drawing.Point(3, 8)
        Me.ComboFunc.Name = "ComboFunc"
        Me.ComboFunc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFunc.Size = New System.Drawing.Size(92, 20)
        Me.ComboFunc.TabIndex = 86
        '
        'CommandStage
        '
        Me.CommandStage.BackColor = System.Drawing.Color.White
        Me.CommandStage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandStage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandStage.Image = CType(resources.GetObject("CommandStage.Image"), System.Drawing.Image)
        Me.CommandStage.Location = New System.Drawing.Point(195, 303)
        Me.CommandStage.Name = "CommandStage"
        Me.CommandStage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandStage.Size = New System.Drawing.Size(46, 40)
        Me.CommandStage.TabIndex = 84
        Me.CommandStage.Text = "操作"
        Me.CommandStage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandStage.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.TextCnt)
        Me.Frame6.Controls.Add(Me.Label14)
        Me.Frame6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(345, 303)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(64, 40)
        Me.Frame6.TabIndex = 20
        '
        'TextCnt
        '
        Me.TextCnt.AcceptsReturn = True
        Me.TextCnt.BackColor = System.Drawing.SystemColors.Window
        Me.TextCnt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextCnt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextCnt.Location = New System.Drawing.Point(33, 12)
        Me.TextCnt.MaxLength = 3
        Me.TextCnt.Name = "TextCnt"
        Me.TextCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextCnt.Size = New System.Drawing.Size(28, 19)
        Me.TextCnt.TabIndex = 21
        Me.TextCnt.Text = "999"
        Me.TextCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(3, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "回数："
        '
        'ListViewUse
        '
        Me.ListViewUse.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewUse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListViewUse.LabelEdit = True
        Me.ListViewUse.Location = New System.Drawing.Point(0, 0)
        Me.ListViewUse.Name = "ListViewUse"
        Me.ListViewUse.Size = New System.Drawing.Size(409, 298)
        Me.ListViewUse.TabIndex = 93
        Me.ListViewUse.UseCompatibleStateImageBehavior = False
        Me.ListViewUse.View = System.Windows.Forms.View.Details
        '
        '_FrameInfo_1
        '
        Me._FrameInfo_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_1.Controls.Add(Me.Frame9)
        Me._FrameInfo_1.Controls.Add(Me.Frame7)
        Me._FrameInfo_1.Controls.Add(Me.TextSokutei)
        Me._FrameInfo_1.Controls.Add(Me.Label4)
        Me._FrameInfo_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameInfo.SetIndex(Me._FrameInfo_1, CType(1, Short))
        Me._FrameInfo_1.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_1.Name = "_FrameInfo_1"
        Me._FrameInfo_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_1.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_1.TabIndex = 58
        Me._FrameInfo_1.TabStop = False
        Me._FrameInfo_1.Text = "計測器の情報"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.TextDummy)
        Me.Frame9.Controls.Add(Me.TextReTryS)
        Me.Frame9.Controls.Add(Me.TextReTryNum)
        Me.Frame9.Controls.Add(Me.Label7)
        Me.Frame9.Controls.Add(Me.Label6)
        Me.Frame9.Controls.Add(Me.Label5)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(6, 162)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(163, 91)
        Me.Frame9.TabIndex = 69
        Me.Frame9.TabStop = False
        '
        'TextDummy
        '
        Me.TextDummy.AcceptsReturn = True
        Me.TextDummy.BackColor = System.Drawing.SystemColors.Window
        Me.TextDummy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDummy.Enabled = False
        Me.TextDummy.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextDummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDummy.Location = New System.Drawing.Point(102, 66)
        Me.TextDummy.MaxLength = 0
        Me.TextDummy.Name = "TextDummy"
        Me.TextDummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDummy.Size = New System.Drawing.Size(49, 18)
        Me.TextDummy.TabIndex = 72
        Me.TextDummy.Text = "Text2"
        Me.TextDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextReTryS
        '
        Me.TextReTryS.AcceptsReturn = True
        Me.TextReTryS.BackColor = System.Drawing.SystemColors.Window
        Me.TextReTryS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextReTryS.Enabled = False
        Me.TextReTryS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextReTryS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextReTryS.Location = New System.Drawing.Point(102, 42)
        Me.TextReTryS.MaxLength = 0
        Me.TextReTryS.Name = "TextReTryS"
        Me.TextReTryS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextReTryS.Size = New System.Drawing.Size(49, 18)
        Me.TextReTryS.TabIndex = 71
        Me.TextReTryS.Text = "Text1"
        Me.TextReTryS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextReTryNum
        '
        Me.TextReTryNum.AcceptsReturn = True
        Me.TextReTryNum.BackColor = System.Drawing.SystemColors.Window
        Me.TextReTryNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextReTryNum.Enabled = False
        Me.TextReTryNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextReTryNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextReTryNum.Location = New System.Drawing.Point(102, 18)
        Me.TextReTryNum.MaxLength = 0
        Me.TextReTryNum.Name = "TextReTryNum"
        Me.TextReTryNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextReTryNum.Size = New System.Drawing.Size(49, 18)
        Me.TextReTryNum.TabIndex = 70
        Me.TextReTryNum.Text = "Text1"
        Me.TextReTryNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(95, 21)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "ダミー回数："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(2, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "リトライ間隔："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(95, 21)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "リトライ回数："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TextEditLength)
        Me.Frame7.Controls.Add(Me.TextEditStart)
        Me.Frame7.Controls.Add(Me.TextDataEdit)
        Me.Frame7.Controls.Add(Me.TextDataDiv)
        Me.Frame7.Controls.Add(Me.Label13)
        Me.Frame7.Controls.Add(Me.Label12)
        Me.Frame7.Controls.Add(Me.Label11)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(6, 54)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(163, 103)
        Me.Frame7.TabIndex = 60
        Me.Frame7.TabStop = False
        '
        'TextEditLength
        '
        Me.TextEditLength.AcceptsReturn = True
        Me.TextEditLength.BackColor = System.Drawing.SystemColors.Window
        Me.TextEditLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextEditLength.Enabled = False
        Me.TextEditLength.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextEditLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEditLength.Location = New System.Drawing.Point(102, 78)
        Me.TextEditLength.MaxLength = 0
        Me.TextEditLength.Name = "TextEditLength"
        Me.TextEditLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextEditLength.Size = New System.Drawing.Size(49, 18)
        Me.TextEditLength.TabIndex = 64
        Me.TextEditLength.Text = "Text1"
        Me.TextEditLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextEditStart
        '
        Me.TextEditStart.AcceptsReturn = True
        Me.TextEditStart.BackColor = System.Drawing.SystemColors.Window
        Me.TextEditStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextEditStart.Enabled = False
        Me.TextEditStart.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextEditStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextEditStart.Location = New System.Drawing.Point(102, 57)
        Me.TextEditStart.MaxLength = 0
        Me.TextEditStart.Name = "TextEditStart"
        Me.TextEditStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextEditStart.Size = New System.Drawing.Size(49, 18)
        Me.TextEditStart.TabIndex = 63
        Me.TextEditStart.Text = "Text1"
        Me.TextEditStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDataEdit
        '
        Me.TextDataEdit.AcceptsReturn = True
        Me.TextDataEdit.BackColor = System.Drawing.SystemColors.Window
        Me.TextDataEdit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDataEdit.Enabled = False
        Me.TextDataEdit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextDataEdit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDataEdit.Location = New System.Drawing.Point(102, 36)
        Me.TextDataEdit.MaxLength = 0
        Me.TextDataEdit.Name = "TextDataEdit"
        Me.TextDataEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDataEdit.Size = New System.Drawing.Size(49, 18)
        Me.TextDataEdit.TabIndex = 62
        Me.TextDataEdit.Text = "Text1"
        Me.TextDataEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDataDiv
        '
        Me.TextDataDiv.AcceptsReturn = True
        Me.TextDataDiv.BackColor = System.Drawing.SystemColors.Window
        Me.TextDataDiv.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextDataDiv.Enabled = False
        Me.TextDataDiv.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextDataDiv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextDataDiv.Location = New System.Drawing.Point(102, 15)
        Me.TextDataDiv.MaxLength = 0
        Me.TextDataDiv.Name = "TextDataDiv"
        Me.TextDataDiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextDataDiv.Size = New System.Drawing.Size(49, 18)
        Me.TextDataDiv.TabIndex = 61
        Me.TextDataDiv.Text = "Text1"
        Me.TextDataDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "長さ："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(95, 16)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "開始位置："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "ﾃﾞｰﾀの編集："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "ﾃﾞｰﾀ分割数："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextSokutei
        '
        Me.TextSokutei.AcceptsReturn = True
        Me.TextSokutei.BackColor = System.Drawing.SystemColors.Window
        Me.TextSokutei.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSokutei.Enabled = False
        Me.TextSokutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSokutei.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSokutei.Location = New System.Drawing.Point(6, 33)
        Me.TextSokutei.MaxLength = 0
        Me.TextSokutei.Name = "TextSokutei"
        Me.TextSokutei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSokutei.Size = New System.Drawing.Size(163, 18)
        Me.TextSokutei.TabIndex = 59
        Me.TextSokutei.Text = "Text1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "測定命令："
        '
        '_FrameInfo_3
        '
        Me._FrameInfo_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameInfo.SetIndex(Me._FrameInfo_3, CType(3, Short))
        Me._FrameInfo_3.Location = New System.Drawing.Point(411, 3)
        Me._FrameInfo_3.Name = "_FrameInfo_3"
        Me._FrameInfo_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_3.Size = New System.Drawing.Size(175, 340)
        Me._FrameInfo_3.TabIndex = 23
        Me._FrameInfo_3.TabStop = False
        Me._FrameInfo_3.Text = "情報"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.FrameExcel)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(590, 425)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Excel指示計測"
        '
        'FrameExcel
        '
        Me.FrameExcel.BackColor = System.Drawing.SystemColors.Control
        Me.FrameExcel.Controls.Add(Me.Frame19)
        Me.FrameExcel.Controls.Add(Me.Frame8)
        Me.FrameExcel.Controls.Add(Me.CmdExcelClear)
        Me.FrameExcel.Controls.Add(Me.Frame24)
        Me.FrameExcel.Controls.Add(Me.Frame23)
        Me.FrameExcel.Controls.Add(Me.Frame22)
        Me.FrameExcel.Controls.Add(Me.Frame21)
        Me.FrameExcel.Controls.Add(Me.Frame20)
        Me.FrameExcel.Controls.Add(Me.FrameMarkDev)
        Me.FrameExcel.Controls.Add(Me.Frame25)
        Me.FrameExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameExcel.ForeColor = System.Drawing.Color.Blue
        Me.FrameExcel.Location = New System.Drawing.Point(3, 24)
        Me.FrameExcel.Name = "FrameExcel"
        Me.FrameExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExcel.Size = New System.Drawing.Size(590, 401)
        Me.FrameExcel.TabIndex = 125
        '
        'Frame19
        '
        Me.Frame19.BackColor = System.Drawing.SystemColors.Control
        Me.Frame19.Controls.Add(Me.CmdSaveFileRef)
        Me.Frame19.Controls.Add(Me.TxtSaveFile)
        Me.Frame19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame19.Location = New System.Drawing.Point(208, 264)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame19.Size = New System.Drawing.Size(377, 46)
        Me.Frame19.TabIndex = 160
        Me.Frame19.TabStop = False
        Me.Frame19.Text = "結果出力先"
        '
        'CmdSaveFileRef
        '
        Me.CmdSaveFileRef.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveFileRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveFileRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveFileRef.Location = New System.Drawing.Point(6, 18)
        Me.CmdSaveFileRef.Name = "CmdSaveFileRef"
        Me.CmdSaveFileRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveFileRef.Size = New System.Drawing.Size(52, 19)
        Me.CmdSaveFileRef.TabIndex = 162
        Me.CmdSaveFileRef.Text = "参照"
        Me.CmdSaveFileRef.UseVisualStyleBackColor = False
        '
        'TxtSaveFile
        '
        Me.TxtSaveFile.AcceptsReturn = True
        Me.TxtSaveFile.BackColor = System.Drawing.SystemColors.Control
        Me.TxtSaveFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSaveFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSaveFile.Location = New System.Drawing.Point(58, 18)
        Me.TxtSaveFile.MaxLength = 0
        Me.TxtSaveFile.Name = "TxtSaveFile"
        Me.TxtSaveFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSaveFile.Size = New System.Drawing.Size(311, 19)
        Me.TxtSaveFile.TabIndex = 161
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me._OptSave_2)
        Me.Frame8.Controls.Add(Me._OptSave_1)
        Me.Frame8.Controls.Add(Me._OptSave_0)
        Me.Frame8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame8.Location = New System.Drawing.Point(8, 264)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(199, 46)
        Me.Frame8.TabIndex = 156
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "結果の出力形式"
        '
        '_OptSave_2
        '
        Me._OptSave_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptSave_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSave_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSave.SetIndex(Me._OptSave_2, CType(2, Short))
        Me._OptSave_2.Location = New System.Drawing.Point(140, 21)
        Me._OptSave_2.Name = "_OptSave_2"
        Me._OptSave_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSave_2.Size = New System.Drawing.Size(56, 16)
        Me._OptSave_2.TabIndex = 159
        Me._OptSave_2.TabStop = True
        Me._OptSave_2.Text = "Excel"
        Me._OptSave_2.UseVisualStyleBackColor = False
        '
        '_OptSave_1
        '
        Me._OptSave_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptSave_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSave_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSave.SetIndex(Me._OptSave_1, CType(1, Short))
        Me._OptSave_1.Location = New System.Drawing.Point(84, 21)
        Me._OptSave_1.Name = "_OptSave_1"
        Me._OptSave_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSave_1.Size = New System.Drawing.Size(46, 16)
        Me._OptSave_1.TabIndex = 158
        Me._OptSave_1.TabStop = True
        Me._OptSave_1.Text = "Text"
        Me._OptSave_1.UseVisualStyleBackColor = False
        '
        '_OptSave_0
        '
        Me._OptSave_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptSave_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptSave_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSave.SetIndex(Me._OptSave_0, CType(0, Short))
        Me._OptSave_0.Location = New System.Drawing.Point(8, 21)
        Me._OptSave_0.Name = "_OptSave_0"
        Me._OptSave_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptSave_0.Size = New System.Drawing.Size(79, 16)
        Me._OptSave_0.TabIndex = 157
        Me._OptSave_0.TabStop = True
        Me._OptSave_0.Text = "出力しない"
        Me._OptSave_0.UseVisualStyleBackColor = False
        '
        'CmdExcelClear
        '
        Me.CmdExcelClear.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExcelClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExcelClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExcelClear.Location = New System.Drawing.Point(160, 364)
        Me.CmdExcelClear.Name = "CmdExcelClear"
        Me.CmdExcelClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExcelClear.Size = New System.Drawing.Size(57, 29)
        Me.CmdExcelClear.TabIndex = 154
        Me.CmdExcelClear.Text = "初期化"
        Me.CmdExcelClear.UseVisualStyleBackColor = False
        '
        'Frame24
        '
        Me.Frame24.BackColor = System.Drawing.SystemColors.Control
        Me.Frame24.Controls.Add(Me.ListMeasDev)
        Me.Frame24.Controls.Add(Me.CmdAdd)
        Me.Frame24.Controls.Add(Me.CmdDelete)
        Me.Frame24.Controls.Add(Me.CmdDefault)
        Me.Frame24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame24.Location = New System.Drawing.Point(8, 154)
        Me.Frame24.Name = "Frame24"
        Me.Frame24.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame24.Size = New System.Drawing.Size(287, 109)
        Me.Frame24.TabIndex = 152
        Me.Frame24.TabStop = False
        Me.Frame24.Text = "使用する計測器"
        '
        'ListMeasDev
        '
        Me.ListMeasDev.BackColor = System.Drawing.SystemColors.Window
        Me.ListMeasDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListMeasDev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListMeasDev.ItemHeight = 12
        Me.ListMeasDev.Location = New System.Drawing.Point(8, 20)
        Me.ListMeasDev.Name = "ListMeasDev"
        Me.ListMeasDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListMeasDev.Size = New System.Drawing.Size(201, 76)
        Me.ListMeasDev.TabIndex = 140
        '
        'CmdAdd
        '
        Me.CmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAdd.Location = New System.Drawing.Point(208, 20)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.Size = New System.Drawing.Size(71, 25)
        Me.CmdAdd.TabIndex = 141
        Me.CmdAdd.Text = "追加"
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'CmdDelete
        '
        Me.CmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDelete.Location = New System.Drawing.Point(208, 45)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(71, 25)
        Me.CmdDelete.TabIndex = 142
        Me.CmdDelete.Text = "削除"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdDefault
        '
        Me.CmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDefault.Location = New System.Drawing.Point(208, 71)
        Me.CmdDefault.Name = "CmdDefault"
        Me.CmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDefault.Size = New System.Drawing.Size(71, 25)
        Me.CmdDefault.TabIndex = 143
        Me.CmdDefault.Text = "すべて追加"
        Me.CmdDefault.UseVisualStyleBackColor = False
        '
        'Frame23
        '
        Me.Frame23.BackColor = System.Drawing.SystemColors.Control
        Me.Frame23.Controls.Add(Me.CmbFGridT)
        Me.Frame23.Controls.Add(Me.DGV)
        Me.Frame23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame23.Location = New System.Drawing.Point(8, 74)
        Me.Frame23.Name = "Frame23"
        Me.Frame23.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame23.Size = New System.Drawing.Size(577, 79)
        Me.Frame23.TabIndex = 150
        Me.Frame23.TabStop = False
        Me.Frame23.Text = "Excel指示ファイル上の列と操作対象の対応表"
        '
        'CmbFGridT
        '
        Me.CmbFGridT.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFGridT.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFGridT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFGridT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFGridT.Location = New System.Drawing.Point(428, 27)
        Me.CmbFGridT.Name = "CmbFGridT"
        Me.CmbFGridT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFGridT.Size = New System.Drawing.Size(73, 20)
        Me.CmbFGridT.TabIndex = 139
        Me.CmbFGridT.Visible = False
        '
        'DGV
        '
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Location = New System.Drawing.Point(8, 15)
        Me.DGV.Name = "DGV"
        Me.DGV.RowTemplate.Height = 21
        Me.DGV.Size = New System.Drawing.Size(462, 59)
        Me.DGV.TabIndex = 140
        '
        'Frame22
        '
        Me.Frame22.BackColor = System.Drawing.SystemColors.Control
        Me.Frame22.Controls.Add(Me._OptClearStartPos_1)
        Me.Frame22.Controls.Add(Me._OptClearStartPos_0)
        Me.Frame22.Controls.Add(Me.ChkDispErrMsg)
        Me.Frame22.Controls.Add(Me.ChkInstStartMsg)
        Me.Frame22.Controls.Add(Me.ChkReturnStartPos)
        Me.Frame22.Controls.Add(Me.ChkMultiSheet)
        Me.Frame22.Controls.Add(Me.CmdInstFileRef)
        Me.Frame22.Controls.Add(Me.TxtInstFile)
        Me.Frame22.Controls.Add(Me.LblClearStartPos)
        Me.Frame22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame22.Location = New System.Drawing.Point(8, 0)
        Me.Frame22.Name = "Frame22"
        Me.Frame22.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame22.Size = New System.Drawing.Size(577, 72)
        Me.Frame22.TabIndex = 133
        Me.Frame22.TabStop = False
        Me.Frame22.Text = "指示ファイル"
        '
        '_OptClearStartPos_1
        '
        Me._OptClearStartPos_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptClearStartPos_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptClearStartPos_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptClearStartPos.SetIndex(Me._OptClearStartPos_1, CType(1, Short))
        Me._OptClearStartPos_1.Location = New System.Drawing.Point(440, 54)
        Me._OptClearStartPos_1.Name = "_OptClearStartPos_1"
        Me._OptClearStartPos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptClearStartPos_1.Size = New System.Drawing.Size(57, 16)
        Me._OptClearStartPos_1.TabIndex = 168
        Me._OptClearStartPos_1.TabStop = True
        Me._OptClearStartPos_1.Text = "しない)"
        Me._OptClearStartPos_1.UseVisualStyleBackColor = False
        '
        '_OptClearStartPos_0
        '
        Me._OptClearStartPos_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptClearStartPos_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptClearStartPos_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptClearStartPos.SetIndex(Me._OptClearStartPos_0, CType(0, Short))
        Me._OptClearStartPos_0.Location = New System.Drawing.Point(392, 54)
        Me._OptClearStartPos_0.Name = "_OptClearStartPos_0"
        Me._OptClearStartPos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptClearStartPos_0.Size = New System.Drawing.Size(49, 16)
        Me._OptClearStartPos_0.TabIndex = 167
        Me._OptClearStartPos_0.TabStop = True
        Me._OptClearStartPos_0.Text = "する"
        Me._OptClearStartPos_0.UseVisualStyleBackColor = False
        '
        'ChkDispErrMsg
        '
        Me.ChkDispErrMsg.BackColor = System.Drawing.SystemColors.Control
        Me.ChkDispErrMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkDispErrMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDispErrMsg.Location = New System.Drawing.Point(440, 37)
        Me.ChkDispErrMsg.Name = "ChkDispErrMsg"
        Me.ChkDispErrMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkDispErrMsg.Size = New System.Drawing.Size(104, 17)
        Me.ChkDispErrMsg.TabIndex = 155
        Me.ChkDispErrMsg.Text = "ｴﾗｰを表示する"
        Me.ChkDispErrMsg.UseVisualStyleBackColor = False
        '
        'ChkInstStartMsg
        '
        Me.ChkInstStartMsg.BackColor = System.Drawing.SystemColors.Control
        Me.ChkInstStartMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkInstStartMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkInstStartMsg.Location = New System.Drawing.Point(232, 37)
        Me.ChkInstStartMsg.Name = "ChkInstStartMsg"
        Me.ChkInstStartMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkInstStartMsg.Size = New System.Drawing.Size(291, 16)
        Me.ChkInstStartMsg.TabIndex = 166
        Me.ChkInstStartMsg.Text = "ｼｰﾄ毎に確認ﾒｯｾｰｼﾞを表示する"
        Me.ChkInstStartMsg.UseVisualStyleBackColor = False
        '
        'ChkReturnStartPos
        '
        Me.ChkReturnStartPos.BackColor = System.Drawing.SystemColors.Control
        Me.ChkReturnStartPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkReturnStartPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkReturnStartPos.Location = New System.Drawing.Point(8, 53)
        Me.ChkReturnStartPos.Name = "ChkReturnStartPos"
        Me.ChkReturnStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkReturnStartPos.Size = New System.Drawing.Size(201, 17)
        Me.ChkReturnStartPos.TabIndex = 137
        Me.ChkReturnStartPos.Text = "計測終了後に計測開始座標に戻る"
        Me.ChkReturnStartPos.UseVisualStyleBackColor = False
        '
        'ChkMultiSheet
        '
        Me.ChkMultiSheet.BackColor = System.Drawing.SystemColors.Control
        Me.ChkMultiSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkMultiSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkMultiSheet.Location = New System.Drawing.Point(8, 37)
        Me.ChkMultiSheet.Name = "ChkMultiSheet"
        Me.ChkMultiSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkMultiSheet.Size = New System.Drawing.Size(185, 17)
        Me.ChkMultiSheet.TabIndex = 136
        Me.ChkMultiSheet.Text = "座標指示ｼｰﾄすべてを処理する"
        Me.ChkMultiSheet.UseVisualStyleBackColor = False
        '
        'CmdInstFileRef
        '
        Me.CmdInstFileRef.BackColor = System.Drawing.SystemColors.Control
        Me.CmdInstFileRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdInstFileRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdInstFileRef.Location = New System.Drawing.Point(516, 16)
        Me.CmdInstFileRef.Name = "CmdInstFileRef"
        Me.CmdInstFileRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdInstFileRef.Size = New System.Drawing.Size(52, 20)
        Me.CmdInstFileRef.TabIndex = 135
        Me.CmdInstFileRef.Text = "参照"
        Me.CmdInstFileRef.UseVisualStyleBackColor = False
        '
        'TxtInstFile
        '
        Me.TxtInstFile.AcceptsReturn = True
        Me.TxtInstFile.BackColor = System.Drawing.SystemColors.Control
        Me.TxtInstFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInstFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInstFile.Location = New System.Drawing.Point(8, 16)
        Me.TxtInstFile.MaxLength = 0
        Me.TxtInstFile.Name = "TxtInstFile"
        Me.TxtInstFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInstFile.Size = New System.Drawing.Size(509, 19)
        Me.TxtInstFile.TabIndex = 134
        '
        'LblClearStartPos
        '
        Me.LblClearStartPos.BackColor = System.Drawing.SystemColors.Control
        Me.LblClearStartPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearStartPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblClearStartPos.Location = New System.Drawing.Point(216, 56)
        Me.LblClearStartPos.Name = "LblClearStartPos"
        Me.LblClearStartPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblClearStartPos.Size = New System.Drawing.Size(209, 12)
        Me.LblClearStartPos.TabIndex = 169
        Me.LblClearStartPos.Text = "（Rコマンドで計測開始座標を0に"
        '
        'Frame21
        '
        Me.Frame21.BackColor = System.Drawing.SystemColors.Control
        Me.Frame21.Controls.Add(Me.TxtComment)
        Me.Frame21.Controls.Add(Me.Label27)
        Me.Frame21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame21.Location = New System.Drawing.Point(8, 312)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame21.Size = New System.Drawing.Size(577, 47)
        Me.Frame21.TabIndex = 131
        Me.Frame21.TabStop = False
        '
        'TxtComment
        '
        Me.TxtComment.AcceptsReturn = True
        Me.TxtComment.BackColor = System.Drawing.SystemColors.Window
        Me.TxtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtComment.Location = New System.Drawing.Point(64, 10)
        Me.TxtComment.MaxLength = 0
        Me.TxtComment.Multiline = True
        Me.TxtComment.Name = "TxtComment"
        Me.TxtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtComment.Size = New System.Drawing.Size(507, 33)
        Me.TxtComment.TabIndex = 151
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(53, 17)
        Me.Label27.TabIndex = 132
        Me.Label27.Text = "備考"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame20
        '
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.CmbDevList)
        Me.Frame20.Controls.Add(Me.CmdDevSet)
        Me.Frame20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame20.Location = New System.Drawing.Point(296, 154)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame20.Size = New System.Drawing.Size(287, 41)
        Me.Frame20.TabIndex = 130
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "機器の動作設定"
        '
        'CmbDevList
        '
        Me.CmbDevList.BackColor = System.Drawing.SystemColors.Window
        Me.CmbDevList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDevList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDevList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDevList.Location = New System.Drawing.Point(8, 16)
        Me.CmbDevList.Name = "CmbDevList"
        Me.CmbDevList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDevList.Size = New System.Drawing.Size(227, 20)
        Me.CmbDevList.TabIndex = 144
        '
        'CmdDevSet
        '
        Me.CmdDevSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDevSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDevSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDevSet.Location = New System.Drawing.Point(236, 16)
        Me.CmdDevSet.Name = "CmdDevSet"
        Me.CmdDevSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDevSet.Size = New System.Drawing.Size(50, 20)
        Me.CmdDevSet.TabIndex = 145
        Me.CmdDevSet.Text = "設定"
        Me.CmdDevSet.UseVisualStyleBackColor = False
        '
        'FrameMarkDev
        '
        Me.FrameMarkDev.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMarkDev.Controls.Add(Me.CmbMarkDev)
        Me.FrameMarkDev.Controls.Add(Me.TxtMark)
        Me.FrameMarkDev.Controls.Add(Me.TxtNoMark)
        Me.FrameMarkDev.Controls.Add(Me.LblMarkDev)
        Me.FrameMarkDev.Controls.Add(Me.Label26)
        Me.FrameMarkDev.Controls.Add(Me.Label25)
        Me.FrameMarkDev.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameMarkDev.Location = New System.Drawing.Point(296, 198)
        Me.FrameMarkDev.Name = "FrameMarkDev"
        Me.FrameMarkDev.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMarkDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMarkDev.Size = New System.Drawing.Size(287, 65)
        Me.FrameMarkDev.TabIndex = 127
        Me.FrameMarkDev.TabStop = False
        Me.FrameMarkDev.Text = "ステップ制御"
        '
        'CmbMarkDev
        '
        Me.CmbMarkDev.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMarkDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMarkDev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMarkDev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMarkDev.Location = New System.Drawing.Point(8, 24)
        Me.CmbMarkDev.Name = "CmbMarkDev"
        Me.CmbMarkDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMarkDev.Size = New System.Drawing.Size(271, 20)
        Me.CmbMarkDev.TabIndex = 147
        Me.CmbMarkDev.Visible = False
        '
        'TxtMark
        '
        Me.TxtMark.AcceptsReturn = True
        Me.TxtMark.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMark.Location = New System.Drawing.Point(76, 40)
        Me.TxtMark.MaxLength = 0
        Me.TxtMark.Name = "TxtMark"
        Me.TxtMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMark.Size = New System.Drawing.Size(65, 19)
        Me.TxtMark.TabIndex = 148
        '
        'TxtNoMark
        '
        Me.TxtNoMark.AcceptsReturn = True
        Me.TxtNoMark.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNoMark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNoMark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNoMark.Location = New System.Drawing.Point(216, 40)
        Me.TxtNoMark.MaxLength = 0
        Me.TxtNoMark.Name = "TxtNoMark"
        Me.TxtNoMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNoMark.Size = New System.Drawing.Size(65, 19)
        Me.TxtNoMark.TabIndex = 149
        '
        'LblMarkDev
        '
        Me.LblMarkDev.BackColor = System.Drawing.SystemColors.Window
        Me.LblMarkDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMarkDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMarkDev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMarkDev.Location = New System.Drawing.Point(8, 14)
        Me.LblMarkDev.Name = "LblMarkDev"
        Me.LblMarkDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMarkDev.Size = New System.Drawing.Size(272, 20)
        Me.LblMarkDev.TabIndex = 146
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(64, 17)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "制御文字列"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(140, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(73, 17)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "ｺﾒﾝﾄ文字列"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame25
        '
        Me.Frame25.BackColor = System.Drawing.SystemColors.Control
        Me.Frame25.Controls.Add(Me.CmbMeasType)
        Me.Frame25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame25.Location = New System.Drawing.Point(8, 358)
        Me.Frame25.Name = "Frame25"
        Me.Frame25.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame25.Size = New System.Drawing.Size(145, 36)
        Me.Frame25.TabIndex = 126
        Me.Frame25.TabStop = False
        '
        'CmbMeasType
        '
        Me.CmbMeasType.BackColor = System.Drawing.SystemColors.Window
        Me.CmbMeasType.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbMeasType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMeasType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbMeasType.Items.AddRange(New Object() {"通常計測", "ステップ計測"})
        Me.CmbMeasType.Location = New System.Drawing.Point(8, 11)
        Me.CmbMeasType.Name = "CmbMeasType"
        Me.CmbMeasType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMeasType.Size = New System.Drawing.Size(129, 20)
        Me.CmbMeasType.TabIndex = 153
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'CommandEnd
        '
        Me.CommandEnd.BackColor = System.Drawing.SystemColors.Control
        Me.CommandEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandEnd.Location = New System.Drawing.Point(HELP_MULTIKEY, 486)
        Me.CommandEnd.Name = "CommandEnd"
        Me.CommandEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandEnd.Size = New System.Drawing.Size(73, 40)
        Me.CommandEnd.TabIndex = 0
        Me.CommandEnd.Text = "終了"
        Me.CommandEnd.UseVisualStyleBackColor = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        '
        'FrameProgInfo
        '
        Me.FrameProgInfo.BackColor = System.Drawing.SystemColors.Control
        Me.FrameProgInfo.Controls.Add(Me.LabelDay)
        Me.FrameProgInfo.Controls.Add(Me.LabelInfo)
        Me.FrameProgInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameProgInfo.Location = New System.Drawing.Point(0, 481)
        Me.FrameProgInfo.Name = "FrameProgInfo"
        Me.FrameProgInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameProgInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProgInfo.Size = New System.Drawing.Size(415, 48)
        Me.FrameProgInfo.TabIndex = 163
        Me.FrameProgInfo.TabStop = False
        '
        'LabelDay
        '
        Me.LabelDay.BackColor = System.Drawing.Color.Transparent
        Me.LabelDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelDay.ForeColor = System.Drawing.Color.Red
        Me.LabelDay.Location = New System.Drawing.Point(5, 34)
        Me.LabelDay.Name = "LabelDay"
        Me.LabelDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelDay.Size = New System.Drawing.Size(404, 14)
        Me.LabelDay.TabIndex = 165
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInfo.ForeColor = System.Drawing.Color.Blue
        Me.LabelInfo.Location = New System.Drawing.Point(5, 8)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInfo.Size = New System.Drawing.Size(404, 25)
        Me.LabelInfo.TabIndex = 164
        '
        'LabelMesTitle
        '
        Me.LabelMesTitle.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMesTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMesTitle.ForeColor = System.Drawing.Color.Blue
        Me.LabelMesTitle.Location = New System.Drawing.Point(66, 487)
        Me.LabelMesTitle.Name = "LabelMesTitle"
        Me.LabelMesTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMesTitle.Size = New System.Drawing.Size(53, 13)
        Me.LabelMesTitle.TabIndex = 124
        Me.LabelMesTitle.Text = "計測数"
        Me.LabelMesTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelMesTitle.Visible = False
        '
        'LabelMesCnt
        '
        Me.LabelMesCnt.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMesCnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMesCnt.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMesCnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMesCnt.Location = New System.Drawing.Point(20, 501)
        Me.LabelMesCnt.Name = "LabelMesCnt"
        Me.LabelMesCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMesCnt.Size = New System.Drawing.Size(99, 19)
        Me.LabelMesCnt.TabIndex = 123
        Me.LabelMesCnt.Text = "0"
        Me.LabelMesCnt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelMesCnt.Visible = False
        '
        'LabelMsg
        '
        Me.LabelMsg.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMsg.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMsg.ForeColor = System.Drawing.Color.Blue
        Me.LabelMsg.Location = New System.Drawing.Point(124, 493)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMsg.Size = New System.Drawing.Size(101, 27)
        Me.LabelMsg.TabIndex = 94
        Me.LabelMsg.Text = "計測中"
        Me.LabelMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'SerialPort2
        '
        Me.SerialPort2.DtrEnable = True
        Me.SerialPort2.PortName = "COM2"
        Me.SerialPort2.RtsEnable = True
        '
        'SerialPort3
        '
        Me.SerialPort3.DtrEnable = True
        Me.SerialPort3.PortName = "COM3"
        Me.SerialPort3.RtsEnable = True
        '
        'SerialPort4
        '
        Me.SerialPort4.DtrEnable = True
        Me.SerialPort4.PortName = "COM4"
        Me.SerialPort4.RtsEnable = True
        '
        'SerialPort5
        '
        Me.SerialPort5.DtrEnable = True
        Me.SerialPort5.PortName = "COM5"
        Me.SerialPort5.RtsEnable = True
        '
        'SerialPort6
        '
        Me.SerialPort6.DtrEnable = True
        Me.SerialPort6.PortName = "COM6"
        Me.SerialPort6.RtsEnable = True
        '
        'SerialPort7
        '
        Me.SerialPort7.DtrEnable = True
        Me.SerialPort7.PortName = "COM7"
        Me.SerialPort7.RtsEnable = True
        '
        'SerialPort8
        '
        Me.SerialPort8.DtrEnable = True
        Me.SerialPort8.PortName = "COM8"
        Me.SerialPort8.RtsEnable = True
        '
        'PasswordProtect1
        '
        Me.PasswordProtect1.Stream = CType(resources.GetObject("PasswordProtect1.Stream"), System.IO.MemoryStream)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(598, 534)
        Me.Controls.Add(Me.StopMes)
        Me.Controls.Add(Me.StartMes)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CommandEnd)
        Me.Controls.Add(Me.FrameProgInfo)
        Me.Controls.Add(Me.LabelMesTitle)
        Me.Controls.Add(Me.LabelMesCnt)
        Me.Controls.Add(Me.LabelMsg)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SYMERA"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me._FrameInfo_0.ResumeLayout(False)
        Me._FrameInfo_0.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.FrameTrgIO.ResumeLayout(False)
        Me.FrameTrgIO.PerformLayout()
        CType(Me.ShapeIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeTrg, System.ComponentModel.ISupportInitialize).EndInit()
        Me._FrameInfo_2.ResumeLayout(False)
        Me._FrameInfo_2.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me._FrameInfo_1.ResumeLayout(False)
        Me._FrameInfo_1.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.FrameExcel.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame24.ResumeLayout(False)
        Me.Frame23.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.Frame21.ResumeLayout(False)
        Me.Frame21.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.FrameMarkDev.ResumeLayout(False)
        Me.FrameMarkDev.PerformLayout()
        Me.Frame25.ResumeLayout(False)
        Me.FrameProgInfo.ResumeLayout(False)
        CType(Me.FrameInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCont1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSpd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptClearStartPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextMove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
