''' <summary>
''' Shows the program's name and version stamp while the main form loads.
''' </summary>
Public Class SplashScreen
    Inherits Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Size = New Size(400, 120)
        Me.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                        .Font = New Font("Microsoft Sans Serif", 14.0!),
                                        .Text = "CheckBox Manager" & vbCrLf & Tools_cls.GetTools_obj.versionStamp})
    End Sub
End Class
