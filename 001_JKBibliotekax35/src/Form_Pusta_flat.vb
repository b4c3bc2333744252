''' <summary>
''' Borderless variant of Form_Pusta with the title bar JK_PasekTytulowy at the top.
''' </summary>
Public Class Form_Pusta_flat
    Inherits Form_Pusta

    Public WithEvents JK_PasekTytulowy1 As New JK_PasekTytulowy

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        JK_PasekTytulowy1.Dock = DockStyle.Top
        Me.Controls.Add(JK_PasekTytulowy1)
    End Sub

End Class
