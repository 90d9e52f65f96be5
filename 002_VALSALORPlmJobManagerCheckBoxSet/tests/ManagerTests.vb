Imports VALSALOR.PlmJobManager.CheckBox.SettingsManager
Imports Settings = VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MySettingsProperty

''' <summary>
''' The older CheckBox Manager through Tools_cls and its form, as Sub Main joins them.
''' </summary>
Public Class ManagerTests
    ''' <summary>
    ''' Show is called on every access so the default form has a handle and its events run when the
    ''' tests click or set text.
    ''' </summary>
    Private Shared ReadOnly Property Form As CheckBoxSettingsManagerForm
        Get
            Dim managerForm = VALSALOR.PlmJobManager.CheckBox.SettingsManager.My.MyProject.Forms.CheckBoxSettingsManagerForm
            managerForm.Show()
            Return managerForm
        End Get
    End Property

    ''' <summary>
    ''' The root already contains 01-BinServer.Custom, the folder where settings files are looked
    ''' for.
    ''' </summary>
    Private Shared Function NewRoot() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "CheckBoxManager002", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "01-BinServer.Custom"))
        Return root
    End Function

    ''' <summary>
    ''' The file is written with the Tools object's own serializer and holds one program definition,
    ''' so it reads back as a CheckBox settings file.
    ''' </summary>
    Private Shared Function WriteSettings(ByVal file As String, ByVal cmdProg As String) As String
        Dim settings As New VALSALOR.PlmJobManager.CheckBox.Settings_cls
        settings.CBCmdProgDefs.Add(New VALSALOR.PlmJobManager.CheckBox.CBCmdProgDef_cls With {.CmdProg = cmdProg})
        Tools_cls.GetTools_obj.objSer.WriteToXML_DPNE(settings, file)
        Return file
    End Function

    ''' <summary>
    ''' Closes the message box that the next call shows and tells whether there was one.
    ''' </summary>
    Private Shared Function RunClosingMessageBox(ByVal action As Action) As Boolean
        ' A modal message box keeps running the message loop, so this WinForms Timer still ticks
        ' during action. It closes the first open form other than the manager form and records
        ' that one was shown.
        Dim shown As Boolean = False
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each openForm As Form In Application.OpenForms
                                       If openForm IsNot Form Then
                                           shown = True
                                           openForm.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub SettingsFilesUnderTheRootAreListedAndShown()
        Dim root As String = NewRoot()
        Dim file As String = WriteSettings(Path.Combine(root, "01-BinServer.Custom", "CheckBoxSettings_Test.xml"), "/bin/view")
        ' The stored list starts as Nothing, so the file must be found by scanning the root.
        Settings.Settings.CBXmlFiles = Nothing
        Tools_cls.GetTools_obj.root_DP = root

        Tools_cls.GetTools_obj.SetCheckBoxXmlFilesToComboBox()

        Assert.Equal(file, Form.availableCBXmlFilesComboBox.Text)
        Assert.Contains(file, Settings.Settings.CBXmlFiles.Cast(Of String))
        Dim shown = DirectCast(Form.PropertyGrid1.SelectedObject, VALSALOR.PlmJobManager.CheckBox.Settings_cls)
        Assert.Equal("/bin/view", shown.CBCmdProgDefs(0).CmdProg)

        Form.TabControl1.SelectedTab = Form.Settings
        ' NeuButton replaces the shown settings with an empty object that has no program
        ' definitions.
        Form.NeuButton.PerformClick()
        Assert.Empty(DirectCast(Form.PropertyGrid1.SelectedObject, VALSALOR.PlmJobManager.CheckBox.Settings_cls).CBCmdProgDefs)
    End Sub

    <Fact>
    Public Sub CompareWritesTheReportWithTheStoredDescriptions()
        Dim root As String = NewRoot()
        Dim cb1 As String = Path.Combine(root, "door_#CB1.xml")
        Dim cb2 As String = Path.Combine(root, "door_#CB2.xml")
        IO.File.WriteAllText(cb1, "<CB><Part mat='steel'/></CB>")
        IO.File.WriteAllText(cb2, "<CB><Part mat='wood'/></CB>")
        Form.PropertyGrid1.SelectedObject = New VALSALOR.PlmJobManager.CheckBox.Settings_cls
        ' The descriptions typed here are stored in My.Settings. The short CB1 description "OLD"
        ' replaces CB1 in the report's change lines.
        Form.CbReportDesc.Text = "Release check"
        Form.Cb1DescShort.Text = "OLD"
        Form.xml1TextBox.Text = cb1
        Form.xml2TextBox.Text = cb2

        Form.TabControl1.SelectedTab = Form.Compare
        Form.compareButton.PerformClick()

        Assert.Equal("Release check", Settings.Settings.CbReportDesc)
        Assert.Contains("Release check", Form.compareResultTextBox.Text)
        Assert.Contains("changed: /CB/Part[1]/@mat OLD=[steel] CB2=[wood]", Form.compareResultTextBox.Text)
        ' Console output after the compare still reaches the result box, so console writing stays
        ' redirected to it.
        Console.WriteLine("console line")
        Assert.Contains("console line", Form.compareResultTextBox.Text)
    End Sub

    <Fact>
    Public Sub VanishedAndForeignFilesAreRefusedAndCompareNeedsXml()
        Dim root As String = NewRoot()
        Dim gone As String = Path.Combine(root, "CheckBoxSettings_Gone.xml")
        Dim foreign As String = Path.Combine(root, "01-BinServer.Custom", "CheckBoxSettings_Foreign.xml")
        IO.File.WriteAllText(foreign, "<CB a='1'/>")
        ' The stored list names only a file that does not exist. Listing drops it, so the stored
        ' list ends up empty.
        Settings.Settings.CBXmlFiles = New Specialized.StringCollection From {gone}
        Tools_cls.GetTools_obj.root_DP = root

        Assert.Empty(Tools_cls.GetTools_obj.GetCheckBoxSettingFiles())
        Assert.Empty(Settings.Settings.CBXmlFiles)
        ' This is valid XML that is not a CheckBox settings file, so it is refused.
        Assert.False(Tools_cls.GetTools_obj.fileIsCheckBoxXmlFile(foreign))

        Dim text As String = Path.Combine(root, "report.txt")
        IO.File.WriteAllText(text, "x")
        ' A non-XML file makes FileIsXmlFile return False and show a message box, which
        ' RunClosingMessageBox closes.
        Assert.True(RunClosingMessageBox(Sub() Assert.False(Tools_cls.GetTools_obj.FileIsXmlFile(text))))

        ' Once the root itself is gone, listing returns an empty result instead of failing.
        Directory.Delete(root, True)
        Assert.Empty(Tools_cls.GetTools_obj.GetCheckBoxSettingFiles())
    End Sub
End Class
