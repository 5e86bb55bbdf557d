Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property StartMaximized() As Boolean
            Get
                Return CType(Me("StartMaximized"), Boolean)
            End Get
            Set(value As Boolean)
                Me("StartMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("34")> _
        Public Property wdt1() As Integer
            Get
                Return CType(Me("wdt1"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("34")> _
        Public Property wdt2() As Integer
            Get
                Return CType(Me("wdt2"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property wdt3() As Integer
            Get
                Return CType(Me("wdt3"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property wdt4() As Integer
            Get
                Return CType(Me("wdt4"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property wdt5() As Integer
            Get
                Return CType(Me("wdt5"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property wdt6() As Integer
            Get
                Return CType(Me("wdt6"), Integer)
            End Get
            Set(value As Integer)
                Me("wdt6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowImgs() As Boolean
            Get
                Return CType(Me("ShowImgs"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ShowImgs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property realtimedraw() As Boolean
            Get
                Return CType(Me("realtimedraw"), Boolean)
            End Get
            Set(value As Boolean)
                Me("realtimedraw") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AdvancedSearch() As Boolean
            Get
                Return CType(Me("AdvancedSearch"), Boolean)
            End Get
            Set(value As Boolean)
                Me("AdvancedSearch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowHelpLine() As Boolean
            Get
                Return CType(Me("ShowHelpLine"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ShowHelpLine") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SkrytPriMinimalizaci() As Boolean
            Get
                Return CType(Me("SkrytPriMinimalizaci"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SkrytPriMinimalizaci") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Vyhlazovani() As Boolean
            Get
                Return CType(Me("Vyhlazovani"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Vyhlazovani") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property nepruhlednost() As Integer
            Get
                Return CType(Me("nepruhlednost"), Integer)
            End Get
            Set(value As Integer)
                Me("nepruhlednost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("45")> _
        Public Property VyskaModulu() As Integer
            Get
                Return CType(Me("VyskaModulu"), Integer)
            End Get
            Set(value As Integer)
                Me("VyskaModulu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.vendor.example/dbmaker/version.txt")> _
        Public Property AdresaAktualizace() As String
            Get
                Return CType(Me("AdresaAktualizace"), String)
            End Get
            Set(value As String)
                Me("AdresaAktualizace") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DistributionBoardMaker.My.MySettings
            Get
                Return Global.DistributionBoardMaker.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
