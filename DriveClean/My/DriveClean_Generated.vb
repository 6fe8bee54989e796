' Holds the program's per-user stored options as typed properties over the string-keyed store of
' ApplicationSettingsBase: five product key parts, a key-validity flag, a pass count, two drive
' lists, shutdown and startup choices, and first-run, show-next-time, debug and trial flags. All
' access goes through one shared synchronized instance returned by Default, which My.Settings
' forwards to. In a WindowsForms build, the first read of Default also hooks application shutdown
' so the values are saved on exit when SaveMySettingsOnExit is set. Each property reads and writes
' the store entry whose key is its own name, casting the result to the declared type.
Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized wraps the single instance so that reads and writes from several threads are
        ''' serialized; the field is shared and set when the class is first used, so it is the same
        ''' object that Default and My.Settings hand out.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        ''' <summary>
        ''' Records whether the shutdown handler has been attached, so Default attaches it just once
        ''' per run.
        ''' </summary>
        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' Lock object used only to guard the check-and-set of addedHandler.
        ''' </summary>
        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Runs as the Shutdown handler; values changed during the session are written out here
            ' only when the application's save-on-exit option is on, otherwise they are lost on
            ' exit unless Save was called elsewhere.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
                   ' Double-checked locking: the outer test skips the lock on every call after the
                   ' first, and the inner test stops two threads that both passed the outer test
                   ' from attaching the handler twice, which would make shutdown save twice.
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                ' Set only after AddHandler has run, inside the lock, so later
                                ' callers see the handler as attached.
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        ''' <summary>
        ''' User scope means each Windows user gets a separate stored value that the setter may
        ''' change; the empty default means the first read returns an empty string until a key part
        ''' is saved.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProductKey1() As String
            Get
                ' The indexer key must match the property name exactly; renaming one without the
                ' other makes the lookup fail at run time.
                Return CType(Me("ProductKey1"),String)
            End Get
            Set
                Me("ProductKey1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProductKey2() As String
            Get
                Return CType(Me("ProductKey2"),String)
            End Get
            Set
                Me("ProductKey2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProductKey3() As String
            Get
                Return CType(Me("ProductKey3"),String)
            End Get
            Set
                Me("ProductKey3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProductKey4() As String
            Get
                Return CType(Me("ProductKey4"),String)
            End Get
            Set
                Me("ProductKey4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ProductKey5() As String
            Get
                Return CType(Me("ProductKey5"),String)
            End Get
            Set
                Me("ProductKey5") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text with the default "False", not as a Boolean, so callers read it as a
        ''' string and any check of its value is a text comparison.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ProductkeyValide() As String
            Get
                Return CType(Me("ProductkeyValide"),String)
            End Get
            Set
                Me("ProductkeyValide") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to 1, so a user with no saved value gets one pass; nothing here bounds the
        ''' value, so zero or negative numbers are stored as given.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumberOfPasses() As Integer
            Get
                Return CType(Me("NumberOfPasses"),Integer)
            End Get
            Set
                Me("NumberOfPasses") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both drive lists are kept as one string each; how several drives are packed into it is
        ''' decided by the callers, not here.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ListOfSelectedDrives() As String
            Get
                Return CType(Me("ListOfSelectedDrives"),String)
            End Get
            Set
                Me("ListOfSelectedDrives") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ListOfDrives() As String
            Get
                Return CType(Me("ListOfDrives"),String)
            End Get
            Set
                Me("ListOfDrives") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DebugMode() As Boolean
            Get
                Return CType(Me("DebugMode"),Boolean)
            End Get
            Set
                Me("DebugMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TurnOnShutDown() As Boolean
            Get
                Return CType(Me("TurnOnShutDown"),Boolean)
            End Get
            Set
                Me("TurnOnShutDown") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Empty by default, so code reading the shutdown type must handle an empty string when
        ''' TurnOnShutDown has never been configured.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ShutDownType() As String
            Get
                Return CType(Me("ShutDownType"),String)
            End Get
            Set
                Me("ShutDownType") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to 0; the unit of the wait is not fixed here and is decided by the code that
        ''' uses it.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ShutDownWaitTime() As Integer
            Get
                Return CType(Me("ShutDownWaitTime"),Integer)
            End Get
            Set
                Me("ShutDownWaitTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property startup() As Boolean
            Get
                Return CType(Me("startup"),Boolean)
            End Get
            Set
                Me("startup") = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only Boolean here that defaults to True, so a user with no saved value reads True
        ''' until code sets it to False and saves.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RunFirst() As Boolean
            Get
                Return CType(Me("RunFirst"),Boolean)
            End Get
            Set
                Me("RunFirst") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowNextTime() As Boolean
            Get
                Return CType(Me("ShowNextTime"),Boolean)
            End Get
            Set
                Me("ShowNextTime") = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to False; like every value here, a change survives a restart only after Save
        ''' runs, either called directly or through the shutdown handler.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TrialMode() As Boolean
            Get
                Return CType(Me("TrialMode"),Boolean)
            End Get
            Set
                Me("TrialMode") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    ''' <summary>
    ''' HideModuleName lets callers write My.Settings instead of My.MySettingsProperty.Settings.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DriveClean.My.MySettings
            Get
                ' Goes through Default rather than the field, so the shutdown auto-save hook is
                ' attached on first use.
                Return Global.DriveClean.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
