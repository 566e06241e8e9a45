Option Strict On
Option Explicit On


Namespace My

    ''' <summary>
    ''' The program's user-scoped settings: the current case, the case and install folders, the help
    ''' file and the font sizes of the results grid and of the printout; and the case's password.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CurrentCase() As String
            Get
                Return CType(Me("CurrentCase"), String)
            End Get
            Set(ByVal value As String)
                Me("CurrentCase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CurrentCaseJustName() As String
            Get
                Return CType(Me("CurrentCaseJustName"), String)
            End Get
            Set(ByVal value As String)
                Me("CurrentCaseJustName") = value
            End Set
        End Property

        ''' <summary>Held in memory only, so that Save never writes the case password to the settings file.</summary>
        Public Property CurrentPassword() As String = ""

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CaseFolder() As String
            Get
                Return CType(Me("CaseFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("CaseFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property InstallationFolder() As String
            Get
                Return CType(Me("InstallationFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("InstallationFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property HelpFile() As String
            Get
                Return CType(Me("HelpFile"), String)
            End Get
            Set(ByVal value As String)
                Me("HelpFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("8.25")> _
        Public Property SearchResultsFontSize() As Single
            Get
                Return CType(Me("SearchResultsFontSize"), Single)
            End Get
            Set(ByVal value As Single)
                Me("SearchResultsFontSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("8.25")> _
        Public Property PrintResultsFontSize() As Single
            Get
                Return CType(Me("PrintResultsFontSize"), Single)
            End Get
            Set(ByVal value As Single)
                Me("PrintResultsFontSize") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.WindowsApplication1.My.MySettings
            Get
                Return Global.WindowsApplication1.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
