''' <summary>
''' The program's user settings, kept across runs; Save writes them.
''' </summary>
Friend NotInheritable Class SettingsStore
    Inherits Configuration.ApplicationSettingsBase

    Private Shared ReadOnly _default As SettingsStore = CType(Synchronized(New SettingsStore()), SettingsStore)

    Public Shared ReadOnly Property [Default] As SettingsStore
        Get
            Return _default
        End Get
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("07:00:00")>
    Public Property budite As TimeSpan
        Get
            Return CType(Me("budite"), TimeSpan)
        End Get
        Set(ByVal value As TimeSpan)
            Me("budite") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("07:00:00")>
    Public Property budite2 As TimeSpan
        Get
            Return CType(Me("budite2"), TimeSpan)
        End Get
        Set(ByVal value As TimeSpan)
            Me("budite2") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("White")>
    Public Property colors As Color
        Get
            Return CType(Me("colors"), Color)
        End Get
        Set(ByVal value As Color)
            Me("colors") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("0")>
    Public Property srift As Integer
        Get
            Return CType(Me("srift"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("srift") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("0")>
    Public Property listrad As Integer
        Get
            Return CType(Me("listrad"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("listrad") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("5")>
    Public Property minsound As Integer
        Get
            Return CType(Me("minsound"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("minsound") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("50")>
    Public Property valumsound As Integer
        Get
            Return CType(Me("valumsound"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("valumsound") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("50")>
    Public Property valumradio As Integer
        Get
            Return CType(Me("valumradio"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("valumradio") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("0")>
    Public Property sound As Integer
        Get
            Return CType(Me("sound"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("sound") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("False")>
    Public Property hortemno As Boolean
        Get
            Return CType(Me("hortemno"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("hortemno") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("False")>
    Public Property rad_melod As Boolean
        Get
            Return CType(Me("rad_melod"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("rad_melod") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("False")>
    Public Property pjtmin As Boolean
        Get
            Return CType(Me("pjtmin"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("pjtmin") = value
        End Set
    End Property

    <Configuration.UserScopedSetting(), Configuration.DefaultSettingValue("")>
    Public Property RadioButton As String
        Get
            Return CType(Me("RadioButton"), String)
        End Get
        Set(ByVal value As String)
            Me("RadioButton") = value
        End Set
    End Property

End Class
