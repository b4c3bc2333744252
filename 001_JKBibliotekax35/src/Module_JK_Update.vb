Imports System.Data.SqlClient

''' <summary>
''' Version check against JK_Nakladki, the messages of JK_Komunikaty, the check for a newer
''' build at the update place of the settings and the usage record written there.
''' </summary>
Public Module Module_JK_Update

    Private Function Polecenie(ByVal _SQL As String, ByVal ParamArray _Wartosci() As Object) As SqlCommand
        Dim _Polecenie As New SqlCommand(_SQL, Connection_Baza)
        For _i As Integer = 0 To _Wartosci.Length - 1
            _Polecenie.Parameters.AddWithValue("@p" & _i, _Wartosci(_i))
        Next
        Return _Polecenie
    End Function

    ''' <summary>
    ''' Adds this application's row to JK_Nakladki or raises it to this version. False, with a
    ''' message, when the table holds a newer version than this copy.
    ''' </summary>
    Public Function Sprawdz_Wersje() As Boolean
        Dim _Nazwa As String = My.Application.Info.AssemblyName
        Dim _Wersja As Version = My.Application.Info.Version
        Try
            Dim _Zapisana As Object = Polecenie("SELECT JK_Nakladki_Wersja FROM JK_Nakladki WHERE JK_Nakladki_Nazwa = @p0", _Nazwa).ExecuteScalar
            If IsNothing(_Zapisana) OrElse IsDBNull(_Zapisana) Then
                Polecenie("INSERT INTO JK_Nakladki (JK_Nakladki_Nazwa, JK_Nakladki_Wersja) VALUES (@p0, @p1)", _Nazwa, _Wersja.ToString).ExecuteNonQuery()
            ElseIf New Version(_Zapisana.ToString) < _Wersja Then
                Polecenie("UPDATE JK_Nakladki SET JK_Nakladki_Wersja = @p1 WHERE JK_Nakladki_Nazwa = @p0", _Nazwa, _Wersja.ToString).ExecuteNonQuery()
            ElseIf New Version(_Zapisana.ToString) > _Wersja Then
                JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Wersja programu", "Ta kopia programu " & _Nazwa & " (" & _Wersja.ToString & ") jest starsza niż wersja " & _
                             _Zapisana.ToString & " używana w tej bazie.||Zainstaluj aktualną wersję programu.", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
                Return False
            End If
        Catch ex As Exception
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message, "|"))
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Shows, oldest first, the unread messages for this application and this computer (or for
    ''' all computers) and marks them read.
    ''' </summary>
    Public Sub Sprawdz_Komunikaty()
        Try
            Dim _Tabela As New DataTable
            _Tabela.Load(Polecenie("SELECT JK_Komunikaty_ID, JK_Komunikaty_Komunikat FROM JK_Komunikaty WHERE JK_Komunikaty_Aplikacja = @p0 " & _
                                   "AND (JK_Komunikaty_Stanowisko = @p1 OR JK_Komunikaty_Stanowisko = '') AND JK_Komunikaty_Status = 0 " & _
                                   "ORDER BY JK_Komunikaty_Data, JK_Komunikaty_ID", My.Application.Info.AssemblyName, My.Computer.Name).ExecuteReader)
            For Each _Wiersz As DataRow In _Tabela.Rows
                JK_Komunikat(_Tlo.Tło_biały, _Ikona._Informacja, "Komunikat", _Wiersz("JK_Komunikaty_Komunikat").ToString, "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
                Polecenie("UPDATE JK_Komunikaty SET JK_Komunikaty_Status = 1 WHERE JK_Komunikaty_ID = @p0", _Wiersz("JK_Komunikaty_ID")).ExecuteNonQuery()
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The update place of the settings: the local folder when "Serwer_Rodzaj_Aktualizacji" is
    ''' True, else the FTP address "Serwer_WWW1".
    ''' </summary>
    Private Function Miejsce_Aktualizacji() As String
        If Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji").ToString = "True" Then Return JK_LastChar(Rejestr_Odczytaj("Serwer_Lokalny").ToString.Trim, "\")
        Return JK_LastChar(Rejestr_Odczytaj("Serwer_WWW1").ToString.Trim, "/")
    End Function

    Private Function Czy_FTP(ByVal _Miejsce As String) As Boolean
        Return _Miejsce.ToLower.StartsWith("ftp://")
    End Function

    ''' <summary>
    ''' Looks for a newer build of this program at the update place. When there is one, the
    ''' handed-in button is shown, or the user is told where it waits. _Czy_Cicho = False also
    ''' tells when there is none. An update place that does not answer is passed over.
    ''' </summary>
    Public Sub JK_Update_Start(ByVal _Czy_Cicho As Boolean, ByVal _Button As Object)
        Dim _Miejsce As String = Miejsce_Aktualizacji()
        Dim _Plik As String = My.Application.Info.AssemblyName & ".exe"
        Dim _Nowsza As Version = Nothing
        Try
            If Czy_FTP(_Miejsce) Then
                Dim _Temp As String = IO.Path.GetTempFileName
                Dim _Zadanie As Net.FtpWebRequest = Net.WebRequest.Create(_Miejsce & _Plik)
                _Zadanie.Timeout = 5000
                Using _Odpowiedz As Net.WebResponse = _Zadanie.GetResponse, _Zapis As IO.Stream = IO.File.Create(_Temp)
                    _Odpowiedz.GetResponseStream.CopyTo(_Zapis)
                End Using
                _Nowsza = Reflection.AssemblyName.GetAssemblyName(_Temp).Version
            ElseIf IO.File.Exists(_Miejsce & _Plik) Then
                _Nowsza = Reflection.AssemblyName.GetAssemblyName(_Miejsce & _Plik).Version
            End If
        Catch ex As Exception
        End Try
        If Not IsNothing(_Nowsza) AndAlso _Nowsza > My.Application.Info.Version Then
            If IsNothing(_Button) Then
                JK_Komunikat(_Tlo.Zielone, _Ikona._Informacja, "Aktualizacja", "Jest nowsza wersja programu: " & _Nowsza.ToString & "||" & _Miejsce & _Plik, "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
            Else
                _Button.Visible = True
            End If
        ElseIf Not _Czy_Cicho Then
            JK_Komunikat(_Tlo.Szare, _Ikona._Informacja, "Aktualizacja", "Brak nowszej wersji programu.", "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
        End If
    End Sub

    ''' <summary>
    ''' Appends one usage record (application, version, computer, user, time) to
    ''' JK_Uzycie_Aplikacji.txt at the update place; a place that does not answer is passed over.
    ''' </summary>
    Public Sub JK_UploadFile_UzyciaAplikacji(ByVal _Aplikacja As ApplicationServices.ApplicationBase, ByVal _Komputer As Devices.ServerComputer, ByVal _Uzytkownik As ApplicationServices.User)
        Dim _Miejsce As String = Miejsce_Aktualizacji()
        Dim _Wpis As String = _Aplikacja.Info.AssemblyName & ";" & _Aplikacja.Info.Version.ToString & ";" & _Komputer.Name & ";" & _Uzytkownik.Name & ";" & Format(Now, "yyyy-MM-dd HH:mm:ss") & vbCrLf
        Try
            If Czy_FTP(_Miejsce) Then
                Dim _Zadanie As Net.FtpWebRequest = Net.WebRequest.Create(_Miejsce & "JK_Uzycie_Aplikacji.txt")
                _Zadanie.Method = Net.WebRequestMethods.Ftp.AppendFile
                _Zadanie.Timeout = 5000
                Dim _Bajty() As Byte = System.Text.Encoding.UTF8.GetBytes(_Wpis)
                Using _Strumien As IO.Stream = _Zadanie.GetRequestStream
                    _Strumien.Write(_Bajty, 0, _Bajty.Length)
                End Using
                _Zadanie.GetResponse.Close()
            Else
                IO.File.AppendAllText(_Miejsce & "JK_Uzycie_Aplikacji.txt", _Wpis)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
