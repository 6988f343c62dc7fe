' SYMERA's tests begin behind the licence check, which refuses here: Start does what
' MainForm_Load does after Check_Protect, through the form's own routines.
Imports System.Reflection
Imports SYMERA

Friend Module Sym
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public

    ' Calls a routine of the program by name (private ones too).
    Public Function CallOn(ByVal Obj As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim t As Type = If(TypeOf Obj Is Type, DirectCast(Obj, Type), Obj.GetType())
        Return t.GetMethod(Name, Flags).Invoke(If(TypeOf Obj Is Type, Nothing, Obj), Args)
    End Function

    Public Sub SetField(ByVal Obj As Object, ByVal Name As String, ByVal Value As Object)
        Obj.GetType().GetField(Name, Flags).SetValue(Obj, Value)
    End Sub

    Public ReadOnly Property Main() As MainForm
        Get
            Return Global.SYMERA.My.MyProject.Forms.MainForm
        End Get
    End Property

    Public Function Start(Optional ByVal Japanese As Boolean = False) As MainForm
        Global.SYMERA.My.MyProject.Forms.MainForm = Nothing
        Dim f As MainForm = Main
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f, "MainForm_Load"), EventHandler)
        ' A new process starts with new tables.
        DeviceList = New DeviceListClass : EnvController = New EnvControllerClass
        EnvKeisoku = New EnvKeisokuClass : EnvSeigyo = New EnvSeigyoClass
        GraphicAxisCtl = New GraphicAxisCtlClass
        Array.Clear(SGobj, 0, SGobj.Length)
        For Each flags As Boolean() In {SGForm, RSTerm, GPTerm, USBTerm}
            Array.Clear(flags, 0, flags.Length)
        Next
        Mes_Mode = 0 : Mes_Cnt = 0 : OutputFormat = 0 : OutputFile = Nothing
        Langage = Japanese
        SHOT3xxBioFlg = True
        ProtectFlg = True
        If Not Japanese Then CallOn(f, "Set_Langage")
        SetField(f, "_tabPageManager", New TabPageManager(f.SSTab1))
        f.StartMes.Visible = False
        f.StopMes.Visible = False
        f.SSTab1.SelectedIndex = 0
        f.ComboFuncMain.SelectedIndex = 0
        USB_Success_Flg = False
        MainForm_hWnd = f.Handle.ToInt32()
        USBReadWait = 20
        For i As Integer = 0 To 3
            f.ListView1.Columns.Add("", 100)
        Next
        f.ListView1.SmallImageList = f.ImageList1
        Init_Data()
        Init_Comm_Data()
        KeisokuType = 0
        For i As Integer = 0 To 4
            f.ListViewUse.Columns.Add("", "", 80)
        Next
        Dim sorter As New MainForm.ListViewItemComparer()
        sorter.ColumnModes = New MainForm.ListViewItemComparer.ComparerMode() {MainForm.ListViewItemComparer.ComparerMode.String, MainForm.ListViewItemComparer.ComparerMode.Integer}
        SetField(f, "listViewItemSorter", sorter)
        f.ListViewUse.ListViewItemSorter = sorter
        CallOn(f, "Init_Info")
        f.OptionForm(OutputFormat).Checked = True
        f.TextFile.Text = OutputFile
        SetField(f, "Sv_ExePosition", 2S)
        CallOn(f, "Load_ProcData")
        Mes_MarkLink = False
        If Mes_Mode <> 1 And Mes_Mode <> 2 Then Mes_Mode = 1
        f.ComboFunc.SelectedIndex = If(Mes_Mode = 2, 2, 0)
        If Mes_Cnt < 1 Then Mes_Cnt = 1
        CallOn(f, "Set_MesCnt")
        f.StopMes.Enabled = False
        f.StartMes.Enabled = True
        CallOn(f, "Stop_Operation", True, True)
        InitPlan()
        Excel_Close = False : Excel_CloseMsg = True
        Text_SEPARATOR = "," : Text_SpaceNum = 15
        ExcelDisplayMode = 0 : Time_Write = False
        Return_Org = True : Auto_Test = False
        EMSFile = "SYMERA.sgs"
        EMSCurPath = IO.Path.Combine(IO.Path.GetTempPath(), EMSFile)
        SGDFile = "*.sgv"
        SGDCurPath = IO.Path.Combine(IO.Path.GetTempPath(), SGDFile)
        TerminalEndFlg = True
        HighSpeedFlg = False
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
