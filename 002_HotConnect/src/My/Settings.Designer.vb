Namespace My

    ' The user settings: per job a StringCollection indexed by job number, booleans there as "0"/"1".
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Private Const EmptyList As String = "<ArrayOfString />"

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        ' Mono writes a value that is still the default, or was only changed in place (a collection), as empty:
        ' each value is assigned again so that it is written.
        Public Overrides Sub Save()
            For Each value As SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property Jobs As StringCollection
            Get
                Return Me("Jobs")
            End Get
            Set
                Me("Jobs") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property ArchivType As StringCollection
            Get
                Return Me("ArchivType")
            End Get
            Set
                Me("ArchivType") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property DW4Archiv As StringCollection
            Get
                Return Me("DW4Archiv")
            End Get
            Set
                Me("DW4Archiv") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property DW5Archiv As StringCollection
            Get
                Return Me("DW5Archiv")
            End Get
            Set
                Me("DW5Archiv") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property UseIndexFilter As StringCollection
            Get
                Return Me("UseIndexFilter")
            End Get
            Set
                Me("UseIndexFilter") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property IndexFilter As StringCollection
            Get
                Return Me("IndexFilter")
            End Get
            Set
                Me("IndexFilter") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property ForceResult As StringCollection
            Get
                Return Me("ForceResult")
            End Get
            Set
                Me("ForceResult") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property UseProcess As StringCollection
            Get
                Return Me("UseProcess")
            End Get
            Set
                Me("UseProcess") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property ProcessField As StringCollection
            Get
                Return Me("ProcessField")
            End Get
            Set
                Me("ProcessField") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property UseIndexFilterProcess As StringCollection
            Get
                Return Me("UseIndexFilterProcess")
            End Get
            Set
                Me("UseIndexFilterProcess") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property Fields As StringCollection
            Get
                Return Me("Fields")
            End Get
            Set
                Me("Fields") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property WebFields As StringCollection
            Get
                Return Me("WebFields")
            End Get
            Set
                Me("WebFields") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property HotKey As StringCollection
            Get
                Return Me("HotKey")
            End Get
            Set
                Me("HotKey") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property WildCards As StringCollection
            Get
                Return Me("WildCards")
            End Get
            Set
                Me("WildCards") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property SearchMode As StringCollection
            Get
                Return Me("SearchMode")
            End Get
            Set
                Me("SearchMode") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property ContextLeft As StringCollection
            Get
                Return Me("ContextLeft")
            End Get
            Set
                Me("ContextLeft") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property ContextRight As StringCollection
            Get
                Return Me("ContextRight")
            End Get
            Set
                Me("ContextRight") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property UseClipboard As StringCollection
            Get
                Return Me("UseClipboard")
            End Get
            Set
                Me("UseClipboard") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property WebClientUrl As StringCollection
            Get
                Return Me("WebClientUrl")
            End Get
            Set
                Me("WebClientUrl") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property JAUrl As StringCollection
            Get
                Return Me("JAUrl")
            End Get
            Set
                Me("JAUrl") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property JASignature As StringCollection
            Get
                Return Me("JASignature")
            End Get
            Set
                Me("JASignature") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property JAUser As StringCollection
            Get
                Return Me("JAUser")
            End Get
            Set
                Me("JAUser") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue(EmptyList)>
        Public Property JAResultID As StringCollection
            Get
                Return Me("JAResultID")
            End Get
            Set
                Me("JAResultID") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property SilentMode As Boolean
            Get
                Return Me("SilentMode")
            End Get
            Set
                Me("SilentMode") = Value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>
        Public Property OpenModeEdit As Boolean
            Get
                Return Me("OpenModeEdit")
            End Get
            Set
                Me("OpenModeEdit") = Value
            End Set
        End Property
    End Class

    <HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings = MySettings.Default
    End Module
End Namespace
