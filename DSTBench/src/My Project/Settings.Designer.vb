'------------------------------------------------------------------------------
' The typed settings of My Project\Settings.settings, as the Settings designer writes them.
'------------------------------------------------------------------------------



Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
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
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property NotShowMsg_CreationFiles() As Boolean
            Get
                Return CType(Me("NotShowMsg_CreationFiles"), Boolean)
            End Get
            Set
                Me("NotShowMsg_CreationFiles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property NotShowMsg_PresetEditor() As Boolean
            Get
                Return CType(Me("NotShowMsg_PresetEditor"), Boolean)
            End Get
            Set
                Me("NotShowMsg_PresetEditor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CBI_Bench_Profile() As Integer
            Get
                Return CType(Me("CBI_Bench_Profile"), Integer)
            End Get
            Set
                Me("CBI_Bench_Profile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Chk_Cfg_AutoLogin() As Boolean
            Get
                Return CType(Me("Chk_Cfg_AutoLogin"), Boolean)
            End Get
            Set
                Me("Chk_Cfg_AutoLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Chk_Cfg_AutoSkin() As Boolean
            Get
                Return CType(Me("Chk_Cfg_AutoSkin"), Boolean)
            End Get
            Set
                Me("Chk_Cfg_AutoSkin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Chk_Cfg_LastPositionAndSize() As Boolean
            Get
                Return CType(Me("Chk_Cfg_LastPositionAndSize"), Boolean)
            End Get
            Set
                Me("Chk_Cfg_LastPositionAndSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property LastIsMaximized() As Boolean
            Get
                Return CType(Me("LastIsMaximized"), Boolean)
            End Get
            Set
                Me("LastIsMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CustomSize() As Short
            Get
                Return CType(Me("CustomSize"), Short)
            End Get
            Set
                Me("CustomSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Custom_Preset_1() As String
            Get
                Return CType(Me("Custom_Preset_1"), String)
            End Get
            Set
                Me("Custom_Preset_1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Custom_Preset_2() As String
            Get
                Return CType(Me("Custom_Preset_2"), String)
            End Get
            Set
                Me("Custom_Preset_2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Custom_Preset_3() As String
            Get
                Return CType(Me("Custom_Preset_3"), String)
            End Get
            Set
                Me("Custom_Preset_3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8642/")>
        Public Property BenchServiceUrl() As String
            Get
                Return CType(Me("BenchServiceUrl"), String)
            End Get
            Set
                Me("BenchServiceUrl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>
        Public Property LastSkin() As Integer
            Get
                Return CType(Me("LastSkin"), Integer)
            End Get
            Set
                Me("LastSkin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0, 0, 0")>
        Public Property LastBounds() As Global.System.Drawing.Rectangle
            Get
                Return CType(Me("LastBounds"), Global.System.Drawing.Rectangle)
            End Get
            Set
                Me("LastBounds") = value
            End Set
        End Property

    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.DSTBench.My.MySettings
            Get
                Return Global.DSTBench.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
