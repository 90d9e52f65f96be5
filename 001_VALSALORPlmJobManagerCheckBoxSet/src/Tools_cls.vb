' Drives a WinForms manager for checkbox XML settings files. It finds, validates, lists and stores
' those files, compares two extracted XML files, and lists and opens the TIFF and CGM images that
' sit beside them. One shared instance, reached through GetTools_obj, holds the working state:
' root folder, default file, group folder, separator, suffixes and group name. That instance
' writes straight into the controls of CheckBoxSettingsManagerForm, and most changes pass through
' settings_obj and end in WriteSettingsFile, so the stored file list, default file, root and PSPad
' path follow the UI. The group methods depend on call order:
' GetCheckBoxGroupsAndSetThemToTheComboBox fills the group fields that
' SetExtractedCBXmlFilesByGroup, GetOriginalCBDifTxtFile and the TIFF tab methods read.
Option Explicit On

Imports VALSALOR.Tools
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinListView

''' <summary>
''' Singleton: the constructor is private and the only instance is created by the shared field
''' initializer below.
''' </summary>
Public Class Tools_cls
    'STATIC MEMBERS
    Private Shared _tools_obj As New Tools_cls

    Private Shared Property tools_obj() As Tools_cls
        Get
            Return _tools_obj
        End Get
        Set(ByVal value As Tools_cls)
            _tools_obj = value
        End Set
    End Property

    ''' <summary>
    ''' Entry point for the shared instance; the instance methods below also call it as
    ''' Me.GetTools_obj, which resolves to the same object.
    ''' </summary>
    Public Shared Function GetTools_obj() As Tools_cls
        Return Tools_cls.tools_obj
    End Function

    'PRIVATE CONSTRUCTOR
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Loads the stored settings and mirrors them into the form. The current root_DP is handed to
    ''' settings_obj before LoadSettings and read back afterwards, so the tool's root becomes
    ''' whatever the loaded settings hold. Each Save button is disabled because its text box now
    ''' equals the stored value. An empty stored PSPad path starts the automatic search under the
    ''' root, which relies on root_DP having just been taken from the settings.
    ''' </summary>
    Public Sub loadSettings(ByVal settingsFile_DPNE_P As String)
        Me.settings_obj.SetCbXmlSettingsFile_DPNE(settingsFile_DPNE_P)
        Me.settings_obj.root_DP = Me.root_DP
        Me.settings_obj.LoadSettings()

        Me.root_DP = Me.settings_obj.root_DP
        Me.defaultXmlFile_DPNE = Me.settings_obj.CBXmlDefault

        'SET VALUES
        CheckBoxSettingsManagerForm.Root_DP.Text = Me.settings_obj.root_DP
        CheckBoxSettingsManagerForm.saveRootDPButton.Enabled = False

        CheckBoxSettingsManagerForm.default_CB_Xml_File.Text = Me.settings_obj.CBXmlDefault
        CheckBoxSettingsManagerForm.saveDefaultCBXmlFileButton.Enabled = False

        If Me.settings_obj.PSPadPath.Equals("") Then
            GetPSPadPath()
        Else
            CheckBoxSettingsManagerForm.PSPadPathTextBox.Text = Me.settings_obj.PSPadPath
            CheckBoxSettingsManagerForm.savePSPadButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Holds the persisted settings; every write to the settings file in this class goes through
    ''' this object's WriteSettingsFile.
    ''' </summary>
    Public Property settings_obj() As Settings_cls = New Settings_cls()
    Public Property versionStamp() As String = CBTools_2012_05_Main_VersionStamp.VersionStampStatic
    Public Property root_DP() As String = ""
    Public Property defaultXmlFile_DPNE() As String = ""
    Public Property objSer() As JF_ObjectSerialization_cls = New JF_ObjectSerialization_cls
    Public Property jobManagerExtention() As String = ""
    Public Property compare() As Boolean = False
    ''' <summary>
    ''' Path of the original difference file chosen in SetOriginalDifTifFileToTextBox;
    ''' ComapreXmlFilesInPSPad passes it to PSPad in quotes, even while it is still empty.
    ''' </summary>
    Public Property cbDifTifFileOriginal() As String = ""
    ''' <summary>
    ''' Folder of the first extracted XML file, set by GetCheckBoxGroupsAndSetThemToTheComboBox; the
    ''' group file, difference file and TIFF searches look only in this folder.
    ''' </summary>
    Public Property cbGroupDir() As String = ""
    ''' <summary>
    ''' Suffixes after the separator in the names of the first and second extracted XML files, e.g.
    ''' A and B for doorX_A and doorX_B.
    ''' </summary>
    Public Property cbGroupExtention1() As String = ""
    Public Property cbGroupExtention2() As String = ""
    Public Property getNewCBGroups() As Boolean = True
    ''' <summary>
    ''' Group part of the current file names, e.g. doorX; choosing a group in the combo box
    ''' overwrites it.
    ''' </summary>
    Public Property actGroupName() As String = ""
    ''' <summary>
    ''' Separator between group name and suffix: "_" by default, "_#" when the first file's name
    ''' contains "_#".
    ''' </summary>
    Public Property extentionStartString() As String = "_"
    ''' <summary>
    ''' Name given to the default settings file that is created when no settings file is known.
    ''' </summary>
    Private Property CBXmlFileName_NE() As String = "CheckBoxSettings.xml"
    Public Property firstStart() As Boolean = True

#Region "CB XML File Management"
    ''' <summary>
    ''' Rebuilds the file combo box. If no settings file is known but the root exists, it creates
    ''' the settings folder, saves the property grid's object there as CheckBoxSettings.xml, makes
    ''' that file the default and stops, because saving has already listed and selected it.
    ''' Otherwise it lists the files found, stores them in the settings and selects the first. If
    ''' the default file exists, that file is selected instead, and added first when missing. With
    ''' no files and no root, the combo box stays empty.
    ''' </summary>
    Public Sub SetCheckBoxXmlFilesToComboBox()
        CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Clear()

        ' GetCheckBoxSettingFiles runs here and again for the loop, so the files are found and
        ' parsed twice; invalid stored entries are already dropped by the first call.
        If Me.GetCheckBoxSettingFiles.Count = 0 Then
            If IO.Directory.Exists(Me.root_DP) Then
                Dim defaultCbXmlSettingsDir_DP As String = IO.Path.Combine(Me.root_DP, Me.settings_obj.CbXmlSettingsFileDirName)
                If Not IO.Directory.Exists(defaultCbXmlSettingsDir_DP) Then
                    IO.Directory.CreateDirectory(defaultCbXmlSettingsDir_DP)
                End If

                Dim defaultCbXmlFile_DPNE As String = IO.Path.Combine(defaultCbXmlSettingsDir_DP, Me.CBXmlFileName_NE)

                ' Puts a settings object into the grid before saving, because SaveCBXmlFile writes
                ' the grid's object; with no path in the combo text this is a new, empty
                ' Settings_cls.
                Me.loadCbSettings()

                Me.SaveCBXmlFile(defaultCbXmlFile_DPNE)
                ' SetDefaultCBXmlFile refreshes this combo box again when the stored list exists.
                ' Saving has just added the new file to that list, so when the file parses, the
                ' nested refresh finds it and takes the listing branch.
                Me.SetDefaultCBXmlFile(False, defaultCbXmlFile_DPNE)

                Exit Sub
            End If
        Else
            Dim file_DPNE As String
            For Each file_DPNE In Me.GetCheckBoxSettingFiles
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(file_DPNE)
            Next
        End If

        ' Stores every listed entry; this step only adds entries and never removes any.
        Me.SaveFilesInSettings()

        If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Count > 0 Then
            CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items(0)
        End If

        If IO.File.Exists(Me.defaultXmlFile_DPNE) Then
            Dim fileAllreadyInCB As Boolean = False
            If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Count > 0 Then
                With CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items
                    If .Contains(Me.defaultXmlFile_DPNE) Then
                        CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = Me.defaultXmlFile_DPNE
                        fileAllreadyInCB = True
                    End If
                End With
            End If
            If Not fileAllreadyInCB Then
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(Me.defaultXmlFile_DPNE)
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = Me.defaultXmlFile_DPNE
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merges the stored list with the files found on disk. Files found on disk come first, but
    ''' only if they exist, parse as checkbox settings and are not already stored. Stored files that
    ''' still exist and parse follow. Stored files that fail either test are removed from the
    ''' settings, with one settings write per removal. Matching is a case-sensitive string
    ''' comparison, so C:\a.xml and c:\A.xml count as two entries. Example: stored {X} and found {X,
    ''' Y} give {Y, X}.
    ''' </summary>
    Public Function GetCheckBoxSettingFiles() As Collections.Specialized.StringCollection
        Dim settingsListFromsettings As Collections.Specialized.StringCollection = Me.GetCheckBoxSettingFilesFromSettings()
        Dim settingsListFromFileSystem As Collections.Specialized.StringCollection = Me.GetCheckBoxSettingFilesFromFileSystem()

        Dim returnList As New Collections.Specialized.StringCollection

        'UPDATE FILE PATH
        For Each file_DPNE As String In settingsListFromFileSystem
            'CHECK IF IT IS ALLREADY IN THERE
            Dim fileAllreadyThere As Boolean = False
            For Each settingsFile As String In settingsListFromsettings
                If file_DPNE.Equals(settingsFile) Then
                    fileAllreadyThere = True
                End If
            Next
            'IF DOESNT EXITS ADD TO SETTINGS ELSE CONTINUE
            If IO.File.Exists(file_DPNE) Then
                If Not fileAllreadyThere Then
                    If Me.fileIsCheckBoxXmlFile(file_DPNE) Then
                        returnList.Add(file_DPNE)
                    End If
                End If
            End If

        Next

        For Each settingsFile As String In settingsListFromsettings
            If IO.File.Exists(settingsFile) AndAlso Me.fileIsCheckBoxXmlFile(settingsFile) Then
                returnList.Add(settingsFile)
            Else
                Me.DeleteFileFromSettings(settingsFile)

            End If
        Next

        Return returnList
    End Function

    ''' <summary>
    ''' Copies the stored list into a new collection, so callers can remove entries from the
    ''' settings while they walk the copy; a missing list gives an empty collection.
    ''' </summary>
    Public Function GetCheckBoxSettingFilesFromSettings() As Collections.Specialized.StringCollection
        Dim returnList As New Collections.Specialized.StringCollection
        If Me.settings_obj.CBXmlFiles IsNot Nothing Then
            Dim file_DPNE As String
            For Each file_DPNE In Me.settings_obj.CBXmlFiles
                returnList.Add(file_DPNE)
            Next
        End If
        Return returnList
    End Function

    ''' <summary>
    ''' Removes every stored entry equal to the given path, then writes the settings file even when
    ''' nothing matched. The entries are first copied into an array so the collection is not changed
    ''' while it is enumerated. The array has Count + 1 slots because a VB array bound is its upper
    ''' index; the extra slot stays Nothing and the null check skips it.
    ''' </summary>
    Public Sub DeleteFileFromSettings(ByVal file_DPNE_p As String)
        If Me.settings_obj.CBXmlFiles IsNot Nothing Then
            If Me.settings_obj.CBXmlFiles.Count > 0 Then
                Dim tempArray(Me.settings_obj.CBXmlFiles.Count) As String
                Me.settings_obj.CBXmlFiles.CopyTo(tempArray, 0)
                If tempArray IsNot Nothing Then
                    For Each file_DPNE As String In tempArray
                        If file_DPNE IsNot Nothing Then
                            If file_DPNE.Equals(file_DPNE_p) Then
                                Me.settings_obj.CBXmlFiles.Remove(file_DPNE)
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Me.settings_obj.WriteSettingsFile()
    End Sub

    ''' <summary>
    ''' Adds each combo box entry that is not yet stored, creating the stored list on first use,
    ''' then writes the settings file. Entries already stored, including stored ones no longer in
    ''' the combo box, are left as they are.
    ''' </summary>
    Public Sub SaveFilesInSettings()
        For Each item As Object In CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items

            If item IsNot Nothing Then
                Dim vorhanden As Boolean = False
                If Me.settings_obj.CBXmlFiles IsNot Nothing Then
                    For Each file As String In Me.settings_obj.CBXmlFiles
                        If file.Equals(item.ToString) Then
                            vorhanden = True
                        End If
                    Next
                End If
                If Not vorhanden Then
                    If Me.settings_obj.CBXmlFiles Is Nothing Then
                        Me.settings_obj.CBXmlFiles = New System.Collections.Specialized.StringCollection
                    End If
                    Me.settings_obj.CBXmlFiles.Add(item.ToString)
                End If
            End If

        Next
        Me.settings_obj.WriteSettingsFile()
    End Sub

    ''' <summary>
    ''' Searches only the folders directly under the root whose names match "*Bin*Custom*", and
    ''' only their top level, for "CheckBoxSettings*.xml". An empty or missing root gives an
    ''' empty list.
    ''' </summary>
    Private Function GetCheckBoxSettingFilesFromFileSystem() As Collections.Specialized.StringCollection
        Dim returnValue As New Collections.Specialized.StringCollection
        If Not Me.root_DP.Equals("") AndAlso IO.Directory.Exists(Me.root_DP) Then
            Dim defCbXmlFileNEPattern As String = "CheckBoxSettings*.xml"
            Dim matchDirs_DP() As String = System.IO.Directory.GetDirectories(Me.root_DP, "*Bin*Custom*")
            For Each matchDir_DP As String In matchDirs_DP
                Dim matchFiles_DPNE() As String = System.IO.Directory.GetFiles(matchDir_DP, defCbXmlFileNEPattern, IO.SearchOption.TopDirectoryOnly)
                For Each matchFile_DPNE In matchFiles_DPNE
                    returnValue.Add(matchFile_DPNE)
                Next
            Next
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Loads the file named in the combo box text into the property grid. Empty text leaves a new,
    ''' empty Settings_cls in the grid. A missing file, or a read that throws, shows a message and
    ''' leaves the grid unchanged. A read that returns Nothing also shows the message but still
    ''' assigns Nothing to the grid.
    ''' </summary>
    Public Sub loadCbSettings()
        Dim tempCB_Settings As New VALSALOR.PlmJobManager.CheckBox.Settings_cls
        Dim file_DPNE As String = ""

        If CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Text IsNot Nothing Then
            file_DPNE = CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Text
        End If

        If IO.File.Exists(file_DPNE) Then
            Try

                tempCB_Settings = Me.objSer.ReadFromXML_DPNE(Of VALSALOR.PlmJobManager.CheckBox.Settings_cls)(file_DPNE)
                If tempCB_Settings Is Nothing Then
                    MsgBox("Plaese specify a valid CheckBox Settings File!")
                End If
            Catch ex As Exception
                MsgBox("Plaese specify a valid CheckBox Settings File!")
                Exit Sub
            End Try
        Else
            If Not file_DPNE.Equals("") Then
                MsgBox("The file '" & file_DPNE & "' doesn't exist!")
                Exit Sub
            End If
        End If

        CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject = tempCB_Settings
    End Sub

    ''' <summary>
    ''' Selects the entry equal to the path if it is listed. Otherwise the path is added only if it
    ''' parses as checkbox settings; the list is then stored and the new entry selected.
    ''' </summary>
    Public Sub addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(ByVal file_DPNE_p As String)

        Dim fileIsAllreadyThere As Boolean = False
        For Each item As Object In CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items
            If item IsNot Nothing Then
                If item.ToString.Equals(file_DPNE_p) Then
                    CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = item
                    fileIsAllreadyThere = True
                    Exit For
                End If
            End If
        Next

        If Not fileIsAllreadyThere Then
            If Me.fileIsCheckBoxXmlFile(file_DPNE_p) Then
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.Items.Add(file_DPNE_p)
                Me.SaveFilesInSettings()
                CheckBoxSettingsManagerForm.availableCBXmlFilesComboBox.SelectedItem = file_DPNE_p
            Else
                MsgBox("Plaese specify a valid CheckBox Settings File!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' True only when the file exists and deserializes to a non-Nothing Settings_cls; any exception
    ''' from the reader counts as False. This is the check used before files are listed or set as
    ''' default.
    ''' </summary>
    Public Function fileIsCheckBoxXmlFile(ByVal file_DPNE_p As String) As Boolean
        If IO.File.Exists(file_DPNE_p) Then
            Dim tempCB_Settings As New VALSALOR.PlmJobManager.CheckBox.Settings_cls
            Try
                tempCB_Settings = Me.objSer.ReadFromXML_DPNE(Of VALSALOR.PlmJobManager.CheckBox.Settings_cls)(file_DPNE_p)
                If tempCB_Settings IsNot Nothing Then
                    Return True
                End If
            Catch ex As Exception
                Return False
            End Try
        End If

        Return False
    End Function

    ''' <summary>
    ''' Writes the grid's current object to the path, then lists and selects that path. Any
    ''' exception from either the write or the listing shows one generic message.
    ''' </summary>
    Public Sub SaveCBXmlFile(ByVal file_DPNE_p As String)
        Try
            Me.objSer.WriteToXML_DPNE(CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject, file_DPNE_p)

            Me.addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(file_DPNE_p)
        Catch ex As Exception
            MsgBox("Error on save!")
        End Try
    End Sub
#End Region

#Region "Root_DP Management"
    ''' <summary>
    ''' Chooses the root by precedence: an explicit root_DP_p wins, then the JobMgr_Root_DP
    ''' environment variable when fromEnvironmentVariable is set, then a folder dialog when
    ''' showFolderDialog is set. An explicit empty string is accepted and clears the root; a
    ''' non-empty value must be an existing folder, and so must the environment value. Each accepted
    ''' value is copied to the settings, the form and root_DP, in that order. The combo box is
    ''' rebuilt at the end even if nothing changed.
    ''' </summary>
    Public Sub SetRoot_DP(Optional ByVal showFolderDialog As Boolean = True, Optional ByVal showMsgBox As Boolean = False, Optional ByVal fromEnvironmentVariable As Boolean = False, Optional ByVal root_DP_p As String = Nothing)
        If root_DP_p IsNot Nothing Then
            If IO.Directory.Exists(root_DP_p) Or root_DP_p.Equals("") Then
                Me.settings_obj.root_DP = root_DP_p
                CheckBoxSettingsManagerForm.Root_DP.Text = Me.settings_obj.root_DP
                Me.root_DP = Me.settings_obj.root_DP
                CheckBoxSettingsManagerForm.saveRootDPButton.Enabled = False
            End If
        Else
            If fromEnvironmentVariable Then
                Dim jobMgr_Root_Dp_env As String = System.Environment.GetEnvironmentVariable("JobMgr_Root_DP")
                If jobMgr_Root_Dp_env IsNot Nothing Then
                    If System.IO.Directory.Exists(jobMgr_Root_Dp_env) Then

                        Me.settings_obj.root_DP = jobMgr_Root_Dp_env
                        CheckBoxSettingsManagerForm.Root_DP.Text = Me.settings_obj.root_DP
                        Me.root_DP = Me.settings_obj.root_DP
                        CheckBoxSettingsManagerForm.saveRootDPButton.Enabled = False
                    End If
                End If
            Else
                If showFolderDialog Then
                    Dim rootDialog As New FolderBrowserDialog
                    ' The dialog starts at the root currently shown, and only OK changes anything.
                    rootDialog.SelectedPath = CheckBoxSettingsManagerForm.Root_DP.Text

                    If showMsgBox Then MsgBox("Please choose the PLM JobManager root directory!")
                    If rootDialog.ShowDialog = DialogResult.OK Then
                        Me.settings_obj.root_DP = rootDialog.SelectedPath
                        CheckBoxSettingsManagerForm.Root_DP.Text = Me.settings_obj.root_DP
                        Me.root_DP = Me.settings_obj.root_DP
                        CheckBoxSettingsManagerForm.saveRootDPButton.Enabled = False
                    End If
                End If
            End If
        End If

        Me.SetCheckBoxXmlFilesToComboBox()
    End Sub
#End Region

#Region "Default Xml File"
    ''' <summary>
    ''' Sets the default settings file. A file dialog opens only when no path is passed and
    ''' showFileDialog is true; a cancelled dialog or an empty path just disables the Save button. A
    ''' file that does not parse as checkbox settings is rejected with a message. An accepted file
    ''' is also added to the stored list and the combo box is rebuilt, but only when that list
    ''' already exists. The settings file is written in every case.
    ''' </summary>
    Public Sub SetDefaultCBXmlFile(ByVal showFileDialog As Boolean, Optional ByVal defaultXml_DPNE_p As String = "")
        Dim xmlFile_DPNE As String = ""

        If defaultXml_DPNE_p.Equals("") And showFileDialog Then
            Dim xmlFileDialog As New OpenFileDialog
            If xmlFileDialog.ShowDialog = DialogResult.OK Then
                xmlFile_DPNE = xmlFileDialog.FileName
            End If

        Else
            xmlFile_DPNE = defaultXml_DPNE_p
        End If

        If Not xmlFile_DPNE.Equals("") Then

            If Me.fileIsCheckBoxXmlFile(xmlFile_DPNE) Then
                Me.settings_obj.CBXmlDefault = xmlFile_DPNE
                CheckBoxSettingsManagerForm.default_CB_Xml_File.Text = Me.settings_obj.CBXmlDefault
                Me.defaultXmlFile_DPNE = Me.settings_obj.CBXmlDefault
                If Me.settings_obj.CBXmlFiles IsNot Nothing Then
                    Dim fileAllreadyThere As Boolean = False
                    For Each file_DPNE As String In Me.settings_obj.CBXmlFiles
                        If file_DPNE.Equals(xmlFile_DPNE) Then
                            fileAllreadyThere = True
                        End If
                    Next
                    If Not fileAllreadyThere Then
                        Me.settings_obj.CBXmlFiles.Add(xmlFile_DPNE)
                    End If
                    Me.SetCheckBoxXmlFilesToComboBox()
                End If
                CheckBoxSettingsManagerForm.saveDefaultCBXmlFileButton.Enabled = False
            Else
                MsgBox("The file '" & xmlFile_DPNE & "' is not a valid CheckBox Settings file!")
            End If
        Else
            CheckBoxSettingsManagerForm.saveDefaultCBXmlFileButton.Enabled = False
        End If

        Me.settings_obj.WriteSettingsFile()
    End Sub

    ''' <summary>
    ''' Puts the path into the text box only when the file exists; a missing path leaves the old
    ''' text in place.
    ''' </summary>
    Public Sub loadXMLFileToCompareToTextBox(ByVal xmlFile_DPNE As String, ByVal textBox As TextBox)
        If IO.File.Exists(xmlFile_DPNE) Then
            textBox.Clear()
            textBox.Text = xmlFile_DPNE
        End If
    End Sub

    ''' <summary>
    ''' Checks that the file exists, then compares the extension returned by ParsePath_E with .xml
    ''' in upper case; each failure shows its own message and returns False.
    ''' </summary>
    Public Function FileIsXmlFile(ByVal file_DPNE_p As String) As Boolean
        Dim returnValue As Boolean = False

        If IO.File.Exists(file_DPNE_p) Then
            Dim tempExtention_E As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_E(file_DPNE_p)
            If tempExtention_E.ToUpper.Equals(".xml".ToUpper) Then
                returnValue = True
            Else
                MsgBox("The file '" & file_DPNE_p & "' is not a valid XML file!")
            End If
        Else
            MsgBox("The file '" & file_DPNE_p & "' doesn't exist!")
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Compares two existing XML files using the checkbox settings shown in the grid and opens the
    ''' result in a new tab. The report object takes its descriptions from settings_obj and its
    ''' version stamp from this tool. The tab's text box is tagged tempCompair, which marks it as
    ''' unsaved output for openResultTextInTxtEditor and ComapreXmlFilesInPSPad. Nothing happens
    ''' when either file is missing or the grid holds no object.
    ''' </summary>
    Public Sub Compare2XmlFiles(ByVal file1_DPNE As String, ByVal file2DPNE As String)
        If IO.File.Exists(file1_DPNE) AndAlso IO.File.Exists(file2DPNE) Then

            Dim SetRepOrt_obj As New SettingsReport_cls()
            SetRepOrt_obj.Cb1DescFull = Me.settings_obj.Cb1DescFull
            SetRepOrt_obj.Cb1DescShort = Me.settings_obj.Cb1DescShort
            SetRepOrt_obj.Cb2DescFull = Me.settings_obj.Cb2DescFull
            SetRepOrt_obj.Cb2DescShort = Me.settings_obj.Cb2DescShort
            SetRepOrt_obj.CbReportDesc = Me.settings_obj.CbReportDesc
            SetRepOrt_obj.CbVersionStamp = Me.versionStamp

            Dim cb_sett_obj As New VALSALOR.PlmJobManager.CheckBox.Settings_cls()
            cb_sett_obj = CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject
            If cb_sett_obj IsNot Nothing Then
                Dim compareTools_obj As New VALSALOR.PlmJobManager.CheckBox.Tools_cls(cb_sett_obj, SetRepOrt_obj)
                Dim resultString As String = compareTools_obj.CompairAndReturnResultString(file1_DPNE, file2DPNE)

                ' The tab title is "Comp. " plus the current time as day.month.year hours:minutes;
                ' ComapreXmlFilesInPSPad later turns this title into a file name.
                Dim tabText As String = "Comp. " & DateTime.Now.ToString("dd.MM.yyyy HH:mm")
                Me.CreateNewTabWithTextBoxForCompare(tabText, "tempCompair", resultString)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the text of a compare tab with the program associated with its file. A control without
    ''' a Tag is replaced by the first control of the first tab, and if that has no Tag either,
    ''' nothing happens. A Tag that is an existing path is opened directly. A tempCompair Tag first
    ''' writes the control's text to a file in the temp folder, overwriting any earlier file of that
    ''' name. Any exception is shown in full.
    ''' </summary>
    Public Sub openResultTextInTxtEditor(ByVal file1_N_p As String, ByVal file2_N_p As String, ByVal control As System.Windows.Forms.Control)
        Try
            If control.Tag Is Nothing Then
                If CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs(0) IsNot Nothing Then
                    control = CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs(0).TabPage.Controls.Item(0)

                End If
                If control.Tag Is Nothing Then
                    Exit Sub
                End If
            End If

            If IO.File.Exists(control.Tag) Then
                System.Diagnostics.Process.Start(control.Tag)
            Else
                If control.Tag.Equals("tempCompair") Then
                    Dim differenceFileNameTmp As String
                    ' Example of the temp file name: if ParsePath_N gives grp_A for file1 and
                    ' grp_B for file2, the part after the last underscore of the first name (A) is
                    ' joined in, giving grp_B_A_CBDif.txt. A first name with no underscore is used
                    ' whole.
                    differenceFileNameTmp = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file1_N_p)
                    If differenceFileNameTmp.Contains("_") Then
                        differenceFileNameTmp = differenceFileNameTmp.Substring(differenceFileNameTmp.LastIndexOf("_"c)).Trim("_")
                    Else
                        differenceFileNameTmp = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file1_N_p)
                    End If

                    Dim differenceFileNE As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(file2_N_p) & "_" & differenceFileNameTmp & "_" & "CBDif.txt"
                    If differenceFileNE.Equals("") Then
                        differenceFileNE = "CBCompTempFile.txt"
                    End If
                    Dim differenceFileP As String = IO.Path.Combine(IO.Path.GetTempPath, differenceFileNE)

                    Using sw As New IO.StreamWriter(differenceFileP)
                        sw.Write(control.Text)
                    End Using
                    If IO.File.Exists(differenceFileP) Then
                        System.Diagnostics.Process.Start(differenceFileP)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region

#Region "General Settings"
    ''' <summary>
    ''' The caller passes the target setting by reference; the settings file is written right after
    ''' the assignment.
    ''' </summary>
    Public Sub SaveAdditionCbSettings(ByVal text As String, ByRef saveTo As String)
        saveTo = text
        Me.settings_obj.WriteSettingsFile()
    End Sub

    ''' <summary>
    ''' Fills the description and extracted-file text boxes from the stored settings; nothing is
    ''' written back.
    ''' </summary>
    Public Sub LoadAdditionalSettings()
        CheckBoxSettingsManagerForm.Cb1DescFull.Text = Me.settings_obj.Cb1DescFull
        CheckBoxSettingsManagerForm.Cb1DescShort.Text = Me.settings_obj.Cb1DescShort
        CheckBoxSettingsManagerForm.Cb2DescFull.Text = Me.settings_obj.Cb2DescFull
        CheckBoxSettingsManagerForm.Cb2DescShort.Text = Me.settings_obj.Cb2DescShort
        CheckBoxSettingsManagerForm.CbReportDesc.Text = Me.settings_obj.CbReportDesc
        CheckBoxSettingsManagerForm.xml1TextBox.Text = Me.settings_obj.CbExtractedFile1
        CheckBoxSettingsManagerForm.xml2TextBox.Text = Me.settings_obj.CbExtractedFile2
    End Sub

#End Region

#Region "DirectoryMgt"
    ''' <summary>
    ''' Deletes the file only after OK in the confirmation box, then rebuilds the list; that rebuild
    ''' drops the deleted path from the stored settings because the file no longer exists.
    ''' </summary>
    Public Sub DeleteCbXmlFile(ByVal fileName_DPNE_p As String)
        If IO.File.Exists(fileName_DPNE_p) Then
            If MsgBox("Do you want to delete the file '" & fileName_DPNE_p & "'", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
                IO.File.Delete(fileName_DPNE_p)
                Me.SetCheckBoxXmlFilesToComboBox()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts explorer.exe with the folder as its argument; the path is neither checked nor quoted
    ''' here.
    ''' </summary>
    Public Sub OpenDirectory(ByVal dir_DP_p As String)
        System.Diagnostics.Process.Start("explorer.exe", dir_DP_p)
    End Sub

#End Region

#Region "PSPad Management"
    ''' <summary>
    ''' Sets the PSPad executable path in one of three ways. An explicit psPadExe_p is accepted when
    ''' it is empty, which clears the path, or when the file exists. Otherwise, with showFileDialog,
    ''' a file dialog opens in the folder of the current path if that folder exists. Otherwise
    ''' root_DP\03-BinPublic\PSPad editor\PSPad.exe is used if that file exists. Rejected or
    ''' cancelled values change nothing, but the settings file is written in every case.
    ''' </summary>
    Public Sub GetPSPadPath(Optional ByVal showFileDialog As Boolean = False, Optional ByVal psPadExe_p As String = Nothing)
        If psPadExe_p Is Nothing Then
            If showFileDialog Then
                Dim psPadDialog As New OpenFileDialog
                If Not CheckBoxSettingsManagerForm.PSPadPathTextBox.Text.Equals("") Then
                    If IO.Directory.Exists(VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.PSPadPathTextBox.Text)) Then
                        psPadDialog.InitialDirectory = VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.PSPadPathTextBox.Text)
                    End If
                End If

                If psPadDialog.ShowDialog = DialogResult.OK Then
                    Me.settings_obj.PSPadPath = psPadDialog.FileName
                    CheckBoxSettingsManagerForm.PSPadPathTextBox.Text = psPadDialog.FileName
                    CheckBoxSettingsManagerForm.savePSPadButton.Enabled = False

                End If
            Else
                Dim psPadExeNE As String = "PSPad.exe"
                Dim psPadDir As String = IO.Path.Combine("03-BinPublic", "PSPad editor")
                Dim psPadDirNE_DP As String = IO.Path.Combine(psPadDir, psPadExeNE)
                Dim psPadPath_DPNE As String = ""
                Dim psPadPartPath_DP As String = ""

                If (Not Me.root_DP.Equals("")) AndAlso (IO.Directory.Exists(Me.root_DP)) Then
                    psPadPartPath_DP = IO.Path.Combine(Me.root_DP, psPadDirNE_DP)
                    If IO.File.Exists(psPadPartPath_DP) Then
                        Me.settings_obj.PSPadPath = psPadPartPath_DP

                        CheckBoxSettingsManagerForm.PSPadPathTextBox.Text = psPadPartPath_DP
                        CheckBoxSettingsManagerForm.savePSPadButton.Enabled = False
                    End If
                End If
            End If

        Else
            If psPadExe_p.Equals("") Or IO.File.Exists(psPadExe_p) Then
                Me.settings_obj.PSPadPath = psPadExe_p

                CheckBoxSettingsManagerForm.PSPadPathTextBox.Text = psPadExe_p
                CheckBoxSettingsManagerForm.savePSPadButton.Enabled = False
            End If
        End If

        Me.settings_obj.WriteSettingsFile()
    End Sub

    ''' <summary>
    ''' Opens PSPad with every unsaved compare result, the original difference file and the two XML
    ''' files. Each tab whose first control is tagged tempCompair is written to a temp file named
    ''' after the tab title, and the quoted paths are added in tab order. The argument list ends
    ''' with the quoted original difference file (even when empty), then /D and both quoted XML
    ''' files. If no PSPad path exists, only a message is shown.
    ''' </summary>
    Public Sub ComapreXmlFilesInPSPad(ByVal xmlFile1_DPNE_p As String, ByVal xmlFile2_DPNE_p As String)
        If IO.File.Exists(Me.settings_obj.PSPadPath) Then
            Dim xmlDiffList As New System.Diagnostics.ProcessStartInfo
            xmlDiffList.FileName = Me.settings_obj.PSPadPath
            xmlDiffList.Arguments = ""

            Dim diffId As Integer = 1
            For Each tabItem As Infragistics.Win.UltraWinTabControl.UltraTab In CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs

                If tabItem.TabPage.Controls.Count > 0 AndAlso tabItem.TabPage.Controls(0).Tag IsNot Nothing AndAlso tabItem.TabPage.Controls(0).Tag.Equals("tempCompair") Then

                    ' Example of turning a title into a file name: spaces become underscores, then
                    ' dots and colons become dashes, so "Comp. dd.MM.yyyy HH:mm" becomes
                    ' "Comp-_dd-MM-yyyy_HH-mm_CBDif_temp_1.txt" for the first matching tab.
                    Dim differenceFileNE_tmp As String = tabItem.Text
                    differenceFileNE_tmp = differenceFileNE_tmp.Replace(" ", "_")
                    differenceFileNE_tmp = differenceFileNE_tmp.Replace(".", "-")
                    differenceFileNE_tmp = differenceFileNE_tmp.Replace(":", "-")
                    differenceFileNE_tmp = differenceFileNE_tmp & "_" & "CBDif_temp_" & diffId.ToString & ".txt"

                    Dim differenceFileP As String = IO.Path.Combine(IO.Path.GetTempPath, differenceFileNE_tmp)
                    Using sw As New IO.StreamWriter(differenceFileP)
                        sw.Write(tabItem.TabPage.Controls(0).Text)
                    End Using

                    If IO.File.Exists(differenceFileP) Then
                        xmlDiffList.Arguments = xmlDiffList.Arguments & """" & differenceFileP & """" & " "
                    End If

                    ' Counts only tempCompair tabs, so two results with the same title still get
                    ' distinct file names.
                    diffId += 1
                End If
            Next

            xmlDiffList.Arguments = xmlDiffList.Arguments & """" & Me.cbDifTifFileOriginal & """" & " /D " & """" & xmlFile1_DPNE_p & """" & " " & """" & xmlFile2_DPNE_p & """"

            System.Diagnostics.Process.Start(xmlDiffList)
        Else
            MsgBox("Please specify the PSPad.exe program in the settings!")
        End If
    End Sub
#End Region

#Region "Compare Tif Files"
    ''' <summary>
    ''' Lists the TIFF and CGM files found in the folders of the two extracted XML files. With a
    ''' group selected, only files that start with the group name and an underscore are taken. The
    ''' second folder is skipped when it equals the folder listed before it. Each item keeps the
    ''' full path in Tag and the file name as its value, plus an image index and size, type and date
    ''' columns.
    ''' </summary>
    Public Sub SetTiffFilesToDropDownList()
        CheckBoxSettingsManagerForm.UltraListView1.Items.Clear()

        Dim fileExtentions() As String = {"*.tif*", "*.cgm"}
        Dim newFileExtentions As String()

        If (CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text IsNot Nothing) AndAlso (Not CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text.Equals("")) AndAlso (Not CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text.Equals("all")) Then
            Dim tempfileExtList As New List(Of String)
            For Each tempFileExt As String In fileExtentions
                Dim fileName As String = CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text & "_" & tempFileExt
                tempfileExtList.Add(fileName)
                ' A group name ending in an underscore gives a double underscore in the pattern,
                ' so a second pattern with three underscores is added as well. Example: group abc_
                ' gives abc__*.tif* and abc___*.tif*.
                If fileName.Contains("__") Then
                    fileName = fileName.Replace("__", "___")
                    tempfileExtList.Add(fileName)
                End If
            Next

            newFileExtentions = tempfileExtList.ToArray

        Else
            newFileExtentions = fileExtentions
        End If

        ' Declared outside the loop, so it keeps the last folder listed across all patterns; the
        ' second-folder test below compares against this value.
        Dim dir_DP As String = ""
        Dim fileExtention As String
        For Each fileExtention In newFileExtentions
            If (Not CheckBoxSettingsManagerForm.xml1TextBox.Text.Equals("")) AndAlso (IO.Directory.Exists(VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml1TextBox.Text))) Then
                dir_DP = VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml1TextBox.Text)

                Dim fileArray() As String = IO.Directory.GetFiles(dir_DP, fileExtention, IO.SearchOption.TopDirectoryOnly)
                For Each fileD As String In fileArray
                    Dim fileIF As New IO.FileInfo(fileD)
                    Dim userItem As Infragistics.Win.UltraWinListView.UltraListViewItem
                    userItem = CheckBoxSettingsManagerForm.UltraListView1.Items.Add(Nothing, Nothing)

                    userItem.Tag = fileIF.FullName
                    userItem.Value = fileIF.Name
                    userItem.Appearance.Image = AddImageToListAndReturnIndex(fileIF.FullName)


                    Dim subitem_size = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("size"))
                    Dim subitem_type = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("type"))
                    Dim subitem_editDate = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("date"))

                    ' Size in kilobytes of 1024 bytes with three decimals, e.g. 1536 bytes gives
                    ' 1.500 KB under an English culture.
                    Dim kiloBytes As Double = fileIF.Length / 1024

                    subitem_size.Value = kiloBytes.ToString("N3") & " KB"
                    subitem_type.Value = fileIF.Extension & " File"
                    subitem_editDate.Value = fileIF.LastWriteTime.ToString("dd.MM.yyyy HH:mm")
                Next
            End If

            If (Not CheckBoxSettingsManagerForm.xml2TextBox.Text.Equals("")) AndAlso (IO.Directory.Exists(VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml2TextBox.Text))) AndAlso (Not dir_DP.Equals(VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml2TextBox.Text))) Then
                dir_DP = VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml2TextBox.Text)
                Dim fileArray() As String = IO.Directory.GetFiles(dir_DP, fileExtention, IO.SearchOption.TopDirectoryOnly)
                For Each fileD As String In fileArray
                    Dim fileIF As New IO.FileInfo(fileD)
                    Dim userItem As Infragistics.Win.UltraWinListView.UltraListViewItem
                    userItem = CheckBoxSettingsManagerForm.UltraListView1.Items.Add(Nothing, Nothing)

                    userItem.Tag = fileIF.FullName
                    userItem.Value = fileIF.Name
                    userItem.Appearance.Image = AddImageToListAndReturnIndex(fileIF.FullName)


                    Dim subitem_size = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("size"))
                    Dim subitem_type = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("type"))
                    Dim subitem_editDate = userItem.SubItems(CheckBoxSettingsManagerForm.UltraListView1.SubItemColumns("date"))

                    Dim kiloBytes As Double = fileIF.Length / 1024

                    subitem_size.Value = kiloBytes.ToString("N3") & " KB"
                    subitem_type.Value = fileIF.Extension & " File"
                    subitem_editDate.Value = fileIF.LastWriteTime.ToString("dd.MM.yyyy HH:mm")
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' The selected items are first offered to the program definitions of the checkbox settings.
    ''' Only when none of those builds a command line is the clicked file opened with its associated
    ''' program. Exceptions are shown as a message.
    ''' </summary>
    Public Sub OpenFileFromDropDownList(ByVal itemInfo_p As Infragistics.Win.UltraWinListView.UltraListViewItem)
        Try
            If Not Me.GetTools_obj.ExecuteProgramDef() Then
                If IO.File.Exists(itemInfo_p.Tag) Then
                    System.Diagnostics.Process.Start(itemInfo_p.Tag)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Image index for the list: 1 when the upper-case extension contains .TIF (so .tiff counts
    ''' too), 2 when it contains .CGM, and 0 otherwise.
    ''' </summary>
    Public Function AddImageToListAndReturnIndex(ByVal file_DPNE As Object) As Integer
        Dim fileExtention As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_E(file_DPNE)

        Dim imageIndex As Integer = 0

        If imageIndex = 0 Then
            If fileExtention.ToUpper.Contains(".tif".ToUpper) Then
                imageIndex = 1
            ElseIf fileExtention.ToUpper.Contains(".cgm".ToUpper) Then
                imageIndex = 2
            End If
        End If
        Return imageIndex
    End Function

    ''' <summary>
    ''' Returns the shell icon associated with a file, or Nothing. A path that Uri cannot parse is
    ''' made absolute and parsed again. Only file URIs reach the native call, which receives a
    ''' 260-character buffer holding the path and icon index 0; a zero handle gives Nothing. A path
    ''' of Nothing throws ArgumentException.
    ''' </summary>
    Private Shared Function ExtractAssociatedIcon(ByVal filePath As String) As System.Drawing.Icon
        Dim index As Integer = 0

        'Ensure that the filePath is not Nothing
        If (filePath Is Nothing) Then
            Throw New ArgumentException(String.Format("'{0}' is not valid for '{1}'", "null", "filePath"), "filePath")
        End If

        Dim uri As Uri
        Try
            uri = New Uri(filePath)
        Catch ex As UriFormatException
            'Convert path to fully qualified path
            filePath = System.IO.Path.GetFullPath(filePath)
            uri = New Uri(filePath)
        End Try

        If uri.IsFile Then
            Dim hIcon As IntPtr
            Dim iconPath As New System.Text.StringBuilder(260)
            iconPath.Append(filePath)
            hIcon = SafeNativeMethods.ExtractAssociatedIcon(New System.Runtime.InteropServices.HandleRef(Nothing, IntPtr.Zero), iconPath, index)
            If (hIcon <> IntPtr.Zero) Then
                Return System.Drawing.Icon.FromHandle(hIcon)
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Remembers the chosen original difference file and shows its text in a tab titled Org. CB Dif
    ''' File. The tab's Tag is the file path, so openResultTextInTxtEditor opens the file itself
    ''' instead of writing a temp copy. A tab with the same title and tag is not added a second
    ''' time, and a missing file changes nothing.
    ''' </summary>
    Public Sub SetOriginalDifTifFileToTextBox(ByVal cbDifTifFileOriginal_p As String)
        If IO.File.Exists(cbDifTifFileOriginal_p) Then
            Me.cbDifTifFileOriginal = cbDifTifFileOriginal_p
            Dim tabText As String = "Org. CB Dif File"
            Dim tabTag As String

            Dim fileText As String = IO.File.ReadAllText(cbDifTifFileOriginal_p)
            tabTag = cbDifTifFileOriginal_p

            Dim fileAllreadyThere As Boolean = False

            For Each tabFile As UltraTab In CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs
                If tabFile.Text.Equals(tabText) Then
                    If tabFile.TabPage.Controls(0).Tag.Equals(tabTag) Then
                        fileAllreadyThere = True
                    End If
                End If
            Next

            If Not fileAllreadyThere Then
                Me.CreateNewTabWithTextBoxForCompare(tabText, tabTag, fileText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the group combo box to all and closes every compare tab. When both extracted XML
    ''' files exist and both names contain an underscore, it derives the group folder, separator,
    ''' group name and both suffixes from them. Example: doorX_A.xml and doorX_B.xml give separator
    ''' _, group doorX and suffixes A and B. The folder is then searched for other *_A.xml files,
    ''' whose groups are offered in the combo box. Finally the current group is selected if it is
    ''' listed.
    ''' </summary>
    Public Sub GetCheckBoxGroupsAndSetThemToTheComboBox()
        CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Items.Clear()
        CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs.Clear()

        CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Items.Add("all")
        CheckBoxSettingsManagerForm.selectCompareGroupComboBox.SelectedIndex = 0

        'If cb xml files are set and cb xml dir is diferent
        ' reload cb group box and clear the tabs
        If IO.File.Exists(CheckBoxSettingsManagerForm.xml1TextBox.Text) AndAlso IO.File.Exists(CheckBoxSettingsManagerForm.xml2TextBox.Text) Then
            ' The "_" test looks at the file names only, not at their folders.
            If VALSALOR.Tools.JF_ToolsFile.ParsePath_N(CheckBoxSettingsManagerForm.xml1TextBox.Text).Contains("_") AndAlso VALSALOR.Tools.JF_ToolsFile.ParsePath_N(CheckBoxSettingsManagerForm.xml2TextBox.Text).Contains("_") Then

                Dim cbDir As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_DP(CheckBoxSettingsManagerForm.xml1TextBox.Text)
                Me.cbGroupDir = cbDir
                Dim extentionA As String
                Dim extentionB As String


                Dim extentionStartString As String = "_"
                Dim extentionFile1 As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(CheckBoxSettingsManagerForm.xml1TextBox.Text)
                If extentionFile1.Contains("_#") Then
                    extentionStartString = "_#"
                End If
                Me.extentionStartString = extentionStartString
                ' The group name is everything before the last separator. A name containing
                ' master_ is cut just after master: part_master_x becomes part_master, since
                ' IndexOf gives 5 and 5 plus 6 gives a length of 11.
                Me.actGroupName = extentionFile1.Substring(0, extentionFile1.LastIndexOf(Me.extentionStartString))

                If Me.actGroupName.Contains("master_") Then
                    Me.actGroupName = Me.actGroupName.Substring(0, Me.actGroupName.IndexOf("master_") + 6)
                End If

                Dim extentionFile2 As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(CheckBoxSettingsManagerForm.xml2TextBox.Text)

                extentionA = extentionFile1.Substring(extentionFile1.LastIndexOf(Me.extentionStartString) + Me.extentionStartString.Length)
                Me.cbGroupExtention1 = extentionA
                extentionB = extentionFile2.Substring(extentionFile2.LastIndexOf(Me.extentionStartString) + Me.extentionStartString.Length)
                Me.cbGroupExtention2 = extentionB


                ' Takes the files of the group folder that carry the first extension and skips
                ' any whose name contains the second. Each file yields one group name, and
                ' each name is added only once.
                For Each filePath_DPNE As String In IO.Directory.GetFiles(cbDir, "*" & extentionStartString & extentionA & ".xml", IO.SearchOption.TopDirectoryOnly)
                    ' A plain substring test on the whole file name: a file is skipped when its
                    ' name contains the second suffix anywhere, so suffix B also skips Bolt_A.xml.
                    If Not VALSALOR.Tools.JF_ToolsFile.ParsePath_NE(filePath_DPNE).Contains(extentionB) Then

                        Dim file_N As String = VALSALOR.Tools.JF_ToolsFile.ParsePath_N(filePath_DPNE)
                        If file_N.Contains("master_") Then
                            file_N = file_N.Substring(0, file_N.IndexOf("master_") + 6)
                        Else
                            file_N = file_N.Substring(0, file_N.LastIndexOf(extentionStartString))
                        End If

                        If Not CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Items.Contains(file_N) Then
                            CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Items.Add(file_N)
                        End If

                    End If
                Next
            End If
        End If
        ' actGroupName is only overwritten above, so when the files yield no group it still holds
        ' an earlier selection, which is selected again here if listed.
        If CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Items.Contains(Me.GetTools_obj.actGroupName) Then
            CheckBoxSettingsManagerForm.selectCompareGroupComboBox.SelectedItem = Me.GetTools_obj.actGroupName
        End If
    End Sub

    ''' <summary>
    ''' For a chosen group other than all, builds the two XML paths from the group folder, the
    ''' group, the separator and the suffixes (hinge gives hinge_A.xml and hinge_B.xml). Each path
    ''' goes into its text box only when that file exists; actGroupName is updated in either case.
    ''' </summary>
    Public Sub SetExtractedCBXmlFilesByGroup()
        If (CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text IsNot Nothing) AndAlso (Not CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text.Equals("")) AndAlso (Not CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text.Equals("all")) Then
            Dim selectedGroup As String = CheckBoxSettingsManagerForm.selectCompareGroupComboBox.Text
            Me.actGroupName = selectedGroup

            Dim xml1 As String
            Dim xml2 As String


            xml1 = IO.Path.Combine(Me.cbGroupDir, selectedGroup & Me.extentionStartString & Me.cbGroupExtention1 & ".xml")
            xml2 = IO.Path.Combine(Me.cbGroupDir, selectedGroup & Me.extentionStartString & Me.cbGroupExtention2 & ".xml")

            If IO.File.Exists(xml1) Then
                CheckBoxSettingsManagerForm.xml1TextBox.Text = xml1
            End If
            If IO.File.Exists(xml2) Then
                CheckBoxSettingsManagerForm.xml2TextBox.Text = xml2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks in the group folder for the difference text of the current group and returns the first
    ''' path that exists, or an empty string. It first tries group + sep + e1 + sep + e2 +
    ''' _CBDif.txt, then the same with the suffixes swapped. When both suffixes contain underscores,
    ''' only their first two parts are used: with e1 v1_X and e2 v2_Y it tries v1_X_Y, v2_X_Y,
    ''' v1_Y_X and v2_Y_X after the separator.
    ''' </summary>
    Public Function GetOriginalCBDifTxtFile() As String
        Dim returnValue As String = ""
        Dim group As String = Me.actGroupName

        If IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & Me.cbGroupExtention1 & Me.extentionStartString & Me.cbGroupExtention2 & "_CBDif.txt")) Then
            returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & Me.cbGroupExtention1 & Me.extentionStartString & Me.cbGroupExtention2 & "_CBDif.txt")
        ElseIf IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & Me.cbGroupExtention2 & Me.extentionStartString & Me.cbGroupExtention1 & "_CBDif.txt")) Then
            returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & Me.cbGroupExtention2 & Me.extentionStartString & Me.cbGroupExtention1 & "_CBDif.txt")
        Else
            'TEST EVERITHING SPLIT BY _ and compare again
            If Me.cbGroupExtention1.Contains("_") And Me.cbGroupExtention2.Contains("_") Then
                Dim arg1Splitted() As String = Me.cbGroupExtention1.Split("_")
                Dim arg2Splitted() As String = Me.cbGroupExtention2.Split("_")
                If IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg1Splitted(0) & "_" & arg1Splitted(1) & "_" & arg2Splitted(1) & "_CBDif.txt")) Then
                    returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg1Splitted(0) & "_" & arg1Splitted(1) & "_" & arg2Splitted(1) & "_CBDif.txt")
                Else
                    If IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg2Splitted(0) & "_" & arg1Splitted(1) & "_" & arg2Splitted(1) & "_CBDif.txt")) Then
                        returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg2Splitted(0) & "_" & arg1Splitted(1) & "_" & arg2Splitted(1) & "_CBDif.txt")
                    Else
                        If IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg1Splitted(0) & "_" & arg2Splitted(1) & "_" & arg1Splitted(1) & "_CBDif.txt")) Then
                            returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg1Splitted(0) & "_" & arg2Splitted(1) & "_" & arg1Splitted(1) & "_CBDif.txt")
                        Else
                            If IO.File.Exists(IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg2Splitted(0) & "_" & arg2Splitted(1) & "_" & arg1Splitted(1) & "_CBDif.txt")) Then
                                returnValue = IO.Path.Combine(Me.cbGroupDir, group & Me.extentionStartString & arg2Splitted(0) & "_" & arg2Splitted(1) & "_" & arg1Splitted(1) & "_CBDif.txt")

                            End If
                        End If
                    End If
                End If
            End If
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Adds and selects a tab that holds one docked rich text box with no word wrap, both scroll
    ''' bars and a fixed-width font. That box is the tab's only control, which is why other methods
    ''' read it as Controls(0), and its Tag carries either tempCompair or a file path.
    ''' </summary>
    Public Sub CreateNewTabWithTextBoxForCompare(ByVal tabText_p As String, ByVal textBoxTag_p As String, ByVal textBoxText_p As String)

        Dim tab As New UltraTab
        tab.Text = tabText_p

        CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs.Add(tab)

        tab.TabPage.Margin = New Padding(0)
        tab.TabPage.Padding = New Padding(0)
        CheckBoxSettingsManagerForm.CompareUltraTabControl.SelectedTab = tab

        Dim newRTB As New Windows.Forms.RichTextBox
        newRTB.WordWrap = False
        newRTB.ScrollBars = RichTextBoxScrollBars.ForcedBoth
        newRTB.BackColor = Color.LightYellow
        newRTB.Dock = DockStyle.Fill
        newRTB.Font = New Font("Courier New", 10)
        tab.TabPage.Controls.Add(newRTB)

        newRTB.Tag = textBoxTag_p
        newRTB.Text = textBoxText_p
        newRTB.Focus()
    End Sub

    ''' <summary>
    ''' Creates one tab per merge TIFF in the list, filled in later. For items ending in .tif or
    ''' .tiff whose value contains merge, the name is cut before the earlier of the last separator +
    ''' suffix1 and the last separator + suffix2. The first suffix must be present; the second can
    ''' only move the cut earlier. The group folder is then searched with that prefix for the merge
    ''' file and one file per suffix. The tab is titled with the prefix minus the group name and
    ''' carries a CompareTif_Cls in its Tag.
    ''' </summary>
    Public Sub SetTifCompareFilesAndAdTapPage()
        Dim compareFileList As New List(Of String)

        For Each item As Infragistics.Win.UltraWinListView.UltraListViewItem In CheckBoxSettingsManagerForm.UltraListView1.Items

            If (item.Value.ToString.ToUpper.EndsWith(".tiff".ToUpper) Or item.Value.ToString.ToUpper.EndsWith(".tif".ToUpper)) And item.Value.ToString.ToUpper.Contains("merge".ToUpper) Then
                Dim fileNameLeft As String
                ' Example: for hinge_sheet1_A_B_merge.tif with separator _ and suffixes A and B,
                ' _A is at 12 and _B at 14, so the prefix is hinge_sheet1; with group hinge the
                ' tab is titled sheet1.
                Dim roomLeft As Integer = item.Text.LastIndexOf(Me.extentionStartString & Me.cbGroupExtention1)
                Dim roomRight As Integer = item.Text.LastIndexOf(Me.extentionStartString & Me.cbGroupExtention2)

                If roomRight > -1 Then
                    If roomRight < roomLeft Then
                        roomLeft = roomRight
                    End If
                End If

                If roomLeft > -1 Then
                    fileNameLeft = item.Text.Substring(0, roomLeft)
                    compareFileList.Add(fileNameLeft)
                End If

            End If
        Next

        For Each fileExt As String In compareFileList
            Dim fileMerge As String = ""
            Dim fileExtToCompare1 As String = ""
            Dim fileExtToCompare2 As String = ""

            Dim tifFiles() As String = IO.Directory.GetFiles(Me.cbGroupDir, fileExt & "*.tif*", IO.SearchOption.TopDirectoryOnly)
            ' Each matching file replaces the earlier match of its kind, so when there are several
            ' candidates the last one returned wins.
            For Each actFile As String In tifFiles
                If actFile.ToUpper.Contains("merge.tif".ToUpper) Then
                    fileMerge = actFile
                ElseIf actFile.ToUpper.Contains(Me.cbGroupExtention1.ToUpper & ".tif".ToUpper) And Not VALSALOR.Tools.JF_ToolsFile.ParsePath_NE(actFile).ToUpper.Contains(Me.cbGroupExtention2.ToUpper) Then
                    fileExtToCompare1 = actFile
                ElseIf actFile.ToUpper.Contains(Me.cbGroupExtention2.ToUpper & ".tif".ToUpper) And Not VALSALOR.Tools.JF_ToolsFile.ParsePath_NE(actFile).ToUpper.Contains(Me.cbGroupExtention1.ToUpper) Then
                    fileExtToCompare2 = actFile
                End If
            Next
            If IO.File.Exists(fileMerge) Then
                Dim tabTextTemp As String = fileExt.Substring(fileExt.IndexOf(Me.actGroupName) + Me.actGroupName.Length)
                Dim tabText As String = tabTextTemp.Trim("_")

                Dim vorhanden As Boolean = False
                For Each tab As UltraTab In CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs
                    If tab.Text.Equals(tabText) Then
                        vorhanden = True
                    End If
                Next

                If Not vorhanden Then
                    Dim newTab As New UltraTab
                    CheckBoxSettingsManagerForm.CompareUltraTabControl.Tabs.Add(newTab)
                    newTab.TabPage.Margin = New Padding(0)
                    newTab.TabPage.Padding = New Padding(0)

                    newTab.Text = tabText
                    newTab.Tag = New CompareTif_Cls(fileMerge, fileExtToCompare1, fileExtToCompare2)
                End If


            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the TIFF viewer the first time this is called for a tab with a CompareTif_Cls tag;
    ''' tabs that already have a control, or that carry another tag, are left alone.
    ''' </summary>
    Public Sub LoadTifCompareFiles(ByVal tab_p As Infragistics.Win.UltraWinTabControl.UltraTab)
        If tab_p.Tag IsNot Nothing AndAlso tab_p.Tag.GetType Is GetType(CompareTif_Cls) Then
            If tab_p.TabPage.Controls.Count = 0 Then
                Dim compTifClsTmp As CompareTif_Cls = TryCast(tab_p.Tag, CompareTif_Cls)

                Dim tifCpView As New TiffCompareViewer(compTifClsTmp.mergeTiff_DPNE, compTifClsTmp.extention1Tiff_DPNE, compTifClsTmp.extention2Tiff_DPNE)
                tifCpView.Dock = DockStyle.Fill

                tab_p.TabPage.Controls.Add(tifCpView)
            End If
        End If
    End Sub
#End Region

#Region "CBCmdProgDef_cls Management"
    ''' <summary>
    ''' Runs each program definition from the grid's settings whose program file exists, filling its
    ''' options with the selected list files. A definition whose placeholders cannot all be filled
    ''' is skipped. Returns True when any definition produced a command line, even if starting it
    ''' then failed with a message; False lets the caller fall back to opening the file directly.
    ''' </summary>
    Public Function ExecuteProgramDef() As Boolean
        Dim prgDefValid As Boolean = False

        Dim tempCB_Settings As New VALSALOR.PlmJobManager.CheckBox.Settings_cls
        tempCB_Settings = CheckBoxSettingsManagerForm.PropertyGrid1.SelectedObject

        For Each prgDef As VALSALOR.PlmJobManager.CheckBox.CBCmdProgDef_cls In tempCB_Settings.CBCmdProgDefs
            If IO.File.Exists(prgDef.CmdProg) Then
                Dim prgValidFiles As List(Of String) = GetValidFilesForProgDef(prgDef.Extention)
                Dim cmdArguments As String = GetArgumentsForProgDef(prgValidFiles, prgDef.CmdOptions, prgDef.CmdDefDir)
                If Not cmdArguments.Equals("") Then

                    Dim cmdLineInfo As New System.Diagnostics.ProcessStartInfo
                    cmdLineInfo.FileName = prgDef.CmdProg
                    cmdLineInfo.Arguments = cmdArguments
                    ' An empty CmdDefDir leaves the process with the default working directory.
                    If Not prgDef.CmdDefDir.Equals("") Then
                        cmdLineInfo.WorkingDirectory = prgDef.CmdDefDir
                    End If

                    prgDefValid = True

                    Try
                        Dim start As New Process
                        start.StartInfo = cmdLineInfo
                        start.Start()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End If
        Next

        Return prgDefValid

    End Function

    ''' <summary>
    ''' Collects the Tag paths of the selected list items whose upper-case extension occurs inside
    ''' one of the semicolon-separated entries; entries .tif;.cgm take a.TIF and b.cgm. The result
    ''' is ordered by entry, then by selection, and a file that matches two entries appears twice.
    ''' </summary>
    Private Function GetValidFilesForProgDef(ByVal extention_p As String) As List(Of String)
        Dim returnList As New List(Of String)
        Dim extentionSplitted() As String = extention_p.Split(";")

        For Each extention As String In extentionSplitted
            For Each item As Object In CheckBoxSettingsManagerForm.UltraListView1.SelectedItems.All
                If extention.ToUpper.Contains(VALSALOR.Tools.JF_ToolsFile.ParsePath_E(item.tag).ToUpper) Then
                    returnList.Add(item.tag)
                End If
            Next
        Next
        Return returnList
    End Function

    ''' <summary>
    ''' Fills the placeholders in the options: #File1_DPNE# takes the first file, #File2_DPNE# the
    ''' second and so on, and #File_DP# takes the working folder, all matched case-insensitively. If
    ''' any text starting with #File remains, an empty string is returned, and ExecuteProgramDef
    ''' skips the definition. Example: /c #File1_DPNE# #File2_DPNE# with one selected file keeps
    ''' #File2_DPNE# and so returns empty.
    ''' </summary>
    Private Function GetArgumentsForProgDef(ByVal files_p As List(Of String), ByVal arguments_p As String, ByVal executionDir_p As String)
        Dim returnValue As String
        returnValue = arguments_p
        Dim argIndex As Integer = 1
        For Each file_DPNE As String In files_p
            Dim fileTemp As String = "#File" & argIndex.ToString & "_DPNE#"
            If returnValue.ToUpper.Contains(fileTemp.ToUpper) Then
                returnValue = Replace(returnValue, fileTemp, file_DPNE, Compare:=CompareMethod.Text)
            End If
            argIndex = argIndex + 1
        Next

        If returnValue.ToUpper.Contains("#File_DP#".ToUpper) Then
            returnValue = Replace(returnValue, "#File_DP#", executionDir_p, Compare:=CompareMethod.Text)
        End If


        If returnValue.ToUpper.Contains("#File".ToUpper) Then
            returnValue = ""
        End If

        Return returnValue
    End Function
#End Region

End Class
