Imports System.Configuration
Imports System.Xml.Linq

' Stand-in for the user-settings store of My.Settings, compiled only off Windows. Mono's
' LocalFileSettingsProvider does not save a user setting that the exe's config also lists, as
' Visual Studio's App.config does, so here My.Settings keeps the user's values in a file of its own:
' VelteRio/user.config under the local application data folder, one setting element a value.

Namespace My

    <SettingsProvider(GetType(UserSettingsProvider))>
    Partial Friend NotInheritable Class MySettings
    End Class

End Namespace

Friend Class UserSettingsProvider
    Inherits SettingsProvider

    Private ReadOnly SavePathFileName As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VelteRio", "user.config")

    Public Overrides Property ApplicationName As String = "VelteRio"

    Public Overrides Sub Initialize(name As String, config As Specialized.NameValueCollection)
        MyBase.Initialize(Me.GetType().Name, config)
    End Sub

    ''' <summary>Each setting's saved value, or its default where none was saved.</summary>
    Public Overrides Function GetPropertyValues(context As SettingsContext, properties As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim saved As New Dictionary(Of String, String)
        If IO.File.Exists(SavePathFileName) Then
            saved = XElement.Load(SavePathFileName).Elements("setting").ToDictionary(Function(setting) setting.@name, Function(setting) setting.Value)
        End If
        Dim values As New SettingsPropertyValueCollection
        For Each setting As SettingsProperty In properties
            Dim value As New SettingsPropertyValue(setting)
            ' Nothing, not Mono's empty string, marks a setting that was never saved.
            value.SerializedValue = If(saved.ContainsKey(setting.Name), saved(setting.Name), Nothing)
            values.Add(value)
        Next
        Return values
    End Function

    Public Overrides Sub SetPropertyValues(context As SettingsContext, values As SettingsPropertyValueCollection)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(SavePathFileName))
        Dim settings As New XElement("settings")
        For Each value As SettingsPropertyValue In values
            ' A setting that was never set, or only read, serializes as Nothing: it keeps its default.
            If value.SerializedValue IsNot Nothing Then settings.Add(New XElement("setting", New XAttribute("name", value.Name), value.SerializedValue))
        Next
        settings.Save(SavePathFileName)
    End Sub

End Class
