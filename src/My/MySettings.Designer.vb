Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.11.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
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
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BsNameUse() As Boolean
            Get
                Return CType(Me("BsNameUse"),Boolean)
            End Get
            Set
                Me("BsNameUse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ByEntry_Maximize() As Boolean
            Get
                Return CType(Me("ByEntry_Maximize"),Boolean)
            End Get
            Set
                Me("ByEntry_Maximize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ByEntry_ControlsSize() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ByEntry_ControlsSize"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ByEntry_ControlsSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EMRByEntry_ControlsSize() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("EMRByEntry_ControlsSize"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("EMRByEntry_ControlsSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseBlink() As Boolean
            Get
                Return CType(Me("UseBlink"),Boolean)
            End Get
            Set
                Me("UseBlink") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property EMRByEntry_SeachDays() As Integer
            Get
                Return CType(Me("EMRByEntry_SeachDays"),Integer)
            End Get
            Set
                Me("EMRByEntry_SeachDays") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NotSelf() As Boolean
            Get
                Return CType(Me("NotSelf"),Boolean)
            End Get
            Set
                Me("NotSelf") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EMRByEntry_AutoPickupCheck() As Boolean
            Get
                Return CType(Me("EMRByEntry_AutoPickupCheck"),Boolean)
            End Get
            Set
                Me("EMRByEntry_AutoPickupCheck") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property EMRByEntry_BaseTab() As Integer
            Get
                Return CType(Me("EMRByEntry_BaseTab"),Integer)
            End Get
            Set
                Me("EMRByEntry_BaseTab") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EMRByEntry_DCAuth() As Boolean
            Get
                Return CType(Me("EMRByEntry_DCAuth"),Boolean)
            End Get
            Set
                Me("EMRByEntry_DCAuth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EMRByEntry_TabMainSetting() As String
            Get
                Return CType(Me("EMRByEntry_TabMainSetting"),String)
            End Get
            Set
                Me("EMRByEntry_TabMainSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ByEntry_TabMainSetting() As String
            Get
                Return CType(Me("ByEntry_TabMainSetting"),String)
            End Get
            Set
                Me("ByEntry_TabMainSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property HistorySet() As Integer
            Get
                Return CType(Me("HistorySet"),Integer)
            End Get
            Set
                Me("HistorySet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property pnlMemosSize() As String
            Get
                Return CType(Me("pnlMemosSize"),String)
            End Get
            Set
                Me("pnlMemosSize") = value
            End Set
        End Property
    End Class
End Namespace
