Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec1Head() As String
            Get
                Return CType(Me("Sec1Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec1Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec1Context() As String
            Get
                Return CType(Me("Sec1Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec1Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec1End() As String
            Get
                Return CType(Me("Sec1End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec1End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec2Head() As String
            Get
                Return CType(Me("Sec2Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec2Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec2Context() As String
            Get
                Return CType(Me("Sec2Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec2Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec2End() As String
            Get
                Return CType(Me("Sec2End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec2End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec3Head() As String
            Get
                Return CType(Me("Sec3Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec3Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec3Context() As String
            Get
                Return CType(Me("Sec3Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec3Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec3End() As String
            Get
                Return CType(Me("Sec3End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec3End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec4Head() As String
            Get
                Return CType(Me("Sec4Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec4Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec4Context() As String
            Get
                Return CType(Me("Sec4Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec4Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec4End() As String
            Get
                Return CType(Me("Sec4End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec4End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec5Head() As String
            Get
                Return CType(Me("Sec5Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec5Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec5Context() As String
            Get
                Return CType(Me("Sec5Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec5Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec5End() As String
            Get
                Return CType(Me("Sec5End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec5End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec6Head() As String
            Get
                Return CType(Me("Sec6Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec6Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec6Context() As String
            Get
                Return CType(Me("Sec6Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec6Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec6End() As String
            Get
                Return CType(Me("Sec6End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec6End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec7Head() As String
            Get
                Return CType(Me("Sec7Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec7Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec7Context() As String
            Get
                Return CType(Me("Sec7Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec7Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec7End() As String
            Get
                Return CType(Me("Sec7End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec7End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec8Head() As String
            Get
                Return CType(Me("Sec8Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec8Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec8Context() As String
            Get
                Return CType(Me("Sec8Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec8Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec8End() As String
            Get
                Return CType(Me("Sec8End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec8End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec9Head() As String
            Get
                Return CType(Me("Sec9Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec9Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec9Context() As String
            Get
                Return CType(Me("Sec9Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec9Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec9End() As String
            Get
                Return CType(Me("Sec9End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec9End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec10Head() As String
            Get
                Return CType(Me("Sec10Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec10Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec10Context() As String
            Get
                Return CType(Me("Sec10Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec10Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec10End() As String
            Get
                Return CType(Me("Sec10End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec10End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec11Head() As String
            Get
                Return CType(Me("Sec11Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec11Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec11Context() As String
            Get
                Return CType(Me("Sec11Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec11Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec11End() As String
            Get
                Return CType(Me("Sec11End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec11End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec12Head() As String
            Get
                Return CType(Me("Sec12Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec12Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec12Context() As String
            Get
                Return CType(Me("Sec12Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec12Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec12End() As String
            Get
                Return CType(Me("Sec12End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec12End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec13Head() As String
            Get
                Return CType(Me("Sec13Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec13Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec13Context() As String
            Get
                Return CType(Me("Sec13Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec13Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec13End() As String
            Get
                Return CType(Me("Sec13End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec13End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec14Head() As String
            Get
                Return CType(Me("Sec14Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec14Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec14Context() As String
            Get
                Return CType(Me("Sec14Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec14Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec14End() As String
            Get
                Return CType(Me("Sec14End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec14End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec15Head() As String
            Get
                Return CType(Me("Sec15Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec15Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec15Context() As String
            Get
                Return CType(Me("Sec15Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec15Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec15End() As String
            Get
                Return CType(Me("Sec15End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec15End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec16Head() As String
            Get
                Return CType(Me("Sec16Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec16Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec16Context() As String
            Get
                Return CType(Me("Sec16Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec16Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec16End() As String
            Get
                Return CType(Me("Sec16End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec16End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec17Head() As String
            Get
                Return CType(Me("Sec17Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec17Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec17Context() As String
            Get
                Return CType(Me("Sec17Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec17Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec17End() As String
            Get
                Return CType(Me("Sec17End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec17End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec18Head() As String
            Get
                Return CType(Me("Sec18Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec18Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec18Context() As String
            Get
                Return CType(Me("Sec18Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec18Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec18End() As String
            Get
                Return CType(Me("Sec18End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec18End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec19Head() As String
            Get
                Return CType(Me("Sec19Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec19Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec19Context() As String
            Get
                Return CType(Me("Sec19Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec19Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec19End() As String
            Get
                Return CType(Me("Sec19End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec19End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec20Head() As String
            Get
                Return CType(Me("Sec20Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec20Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec20Context() As String
            Get
                Return CType(Me("Sec20Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec20Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec20End() As String
            Get
                Return CType(Me("Sec20End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec20End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec21Head() As String
            Get
                Return CType(Me("Sec21Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec21Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec21Context() As String
            Get
                Return CType(Me("Sec21Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec21Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec21End() As String
            Get
                Return CType(Me("Sec21End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec21End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec22Head() As String
            Get
                Return CType(Me("Sec22Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec22Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec22Context() As String
            Get
                Return CType(Me("Sec22Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec22Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec22End() As String
            Get
                Return CType(Me("Sec22End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec22End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec23Head() As String
            Get
                Return CType(Me("Sec23Head"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec23Head") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec23Context() As String
            Get
                Return CType(Me("Sec23Context"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec23Context") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Sec23End() As String
            Get
                Return CType(Me("Sec23End"), String)
            End Get
            Set(ByVal value As String)
                Me("Sec23End") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF0() As Boolean
            Get
                Return CType(Me("BinaryCZeroF0"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF1() As Boolean
            Get
                Return CType(Me("BinaryCZeroF1"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF2() As Boolean
            Get
                Return CType(Me("BinaryCZeroF2"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF3() As Boolean
            Get
                Return CType(Me("BinaryCZeroF3"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF4() As Boolean
            Get
                Return CType(Me("BinaryCZeroF4"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF5() As Boolean
            Get
                Return CType(Me("BinaryCZeroF5"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF6() As Boolean
            Get
                Return CType(Me("BinaryCZeroF6"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF7() As Boolean
            Get
                Return CType(Me("BinaryCZeroF7"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF8() As Boolean
            Get
                Return CType(Me("BinaryCZeroF8"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF9() As Boolean
            Get
                Return CType(Me("BinaryCZeroF9"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF10() As Boolean
            Get
                Return CType(Me("BinaryCZeroF10"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF11() As Boolean
            Get
                Return CType(Me("BinaryCZeroF11"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF12() As Boolean
            Get
                Return CType(Me("BinaryCZeroF12"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF13() As Boolean
            Get
                Return CType(Me("BinaryCZeroF13"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF14() As Boolean
            Get
                Return CType(Me("BinaryCZeroF14"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF15() As Boolean
            Get
                Return CType(Me("BinaryCZeroF15"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF16() As Boolean
            Get
                Return CType(Me("BinaryCZeroF16"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF17() As Boolean
            Get
                Return CType(Me("BinaryCZeroF17"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF18() As Boolean
            Get
                Return CType(Me("BinaryCZeroF18"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF19() As Boolean
            Get
                Return CType(Me("BinaryCZeroF19"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF20() As Boolean
            Get
                Return CType(Me("BinaryCZeroF20"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF21() As Boolean
            Get
                Return CType(Me("BinaryCZeroF21"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property BinaryCZeroF22() As Boolean
            Get
                Return CType(Me("BinaryCZeroF22"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryCZeroF22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property BinaryContext() As Boolean
            Get
                Return CType(Me("BinaryContext"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("BinaryContext") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property rbSend() As Integer
            Get
                Return CType(Me("rbSend"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("rbSend") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property stopMicroSec() As Integer
            Get
                Return CType(Me("stopMicroSec"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("stopMicroSec") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("23")>
        Public Property cmbUniversalM() As String
            Get
                Return CType(Me("cmbUniversalM"), String)
            End Get
            Set(ByVal value As String)
                Me("cmbUniversalM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MultiSecAutoLoad() As Boolean
            Get
                Return CType(Me("MultiSecAutoLoad"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MultiSecAutoLoad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PreTransM() As Boolean
            Get
                Return CType(Me("PreTransM"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PreTransM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoLoad() As Boolean
            Get
                Return CType(Me("AutoLoad"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoLoad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbCOMnSelectedIndex() As Integer
            Get
                Return CType(Me("cmbCOMnSelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbCOMnSelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbBaudSelectedIndex() As Integer
            Get
                Return CType(Me("cmbBaudSelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbBaudSelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbParitySelectedIndex() As Integer
            Get
                Return CType(Me("cmbParitySelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbParitySelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbDataBitsSelectedIndex() As Integer
            Get
                Return CType(Me("cmbDataBitsSelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbDataBitsSelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbStopBitsSelectedIndex() As Integer
            Get
                Return CType(Me("cmbStopBitsSelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbStopBitsSelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbHandShakingSelectedIndex() As Integer
            Get
                Return CType(Me("cmbHandShakingSelectedIndex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbHandShakingSelectedIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbCOMnSelectedIndex2() As Integer
            Get
                Return CType(Me("cmbCOMnSelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbCOMnSelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbBaudSelectedIndex2() As Integer
            Get
                Return CType(Me("cmbBaudSelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbBaudSelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbParitySelectedIndex2() As Integer
            Get
                Return CType(Me("cmbParitySelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbParitySelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbDataBitsSelectedIndex2() As Integer
            Get
                Return CType(Me("cmbDataBitsSelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbDataBitsSelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbStopBitsSelectedIndex2() As Integer
            Get
                Return CType(Me("cmbStopBitsSelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbStopBitsSelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cmbHandShakingSelectedIndex2() As Integer
            Get
                Return CType(Me("cmbHandShakingSelectedIndex2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cmbHandShakingSelectedIndex2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("B")>
        Public Property cRbSendMain() As Char
            Get
                Return CType(Me("cRbSendMain"), Char)
            End Get
            Set(ByVal value As Char)
                Me("cRbSendMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("B")>
        Public Property cRbReceivMain() As Char
            Get
                Return CType(Me("cRbReceivMain"), Char)
            End Get
            Set(ByVal value As Char)
                Me("cRbReceivMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("950")>
        Public Property iUniversal() As Integer
            Get
                Return CType(Me("iUniversal"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("iUniversal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property cmbUniversal() As String
            Get
                Return CType(Me("cmbUniversal"), String)
            End Get
            Set(ByVal value As String)
                Me("cmbUniversal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property cmbUniversal_R() As String
            Get
                Return CType(Me("cmbUniversal_R"), String)
            End Get
            Set(ByVal value As String)
                Me("cmbUniversal_R") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PreTransB() As Boolean
            Get
                Return CType(Me("PreTransB"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("PreTransB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Remember() As Boolean
            Get
                Return CType(Me("Remember"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Remember") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property AutoLoadMain() As Boolean
            Get
                Return CType(Me("AutoLoadMain"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoLoadMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoLoad_HE() As Boolean
            Get
                Return CType(Me("AutoLoad_HE"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoLoad_HE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property blnAddHead() As Boolean
            Get
                Return CType(Me("blnAddHead"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("blnAddHead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property strHead() As String
            Get
                Return CType(Me("strHead"), String)
            End Get
            Set(ByVal value As String)
                Me("strHead") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property hSS() As Integer
            Get
                Return CType(Me("hSS"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("hSS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property hSL() As Integer
            Get
                Return CType(Me("hSL"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("hSL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("White")>
        Public Property hBC() As System.Drawing.Color
            Get
                Return CType(Me("hBC"), System.Drawing.Color)
            End Get
            Set(ByVal value As System.Drawing.Color)
                Me("hBC") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.RS_232_Communication.My.MySettings
            Get
                Return Global.RS_232_Communication.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
