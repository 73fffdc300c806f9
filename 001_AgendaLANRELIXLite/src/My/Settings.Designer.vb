Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        ' Saves the settings when the program ends, as MyApplication's SaveMySettingsOnExit asks.
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Email() As Boolean
            Get
                Return CType(Me("Email"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CNPJCPF() As Boolean
            Get
                Return CType(Me("CNPJCPF"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CNPJCPF") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property IERG() As Boolean
            Get
                Return CType(Me("IERG"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IERG") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Top_Margin() As Integer
            Get
                Return CType(Me("Top_Margin"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Top_Margin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Left_Margin() As Integer
            Get
                Return CType(Me("Left_Margin"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Left_Margin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Right_Margin() As Integer
            Get
                Return CType(Me("Right_Margin"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Right_Margin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Bottom_Margin() As Integer
            Get
                Return CType(Me("Bottom_Margin"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Bottom_Margin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9")> _
        Public Property Paper() As Integer
            Get
                Return CType(Me("Paper"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Paper") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Idioma() As Byte
            Get
                Return CType(Me("Idioma"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("Idioma") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/email")> _
        Public ReadOnly Property Email_URL() As String
            Get
                Return CType(Me("Email_URL"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.AgendaLANRELIXLite.My.MySettings
            Get
                Return Global.AgendaLANRELIXLite.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
