Imports System.Collections.Specialized
Imports System.IO

''' <summary>
''' The program's own settings, kept in one XML file: the file SetCbXmlSettingsFile_DPNE names,
''' or, when that is "", CheckBoxManagerSettings.xml in the user's application-data folder.
''' </summary>
Public Class Settings_cls
    Private settingsFile_DPNE As String = ""

    Public root_DP As String = ""
    Public CBXmlDefault As String = ""
    Public CBXmlFiles As StringCollection
    Public PSPadPath As String = ""
    Public Cb1DescFull As String = ""
    Public Cb1DescShort As String = ""
    Public Cb2DescFull As String = ""
    Public Cb2DescShort As String = ""
    Public CbReportDesc As String = ""
    Public CbExtractedFile1 As String = ""
    Public CbExtractedFile2 As String = ""

    ''' <summary>
    ''' The folder under the root where CheckBoxSettings.xml is written when no settings file is
    ''' known.
    ''' </summary>
    Public ReadOnly Property CbXmlSettingsFileDirName As String
        Get
            Return "01-BinServer.Custom"
        End Get
    End Property

    Public Sub SetCbXmlSettingsFile_DPNE(ByVal settingsFile_DPNE_p As String)
        Me.settingsFile_DPNE = settingsFile_DPNE_p
        If Me.settingsFile_DPNE.Equals("") Then
            Me.settingsFile_DPNE = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PlmJobManager", "CheckBoxManagerSettings.xml")
        End If
    End Sub

    ''' <summary>
    ''' Takes every value stored in the file; without a file the values stay as they are.
    ''' </summary>
    Public Sub LoadSettings()
        If File.Exists(Me.settingsFile_DPNE) Then
            Dim stored As Settings_cls = New VALSALOR.Tools.JF_ObjectSerialization_cls().ReadFromXML_DPNE(Of Settings_cls)(Me.settingsFile_DPNE)
            For Each field As Reflection.FieldInfo In GetType(Settings_cls).GetFields()
                field.SetValue(Me, field.GetValue(stored))
            Next
        End If
    End Sub

    Public Sub WriteSettingsFile()
        If Me.settingsFile_DPNE.Equals("") Then Me.SetCbXmlSettingsFile_DPNE("")
        Directory.CreateDirectory(Path.GetDirectoryName(Me.settingsFile_DPNE))
        Call New VALSALOR.Tools.JF_ObjectSerialization_cls().WriteToXML_DPNE(Me, Me.settingsFile_DPNE)
    End Sub
End Class
