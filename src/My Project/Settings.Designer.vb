Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property getfilestart() As String
            Get
                Return CType(Me("getfilestart"), String)
            End Get
            Set(ByVal value As String)
                Me("getfilestart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ovr_prefix() As String
            Get
                Return CType(Me("ovr_prefix"), String)
            End Get
            Set(ByVal value As String)
                Me("ovr_prefix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ovr_format() As String
            Get
                Return CType(Me("ovr_format"), String)
            End Get
            Set(ByVal value As String)
                Me("ovr_format") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ovr_suffix() As String
            Get
                Return CType(Me("ovr_suffix"), String)
            End Get
            Set(ByVal value As String)
                Me("ovr_suffix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property select_db() As String
            Get
                Return CType(Me("select_db"), String)
            End Get
            Set(ByVal value As String)
                Me("select_db") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cl_height() As Integer
            Get
                Return CType(Me("cl_height"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cl_height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cl_width() As Integer
            Get
                Return CType(Me("cl_width"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cl_width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cl_top() As Integer
            Get
                Return CType(Me("cl_top"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cl_top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property cl_left() As Integer
            Get
                Return CType(Me("cl_left"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cl_left") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\checksum_lookup_lb_compact.sdf")> _
        Public ReadOnly Property checksum_lookup_compactConnectionString() As String
            Get
                Return CType(Me("checksum_lookup_compactConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\checksum_lookup_gd_compact.sdf")> _
        Public ReadOnly Property checksum_lookup_gd_compactConnectionString() As String
            Get
                Return CType(Me("checksum_lookup_gd_compactConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://etreedb.org/md5_lookup.php?md5=")> _
        Public ReadOnly Property etree_md5_lookup() As String
            Get
                Return CType(Me("etree_md5_lookup"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\aaa-work\ellanix\CD\lb\files-test-1")> _
        Public ReadOnly Property lbdir_folder() As String
            Get
                Return CType(Me("lbdir_folder"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\Users\devuser\Documents\checksum_lookup")> _
        Public ReadOnly Property debug_folder() As String
            Get
                Return CType(Me("debug_folder"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\Users\devuser\Documents\Visual Studio 2008\Projects\checksum_lookup\checksum_lookup")> _
        Public ReadOnly Property update_folder() As String
            Get
                Return CType(Me("update_folder"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\users\user\documents\checksum_lookup\checksum_lookup_zip_ftp_history.txt")> _
        Public ReadOnly Property history_file() As String
            Get
                Return CType(Me("history_file"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.checksum_lookup.My.MySettings
            Get
                Return Global.checksum_lookup.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
