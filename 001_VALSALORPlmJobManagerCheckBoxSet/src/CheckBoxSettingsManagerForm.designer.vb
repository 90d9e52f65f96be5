<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckBoxSettingsManagerForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckBoxSettingsManagerForm))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItemColumn1 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("size")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItemColumn2 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("type")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraListViewSubItemColumn3 As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("date")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Settings = New System.Windows.Forms.TabPage()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.SpeichernButton = New System.Windows.Forms.Button()
        Me.LadenButton = New System.Windows.Forms.Button()
        Me.NeuButton = New System.Windows.Forms.Button()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.availableCBXmlFilesComboBox = New System.Windows.Forms.ComboBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Compare = New System.Windows.Forms.TabPage()
        Me.openDirButton = New System.Windows.Forms.Button()
        Me.compareXmlFilesPspad = New System.Windows.Forms.Button()
        Me.CompareUltraTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.selectCompareGroupComboBox = New System.Windows.Forms.ComboBox()
        Me.ShowImageFilesDropDownButton = New Infragistics.Win.Misc.UltraDropDownButton()
        Me.ShowImageControlContainer = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraListView1 = New Infragistics.Win.UltraWinListView.UltraListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OpenInTxtEditor = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.compareButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xml2LoadButton = New System.Windows.Forms.Button()
        Me.xml1LoadButton = New System.Windows.Forms.Button()
        Me.xml2TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xml1TextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.searchPSPadButton = New System.Windows.Forms.Button()
        Me.savePSPadButton = New System.Windows.Forms.Button()
        Me.PSPadPathTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.saveRootDPButton = New System.Windows.Forms.Button()
        Me.saveDefaultCBXmlFileButton = New System.Windows.Forms.Button()
        Me.CbReportDesc = New System.Windows.Forms.TextBox()
        Me.Cb2DescShort = New System.Windows.Forms.TextBox()
        Me.Cb2DescFull = New System.Windows.Forms.TextBox()
        Me.Cb1DescShort = New System.Windows.Forms.TextBox()
        Me.Cb1DescFull = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.searchDeflautCBXmlFile = New System.Windows.Forms.Button()
        Me.searchRootDP = New System.Windows.Forms.Button()
        Me.default_CB_Xml_File = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Root_DP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AppStylistRuntime1 = New Infragistics.Win.AppStyling.Runtime.AppStylistRuntime(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Settings.SuspendLayout()
        Me.Compare.SuspendLayout()
        CType(Me.CompareUltraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CompareUltraTabControl.SuspendLayout()
        CType(Me.UltraListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Settings)
        Me.TabControl1.Controls.Add(Me.Compare)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1214, 704)
        Me.TabControl1.TabIndex = 0
        '
        'Settings
        '
        Me.Settings.Controls.Add(Me.DeleteButton)
        Me.Settings.Controls.Add(Me.SpeichernButton)
        Me.Settings.Controls.Add(Me.LadenButton)
        Me.Settings.Controls.Add(Me.NeuButton)
        Me.Settings.Controls.Add(Me.PropertyGrid1)
        Me.Settings.Controls.Add(Me.availableCBXmlFilesComboBox)
        Me.Settings.Controls.Add(Me.UltraLabel1)
        Me.Settings.Location = New System.Drawing.Point(4, 22)
        Me.Settings.Margin = New System.Windows.Forms.Padding(0)
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(1206, 678)
        Me.Settings.TabIndex = 0
        Me.Settings.Text = "CB Settings"
        Me.Settings.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(531, 2)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 7
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'SpeichernButton
        '
        Me.SpeichernButton.Location = New System.Drawing.Point(325, 2)
        Me.SpeichernButton.Name = "SpeichernButton"
        Me.SpeichernButton.Size = New System.Drawing.Size(75, 23)
        Me.SpeichernButton.TabIndex = 6
        Me.SpeichernButton.Text = "Save"
        Me.SpeichernButton.UseVisualStyleBackColor = True
        '
        'LadenButton
        '
        Me.LadenButton.Location = New System.Drawing.Point(244, 2)
        Me.LadenButton.Name = "LadenButton"
        Me.LadenButton.Size = New System.Drawing.Size(75, 23)
        Me.LadenButton.TabIndex = 5
        Me.LadenButton.Text = "Load"
        Me.LadenButton.UseVisualStyleBackColor = True
        '
        'NeuButton
        '
        Me.NeuButton.Location = New System.Drawing.Point(450, 2)
        Me.NeuButton.Name = "NeuButton"
        Me.NeuButton.Size = New System.Drawing.Size(75, 23)
        Me.NeuButton.TabIndex = 4
        Me.NeuButton.Text = "New"
        Me.NeuButton.UseVisualStyleBackColor = True
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 44)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(1206, 634)
        Me.PropertyGrid1.TabIndex = 3
        '
        'availableCBXmlFilesComboBox
        '
        Me.availableCBXmlFilesComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.availableCBXmlFilesComboBox.FormattingEnabled = True
        Me.availableCBXmlFilesComboBox.Location = New System.Drawing.Point(0, 23)
        Me.availableCBXmlFilesComboBox.Name = "availableCBXmlFilesComboBox"
        Me.availableCBXmlFilesComboBox.Size = New System.Drawing.Size(1206, 21)
        Me.availableCBXmlFilesComboBox.TabIndex = 2
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(1206, 23)
        Me.UltraLabel1.TabIndex = 1
        Me.UltraLabel1.Text = "Available CheckBox Setting Files:"
        '
        'Compare
        '
        Me.Compare.Controls.Add(Me.openDirButton)
        Me.Compare.Controls.Add(Me.compareXmlFilesPspad)
        Me.Compare.Controls.Add(Me.CompareUltraTabControl)
        Me.Compare.Controls.Add(Me.selectCompareGroupComboBox)
        Me.Compare.Controls.Add(Me.ShowImageFilesDropDownButton)
        Me.Compare.Controls.Add(Me.Label5)
        Me.Compare.Controls.Add(Me.OpenInTxtEditor)
        Me.Compare.Controls.Add(Me.Label4)
        Me.Compare.Controls.Add(Me.compareButton)
        Me.Compare.Controls.Add(Me.Label3)
        Me.Compare.Controls.Add(Me.xml2LoadButton)
        Me.Compare.Controls.Add(Me.xml1LoadButton)
        Me.Compare.Controls.Add(Me.xml2TextBox)
        Me.Compare.Controls.Add(Me.Label2)
        Me.Compare.Controls.Add(Me.xml1TextBox)
        Me.Compare.Controls.Add(Me.Label1)
        Me.Compare.Controls.Add(Me.Label16)
        Me.Compare.Controls.Add(Me.UltraListView1)
        Me.Compare.Location = New System.Drawing.Point(4, 22)
        Me.Compare.Margin = New System.Windows.Forms.Padding(0)
        Me.Compare.Name = "Compare"
        Me.Compare.Size = New System.Drawing.Size(1206, 678)
        Me.Compare.TabIndex = 1
        Me.Compare.Text = "Compare"
        Me.Compare.UseVisualStyleBackColor = True
        '
        'openDirButton
        '
        Me.openDirButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openDirButton.Image = CType(resources.GetObject("openDirButton.Image"), System.Drawing.Image)
        Me.openDirButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.openDirButton.Location = New System.Drawing.Point(983, 99)
        Me.openDirButton.Name = "openDirButton"
        Me.openDirButton.Size = New System.Drawing.Size(215, 33)
        Me.openDirButton.TabIndex = 12
        Me.openDirButton.Text = "Open Directory"
        Me.openDirButton.UseVisualStyleBackColor = True
        '
        'compareXmlFilesPspad
        '
        Me.compareXmlFilesPspad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.compareXmlFilesPspad.Image = CType(resources.GetObject("compareXmlFilesPspad.Image"), System.Drawing.Image)
        Me.compareXmlFilesPspad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.compareXmlFilesPspad.Location = New System.Drawing.Point(692, 99)
        Me.compareXmlFilesPspad.Name = "compareXmlFilesPspad"
        Me.compareXmlFilesPspad.Size = New System.Drawing.Size(285, 33)
        Me.compareXmlFilesPspad.TabIndex = 13
        Me.compareXmlFilesPspad.Text = "Open and Compare in TXT Editor"
        Me.compareXmlFilesPspad.UseVisualStyleBackColor = True
        '
        'CompareUltraTabControl
        '
        Me.CompareUltraTabControl.AllowTabMoving = True
        Me.CompareUltraTabControl.CloseButtonLocation = Infragistics.Win.UltraWinTabs.TabCloseButtonLocation.Tab
        Me.CompareUltraTabControl.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.CompareUltraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompareUltraTabControl.Location = New System.Drawing.Point(0, 136)
        Me.CompareUltraTabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.CompareUltraTabControl.Name = "CompareUltraTabControl"
        Me.CompareUltraTabControl.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.CompareUltraTabControl.Size = New System.Drawing.Size(1206, 535)
        Me.CompareUltraTabControl.TabIndex = 21
        Me.CompareUltraTabControl.TabPadding = New System.Drawing.Size(0, 0)
        Me.CompareUltraTabControl.TabPageMargins.Bottom = 0
        Me.CompareUltraTabControl.TabPageMargins.Left = 0
        Me.CompareUltraTabControl.TabPageMargins.Right = 0
        Me.CompareUltraTabControl.TabPageMargins.Top = 0
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1202, 512)
        '
        'selectCompareGroupComboBox
        '
        Me.selectCompareGroupComboBox.AccessibleDescription = ""
        Me.selectCompareGroupComboBox.BackColor = System.Drawing.Color.Gold
        Me.selectCompareGroupComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectCompareGroupComboBox.FormattingEnabled = True
        Me.selectCompareGroupComboBox.Location = New System.Drawing.Point(154, 6)
        Me.selectCompareGroupComboBox.Name = "selectCompareGroupComboBox"
        Me.selectCompareGroupComboBox.Size = New System.Drawing.Size(963, 24)
        Me.selectCompareGroupComboBox.TabIndex = 19
        '
        'ShowImageFilesDropDownButton
        '
        Me.ShowImageFilesDropDownButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ShowImageFilesDropDownButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowImageFilesDropDownButton.Location = New System.Drawing.Point(6, 100)
        Me.ShowImageFilesDropDownButton.Name = "ShowImageFilesDropDownButton"
        Me.ShowImageFilesDropDownButton.PopupItemKey = "ShowTiffListView"
        Me.ShowImageFilesDropDownButton.PopupItemProvider = Me.ShowImageControlContainer
        Me.ShowImageFilesDropDownButton.RightAlignPopup = Infragistics.Win.DefaultableBoolean.[False]
        Me.ShowImageFilesDropDownButton.ShowFocusRect = False
        Me.ShowImageFilesDropDownButton.ShowOutline = False
        Me.ShowImageFilesDropDownButton.Size = New System.Drawing.Size(168, 30)
        Me.ShowImageFilesDropDownButton.Style = Infragistics.Win.Misc.SplitButtonDisplayStyle.DropDownButtonOnly
        Me.ShowImageFilesDropDownButton.TabIndex = 16
        Me.ShowImageFilesDropDownButton.Text = "Show Image Files"
        Me.ShowImageFilesDropDownButton.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ShowImageControlContainer
        '
        Me.ShowImageControlContainer.PopupControl = Me.UltraListView1
        '
        'UltraListView1
        '
        Me.UltraListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraListView1.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraListView1.Location = New System.Drawing.Point(53, 208)
        Me.UltraListView1.MainColumn.AllowMoving = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraListView1.MainColumn.AllowSizing = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraListView1.MainColumn.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraListView1.MainColumn.ItemAppearance = Appearance2
        Me.UltraListView1.MainColumn.Key = "name"
        Me.UltraListView1.MainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.Ascending
        Me.UltraListView1.MainColumn.Text = "Name"
        Me.UltraListView1.MainColumn.Width = 735
        Me.UltraListView1.Margin = New System.Windows.Forms.Padding(5)
        Me.UltraListView1.Name = "UltraListView1"
        Me.UltraListView1.Size = New System.Drawing.Size(1128, 324)
        UltraListViewSubItemColumn1.AllowMoving = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn1.AllowSizing = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn1.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn1.Key = "size"
        Appearance3.TextHAlignAsString = "Right"
        UltraListViewSubItemColumn1.SubItemAppearance = Appearance3
        UltraListViewSubItemColumn1.Text = "Size"
        UltraListViewSubItemColumn1.Width = 106
        UltraListViewSubItemColumn2.AllowMoving = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn2.AllowSizing = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn2.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn2.Key = "type"
        Appearance4.TextHAlignAsString = "Right"
        UltraListViewSubItemColumn2.SubItemAppearance = Appearance4
        UltraListViewSubItemColumn2.Text = "Type"
        UltraListViewSubItemColumn2.Width = 94
        UltraListViewSubItemColumn3.AllowMoving = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn3.AllowSizing = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn3.AllowSorting = Infragistics.Win.DefaultableBoolean.[True]
        UltraListViewSubItemColumn3.Key = "date"
        Appearance1.TextHAlignAsString = "Right"
        UltraListViewSubItemColumn3.SubItemAppearance = Appearance1
        UltraListViewSubItemColumn3.Text = "Date Modified"
        UltraListViewSubItemColumn3.Width = 147
        Me.UltraListView1.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {UltraListViewSubItemColumn1, UltraListViewSubItemColumn2, UltraListViewSubItemColumn3})
        Me.UltraListView1.TabIndex = 20
        Me.UltraListView1.Text = "UltraListView1"
        Me.UltraListView1.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.UltraListView1.ViewSettingsDetails.ImageList = Me.ImageList1
        Me.UltraListView1.ViewSettingsDetails.ImageSize = New System.Drawing.Size(25, 25)
        Me.UltraListView1.ViewSettingsIcons.ImageList = Me.ImageList1
        Me.UltraListView1.ViewSettingsList.ImageList = Me.ImageList1
        Me.UltraListView1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "image_artistic.bmp")
        Me.ImageList1.Images.SetKeyName(1, "tif.ico")
        Me.ImageList1.Images.SetKeyName(2, "cgm.ico")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 671)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 7)
        Me.Label5.TabIndex = 11
        '
        'OpenInTxtEditor
        '
        Me.OpenInTxtEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenInTxtEditor.Image = CType(resources.GetObject("OpenInTxtEditor.Image"), System.Drawing.Image)
        Me.OpenInTxtEditor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OpenInTxtEditor.Location = New System.Drawing.Point(401, 100)
        Me.OpenInTxtEditor.Name = "OpenInTxtEditor"
        Me.OpenInTxtEditor.Size = New System.Drawing.Size(285, 32)
        Me.OpenInTxtEditor.TabIndex = 10
        Me.OpenInTxtEditor.Text = "Open Compare Result in TXT Editor"
        Me.OpenInTxtEditor.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 7)
        Me.Label4.TabIndex = 9
        '
        'compareButton
        '
        Me.compareButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.compareButton.Image = CType(resources.GetObject("compareButton.Image"), System.Drawing.Image)
        Me.compareButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.compareButton.Location = New System.Drawing.Point(179, 100)
        Me.compareButton.Name = "compareButton"
        Me.compareButton.Size = New System.Drawing.Size(216, 31)
        Me.compareButton.TabIndex = 6
        Me.compareButton.Text = "Compare"
        Me.compareButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 7)
        Me.Label3.TabIndex = 8
        '
        'xml2LoadButton
        '
        Me.xml2LoadButton.Location = New System.Drawing.Point(1123, 65)
        Me.xml2LoadButton.Name = "xml2LoadButton"
        Me.xml2LoadButton.Size = New System.Drawing.Size(75, 22)
        Me.xml2LoadButton.TabIndex = 5
        Me.xml2LoadButton.Text = "Load"
        Me.xml2LoadButton.UseVisualStyleBackColor = True
        '
        'xml1LoadButton
        '
        Me.xml1LoadButton.Location = New System.Drawing.Point(1123, 37)
        Me.xml1LoadButton.Name = "xml1LoadButton"
        Me.xml1LoadButton.Size = New System.Drawing.Size(75, 22)
        Me.xml1LoadButton.TabIndex = 4
        Me.xml1LoadButton.Text = "Load"
        Me.xml1LoadButton.UseVisualStyleBackColor = True
        '
        'xml2TextBox
        '
        Me.xml2TextBox.AllowDrop = True
        Me.xml2TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xml2TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xml2TextBox.Location = New System.Drawing.Point(154, 65)
        Me.xml2TextBox.Name = "xml2TextBox"
        Me.xml2TextBox.Size = New System.Drawing.Size(963, 22)
        Me.xml2TextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 40)
        Me.Label2.Size = New System.Drawing.Size(107, 61)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CheckBox File 2:"
        '
        'xml1TextBox
        '
        Me.xml1TextBox.AllowDrop = True
        Me.xml1TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xml1TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xml1TextBox.Location = New System.Drawing.Point(154, 37)
        Me.xml1TextBox.Name = "xml1TextBox"
        Me.xml1TextBox.Size = New System.Drawing.Size(963, 22)
        Me.xml1TextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 10, 0, 7)
        Me.Label1.Size = New System.Drawing.Size(107, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CheckBox File 1:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(0, 5, 0, 7)
        Me.Label16.Size = New System.Drawing.Size(148, 28)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Select Compare Group:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.searchPSPadButton)
        Me.TabPage1.Controls.Add(Me.savePSPadButton)
        Me.TabPage1.Controls.Add(Me.PSPadPathTextBox)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.saveRootDPButton)
        Me.TabPage1.Controls.Add(Me.saveDefaultCBXmlFileButton)
        Me.TabPage1.Controls.Add(Me.CbReportDesc)
        Me.TabPage1.Controls.Add(Me.Cb2DescShort)
        Me.TabPage1.Controls.Add(Me.Cb2DescFull)
        Me.TabPage1.Controls.Add(Me.Cb1DescShort)
        Me.TabPage1.Controls.Add(Me.Cb1DescFull)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.searchDeflautCBXmlFile)
        Me.TabPage1.Controls.Add(Me.searchRootDP)
        Me.TabPage1.Controls.Add(Me.default_CB_Xml_File)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Root_DP)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1206, 678)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'searchPSPadButton
        '
        Me.searchPSPadButton.Location = New System.Drawing.Point(682, 504)
        Me.searchPSPadButton.Name = "searchPSPadButton"
        Me.searchPSPadButton.Size = New System.Drawing.Size(75, 22)
        Me.searchPSPadButton.TabIndex = 25
        Me.searchPSPadButton.Text = "Search"
        Me.searchPSPadButton.UseVisualStyleBackColor = True
        '
        'savePSPadButton
        '
        Me.savePSPadButton.Enabled = False
        Me.savePSPadButton.Location = New System.Drawing.Point(601, 504)
        Me.savePSPadButton.Name = "savePSPadButton"
        Me.savePSPadButton.Size = New System.Drawing.Size(75, 22)
        Me.savePSPadButton.TabIndex = 24
        Me.savePSPadButton.Text = "Save"
        Me.savePSPadButton.UseVisualStyleBackColor = True
        '
        'PSPadPathTextBox
        '
        Me.PSPadPathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSPadPathTextBox.Location = New System.Drawing.Point(12, 504)
        Me.PSPadPathTextBox.Name = "PSPadPathTextBox"
        Me.PSPadPathTextBox.Size = New System.Drawing.Size(583, 22)
        Me.PSPadPathTextBox.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 485)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(123, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Path to PSPad.exe:"
        '
        'saveRootDPButton
        '
        Me.saveRootDPButton.Enabled = False
        Me.saveRootDPButton.Location = New System.Drawing.Point(601, 93)
        Me.saveRootDPButton.Name = "saveRootDPButton"
        Me.saveRootDPButton.Size = New System.Drawing.Size(75, 22)
        Me.saveRootDPButton.TabIndex = 21
        Me.saveRootDPButton.Text = "Save"
        Me.saveRootDPButton.UseVisualStyleBackColor = True
        '
        'saveDefaultCBXmlFileButton
        '
        Me.saveDefaultCBXmlFileButton.Enabled = False
        Me.saveDefaultCBXmlFileButton.Location = New System.Drawing.Point(601, 163)
        Me.saveDefaultCBXmlFileButton.Name = "saveDefaultCBXmlFileButton"
        Me.saveDefaultCBXmlFileButton.Size = New System.Drawing.Size(75, 22)
        Me.saveDefaultCBXmlFileButton.TabIndex = 20
        Me.saveDefaultCBXmlFileButton.Text = "Save"
        Me.saveDefaultCBXmlFileButton.UseVisualStyleBackColor = True
        '
        'CbReportDesc
        '
        Me.CbReportDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbReportDesc.Location = New System.Drawing.Point(199, 404)
        Me.CbReportDesc.Name = "CbReportDesc"
        Me.CbReportDesc.Size = New System.Drawing.Size(396, 22)
        Me.CbReportDesc.TabIndex = 19
        '
        'Cb2DescShort
        '
        Me.Cb2DescShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb2DescShort.Location = New System.Drawing.Point(199, 373)
        Me.Cb2DescShort.Name = "Cb2DescShort"
        Me.Cb2DescShort.Size = New System.Drawing.Size(396, 22)
        Me.Cb2DescShort.TabIndex = 18
        '
        'Cb2DescFull
        '
        Me.Cb2DescFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb2DescFull.Location = New System.Drawing.Point(199, 342)
        Me.Cb2DescFull.Name = "Cb2DescFull"
        Me.Cb2DescFull.Size = New System.Drawing.Size(396, 22)
        Me.Cb2DescFull.TabIndex = 17
        '
        'Cb1DescShort
        '
        Me.Cb1DescShort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb1DescShort.Location = New System.Drawing.Point(199, 311)
        Me.Cb1DescShort.Name = "Cb1DescShort"
        Me.Cb1DescShort.Size = New System.Drawing.Size(396, 22)
        Me.Cb1DescShort.TabIndex = 16
        '
        'Cb1DescFull
        '
        Me.Cb1DescFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cb1DescFull.Location = New System.Drawing.Point(199, 280)
        Me.Cb1DescFull.Name = "Cb1DescFull"
        Me.Cb1DescFull.Size = New System.Drawing.Size(396, 22)
        Me.Cb1DescFull.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 395)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(184, 31)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Cb Report Description:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 364)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(184, 31)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Cb2 Description Short:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 333)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(184, 31)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Cb2 Description Full.:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 302)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(184, 31)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Cb1 Description Short:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 271)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(184, 31)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Cb1 Description Full.:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 237)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(217, 20)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "CheckBox Compare Settings:"
        '
        'searchDeflautCBXmlFile
        '
        Me.searchDeflautCBXmlFile.Location = New System.Drawing.Point(682, 163)
        Me.searchDeflautCBXmlFile.Name = "searchDeflautCBXmlFile"
        Me.searchDeflautCBXmlFile.Size = New System.Drawing.Size(75, 22)
        Me.searchDeflautCBXmlFile.TabIndex = 6
        Me.searchDeflautCBXmlFile.Text = "Search"
        Me.searchDeflautCBXmlFile.UseVisualStyleBackColor = True
        '
        'searchRootDP
        '
        Me.searchRootDP.Location = New System.Drawing.Point(682, 93)
        Me.searchRootDP.Name = "searchRootDP"
        Me.searchRootDP.Size = New System.Drawing.Size(75, 22)
        Me.searchRootDP.TabIndex = 5
        Me.searchRootDP.Text = "Search"
        Me.searchRootDP.UseVisualStyleBackColor = True
        '
        'default_CB_Xml_File
        '
        Me.default_CB_Xml_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.default_CB_Xml_File.Location = New System.Drawing.Point(12, 163)
        Me.default_CB_Xml_File.Name = "default_CB_Xml_File"
        Me.default_CB_Xml_File.Size = New System.Drawing.Size(583, 22)
        Me.default_CB_Xml_File.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(237, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Default CeckBox Box Settings Xml File:"
        '
        'Root_DP
        '
        Me.Root_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Root_DP.Location = New System.Drawing.Point(12, 93)
        Me.Root_DP.Name = "Root_DP"
        Me.Root_DP.Size = New System.Drawing.Size(583, 22)
        Me.Root_DP.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "PLM JobManager Root Path:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "General Settings:"
        '
        'CheckBoxSettingsManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1214, 704)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckBoxSettingsManagerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CheckBox Manager"
        Me.TabControl1.ResumeLayout(False)
        Me.Settings.ResumeLayout(False)
        Me.Compare.ResumeLayout(False)
        Me.Compare.PerformLayout()
        CType(Me.CompareUltraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CompareUltraTabControl.ResumeLayout(False)
        CType(Me.UltraListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Settings As System.Windows.Forms.TabPage
    Friend WithEvents Compare As System.Windows.Forms.TabPage
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents availableCBXmlFilesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents SpeichernButton As System.Windows.Forms.Button
    Friend WithEvents LadenButton As System.Windows.Forms.Button
    Friend WithEvents NeuButton As System.Windows.Forms.Button
    Friend WithEvents compareButton As System.Windows.Forms.Button
    Friend WithEvents xml2LoadButton As System.Windows.Forms.Button
    Friend WithEvents xml1LoadButton As System.Windows.Forms.Button
    Friend WithEvents xml2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents xml1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenInTxtEditor As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents searchDeflautCBXmlFile As System.Windows.Forms.Button
    Friend WithEvents searchRootDP As System.Windows.Forms.Button
    Friend WithEvents default_CB_Xml_File As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Root_DP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CbReportDesc As System.Windows.Forms.TextBox
    Friend WithEvents Cb2DescShort As System.Windows.Forms.TextBox
    Friend WithEvents Cb2DescFull As System.Windows.Forms.TextBox
    Friend WithEvents Cb1DescShort As System.Windows.Forms.TextBox
    Friend WithEvents Cb1DescFull As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents saveRootDPButton As System.Windows.Forms.Button
    Friend WithEvents saveDefaultCBXmlFileButton As System.Windows.Forms.Button
    Friend WithEvents openDirButton As System.Windows.Forms.Button
    Friend WithEvents compareXmlFilesPspad As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents searchPSPadButton As System.Windows.Forms.Button
    Friend WithEvents savePSPadButton As System.Windows.Forms.Button
    Friend WithEvents PSPadPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowImageControlContainer As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents ShowImageFilesDropDownButton As Infragistics.Win.Misc.UltraDropDownButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UltraListView1 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents AppStylistRuntime1 As Infragistics.Win.AppStyling.Runtime.AppStylistRuntime
    Friend WithEvents selectCompareGroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CompareUltraTabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
End Class
