Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' One named setting; Value is kept as text, Type names what it holds when it was saved with one.
''' </summary>
Public Class clsSetting
    Public Property Name As String
    Public Property Value As String
    Public Property Type As String
End Class

''' <summary>
''' The list of settings as it stands in the XML file.
''' </summary>
Public Class clsSettings
    Public Property Settings As New List(Of clsSetting)
End Class

''' <summary>
''' Settings of a program, kept in an XML file: by default Settings.xml in the program's folder,
''' else the file last loaded or saved. SaveSetting writes that file at once.
''' </summary>
Public Class clsSettingsManager
    Public Property Settings As New clsSettings
    Private mFileName As String = My.Application.Info.DirectoryPath & "\Settings.xml"

    Private Function Find(Name As String) As clsSetting
        Return Settings.Settings.Find(Function(s) s.Name = Name)
    End Function

    ''' <summary>
    ''' The value of a setting, "" when there is none of that name.
    ''' </summary>
    Public Function GetSetting(Name As String) As String
        Dim s As clsSetting = Find(Name)
        If s Is Nothing OrElse s.Value Is Nothing Then Return ""
        Return s.Value
    End Function

    Public Function SettingExists(Name As String) As Boolean
        Return Find(Name) IsNot Nothing
    End Function

    ''' <summary>
    ''' Adds a setting, or sets the value of the one of that name, in memory only.
    ''' </summary>
    Public Sub AddSetting(Name As String, Value As Object, Optional ValueType As Type = Nothing)
        Dim s As clsSetting = Find(Name)
        If s Is Nothing Then
            s = New clsSetting With {.Name = Name}
            Settings.Settings.Add(s)
        End If
        s.Value = If(Value Is Nothing, "", CStr(Value))
        If ValueType IsNot Nothing Then s.Type = ValueType.Name
    End Sub

    ''' <summary>
    ''' Sets a setting and writes the settings file.
    ''' </summary>
    Public Sub SaveSetting(Name As String, Value As Object, Optional ValueType As Type = Nothing)
        AddSetting(Name, Value, ValueType)
        SaveSettings()
    End Sub

    Public Sub ClearSettings()
        Settings.Settings.Clear()
    End Sub

    Public Sub LoadSettings(Optional FileName As String = "")
        If FileName <> "" Then mFileName = FileName
        Using rd As New StreamReader(mFileName)
            Settings = CType(New XmlSerializer(GetType(clsSettings)).Deserialize(rd), clsSettings)
        End Using
    End Sub

    Public Sub SaveSettings(Optional FileName As String = "")
        If FileName <> "" Then mFileName = FileName
        Using wr As New StreamWriter(mFileName, False)
            Call New XmlSerializer(GetType(clsSettings)).Serialize(wr, Settings)
        End Using
    End Sub
End Class
