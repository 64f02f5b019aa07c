Option Strict Off
Option Explicit On

Namespace My

    ''' <summary>
    ''' The user's choices of region, languages, location and COM port, kept between runs.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    addedHandler = True
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SelectedRegion() As Integer
            Get
                Return CType(Me("SelectedRegion"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SelectedRegion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SelectedApplicationLanguage() As String
            Get
                Return CType(Me("SelectedApplicationLanguage"), String)
            End Get
            Set(ByVal value As String)
                Me("SelectedApplicationLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SelectedProgrammerLanguage() As String
            Get
                Return CType(Me("SelectedProgrammerLanguage"), String)
            End Get
            Set(ByVal value As String)
                Me("SelectedProgrammerLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SelectedApplicationOffset() As String
            Get
                Return CType(Me("SelectedApplicationOffset"), String)
            End Get
            Set(ByVal value As String)
                Me("SelectedApplicationOffset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SelectedApplicationComport() As String
            Get
                Return CType(Me("SelectedApplicationComport"), String)
            End Get
            Set(ByVal value As String)
                Me("SelectedApplicationComport") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DynaDimmer.My.MySettings
            Get
                Return Global.DynaDimmer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
