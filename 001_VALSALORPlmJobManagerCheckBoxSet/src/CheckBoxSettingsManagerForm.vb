''' <summary>
''' Relays nearly every event of this check-box settings form to the shared object returned by
''' Tools_cls.GetTools_obj, which holds the logic and state. Handlers pick files through dialogs or
''' drag-and-drop, then load, save or delete check-box settings XML files and compare two XML files.
''' Edited text is pushed into settings_obj as it changes, and WriteSettingsFile writes it out when
''' the form closes. Two shared flags set the order of work. firstStart stays True until Shown has
''' restored the saved screen, location and size. getNewCBGroups is cleared while a compare group is
''' applied, so xml text-box changes made meanwhile do not rebuild the groups.
''' </summary>
Public Class CheckBoxSettingsManagerForm


    Private Sub availableCBXmlFilesComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles availableCBXmlFilesComboBox.SelectedIndexChanged
        ' Every selection change reloads settings through loadCbSettings, which takes no file
        ' name; the Enter key and NeuButton make the same call.
        Tools_cls.GetTools_obj.loadCbSettings()
    End Sub

    Private Sub availableCBXmlFilesComboBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles availableCBXmlFilesComboBox.KeyPress
        ' Enter lets a path typed into the combo be loaded without changing the selection.
        If e.KeyChar = ControlChars.Cr Then
            Tools_cls.GetTools_obj.loadCbSettings()
        End If
    End Sub

    Private Sub LadenButton_Click(sender As System.Object, e As System.EventArgs) Handles LadenButton.Click
        ' The dialog lists only .xml files and starts in root_DP.
        Dim fd As New OpenFileDialog

        fd.Filter = "xml files (*.xml)|*.xml"
        fd.InitialDirectory = Tools_cls.GetTools_obj.root_DP
        Dim retVal As DialogResult = fd.ShowDialog()
        If retVal = Windows.Forms.DialogResult.OK Then
            ' The combo only changes on OK; Cancel leaves the combo and the loaded settings as
            ' they were. If selecting the file changes the index, the SelectedIndexChanged handler
            ' above loads it.
            Tools_cls.GetTools_obj.addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(fd.FileName)
        End If

    End Sub

    Private Sub SpeichernButton_Click(sender As System.Object, e As System.EventArgs) Handles SpeichernButton.Click
        ' Only an empty combo text goes through a save dialog; any other text is used as the
        ' target path directly, with no prompt before overwriting.
        If availableCBXmlFilesComboBox.Text.Equals("") Then
            Dim fd As New SaveFileDialog
            fd.Filter = "xml files (*.xml)|*.xml"
            fd.FileName = availableCBXmlFilesComboBox.Text
            ' With no name, the dialog starts in root_DP and suggests CheckBoxSettings; the
            ' dialog's filter then supplies the .xml extension.
            If fd.FileName.Equals("") Then
                fd.InitialDirectory = Tools_cls.GetTools_obj.root_DP
                fd.FileName = "CheckBoxSettings"
            End If
            Dim retVal As DialogResult = fd.ShowDialog()
            If retVal = Windows.Forms.DialogResult.OK Then
                Tools_cls.GetTools_obj.SaveCBXmlFile(fd.FileName)
            End If
        Else
            Tools_cls.GetTools_obj.SaveCBXmlFile(availableCBXmlFilesComboBox.Text)
        End If

    End Sub

    Private Sub NeuButton_Click(sender As System.Object, e As System.EventArgs) Handles NeuButton.Click
        ' Emptying the text before reloading leaves no file name in the combo, so a later
        ' SpeichernButton click goes through the save dialog.
        availableCBXmlFilesComboBox.Text = ""
        Tools_cls.GetTools_obj.loadCbSettings()
    End Sub

    Private Sub xml1LoadButton_Click(sender As System.Object, e As System.EventArgs) Handles xml1LoadButton.Click
        ' No filter is set here, so any file type can be picked.
        Dim fd As New OpenFileDialog
        ' The dialog opens in the folder of the current path only when that path names an existing
        ' file; otherwise it uses the dialog's own default folder.
        If IO.File.Exists(xml1TextBox.Text) Then
            fd.InitialDirectory = Tools.JF_ToolsFile.ParsePath_DP(xml1TextBox.Text)
        End If
        Dim retVal As DialogResult = fd.ShowDialog()
        If retVal = Windows.Forms.DialogResult.OK Then
            ' The chosen file goes into xml1TextBox through the shared object, which raises
            ' xml1TextBox_TextChanged if the text changes.
            Tools_cls.GetTools_obj.loadXMLFileToCompareToTextBox(fd.FileName, xml1TextBox)
        End If
    End Sub

    Private Sub xml2LoadButton_Click(sender As System.Object, e As System.EventArgs) Handles xml2LoadButton.Click
        Dim fd As New OpenFileDialog
        If IO.File.Exists(xml2TextBox.Text) Then
            fd.InitialDirectory = Tools.JF_ToolsFile.ParsePath_DP(xml2TextBox.Text)
        End If

        Dim retVal As DialogResult = fd.ShowDialog()
        If retVal = Windows.Forms.DialogResult.OK Then
            Tools_cls.GetTools_obj.loadXMLFileToCompareToTextBox(fd.FileName, xml2TextBox)
        End If
    End Sub

    Private Sub xml1TextBox_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles xml1TextBox.DragDrop
        ' Dropped data that is not a DataObject, or that holds no file list, is ignored.
        Dim data As DataObject = TryCast(e.Data, DataObject)
        If data IsNot Nothing Then
            If data.ContainsFileDropList Then

                ' Only the first file in the drop list is used; any other dropped files are
                ' ignored.
                Tools_cls.GetTools_obj.loadXMLFileToCompareToTextBox(data.GetFileDropList()(0), xml1TextBox)
                Tools_cls.GetTools_obj.SaveAdditionCbSettings(xml1TextBox.Text, Tools_cls.GetTools_obj.settings_obj.CbExtractedFile1)
            End If
        End If
    End Sub

    Private Sub xml1TextBox_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles xml1TextBox.DragEnter
        Dim data As DataObject = TryCast(e.Data, DataObject)
        If data IsNot Nothing Then
            If data.ContainsFileDropList Then
                ' Copy is offered only for file lists; any other data keeps the effect at None, so
                ' no drop is accepted and DragDrop is not raised for it.
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    Private Sub xml2TextBox_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles xml2TextBox.DragEnter
        Dim data As DataObject = TryCast(e.Data, DataObject)
        If data IsNot Nothing Then
            If data.ContainsFileDropList Then
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    Private Sub xml2TextBox_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles xml2TextBox.DragDrop
        Dim data As DataObject = TryCast(e.Data, DataObject)
        If data IsNot Nothing Then
            If data.ContainsFileDropList Then

                ' As with xml1TextBox, only the first dropped file is loaded, and the resulting
                ' text is then stored as CbExtractedFile2.
                Tools_cls.GetTools_obj.loadXMLFileToCompareToTextBox(data.GetFileDropList()(0), xml2TextBox)
                Tools_cls.GetTools_obj.SaveAdditionCbSettings(xml2TextBox.Text, Tools_cls.GetTools_obj.settings_obj.CbExtractedFile2)
            End If
        End If
    End Sub

    Private Sub compareButton_Click(sender As System.Object, e As System.EventArgs) Handles compareButton.Click
        ' The comparison runs only while ExecuteProgramDef is False; otherwise the click does
        ' nothing.
        If Not Tools_cls.GetTools_obj.ExecuteProgramDef Then
            Tools_cls.GetTools_obj.Compare2XmlFiles(xml1TextBox.Text, xml2TextBox.Text)
        End If

    End Sub

    Private Sub OpenInTxtEditor_Click(sender As System.Object, e As System.EventArgs) Handles OpenInTxtEditor.Click
        ' The first control on the selected tab page is treated as the result text; a page with no
        ' controls, or no tabs at all, makes the click do nothing.
        If CompareUltraTabControl.Tabs.Count > 0 AndAlso CompareUltraTabControl.SelectedTab.TabPage.Controls.Count > 0 Then
            Dim resultTextBox As Control = CompareUltraTabControl.SelectedTab.TabPage.Controls(0)
            ' Only the file-name parts of both xml paths are passed, together with the result
            ' control.
            Tools_cls.GetTools_obj.openResultTextInTxtEditor(Tools.JF_ToolsFile.ParsePath_N(xml1TextBox.Text), Tools.JF_ToolsFile.ParsePath_N(xml2TextBox.Text), resultTextBox)

        End If

    End Sub

    Private Sub searchRootDP_Click(sender As System.Object, e As System.EventArgs) Handles searchRootDP.Click
        ' The search button passes True and no path, while saveRootDPButton passes False and the
        ' typed Root_DP text; the last two False arguments are the same in both calls.
        Tools_cls.GetTools_obj.SetRoot_DP(True, False, False, Nothing)
    End Sub

    Private Sub searchDeflautCBXmlFile_Click(sender As System.Object, e As System.EventArgs) Handles searchDeflautCBXmlFile.Click
        ' As with root_DP, searching passes True with an empty name, and saving passes False with
        ' the typed text.
        Tools_cls.GetTools_obj.SetDefaultCBXmlFile(True, "")
    End Sub

    Private Sub Cb1DescFull_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cb1DescFull.TextChanged
        ' Each keystroke stores the full text into the matching settings_obj entry; settings_obj
        ' is written to disk only when the form closes.
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(Cb1DescFull.Text, Tools_cls.GetTools_obj.settings_obj.Cb1DescFull)
    End Sub

    Private Sub Cb1DescShort_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cb1DescShort.TextChanged
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(Cb1DescShort.Text, Tools_cls.GetTools_obj.settings_obj.Cb1DescShort)
    End Sub

    Private Sub Cb2DescFull_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cb2DescFull.TextChanged
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(Cb2DescFull.Text, Tools_cls.GetTools_obj.settings_obj.Cb2DescFull)
    End Sub

    Private Sub Cb2DescShort_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cb2DescShort.TextChanged
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(Cb2DescShort.Text, Tools_cls.GetTools_obj.settings_obj.Cb2DescShort)
    End Sub

    Private Sub CbReportDesc_TextChanged(sender As System.Object, e As System.EventArgs) Handles CbReportDesc.TextChanged
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(CbReportDesc.Text, Tools_cls.GetTools_obj.settings_obj.CbReportDesc)
    End Sub

    Private Sub CheckBoxSettingsManagerForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings stored by the TextChanged handlers are written out here, so they reach disk
        ' only if the form closes normally.
        Tools_cls.GetTools_obj.settings_obj.WriteSettingsFile()
    End Sub

    Private Sub xml1TextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles xml1TextBox.TextChanged
        ' The path is stored first, so it is kept even when the group rebuild below is skipped.
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(xml1TextBox.Text, Tools_cls.GetTools_obj.settings_obj.CbExtractedFile1)
        ' getNewCBGroups is False only while selectCompareGroupComboBox_SelectedIndexChanged is
        ' applying a group; text changes made then skip the rebuild.
        If Tools_cls.GetTools_obj.getNewCBGroups Then
            Tools_cls.GetTools_obj.GetCheckBoxGroupsAndSetThemToTheComboBox()
            Tools_cls.GetTools_obj.SetTiffFilesToDropDownList()
            Dim originalCBdifTxtFile As String = Tools_cls.GetTools_obj.GetOriginalCBDifTxtFile

            ' GetOriginalCBDifTxtFile may name a file that does not exist; File.Exists returns
            ' False for that and for an empty or Nothing path, so nothing is shown.
            If IO.File.Exists(originalCBdifTxtFile) Then Tools_cls.GetTools_obj.SetOriginalDifTifFileToTextBox(originalCBdifTxtFile)
        End If


    End Sub

    Private Sub xml2TextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles xml2TextBox.TextChanged
        Tools_cls.GetTools_obj.SaveAdditionCbSettings(xml2TextBox.Text, Tools_cls.GetTools_obj.settings_obj.CbExtractedFile2)
        If Tools_cls.GetTools_obj.getNewCBGroups Then
            Tools_cls.GetTools_obj.GetCheckBoxGroupsAndSetThemToTheComboBox()
            Tools_cls.GetTools_obj.SetTiffFilesToDropDownList()
            Dim originalCBdifTxtFile As String = Tools_cls.GetTools_obj.GetOriginalCBDifTxtFile

            If IO.File.Exists(originalCBdifTxtFile) Then Tools_cls.GetTools_obj.SetOriginalDifTifFileToTextBox(originalCBdifTxtFile)
        End If
    End Sub

    Private Sub DeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteButton.Click
        ' The file named by the combo text is passed to DeleteCbXmlFile, whether it was typed or
        ' selected.
        Tools_cls.GetTools_obj.DeleteCbXmlFile(availableCBXmlFilesComboBox.Text)
    End Sub

    Private Sub saveRootDPButton_Click(sender As System.Object, e As System.EventArgs) Handles saveRootDPButton.Click
        Tools_cls.GetTools_obj.SetRoot_DP(False, False, False, Root_DP.Text)
    End Sub

    Private Sub saveDefaultCBXmlFileButton_Click(sender As System.Object, e As System.EventArgs) Handles saveDefaultCBXmlFileButton.Click
        Tools_cls.GetTools_obj.SetDefaultCBXmlFile(False, default_CB_Xml_File.Text)
    End Sub

    Private Sub default_CB_Xml_File_TextChanged(sender As System.Object, e As System.EventArgs) Handles default_CB_Xml_File.TextChanged
        ' Editing the path only enables the save button; nothing is stored until
        ' saveDefaultCBXmlFileButton is clicked.
        saveDefaultCBXmlFileButton.Enabled = True
    End Sub

    Private Sub Root_DP_TextChanged(sender As System.Object, e As System.EventArgs) Handles Root_DP.TextChanged
        saveRootDPButton.Enabled = True
    End Sub

    Private Sub openDirButton_Click(sender As System.Object, e As System.EventArgs) Handles openDirButton.Click
        Try
            ' xml1's folder is preferred; xml2's folder is opened only when xml1 is empty or its
            ' folder is missing, and if neither exists nothing opens.
            If Not xml1TextBox.Text.Equals("") AndAlso IO.Directory.Exists(Tools.JF_ToolsFile.ParsePath_DP(xml1TextBox.Text)) Then
                Tools_cls.GetTools_obj.OpenDirectory(Tools.JF_ToolsFile.ParsePath_DP(xml1TextBox.Text))
            ElseIf Not xml2TextBox.Text.Equals("") AndAlso IO.Directory.Exists(Tools.JF_ToolsFile.ParsePath_DP(xml2TextBox.Text)) Then
                Tools_cls.GetTools_obj.OpenDirectory(Tools.JF_ToolsFile.ParsePath_DP(xml2TextBox.Text))
            End If
        Catch ex As Exception
            ' Any failure while opening the folder is shown as a message box instead of leaving
            ' the handler.
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub PSPadPathTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PSPadPathTextBox.TextChanged
        savePSPadButton.Enabled = True
    End Sub

    Private Sub savePSPadButton_Click(sender As System.Object, e As System.EventArgs) Handles savePSPadButton.Click
        ' As with the other path settings, searching passes True with no path, and saving passes
        ' False with the typed path.
        Tools_cls.GetTools_obj.GetPSPadPath(False, PSPadPathTextBox.Text)
    End Sub

    Private Sub searchPSPadButton_Click(sender As System.Object, e As System.EventArgs) Handles searchPSPadButton.Click
        Tools_cls.GetTools_obj.GetPSPadPath(True, Nothing)
    End Sub

    Private Sub compareXmlFilesPspad_Click(sender As System.Object, e As System.EventArgs) Handles compareXmlFilesPspad.Click
        ' Both files must exist, or the click is silently ignored.
        If IO.File.Exists(xml1TextBox.Text) AndAlso IO.File.Exists(xml2TextBox.Text) Then
            Tools_cls.GetTools_obj.ComapreXmlFilesInPSPad(xml1TextBox.Text, xml2TextBox.Text)
        End If
    End Sub

    Private Sub UltraListView1_ItemDoubleClick(sender As Object, e As Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs) Handles UltraListView1.ItemDoubleClick
        Tools_cls.GetTools_obj.OpenFileFromDropDownList(e.Item)
    End Sub

    Private Sub selectCompareGroupComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles selectCompareGroupComboBox.SelectedIndexChanged
        ' For example, with actGroupName "A", choosing "A" or "all" keeps the open tabs, while
        ' choosing "B" clears them.
        If Not selectCompareGroupComboBox.Text.Equals("all") AndAlso Not selectCompareGroupComboBox.Text.Equals(Tools_cls.GetTools_obj.actGroupName) Then
            CompareUltraTabControl.Tabs.Clear()
        End If
        ' The flag is cleared before the group's files are set and restored afterwards, so xml
        ' text-box changes made meanwhile do not rebuild the group list.
        Tools_cls.GetTools_obj.getNewCBGroups = False
        Tools_cls.GetTools_obj.SetExtractedCBXmlFilesByGroup()
        Tools_cls.GetTools_obj.SetTiffFilesToDropDownList()
        Dim originalCBdifTxtFile As String = Tools_cls.GetTools_obj.GetOriginalCBDifTxtFile

        If IO.File.Exists(originalCBdifTxtFile) Then Tools_cls.GetTools_obj.SetOriginalDifTifFileToTextBox(originalCBdifTxtFile)

        Tools_cls.GetTools_obj.getNewCBGroups = True
        ' A compare tab is added only for one specific group, never for "all".
        If Not selectCompareGroupComboBox.Text.Equals("all") Then
            Tools_cls.GetTools_obj.SetTifCompareFilesAndAdTapPage()
        End If
    End Sub

    Private Sub CompareUltraTabControl_TabClosed(sender As Object, e As Infragistics.Win.UltraWinTabControl.TabClosedEventArgs) Handles CompareUltraTabControl.TabClosed
        ' The closed tab is disposed so its page and controls are released, not just hidden.
        e.Tab.Dispose()
    End Sub

    Private Sub CheckBoxSettingsManagerForm_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        If Tools_cls.GetTools_obj.firstStart Then
            ' Until Shown has run, nothing is stored: a saved size is not overwritten before Shown
            ' restores it, nor is the size the form has before it is scaled stored.
        Else
            ' A height of 200 or less, such as 150, is never stored, so a collapsed window cannot
            ' become the restored size.
            If Me.Size.Height > 200 Then My.Settings.Size = Me.Size
        End If
    End Sub

    Private Sub CheckBoxSettingsManagerForm_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        ' A minimized window reports a location of -32000, -32000. Negative X is therefore not
        ' stored, but the screen name is. Until Shown has restored the saved place, nothing is.
        If Tools_cls.GetTools_obj.firstStart Then Return
        If Me.Location.X >= 0 Then My.Settings.Location = Me.Location ' set location if on screen  
        My.Settings.Screen = Screen.FromControl(Me).DeviceName
    End Sub

    Private Sub CheckBoxSettingsManagerForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' get correct scrren
        Dim myScreen As Screen = Screen.AllScreens(0)
        For Each scr As Screen In Screen.AllScreens
            If scr.DeviceName.Equals(My.Settings.Screen) Then myScreen = scr
        Next
        ' The stored location is applied only when it lies within that screen's bounds; on a 1920
        ' x 1080 screen at 0,0, a stored 2500,100 is ignored and the default position stays.
        If myScreen.Bounds.Contains(My.Settings.Location) Then Me.Location = My.Settings.Location ' set location if on screen  
        ' The stored size is applied only when both its height and width are positive.
        If Not My.Settings.Size.Height <= 0 Then
            If My.Settings.Size.Width > 0 Then Me.Size = My.Settings.Size
        End If
        ' The splash screen opened in Load is closed once the form is placed.
        SplashScreen.Close()
        ' A (0, 0) size means no size was ever stored: the size the form was shown at is seeded.
        If My.Settings.Size = New Drawing.Size(0, 0) Then My.Settings.Size = Me.Size
        ' From here on, SizeChanged and LocationChanged store every move and resize.
        Tools_cls.GetTools_obj.firstStart = False
    End Sub

    Private Sub CheckBoxSettingsManagerForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The splash stays up from Load until Shown has restored the window.
        Main.ShowSplashScreen()
    End Sub

    Private Sub CompareUltraTabControl_SelectedTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles CompareUltraTabControl.SelectedTabChanged
        ' Each tab change loads the compare files for the newly selected tab.
        Tools_cls.GetTools_obj.LoadTifCompareFiles(e.Tab)
    End Sub

End Class
