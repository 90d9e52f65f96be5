' Shows a merged TIFF beside two companion TIFFs for comparison. The constructor loads each file
' that exists, keeps the full bitmap in a property with its path in Tag, and puts a 10 % thumbnail
' in the matching picture box. At start, only the merged image goes into the large pan-and-zoom
' control. A click on a thumbnail swaps that control to the full bitmap and writes its path to
' FileNameLabel. A double click opens the file, and the menu item copies the label's path to the
' clipboard.
Imports VALSALOR.Tools
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class TiffCompareViewer


#Region " Constructeur "

	Public Sub New(ByVal mergeTif_DPNE_p As String, ByVal extention1Tif_DPNE_p As String, ByVal extention2Tif_DPNE_p As String)

		' Cet appel est requis par le concepteur.
		Me.InitializeComponent()

		' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
		If File.Exists(mergeTif_DPNE_p) Then
			Me.mergeImg = New Bitmap(mergeTif_DPNE_p)
			Me.mergeImg.Tag = mergeTif_DPNE_p ' Utile pour afficher le chemin de l'image
			' Only the merged image fills the large view at start, so the label shows its path
			' unless that file is absent.
			Me.SetImageToPanAndZoomImageControl(mergeImg)
			Me.mergePictureBox.Image = Me.ResizeBitmap(mergeImg)
			Me.mergePictureBox.Tag = mergeTif_DPNE_p
			Dim mergeToolTip As New ToolTip
			mergeToolTip.SetToolTip(Me.mergePictureBox, JF_ToolsFile.ParsePath_NE(mergeTif_DPNE_p))
		End If
		' A missing file leaves its property Nothing and its picture box without image or Tag.
		If File.Exists(extention1Tif_DPNE_p) Then
			Me.extention1Img = New Bitmap(extention1Tif_DPNE_p)
			Me.extention1Img.Tag = extention1Tif_DPNE_p ' Utile pour afficher le chemin de l'image
			Me.extention1PictureBox.Image = Me.ResizeBitmap(extention1Img)
			Me.extention1PictureBox.Tag = extention1Tif_DPNE_p
			Dim extention1ToolTip As New ToolTip
			extention1ToolTip.SetToolTip(Me.extention1PictureBox, JF_ToolsFile.ParsePath_NE(extention1Tif_DPNE_p))
		End If
		If File.Exists(extention2Tif_DPNE_p) Then
			Me.extention2Img = New Bitmap(extention2Tif_DPNE_p)
			Me.extention2Img.Tag = extention2Tif_DPNE_p ' Utile pour afficher le chemin de l'image
			Me.extention2PictureBox.Image = Me.ResizeBitmap(extention2Img)
			Me.extention2PictureBox.Tag = extention2Tif_DPNE_p
			Dim extention2ToolTip As New ToolTip
			extention2ToolTip.SetToolTip(Me.extention2PictureBox, JF_ToolsFile.ParsePath_NE(extention2Tif_DPNE_p))
		End If

	End Sub

#End Region ' Constructeur 

#Region " Images"

	Private Property mergeImg As Bitmap
	Private Property extention1Img As Bitmap
	Private Property extention2Img As Bitmap

	Private Sub SetImageToPanAndZoomImageControl(ByVal img_p As Bitmap)

		Dim startPointSave As Point = Me.PanAndZoomImageControl1.StartPoint
		Dim originSave As Point = Me.PanAndZoomImageControl1.Origin
		Dim zoomSave As Double = Me.PanAndZoomImageControl1.ZoomFactor

		' A Nothing bitmap is ignored, so clicking an empty thumbnail changes neither the view nor
		' the label.
		If img_p IsNot Nothing Then
			Me.PanAndZoomImageControl1.Image = img_p
		End If
		If img_p IsNot Nothing AndAlso img_p.Tag IsNot Nothing Then
			Me.FileNameLabel.Text = img_p.Tag.ToString
		End If


	End Sub

	Private Sub OpenImage(ByVal pictureBox_p As PictureBox)
		If pictureBox_p.Tag IsNot Nothing Then
			' Tag holds the full path, so the file opens in whatever program the system associates
			' with it.
			Process.Start(pictureBox_p.Tag)
		End If
	End Sub

#End Region ' Images

#Region " PictureBox "

	' Pour redimensionenr en prenant un pourcentage
	Private Function ResizeBitmap(ByVal bitmap_p As Bitmap) As Bitmap

		Dim percent As Single = 0.1 ' 10 %
		Dim original As Bitmap = New Bitmap(bitmap_p)

		' For a 2480 x 3508 scan, 2480 * 0.1 = 248 and 3508 * 0.1 = 350.8, which CInt rounds to
		' 351.
		Dim resized As Bitmap = New Bitmap(CInt(original.Width * percent), CInt(original.Height * percent))

		Dim g As Graphics = Graphics.FromImage(resized)

		' Drawing one pixel wider and taller than the target lets the scaled image reach the right
		' and bottom edges.
		g.DrawImage(original, 0, 0, resized.Width + 1, resized.Height + 1)
		g.Dispose()
		original.Dispose()

		Return resized

	End Function

	Private Sub mergePictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mergePictureBox.Click
        SetImageToPanAndZoomImageControl(Me.mergeImg)
	End Sub
	''' <summary>
	''' Windows Forms raises Click before DoubleClick, so the full image is already in the large
	''' view when the file opens.
	''' </summary>
	Private Sub mergePictureBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mergePictureBox.DoubleClick
		OpenImage(Me.mergePictureBox)
	End Sub

	Private Sub extention1PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles extention1PictureBox.Click
        SetImageToPanAndZoomImageControl(Me.extention1Img)
	End Sub
	Private Sub extention1PictureBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles extention1PictureBox.DoubleClick
		OpenImage(Me.extention1PictureBox)
	End Sub

	Private Sub extention2PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles extention2PictureBox.Click
        SetImageToPanAndZoomImageControl(Me.extention2Img)
	End Sub
	Private Sub extention2PictureBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles extention2PictureBox.DoubleClick
		OpenImage(Me.extention2PictureBox)
	End Sub

	Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
		' The label stays empty when no image was shown; then nothing is copied, as
		' Clipboard.SetText rejects an empty string.
		If Me.FileNameLabel.Text <> "" Then Clipboard.SetText(Me.FileNameLabel.Text)
	End Sub

#End Region ' PictureBox


End Class
