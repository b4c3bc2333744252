''' <summary>
''' The licence of the application. A full licence comes only from the licence service or the
''' HASP dongle, neither of which is part of this library, so every check ends in the demo
''' licence, whose limits the program applies itself.
''' </summary>
Public Module Module_JK_Licencja

    Public _Licencja_Wersja As String = "DEMO"
    Public _Licencja_WersjaNr As Integer = 0
    Public _Licencja_Text As String = "wersja demonstracyjna"
    Public _Licencja_Data As String = ""
    Public _Licencja_Asysta As String = ""
    Public _Licencja_Asysta_Wygasla As Boolean = False
    Public _Licencja_Asysta_Wygasa As Boolean = False
    Public _Czy_Sprawdzac As Boolean = True
    Public _Czy_Wersja_Demo As Boolean = True
    Public _Wymus_Pobranie_Licencji As Boolean = False

    Private Sub JK_Licencja_Demo()
        _Licencja_Wersja = "DEMO"
        _Licencja_WersjaNr = 0
        _Licencja_Text = "wersja demonstracyjna"
        _Licencja_Data = ""
        _Licencja_Asysta = ""
        _Licencja_Asysta_Wygasla = False
        _Czy_Wersja_Demo = True
    End Sub

    ''' <summary>
    ''' Reads the licence for the cooperation named; without the licence service this is demo.
    ''' </summary>
    Public Sub JK_Licencja(ByVal _Optima As Boolean, ByVal _Subiekt As Boolean)
        JK_Licencja_Demo()
    End Sub

    ''' <summary>
    ''' The licence held by a HASP dongle; without the dongle to confirm the values given, demo.
    ''' </summary>
    Public Sub JK_Licencja_HASP(ByVal _Numer_HASP As String, ByVal _Numery_NIP As String, ByVal _Nazwa_BR As String, ByVal _Licencja_Data_Do As String, _
                                ByVal _Licencja_Asysta_Do As String, ByVal _Wersja As String, ByVal _WersjaNr As Integer)
        JK_Licencja_Demo()
    End Sub

    ''' <summary>
    ''' Shows the licence terms; True when the user accepts them.
    ''' </summary>
    Public Function JK_Licencja_Akceptacja() As Boolean
        Return JK_Komunikat(_Tlo.Tło_biały, _Ikona._Informacja, "Warunki licencji", _
                            "Program " & My.Application.Info.AssemblyName & " jest używany na warunkach jego licencji.||" & _
                            "Bez licencji działa jako wersja demonstracyjna, z jej ograniczeniami.||Czy akceptujesz warunki licencji?", _
                            "Akceptuję", _Button_Ikona.ICO_OK, "Nie akceptuję", _Button_Ikona.Close) = DialogResult.OK
    End Function

    ''' <summary>
    ''' True when this build is not newer than the end of the licence's assistance; a licence
    ''' without an assistance date passes.
    ''' </summary>
    Public Function JK_Czy_Data_Produkcji_OK() As Boolean
        If Not IsDate(_Licencja_Asysta) Then Return True
        Return IO.File.GetLastWriteTime(GetType(Module_JK_Licencja).Assembly.Location) <= CDate(_Licencja_Asysta).AddDays(1)
    End Function

    ''' <summary>
    ''' Called at the top of the library's functions; True when they run under the demo licence.
    ''' </summary>
    Public Function JK_Czy_Demo_DLL(ByVal _Funkcja As String) As Boolean
        Return _Czy_Wersja_Demo
    End Function

End Module
