Option Strict On
Option Explicit On

Namespace My

    ' The user settings: per job a StringCollection indexed by job number, booleans there as "0"/"1".
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Const EmptyList As String = "<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />"

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If

        ' Mono writes a value that is still the default, or was only changed in place (a collection), as empty:
        ' each value is assigned again so that it is written.
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property Jobs() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Jobs"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("Jobs") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property ArchivType() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ArchivType"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ArchivType") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property DW4Archiv() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DW4Archiv"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("DW4Archiv") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property DW5Archiv() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DW5Archiv"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("DW5Archiv") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property UseIndexFilter() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UseIndexFilter"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UseIndexFilter") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property IndexFilter() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("IndexFilter"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("IndexFilter") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property ForceResult() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ForceResult"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ForceResult") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property UseProcess() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UseProcess"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UseProcess") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property ProcessField() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ProcessField"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ProcessField") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property UseIndexFilterProcess() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UseIndexFilterProcess"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UseIndexFilterProcess") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property Fields() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Fields"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("Fields") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property WebFields() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("WebFields"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("WebFields") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property HotKey() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("HotKey"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("HotKey") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property WildCards() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("WildCards"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("WildCards") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property SearchMode() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("SearchMode"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("SearchMode") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property ContextLeft() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ContextLeft"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ContextLeft") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property ContextRight() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ContextRight"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("ContextRight") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property UseClipboard() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UseClipboard"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("UseClipboard") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property WebClientUrl() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("WebClientUrl"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("WebClientUrl") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property JAUrl() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("JAUrl"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("JAUrl") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property JASignature() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("JASignature"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("JASignature") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property JAUser() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("JAUser"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("JAUser") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute(EmptyList)>
        Public Property JAResultID() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("JAResultID"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("JAResultID") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property SilentMode() As Boolean
            Get
                Return CType(Me("SilentMode"), Boolean)
            End Get
            Set
                Me("SilentMode") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property OpenModeEdit() As Boolean
            Get
                Return CType(Me("OpenModeEdit"), Boolean)
            End Get
            Set
                Me("OpenModeEdit") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.HotConnect.My.MySettings
            Get
                Return Global.HotConnect.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
