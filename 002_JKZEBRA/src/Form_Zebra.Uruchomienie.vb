' Main form of a label-printing tool that reads company databases, warehouses and documents over
' SQL and prints labels for document items. The constructor registers the extra configuration
' parameters, opens the connection and creates the SQL stock function if it is missing. The Load
' handler then fills the combo boxes and prepares the label folder. When started with three
' arguments, it prints one document and exits. The cell handlers enable the filter buttons while
' row 0 of a grid, used as the filter row, or the item search box holds text.
Imports JK_Bibliotekax_3_5
Imports JK_Bibliotekax_3_5.JK_Rejestry

Partial Public Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    ''' <summary>
    ''' Document type used to list documents, read by the refresh and print code; 307 is also the
    ''' type set by the RB_PZ option, and a command-line run replaces it with the found document's
    ''' type.
    ''' </summary>
    Private pom_typ_dok As Integer = 307
    Private _Load As Boolean = True

    Sub JK_CellBeginEdit(ByVal _form As Object, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        ' Only an edit in row 0 turns the filters on; edits in data rows leave the buttons as they
        ' are.
        If e.RowIndex = 0 Then
            Button_FiltrujKasuj.Enabled = True
            Button_Filtruj.Enabled = True
        End If

    End Sub

    Sub JK_CellValueChanged(ByVal _form As Object, ByVal _DGV As DataGridView, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' For a changed data row, the buttons follow that column's value in row 0; they are turned
        ' off only when row 0 is empty there and the item search box is also empty, so either
        ' source of filter text keeps them on.
        If _DGV.Rows.Count > 0 Then
            ' sprawdza czy dop
            If e.RowIndex > 0 Then
                If Not IsNothing(_DGV.Rows(0).Cells(e.ColumnIndex).Value) Then
                    If _DGV.Rows(0).Cells(e.ColumnIndex).Value.ToString.Trim <> "" Then
                        Button_FiltrujKasuj.Enabled = True
                        Button_Filtruj.Enabled = True
                    Else
                        If TextBox_SzukajElem.Text.Trim = "" Then
                            Button_FiltrujKasuj.Enabled = False
                            Button_Filtruj.Enabled = False
                        End If
                    End If
                Else
                    If TextBox_SzukajElem.Text.Trim = "" Then
                        Button_FiltrujKasuj.Enabled = False
                        Button_Filtruj.Enabled = False
                    End If
                End If
            End If
        End If

    End Sub

    Sub JK_CellEndEdit(ByVal _form As Object, ByVal _DGV As DataGridView, ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' JK_Nothing gives "" for a missing value, so a null and an empty filter cell are treated
        ' alike.
        If JK_Nothing(_DGV.Rows(0).Cells(e.ColumnIndex).Value, "").ToString.Trim <> "" Then
            Button_FiltrujKasuj.Enabled = True
            Button_Filtruj.Enabled = True
        Else
            If TextBox_SzukajElem.Text.Trim = "" Then
                Button_FiltrujKasuj.Enabled = False
                Button_Filtruj.Enabled = False
            End If
        End If

    End Sub

    Private Sub Form_Zebra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        JK_Status_Bar.Visible = True

        demo = _Czy_Wersja_Demo

        ' The row limit comes from the licence number: 0 gives " top (1) ", 3 gives " top (3) ",
        ' and a negative number gives no limit, so all active databases are listed by name.
        Dim pom_tabela As DataTable = Tabela_Select(IIf(_Licencja_WersjaNr = 0, " top (1) ", _
                                                        IIf(_Licencja_WersjaNr > 0, " top (" & _Licencja_WersjaNr & ") ", "")) _
                                                        & " Baz_Nazwa, Baz_Dostep, Baz_BazID", "CDN.Bazy", "Baz_Nieaktywna = 0", "Baz_Nazwa")

        ComboBox_Firma.DisplayMember = "Baz_Nazwa"
        ComboBox_Firma.ValueMember = "Baz_Dostep"
        ComboBox_Firma.DataSource = pom_tabela

        ' Selects the company saved in the registry, with the "CDN_" prefix removed so it matches
        ' the listed names.
        ComboBox_Firma.Text = Replace(Rejestr_Odczytaj("Serwer_Baza").ToString.Trim, "CDN_", "")

        ' Must run after the company is selected, because the label subfolder is named after
        ' ComboBox_Firma.Text.
        sprawdz_foldery()


        ' Replaces the default of 5 with the configured delay; the registry value is converted to
        ' Integer on assignment.
        pom_czekaj = Rejestr_Odczytaj("Czekaj między etykietami (w milisekundach)")
        pom_sciezka_zebra = Rejestr_Odczytaj("Ścieżka do drukarki").ToString.Trim

        Pom__Load()

        Dim ARGS As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs

        If ARGS.Count > 0 Then
            ' Expected arguments: company name, label name and document ID; any other count only
            ' shows a warning, and the form stays open for normal use.
            If ARGS.Count = 3 Then
                ComboBox_Firma.Text = ARGS(0).Trim ' _Baza m.in.
                ComboBox_Etykieta.Text = ARGS(1)
                Dim tabela_pom1 As DataTable
                Dim pom_trnid As Long = 0
                ' An ID that cannot be parsed stays 0, so the lookup then finds no document and
                ' the warning below is shown.
                Long.TryParse(ARGS(2).Trim, pom_trnid)
                tabela_pom1 = Tabela_Select("trn_numerpelny, TrN_TypDokumentu, TrN_DataDok", "cdn.tranag", "trn_trnid = " & pom_trnid, "", False)
                If tabela_pom1.Rows.Count <> 0 Then
                    pom_typ_dok = tabela_pom1.Rows(0)("TrN_TypDokumentu")
                    TextBox_Szukaj.Text = tabela_pom1.Rows(0)("trn_numerpelny")
                    Odswiez_DGV_Dok()
                    DGV_Dok.Rows(0).Selected = True
                    ' Setting the other option first and then RB_Ilosc_Z_Dok leaves quantities
                    ' taken from the document and makes its change handler reload the items.
                    RB_Ilosc_Z_Reka.Checked = True
                    RB_Ilosc_Z_Dok.Checked = True
                    ' The labels are printed with no user action, and End closes the application
                    ' right after printing.
                    Button_Drukuj.PerformClick()
                    End
                Else
                    JK_Komunikat(_Tlo.Tło_biały, _Ikona.Warning, "Błąd", "||" & _
                                 "Brak dokumentu o ID = " & ARGS(2), "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
                End If
            Else
                JK_Komunikat(_Tlo.Tło_biały, _Ikona.Warning, "Błąd", "||" & _
                             "Błędna ilość parametrów wejściowych!", "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
            End If
        End If

        Dim tabela As DataTable

        tabela = Tabela_Select("Mag_MagId, Mag_Symbol", "cdn.Magazyny", "Mag_NieAktywny <> 1", "Mag_Symbol")

        ComboBox_Magazyn.DataSource = tabela
        ComboBox_Magazyn.DisplayMember = "Mag_Symbol"
        ComboBox_Magazyn.ValueMember = "Mag_MagId"

        ' Single quotes are doubled so that the configured price name stays inside the SQL string
        ' literal.
        tabela = Tabela_Select("*", "cdn.defceny", " DfC_Nazwa = '" & Replace(Rejestr_Odczytaj("Cena do wydruku").ToString.Trim, "'", "''") & "'")

        If tabela.Rows.Count = 0 Then
            JK_Komunikat(_Tlo.Tło_biały, _Ikona.Warning, "Błąd", "||" & _
                         "Brak ceny: " & Rejestr_Odczytaj("Cena do wydruku").ToString.Trim & "|" & _
                         "Popraw konfigurację aplikacji!", "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
        End If

        ' Calls the timer handler once now, so the licence check runs as soon as loading is done.
        Timer1_Tick(sender, e) ' WYMUSZENIE SPRAWDZANIA LICENCJI PO CALOSCI


    End Sub

    Private pom_czekaj As Integer = 5
    Private pom_sciezka_zebra As String = ""

    ''' <summary>
    ''' Creates the label folder and its per-company subfolder if they are missing. If the subfolder
    ''' has no .txt templates, it copies the default template from the program folder.
    ''' </summary>
    Private Sub sprawdz_foldery()

        If Not System.IO.Directory.Exists(JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, "\")) Then
            System.IO.Directory.CreateDirectory(JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, "\"))
        End If

        If Not System.IO.Directory.Exists(JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, "\") & ComboBox_Firma.Text.Trim) Then
            System.IO.Directory.CreateDirectory(JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, "\") & ComboBox_Firma.Text.Trim)
        End If

        Dim pliki() As String = System.IO.Directory.GetFiles(JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, _
                                                                            "\") & ComboBox_Firma.Text.Trim, "*.txt")

        If pliki.Length = 0 Then
            Try
                ' Only "ZEBRA" in any case selects the Zebra template; any other printer type
                ' copies the Datamax one.
                If Rejestr_Odczytaj("Typ drukarki <ZEBRA/DATAMAX>").ToString.Trim.ToUpper = "ZEBRA" Then
                    FileCopy(JK_LastChar(My.Application.Info.DirectoryPath.Trim, "\") & "JK_ZEBRA.txt", _
                                           JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, _
                                                                            "\") & ComboBox_Firma.Text.Trim & "\JK_ZEBRA.txt")
                Else
                    FileCopy(JK_LastChar(My.Application.Info.DirectoryPath.Trim, "\") & "JK_DATAMAX.txt", _
                                           JK_LastChar(Rejestr_Odczytaj("Ścieżka do etykiet").ToString.Trim, _
                                                                            "\") & ComboBox_Firma.Text.Trim & "\JK_DATAMAX.txt")
                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

    Public Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Name and default-value pairs for the extra configuration parameters; the Load code reads
        ' them back with Rejestr_Odczytaj under the same names.
        DGV_Par_Dodatkowe = New System.Collections.ArrayList
        DGV_Par_Dodatkowe.Add(New String() {"Typ drukarki <ZEBRA/DATAMAX>", "ZEBRA"})
        DGV_Par_Dodatkowe.Add(New String() {"Ścieżka do drukarki", "\\localhost\zebra"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy ogonki", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Cena do wydruku", "Detaliczna"})
        DGV_Par_Dodatkowe.Add(New String() {"Cena do wydruku (dodatkowa - z cennika)", "Detaliczna"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod EAN z atrybutu", "Nie"}) ' parametr dodatkowy
        DGV_Par_Dodatkowe.Add(New String() {"Atrybut z kodem EAN", "ATR_EAN"}) ' parametr dodatkowy
        DGV_Par_Dodatkowe.Add(New String() {"Ścieżka do etykiet", "c:\etykiety"})
        DGV_Par_Dodatkowe.Add(New String() {"Ile znaków w lini", "19"})
        DGV_Par_Dodatkowe.Add(New String() {"Czekaj między etykietami (w milisekundach)", "500"})
        DGV_Par_Dodatkowe.Add(New String() {"Zapytanie SQL 1 (@@sql1@@)", "select 1 as expr1"})
        DGV_Par_Dodatkowe.Add(New String() {"Zapytanie SQL 2 (@@sql2@@)", "select 2 as expr2"})
        DGV_Par_Dodatkowe.Add(New String() {"Do ilu miejsc po przecinku zaokrąglać ceny całe", "2"})

        _Wymus_Pobranie_Licencji = True

        Ustal_Connection(Me, True)

        ' Ustal_Connection leaves Tag False when no connection was made, and the application then
        ' ends before any SQL is run.
        If Me.Tag = False Then
            End
        End If

        Funkcje_SQL()

    End Sub

    Sub Funkcje_SQL()

        Dim SQL As String = ""
        Dim pom_tabela As DataTable

        ' Checks for any function kind under this name, so the CREATE below runs only once per
        ' database.
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_MAG_TWR]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')")

        If pom_tabela.Rows.Count = 0 Then
            ' For one product and warehouse, the function returns the stock row with the latest
            ' date not after @Data. With rows dated the 1st and 10th and @Data on the 5th, it
            ' picks the 1st. Available stock is quantity minus reservations. @Data is converted
            ' with style 102, so it must be in yyyy.mm.dd form.
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_MAG_TWR](@Data varchar(50), @MAG_ID int, @Twr_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE  with encryption " & vbNewLine

            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "Return" & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, " & _
    "CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN " & _
    "(SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA " & _
    "FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN " & _
    "CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId " & _
    "WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) " & _
    "GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON " & _
    "OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND " & _
    "OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN " & _
    "CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN " & _
    "CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            SQL = SQL & "WHERE TwI_TwrId=@Twr_ID and Mag_MagId=@MAG_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            Tabela_WykonajPolecenie(SQL)
        End If
    End Sub

    Private Sub RB_PZ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_PZ.CheckedChanged
        ' CheckedChanged also fires when the option is unchecked, so the list is reloaded only
        ' when it becomes checked.
        If RB_PZ.Checked Then
            pom_typ_dok = 307
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_Ilosc_Z_Dok_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_Ilosc_Z_Dok.CheckedChanged
        Odswiez_DGV_Elem()
    End Sub

    Private Sub DGV_Dok_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Dok.SelectionChanged
        Odswiez_DGV_Elem()
        ' Printing needs a selected document unless the document type is negative, in which case
        ' no selection is required.
        Button_Drukuj.Enabled = DGV_Dok.SelectedRows.Count > 0 Or pom_typ_dok < 0
    End Sub

    Private Sub Button_Odswiez_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Odswiez.Click
        Odswiez_DGV_Dok()
    End Sub

End Class
