''' <summary>The library's dialogs and modules, and the rules they rest on.</summary>
Public Class BibliotekaTesty

    ''' <summary>
    ''' xUnit builds a new instance for every test, so Wyczysc runs before each one and no test
    ''' depends on state left by another.
    ''' </summary>
    Public Sub New()
        Wyczysc()
    End Sub

    <Fact>
    Public Sub Rejestr_z_i_bez_parametru_trafia_w_te_sama_wartosc()
        Rejestr_Zapisz("Serwer_Integrated_Security", False, False)
        Rejestr_Zapisz("Serwer_SQL_CommandTimeout", 15)
        Assert.True(Rejestr_Czy_jest("Serwer_Integrated_Security"))
        ' The value was written with an extra False argument, and reading it back without that
        ' argument still finds it, so both forms of the key name the same entry.
        Assert.True(Rejestr_Odczytaj("Serwer_Integrated_Security") = False)
        Assert.Equal(15D, CDec(Rejestr_Odczytaj("Serwer_SQL_CommandTimeout", False)))
        ' A missing key reports False and reads back as an empty string rather than Nothing, so
        ' callers can compare the result to text directly.
        Assert.False(Rejestr_Czy_jest("Brak", False))
        Assert.Equal("", Rejestr_Odczytaj("Brak"))
    End Sub

    <Fact>
    Public Sub JK_Kr_oddaje_tekst_z_polskimi_literami()
        Dim _Zakodowany As String = JK_Kr("Zażółć gęślą jaźń", True, "")
        ' Encoding with True gives only uppercase hex digits, so Polish letters survive the round
        ' trip through decoding with False.
        Assert.Matches("^[0-9A-F]+$", _Zakodowany)
        Assert.Equal("Zażółć gęślą jaźń", JK_Kr(_Zakodowany, False, ""))
        ' The empty text also round-trips, and the last argument may be left out in both
        ' directions.
        Assert.Equal("", JK_Kr(JK_Kr("", True), False))
    End Sub

    <Fact>
    Public Sub JK_Komunikat_oddaje_nacisniety_przycisk_i_dzieli_tekst()
        Dim _Wynik As DialogResult
        ' The hook answers 2, the numeric value of DialogResult.Cancel, so the dialog's result is
        ' that value passed straight through.
        Przycisk = Function(k) 2
        UI(Sub() _Wynik = JK_Komunikat(_Tlo.Czerwone, _Ikona.Warning, "Tytuł", "a|b", "Tak", _Button_Ikona.ICO_OK, , _Button_Ikona.Close))
        Assert.Equal(DialogResult.Cancel, _Wynik)
        ' The "|" in the text becomes a line break, and the recorded message is the title, a colon
        ' and the text.
        Assert.Equal("Tytuł: a" & vbCrLf & "b", Komunikaty.Single)
        ' Clearing the hook matters, otherwise the next dialog would also answer 2; without it
        ' this call is expected to return the DialogResult passed as its last argument.
        Przycisk = Nothing
        UI(Sub() _Wynik = Komunikat_Flat(_Tlo.Szare, _Ikona.ICO_Informacja, "T", "x", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK))
        Assert.Equal(DialogResult.OK, _Wynik)
    End Sub

    <Fact>
    Public Sub Blad_SQL_trafia_do_komunikatu_i_logu()
        SerwerSQL()
        Dim _Log As String = Folder()
        ' The log goes to a fresh folder so that the single file found at 219 can only come from
        ' this test.
        LOG_Ustaw_Sciezke_Do_Pliku(_Log)
        UI(Sub() Assert.True(Ustal_Connection_TEST("127.0.0.1," & Port, False, "sa", "haslo", "CDN_Firma1", "CDN_KNF_Konfiguracja", False, "Firma1")))
        Dim _Tabela As DataTable = Nothing
        UI(Sub() _Tabela = Tabela_Select("*", "CDN.Nieistniejaca", ""))
        ' A failed select gives Nothing instead of an empty table, so callers must check for
        ' Nothing before reading Rows.
        Assert.Null(_Tabela)
        Assert.Contains("Nieistniejaca", _Bledy_Ostatni_Komunikat)
        ' One failure shows exactly one message, and the same text is kept in
        ' _Bledy_Ostatni_Komunikat.
        Assert.Single(Komunikaty)
        ' The log file is closed before it is read back, so the error line is in the file when it
        ' is checked.
        LOG_Zamknij_Plik()
        Assert.Contains("Nieistniejaca", File.ReadAllText(Directory.GetFiles(_Log).Single))
        UI(Sub() _Tabela = Tabela_Select_DBFIV("NUMER", "Inwestycje.DBF", "ROK='2011'", "", _Log))
        Assert.Null(_Tabela)
        ' The message holds the query as built from the arguments: "Select", the columns, "FROM",
        ' the file name and "WHERE" with the condition.
        Assert.Contains("Select NUMER FROM Inwestycje.DBF WHERE ROK='2011'", _Bledy_Ostatni_Komunikat)
        UI(Sub() _Tabela = Tabela_Select("Baz_Nazwa", "CDN.Bazy", "", "Baz_Nazwa"))
        ' A successful select resets the last error to an empty string, so an error from an
        ' earlier call does not linger.
        Assert.Equal("", _Bledy_Ostatni_Komunikat)
        Assert.Equal("Firma1", _Tabela.Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Timeout_jest_ponawiany_a_inny_blad_nie()
        Polacz()
        UI(Sub() Tabela_Select("*", "TIMEOUT", ""))
        ' A query on TIMEOUT must produce six messages, while any other error at 235 produces one,
        ' so only the timeout case is retried.
        Assert.Equal(6, Komunikaty.Count)
        Komunikaty.Clear()
        UI(Sub() Tabela_Select("*", "Inna", ""))
        Assert.Single(Komunikaty)
    End Sub

    <Fact>
    Public Sub Ustal_Connection_TEST_z_dobrym_i_zlym_haslem()
        SerwerSQL()
        Dim _Wynik As Boolean
        UI(Sub() _Wynik = Ustal_Connection_TEST("127.0.0.1," & Port, False, "sa", "zle", "CDN_Firma1", "CDN_KNF_Konfiguracja", True, "Firma1"))
        Assert.False(_Wynik)
        ' Single proves a wrong password shows exactly one message, which carries the server's
        ' login error text.
        Assert.Contains("Login failed", Komunikaty.Single)
        UI(Sub() _Wynik = Ustal_Connection_TEST("127.0.0.1," & Port, False, "sa", "haslo", "CDN_Firma1", "CDN_KNF_Konfiguracja", True, "Brak"))
        Assert.False(_Wynik)
        ' Last is used because the login message from the first attempt is still in the list; a
        ' good password with an unknown acronym also returns False.
        Assert.Contains("Nie odnalazłem akronimu", Komunikaty.Last)
    End Sub

    <Fact>
    Public Sub Tabela_Insert_P1_i_Sprawdz_Tabele()
        Polacz()
        UI(Sub() Tabela_STAT())
        Dim _Id1, _Id2 As Object
        UI(Sub()
               _Id1 = Tabela_Insert("JK_STAT", "STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status", "'a', 'b', getdate(), 'c', 0", "STAT_ID", "STAT_ID", False)
               _Id2 = Tabela_Insert("JK_STAT", "STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status", "'a', 'b', getdate(), 'd', 0", "STAT_ID", "STAT_ID", False)
           End Sub)
        ' On a freshly created JK_STAT the identity values returned by the two inserts are 1 and
        ' 2, in call order.
        Assert.Equal(1, _Id1)
        Assert.Equal(2, _Id2)
        ' 6000 characters is more than nvarchar(4000) can hold, so the round trip shows the
        ' @_P1_Text value is neither cut short nor garbled.
        Dim _Dlugi As String = New String("ą"c, 6000)
        UI(Sub() Assert.Equal(1, Tabela_WykonajPolecenie_P1("UPDATE JK_STAT SET STAT_Komunikat = @_P1_Text WHERE STAT_ID = 1", False, _Dlugi)))
        UI(Sub() Assert.Equal(_Dlugi, Tabela_WykonajPolecenie_Scalar("SELECT STAT_Komunikat FROM JK_STAT WHERE STAT_ID = 1")))
        ' Script files are placed next to the test assembly, where Sprawdz_Tabele looks them up by
        ' bare file name.
        Dim _Plik As String = Path.Combine(Path.GetDirectoryName(GetType(Form_Pusta).Assembly.Location), "test_tabela.sql")
        File.WriteAllText(_Plik, "CREATE TABLE JK_Test (ID int)")
        UI(Sub() Sprawdz_Tabele("test_tabela.sql", "JK_Test", False))
        File.WriteAllText(_Plik.Replace("tabela", "tabela2"), "INSERT INTO JK_Test VALUES (1)")
        ' JK_Test already exists at this point, so the second script must not run: the count at
        ' 269 stays at 0 although that script would insert a row.
        UI(Sub() Sprawdz_Tabele("test_tabela2.sql", "JK_Test", False))
        UI(Sub() Assert.Equal(0, Tabela_Select("*", "JK_Test", "").Rows.Count))
        Assert.Empty(Komunikaty)
    End Sub

    <Fact>
    Public Sub Form_Log_Serwer_zapisuje_co_potem_pokazuje()
        SerwerSQL()
        ' Each extra parameter is a pair of name and default value; the grid shows it, and its
        ' edited value is saved under that name.
        DGV_Par_Dodatkowe = New ArrayList From {New String() {"Cena do wydruku", "Detaliczna"}}
        UI(Sub()
               Using f As New Form_Log_Serwer
                   f.Show()
                   ' With the registry cleared, the form starts from the default server text.
                   Assert.Equal("localhost\Optima", Kontrolka(Of TextBox)(f, "TextBox_Serwer").Text)
                   Kontrolka(Of TextBox)(f, "TextBox_Serwer").Text = "127.0.0.1," & Port
                   Kontrolka(Of TextBox)(f, "TextBox_Baza").Text = "CDN_Firma1"
                   Kontrolka(Of TextBox)(f, "TextBox_Baza_Akronim").Text = "Firma1"
                   Kontrolka(Of RadioButton)(f, "RadioButton_SQL").Checked = True
                   Kontrolka(Of TextBox)(f, "TextBox_User").Text = "sa"
                   Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text = "zle"
                   Dim _Test As Button = Kontrolka(Of Button)(f, "Button_TestujSQL"), _Zapisz As Button = Kontrolka(Of Button)(f, "Button_Zapisz")
                   _Test.PerformClick()
                   ' Two failed tests with a wrong password, then one with a missing database,
                   ' keep Button_Zapisz disabled; only the good test at 296 enables it.
                   _Test.PerformClick()
                   Assert.False(_Zapisz.Enabled)
                   Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text = "haslo"
                   Kontrolka(Of TextBox)(f, "TextBox_Baza").Text = "CDN_Firma9"
                   _Test.PerformClick()
                   Assert.False(_Zapisz.Enabled)
                   Kontrolka(Of TextBox)(f, "TextBox_Baza").Text = "CDN_Firma1"
                   _Test.PerformClick()
                   Assert.True(_Zapisz.Enabled)
                   Kontrolka(Of DataGridView)(f, "DGV_Dodatkowe").Rows(0).Cells("DGV_Dodatkowe_Wartosc").Value = "Hurtowa"
                   _Zapisz.PerformClick()
               End Using
           End Sub)
        ' Four test clicks and a save give three messages: two login failures and one for
        ' CDN_Firma9. The successful test and the save add none.
        Assert.Equal(3, Komunikaty.Count)
        Assert.Contains("Cannot open database ""CDN_Firma9""", String.Join("#", Komunikaty))
        ' The password is stored in encoded form, readable only through JK_Kr with False.
        Assert.Equal("haslo", JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False))
        Assert.Equal("Hurtowa", Rejestr_Odczytaj("Cena do wydruku"))
        UI(Sub()
               Using f As New Form_Log_Serwer
                   f.Show()
                   ' A new form loads the server, the decoded password and SQL authentication that
                   ' the first form saved.
                   Assert.Equal("127.0.0.1," & Port, Kontrolka(Of TextBox)(f, "TextBox_Serwer").Text)
                   Assert.Equal("haslo", Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text)
                   Assert.True(Kontrolka(Of RadioButton)(f, "RadioButton_SQL").Checked)
               End Using
           End Sub)
    End Sub

    <Fact>
    Public Sub Form_Log_Serwer_flat_przelacza_WWW_i_lokalna()
        _Czy_Jest_SQL = False
        UI(Sub()
               Using f As New Form_Log_Serwer_flat
                   f.Show()
                   Kontrolka(Of RadioButton)(f, "RadioButton_LL").Checked = True
                   ' Choosing RadioButton_LL disables GroupBox2 and enables the local folder box.
                   Assert.False(Kontrolka(Of GroupBox)(f, "GroupBox2").Enabled)
                   Assert.True(Kontrolka(Of TextBox)(f, "TextBox_LL").Enabled)
                   Kontrolka(Of TextBox)(f, "TextBox_LL").Text = "/tmp/aktualizacje"
                   Kontrolka(Of TabControl)(f, "TabControl1").SelectTab("TabPage_Dodatkowe")
                   Kontrolka(Of Button)(f, "Button_Zapisz").PerformClick()
                   ' Saving hides the form rather than leaving it open.
                   Assert.False(f.Visible)
               End Using
           End Sub)
        ' The registry hands values back as text, so the saved choice reads as "True".
        Assert.Equal("True", Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji"))
        Assert.Equal("/tmp/aktualizacje", Rejestr_Odczytaj("Serwer_Lokalny"))
    End Sub

    ''' <summary>
    ''' Checks that a fresh form loads the settings an earlier form saved; the port is compared as
    ''' Decimal because NumericUpDown.Value is Decimal.
    ''' </summary>
    Private Sub Sprawdz_Ustawienia_SMTP(ByVal f As Form)
        f.Show()
        Assert.False(Kontrolka(Of CheckBox)(f, "CheckBox_ProstaWysylka").Checked)
        Assert.Equal("tajne hasło", Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text)
        Assert.Equal("uzytkownik", Kontrolka(Of TextBox)(f, "TextBox_Login").Text)
        Assert.Equal(CDec(Port), Kontrolka(Of NumericUpDown)(f, "NumericUpDown1").Value)
        Kontrolka(Of Button)(f, "Button_Zamknij").PerformClick()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub Form_Poczta_SMTP_Ustawienia_zapis_i_odczyt()
        Port = 2525
        UI(Sub() Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia))
        UI(Sub() Sprawdz_Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia))
    End Sub

    <Fact>
    Public Sub Form_Poczta_SMTP_Ustawienia_flat_zapis_i_odczyt()
        Port = 2526
        UI(Sub() Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia_flat))
        UI(Sub() Sprawdz_Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia_flat))
        ' The flat form also stores the SMTP_Wylaczone switch, as "False" here.
        Assert.Equal("False", Rejestr_Odczytaj("SMTP_Wylaczone"))
    End Sub

    <Fact>
    Public Sub Form_Autor_pokazuje_demo_i_pamieta_przeczytanie()
        ' Even with version 99 passed in, the form must show DEMO, and at 374 the version number
        ' stays 0.
        JK_Licencja_HASP("123", "1234563218", "Firma", "2099-12-31", "2099-12-31", "PRO", 99)
        UI(Sub()
               Using f As New Form_Autor
                   f.Show()
                   Assert.Equal(5, Kontrolka(Of Panel)(f, "Panel_Logo_Autor").Controls.Count)
                   Assert.Contains("DEMO", Kontrolka(Of Label)(f, "Label1").Text)
                   Assert.False(Kontrolka(Of CheckBox)(f, "CheckBox_AsystaPrzeczytana").Checked)
                   Kontrolka(Of CheckBox)(f, "CheckBox_AsystaPrzeczytana").Checked = True
                   Kontrolka(Of Button)(f, "Button_Zamknij").PerformClick()
               End Using
           End Sub)
        Assert.True(_Czy_Wersja_Demo)
        Assert.Equal(0, _Licencja_WersjaNr)
        ' Ticking the checkbox is stored as "TAK", and the second form at 379 opens with it
        ' already ticked.
        Assert.Equal("TAK", Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście"))
        UI(Sub()
               Using f As New Form_Autor
                   f.Show()
                   Assert.True(Kontrolka(Of CheckBox)(f, "CheckBox_AsystaPrzeczytana").Checked)
               End Using
           End Sub)
    End Sub

    ''' <summary>
    ''' Runs the same checks once without and once with a database, so the status form must work in
    ''' both modes.
    ''' </summary>
    Private Sub Status(ByVal sql As Boolean)
        Wyczysc()
        _Czy_Jest_SQL = sql
        If sql Then
            Polacz()
            UI(Sub() Tabela_STAT())
        End If
        UI(Sub()
               Using f As New Form_Status_flat
                   f.Show()
                   f.Dodaj_Opis_flat("#ZStart")
                   ' The prefix picks the kind of entry: "#C" counts as an error and "#P" as a
                   ' warning, and the grid shows the text without the prefix, as 403 checks.
                   f.Dodaj_Opis_flat("#CBłąd zapisu")
                   f.Dodaj_Opis_flat("#PUwaga na stan")
                   Assert.Equal(1, Form_Status_Bledow)
                   Assert.Equal(1, Form_Status_Ostrzerzen)
                   Assert.Contains("Ostrzerzeń: 1 ;   Błędów: 1", Kontrolka(Of Label)(f, "Label1").Text)
                   Dim _Siatka As DataGridView = Kontrolka(Of DataGridView)(f, "DGV_Status")
                   Assert.Equal(3, _Siatka.Rows.Count)
                   ' The errors filter leaves one row, which shows that filtering hides rows
                   ' without removing them, since all four rows show at 408.
                   Kontrolka(Of RadioButton)(f, "RB_Bledy").Checked = True
                   Assert.Equal("Błąd zapisu", _Siatka.Rows.Cast(Of DataGridViewRow).Single.Cells("DGV_COLUMN_OPIS").Value)
                   Kontrolka(Of RadioButton)(f, "RB_Wszystko").Checked = True
                   Kontrolka(Of Button)(f, "Button_Ukryj_Pokaz").PerformClick()
                   ' A line added while the grid is hidden, and without any prefix, still appears
                   ' once it is shown again, giving four rows.
                   f.Dodaj_Opis_flat("Czwarty")
                   Kontrolka(Of Button)(f, "Button_Ukryj_Pokaz").PerformClick()
                   Assert.Equal(4, _Siatka.Rows.Count)
               End Using
           End Sub)
    End Sub

    <Fact>
    Public Sub Form_Status_flat_bez_SQL()
        Status(False)
    End Sub

    <Fact>
    Public Sub Form_Status_flat_z_SQL()
        Status(True)
    End Sub

    <Fact>
    Public Sub Module_LOG_pisze_do_ustawionego_folderu()
        Dim _Folder As String = Folder()
        ' Any log file already open is closed before the new folder is set, so the line is written
        ' under _Folder.
        LOG_Zamknij_Plik()
        LOG_Ustaw_Sciezke_Do_Pliku(_Folder)
        LOG_Zapisz_do_LOGu("pierwsza linia")
        LOG_Zamknij_Plik()
        Dim _Plik As String = Directory.GetFiles(_Folder).Single
        ' The file name ends in "_" plus today's date as yyyy_MM_dd, so one file is kept per day.
        Assert.EndsWith("_" & Format(Now, "yyyy_MM_dd") & ".log", _Plik)
        ' Each line starts with "localhost", then a timestamp with milliseconds, then the text,
        ' with " ; " between them.
        Assert.Matches("^localhost ; \d{4}-\d\d-\d\d \d\d:\d\d:\d\d:\d{3} ; pierwsza linia", File.ReadAllText(_Plik))
    End Sub

    <Fact>
    Public Sub Ustal_Connection_laczy_tworzy_tabele_i_zostaje_w_demo()
        SerwerSQL()
        Konfiguracja()
        Dim _Forma As New Form
        Dim _Wynik As Object = Nothing
        UI(Sub() Ustal_Connection_HASP(_Forma, "1234", "1234563218", "Firma", "2099-12-31", "2099-12-31", "PRO", 99))
        ' A successful connection sets the form's Tag to True, yet the program stays in demo with
        ' version 0 and shows no message.
        Assert.True(_Forma.Tag)
        Assert.True(_Czy_Wersja_Demo)
        Assert.Equal(0, _Licencja_WersjaNr)
        Assert.Empty(Komunikaty)
        UI(Sub() _Wynik = Tabela_Select("name", "sys.objects", "type = 'U' and name like 'JK_%'", "name"))
        ' Connecting creates exactly these three JK_ tables, listed here sorted by name.
        Assert.Equal({"JK_Komunikaty", "JK_Nakladki", "JK_STAT"}, CType(_Wynik, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' Usage is also written to JK_Uzycie_Aplikacji.txt in the folder stored as Serwer_Lokalny,
        ' one line per application and version.
        Assert.Contains("JKBibliotekax35;1.0.0.0;", File.ReadAllText(Path.Combine(Rejestr_Odczytaj("Serwer_Lokalny"), "JK_Uzycie_Aplikacji.txt")))
    End Sub

    <Fact>
    Public Sub Sprawdz_Wersje_dodaje_podnosi_i_odrzuca_nowsza()
        Polacz()
        UI(Sub() Tabela_CDN_JK_Nakladki())
        Dim _Wersja = Function() Tabela_WykonajPolecenie_Scalar("SELECT JK_Nakladki_Wersja FROM JK_Nakladki WHERE JK_Nakladki_Nazwa = 'JKBibliotekax35'")
        UI(Sub() Assert.True(Module_JK_Update.Sprawdz_Wersje()))
        UI(Sub() Assert.Equal("1.0.0.0", _Wersja()))
        UI(Sub() Tabela_WykonajPolecenie("UPDATE JK_Nakladki SET JK_Nakladki_Wersja = '0.9.0.0'"))
        UI(Sub() Assert.True(Module_JK_Update.Sprawdz_Wersje()))
        UI(Sub() Assert.Equal("1.0.0.0", _Wersja()))
        Assert.Empty(Komunikaty)
        UI(Sub() Tabela_WykonajPolecenie("UPDATE JK_Nakladki SET JK_Nakladki_Wersja = '1.2.0.0'"))
        UI(Sub() Assert.False(Module_JK_Update.Sprawdz_Wersje()))
        Assert.Contains("jest starsza niż wersja 1.2.0.0", Komunikaty.Single)
    End Sub

    <Fact>
    Public Sub Sprawdz_Komunikaty_pokazuje_nieprzeczytany_raz()
        Polacz()
        UI(Sub() Tabela_Komunikaty())
        ' Of the three messages, only the first fits both this application and an empty station,
        ' so it is the only one shown.
        UI(Sub() Tabela_WykonajPolecenie("INSERT INTO JK_Komunikaty (JK_Komunikaty_Aplikacja, JK_Komunikaty_Stanowisko, JK_Komunikaty_Data, JK_Komunikaty_Komunikat, JK_Komunikaty_Status) VALUES " &
                                         "('JKBibliotekax35', '', getdate(), 'Dla wszystkich', 0), ('JKBibliotekax35', 'inny', getdate(), 'Dla innego', 0), ('Inna', '', getdate(), 'Inna aplikacja', 0)"))
        UI(Sub() Module_JK_Update.Sprawdz_Komunikaty())
        ' The second call adds nothing, so a message once shown counts as read.
        UI(Sub() Module_JK_Update.Sprawdz_Komunikaty())
        Assert.Equal({"Komunikat: Dla wszystkich"}, Komunikaty)
    End Sub

    <Fact>
    Public Sub JK_Update_Start_znajduje_tylko_nowsza_wersje()
        Dim _Folder As String = Folder()
        Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", True)
        Rejestr_Zapisz("Serwer_Lokalny", _Folder)
        Dim _Plik As String = Path.Combine(_Folder, "JKBibliotekax35.exe")
        ' The test assembly itself stands in as the update file; it carries the running version,
        ' so no update is found and the button stays hidden.
        File.Copy(GetType(Form_Pusta).Assembly.Location, _Plik)
        Dim _Przycisk As New Button With {.Visible = False}
        UI(Sub() Module_JK_Update.JK_Update_Start(True, _Przycisk))
        Assert.False(_Przycisk.Visible)
        File.Copy(GetType(FactAttribute).Assembly.Location, _Plik, True)
        UI(Sub() Module_JK_Update.JK_Update_Start(True, _Przycisk))
        Assert.True(_Przycisk.Visible)
        ' With no button to show, the newer version is reported in a message that names it.
        UI(Sub() Module_JK_Update.JK_Update_Start(True, Nothing))
        Assert.Contains("Jest nowsza wersja programu: 2.9.3.0", Komunikaty.Single)
    End Sub

End Class
