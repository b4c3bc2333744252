''' <summary>
''' Text helpers, the scrambling of stored passwords and the error and status state.
''' </summary>
Public Module Module_JK_Funkcje

    Public _Bledy_Ostatni_Komunikat As String = ""
    Public Form_Status_Bledow As Integer = 0
    Public Form_Status_Ostrzerzen As Integer = 0
    Public Form_Status_Ostatni_Komunikat As String = ""
    Public Form_Status_Status_Blad As Boolean = False

    ''' <summary>
    ''' Reversible scrambling of a stored password: each character is mixed with the key and
    ''' written as four hex digits, so the result is plain registry-safe text.
    ''' _Kodowanie = True scrambles, False gives the text back ("" for text that is not scrambled).
    ''' </summary>
    Public Function JK_Kr(ByVal _Tekst As String, ByVal _Kodowanie As Boolean, Optional ByVal _Klucz As String = "") As String
        If IsNothing(_Tekst) OrElse _Tekst = "" Then Return ""
        Dim _Klucz_Pelny As String = "JK" & _Klucz
        Dim _Wynik As New System.Text.StringBuilder
        If _Kodowanie Then
            For _i As Integer = 0 To _Tekst.Length - 1
                _Wynik.Append(Hex(AscW(_Tekst(_i)) Xor (AscW(_Klucz_Pelny(_i Mod _Klucz_Pelny.Length)) + _i * 7) Mod 65536).PadLeft(4, "0"c))
            Next
        Else
            Try
                For _i As Integer = 0 To _Tekst.Length \ 4 - 1
                    _Wynik.Append(ChrW(CInt("&H" & _Tekst.Substring(_i * 4, 4)) Xor (AscW(_Klucz_Pelny(_i Mod _Klucz_Pelny.Length)) + _i * 7) Mod 65536))
                Next
            Catch ex As Exception
                Return ""
            End Try
        End If
        Return _Wynik.ToString
    End Function

    ''' <summary>
    ''' The text ending in _Znak: "c:\etykiety" with "\" gives "c:\etykiety\".
    ''' </summary>
    Public Function JK_LastChar(ByVal _Tekst As String, ByVal _Znak As String) As String
        If _Tekst.EndsWith(_Znak) Then Return _Tekst
        Return _Tekst & _Znak
    End Function

    Public Function JK_Nothing(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If IsNothing(_Wartosc) OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function

    Public Function JK_MIN(ByVal _a As Object, ByVal _b As Object) As Object
        If _a < _b Then Return _a
        Return _b
    End Function

    ''' <summary>
    ''' The interface text in the current language. The texts are written in Polish, the only
    ''' interface language, so they are returned as they are.
    ''' </summary>
    Public Function JK_Jezyk_Interfejsu_Oddaj(ByVal _Tekst As String) As String
        Return _Tekst
    End Function

    ''' <summary>
    ''' Breaks a long text into lines of at most 100 characters with _Separator between them, at
    ''' the last space where there is one, so the message dialog can show it.
    ''' </summary>
    Public Function Komunikat_Podziel(ByVal _Tekst As String, ByVal _Separator As String) As String
        Dim _Wynik As String = ""
        Dim _Linia As String = ""
        For Each _Znak As Char In _Tekst.Replace(vbCrLf, _Separator).Replace(vbLf, _Separator)
            _Linia &= _Znak
            If _Linia.EndsWith(_Separator) Then
                _Wynik &= _Linia : _Linia = ""
            ElseIf _Linia.Length >= 100 Then
                Dim _Spacja As Integer = _Linia.LastIndexOf(" ")
                If _Spacja <= 0 Then _Spacja = _Linia.Length
                _Wynik &= _Linia.Substring(0, _Spacja) & _Separator
                _Linia = _Linia.Substring(_Spacja).TrimStart
            End If
        Next
        Return _Wynik & _Linia
    End Function

    ''' <summary>
    ''' Reports an error or a status text: a leading #Z, #C or #P (the status window's codes) is
    ''' taken off, the text is kept in _Bledy_Ostatni_Komunikat, written to the log and shown,
    ''' in red for an error (#C).
    ''' </summary>
    Public Sub _Bledy_Obsługa_Komunikatow(ByVal _Tekst As String)
        Dim _Kod As String = Mid(_Tekst, 1, 2)
        If _Kod = "#Z" Or _Kod = "#C" Or _Kod = "#P" Then _Tekst = Mid(_Tekst, 3) Else _Kod = ""
        _Bledy_Ostatni_Komunikat = _Tekst
        Try
            LOG_Zapisz_do_LOGu(_Tekst.Replace("|", " "))
        Catch ex As Exception
        End Try
        JK_Komunikat(IIf(_Kod = "#C", _Tlo.Czerwone, IIf(_Kod = "#Z", _Tlo.Zielone, _Tlo.Szare)), _
                     IIf(_Kod = "#C", _Ikona.ComputerError, IIf(_Kod = "#P", _Ikona.Warning, _Ikona._Informacja)), _
                     "Komunikat", _Tekst, "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
    End Sub

End Module
