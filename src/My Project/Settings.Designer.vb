Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' Mono writes out only the values set in this session, and one still at its default would be
        ' saved empty, so each user setting is given its own value before the save.
        Public Overrides Sub Save()
            For Each Setting As Global.System.Configuration.SettingsProperty In Me.Properties
                If Setting.Attributes.Contains(GetType(Global.System.Configuration.UserScopedSettingAttribute)) Then Me(Setting.Name) = Me(Setting.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")> _
        Public Property PName() As String
            Get
                Return CType(Me("PName"), String)
            End Get
            Set(ByVal value As String)
                Me("PName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("West")> _
        Public Property Wname() As String
            Get
                Return CType(Me("Wname"), String)
            End Get
            Set(ByVal value As String)
                Me("Wname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("North")> _
        Public Property NName() As String
            Get
                Return CType(Me("NName"), String)
            End Get
            Set(ByVal value As String)
                Me("NName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("East")> _
        Public Property Ename() As String
            Get
                Return CType(Me("Ename"), String)
            End Get
            Set(ByVal value As String)
                Me("Ename") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Speed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWS() As Integer
            Get
                Return CType(Me("NGWS"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWW() As Integer
            Get
                Return CType(Me("NGWW"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWN() As Integer
            Get
                Return CType(Me("NGWN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWE() As Integer
            Get
                Return CType(Me("NGWE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWE") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public ReadOnly Property Registered() As Boolean
            Get
                Return CType(Me("Registered"), Boolean)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Agony.My.MySettings
            Get
                Return Global.Agony.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
