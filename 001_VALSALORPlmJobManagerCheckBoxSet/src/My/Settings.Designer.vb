Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The window's size, place and screen, kept between runs.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("Size"), Global.System.Drawing.Size)
            End Get
            Set
                Me("Size") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("Location"), Global.System.Drawing.Point)
            End Get
            Set
                Me("Location") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Screen() As String
            Get
                Return CType(Me("Screen"), String)
            End Get
            Set
                Me("Screen") = Value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MySettings
            Get
                Return Global.VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
