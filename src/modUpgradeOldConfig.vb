Imports System.ComponentModel
Imports System.Configuration
Imports System.IO

''' <summary>
''' Reads the settings file of the program's old version (an INI file of "Name=Value" lines under
''' [sections], beside the program) into My.Settings once, then deletes it.
''' </summary>
Module modUpgradeOldConfig

    Friend ConfigPath As String = Application.StartupPath & "\Config.ini"

    ''' <summary>
    ''' Copies each value whose name is a user setting of My.Settings, converted to that setting's
    ''' type. Section headers, comments, unknown names and values that do not convert are skipped.
    ''' </summary>
    Friend Sub LoadOldConfigAndDeleteFile()
        For Each sLine As String In File.ReadAllLines(ConfigPath)
            Dim iEquals As Integer = InStr(sLine, "=")
            If iEquals < 2 OrElse sLine.StartsWith("[") OrElse sLine.StartsWith(";") Then Continue For

            Dim sName As String = Trim(Mid(sLine, 1, iEquals - 1))
            Dim prop As SettingsProperty = My.Settings.Properties(sName)
            If prop Is Nothing OrElse Not prop.Attributes.ContainsKey(GetType(UserScopedSettingAttribute)) Then Continue For

            Try
                My.Settings(sName) = TypeDescriptor.GetConverter(prop.PropertyType).ConvertFromInvariantString(Trim(Mid(sLine, iEquals + 1)))
            Catch ex As Exception
            End Try
        Next
        My.Settings.Save()
        File.Delete(ConfigPath)
    End Sub

End Module
