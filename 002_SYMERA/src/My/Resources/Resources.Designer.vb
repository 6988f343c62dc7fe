Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SYMERA.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ' English texts, used when the program is not started with /JP (Langage = False).
        Friend ReadOnly Property str101() As String
            Get
                Return ResourceManager.GetString("str101", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str102() As String
            Get
                Return ResourceManager.GetString("str102", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str103() As String
            Get
                Return ResourceManager.GetString("str103", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str104() As String
            Get
                Return ResourceManager.GetString("str104", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str105() As String
            Get
                Return ResourceManager.GetString("str105", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str106() As String
            Get
                Return ResourceManager.GetString("str106", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str107() As String
            Get
                Return ResourceManager.GetString("str107", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str108() As String
            Get
                Return ResourceManager.GetString("str108", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str110() As String
            Get
                Return ResourceManager.GetString("str110", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str111() As String
            Get
                Return ResourceManager.GetString("str111", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str112() As String
            Get
                Return ResourceManager.GetString("str112", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str113() As String
            Get
                Return ResourceManager.GetString("str113", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str114() As String
            Get
                Return ResourceManager.GetString("str114", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str115() As String
            Get
                Return ResourceManager.GetString("str115", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str116() As String
            Get
                Return ResourceManager.GetString("str116", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str117() As String
            Get
                Return ResourceManager.GetString("str117", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str118() As String
            Get
                Return ResourceManager.GetString("str118", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str120() As String
            Get
                Return ResourceManager.GetString("str120", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str121() As String
            Get
                Return ResourceManager.GetString("str121", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str122() As String
            Get
                Return ResourceManager.GetString("str122", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str123() As String
            Get
                Return ResourceManager.GetString("str123", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str124() As String
            Get
                Return ResourceManager.GetString("str124", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str125() As String
            Get
                Return ResourceManager.GetString("str125", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str126() As String
            Get
                Return ResourceManager.GetString("str126", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str127() As String
            Get
                Return ResourceManager.GetString("str127", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str128() As String
            Get
                Return ResourceManager.GetString("str128", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str129() As String
            Get
                Return ResourceManager.GetString("str129", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str130() As String
            Get
                Return ResourceManager.GetString("str130", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str131() As String
            Get
                Return ResourceManager.GetString("str131", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str132() As String
            Get
                Return ResourceManager.GetString("str132", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str133() As String
            Get
                Return ResourceManager.GetString("str133", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str134() As String
            Get
                Return ResourceManager.GetString("str134", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str135() As String
            Get
                Return ResourceManager.GetString("str135", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str136() As String
            Get
                Return ResourceManager.GetString("str136", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str140() As String
            Get
                Return ResourceManager.GetString("str140", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str141() As String
            Get
                Return ResourceManager.GetString("str141", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str142() As String
            Get
                Return ResourceManager.GetString("str142", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str143() As String
            Get
                Return ResourceManager.GetString("str143", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str144() As String
            Get
                Return ResourceManager.GetString("str144", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str150() As String
            Get
                Return ResourceManager.GetString("str150", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str151() As String
            Get
                Return ResourceManager.GetString("str151", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str152() As String
            Get
                Return ResourceManager.GetString("str152", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str153() As String
            Get
                Return ResourceManager.GetString("str153", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str154() As String
            Get
                Return ResourceManager.GetString("str154", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str155() As String
            Get
                Return ResourceManager.GetString("str155", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str156() As String
            Get
                Return ResourceManager.GetString("str156", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str157() As String
            Get
                Return ResourceManager.GetString("str157", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str158() As String
            Get
                Return ResourceManager.GetString("str158", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str159() As String
            Get
                Return ResourceManager.GetString("str159", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str160() As String
            Get
                Return ResourceManager.GetString("str160", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str161() As String
            Get
                Return ResourceManager.GetString("str161", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str162() As String
            Get
                Return ResourceManager.GetString("str162", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str163() As String
            Get
                Return ResourceManager.GetString("str163", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str164() As String
            Get
                Return ResourceManager.GetString("str164", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str165() As String
            Get
                Return ResourceManager.GetString("str165", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str166() As String
            Get
                Return ResourceManager.GetString("str166", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str167() As String
            Get
                Return ResourceManager.GetString("str167", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str168() As String
            Get
                Return ResourceManager.GetString("str168", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str169() As String
            Get
                Return ResourceManager.GetString("str169", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str170() As String
            Get
                Return ResourceManager.GetString("str170", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str171() As String
            Get
                Return ResourceManager.GetString("str171", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str172() As String
            Get
                Return ResourceManager.GetString("str172", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str173() As String
            Get
                Return ResourceManager.GetString("str173", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str174() As String
            Get
                Return ResourceManager.GetString("str174", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str175() As String
            Get
                Return ResourceManager.GetString("str175", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str176() As String
            Get
                Return ResourceManager.GetString("str176", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str177() As String
            Get
                Return ResourceManager.GetString("str177", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str178() As String
            Get
                Return ResourceManager.GetString("str178", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str179() As String
            Get
                Return ResourceManager.GetString("str179", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str180() As String
            Get
                Return ResourceManager.GetString("str180", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str181() As String
            Get
                Return ResourceManager.GetString("str181", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str182() As String
            Get
                Return ResourceManager.GetString("str182", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str183() As String
            Get
                Return ResourceManager.GetString("str183", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str184() As String
            Get
                Return ResourceManager.GetString("str184", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str185() As String
            Get
                Return ResourceManager.GetString("str185", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str186() As String
            Get
                Return ResourceManager.GetString("str186", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str187() As String
            Get
                Return ResourceManager.GetString("str187", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str188() As String
            Get
                Return ResourceManager.GetString("str188", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str189() As String
            Get
                Return ResourceManager.GetString("str189", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str190() As String
            Get
                Return ResourceManager.GetString("str190", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str191() As String
            Get
                Return ResourceManager.GetString("str191", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str192() As String
            Get
                Return ResourceManager.GetString("str192", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str193() As String
            Get
                Return ResourceManager.GetString("str193", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str194() As String
            Get
                Return ResourceManager.GetString("str194", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str195() As String
            Get
                Return ResourceManager.GetString("str195", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str196() As String
            Get
                Return ResourceManager.GetString("str196", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str197() As String
            Get
                Return ResourceManager.GetString("str197", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str198() As String
            Get
                Return ResourceManager.GetString("str198", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str199() As String
            Get
                Return ResourceManager.GetString("str199", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str200() As String
            Get
                Return ResourceManager.GetString("str200", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str201() As String
            Get
                Return ResourceManager.GetString("str201", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str202() As String
            Get
                Return ResourceManager.GetString("str202", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str203() As String
            Get
                Return ResourceManager.GetString("str203", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str204() As String
            Get
                Return ResourceManager.GetString("str204", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str205() As String
            Get
                Return ResourceManager.GetString("str205", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str206() As String
            Get
                Return ResourceManager.GetString("str206", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str207() As String
            Get
                Return ResourceManager.GetString("str207", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str208() As String
            Get
                Return ResourceManager.GetString("str208", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str209() As String
            Get
                Return ResourceManager.GetString("str209", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str210() As String
            Get
                Return ResourceManager.GetString("str210", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str219() As String
            Get
                Return ResourceManager.GetString("str219", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str220() As String
            Get
                Return ResourceManager.GetString("str220", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str221() As String
            Get
                Return ResourceManager.GetString("str221", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str223() As String
            Get
                Return ResourceManager.GetString("str223", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str224() As String
            Get
                Return ResourceManager.GetString("str224", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str225() As String
            Get
                Return ResourceManager.GetString("str225", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str226() As String
            Get
                Return ResourceManager.GetString("str226", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str227() As String
            Get
                Return ResourceManager.GetString("str227", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str228() As String
            Get
                Return ResourceManager.GetString("str228", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str229() As String
            Get
                Return ResourceManager.GetString("str229", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str230() As String
            Get
                Return ResourceManager.GetString("str230", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str231() As String
            Get
                Return ResourceManager.GetString("str231", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str232() As String
            Get
                Return ResourceManager.GetString("str232", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str233() As String
            Get
                Return ResourceManager.GetString("str233", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str234() As String
            Get
                Return ResourceManager.GetString("str234", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str235() As String
            Get
                Return ResourceManager.GetString("str235", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str236() As String
            Get
                Return ResourceManager.GetString("str236", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str237() As String
            Get
                Return ResourceManager.GetString("str237", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str238() As String
            Get
                Return ResourceManager.GetString("str238", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str240() As String
            Get
                Return ResourceManager.GetString("str240", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str241() As String
            Get
                Return ResourceManager.GetString("str241", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str242() As String
            Get
                Return ResourceManager.GetString("str242", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str243() As String
            Get
                Return ResourceManager.GetString("str243", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str244() As String
            Get
                Return ResourceManager.GetString("str244", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str245() As String
            Get
                Return ResourceManager.GetString("str245", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str246() As String
            Get
                Return ResourceManager.GetString("str246", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str247() As String
            Get
                Return ResourceManager.GetString("str247", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str248() As String
            Get
                Return ResourceManager.GetString("str248", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str249() As String
            Get
                Return ResourceManager.GetString("str249", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str250() As String
            Get
                Return ResourceManager.GetString("str250", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str252() As String
            Get
                Return ResourceManager.GetString("str252", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str270() As String
            Get
                Return ResourceManager.GetString("str270", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str271() As String
            Get
                Return ResourceManager.GetString("str271", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str272() As String
            Get
                Return ResourceManager.GetString("str272", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str273() As String
            Get
                Return ResourceManager.GetString("str273", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str274() As String
            Get
                Return ResourceManager.GetString("str274", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str276() As String
            Get
                Return ResourceManager.GetString("str276", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str277() As String
            Get
                Return ResourceManager.GetString("str277", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str501() As String
            Get
                Return ResourceManager.GetString("str501", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str502() As String
            Get
                Return ResourceManager.GetString("str502", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str503() As String
            Get
                Return ResourceManager.GetString("str503", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str504() As String
            Get
                Return ResourceManager.GetString("str504", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str505() As String
            Get
                Return ResourceManager.GetString("str505", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str506() As String
            Get
                Return ResourceManager.GetString("str506", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str507() As String
            Get
                Return ResourceManager.GetString("str507", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str510() As String
            Get
                Return ResourceManager.GetString("str510", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str511() As String
            Get
                Return ResourceManager.GetString("str511", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str512() As String
            Get
                Return ResourceManager.GetString("str512", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str513() As String
            Get
                Return ResourceManager.GetString("str513", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str514() As String
            Get
                Return ResourceManager.GetString("str514", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str515() As String
            Get
                Return ResourceManager.GetString("str515", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str516() As String
            Get
                Return ResourceManager.GetString("str516", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str517() As String
            Get
                Return ResourceManager.GetString("str517", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str518() As String
            Get
                Return ResourceManager.GetString("str518", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str519() As String
            Get
                Return ResourceManager.GetString("str519", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str520() As String
            Get
                Return ResourceManager.GetString("str520", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str521() As String
            Get
                Return ResourceManager.GetString("str521", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str522() As String
            Get
                Return ResourceManager.GetString("str522", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str523() As String
            Get
                Return ResourceManager.GetString("str523", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str526() As String
            Get
                Return ResourceManager.GetString("str526", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str527() As String
            Get
                Return ResourceManager.GetString("str527", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str528() As String
            Get
                Return ResourceManager.GetString("str528", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str529() As String
            Get
                Return ResourceManager.GetString("str529", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str530() As String
            Get
                Return ResourceManager.GetString("str530", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str531() As String
            Get
                Return ResourceManager.GetString("str531", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str532() As String
            Get
                Return ResourceManager.GetString("str532", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str533() As String
            Get
                Return ResourceManager.GetString("str533", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str534() As String
            Get
                Return ResourceManager.GetString("str534", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str535() As String
            Get
                Return ResourceManager.GetString("str535", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str536() As String
            Get
                Return ResourceManager.GetString("str536", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str537() As String
            Get
                Return ResourceManager.GetString("str537", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str538() As String
            Get
                Return ResourceManager.GetString("str538", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str539() As String
            Get
                Return ResourceManager.GetString("str539", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str540() As String
            Get
                Return ResourceManager.GetString("str540", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str541() As String
            Get
                Return ResourceManager.GetString("str541", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str542() As String
            Get
                Return ResourceManager.GetString("str542", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str543() As String
            Get
                Return ResourceManager.GetString("str543", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str544() As String
            Get
                Return ResourceManager.GetString("str544", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str545() As String
            Get
                Return ResourceManager.GetString("str545", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str546() As String
            Get
                Return ResourceManager.GetString("str546", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str547() As String
            Get
                Return ResourceManager.GetString("str547", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str548() As String
            Get
                Return ResourceManager.GetString("str548", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str549() As String
            Get
                Return ResourceManager.GetString("str549", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str550() As String
            Get
                Return ResourceManager.GetString("str550", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str551() As String
            Get
                Return ResourceManager.GetString("str551", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str552() As String
            Get
                Return ResourceManager.GetString("str552", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str553() As String
            Get
                Return ResourceManager.GetString("str553", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str554() As String
            Get
                Return ResourceManager.GetString("str554", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str555() As String
            Get
                Return ResourceManager.GetString("str555", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str556() As String
            Get
                Return ResourceManager.GetString("str556", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str557() As String
            Get
                Return ResourceManager.GetString("str557", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str558() As String
            Get
                Return ResourceManager.GetString("str558", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str559() As String
            Get
                Return ResourceManager.GetString("str559", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str560() As String
            Get
                Return ResourceManager.GetString("str560", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str561() As String
            Get
                Return ResourceManager.GetString("str561", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str562() As String
            Get
                Return ResourceManager.GetString("str562", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str563() As String
            Get
                Return ResourceManager.GetString("str563", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str564() As String
            Get
                Return ResourceManager.GetString("str564", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str565() As String
            Get
                Return ResourceManager.GetString("str565", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str566() As String
            Get
                Return ResourceManager.GetString("str566", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str567() As String
            Get
                Return ResourceManager.GetString("str567", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str568() As String
            Get
                Return ResourceManager.GetString("str568", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str569() As String
            Get
                Return ResourceManager.GetString("str569", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str570() As String
            Get
                Return ResourceManager.GetString("str570", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str571() As String
            Get
                Return ResourceManager.GetString("str571", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str572() As String
            Get
                Return ResourceManager.GetString("str572", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str573() As String
            Get
                Return ResourceManager.GetString("str573", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str574() As String
            Get
                Return ResourceManager.GetString("str574", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str575() As String
            Get
                Return ResourceManager.GetString("str575", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str578() As String
            Get
                Return ResourceManager.GetString("str578", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str580() As String
            Get
                Return ResourceManager.GetString("str580", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str582() As String
            Get
                Return ResourceManager.GetString("str582", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str583() As String
            Get
                Return ResourceManager.GetString("str583", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str584() As String
            Get
                Return ResourceManager.GetString("str584", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str585() As String
            Get
                Return ResourceManager.GetString("str585", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str586() As String
            Get
                Return ResourceManager.GetString("str586", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str587() As String
            Get
                Return ResourceManager.GetString("str587", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str588() As String
            Get
                Return ResourceManager.GetString("str588", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str589() As String
            Get
                Return ResourceManager.GetString("str589", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str590() As String
            Get
                Return ResourceManager.GetString("str590", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str591() As String
            Get
                Return ResourceManager.GetString("str591", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str592() As String
            Get
                Return ResourceManager.GetString("str592", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str593() As String
            Get
                Return ResourceManager.GetString("str593", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str594() As String
            Get
                Return ResourceManager.GetString("str594", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str595() As String
            Get
                Return ResourceManager.GetString("str595", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str596() As String
            Get
                Return ResourceManager.GetString("str596", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str597() As String
            Get
                Return ResourceManager.GetString("str597", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str598() As String
            Get
                Return ResourceManager.GetString("str598", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str599() As String
            Get
                Return ResourceManager.GetString("str599", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str600() As String
            Get
                Return ResourceManager.GetString("str600", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str601() As String
            Get
                Return ResourceManager.GetString("str601", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str602() As String
            Get
                Return ResourceManager.GetString("str602", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str603() As String
            Get
                Return ResourceManager.GetString("str603", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str604() As String
            Get
                Return ResourceManager.GetString("str604", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str605() As String
            Get
                Return ResourceManager.GetString("str605", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str606() As String
            Get
                Return ResourceManager.GetString("str606", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str607() As String
            Get
                Return ResourceManager.GetString("str607", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str608() As String
            Get
                Return ResourceManager.GetString("str608", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str609() As String
            Get
                Return ResourceManager.GetString("str609", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str610() As String
            Get
                Return ResourceManager.GetString("str610", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str611() As String
            Get
                Return ResourceManager.GetString("str611", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str612() As String
            Get
                Return ResourceManager.GetString("str612", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str613() As String
            Get
                Return ResourceManager.GetString("str613", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str614() As String
            Get
                Return ResourceManager.GetString("str614", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str881() As String
            Get
                Return ResourceManager.GetString("str881", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1001() As String
            Get
                Return ResourceManager.GetString("str1001", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1002() As String
            Get
                Return ResourceManager.GetString("str1002", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1003() As String
            Get
                Return ResourceManager.GetString("str1003", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1004() As String
            Get
                Return ResourceManager.GetString("str1004", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1005() As String
            Get
                Return ResourceManager.GetString("str1005", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1006() As String
            Get
                Return ResourceManager.GetString("str1006", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1007() As String
            Get
                Return ResourceManager.GetString("str1007", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1008() As String
            Get
                Return ResourceManager.GetString("str1008", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1009() As String
            Get
                Return ResourceManager.GetString("str1009", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1010() As String
            Get
                Return ResourceManager.GetString("str1010", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1011() As String
            Get
                Return ResourceManager.GetString("str1011", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1012() As String
            Get
                Return ResourceManager.GetString("str1012", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1013() As String
            Get
                Return ResourceManager.GetString("str1013", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1014() As String
            Get
                Return ResourceManager.GetString("str1014", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1015() As String
            Get
                Return ResourceManager.GetString("str1015", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1016() As String
            Get
                Return ResourceManager.GetString("str1016", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1017() As String
            Get
                Return ResourceManager.GetString("str1017", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1018() As String
            Get
                Return ResourceManager.GetString("str1018", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1019() As String
            Get
                Return ResourceManager.GetString("str1019", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1020() As String
            Get
                Return ResourceManager.GetString("str1020", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1021() As String
            Get
                Return ResourceManager.GetString("str1021", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1022() As String
            Get
                Return ResourceManager.GetString("str1022", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1023() As String
            Get
                Return ResourceManager.GetString("str1023", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1024() As String
            Get
                Return ResourceManager.GetString("str1024", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1025() As String
            Get
                Return ResourceManager.GetString("str1025", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1027() As String
            Get
                Return ResourceManager.GetString("str1027", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1029() As String
            Get
                Return ResourceManager.GetString("str1029", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1030() As String
            Get
                Return ResourceManager.GetString("str1030", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1031() As String
            Get
                Return ResourceManager.GetString("str1031", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1032() As String
            Get
                Return ResourceManager.GetString("str1032", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1033() As String
            Get
                Return ResourceManager.GetString("str1033", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1034() As String
            Get
                Return ResourceManager.GetString("str1034", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1036() As String
            Get
                Return ResourceManager.GetString("str1036", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1037() As String
            Get
                Return ResourceManager.GetString("str1037", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1038() As String
            Get
                Return ResourceManager.GetString("str1038", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1039() As String
            Get
                Return ResourceManager.GetString("str1039", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1040() As String
            Get
                Return ResourceManager.GetString("str1040", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1041() As String
            Get
                Return ResourceManager.GetString("str1041", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1043() As String
            Get
                Return ResourceManager.GetString("str1043", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1044() As String
            Get
                Return ResourceManager.GetString("str1044", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1045() As String
            Get
                Return ResourceManager.GetString("str1045", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1046() As String
            Get
                Return ResourceManager.GetString("str1046", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1047() As String
            Get
                Return ResourceManager.GetString("str1047", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1048() As String
            Get
                Return ResourceManager.GetString("str1048", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1049() As String
            Get
                Return ResourceManager.GetString("str1049", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1050() As String
            Get
                Return ResourceManager.GetString("str1050", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1051() As String
            Get
                Return ResourceManager.GetString("str1051", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1052() As String
            Get
                Return ResourceManager.GetString("str1052", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1053() As String
            Get
                Return ResourceManager.GetString("str1053", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1054() As String
            Get
                Return ResourceManager.GetString("str1054", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1055() As String
            Get
                Return ResourceManager.GetString("str1055", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1056() As String
            Get
                Return ResourceManager.GetString("str1056", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1057() As String
            Get
                Return ResourceManager.GetString("str1057", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1058() As String
            Get
                Return ResourceManager.GetString("str1058", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1059() As String
            Get
                Return ResourceManager.GetString("str1059", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1060() As String
            Get
                Return ResourceManager.GetString("str1060", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1061() As String
            Get
                Return ResourceManager.GetString("str1061", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1062() As String
            Get
                Return ResourceManager.GetString("str1062", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1063() As String
            Get
                Return ResourceManager.GetString("str1063", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1064() As String
            Get
                Return ResourceManager.GetString("str1064", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1065() As String
            Get
                Return ResourceManager.GetString("str1065", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1069() As String
            Get
                Return ResourceManager.GetString("str1069", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1070() As String
            Get
                Return ResourceManager.GetString("str1070", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1071() As String
            Get
                Return ResourceManager.GetString("str1071", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1072() As String
            Get
                Return ResourceManager.GetString("str1072", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1073() As String
            Get
                Return ResourceManager.GetString("str1073", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1074() As String
            Get
                Return ResourceManager.GetString("str1074", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1075() As String
            Get
                Return ResourceManager.GetString("str1075", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1076() As String
            Get
                Return ResourceManager.GetString("str1076", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1077() As String
            Get
                Return ResourceManager.GetString("str1077", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1078() As String
            Get
                Return ResourceManager.GetString("str1078", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1079() As String
            Get
                Return ResourceManager.GetString("str1079", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1082() As String
            Get
                Return ResourceManager.GetString("str1082", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1083() As String
            Get
                Return ResourceManager.GetString("str1083", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1084() As String
            Get
                Return ResourceManager.GetString("str1084", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1085() As String
            Get
                Return ResourceManager.GetString("str1085", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1086() As String
            Get
                Return ResourceManager.GetString("str1086", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1087() As String
            Get
                Return ResourceManager.GetString("str1087", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1088() As String
            Get
                Return ResourceManager.GetString("str1088", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1089() As String
            Get
                Return ResourceManager.GetString("str1089", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1090() As String
            Get
                Return ResourceManager.GetString("str1090", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1091() As String
            Get
                Return ResourceManager.GetString("str1091", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1092() As String
            Get
                Return ResourceManager.GetString("str1092", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1093() As String
            Get
                Return ResourceManager.GetString("str1093", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1094() As String
            Get
                Return ResourceManager.GetString("str1094", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1095() As String
            Get
                Return ResourceManager.GetString("str1095", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1096() As String
            Get
                Return ResourceManager.GetString("str1096", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1097() As String
            Get
                Return ResourceManager.GetString("str1097", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1098() As String
            Get
                Return ResourceManager.GetString("str1098", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1099() As String
            Get
                Return ResourceManager.GetString("str1099", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1100() As String
            Get
                Return ResourceManager.GetString("str1100", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1102() As String
            Get
                Return ResourceManager.GetString("str1102", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1106() As String
            Get
                Return ResourceManager.GetString("str1106", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1107() As String
            Get
                Return ResourceManager.GetString("str1107", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1108() As String
            Get
                Return ResourceManager.GetString("str1108", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1109() As String
            Get
                Return ResourceManager.GetString("str1109", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1110() As String
            Get
                Return ResourceManager.GetString("str1110", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1111() As String
            Get
                Return ResourceManager.GetString("str1111", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1112() As String
            Get
                Return ResourceManager.GetString("str1112", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1113() As String
            Get
                Return ResourceManager.GetString("str1113", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property str1115() As String
            Get
                Return ResourceManager.GetString("str1115", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
