Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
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
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:3773/soap/IIPSVariableManager")>  _
        Public Property FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice() As String
            Get
                Return CType(Me("FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice"),String)
            End Get
            Set
                Me("FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:3773/soap/IIPSSOAPServer")>  _
        Public Property FritzFonCtl_IIPSSOAPServerservice_IIPSSOAPServerservice() As String
            Get
                Return CType(Me("FritzFonCtl_IIPSSOAPServerservice_IIPSSOAPServerservice"),String)
            End Get
            Set
                Me("FritzFonCtl_IIPSSOAPServerservice_IIPSSOAPServerservice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Anrufliste")>  _
        Public Property vb_path() As String
            Get
                Return CType(Me("vb_path"),String)
            End Get
            Set
                Me("vb_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11001")>  _
        Public Property id_count_new() As UShort
            Get
                Return CType(Me("id_count_new"),UShort)
            End Get
            Set
                Me("id_count_new") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11002")>  _
        Public Property id_index() As UShort
            Get
                Return CType(Me("id_index"),UShort)
            End Get
            Set
                Me("id_index") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11003")>  _
        Public Property id_ab_msg() As UShort
            Get
                Return CType(Me("id_ab_msg"),UShort)
            End Get
            Set
                Me("id_ab_msg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11004")>  _
        Public Property id_ab_date() As UShort
            Get
                Return CType(Me("id_ab_date"),UShort)
            End Get
            Set
                Me("id_ab_date") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11005")>  _
        Public Property id_ab_number() As UShort
            Get
                Return CType(Me("id_ab_number"),UShort)
            End Get
            Set
                Me("id_ab_number") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11006")>  _
        Public Property id_date() As UShort
            Get
                Return CType(Me("id_date"),UShort)
            End Get
            Set
                Me("id_date") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11007")>  _
        Public Property id_number() As UShort
            Get
                Return CType(Me("id_number"),UShort)
            End Get
            Set
                Me("id_number") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11008")>  _
        Public Property id_path() As UShort
            Get
                Return CType(Me("id_path"),UShort)
            End Get
            Set
                Me("id_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11009")>  _
        Public Property id_count() As UShort
            Get
                Return CType(Me("id_count"),UShort)
            End Get
            Set
                Me("id_count") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11010")>  _
        Public Property id_list() As UShort
            Get
                Return CType(Me("id_list"),UShort)
            End Get
            Set
                Me("id_list") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11011")>  _
        Public Property id_idx_read() As UShort
            Get
                Return CType(Me("id_idx_read"),UShort)
            End Get
            Set
                Me("id_idx_read") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11012")>  _
        Public Property id_idx_del() As UShort
            Get
                Return CType(Me("id_idx_del"),UShort)
            End Get
            Set
                Me("id_idx_del") = value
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
        Friend ReadOnly Property Settings() As Global.FritzFonCtl.My.MySettings
            Get
                Return Global.FritzFonCtl.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
