Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings 自動保存機能"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intFormTop() As Integer
            Get
                Return CType(Me("intFormTop"),Integer)
            End Get
            Set
                Me("intFormTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intFormLeft() As Integer
            Get
                Return CType(Me("intFormLeft"),Integer)
            End Get
            Set
                Me("intFormLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property blnViewNotifyIcon() As Boolean
            Get
                Return CType(Me("blnViewNotifyIcon"),Boolean)
            End Get
            Set
                Me("blnViewNotifyIcon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnViewTopMost() As Boolean
            Get
                Return CType(Me("blnViewTopMost"),Boolean)
            End Get
            Set
                Me("blnViewTopMost") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnViewHideMinimized() As Boolean
            Get
                Return CType(Me("blnViewHideMinimized"),Boolean)
            End Get
            Set
                Me("blnViewHideMinimized") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPopServer() As String
            Get
                Return CType(Me("strPopServer"),String)
            End Get
            Set
                Me("strPopServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("110")>  _
        Public Property intPopPort() As Integer
            Get
                Return CType(Me("intPopPort"),Integer)
            End Get
            Set
                Me("intPopPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPopAccount() As String
            Get
                Return CType(Me("strPopAccount"),String)
            End Get
            Set
                Me("strPopAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPopPassword() As String
            Get
                Return CType(Me("strPopPassword"),String)
            End Get
            Set
                Me("strPopPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
        Public Property intReceiveInterval() As Integer
            Get
                Return CType(Me("intReceiveInterval"),Integer)
            End Get
            Set
                Me("intReceiveInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property blnReceiveRemain() As Boolean
            Get
                Return CType(Me("blnReceiveRemain"),Boolean)
            End Get
            Set
                Me("blnReceiveRemain") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnReceiveRemainDays() As Boolean
            Get
                Return CType(Me("blnReceiveRemainDays"),Boolean)
            End Get
            Set
                Me("blnReceiveRemainDays") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
        Public Property intReceiveRemainDays() As Integer
            Get
                Return CType(Me("intReceiveRemainDays"),Integer)
            End Get
            Set
                Me("intReceiveRemainDays") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSmtpServer() As String
            Get
                Return CType(Me("strSmtpServer"),String)
            End Get
            Set
                Me("strSmtpServer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("587")>  _
        Public Property intSmtpPort() As Integer
            Get
                Return CType(Me("intSmtpPort"),Integer)
            End Get
            Set
                Me("intSmtpPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSendFrom() As String
            Get
                Return CType(Me("strSendFrom"),String)
            End Get
            Set
                Me("strSendFrom") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSendTitle() As String
            Get
                Return CType(Me("strSendTitle"),String)
            End Get
            Set
                Me("strSendTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSendSign() As String
            Get
                Return CType(Me("strSendSign"),String)
            End Get
            Set
                Me("strSendSign") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property blnAttachedLimitSizeAll() As Boolean
            Get
                Return CType(Me("blnAttachedLimitSizeAll"),Boolean)
            End Get
            Set
                Me("blnAttachedLimitSizeAll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnAttachedLimitSize() As Boolean
            Get
                Return CType(Me("blnAttachedLimitSize"),Boolean)
            End Get
            Set
                Me("blnAttachedLimitSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property intAttachedLimitSizeAll() As Integer
            Get
                Return CType(Me("intAttachedLimitSizeAll"),Integer)
            End Get
            Set
                Me("intAttachedLimitSizeAll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property intAttachedLimitSize() As Integer
            Get
                Return CType(Me("intAttachedLimitSize"),Integer)
            End Get
            Set
                Me("intAttachedLimitSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property intAttachedLimitCount() As Integer
            Get
                Return CType(Me("intAttachedLimitCount"),Integer)
            End Get
            Set
                Me("intAttachedLimitCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property enmAttachedLimitOverEvent() As Integer
            Get
                Return CType(Me("enmAttachedLimitOverEvent"),Integer)
            End Get
            Set
                Me("enmAttachedLimitOverEvent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnAttachedCompact() As Boolean
            Get
                Return CType(Me("blnAttachedCompact"),Boolean)
            End Get
            Set
                Me("blnAttachedCompact") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property enmAttachedCompactCondition() As Integer
            Get
                Return CType(Me("enmAttachedCompactCondition"),Integer)
            End Get
            Set
                Me("enmAttachedCompactCondition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSearchFolder() As String
            Get
                Return CType(Me("strSearchFolder"),String)
            End Get
            Set
                Me("strSearchFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnAllowListEnabled() As Boolean
            Get
                Return CType(Me("blnAllowListEnabled"),Boolean)
            End Get
            Set
                Me("blnAllowListEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strAllowList() As String
            Get
                Return CType(Me("strAllowList"),String)
            End Get
            Set
                Me("strAllowList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnRegistStartup() As Boolean
            Get
                Return CType(Me("blnRegistStartup"),Boolean)
            End Get
            Set
                Me("blnRegistStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnStartByLaunch() As Boolean
            Get
                Return CType(Me("blnStartByLaunch"),Boolean)
            End Get
            Set
                Me("blnStartByLaunch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnChangeSettingsByMail() As Boolean
            Get
                Return CType(Me("blnChangeSettingsByMail"),Boolean)
            End Get
            Set
                Me("blnChangeSettingsByMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnSendSettingsByMail() As Boolean
            Get
                Return CType(Me("blnSendSettingsByMail"),Boolean)
            End Get
            Set
                Me("blnSendSettingsByMail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnAbortPassword() As Boolean
            Get
                Return CType(Me("blnAbortPassword"),Boolean)
            End Get
            Set
                Me("blnAbortPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strAbortPassword() As String
            Get
                Return CType(Me("strAbortPassword"),String)
            End Get
            Set
                Me("strAbortPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnReceiveDeleteCompleteItem() As Boolean
            Get
                Return CType(Me("blnReceiveDeleteCompleteItem"),Boolean)
            End Get
            Set
                Me("blnReceiveDeleteCompleteItem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnReceiveSizeMax() As Boolean
            Get
                Return CType(Me("blnReceiveSizeMax"),Boolean)
            End Get
            Set
                Me("blnReceiveSizeMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1024")>  _
        Public Property intReceiveSizeMax() As Integer
            Get
                Return CType(Me("intReceiveSizeMax"),Integer)
            End Get
            Set
                Me("intReceiveSizeMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPastItems() As String
            Get
                Return CType(Me("strPastItems"),String)
            End Get
            Set
                Me("strPastItems") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnSearchFolderDeleteOverlap() As Boolean
            Get
                Return CType(Me("blnSearchFolderDeleteOverlap"),Boolean)
            End Get
            Set
                Me("blnSearchFolderDeleteOverlap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnAllowListDeleteOverlap() As Boolean
            Get
                Return CType(Me("blnAllowListDeleteOverlap"),Boolean)
            End Get
            Set
                Me("blnAllowListDeleteOverlap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnSaveLog() As Boolean
            Get
                Return CType(Me("blnSaveLog"),Boolean)
            End Get
            Set
                Me("blnSaveLog") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strLogDir() As String
            Get
                Return CType(Me("strLogDir"),String)
            End Get
            Set
                Me("strLogDir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intWindowState() As Integer
            Get
                Return CType(Me("intWindowState"),Integer)
            End Get
            Set
                Me("intWindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnLaunchMinimized() As Boolean
            Get
                Return CType(Me("blnLaunchMinimized"),Boolean)
            End Get
            Set
                Me("blnLaunchMinimized") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property intAttachedLimitOverSeparateCount() As Integer
            Get
                Return CType(Me("intAttachedLimitOverSeparateCount"),Integer)
            End Get
            Set
                Me("intAttachedLimitOverSeparateCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property blnAttachedLimitOverListCount() As Boolean
            Get
                Return CType(Me("blnAttachedLimitOverListCount"),Boolean)
            End Get
            Set
                Me("blnAttachedLimitOverListCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property lngAttachedLimitOverListCount() As Long
            Get
                Return CType(Me("lngAttachedLimitOverListCount"),Long)
            End Get
            Set
                Me("lngAttachedLimitOverListCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strMailDir() As String
            Get
                Return CType(Me("strMailDir"),String)
            End Get
            Set
                Me("strMailDir") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strDeleteItems() As String
            Get
                Return CType(Me("strDeleteItems"),String)
            End Get
            Set
                Me("strDeleteItems") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.FTMail.My.MySettings
            Get
                Return Global.FTMail.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
