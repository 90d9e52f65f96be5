' Keeps one shared instance that links the CheckBoxSettingsManagerForm controls to My.Settings for
' a root folder, a default checkbox settings XML file and a saved list of such files. A file
' counts as a checkbox settings file only when objSer can deserialize it into a non-null
' Settings_cls. loadSettings must run before the combo box is filled, because root_DP starts empty
' and the folder scan then finds nothing. Filling the combo box merges files found under the root
' with the saved list, prunes saved entries that are missing or unreadable, and writes new ones
' back. The selected file is then loaded into PropertyGrid1, edited, saved, or compared with
' another file through the VALSALOR.PlmJobManager.CheckBox tools.
Imports System.Collections.Specialized
Imports System.IO

Public Class Tools_cls
#Region "Singleton"
    ''' <summary>
    ''' Created once by the shared constructor; the private constructor leaves GetTools_obj as the
    ''' only way to reach it.
    ''' </summary>
    Private Shared Property tools_obj As Tools_cls

    Shared Sub New()
        tools_obj = New Tools_cls
    End Sub

    Public Shared Function GetTools_obj() As Tools_cls
        Return tools_obj
    End Function

    Private Sub New()
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' Copies the persisted root and default file into the fields and the form's text boxes; it
    ''' does not refresh the combo box, so callers fill that afterwards.
    ''' </summary>
    Public Sub loadSettings()
        root_DP = My.Settings.root_DP
        defaultSettingsFile_DPNE = My.Settings.CBXmlDefault

        CheckBoxSettingsManagerForm.Root_DP.Text = My.Settings.root_DP
        CheckBoxSettingsManagerForm.default_CB_Xml_File.Text = My.Settings.CBXmlDefault

    End Sub

    ''' <summary>
    ''' Passed as CbVersionStamp into the comparison report header built in Compare2XmlFiles.
    ''' </summary>
    Public Property versionStamp As String = CBTools_2012_05_Main_VersionStamp.VersionStampStatic

    Public Property root_DP As String = ""

    Public Property defaultSettingsFile_DPNE As String = ""
#End Region

#Region "Settings Files Management"

    ''' <summary>
    ''' Shared serializer for every XML read and write in this class, including the validity check
    ''' in fileIsCheckBoxXmlFile.
    ''' </summary>
    Public Property objSer As New VALSALOR.Tools.JF_ObjectSerialization_cls

    ''' <summary>
    ''' Rebuilds the combo box. Selection is decided in order: the first item, then any item equal
    ''' to the default file if that file exists on disk (the last match wins), otherwise the default
    ''' is appended and selected. An appended default is not written to CBXmlFiles here, since
    ''' SaveFilesInSettings has already run.
    ''' </summary>
    Public Sub SetCheckBoxXmlFilesToComboBox()

        CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Clear()

        'Read all settings files that are listed in settings,
        '   if the file was not found in file system or the file is invalid,
        '   delete entry from settings
        '   if the file was not set in settings but is in file system add it to settings

        '   select the first xml settings file in the combo box

        'Set All Xml Files In Settings To ComboBox
        Dim singleXMLFileSetting_DPNE As String
        For Each singleXMLFileSetting_DPNE In GetCheckBoxSettingFiles()
            CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(singleXMLFileSetting_DPNE)
        Next

        ' GetCheckBoxSettingFiles has already removed invalid saved entries; this step adds newly
        ' scanned files to My.Settings.CBXmlFiles.
        SaveFilesInSettings()

        If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Count > 0 Then
            CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Item(0)
        End If

        If File.Exists(defaultSettingsFile_DPNE) Then

            Dim found As Boolean = False

            'Set Default Xml File To Combo Box
            If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Count > 0 Then
                For Each item As Object In CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items
                    If item.ToString.Equals(defaultSettingsFile_DPNE) Then
                        CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = item
                        found = True
                    End If
                Next
            End If

            If found = False Then
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(defaultSettingsFile_DPNE)
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = defaultSettingsFile_DPNE
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns valid files found on disk but not yet saved first, then saved entries that still
    ''' exist and deserialize. Saved entries that fail are removed from My.Settings.CBXmlFiles as a
    ''' side effect. Example: saved [A, B], on disk [A, C], with B deleted, gives [C, A], and B is
    ''' dropped from settings. Matching is an exact, case-sensitive string comparison, and a
    ''' duplicated saved entry appears twice.
    ''' </summary>
    Public Function GetCheckBoxSettingFiles() As StringCollection

        Dim settings_List As StringCollection = GetCheckBoxSettingFilesFromSettings()
        Dim fileSystem_List As StringCollection = GetCheckBoxSettingFilesFromFileSystem()

        GetCheckBoxSettingFiles = New StringCollection

        For Each singFile_DPNE As String In fileSystem_List
            Dim fileIsInSettings As Boolean = False
            For Each singFileSaved_DPNE As String In settings_List
                If singFile_DPNE.Equals(singFileSaved_DPNE) Then
                    fileIsInSettings = True
                End If
            Next
            If File.Exists(singFile_DPNE) Then
                If Not fileIsInSettings Then
                    If fileIsCheckBoxXmlFile(singFile_DPNE) Then
                        GetCheckBoxSettingFiles.Add(singFile_DPNE)
                    End If
                End If
            End If
        Next

        For Each singFileSaved_DPNE As String In settings_List
            If File.Exists(singFileSaved_DPNE) AndAlso fileIsCheckBoxXmlFile(singFileSaved_DPNE) Then
                GetCheckBoxSettingFiles.Add(singFileSaved_DPNE)
            Else
                ' Safe to remove here because settings_List is a separate copy, not the settings
                ' collection being changed.
                DeleteFileFromSettings(singFileSaved_DPNE)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns a copy so callers can change My.Settings.CBXmlFiles while looping over the result;
    ''' it is empty when the setting has never been created.
    ''' </summary>
    Public Function GetCheckBoxSettingFilesFromSettings() As StringCollection

        GetCheckBoxSettingFilesFromSettings = New StringCollection

        If My.Settings.CBXmlFiles IsNot Nothing Then
            For Each singXMLFileSetting_DPNE As String In My.Settings.CBXmlFiles
                GetCheckBoxSettingFilesFromSettings.Add(singXMLFileSetting_DPNE)
            Next
        End If
    End Function

    Public Sub DeleteFileFromSettings(file_DPNE_p As String)

        If My.Settings.CBXmlFiles IsNot Nothing Then
            If My.Settings.CBXmlFiles.Count > 0 Then
                Dim tmpCount_I As Integer = My.Settings.CBXmlFiles.Count
                ' A VB array declared with Count as its upper bound has Count + 1 slots, so the
                ' last slot stays Nothing; the null check below skips it.
                Dim tmpArray(tmpCount_I) As String
                ' Loops over a copy because removing items from the StringCollection while
                ' enumerating it directly would throw.
                My.Settings.CBXmlFiles.CopyTo(tmpArray, 0)
                If tmpArray IsNot Nothing Then
                    For Each singFile_DPNE As String In tmpArray
                        If singFile_DPNE IsNot Nothing Then
                            If singFile_DPNE.Equals(file_DPNE_p) Then
                                ' Remove deletes the first equal entry, and each matching copy
                                ' triggers one Remove, so every duplicate of the path is cleared.
                                My.Settings.CBXmlFiles.Remove(singFile_DPNE)

                            End If
                        End If
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only adds combo box entries missing from the settings list and creates the list when it is
    ''' Nothing; it never removes entries.
    ''' </summary>
    Public Sub SaveFilesInSettings()
        For Each singXMLFileSetting As Object In CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items
            If singXMLFileSetting IsNot Nothing Then
                Dim found As Boolean = False

                If My.Settings.CBXmlFiles IsNot Nothing Then

                    For Each tmpFile_DPNE As String In My.Settings.CBXmlFiles
                        If tmpFile_DPNE.Equals(singXMLFileSetting.ToString) Then
                            found = True
                        End If
                    Next
                End If

                If found = False Then
                    If My.Settings.CBXmlFiles Is Nothing Then
                        My.Settings.CBXmlFiles = New StringCollection
                    End If
                    My.Settings.CBXmlFiles.Add(singXMLFileSetting.ToString)
                End If
            End If
        Next
    End Sub

    Private Function GetCheckBoxSettingFilesFromFileSystem() As StringCollection

        GetCheckBoxSettingFilesFromFileSystem = New StringCollection

        ' An empty or missing root skips the scan and returns an empty list; an unreadable folder
        ' ends it with the files found so far.
        If Not root_DP.Equals("") AndAlso Directory.Exists(root_DP) Then
            Try
                ' Only direct subfolders of the root whose names contain BinServer.Custom are
                ' searched, and within each only its top level for CheckBoxSettings*.xml. Example:
                ' root\X.BinServer.Custom\CheckBoxSettings_A.xml matches. The files are validated
                ' later by the caller.
                Dim tmpDirectory() As String = Directory.GetDirectories(root_DP, "*BinServer.Custom*")

                For Each singBinServerCustomDirPath_DP As String In tmpDirectory
                    Dim tmpXmlFiles() As String = Directory.GetFiles(singBinServerCustomDirPath_DP, "CheckBoxSettings*.xml", SearchOption.TopDirectoryOnly)
                    For Each singXMLFileSetting_DPNE As String In tmpXmlFiles
                        GetCheckBoxSettingFilesFromFileSystem.Add(singXMLFileSetting_DPNE)
                    Next
                Next
            Catch ex As UnauthorizedAccessException
            End Try
        End If
    End Function

    'LOAD SELECTED XML FILE
    Public Sub loadCbSettings()

        ' When the combo box text is empty, this blank Settings_cls reaches the grid, giving an
        ' empty object to edit and save as a new file.
        Dim xmlSettings As New Settings_cls

        Dim xmlFilePath_DPNE As String = ""
        If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Text IsNot Nothing Then
            xmlFilePath_DPNE = CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Text
        End If

        If File.Exists(xmlFilePath_DPNE) Then
            Try
                xmlSettings = objSer.ReadFromXML_DPNE(Of Settings_cls)(xmlFilePath_DPNE)
                ' Execution continues after this message, so the grid receives Nothing and is
                ' cleared.
                If xmlSettings Is Nothing Then
                    MsgBox("Plaese specify a valid CheckBox Settings File!")
                End If
            Catch ex As Exception
                MsgBox("Plaese specify a valid CheckBox Settings File!")
                Exit Sub
            End Try

        ElseIf Not xmlFilePath_DPNE.Equals("") Then
            MsgBox("The file '" & xmlFilePath_DPNE & "' doesn't exist!")
            Exit Sub
        Else
            'No settings file found
        End If

        CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject = xmlSettings

    End Sub

    ''' <summary>
    ''' An existing entry is selected by exact string match without reading the file again; a new
    ''' path is deserialized first and, if valid, added, saved to settings and selected.
    ''' </summary>
    Public Sub addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(file_DPNE_p As String)

        'Check if file exist in the comboBox

        For Each item In CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items
            If item IsNot Nothing AndAlso item.ToString.Equals(file_DPNE_p) Then
                'Select Item here

                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = item
                Exit Sub 'File was in combobox and is now selected
            End If
        Next

        If fileIsCheckBoxXmlFile(file_DPNE_p) Then
            CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(file_DPNE_p)
            SaveFilesInSettings()
            'Select Item here
            CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = file_DPNE_p
        Else
            MsgBox("Plaese specify a valid CheckBox Settings File!")
        End If

    End Sub

    ''' <summary>
    ''' Missing files and any deserialization exception both return False, so the caller cannot tell
    ''' which case occurred.
    ''' </summary>
    Public Function fileIsCheckBoxXmlFile(file_DPNE_p As String) As Boolean

        If File.Exists(file_DPNE_p) Then
            Dim xmlSettings As New Settings_cls
            Try
                xmlSettings = objSer.ReadFromXML_DPNE(Of Settings_cls)(file_DPNE_p)
                If xmlSettings IsNot Nothing Then
                    fileIsCheckBoxXmlFile = True
                    Exit Function
                End If
            Catch ex As Exception
                fileIsCheckBoxXmlFile = False
                Exit Function
            End Try
        End If

        fileIsCheckBoxXmlFile = False

    End Function

    Public Sub SaveCBXmlFile(file_DPNE_p As String)
        Try
            ' Writes whatever object the grid holds. Any exception, including one from the combo
            ' box step after a successful write, shows the same error message.
            objSer.WriteToXML_DPNE(CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject, file_DPNE_p)
            MsgBox("The file '" & file_DPNE_p & "' was saved sucessfully!")
            addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(file_DPNE_p)

            Exit Sub
        Catch ex As Exception
            MsgBox("Error on save!")
            Exit Sub
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' The dialog opens at the path shown in the form. If it is cancelled, the root stays
    ''' unchanged, but the combo box is still rebuilt.
    ''' </summary>
    Public Sub SetRoot_DP(Optional showMsgBox As Boolean = False)

        Dim tmpFbd As New FolderBrowserDialog
        tmpFbd.SelectedPath = CheckBoxSettingsManagerForm.Root_DP.Text
        If showMsgBox = True Then MsgBox("Please choose the PLM JobManager root directory!")
        If tmpFbd.ShowDialog() = DialogResult.OK Then
            My.Settings.root_DP = tmpFbd.SelectedPath
            CheckBoxSettingsManagerForm.Root_DP.Text = My.Settings.root_DP
            root_DP = My.Settings.root_DP
        End If

        'Initialize Available Xml Files Combobox
        SetCheckBoxXmlFilesToComboBox()
    End Sub

    ''' <summary>
    ''' The chosen file must deserialize before it becomes the default. The file is added to the
    ''' list and the combo box refreshed only when CBXmlFiles already exists; otherwise just the
    ''' default is stored.
    ''' </summary>
    Public Sub SetDefaultCBXmlFile()

        Dim tmpOfd As New OpenFileDialog
        If tmpOfd.ShowDialog() = DialogResult.OK Then

            If fileIsCheckBoxXmlFile(tmpOfd.FileName) Then
                My.Settings.CBXmlDefault = tmpOfd.FileName
                CheckBoxSettingsManagerForm.default_CB_Xml_File.Text = My.Settings.CBXmlDefault
                defaultSettingsFile_DPNE = My.Settings.CBXmlDefault
                If My.Settings.CBXmlFiles IsNot Nothing Then
                    Dim found As Boolean = False
                    For Each tmpFile In My.Settings.CBXmlFiles
                        If tmpFile.Equals(tmpOfd.FileName) Then found = True
                    Next

                    If found = False Then
                        My.Settings.CBXmlFiles.Add(tmpOfd.FileName)
                    End If

                    SetCheckBoxXmlFilesToComboBox()
                End If
            Else
                MsgBox("The file '" & tmpOfd.FileName & "' is not a valid CheckBox Settings file!")

            End If

        End If

    End Sub

    ''' <summary>
    ''' A path that does not exist leaves the text box unchanged.
    ''' </summary>
    Public Sub loadXMLFileToCompareToTextBox(xmlFile_DPNE As String, textBox As TextBox)

        If File.Exists(xmlFile_DPNE) Then
            textBox.Clear()
            textBox.Text = xmlFile_DPNE
        End If

    End Sub

#Region "Compare Files"
    ''' <summary>
    ''' Compares the value from ParsePath_E with .xml after upper-casing both, so a.XML passes. Each
    ''' failure shows its own message before returning False.
    ''' </summary>
    Public Function FileIsXmlFile(file_DPNE_p As String) As Boolean

        FileIsXmlFile = False
        If File.Exists(file_DPNE_p) Then
            If VALSALOR.Tools.JF_ToolsFile.ParsePath_E(file_DPNE_p).ToUpper.Equals(".xml".ToUpper) Then
                FileIsXmlFile = True
            Else
                MsgBox("The file '" & file_DPNE_p & "' is not a valid XML file!")
            End If
        Else
            MsgBox("The file '" & file_DPNE_p & "' doesn't exist!")
        End If
    End Function

    ''' <summary>
    ''' The report header comes from the five description settings plus versionStamp. The settings
    ''' that drive the comparison are the object currently in the grid; with nothing loaded, the
    ''' result box stays cleared.
    ''' </summary>
    Public Sub Compare2XmlFiles(file1_DPNE As String, file2DPNE As String)

        CheckBoxSettingsManagerForm.compareResultTextBox.Clear()

        '=========================================================================================================================================
        'Main Settings include the title block
        '=========================================================================================================================================
        Dim mainSettings_ob As New SettingsReport_cls
        mainSettings_ob.Cb1DescFull = My.Settings.Cb1DescFull
        mainSettings_ob.Cb1DescShort = My.Settings.Cb1DescShort

        mainSettings_ob.Cb2DescFull = My.Settings.Cb2DescFull
        mainSettings_ob.Cb2DescShort = My.Settings.Cb2DescShort

        mainSettings_ob.CbReportDesc = My.Settings.CbReportDesc
        mainSettings_ob.CbVersionStamp = versionStamp

        '=========================================================================================================================================
        'List of Settings
        '=========================================================================================================================================

        Dim setting2_ob As New Settings_cls
        setting2_ob = CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject

        If setting2_ob IsNot Nothing Then

            Dim cbTools_ob As New VALSALOR.PlmJobManager.CheckBox.Tools_cls(setting2_ob, mainSettings_ob)

            CheckBoxSettingsManagerForm.compareResultTextBox.Text = cbTools_ob.CompairAndReturnResultString(file1_DPNE,
                                                                                                             file2DPNE)
        End If
    End Sub

    ''' <summary>
    ''' Names the temp file from the second name plus the part of the first name after its last
    ''' underscore. Example: if ParsePath_N yields CheckBoxSettings_Prod and CheckBoxSettings_Test,
    ''' the file is CheckBoxSettings_Test_Prod_CBDif.txt in the user's temp folder.
    ''' </summary>
    Public Sub openResultTextInTxtEditor(file1_N_p As String, file2_N_p As String, text_p As String)

        Try

            Dim tmpDifFile_N As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file1_N_p)

            If tmpDifFile_N.Contains("_") Then
                tmpDifFile_N = tmpDifFile_N.Substring(tmpDifFile_N.LastIndexOf("_"c)).Trim("_"c)
            Else
                tmpDifFile_N = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file1_N_p)
            End If

            Dim tmpDifFile_NE As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file2_N_p) & "_" & tmpDifFile_N & "_CBDif.txt"

            If tmpDifFile_NE.Equals("") Then
                tmpDifFile_NE = "CBCompTempFile.txt"
            End If

            Dim tmpFilePath_DPNE As String = Path.Combine(Path.GetTempPath, tmpDifFile_NE)

            ' StreamWriter replaces any earlier result with the same name.
            Using tmpStWriter As New StreamWriter(tmpFilePath_DPNE)
                tmpStWriter.Write(text_p)
            End Using

            If File.Exists(tmpFilePath_DPNE) Then
                ' The text file is opened through the shell with whichever program is associated
                ' with it; any failure is shown as the full exception text.
                Process.Start(tmpFilePath_DPNE)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
#End Region

#Region "AdditionCBSettigs DescriptionTemplates"
    ''' <summary>
    ''' When the caller passes a property such as a My.Settings member ByRef, VB copies the new
    ''' value back into that property after the call.
    ''' </summary>
    Public Sub SaveAdditionCbSettings(text As String, ByRef saveTo As String)
        saveTo = text
    End Sub

    ''' <summary>
    ''' Fills the form with the same five description settings that Compare2XmlFiles reads for the
    ''' report header.
    ''' </summary>
    Public Sub LoadAdditionalSettings()
        CheckBoxSettingsManagerForm.Cb1DescFull.Text = My.Settings.Cb1DescFull
        CheckBoxSettingsManagerForm.Cb1DescShort.Text = My.Settings.Cb1DescShort

        CheckBoxSettingsManagerForm.Cb2DescFull.Text = My.Settings.Cb2DescFull
        CheckBoxSettingsManagerForm.Cb2DescShort.Text = My.Settings.Cb2DescShort

        CheckBoxSettingsManagerForm.CbReportDesc.Text = My.Settings.CbReportDesc

    End Sub
#End Region

End Class
