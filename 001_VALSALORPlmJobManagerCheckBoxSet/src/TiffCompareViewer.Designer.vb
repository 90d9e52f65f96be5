Imports System.Drawing
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TiffCompareViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.FileNameLabel = New System.Windows.Forms.TextBox()
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.PanAndZoomImageControl1 = New Jf.ImageViewer.PanAndZoomImageControl()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.mergePictureBox = New System.Windows.Forms.PictureBox()
		Me.extention1PictureBox = New System.Windows.Forms.PictureBox()
		Me.extention2PictureBox = New System.Windows.Forms.PictureBox()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.mergePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.extention1PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.extention2PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SplitContainer1
		'
		Me.SplitContainer1.BackColor = System.Drawing.Color.Gold
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.FileNameLabel)
		Me.SplitContainer1.Panel1.Controls.Add(Me.PanAndZoomImageControl1)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
		Me.SplitContainer1.Size = New System.Drawing.Size(849, 525)
		Me.SplitContainer1.SplitterDistance = 688
		Me.SplitContainer1.SplitterWidth = 6
		Me.SplitContainer1.TabIndex = 0
		'
		'FileNameLabel
		'
		Me.FileNameLabel.BackColor = System.Drawing.SystemColors.Control
		Me.FileNameLabel.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.FileNameLabel.ContextMenuStrip = Me.ContextMenuStrip1
		Me.FileNameLabel.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.FileNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FileNameLabel.Location = New System.Drawing.Point(0, 512)
		Me.FileNameLabel.Name = "FileNameLabel"
		Me.FileNameLabel.ReadOnly = True
		Me.FileNameLabel.Size = New System.Drawing.Size(688, 13)
		Me.FileNameLabel.TabIndex = 1
		Me.FileNameLabel.TabStop = False
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 26)
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
		Me.ToolStripMenuItem1.Text = "Copy Filename"
		'
		'PanAndZoomImageControl1
		'
		Me.PanAndZoomImageControl1.AutoScroll = True
		Me.PanAndZoomImageControl1.BackColor = System.Drawing.SystemColors.Control
		Me.PanAndZoomImageControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanAndZoomImageControl1.Image = Nothing
		Me.PanAndZoomImageControl1.initialimage = Nothing
		Me.PanAndZoomImageControl1.Location = New System.Drawing.Point(0, 0)
		Me.PanAndZoomImageControl1.Name = "PanAndZoomImageControl1"
		Me.PanAndZoomImageControl1.Origin = New System.Drawing.Point(0, 0)
		Me.PanAndZoomImageControl1.PanButton = System.Windows.Forms.MouseButtons.Right
		Me.PanAndZoomImageControl1.ScrollbarsVisible = False
		Me.PanAndZoomImageControl1.Size = New System.Drawing.Size(688, 525)
		Me.PanAndZoomImageControl1.StartPoint = New System.Drawing.Point(0, 0)
		Me.PanAndZoomImageControl1.StretchImageToFit = False
		Me.PanAndZoomImageControl1.TabIndex = 0
		Me.PanAndZoomImageControl1.ZoomFactor = 1.0R
		Me.PanAndZoomImageControl1.ZoomOnMouseWheel = True
		Me.PanAndZoomImageControl1.ZoomRectButton = System.Windows.Forms.MouseButtons.Left
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
		Me.TableLayoutPanel1.CausesValidation = False
		Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
		Me.TableLayoutPanel1.ColumnCount = 1
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.mergePictureBox, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.extention2PictureBox, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.extention1PictureBox, 0, 0)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 3
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(155, 525)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'mergePictureBox
		'
		Me.mergePictureBox.BackColor = System.Drawing.SystemColors.Control
		Me.mergePictureBox.Dock = System.Windows.Forms.DockStyle.Fill
		Me.mergePictureBox.Location = New System.Drawing.Point(4, 352)
		Me.mergePictureBox.Name = "mergePictureBox"
		Me.mergePictureBox.Size = New System.Drawing.Size(147, 169)
		Me.mergePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.mergePictureBox.TabIndex = 0
		Me.mergePictureBox.TabStop = False
		'
		'extention1PictureBox
		'
		Me.extention1PictureBox.Dock = System.Windows.Forms.DockStyle.Fill
		Me.extention1PictureBox.Location = New System.Drawing.Point(4, 4)
		Me.extention1PictureBox.Name = "extention1PictureBox"
		Me.extention1PictureBox.Size = New System.Drawing.Size(147, 167)
		Me.extention1PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.extention1PictureBox.TabIndex = 1
		Me.extention1PictureBox.TabStop = False
		'
		'extention2PictureBox
		'
		Me.extention2PictureBox.Dock = System.Windows.Forms.DockStyle.Fill
		Me.extention2PictureBox.Location = New System.Drawing.Point(4, 178)
		Me.extention2PictureBox.Name = "extention2PictureBox"
		Me.extention2PictureBox.Size = New System.Drawing.Size(147, 167)
		Me.extention2PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.extention2PictureBox.TabIndex = 2
		Me.extention2PictureBox.TabStop = False
		'
		'TiffCompareViewer
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.SplitContainer1)
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "TiffCompareViewer"
		Me.Size = New System.Drawing.Size(849, 525)
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.ResumeLayout(False)
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.TableLayoutPanel1.ResumeLayout(False)
		CType(Me.mergePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.extention1PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.extention2PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents PanAndZoomImageControl1 As Jf.ImageViewer.PanAndZoomImageControl
 
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents mergePictureBox As System.Windows.Forms.PictureBox
	Friend WithEvents extention1PictureBox As System.Windows.Forms.PictureBox
	Friend WithEvents extention2PictureBox As System.Windows.Forms.PictureBox
	Friend WithEvents FileNameLabel As System.Windows.Forms.TextBox
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
