<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CheckBoxSettingsManagerForm
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang der Klasse zum Bereinigen der Komponentenliste.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckBoxSettingsManagerForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Settings = New System.Windows.Forms.TabPage()
        Me.SpeichernButton = New System.Windows.Forms.Button()
        Me.LadenButton = New System.Windows.Forms.Button()
        Me.NeuButton = New System.Windows.Forms.Button()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.availableCBXmlFilesComboBox = New System.Windows.Forms.ComboBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Compare = New System.Windows.Forms.TabPage()
        Me.compareResultTextBox = New System.Windows.Forms.RichTextBox()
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
        Me.TabPage1 = New System.Windows.Forms.TabPage()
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
        Me.TabControl1.SuspendLayout()
        Me.Settings.SuspendLayout()
        Me.Compare.SuspendLayout()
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
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1214, 720)
        Me.TabControl1.TabIndex = 0
        '
        'Settings
        '
        Me.Settings.Controls.Add(Me.SpeichernButton)
        Me.Settings.Controls.Add(Me.LadenButton)
        Me.Settings.Controls.Add(Me.NeuButton)
        Me.Settings.Controls.Add(Me.PropertyGrid1)
        Me.Settings.Controls.Add(Me.availableCBXmlFilesComboBox)
        Me.Settings.Controls.Add(Me.UltraLabel1)
        Me.Settings.Location = New System.Drawing.Point(4, 22)
        Me.Settings.Name = "Settings"
        Me.Settings.Padding = New System.Windows.Forms.Padding(3)
        Me.Settings.Size = New System.Drawing.Size(1206, 694)
        Me.Settings.TabIndex = 0
        Me.Settings.Text = "CB Settings"
        Me.Settings.UseVisualStyleBackColor = True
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
        Me.PropertyGrid1.Location = New System.Drawing.Point(3, 47)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(1200, 644)
        Me.PropertyGrid1.TabIndex = 3
        '
        'availableCBXmlFilesComboBox
        '
        Me.availableCBXmlFilesComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.availableCBXmlFilesComboBox.FormattingEnabled = True
        Me.availableCBXmlFilesComboBox.Location = New System.Drawing.Point(3, 26)
        Me.availableCBXmlFilesComboBox.Name = "availableCBXmlFilesComboBox"
        Me.availableCBXmlFilesComboBox.Size = New System.Drawing.Size(1200, 21)
        Me.availableCBXmlFilesComboBox.TabIndex = 2
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(3, 3)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(1200, 23)
        Me.UltraLabel1.TabIndex = 1
        Me.UltraLabel1.Text = "Available CheckBox Setting Files:"
        '
        'Compare
        '
        Me.Compare.Controls.Add(Me.compareResultTextBox)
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
        Me.Compare.Location = New System.Drawing.Point(4, 22)
        Me.Compare.Name = "Compare"
        Me.Compare.Padding = New System.Windows.Forms.Padding(3)
        Me.Compare.Size = New System.Drawing.Size(1206, 694)
        Me.Compare.TabIndex = 1
        Me.Compare.Text = "Compare"
        Me.Compare.UseVisualStyleBackColor = True
        '
        'compareResultTextBox
        '
        Me.compareResultTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.compareResultTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.compareResultTextBox.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.compareResultTextBox.Location = New System.Drawing.Point(3, 203)
        Me.compareResultTextBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.compareResultTextBox.Name = "compareResultTextBox"
        Me.compareResultTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.compareResultTextBox.Size = New System.Drawing.Size(1200, 451)
        Me.compareResultTextBox.TabIndex = 7
        Me.compareResultTextBox.Text = ""
        Me.compareResultTextBox.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 654)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 7)
        Me.Label5.TabIndex = 11
        '
        'OpenInTxtEditor
        '
        Me.OpenInTxtEditor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OpenInTxtEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenInTxtEditor.Location = New System.Drawing.Point(3, 661)
        Me.OpenInTxtEditor.Name = "OpenInTxtEditor"
        Me.OpenInTxtEditor.Size = New System.Drawing.Size(1200, 30)
        Me.OpenInTxtEditor.TabIndex = 10
        Me.OpenInTxtEditor.Text = "Open in TXT Editor"
        Me.OpenInTxtEditor.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 7)
        Me.Label4.TabIndex = 9
        '
        'compareButton
        '
        Me.compareButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.compareButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.compareButton.Location = New System.Drawing.Point(3, 138)
        Me.compareButton.Name = "compareButton"
        Me.compareButton.Size = New System.Drawing.Size(1200, 58)
        Me.compareButton.TabIndex = 6
        Me.compareButton.Text = "Compare"
        Me.compareButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 7)
        Me.Label3.TabIndex = 8
        '
        'xml2LoadButton
        '
        Me.xml2LoadButton.Location = New System.Drawing.Point(181, 73)
        Me.xml2LoadButton.Name = "xml2LoadButton"
        Me.xml2LoadButton.Size = New System.Drawing.Size(75, 26)
        Me.xml2LoadButton.TabIndex = 5
        Me.xml2LoadButton.Text = "Load"
        Me.xml2LoadButton.UseVisualStyleBackColor = True
        '
        'xml1LoadButton
        '
        Me.xml1LoadButton.Location = New System.Drawing.Point(181, 9)
        Me.xml1LoadButton.Name = "xml1LoadButton"
        Me.xml1LoadButton.Size = New System.Drawing.Size(75, 26)
        Me.xml1LoadButton.TabIndex = 4
        Me.xml1LoadButton.Text = "Load"
        Me.xml1LoadButton.UseVisualStyleBackColor = True
        '
        'xml2TextBox
        '
        Me.xml2TextBox.AllowDrop = True
        Me.xml2TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xml2TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.xml2TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xml2TextBox.Location = New System.Drawing.Point(3, 105)
        Me.xml2TextBox.Name = "xml2TextBox"
        Me.xml2TextBox.Size = New System.Drawing.Size(1200, 26)
        Me.xml2TextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 15, 0, 7)
        Me.Label2.Size = New System.Drawing.Size(172, 38)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CeckBox Extract XML File 2:"
        '
        'xml1TextBox
        '
        Me.xml1TextBox.AllowDrop = True
        Me.xml1TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xml1TextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.xml1TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xml1TextBox.Location = New System.Drawing.Point(3, 41)
        Me.xml1TextBox.Name = "xml1TextBox"
        Me.xml1TextBox.Size = New System.Drawing.Size(1200, 26)
        Me.xml1TextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 15, 0, 7)
        Me.Label1.Size = New System.Drawing.Size(172, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CeckBox Extract XML File 1:"
        '
        'TabPage1
        '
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
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1206, 694)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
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
        Me.searchDeflautCBXmlFile.Location = New System.Drawing.Point(601, 163)
        Me.searchDeflautCBXmlFile.Name = "searchDeflautCBXmlFile"
        Me.searchDeflautCBXmlFile.Size = New System.Drawing.Size(75, 22)
        Me.searchDeflautCBXmlFile.TabIndex = 6
        Me.searchDeflautCBXmlFile.Text = "Search"
        Me.searchDeflautCBXmlFile.UseVisualStyleBackColor = True
        '
        'searchRootDP
        '
        Me.searchRootDP.Location = New System.Drawing.Point(601, 93)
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
        Me.default_CB_Xml_File.ReadOnly = True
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
        Me.Root_DP.ReadOnly = True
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
        Me.ClientSize = New System.Drawing.Size(1214, 720)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckBoxSettingsManagerForm"
        Me.Text = "CheckBox Manager"
        Me.TabControl1.ResumeLayout(False)
        Me.Settings.ResumeLayout(False)
        Me.Compare.ResumeLayout(False)
        Me.Compare.PerformLayout()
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
    Friend WithEvents compareResultTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents compareButton As System.Windows.Forms.Button
    Friend WithEvents xml2LoadButton As System.Windows.Forms.Button
    Friend WithEvents xml1LoadButton As System.Windows.Forms.Button
    Friend WithEvents xml2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents xml1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
End Class
