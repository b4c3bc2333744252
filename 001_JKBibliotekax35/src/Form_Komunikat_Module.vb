''' <summary>
''' The message dialog of the library: title, text ("|" is a line break), background colour,
''' icon and up to two buttons. JK_Komunikat and Komunikat_Flat return the DialogResult of the
''' pressed button: OK for the first, Cancel for the second.
''' </summary>
Public Module Form_Komunikat_Module

    ''' <summary>
    ''' _Bez_tla_okna has no Case in the constructor, so the form keeps its default BackColor.
    ''' </summary>
    Public Enum _Tlo
        Czerwone
        Zielone
        Szare
        Tło_biały
        _Bez_tla_okna
    End Enum

    ''' <summary>
    ''' ICO_Uwaga and Warning show the same system icon. ICO_Informacja, _Informacja and any other
    ''' unmatched value fall to Information.
    ''' </summary>
    Public Enum _Ikona
        ICO_Informacja
        ICO_Uwaga
        _Informacja
        Warning
        ComputerError
        Forbidden
    End Enum

    ''' <summary>
    ''' A button without text gets a caption only from OK/ICO_OK ("OK") or Close ("Zamknij"). With
    ''' Brak or ICO_Brak it stays empty and the button is not added.
    ''' </summary>
    Public Enum _Button_Ikona
        ICO_Brak
        ICO_OK
        Brak
        OK
        Close
    End Enum

    ''' <summary>
    ''' With only the first four arguments, button 1 ("" and Brak) is hidden and button 2 gets the
    ''' caption "OK". That single button returns Cancel, which is also the AcceptButton, so Enter
    ''' gives Cancel too.
    ''' </summary>
    Public Function JK_Komunikat(ByVal _Tlo_Okna As _Tlo, ByVal _Ikona_Okna As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String, _
                                 Optional ByVal _Button1_Tekst As String = "", Optional ByVal _Button1_Ikona As _Button_Ikona = _Button_Ikona.Brak, _
                                 Optional ByVal _Button2_Tekst As String = "", Optional ByVal _Button2_Ikona As _Button_Ikona = _Button_Ikona.OK, _
                                 Optional ByVal _Na_Wierzchu As Boolean = False) As DialogResult
        Return Komunikat_Flat(_Tlo_Okna, _Ikona_Okna, _Tytul, _Tekst, _Button1_Tekst, _Button1_Ikona, _Button2_Tekst, _Button2_Ikona, _Na_Wierzchu)
    End Function

    ''' <summary>
    ''' The flat form of JK_Komunikat; its callers pass -1 and DialogResult.OK for _Sekund and _Domyslny.
    ''' </summary>
    Public Function Komunikat_Flat(ByVal _Tlo_Okna As _Tlo, ByVal _Ikona_Okna As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String, _
                                   Optional ByVal _Button1_Tekst As String = "", Optional ByVal _Button1_Ikona As _Button_Ikona = _Button_Ikona.Brak, _
                                   Optional ByVal _Button2_Tekst As String = "", Optional ByVal _Button2_Ikona As _Button_Ikona = _Button_Ikona.OK, _
                                   Optional ByVal _Na_Wierzchu As Boolean = False, Optional ByVal _Sekund As Integer = -1, _
                                   Optional ByVal _Domyslny As DialogResult = DialogResult.OK) As DialogResult
        ' Using disposes the form once ShowDialog returns. Closing by the title bar's close box
        ' also returns Cancel.
        Using _Forma As New Form_Komunikat(_Tlo_Okna, _Ikona_Okna, _Tytul, _Tekst, _Button1_Tekst, _Button1_Ikona, _Button2_Tekst, _Button2_Ikona)
            _Forma.TopMost = _Na_Wierzchu
            Return _Forma.ShowDialog()
        End Using
    End Function

End Module

Public Class Form_Komunikat
    Inherits Form

    Public WithEvents Label_Tekst As New Label
    Public WithEvents PictureBox_Ikona As New PictureBox
    Public WithEvents Button_1 As New Button
    Public WithEvents Button_2 As New Button

    Public Sub New(ByVal _Tlo_Okna As _Tlo, ByVal _Ikona_Okna As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String, _
                   ByVal _Button1_Tekst As String, ByVal _Button1_Ikona As _Button_Ikona, ByVal _Button2_Tekst As String, ByVal _Button2_Ikona As _Button_Ikona)
        Me.Text = _Tytul
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.Padding = New Padding(10)
        Me.Icon = JK_Ikona_Programu
        Select Case _Tlo_Okna
            Case _Tlo.Czerwone : Me.BackColor = Color.LightCoral
            Case _Tlo.Zielone : Me.BackColor = Color.LightGreen
            Case _Tlo.Szare : Me.BackColor = Color.Gainsboro
            Case _Tlo.Tło_biały : Me.BackColor = Color.White
        End Select
        Select Case _Ikona_Okna
            Case _Ikona.ICO_Uwaga, _Ikona.Warning : PictureBox_Ikona.Image = SystemIcons.Warning.ToBitmap
            Case _Ikona.ComputerError : PictureBox_Ikona.Image = SystemIcons.Error.ToBitmap
            Case _Ikona.Forbidden : PictureBox_Ikona.Image = SystemIcons.Hand.ToBitmap
            Case Else : PictureBox_Ikona.Image = SystemIcons.Information.ToBitmap
        End Select
        PictureBox_Ikona.Location = New Point(10, 10)
        PictureBox_Ikona.Size = New Size(32, 32)
        Label_Tekst.Text = _Tekst.Replace("|", vbCrLf)
        Label_Tekst.AutoSize = True
        ' A height of 0 sets no height limit, so long text wraps at 700 pixels and grows downward;
        ' AutoSize on the form then enlarges the dialog.
        Label_Tekst.MaximumSize = New Size(700, 0)
        ' x = 52 leaves the 32-pixel icon at x = 10 plus a 10-pixel gap.
        Label_Tekst.Location = New Point(52, 10)
        Me.Controls.Add(PictureBox_Ikona)
        Me.Controls.Add(Label_Tekst)
        ' Buttons go at least 52 pixels down (icon at 10, 32 high, 10 gap) or 20 below the label's
        ' preferred height. For example, 15 gives Max(52, 35) = 52, and 60 gives 80.
        Dim _Gora As Integer = Math.Max(52, Label_Tekst.PreferredHeight + 20)
        Ustaw_Przycisk(Button_1, _Button1_Tekst, _Button1_Ikona, DialogResult.OK, New Point(52, _Gora))
        ' Button 2 sits 100 pixels right of button 1, which is at least 90 wide. It keeps x = 152
        ' even when button 1 is hidden.
        Ustaw_Przycisk(Button_2, _Button2_Tekst, _Button2_Ikona, DialogResult.Cancel, New Point(152, _Gora))
        ' Enter presses button 1 when it is shown, otherwise button 2.
        If Me.Controls.Contains(Button_1) Then Me.AcceptButton = Button_1 Else Me.AcceptButton = Button_2
        ' Esc presses button 2 when shown, otherwise button 1. IIf yields an Object here, which is
        ' then assigned to the Button-typed property.
        Me.CancelButton = IIf(Me.Controls.Contains(Button_2), Button_2, Button_1)
    End Sub

    ''' <summary>
    ''' A button with no text and icon Brak/ICO_Brak is not shown; one with no text gets its
    ''' caption from its icon.
    ''' </summary>
    Private Sub Ustaw_Przycisk(ByVal _Przycisk As Button, ByVal _Tekst As String, ByVal _Ikona_Przycisku As _Button_Ikona, ByVal _Wynik As DialogResult, ByVal _Miejsce As Point)
        ' Explicit text always wins; the icon only supplies a caption when _Tekst is empty.
        If _Tekst = "" Then
            Select Case _Ikona_Przycisku
                Case _Button_Ikona.OK, _Button_Ikona.ICO_OK : _Tekst = "OK"
                Case _Button_Ikona.Close : _Tekst = "Zamknij"
            End Select
        End If
        _Przycisk.Text = _Tekst
        _Przycisk.AutoSize = True
        _Przycisk.MinimumSize = New Size(90, 28)
        ' A button with DialogResult set closes the modal form with that value when clicked.
        _Przycisk.DialogResult = _Wynik
        _Przycisk.Location = _Miejsce
        _Przycisk.BackColor = SystemColors.Control
        ' Every property is set even on a hidden button. The constructor then uses
        ' Controls.Contains to tell whether it is shown.
        If _Tekst <> "" Then Me.Controls.Add(_Przycisk)
    End Sub

End Class
