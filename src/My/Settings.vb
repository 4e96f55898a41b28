Namespace My

    ''' <summary>
    ''' The user's settings, saved per user (My.Settings).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' One synchronized wrapper is made once per process, and Default, My.Settings and the
        ''' tests' App.Settings all hand out this same object, so a value set through one is seen
        ''' through the others.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        ''' <summary>
        ''' Read-only: the instance can't be swapped, only its values changed.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Sets every setting again before saving: Mono writes a setting that was not set as empty.
        ''' </summary>
        Public Overrides Sub Save()
            ' Properties holds each setting declared below with a settings attribute, so a new
            ' property is covered by this loop with no further code.
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                ' Reading through the indexer gives the stored value, or the attribute's default
                ' when none was stored; writing that same value back marks it as set, so the
                ' default too is written out by the save below.
                Me(p.Name) = Me(p.Name)
            Next
            ' Runs only after the loop, so every value has been set when the base class writes the
            ' user file.
            MyBase.Save()
        End Sub

        ''' <summary>
        ''' Each property keeps the same pattern: the string key must equal the property name,
        ''' because the base class finds the value by that name, and the default text is converted
        ''' to the property's type, here False.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Mute() As Boolean
            Get
                Return CType(Me("Mute"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Mute") = value
            End Set
        End Property

        ''' <summary>
        ''' Default False; the tests show that checking the CkOp box on Fmain stores True here.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CkOp() As Boolean
            Get
                Return CType(Me("CkOp"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CkOp") = value
            End Set
        End Property

        ''' <summary>
        ''' Default True, so a user file without this entry reads as True.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SetShowUpdata() As Boolean
            Get
                Return CType(Me("SetShowUpdata"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SetShowUpdata") = value
            End Set
        End Property

        ''' <summary>
        ''' Default 60 when the user file has no Volume entry.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Volume() As Integer
            Get
                Return CType(Me("Volume"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Volume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property PlayI() As Integer
            Get
                Return CType(Me("PlayI"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PlayI") = value
            End Set
        End Property

        ''' <summary>
        ''' Default 2; the setter checks no range, so any Integer is stored.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property Cyc() As Integer
            Get
                Return CType(Me("Cyc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Cyc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property PlayEnd() As Integer
            Get
                Return CType(Me("PlayEnd"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("PlayEnd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Reg() As Integer
            Get
                Return CType(Me("Reg"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Reg") = value
            End Set
        End Property

        ''' <summary>
        ''' Default 50; the tests show that setting the TBex bar to 30 stores 30 here and leaves
        ''' Biex at 0.7.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property Tbex() As Integer
            Get
                Return CType(Me("Tbex"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Tbex") = value
            End Set
        End Property

        ''' <summary>
        ''' For Single settings the default text is parsed to a Single: 1 here, 5 below.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property cb切换速度() As Single
            Get
                Return CType(Me("cb切换速度"), Single)
            End Get
            Set(ByVal value As Single)
                Me("cb切换速度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property cb照片停留() As Single
            Get
                Return CType(Me("cb照片停留"), Single)
            End Get
            Set(ByVal value As Single)
                Me("cb照片停留") = value
            End Set
        End Property

        ''' <summary>
        ''' String defaults are kept exactly as given, so any code comparing against these texts
        ''' must match them character for character.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("透明过渡")> _
        Public Property cb切换效果() As String
            Get
                Return CType(Me("cb切换效果"), String)
            End Get
            Set(ByVal value As String)
                Me("cb切换效果") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("原比例")> _
        Public Property cb照片样式() As String
            Get
                Return CType(Me("cb照片样式"), String)
            End Get
            Set(ByVal value As String)
                Me("cb照片样式") = value
            End Set
        End Property

        ''' <summary>
        ''' An empty default means a missing entry reads back as an empty String rather than
        ''' Nothing.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MovieFiles() As String
            Get
                Return CType(Me("MovieFiles"), String)
            End Get
            Set(ByVal value As String)
                Me("MovieFiles") = value
            End Set
        End Property

        ''' <summary>
        ''' The tests show the full path of a chosen or dropped background file stored here, and
        ''' show that a dropped name without a dot leaves it unchanged.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BkFile() As String
            Get
                Return CType(Me("BkFile"), String)
            End Get
            Set(ByVal value As String)
                Me("BkFile") = value
            End Set
        End Property

        ''' <summary>
        ''' After a video is dropped as background, the tests wait for this to hold Dirstr followed
        ''' by AivbkFile.jpg.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BkFileJpg() As String
            Get
                Return CType(Me("BkFileJpg"), String)
            End Get
            Set(ByVal value As String)
                Me("BkFileJpg") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' HideModuleName lets callers write My.Settings without naming this module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        ''' <summary>
        ''' Returns MySettings.Default, the one shared instance, not a new object.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.nordanix.My.MySettings
            Get
                Return Global.nordanix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
