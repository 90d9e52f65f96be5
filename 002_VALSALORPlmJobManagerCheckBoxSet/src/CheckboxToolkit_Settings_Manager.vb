' Starts the checkbox settings manager: it appends a version stamp to the form title, calls
' SetRoot_DP when the saved root_DP is empty, loads both settings sets, fills the XML-file combo
' box, then shows the form. A nested writer can redirect console output into the compare result
' box.
Option Explicit On
Option Strict On
Option Infer Off

Module Main


    Sub Main()

        CheckBoxSettingsManagerForm.Text = CheckBoxSettingsManagerForm.Text & " " & Tools_cls.GetTools_obj.versionStamp
        If My.Settings.root_DP.Equals("") = True Then
            Tools_cls.GetTools_obj.SetRoot_DP(True)

        End If
        Tools_cls.GetTools_obj.loadSettings()
        Tools_cls.GetTools_obj.LoadAdditionalSettings()

        Tools_cls.GetTools_obj.SetCheckBoxXmlFilesToComboBox()

        ' Application.Run blocks until the form closes, so My.Settings.Save runs only after the
        ' window is gone.
        Application.Run(CheckBoxSettingsManagerForm)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Sends the program's console output into the Compare tab's result box.
    ''' </summary>
    Public Sub SetTxtOutputToTextBox()
        Console.SetOut(New TextBoxWriter(CheckBoxSettingsManagerForm.compareResultTextBox))
    End Sub

    Private Class TextBoxWriter
        Inherits IO.TextWriter

        Private ReadOnly textBox As TextBoxBase

        Public Sub New(ByVal textBox_p As TextBoxBase)
            textBox = textBox_p
        End Sub

        Public Overrides ReadOnly Property Encoding As Text.Encoding
            Get
                Return Text.Encoding.UTF8
            End Get
        End Property

        ''' <summary>
        ''' Only the single-character Write is overridden; the base TextWriter routes string writes
        ''' through it, so text is appended one character at a time.
        ''' </summary>
        Public Overrides Sub Write(ByVal value As Char)
            textBox.AppendText(value.ToString())
        End Sub
    End Class
End Module
