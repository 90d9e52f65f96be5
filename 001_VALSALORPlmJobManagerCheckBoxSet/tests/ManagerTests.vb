Imports VALSALOR.PlmJobManager.CheckBox.SettingsManager

''' <summary>
''' The newer CheckBox Manager through Tools_cls and its form, as Sub Main joins them.
''' </summary>
Public Class ManagerTests
    ''' <summary>
    ''' All tests share one Tools_cls object, so state carries over between them. Each test
    ''' therefore sets the group, root or settings it relies on.
    ''' </summary>
    Private Shared ReadOnly Property Tools As Tools_cls
        Get
            Return Tools_cls.GetTools_obj
        End Get
    End Property

    ''' <summary>
    ''' Show is called on every access. It gives the default form instance a handle, so that the
    ''' control events the tests trigger actually run.
    ''' </summary>
    Private Shared ReadOnly Property Form As CheckBoxSettingsManagerForm
        Get
            Dim managerForm = VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MyProject.Forms.CheckBoxSettingsManagerForm
            managerForm.Show()
            Return managerForm
        End Get
    End Property

    ''' <summary>
    ''' Each call makes a new folder under temp named by a GUID, so no test sees another test's
    ''' files.
    ''' </summary>
    Private Shared Function NewDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "CheckBoxManager001", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' A root with a group folder: door and win extracts, door's images and original dif file.
    ''' </summary>
    Private Shared Function NewGroupDir() As String
        ' The names follow group + "_#" + extension, with the extensions CB1 and CB2. The dif file
        ' joins both extensions, and the images are blank 60×40 TIFFs whose sheet name is sheet1.
        Dim dir As String = NewDir()
        IO.File.WriteAllText(Path.Combine(dir, "door_#CB1.xml"), "<CB><Part mat='steel'/></CB>")
        IO.File.WriteAllText(Path.Combine(dir, "door_#CB2.xml"), "<CB><Part mat='wood'/></CB>")
        IO.File.WriteAllText(Path.Combine(dir, "win_#CB1.xml"), "<CB/>")
        IO.File.WriteAllText(Path.Combine(dir, "win_#CB2.xml"), "<CB/>")
        IO.File.WriteAllText(Path.Combine(dir, "door_#CB1_#CB2_CBDif.txt"), "original dif")
        For Each name As String In {"door_sheet1_#CB1.tif", "door_sheet1_#CB2.tif", "door_sheet1_#CB1_#CB2_merge.tif"}
            Using image As New Bitmap(60, 40)
                image.Save(Path.Combine(dir, name), Imaging.ImageFormat.Tiff)
            End Using
        Next
        Return dir
    End Function

    Private Shared Sub UseSettingsFile(ByVal dir As String)
        ' A fresh Settings_cls is pointed at a file inside the test folder, so anything the
        ' program writes stays there.
        Tools.settings_obj = New Settings_cls
        Tools.settings_obj.SetCbXmlSettingsFile_DPNE(Path.Combine(dir, "ManagerSettings.xml"))
    End Sub

    ''' <summary>
    ''' The definitions go into a new settings object shown in PropertyGrid1. Called with no
    ''' arguments, it leaves no program definition.
    ''' </summary>
    Private Shared Sub ShowSettings(ByVal ParamArray definitions() As VALSALOR.PlmJobManager.CheckBox.CBCmdProgDef_cls)
        Dim settings As New VALSALOR.PlmJobManager.CheckBox.Settings_cls
        settings.CBCmdProgDefs.AddRange(definitions)
        Form.PropertyGrid1.SelectedObject = settings
    End Sub

    ''' <summary>
    ''' The child processes inherit STUB_CALLS_LOG, and the asserts expect one line per call in that
    ''' file. The loop polls 51 times at 100 ms, about 5 s, and then returns "" if the log never
    ''' appeared.
    ''' </summary>
    Private Shared Function StubCalls(ByVal action As Action) As String
        Dim log As String = Path.Combine(NewDir(), "calls.log")
        Environment.SetEnvironmentVariable("STUB_CALLS_LOG", log)
        action()
        For waited As Integer = 0 To 50
            If IO.File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
    End Function

    ''' <summary>
    ''' Puts both files into the Compare tab, starting from no group.
    ''' </summary>
    Private Shared Sub SetCompareFiles(ByVal file1 As String, ByVal file2 As String)
        ' cbGroupDir is reset first, so the group state comes from these two files and not from an
        ' earlier test. xml1 is set before xml2.
        Tools.cbGroupDir = ""
        Form.xml1TextBox.Text = file1
        Form.xml2TextBox.Text = file2
    End Sub

    Private Shared Function OpenDoorGroup() As String
        Dim dir As String = NewGroupDir()
        ' The settings file is chosen before the text boxes change, so any settings written in
        ' reaction to them land in the test folder.
        UseSettingsFile(dir)
        SetCompareFiles(Path.Combine(dir, "door_#CB1.xml"), Path.Combine(dir, "door_#CB2.xml"))
        Return dir
    End Function

    ''' <summary>
    ''' These are the captions of the compare tabs in display order.
    ''' </summary>
    Private Shared Function TabTexts() As String()
        Return Form.CompareUltraTabControl.Tabs.Select(Function(tab) tab.Text).ToArray()
    End Function

    <Fact>
    Public Sub ANewRootGetsTheDefaultSettingsFileAndSetupIsKept()
        Dim root As String = NewDir()
        UseSettingsFile(root)

        ' The last argument hands over the root as the command line does. The asserts below expect
        ' the default CheckBoxSettings.xml under 01-BinServer.Custom to be created and selected in
        ' both combo boxes.
        Tools.SetRoot_DP(False, False, False, root)

        Dim defaultFile As String = Path.Combine(root, "01-BinServer.Custom", "CheckBoxSettings.xml")
        Assert.True(IO.File.Exists(defaultFile))
        Assert.Equal(defaultFile, Form.availableCBXmlFilesComboBox.Text)
        Assert.Equal(defaultFile, Form.default_CB_Xml_File.Text)

        ' Nothing saves explicitly here. Reading the file back with a separate Settings_cls shows
        ' that typing into these boxes already writes the settings file.
        Form.Cb1DescFull.Text = "Before release"
        Form.CbReportDesc.Text = "Nightly"
        Dim reloaded As New Settings_cls
        reloaded.SetCbXmlSettingsFile_DPNE(Path.Combine(root, "ManagerSettings.xml"))
        reloaded.LoadSettings()
        Assert.Equal(root, reloaded.root_DP)
        Assert.Equal(defaultFile, reloaded.CBXmlDefault)
        Assert.Equal("Before release", reloaded.Cb1DescFull)
        Assert.Equal("Nightly", reloaded.CbReportDesc)
        Assert.Contains(defaultFile, reloaded.CBXmlFiles.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ARootThatIsGoneLeavesTheListEmpty()
        Dim root As String = NewDir()
        ' The settings file lives in another folder, so deleting the root leaves it in place.
        UseSettingsFile(NewDir())
        Tools.SetRoot_DP(False, False, False, root)
        ' The root disappears after it has been set. Listing again must then yield an empty combo
        ' box without failing.
        Directory.Delete(root, True)

        Tools.SetCheckBoxXmlFilesToComboBox()

        Assert.Empty(Form.availableCBXmlFilesComboBox.Items)
    End Sub

    <Fact>
    Public Sub CompareTabFindsGroupsImagesAndComparesWithoutProgramDefinition()
        Dim dir As String = OpenDoorGroup()

        ' Groups come from the part before "_#" in the names, plus "all". The dif tab comes first,
        ' then one tab per sheet image, and the list view holds all three door TIFFs.
        Assert.Equal({"all", "door", "win"}, Form.selectCompareGroupComboBox.Items.Cast(Of String).OrderBy(Function(s) s))
        Assert.Equal("door", Form.selectCompareGroupComboBox.Text)
        Assert.Equal("_#", Tools.extentionStartString)
        Assert.Equal({"Org. CB Dif File", "sheet1"}, TabTexts())
        Assert.Equal("original dif", Form.CompareUltraTabControl.Tabs(0).TabPage.Controls(0).Text)
        Assert.Equal(3, Form.UltraListView1.Items.Count)

        ' Selecting the Compare tab and then the sheet tab is what makes a TiffCompareViewer
        ' appear on that tab.
        Form.TabControl1.SelectedTab = Form.Compare
        Form.CompareUltraTabControl.SelectedTab = Form.CompareUltraTabControl.Tabs(1)
        Assert.IsType(Of TiffCompareViewer)(Form.CompareUltraTabControl.Tabs(1).TabPage.Controls(0))

        ' No program definition is set, so compare builds its own report. It appears on a tab
        ' starting with "Comp. ", tagged "tempCompair", and names each changed node by its XPath
        ' and both values.
        ShowSettings()
        Form.compareButton.PerformClick()
        Dim report As Control = Form.CompareUltraTabControl.SelectedTab.TabPage.Controls(0)
        Assert.StartsWith("Comp. ", Form.CompareUltraTabControl.SelectedTab.Text)
        Assert.Equal("tempCompair", report.Tag)
        Assert.Contains("changed: /CB/Part[1]/@mat CB1=[steel] CB2=[wood]", report.Text)

        ' Choosing win fills both boxes with the win files. win has no images and no dif file, so
        ' no tabs are left.
        Form.selectCompareGroupComboBox.SelectedItem = "win"
        Assert.Equal(Path.Combine(dir, "win_#CB1.xml"), Form.xml1TextBox.Text)
        Assert.Equal(Path.Combine(dir, "win_#CB2.xml"), Form.xml2TextBox.Text)
        Assert.Empty(TabTexts())
    End Sub

    <Fact>
    Public Sub ExtensionsInTheFolderNameHideNoGroupOrImage()
        ' The folder name holds CB1 and CB2 with a space between. The groups and both images must
        ' still be found, so only the file names are read for extensions.
        Dim dir As String = Path.Combine(NewDir(), "CB1 vs CB2")
        Directory.Move(NewGroupDir(), dir)
        UseSettingsFile(dir)
        SetCompareFiles(Path.Combine(dir, "door_#CB1.xml"), Path.Combine(dir, "door_#CB2.xml"))

        Assert.Equal({"all", "door", "win"}, Form.selectCompareGroupComboBox.Items.Cast(Of String).OrderBy(Function(s) s))
        Form.TabControl1.SelectedTab = Form.Compare
        Form.CompareUltraTabControl.SelectedTab = Form.CompareUltraTabControl.Tabs(1)
        Dim viewer = DirectCast(Form.CompareUltraTabControl.Tabs(1).TabPage.Controls(0), TiffCompareViewer)
        Assert.NotNull(viewer.extention1PictureBox.Image)
        Assert.NotNull(viewer.extention2PictureBox.Image)
    End Sub

    <Fact>
    Public Sub CopyingTheNameOfAMergeImageThatIsGoneCopiesNothing()
        Dim dir As String = OpenDoorGroup()
        ' The merge image is removed before its tab is opened. The test has no assert and passes
        ' as long as the click throws nothing.
        IO.File.Delete(Path.Combine(dir, "door_sheet1_#CB1_#CB2_merge.tif"))
        Form.TabControl1.SelectedTab = Form.Compare
        Form.CompareUltraTabControl.SelectedTab = Form.CompareUltraTabControl.Tabs(1)

        DirectCast(Form.CompareUltraTabControl.Tabs(1).TabPage.Controls(0), TiffCompareViewer).ToolStripMenuItem1.PerformClick()
    End Sub

    <Fact>
    Public Sub ProgramDefinitionsGetTheSelectedFilesAndLeftOverPlaceholdersStartNothing()
        Dim dir As String = OpenDoorGroup()
        ' The recording PSPad.exe sits five levels above the test output folder.
        Dim recorder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/bin/PSPad.exe"))
        Form.TabControl1.SelectedTab = Form.Compare
        Form.ShowImageFilesDropDownButton.PerformClick()
        Assert.True(Form.UltraListView1.Visible)
        ' UltraListView offers no direct row selection here, so its non-public Inner ListView is
        ' read through reflection. All rows except the merge image are then selected.
        Dim inner = DirectCast(GetType(Infragistics.Win.UltraWinListView.UltraListView).GetField("Inner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form.UltraListView1), ListView)
        For Each row As ListViewItem In inner.Items
            row.Selected = Not row.Text.Contains("merge")
        Next

        ' #File_DP# becomes the CmdDefDir folder, and #File1_DPNE# and #File2_DPNE# become the
        ' first and second selected files with full paths, as the expected log line shows.
        ShowSettings(New VALSALOR.PlmJobManager.CheckBox.CBCmdProgDef_cls With {.CmdProg = recorder, .Extention = ".tif", .CmdOptions = "-d #File_DP# #File1_DPNE# #File2_DPNE#", .CmdDefDir = dir})
        Dim started As Boolean
        Dim calls As String = StubCalls(Sub() started = Tools.ExecuteProgramDef())
        Assert.True(started)
        Assert.Equal("PSPad.exe -d " & dir & " " & Path.Combine(dir, "door_sheet1_#CB1.tif") & " " & Path.Combine(dir, "door_sheet1_#CB2.tif") & vbLf, calls)

        ' Only two files are selected, so #File3_DPNE# has no file. The call returns False, and
        ' StubCalls is not used.
        ShowSettings(New VALSALOR.PlmJobManager.CheckBox.CBCmdProgDef_cls With {.CmdProg = recorder, .Extention = ".tif", .CmdOptions = "#File1_DPNE# #File2_DPNE# #File3_DPNE#"})
        Assert.False(Tools.ExecuteProgramDef())
    End Sub

    <Fact>
    Public Sub GroupAndExtensionComeFromUnderscoreNamesAndMaster()
        Dim dir As String = NewDir()
        For Each name As String In {"plate_master_1_Q1.xml", "plate_master_1_Q2.xml", "rib_2_Q1.xml"}
            IO.File.WriteAllText(Path.Combine(dir, name), "<CB/>")
        Next
        ' From plate_master_1_Q1.xml and plate_master_1_Q2.xml, the asserts expect the separator
        ' "_", the group "plate_master" and the extensions Q1 and Q2. rib_2_Q1.xml yields the
        ' group rib_2.
        SetCompareFiles(Path.Combine(dir, "plate_master_1_Q1.xml"), Path.Combine(dir, "plate_master_1_Q2.xml"))

        Assert.Equal("_", Tools.extentionStartString)
        Assert.Equal("plate_master", Tools.actGroupName)
        Assert.Equal("Q1", Tools.cbGroupExtention1)
        Assert.Equal("Q2", Tools.cbGroupExtention2)
        Assert.Equal({"all", "plate_master", "rib_2"}, Form.selectCompareGroupComboBox.Items.Cast(Of String).OrderBy(Function(s) s))

        ' The folder name has an underscore and the file name none. Only "all" is offered, so the
        ' folder name does not create a group.
        dir = Path.Combine(NewDir(), "job_1")
        Directory.CreateDirectory(dir)
        IO.File.WriteAllText(Path.Combine(dir, "plate.xml"), "<CB/>")
        SetCompareFiles(Path.Combine(dir, "plate.xml"), Path.Combine(dir, "plate.xml"))
        Assert.Equal({"all"}, Form.selectCompareGroupComboBox.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub OriginalDifFileIsFoundInItsFourNameForms()
        Dim dir As String = NewDir()
        Tools.cbGroupDir = dir
        Tools.actGroupName = "door"
        Tools.extentionStartString = "_"
        Tools.cbGroupExtention1 = "v1_a"
        Tools.cbGroupExtention2 = "v2_b"
        ' With no dif file present the result is "", not an exception.
        Assert.Equal("", Tools.GetOriginalCBDifTxtFile())
        ' These are the four accepted names for extensions v1_a and v2_b. The folder is emptied
        ' each round, so exactly one form exists when the lookup runs.
        For Each name As String In {"door_v1_a_v2_b_CBDif.txt", "door_v2_b_v1_a_CBDif.txt", "door_v1_a_b_CBDif.txt", "door_v2_a_b_CBDif.txt"}
            For Each old As String In Directory.GetFiles(dir)
                IO.File.Delete(old)
            Next
            IO.File.WriteAllText(Path.Combine(dir, name), "")
            Assert.Equal(Path.Combine(dir, name), Tools.GetOriginalCBDifTxtFile())
        Next
    End Sub

    <Fact>
    Public Sub DirectoryAndPSPadReachTheirPrograms()
        Dim dir As String = OpenDoorGroup()
        ' PSPad is looked up under root\03-BinPublic\PSPad editor, and the path found is kept in
        ' the settings' PSPadPath.
        Dim psPad As String = Path.Combine(dir, "03-BinPublic", "PSPad editor", "PSPad.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(psPad))
        IO.File.Copy(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/bin/PSPad.exe")), psPad)
        Tools.root_DP = dir
        Tools.GetPSPadPath()
        Assert.Equal(psPad, Tools.settings_obj.PSPadPath)

        Dim cb1 As String = Path.Combine(dir, "door_#CB1.xml")
        Dim cb2 As String = Path.Combine(dir, "door_#CB2.xml")
        Dim calls As String = StubCalls(Sub() Tools.ComapreXmlFilesInPSPad(cb1, cb2))
        ' The dif file name comes from the group and both extensions, and it is passed before /D
        ' and the two XML files.
        Assert.Equal("PSPad.exe " & Path.Combine(dir, "door_#CB1_#CB2_CBDif.txt") & " /D " & cb1 & " " & cb2 & vbLf, calls)

        Assert.Equal("explorer.exe " & dir & vbLf, StubCalls(Sub() Tools.OpenDirectory(dir)))
    End Sub

    ''' <summary>
    ''' This is the same My.Settings instance the form reads and writes, so tests can preset and
    ''' check what a start restores.
    ''' </summary>
    Private Shared ReadOnly Property Stored As VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MySettings
        Get
            Return VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The form made anew and shown as on a start, with what Stored holds.
    ''' </summary>
    Private Shared Function StartedForm() As CheckBoxSettingsManagerForm
        ' Setting the default instance to Nothing makes the next Form access build a new form.
        ' DoEvents then lets its Shown handling run before the asserts.
        VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MyProject.Forms.CheckBoxSettingsManagerForm = Nothing
        Tools.firstStart = True
        Dim managerForm As CheckBoxSettingsManagerForm = Form
        Application.DoEvents()
        Return managerForm
    End Function

    <Fact>
    Public Sub ShownRestoresTheStoredPlaceAndSizeAndKeepsThem()
        Stored.Location = New Point(120, 90)
        Stored.Size = New Size(900, 600)
        ' The stored screen is the primary one, so the stored place is used as it is.
        Stored.Screen = Screen.PrimaryScreen.DeviceName

        Dim managerForm As CheckBoxSettingsManagerForm = StartedForm()

        Assert.Equal(New Point(120, 90), managerForm.Location)
        Assert.Equal(New Size(900, 600), managerForm.Size)
        Assert.Equal(New Point(120, 90), Stored.Location)
        Assert.Equal(New Size(900, 600), Stored.Size)
    End Sub

    <Fact>
    Public Sub AFirstStartShowsEveryControlAndStoresThatSize()
        ' A stored size of 0×0 stands for no stored size. The form must then open wide enough to
        ' show openDirButton fully and store that size.
        Stored.Size = New Size(0, 0)

        Dim managerForm As CheckBoxSettingsManagerForm = StartedForm()

        Dim button As Button = managerForm.openDirButton
        Assert.InRange(managerForm.RectangleToClient(button.RectangleToScreen(button.ClientRectangle)).Right, 0, managerForm.ClientSize.Width)
        Assert.Equal(managerForm.Size, Stored.Size)
    End Sub
End Class
