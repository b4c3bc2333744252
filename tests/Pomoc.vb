Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: one UI thread for all forms, answers to the dialogs they open, the SQL Server
''' stand-in with the tests' own data, and a saved configuration in the registry.
''' </summary>
Public Module Pomoc

    Private ReadOnly _Kolejka As New BlockingCollection(Of Action)
    Private _Watek As Thread
    Private ReadOnly _Obsluzone As New HashSet(Of Form)

    ''' <summary>Texts ("title: text") of the message dialogs shown since the last Wyczysc.</summary>
    Public Komunikaty As New List(Of String)
    ''' <summary>Which button (1 or 2) answers a message dialog; Nothing presses the default one.</summary>
    Public Przycisk As Func(Of Form_Komunikat, Integer)
    ''' <summary>Answers any other modal dialog; True when it did.</summary>
    Public Dialog As Func(Of Form, Boolean)

    ''' <summary>Runs the action on the UI thread and waits for it.</summary>
    Public Sub UI(ByVal a As Action)
        SyncLock _Kolejka
            If _Watek Is Nothing Then
                _Watek = New Thread(AddressOf Petla) With {.IsBackground = True}
                _Watek.SetApartmentState(ApartmentState.STA)
                _Watek.Start()
            End If
        End SyncLock
        Dim _Blad As Exception = Nothing
        Using _Koniec As New ManualResetEventSlim
            _Kolejka.Add(Sub()
                             Try
                                 a()
                             Catch ex As Exception
                                 _Blad = ex
                             End Try
                             _Koniec.Set()
                         End Sub)
            _Koniec.Wait()
        End Using
        If _Blad IsNot Nothing Then Throw New Exception(_Blad.Message, _Blad)
    End Sub

    Private Sub Petla()
        Dim _Zegar As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler _Zegar.Tick, AddressOf Odpowiadaj
        _Zegar.Start()
        For Each a As Action In _Kolejka.GetConsumingEnumerable
            a()
        Next
    End Sub

    Private Sub Odpowiadaj(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible OrElse _Obsluzone.Contains(f) Then Continue For
            If TypeOf f Is Form_Komunikat Then
                Dim k As Form_Komunikat = f
                _Obsluzone.Add(f)
                Komunikaty.Add(k.Text & ": " & k.Label_Tekst.Text)
                Dim _Nr As Integer = If(Przycisk Is Nothing, If(k.AcceptButton Is k.Button_1, 1, 2), Przycisk(k))
                If _Nr = 1 Then k.Button_1.PerformClick() Else k.Button_2.PerformClick()
            ElseIf f.Modal AndAlso Dialog IsNot Nothing Then
                ' Answered after this tick returns, so the timer keeps ticking for the dialogs that
                ' the answer opens in turn.
                _Obsluzone.Add(f)
                f.BeginInvoke(New Action(Sub() If Not Dialog(f) Then _Obsluzone.Remove(f)))
            End If
        Next
    End Sub

    Public Function Kontrolka(Of T As Control)(ByVal forma As Control, ByVal nazwa As String) As T
        Return CType(forma.Controls.Find(nazwa, True)(0), T)
    End Function

    ''' <summary>A fresh folder under the temp folder.</summary>
    Public Function Folder() As String
        Dim f As String = Path.Combine(Path.GetTempPath, "jktest_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(f)
        Return f
    End Function

    ''' <summary>Empties the registry of the tests (the library's key), the dialog answers and the module state.</summary>
    Public Sub Wyczysc()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\JK\JKBibliotekax35", False)
        Komunikaty.Clear()
        Przycisk = Nothing
        Dialog = Nothing
        _Czy_Jest_SQL = True
        _Wspolpraca_Z_Optima = True
        _Wspolpraca_Z_Subiekt = False
        DGV_Par_Dodatkowe = Nothing
        LOG_Ustaw_Sciezke_Do_Pliku(Folder())
        LOG_Zamknij_Plik()
    End Sub

    Private _Serwer As SqlServer.Serwer
    Public Port As Integer

    ''' <summary>Starts the SQL Server stand-in on a free port, with the tests' data files.</summary>
    Public Function SerwerSQL() As Integer
        If _Serwer IsNot Nothing Then _Serwer.Stop()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        _Serwer = New SqlServer.Serwer(Port, "sa", "haslo", Folder())
        Dim _Dane As String = Path.Combine(Path.GetDirectoryName(GetType(Pomoc).Assembly.Location), "dane")
        _Serwer.Laduj("CDN_KNF_Konfiguracja", Path.Combine(_Dane, "konfiguracja.sql"))
        _Serwer.Laduj("CDN_Firma1", Path.Combine(_Dane, "firma.sql"))
        _Serwer.Laduj("CDN_Firma2", Path.Combine(_Dane, "firma.sql"))
        _Serwer.Start()
        Return Port
    End Function

    ''' <summary>The stand-in started and connected to as the settings dialog's test connects.</summary>
    Public Sub Polacz()
        SerwerSQL()
        UI(Sub() Ustal_Connection_TEST("127.0.0.1," & Port, False, "sa", "haslo", "CDN_Firma1", "CDN_KNF_Konfiguracja", False, "Firma1"))
    End Sub

    ''' <summary>
    ''' A saved, working configuration: the SQL login of the stand-in, this program's version, the
    ''' licence terms accepted, updates from a local folder, and JKZEBRA's parameters (templates and
    ''' the printer file in fresh folders).
    ''' </summary>
    Public Sub Konfiguracja(Optional ByVal baza As String = "CDN_Firma1")
        Dim _Wartosci As New Dictionary(Of String, String) From {
            {"Serwer_Komputer", "127.0.0.1," & Port}, {"Serwer_Instancja", ""}, {"Serwer_Baza", baza},
            {"Serwer_Baza_Akronim", baza.Replace("CDN_", "")}, {"Serwer_Konfiguracja", "CDN_KNF_Konfiguracja"},
            {"Serwer_Integrated_Security", "False"}, {"Serwer_User", "sa"}, {"Serwer_Haslo", JK_Kr("haslo", True, "")},
            {"Serwer_SQL_CommandTimeout", "15"}, {"Wersja", GetType(Form_Pusta).Assembly.GetName.Version.ToString},
            {"Parametry L", "Tak"}, {"Serwer_Rodzaj_Aktualizacji", "True"}, {"Serwer_Lokalny", Folder()},
            {"Typ drukarki <ZEBRA/DATAMAX>", "ZEBRA"}, {"Ścieżka do drukarki", Path.Combine(Folder(), "drukarka.prn")},
            {"Czy ogonki", "Nie"}, {"Cena do wydruku", "Detaliczna"}, {"Cena do wydruku (dodatkowa - z cennika)", "Hurtowa"},
            {"Kod EAN z atrybutu", "Nie"}, {"Atrybut z kodem EAN", "ATR_EAN"}, {"Ścieżka do etykiet", Folder()},
            {"Ile znaków w lini", "10"}, {"Czekaj między etykietami (w milisekundach)", "0"},
            {"Zapytanie SQL 1 (@@sql1@@)", "select Knt_Kod from CDN.Kontrahenci"}, {"Zapytanie SQL 2 (@@sql2@@)", "select 2 as expr2"},
            {"Do ilu miejsc po przecinku zaokrąglać ceny całe", "2"}}
        For Each w In _Wartosci
            Rejestr_Zapisz(w.Key, w.Value, False)
        Next
    End Sub

    ''' <summary>SMTP settings entered in the dialog f (first use) and saved with OK, the port from Port.</summary>
    Public Sub Ustawienia_SMTP(ByVal f As Form)
        f.Show()
        Assert.True(Kontrolka(Of CheckBox)(f, "CheckBox_ProstaWysylka").Checked)
        Assert.False(Kontrolka(Of TextBox)(f, "TextBox_Host").Enabled)
        Kontrolka(Of CheckBox)(f, "CheckBox_ProstaWysylka").Checked = False
        Kontrolka(Of TextBox)(f, "TextBox_Host").Text = "127.0.0.1"
        Kontrolka(Of TextBox)(f, "TextBox_eMail").Text = "nadawca@example.com"
        Kontrolka(Of TextBox)(f, "TextBox_Login").Text = "uzytkownik"
        Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text = "tajne hasło"
        Kontrolka(Of CheckBox)(f, "CheckBox_Uwierzytelnienia_Klienta").Checked = True
        Kontrolka(Of NumericUpDown)(f, "NumericUpDown1").Value = Port
        Kontrolka(Of Button)(f, "Button_OK").PerformClick()
        Assert.False(f.Visible)
    End Sub

End Module
