Imports System.Drawing.Drawing2D

Namespace Global.Jf.ImageViewer

    ''' <summary>
    ''' Shows Image at ZoomFactor, with Origin as the image point at the top left corner. Dragging
    ''' with PanButton moves the image, a rectangle drawn with ZoomRectButton is zoomed to fill the
    ''' control, and the mouse wheel zooms around the pointer when ZoomOnMouseWheel is set.
    ''' </summary>
    Public Class PanAndZoomImageControl
        Inherits ScrollableControl

        ''' <summary>
        ''' The picture being shown. It is set only through Image, whose setter repaints.
        ''' </summary>
        Private _image As Image
        ''' <summary>
        ''' This is the rubber band in client coordinates while the zoom button is dragged. It is
        ''' Rectangle.Empty otherwise, and OnPaint then draws no frame.
        ''' </summary>
        Private zoomRect As Rectangle = Rectangle.Empty

        ''' <summary>
        ''' Double buffering keeps the drawing from flickering while panning. ResizeRedraw is needed
        ''' because the source rectangle in OnPaint depends on ClientSize.
        ''' </summary>
        Public Sub New()
            Me.DoubleBuffered = True
            Me.ResizeRedraw = True
        End Sub

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                Me.Invalidate()
            End Set
        End Property

        Public Property initialimage As Image
        ''' <summary>
        ''' Origin is the image pixel shown at the control's top left corner. It can go negative or
        ''' past the image, and then that area stays blank.
        ''' </summary>
        Public Property Origin As Point
        ''' <summary>
        ''' StartPoint is the last mouse position in client pixels. Panning moves it forward on
        ''' every move, so each step applies only the new distance.
        ''' </summary>
        Public Property StartPoint As Point
        Public Property ZoomFactor As Double = 1.0
        Public Property PanButton As MouseButtons = MouseButtons.Right
        Public Property ZoomRectButton As MouseButtons = MouseButtons.Left
        Public Property ZoomOnMouseWheel As Boolean = True
        Public Property StretchImageToFit As Boolean
        Public Property ScrollbarsVisible As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Me.Image Is Nothing Then Exit Sub
            e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' Stretching fills the client area with the whole image and ignores Origin and
            ' ZoomFactor. For example, a 400-pixel-wide client at zoom 2 takes 200 image pixels
            ' from Origin.X and draws them across 400.
            If Me.StretchImageToFit Then
                e.Graphics.DrawImage(Me.Image, Me.ClientRectangle)
            Else
                Dim source As New RectangleF(Me.Origin.X, Me.Origin.Y, CSng(Me.ClientSize.Width / Me.ZoomFactor), CSng(Me.ClientSize.Height / Me.ZoomFactor))
                e.Graphics.DrawImage(Me.Image, New RectangleF(PointF.Empty, Me.ClientSize), source, GraphicsUnit.Pixel)
            End If
            If Not Me.zoomRect.IsEmpty Then
                Using pen As New Pen(Color.Red) With {.DashStyle = DashStyle.Dash}
                    e.Graphics.DrawRectangle(pen, Me.zoomRect)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Me.StartPoint = e.Location
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' The button is compared for equality, so pressing both buttons at once matches
            ' neither branch. Panning moves the origin against the drag, scaled to image pixels:
            ' dragging 50 client pixels right at zoom 2 lowers Origin.X by 25.
            If e.Button = Me.PanButton Then
                Me.Origin = New Point(Me.Origin.X - CInt((e.X - Me.StartPoint.X) / Me.ZoomFactor), Me.Origin.Y - CInt((e.Y - Me.StartPoint.Y) / Me.ZoomFactor))
                Me.StartPoint = e.Location
                Me.Invalidate()
            ElseIf e.Button = Me.ZoomRectButton Then
                Me.zoomRect = Rectangle.FromLTRB(Math.Min(Me.StartPoint.X, e.X), Math.Min(Me.StartPoint.Y, e.Y), Math.Max(Me.StartPoint.X, e.X), Math.Max(Me.StartPoint.Y, e.Y))
                Me.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' A rectangle of 2 pixels or less in either direction counts as a click and does not
            ' zoom. The band is cleared in every case.
            If e.Button = Me.ZoomRectButton AndAlso Me.zoomRect.Width > 2 AndAlso Me.zoomRect.Height > 2 Then
                ' The rectangle corner is turned into image pixels with the old ZoomFactor, so
                ' this line must come before the factor changes. A 100×50 band in a 400×300 client
                ' multiplies the zoom by min(4, 6) = 4.
                Me.Origin = New Point(Me.Origin.X + CInt(Me.zoomRect.X / Me.ZoomFactor), Me.Origin.Y + CInt(Me.zoomRect.Y / Me.ZoomFactor))
                Me.ZoomFactor *= Math.Min(Me.ClientSize.Width / Me.zoomRect.Width, Me.ClientSize.Height / Me.zoomRect.Height)
            End If
            Me.zoomRect = Rectangle.Empty
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not Me.ZoomOnMouseWheel Then Exit Sub
            ' The image point under the pointer is kept in place. At zoom 1 with origin 0 and the
            ' pointer at 100, imageX is 100. Zooming in by 1.25 then gives origin 100 − 80 = 20,
            ' and 20 + 100/1.25 is again 100.
            Dim imageX As Double = Me.Origin.X + e.X / Me.ZoomFactor
            Dim imageY As Double = Me.Origin.Y + e.Y / Me.ZoomFactor
            Me.ZoomFactor *= If(e.Delta > 0, 1.25, 0.8)
            Me.Origin = New Point(CInt(imageX - e.X / Me.ZoomFactor), CInt(imageY - e.Y / Me.ZoomFactor))
            Me.Invalidate()
        End Sub
    End Class

End Namespace
