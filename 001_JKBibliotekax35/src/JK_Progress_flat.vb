''' <summary>
''' Small busy indicator shown over a form while it reloads (JK_Progres_Pokaz_flat).
''' </summary>
Public Class JK_Progress_flat
    Inherits UserControl

    Public WithEvents ProgressBar1 As New ProgressBar

    Public Sub New()
        Me.Size = New Size(200, 24)
        Me.Visible = False
        ProgressBar1.Dock = DockStyle.Fill
        ProgressBar1.Style = ProgressBarStyle.Marquee
        Me.Controls.Add(ProgressBar1)
    End Sub

End Class
