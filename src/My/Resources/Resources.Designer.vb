Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CDWSample.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property str100() As String
            Get
                Return ResourceManager.GetString("str100", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str10000() As String
            Get
                Return ResourceManager.GetString("str10000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to CLOSE.
        '''</summary>
        Friend ReadOnly Property str10001() As String
            Get
                Return ResourceManager.GetString("str10001", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device is already closed.
        '''</summary>
        Friend ReadOnly Property str20001() As String
            Get
                Return ResourceManager.GetString("str20001", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device is already claimed.
        '''</summary>
        Friend ReadOnly Property str20002() As String
            Get
                Return ResourceManager.GetString("str20002", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device is not claimed.
        '''</summary>
        Friend ReadOnly Property str20003() As String
            Get
                Return ResourceManager.GetString("str20003", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Service does not exist.
        '''</summary>
        Friend ReadOnly Property str20004() As String
            Get
                Return ResourceManager.GetString("str20004", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device is disabled.
        '''</summary>
        Friend ReadOnly Property str20005() As String
            Get
                Return ResourceManager.GetString("str20005", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Illegal method call.
        '''</summary>
        Friend ReadOnly Property str20006() As String
            Get
                Return ResourceManager.GetString("str20006", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Hardware is not connected.
        '''</summary>
        Friend ReadOnly Property str20007() As String
            Get
                Return ResourceManager.GetString("str20007", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device is currently off-line.
        '''</summary>
        Friend ReadOnly Property str20008() As String
            Get
                Return ResourceManager.GetString("str20008", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device does not exist.
        '''</summary>
        Friend ReadOnly Property str20009() As String
            Get
                Return ResourceManager.GetString("str20009", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Device already exists.
        '''</summary>
        Friend ReadOnly Property str20010() As String
            Get
                Return ResourceManager.GetString("str20010", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Undefined error.
        '''</summary>
        Friend ReadOnly Property str20011() As String
            Get
                Return ResourceManager.GetString("str20011", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Processing is taking much time.
        '''</summary>
        Friend ReadOnly Property str20012() As String
            Get
                Return ResourceManager.GetString("str20012", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Processing.
        '''</summary>
        Friend ReadOnly Property str20013() As String
            Get
                Return ResourceManager.GetString("str20013", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Extended error.
        '''</summary>
        Friend ReadOnly Property str20014() As String
            Get
                Return ResourceManager.GetString("str20014", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Version Information.
        '''</summary>
        Friend ReadOnly Property str20101() As String
            Get
                Return ResourceManager.GetString("str20101", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str20102() As String
            Get
                Return ResourceManager.GetString("str20102", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str20103() As String
            Get
                Return ResourceManager.GetString("str20103", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str20104() As String
            Get
                Return ResourceManager.GetString("str20104", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cash Drawer 1.
        '''</summary>
        Friend ReadOnly Property str20105() As String
            Get
                Return ResourceManager.GetString("str20105", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cash Drawer 2.
        '''</summary>
        Friend ReadOnly Property str20106() As String
            Get
                Return ResourceManager.GetString("str20106", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Return Value.
        '''</summary>
        Friend ReadOnly Property str20201() As String
            Get
                Return ResourceManager.GetString("str20201", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Result Code.
        '''</summary>
        Friend ReadOnly Property str20202() As String
            Get
                Return ResourceManager.GetString("str20202", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 0000 : Success.
        '''</summary>
        Friend ReadOnly Property str20203() As String
            Get
                Return ResourceManager.GetString("str20203", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 0001 : Error.
        '''</summary>
        Friend ReadOnly Property str20204() As String
            Get
                Return ResourceManager.GetString("str20204", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Other Code.
        '''</summary>
        Friend ReadOnly Property str20205() As String
            Get
                Return ResourceManager.GetString("str20205", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str20206() As String
            Get
                Return ResourceManager.GetString("str20206", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Explanation.
        '''</summary>
        Friend ReadOnly Property str20207() As String
            Get
                Return ResourceManager.GetString("str20207", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cash Drawer.
        '''</summary>
        Friend ReadOnly Property str20208() As String
            Get
                Return ResourceManager.GetString("str20208", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Failure.
        '''</summary>
        Friend ReadOnly Property str20210() As String
            Get
                Return ResourceManager.GetString("str20210", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property str30000() As String
            Get
                Return ResourceManager.GetString("str30000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 1.Busy State.
        '''</summary>
        Friend ReadOnly Property str30001() As String
            Get
                Return ResourceManager.GetString("str30001", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 1.OpenDrawer Success.
        '''</summary>
        Friend ReadOnly Property str30002() As String
            Get
                Return ResourceManager.GetString("str30002", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set DrawerOpened = TRUE.
        '''</summary>
        Friend ReadOnly Property str30003() As String
            Get
                Return ResourceManager.GetString("str30003", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set DrawerOpened = FALSE.
        '''</summary>
        Friend ReadOnly Property str30004() As String
            Get
                Return ResourceManager.GetString("str30004", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ECASH I/F driver open failure.
        '''</summary>
        Friend ReadOnly Property str30005() As String
            Get
                Return ResourceManager.GetString("str30005", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to System failure on ECASH control server.
        '''</summary>
        Friend ReadOnly Property str30006() As String
            Get
                Return ResourceManager.GetString("str30006", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Failure on ECASH control server.
        '''</summary>
        Friend ReadOnly Property str30007() As String
            Get
                Return ResourceManager.GetString("str30007", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 1.OpenDrawer Failure.
        '''</summary>
        Friend ReadOnly Property str30008() As String
            Get
                Return ResourceManager.GetString("str30008", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set Drawer = load.
        '''</summary>
        Friend ReadOnly Property str30009() As String
            Get
                Return ResourceManager.GetString("str30009", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
