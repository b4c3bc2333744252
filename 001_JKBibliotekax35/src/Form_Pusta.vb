''' <summary>
''' Base form of the programs' windows: a status bar at the bottom whose tool strip holds the
''' settings button and the status text.
''' </summary>
Public Class Form_Pusta

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
