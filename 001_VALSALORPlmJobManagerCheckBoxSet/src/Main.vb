''' <summary>
''' The start: reads the command line and the program's settings, sets the root and runs the
''' form.
''' </summary>
Module Main

    Sub Main()
        Dim arguments As New CommandLineArguments_cls
        With Tools_cls.GetTools_obj
            .loadSettings(arguments.defaultSettingsFile_DPNE)
            ' The root from the command line comes first, then the stored one, then the
            ' JobMgr_Root_DP environment variable, then the folder dialog.
            If Not arguments.jobMgrRootDir_DP.Equals("") Then .SetRoot_DP(False, False, False, arguments.jobMgrRootDir_DP)
            If .root_DP.Equals("") Then .SetRoot_DP(False, False, True)
            If .root_DP.Equals("") Then .SetRoot_DP(True, True)
            .LoadAdditionalSettings()
            .SetCheckBoxXmlFilesToComboBox()
            CheckBoxSettingsManagerForm.Text = CheckBoxSettingsManagerForm.Text & " " & .versionStamp
        End With

        Application.Run(CheckBoxSettingsManagerForm)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shows the splash screen while the form loads; the form's Shown closes it.
    ''' </summary>
    Public Sub ShowSplashScreen()
        SplashScreen.Show()
    End Sub
End Module
