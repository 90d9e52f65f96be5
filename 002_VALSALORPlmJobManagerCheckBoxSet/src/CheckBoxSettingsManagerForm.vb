' Wires the check-box settings manager form's controls to the object returned by
' Tools_cls.GetTools_obj(), which does all loading, saving, comparing and settings work. The
' handlers only collect input, such as a dialog result, a dropped file, a combo box text or text
' box contents, and pass it on. The settings tab loads and saves check-box XML files, and the
' compare tab holds two file paths in text boxes before comparing them. The setup tab picks the
' root folder and default file, and stores the description texts as they are typed.
Imports System.ComponentModel
Imports VALSALOR.Tools
Imports System.Drawing
Imports System
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms.Keys
Imports System.Windows

Partial Public Class CheckBoxSettingsManagerForm

    ''' <summary>
    ''' Runs once when the form loads, before the user can act, so output routing is in place before
    ''' any tool call writes text.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Main.SetTxtOutputToTextBox()
    End Sub

#Region "Tab Settings"
#Region "load and save cb settings"

    Private Sub availableCBXmlFilesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles availableCBXmlFilesComboBox.SelectedIndexChanged
        Tools_cls.GetTools_obj().loadCbSettings()
    End Sub

    Private Sub availableCBXmlFilesComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles availableCBXmlFilesComboBox.KeyPress
        ' Chr(Keys.Return) is the carriage-return character, so pressing Enter loads a typed path
        ' without picking an entry from the list.
        If e.KeyChar = Chr(Keys.Return) Then
            Tools_cls.GetTools_obj().loadCbSettings()
        End If
    End Sub
    Private Sub LadenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LadenButton.Click
        Dim openDialog As New OpenFileDialog

        ' Restricts the dialog to .xml files and starts it in root_DP. Cancelling returns early,
        ' so the combo box is untouched.
        openDialog.Filter = "xml files (*.xml)|*.xml"
        openDialog.InitialDirectory = Tools_cls.GetTools_obj().root_DP
        If openDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        Tools_cls.GetTools_obj().addFileToComboBoxIfItWasntThereAllreadyAndSelectIt(openDialog.FileName)
    End Sub

    Private Sub SpeichernButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernButton.Click
        Dim saveAsDialog As New SaveFileDialog

        saveAsDialog.Filter = "xml files (*.xml)|*.xml"
        ' Prefills the dialog with the current combo box text. Only when that text is blank does
        ' it fall back to root_DP and the name "CheckBoxSettings".
        saveAsDialog.FileName = availableCBXmlFilesComboBox.Text
        If saveAsDialog.FileName.Equals("") Then
            saveAsDialog.InitialDirectory = Tools_cls.GetTools_obj().root_DP
            saveAsDialog.FileName = "CheckBoxSettings"
        End If
        If saveAsDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        Tools_cls.GetTools_obj().SaveCBXmlFile(saveAsDialog.FileName)
    End Sub

    Private Sub NeuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuButton.Click
        ' Blanks the combo box text first, so loadCbSettings runs against an empty selection.
        availableCBXmlFilesComboBox.Text = ""
        Tools_cls.GetTools_obj().loadCbSettings()
    End Sub
#End Region
#End Region

#Region "Tab Compare"

#Region "load comparison files via button click"
    Private Sub xml1LoadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xml1LoadButton.Click
        Dim openDialog As New OpenFileDialog
        ' No filter is set here, so any file can be chosen. The XML check happens only when
        ' Compare is pressed.
        If openDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        ' The text box ends up holding the path. compareButton_Click later reads xml1TextBox.Text
        ' as a file path.
        Tools_cls.GetTools_obj().loadXMLFileToCompareToTextBox(openDialog.FileName, xml1TextBox)
    End Sub
    Private Sub xml2LoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xml2LoadButton.Click
        Dim openDialog As New OpenFileDialog
        If openDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        Tools_cls.GetTools_obj().loadXMLFileToCompareToTextBox(openDialog.FileName, xml2TextBox)
    End Sub
#End Region

#Region "load comparison files via file drop"
    Private Sub xml1TextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles xml1TextBox.DragEnter
        Dim files As Windows.Forms.DataObject = TryCast(e.Data, Windows.Forms.DataObject)
        ' Offers the Copy effect only for a file drop list. Any other data leaves the effect
        ' unchanged, so it cannot be dropped.
        If files Is Nothing = False AndAlso files.ContainsFileDropList Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub xml1TextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles xml1TextBox.DragDrop
        Dim files As Windows.Forms.DataObject = TryCast(e.Data, Windows.Forms.DataObject)
        If files Is Nothing = False AndAlso files.ContainsFileDropList Then
            ' Only the first dropped file is used, and the rest of the list is ignored.
            Tools_cls.GetTools_obj().loadXMLFileToCompareToTextBox(files.GetFileDropList.Item(0), xml1TextBox)
        End If
    End Sub
    Private Sub xml2TextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles xml2TextBox.DragEnter
        Dim files As Windows.Forms.DataObject = TryCast(e.Data, Windows.Forms.DataObject)
        ' Accepts drags into the second box under the same rule as the first.
        If files Is Nothing = False AndAlso files.ContainsFileDropList Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub xml2TextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles xml2TextBox.DragDrop
        Dim files As Windows.Forms.DataObject = TryCast(e.Data, Windows.Forms.DataObject)
        If files Is Nothing = False AndAlso files.ContainsFileDropList Then
            ' Only the first dropped file is used here too.
            Tools_cls.GetTools_obj().loadXMLFileToCompareToTextBox(files.GetFileDropList.Item(0), xml2TextBox)
        End If
    End Sub

#End Region

#Region "compare and save"
    Private Sub compareButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles compareButton.Click
        ' Both paths must be non-empty and both must pass FileIsXmlFile, or no comparison runs.
        ' Focus still moves to the result box either way.
        If Not xml1TextBox.Text.Equals("") AndAlso Not xml2TextBox.Text.Equals("") Then
            If Tools_cls.GetTools_obj.FileIsXmlFile(xml1TextBox.Text) AndAlso Tools_cls.GetTools_obj.FileIsXmlFile(xml2TextBox.Text) Then
                Tools_cls.GetTools_obj().Compare2XmlFiles(xml1TextBox.Text, xml2TextBox.Text)
            End If
        End If
        compareResultTextBox.Focus()
    End Sub
    Private Sub OpenInTxtEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInTxtEditor.Click
        ' Sends each path after JF_ToolsFile.ParsePath_N, together with the current result text,
        ' so it works even if Compare was never pressed.
        Tools_cls.GetTools_obj().openResultTextInTxtEditor(JF_ToolsFile.ParsePath_N(xml1TextBox.Text), JF_ToolsFile.ParsePath_N(xml2TextBox.Text), compareResultTextBox.Text)
    End Sub
#End Region

#End Region
#Region "Tab Setup"

#Region "Roots and Files"
    Private Sub searchRootDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchRootDP.Click
        ' Both this call and the next open their own selection, so the form passes no path.
        Tools_cls.GetTools_obj().SetRoot_DP(False)
    End Sub

    Private Sub searchDeflautCBXmlFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchDeflautCBXmlFile.Click
        Tools_cls.GetTools_obj().SetDefaultCBXmlFile()
    End Sub
#End Region

#Region "save default spezial settings"
    Private Sub Cb1DescFull_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb1DescFull.TextChanged
        ' TextChanged fires on every keystroke, so the text and the matching My.Settings entry are
        ' passed on for each character typed.
        Tools_cls.GetTools_obj().SaveAdditionCbSettings(Cb1DescFull.Text, My.Settings.Cb1DescFull)
    End Sub
    Private Sub Cb1DescShort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb1DescShort.TextChanged
        ' Each of these handlers pairs one text box with the My.Settings entry of the same name.
        ' Renaming one side means changing the other as well.
        Tools_cls.GetTools_obj().SaveAdditionCbSettings(Cb1DescShort.Text, My.Settings.Cb1DescShort)
    End Sub
    Private Sub Cb2DescFull_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb2DescFull.TextChanged
        Tools_cls.GetTools_obj().SaveAdditionCbSettings(Cb2DescFull.Text, My.Settings.Cb2DescFull)
    End Sub
    Private Sub Cb2DescShort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb2DescShort.TextChanged
        Tools_cls.GetTools_obj().SaveAdditionCbSettings(Cb2DescShort.Text, My.Settings.Cb2DescShort)
    End Sub
    Private Sub CbReportDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbReportDesc.TextChanged
        ' Follows the same per-keystroke pattern for the report description.
        Tools_cls.GetTools_obj().SaveAdditionCbSettings(CbReportDesc.Text, My.Settings.CbReportDesc)
    End Sub
#End Region

#End Region


End Class
