' Declares the control fields for one part of the main window: the settings widgets that the
' labels tie to Excel preprocessing and marking, the tab control that hosts them, image lists, a
' timer, status labels and VB6-style control arrays. Each field is WithEvents, so event procedures
' elsewhere in the partial class can bind to it with Handles clauses. Nothing here creates or
' positions a control, so each field stays Nothing until it is assigned. Option Strict Off allows
' late binding and implicit narrowing in this part of the class.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports SYMERA.SGIncludeFile
Imports SYMERA.CTL_Initialize
Imports SYMERA.sgSub
Imports SYMERA.CTL_Move
Imports SYMERA.logFile
Imports SYMERA.errFile
Imports SYMERA.CamAF
Imports SYMERA.Excel

Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    Public WithEvents Frame24 As System.Windows.Forms.GroupBox
    Public WithEvents CmbFGridT As System.Windows.Forms.ComboBox
    Public WithEvents Frame23 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The index suffixes here are only part of the names, and nothing in these declarations places
    ''' these two buttons in the OptClearStartPos array below.
    ''' </summary>
    Public WithEvents _OptClearStartPos_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptClearStartPos_0 As System.Windows.Forms.RadioButton
    Public WithEvents ChkDispErrMsg As System.Windows.Forms.CheckBox   'エラー表示
    Public WithEvents ChkInstStartMsg As System.Windows.Forms.CheckBox   'メッセージ表示 
    Public WithEvents ChkReturnStartPos As System.Windows.Forms.CheckBox   'サンプル開始位置復帰
    Public WithEvents ChkMultiSheet As System.Windows.Forms.CheckBox   'シート枚数カウント
    Public WithEvents CmdInstFileRef As System.Windows.Forms.Button  '参照
    Public WithEvents TxtInstFile As System.Windows.Forms.TextBox
    Public WithEvents LblClearStartPos As System.Windows.Forms.Label   'ｽﾀｰﾄ位置クリア
    Public WithEvents Frame22 As System.Windows.Forms.GroupBox
    Public WithEvents TxtComment As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label     'エクセル前処理用：コメント行
    Public WithEvents Frame21 As System.Windows.Forms.GroupBox    'エクセル前処理用：マーキング装置
    Public WithEvents CmbDevList As System.Windows.Forms.ComboBox
    Public WithEvents CmdDevSet As System.Windows.Forms.Button  '設定
    Public WithEvents Frame20 As System.Windows.Forms.GroupBox    'マーキングのON・OFF設定
    Public WithEvents CmbMarkDev As System.Windows.Forms.ComboBox    'マーキング装置
    Public WithEvents TxtMark As System.Windows.Forms.TextBox      'マーキングあり
    Public WithEvents TxtNoMark As System.Windows.Forms.TextBox      'マーキングなし
    Public WithEvents LblMarkDev As System.Windows.Forms.Label     '変更できません
    Public WithEvents Label26 As System.Windows.Forms.Label     'マーキングなし
    Public WithEvents Label25 As System.Windows.Forms.Label     'マーキングあり
    Public WithEvents FrameMarkDev As System.Windows.Forms.GroupBox    'マーキング方法
    Public WithEvents CmbMeasType As System.Windows.Forms.ComboBox
    Public WithEvents Frame25 As System.Windows.Forms.GroupBox
    Public WithEvents FrameExcel As System.Windows.Forms.Panel
    ''' <summary>
    ''' _SSTab1_TabPage2 is a plain TabPage field and appears only after it is added to a
    ''' TabControl's TabPages collection.
    ''' </summary>
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents CommandEnd As System.Windows.Forms.Button
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Timer2 is a Windows Forms timer, so its Tick event runs on the UI thread and can update
    ''' these controls directly. It raises no Tick until it is enabled or started.
    ''' </summary>
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents LabelDay As System.Windows.Forms.Label
    Public WithEvents LabelInfo As System.Windows.Forms.Label
    Public WithEvents FrameProgInfo As System.Windows.Forms.GroupBox
    Public WithEvents LabelMesTitle As System.Windows.Forms.Label
    Public WithEvents LabelMesCnt As System.Windows.Forms.Label
    Public WithEvents LabelMsg As System.Windows.Forms.Label
    ''' <summary>
    ''' Each compatibility array groups several controls under one indexed field, so one event
    ''' procedure serves every member and uses the array's GetIndex to find which member fired.
    ''' </summary>
    Public WithEvents FrameInfo As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LabelCont1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LabelIO As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LabelMove As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LabelPitch As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LabelSpd As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents OptClearStartPos As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents OptSave As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents OptionForm As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    ''' <summary>
    ''' Handlers shared by a whole text-box array read the sender's index to tell which box changed.
    ''' </summary>
    Public WithEvents TextMove As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextPitch As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextSpeed As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
