''' <summary>
''' Title bar of a borderless form: shows the form's Text, closes the form, and drags it.
''' </summary>
Public Class JK_PasekTytulowy
    Inherits UserControl

    Public WithEvents Label_Tytul As New Label
    Public WithEvents Button_Zamknij As New Button
    Private _Start As Point

    Public Sub New()
        Me.Height = 24
        Me.BackColor = Color.SteelBlue
        Label_Tytul.Dock = DockStyle.Fill
        Label_Tytul.ForeColor = Color.White
        Label_Tytul.TextAlign = ContentAlignment.MiddleLeft
        Button_Zamknij.Dock = DockStyle.Right
        Button_Zamknij.Width = 24
        Button_Zamknij.FlatStyle = FlatStyle.Flat
        Button_Zamknij.Image = My.Resources.ZAMKNIJ_win_flat_16x16
        Me.Controls.Add(Label_Tytul)
        Me.Controls.Add(Button_Zamknij)
    End Sub

    ''' <summary>
    ''' ParentForm is known only once the bar sits on a form. The title is copied then and kept in
    ''' step with the form's TextChanged.
    ''' </summary>
    Private Sub JK_PasekTytulowy_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        If Not IsNothing(Me.ParentForm) Then
            Label_Tytul.Text = Me.ParentForm.Text
            AddHandler Me.ParentForm.TextChanged, Sub() Label_Tytul.Text = Me.ParentForm.Text
        End If
    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.ParentForm.Close()
    End Sub

    Private Sub Label_Tytul_MouseDown(sender As Object, e As MouseEventArgs) Handles Label_Tytul.MouseDown
        ' _Start is the press point inside the label, kept as the anchor for dragging.
        _Start = e.Location
    End Sub

    Private Sub Label_Tytul_MouseMove(sender As Object, e As MouseEventArgs) Handles Label_Tytul.MouseMove
        If e.Button = MouseButtons.Left Then
            ' The label moves with the form, so e.Location stays relative to the press. For
            ' example, pressing at (40,8) and moving to (50,10) shifts the form by (10,2).
            Me.ParentForm.Location = New Point(Me.ParentForm.Left + e.X - _Start.X, Me.ParentForm.Top + e.Y - _Start.Y)
        End If
    End Sub

End Class
