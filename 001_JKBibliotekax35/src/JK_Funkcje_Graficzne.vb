''' <summary>
''' The look of the dialogs' buttons and the busy indicator of the flat forms.
''' </summary>
Public Module JK_Funkcje_Graficzne

    ''' <summary>
    ''' Hover look: the button gets a raised border, which JK_MouseLeave takes away again.
    ''' </summary>
    Public Sub JK_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Button).FlatStyle = FlatStyle.Popup
    End Sub

    Public Sub JK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Button).FlatStyle = FlatStyle.Standard
    End Sub

    ''' <summary>
    ''' Shows the busy indicator in the middle of _Forma, above its other controls.
    ''' </summary>
    Public Sub JK_Progres_Pokaz_flat(ByVal _Forma As Form, ByVal _Progres As JK_Progress_flat)
        If Not _Forma.Controls.Contains(_Progres) Then _Forma.Controls.Add(_Progres)
        _Progres.Location = New Point((_Forma.ClientSize.Width - _Progres.Width) \ 2, (_Forma.ClientSize.Height - _Progres.Height) \ 2)
        _Progres.Visible = True
        _Progres.BringToFront()
        _Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj_flat(ByVal _Progres As JK_Progress_flat)
        _Progres.Visible = False
    End Sub

End Module
