Imports JK_ZEBRA

''' <summary>JKZEBRA, through Form_Zebra as the program starts it.</summary>
Public Class ZebraTesty
    Implements IDisposable

    ''' <summary>
    ''' Created on the UI thread by Start and disposed there by Dispose; tests that never call Start
    ''' leave it Nothing.
    ''' </summary>
    Private _Forma As Form_Zebra

    Public Sub New()
        Wyczysc()
        ' The stubs folder, four levels above the test assembly's folder, is put first in PATH so
        ' that processes started by the code under test find programs there first.
        Dim _Stuby As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Pomoc).Assembly.Location), "..", "..", "..", "..", "stubs"))
        Environment.SetEnvironmentVariable("PATH", _Stuby & ":" & Environment.GetEnvironmentVariable("PATH"))
        SerwerSQL()
        Konfiguracja()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed on the UI thread that created it. Disposing already closes it, so
        ' nothing is left open for the next test.
        If _Forma IsNot Nothing Then UI(Sub() _Forma.Dispose())
    End Sub

    Private Sub Start()
        UI(Sub()
               ' The form's startup runs inside this UI call, and any dialogs it opens are
               ' answered by the helper timer while the call waits.
               _Forma = New Form_Zebra
               _Forma.Show()
           End Sub)
    End Sub

    Private Function K(Of T As Control)(ByVal nazwa As String) As T
        Return Kontrolka(Of T)(_Forma, nazwa)
    End Function

    Private Function Kolumna(ByVal siatka As DataGridView, ByVal nazwa As String) As List(Of String)
        ' "" & Value turns an empty cell (Nothing) into "", so the lists compare as plain strings.
        Return siatka.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr("" & r.Cells(nazwa).Value)).ToList
    End Function

    Private Function Drukarka() As String
        ' Waits up to about 5 seconds for the printer file to appear, then 300 ms more so a write
        ' still in progress can finish. It returns "" when no file was written.
        Dim _Plik As String = Rejestr_Odczytaj("Ścieżka do drukarki")
        For i As Integer = 1 To 50
            If File.Exists(_Plik) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Threading.Thread.Sleep(300)
        Return If(File.Exists(_Plik), File.ReadAllText(_Plik), "")
    End Function

    <Fact>
    Public Sub Pierwszy_start_po_ustawieniach_laczy_i_wczytuje_listy()
        ' Clearing again removes the saved configuration from the constructor, so the start finds
        ' no settings and opens the settings dialog.
        Wyczysc()
        Dim _Etykiety As String = Folder()
        Dialog = Function(f)
                     ' Returning False for other dialogs makes the helper drop them from its
                     ' answered set, so they are offered again on a later tick.
                     If Not TypeOf f Is Form_Log_Serwer Then Return False
                     Kontrolka(Of TextBox)(f, "TextBox_Serwer").Text = "127.0.0.1," & Port
                     Kontrolka(Of TextBox)(f, "TextBox_Baza").Text = "CDN_Firma1"
                     Kontrolka(Of TextBox)(f, "TextBox_Baza_Akronim").Text = "Firma1"
                     Kontrolka(Of RadioButton)(f, "RadioButton_SQL").Checked = True
                     Kontrolka(Of TextBox)(f, "TextBox_User").Text = "sa"
                     Kontrolka(Of TextBox)(f, "TextBox_Haslo").Text = "haslo"
                     Kontrolka(Of RadioButton)(f, "RadioButton_LL").Checked = True
                     Kontrolka(Of TextBox)(f, "TextBox_LL").Text = Folder()
                     Dim _Parametry As DataGridView = Kontrolka(Of DataGridView)(f, "DGV_Dodatkowe")
                     For Each r As DataGridViewRow In _Parametry.Rows
                         ' Only the label-path parameter row is changed; the test later expects
                         ' the template to be created under this folder.
                         If r.Cells("DGV_Dodatkowe_OPIS").Value = "Ścieżka do etykiet" Then r.Cells("DGV_Dodatkowe_Wartosc").Value = _Etykiety
                     Next
                     ' The test presses twice before saving and expects the first message dialog
                     ' to report a failure.
                     Kontrolka(Of Button)(f, "Button_TestujSQL").PerformClick()
                     Kontrolka(Of Button)(f, "Button_TestujSQL").PerformClick()
                     Kontrolka(Of Button)(f, "Button_Zapisz").PerformClick()
                     Return True
                 End Function
        Start()
        Assert.Contains("NIE powiodło się", Komunikaty(0))
        Assert.Contains(Komunikaty, Function(k) k.StartsWith("Warunki licencji"))
        Assert.Equal("Tak", Rejestr_Odczytaj("Parametry L"))
        Assert.True(_Czy_Wersja_Demo)
        ' Both company databases were loaded on the server, yet the company list shows only
        ' Firma1.
        Assert.Equal({"Firma1"}, K(Of ComboBox)("ComboBox_Firma").Items.Cast(Of DataRowView).Select(Function(r) r("Baz_Nazwa")))
        Assert.Equal("JK_ZEBRA.txt", K(Of ComboBox)("ComboBox_Etykieta").Text)
        ' The first start creates the default template in a subfolder named after the company
        ' acronym.
        Assert.True(File.Exists(Path.Combine(_Etykiety, "Firma1", "JK_ZEBRA.txt")))
        Assert.Equal(2, K(Of ComboBox)("ComboBox_Magazyn").Items.Count)
        Assert.Contains("wersja demo", _Forma.Text)
        ' Tabela_Select uses the library's open connection, so it runs on the UI thread. All four
        ' objects must exist after the first start.
        UI(Sub() Assert.Equal(4, Tabela_Select("name", "sys.objects", "name in ('JK_STAT', 'JK_Komunikaty', 'JK_Nakladki', 'JK_Dostepne_MAG_TWR')").Rows.Count))
    End Sub

    <Fact>
    Public Sub Zle_haslo_i_anulowanie_konczy_start()
        ' The wrong password is stored encoded with JK_Kr, the same way Konfiguracja stores the
        ' right one.
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr("zle", True, ""))
        Dim _Otwarty As Integer = 0
        Dialog = Function(f)
                     ' Each dialog opened is counted and closed with Button_Zamknij. Expecting
                     ' exactly one means that cancelling does not open the settings again.
                     _Otwarty += 1
                     Kontrolka(Of Button)(f, "Button_Zamknij").PerformClick()
                     Return True
                 End Function
        Dim _Tag As Object = Nothing
        UI(Sub() _Tag = Ustal_Connection(New Form, True))
        Assert.Equal(1, _Otwarty)
        Assert.Contains("Login failed", Komunikaty(0))
        Assert.Contains("dalsza praca nie jest mozliwa", Komunikaty(1))
    End Sub

    <Fact>
    Public Sub AUTOINSTALL_po_nowej_wersji_zapisuje_ustawienia_i_konczy()
        ' An older stored version opens the settings dialog, which AUTOINSTALL tests and saves alone.
        Rejestr_Zapisz("Wersja", "0.0.0.1")
        ' The parameter removed here must come back with its default "Nie", written by the program
        ' itself when it saves.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\JK\JKBibliotekax35", True).DeleteValue("Czy ogonki")
        Dim _Proces As Process = Program("AUTOINSTALL")
        Dim _Koniec As Boolean = _Proces.WaitForExit(60000)
        ' On timeout the process is killed so it cannot outlive the test; the assertion below then
        ' fails.
        If Not _Koniec Then _Proces.Kill()
        Assert.True(_Koniec)
        Using _Program = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\JK\JKZEBRA")
            Assert.Equal("Nie", _Program.GetValue("Czy ogonki"))
        End Using
    End Sub

    <Fact>
    Public Sub Typ_dokumentu_i_wyszukiwanie()
        Start()
        ' The document type shown at start is PZ, with two documents.
        Assert.Equal({"PZ/1/2025", "PZ/2/2025"}, Kolumna(_Forma.DGV_Dok, "DGV_Dokument"))
        UI(Sub() K(Of RadioButton)("RB_WZ").Checked = True)
        Assert.Equal({"WZ/1/2025"}, Kolumna(_Forma.DGV_Dok, "DGV_Dokument"))
        UI(Sub()
               K(Of RadioButton)("RB_PZ").Checked = True
               ' A date typed into the search box narrows the list to the one document of that
               ' day.
               K(Of TextBox)("TextBox_Szukaj").Text = "2025-06-20"
               _Forma.Button_Szukaj.PerformClick()
           End Sub)
        Assert.Equal({"PZ/2/2025"}, Kolumna(_Forma.DGV_Dok, "DGV_Dokument"))
    End Sub

    Private Sub Wybierz_Dokument(ByVal nr As Integer)
        UI(Sub()
               ' The quantity source is chosen first, and selecting a row then loads that
               ' document's items into DGV_Elem.
               K(Of RadioButton)("RB_Ilosc_Z_Dok").Checked = True
               _Forma.DGV_Dok.Rows(nr).Selected = True
           End Sub)
    End Sub

    <Fact>
    Public Sub Pozycje_dokumentu_z_cenami_i_iloscia_etykiet()
        Start()
        Wybierz_Dokument(0)
        Dim s As DataGridView = _Forma.DGV_Elem
        Assert.Equal({"MLEKO", "SOK"}, Kolumna(s, "DGV_Elem_Kod"))
        Assert.Equal({"NABIAŁ", "NAPOJE"}, Kolumna(s, "DGV_Elem_Grupa"))
        Assert.Equal({3.49, 6.15}, s.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells("DGV_Elem_CBrutto").Value)))
        Assert.Equal({3.32, 5.0}, s.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells("DGV_Elem_CNetto").Value)))
        Assert.Equal({2.8, 4.0}, s.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells("DGV_Elem_Cena2").Value)))
        ' With quantities taken from the document the label counts are 2 and 3. After switching to
        ' manual quantities, each row of the next document starts at 0.
        Assert.Equal({"2", "3"}, Kolumna(s, "DGV_Elem_Etykiet"))
        UI(Sub() K(Of RadioButton)("RB_Ilosc_Z_Reka").Checked = True)
        UI(Sub() _Forma.DGV_Dok.Rows(1).Selected = True)
        Assert.Equal({"0"}, Kolumna(s, "DGV_Elem_Etykiet"))
    End Sub

    <Fact>
    Public Sub Kod_EAN_z_atrybutu()
        ' With the EAN taken from an attribute, only the item that has the attribute stays,
        ' showing the attribute's value as its EAN.
        Rejestr_Zapisz("Kod EAN z atrybutu", "Tak")
        Start()
        Wybierz_Dokument(0)
        Assert.Equal({"MLEKO"}, Kolumna(_Forma.DGV_Elem, "DGV_Elem_Kod"))
        Assert.Equal({"2000000000015"}, Kolumna(_Forma.DGV_Elem, "DGV_Elem_EAN"))
    End Sub

    <Fact>
    Public Sub Cennik_ze_stanem_magazynu()
        Start()
        UI(Sub()
               K(Of RadioButton)("RB_Cennik").Checked = True
               ' For the price list with quantities from stock, items without stock get 0 labels,
               ' and printing is still enabled.
               K(Of RadioButton)("RB_Ilosc_Dost").Checked = True
           End Sub)
        Dim s As DataGridView = _Forma.DGV_Elem
        Assert.Equal({"MLEKO", "SER", "SOK", "WODA"}, Kolumna(s, "DGV_Elem_Kod"))
        Assert.Equal({"7", "0", "4", "0"}, Kolumna(s, "DGV_Elem_Etykiet"))
        Assert.True(_Forma.Button_Drukuj.Enabled)
    End Sub

    <Fact>
    Public Sub Filtr_pozycji_i_jego_kasowanie()
        Start()
        Wybierz_Dokument(0)
        UI(Sub()
               ' Beginning and ending an edit on the label cell counts as an edit and enables the
               ' filter button.
               _Forma.DGV_Elem.CurrentCell = _Forma.DGV_Elem.Rows(0).Cells("DGV_Elem_Etykiet")
               _Forma.DGV_Elem.BeginEdit(False)
               _Forma.DGV_Elem.EndEdit()
           End Sub)
        Assert.True(_Forma.Button_Filtruj.Enabled)
        UI(Sub()
               ' Filtering by part of a product name leaves only SOK. Clearing the filter restores
               ' both rows.
               K(Of TextBox)("TextBox_SzukajElem").Text = "jabłk"
               _Forma.Button_Filtruj.PerformClick()
           End Sub)
        Assert.Equal({"SOK"}, Kolumna(_Forma.DGV_Elem, "DGV_Elem_Kod"))
        UI(Sub() _Forma.Button_FiltrujKasuj.PerformClick())
        Assert.Equal(2, _Forma.DGV_Elem.Rows.Count)
    End Sub

    <Fact>
    Public Sub Wydruk_dokumentu_z_tagami_w_demo()
        Start()
        Wybierz_Dokument(0)
        UI(Sub() _Forma.Button_Drukuj.PerformClick())
        Dim _Wydruk As String = Drukarka()
        ' Splitting on "^XA" gives one piece before the first label plus one per label, so pieces
        ' minus one is the label count, here 2. Piece 1 is the first label.
        Dim _Etykieta As String = "^XA" & _Wydruk.Split({"^XA"}, StringSplitOptions.None)(1)
        Assert.Equal(2, _Wydruk.Split({"^XA"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("^FDMleko UHT^FS", _Etykieta)
        Assert.Contains("^FD   3,2%^FS", _Etykieta)
        Assert.Contains("^FDkarton 1l^FS", _Etykieta)
        Assert.Contains("^FDMleko laciate^FS", _Etykieta)
        ' The price 3.49 is printed in two fields, "3." and "49 zl", at separate positions.
        Assert.Contains("^FD3.^FS^FO120,150^A0N,30,30^FD49 zl^FS", _Etykieta)
        ' Replacing "." with "," keeps the check independent of the decimal separator in use.
        Assert.Contains("netto 3,32 zl, cennik 2,80 zl", _Etykieta.Replace(".", ","))
        Assert.Contains("^FDMLEKO kat. KAT-1^FS", _Etykieta)
        Assert.Contains("^FDPZ/1/2025 ", _Etykieta)
        Assert.Contains("ODBIORCA Sklep Zolw sp. z o.o.^FS", _Etykieta)
        Assert.Contains("^FDODBIORCA^FS", _Etykieta)
        Assert.Contains("^FD5900000000011^FS", _Etykieta)
        ' Both labels are for the first item; the second item of the document is not printed in
        ' this run.
        Assert.DoesNotContain("SOK", _Wydruk)
        ' A query that returns no row leaves the tag's place empty, and the labels still print.
        File.Delete(Rejestr_Odczytaj("Ścieżka do drukarki"))
        Rejestr_Zapisz("Zapytanie SQL 1 (@@sql1@@)", "select Knt_Nazwa1 from CDN.Kontrahenci where Knt_Kod = 'MLYN'")
        Wybierz_Dokument(0)
        UI(Sub() _Forma.Button_Drukuj.PerformClick())
        _Wydruk = Drukarka()
        Assert.Equal(2, _Wydruk.Split({"^XA"}, StringSplitOptions.None).Length - 1)
        ' The query returns no row, so its field on the label is printed empty.
        Assert.Contains("^FO20,280^A0N,20,20^FD^FS", _Wydruk)
    End Sub

    <Fact>
    Public Sub Ogonki_atrybuty_i_limit_kopii_w_cenniku()
        Rejestr_Zapisz("Czy ogonki", "Tak")
        Directory.CreateDirectory(Path.Combine(Rejestr_Odczytaj("Ścieżka do etykiet"), "Firma1"))
        ' "#" ends each label in this template, so counting "#" counts labels. Missing attributes
        ' should print as empty fields.
        File.WriteAllText(Path.Combine(Rejestr_Odczytaj("Ścieżka do etykiet"), "Firma1", "JK_ZEBRA.txt"), "@@n@@|@@T_ATR_KRAJ_ATR_T@@|@@T_ATR_BRAK_ATR_T@@|@@T_ATR_WAZNOSC_ATR_T@@|@@sww@@ zł#")
        Start()
        UI(Sub()
               K(Of RadioButton)("RB_Cennik").Checked = True
               K(Of RadioButton)("RB_Ilosc_Dost").Checked = True
               _Forma.Button_Drukuj.PerformClick()
           End Sub)
        Dim _Wydruk As String = Drukarka()
        ' The stock quantities 7 and 4 add up to 11, but only 5 labels are printed, so the copies
        ' are capped.
        Assert.Equal(5, _Wydruk.Split("#"c).Length - 1)
        Assert.StartsWith("Mleko UHT|Polska||2020-01-09|10.51 z’#", _Wydruk)
    End Sub

    <Fact>
    Public Sub Zawijanie_srodkowanie_nazwy_i_podzial_ceny()
        Directory.CreateDirectory(Path.Combine(Rejestr_Odczytaj("Ścieżka do etykiet"), "Firma1"))
        ' The name is spread over the tags n, n2 and n3. Each price is split into a whole part and
        ' a fraction part, which the template puts back together.
        File.WriteAllText(Path.Combine(Rejestr_Odczytaj("Ścieżka do etykiet"), "Firma1", "JK_ZEBRA.txt"), "@@n@@|@@n2@@|@@n3@@|@@cb@@@@gb@@|@@cn@@@@gn@@|@@cd@@|@@gd@@#")
        Start()
        Wybierz_Dokument(1)
        UI(Sub() _Forma.Button_Drukuj.PerformClick())
        ' With 10 characters per line, the name wraps into three lines, and shorter lines get
        ' leading spaces. The gross and net parts joined give 1.15 and 1.10, while the third price
        ' shows its parts apart as "6." and "10".
        Assert.Equal("Ser zolty|  Gouda| plastry|1.15|1.10|6.|10#", Drukarka())
    End Sub

    <Fact>
    Public Sub Za_dlugi_wyraz_i_brak_wzoru()
        ' With a 5-character limit, "karton" (6 letters) cannot fit, so the print stops with a
        ' message and writes nothing.
        Rejestr_Zapisz("Ile znaków w lini", "5")
        Start()
        Wybierz_Dokument(0)
        UI(Sub() _Forma.Button_Drukuj.PerformClick())
        Assert.Contains("wyraz (karton) jest dłuższy niż dopuszczalne 5 znaków", Komunikaty.Last)
        Assert.Equal("", Drukarka())
        Wybierz_Dokument(0)
        UI(Sub()
               ' With no template selected, printing only shows the missing-template message.
               K(Of ComboBox)("ComboBox_Etykieta").SelectedIndex = -1
               _Forma.Button_Drukuj.PerformClick()
           End Sub)
        Assert.Contains("Brak wzoru etykiety!", Komunikaty.Last)
        ' A label file that can't be written ends that row's print with its error.
        Dim _Plik As String = Path.Combine(Path.GetTempPath, "etykieta.txt")
        File.Delete(_Plik)
        ' A directory at the label file's path makes writing that file fail.
        Directory.CreateDirectory(_Plik)
        Rejestr_Zapisz("Ile znaków w lini", "10")
        Try
            Wybierz_Dokument(0)
            UI(Sub() K(Of ComboBox)("ComboBox_Etykieta").SelectedIndex = 0)
            ' The print runs through Task.Run with a 60-second limit, so a hang fails the test
            ' instead of blocking it. The UI work itself still runs on the UI thread.
            Assert.True(Threading.Tasks.Task.Run(Sub() UI(Sub() _Forma.Button_Drukuj.PerformClick())).Wait(60000))
        Finally
            ' The directory is removed even when the test fails, so the temp path is usable again.
            Directory.Delete(_Plik)
        End Try
        Assert.Contains("etykieta.txt", Komunikaty.Last)
        ' After the failure, the status label is hidden.
        Assert.False(_Forma.TSL_Status.Visible)
    End Sub

    <Fact>
    Public Sub Zla_liczba_parametrow_wiersza_polecen()
        Start()
        ' Started inside the test process, the form reports a wrong number of command-line
        ' parameters in a message.
        Assert.Contains(Komunikaty, Function(k) k.Contains("Błędna ilość parametrów wejściowych!"))
    End Sub

    ''' <summary>Starts JKZEBRA.exe with these arguments and the tests' settings copied to its own key.</summary>
    Private Function Program(ByVal argumenty As String) As Process
        ' The program's key is deleted first, so it holds only the values copied from the
        ' library's key.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\JK\JKZEBRA", False)
        Using _Ja = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\JK\JKBibliotekax35"), _Program = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\JK\JKZEBRA")
            For Each n As String In _Ja.GetValueNames
                _Program.SetValue(n, _Ja.GetValue(n))
            Next
        End Using
        Dim _Exe As String = Path.Combine(Path.GetDirectoryName(GetType(Form_Zebra).Assembly.Location), "JKZEBRA.exe")
        ' The executable runs under the mono runtime with the arguments after its quoted path.
        ' UseShellExecute False starts it directly, so the process can be awaited and killed.
        Return Process.Start(New ProcessStartInfo("mono", """" & _Exe & """ " & argumenty) With {.UseShellExecute = False})
    End Function

    <Fact>
    Public Sub Wiersz_polecen_drukuje_dokument_i_konczy()
        ' The three arguments are the company acronym, the template file and a third value. The
        ' process must print and exit by itself.
        Dim _Proces As Process = Program("Firma1 JK_ZEBRA.txt 1")
        Assert.True(_Proces.WaitForExit(60000))
        Dim _Wydruk As String = Drukarka()
        Assert.Equal(2, _Wydruk.Split({"^XA"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("^FDPZ/1/2025 ", _Wydruk)
    End Sub

    <Fact>
    Public Sub Zmiana_firmy_laczy_z_jej_baza()
        Konfiguracja("CDN_Firma2")
        Start()
        ' The settings name CDN_Firma2, yet after start both the saved base and the open
        ' connection are CDN_Firma1.
        Assert.Equal("CDN_Firma1", Rejestr_Odczytaj("Serwer_Baza"))
        Assert.Equal("CDN_Firma1", Connection_Baza.Database)
        Assert.Equal("JK_ZEBRA.txt", K(Of ComboBox)("ComboBox_Etykieta").Text)
        UI(Sub()
               K(Of RadioButton)("RB_Cennik").Checked = True
               K(Of RadioButton)("RB_Ilosc_Dost").Checked = True
           End Sub)
        Assert.Equal({"7", "0", "4", "0"}, Kolumna(_Forma.DGV_Elem, "DGV_Elem_Etykiet"))
        ' The form is disposed and started again: the second start must find the template without
        ' any "Brak w" message.
        Dispose()
        Komunikaty.Clear()
        Start()
        Assert.Equal("JK_ZEBRA.txt", K(Of ComboBox)("ComboBox_Etykieta").Text)
        Assert.DoesNotContain(Komunikaty, Function(k) k.Contains("Brak w"))
    End Sub

    <Fact>
    Public Sub Sortowanie_zostaje_po_odswiezeniu()
        Start()
        UI(Sub()
               ' The descending sort is saved under "Sortowanie_kolumna1" and applied again to the
               ' refreshed list.
               _Forma.DGV_Dok.Sort(_Forma.DGV_Dok.Columns("DGV_Dokument"), ComponentModel.ListSortDirection.Descending)
               _Forma.Button_Odswiez.PerformClick()
           End Sub)
        Assert.Equal("Descending", Rejestr_Odczytaj("Sortowanie_kolumna1"))
        Assert.Equal({"PZ/2/2025", "PZ/1/2025"}, Kolumna(_Forma.DGV_Dok, "DGV_Dokument"))
    End Sub

    <Fact>
    Public Sub Przycisk_konfiguracji_otwiera_ustawienia()
        Start()
        Dim _Otwarty As Boolean = False
        Dialog = Function(f)
                     ' This records whether the modal dialog opened is the settings form, then
                     ' closes it without saving.
                     _Otwarty = TypeOf f Is Form_Log_Serwer
                     f.Close()
                     Return True
                 End Function
        UI(Sub() _Forma.TSB_Konfiguracja.PerformClick())
        Assert.True(_Otwarty)
        ' After the settings dialog is closed, the program asks in a message for the application
        ' to be restarted.
        Assert.Contains("uruchom ponownie aplikację", Komunikaty.Last)
    End Sub

End Class
