Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ApplicationFirstStart() As Boolean
            Get
                Return CType(Me("ApplicationFirstStart"), Boolean)
            End Get
            Set
                Me("ApplicationFirstStart") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoLogin() As Boolean
            Get
                Return CType(Me("AutoLogin"), Boolean)
            End Get
            Set
                Me("AutoLogin") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property AutoLoginPassword() As String
            Get
                Return CType(Me("AutoLoginPassword"), String)
            End Get
            Set
                Me("AutoLoginPassword") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property AutoLoginUserName() As String
            Get
                Return CType(Me("AutoLoginUserName"), String)
            End Get
            Set
                Me("AutoLoginUserName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property AutoShowTreeDeepth() As Integer
            Get
                Return CType(Me("AutoShowTreeDeepth"), Integer)
            End Get
            Set
                Me("AutoShowTreeDeepth") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DatabaseSourceCloudPath() As String
            Get
                Return CType(Me("DatabaseSourceCloudPath"), String)
            End Get
            Set
                Me("DatabaseSourceCloudPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DatabaseSourceExportCloudDirectoryPath() As String
            Get
                Return CType(Me("DatabaseSourceExportCloudDirectoryPath"), String)
            End Get
            Set
                Me("DatabaseSourceExportCloudDirectoryPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DatabaseSourceExportDirectoryPath() As String
            Get
                Return CType(Me("DatabaseSourceExportDirectoryPath"), String)
            End Get
            Set
                Me("DatabaseSourceExportDirectoryPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DatabaseSourceOfflineDirectoryPath() As String
            Get
                Return CType(Me("DatabaseSourceOfflineDirectoryPath"), String)
            End Get
            Set
                Me("DatabaseSourceOfflineDirectoryPath") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property LicenceManagerActivated() As Boolean
            Get
                Return CType(Me("LicenceManagerActivated"), Boolean)
            End Get
            Set
                Me("LicenceManagerActivated") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property RemindToDoBackup() As Boolean
            Get
                Return CType(Me("RemindToDoBackup"), Boolean)
            End Get
            Set
                Me("RemindToDoBackup") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("7")>
        Public Property RemindToDoBackupIntervall() As Integer
            Get
                Return CType(Me("RemindToDoBackupIntervall"), Integer)
            End Get
            Set
                Me("RemindToDoBackupIntervall") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property RemindToDoBackupLastBackupNotificationDate() As Date
            Get
                Return CType(Me("RemindToDoBackupLastBackupNotificationDate"), Date)
            End Get
            Set
                Me("RemindToDoBackupLastBackupNotificationDate") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property WindowState() As Integer
            Get
                Return CType(Me("WindowState"), Integer)
            End Get
            Set
                Me("WindowState") = Value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.DocManager.My.MySettings
            Get
                Return Global.DocManager.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
