' Connects the form to the database of the company picked, lists the label template files for that
' company, and switches which documents and items the two grids show. Choosing a company runs
' Pom__Load, which calls polaczenie first, then reads the template folder named after __OPT_Baza,
' sets the title and reloads the document grid. The other handlers set the shared pom_typ_dok code
' or change the filter controls, then call Odswiez_DGV_Dok and Odswiez_DGV_Elem. The _Load flag
' blocks the company handler from running again while a load is under way.
Imports JK_Bibliotekax_3_5
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.Module_JK_Licencja
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.Module_JK_Update
Imports JK_Bibliotekax_3_5.Form_Komunikat_Module

Partial Public Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    '«««««««««««««


    Private Sub RB_FZ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_FZ.CheckedChanged
        ' The Checked test means only the button being selected reloads the grid; the button being
        ' cleared raises this same event.
        If RB_FZ.Checked Then
            pom_typ_dok = 301
            Odswiez_DGV_Dok()
        End If
    End Sub
    Private Sub RB_PA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_PA.CheckedChanged
        If RB_PA.Checked Then
            pom_typ_dok = 305
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub ComboBox_Firma_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Firma.SelectedIndexChanged

        ' While Pom__Load holds _Load, a selection change made during loading does not start a
        ' second load.
        If _Load Then Exit Sub

        sprawdz_foldery()

        Pom__Load()

    End Sub

    Private Sub Pom__Load()

        _Load = True

        DGV_Dok.AutoGenerateColumns = False
        DGV_Elem.AutoGenerateColumns = False

        '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»

        ' Connects first, so the templates listed are those of the company chosen. A failed
        ' connection ends the guard before its error goes on to the caller.
        Try
            polaczenie()
        Catch
            _Load = False
            Throw
        End Try

        ComboBox_Etykieta.Items.Clear()
        Try
            Dim Tablica() As String
            ' A backslash goes between the folder and __OPT_Baza unless InStrRev finds the last
            ' one at position 1: "C:\Etykiety" gives "C:\Etykiety\" & __OPT_Baza. A missing folder
            ' throws here, and the catch below reports it.
            Tablica = System.IO.Directory.GetFiles(Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString & IIf(InStrRev(Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString, "\") <> 1, "\", "") & __OPT_Baza, "*.txt")

            Dim Pom As Integer = 0

            For Each Element As String In Tablica

                Pom = Pom + 1

                ' And binds tighter than Or. With _Licencja_WersjaNr = 2 and five files, only the
                ' first two are listed. With 0, only the first file is listed.
                If Pom <= _Licencja_WersjaNr Or _
                Pom = 1 And _Licencja_WersjaNr = 0 Then

                    ' The file name with its extension: "C:\a\x.txt" gives "x.txt".
                    ComboBox_Etykieta.Items.Add(IO.Path.GetFileName(Element))

                End If

            Next

        Catch ex As Exception

            ' After this message the list stays empty, so the no-templates message below also
            ' shows.
            JK_Komunikat(_Tlo.Szare, _Ikona.Forbidden, "Błąd", "Brak wymaganego katalogu!||" & Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString & IIf(InStrRev(Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString, "\") <> 1, "\", "") & __OPT_Baza & "||Drukowanie nie będzie możliwe!", "", _Button_Ikona.Brak, "", _Button_Ikona.OK, True)

        End Try
        ' The first template is selected by default. An empty list means nothing can be printed.
        If ComboBox_Etykieta.Items.Count > 0 Then
            ComboBox_Etykieta.SelectedIndex = 0
        Else
            JK_Komunikat(_Tlo.Szare, _Ikona.Forbidden, "Błąd", "Brak wzorów etykiety!||Drukowanie nie będzie możliwe!", "", _Button_Ikona.Brak, "", _Button_Ikona.OK, True)

        End If
        '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»

        '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
        demo = _Czy_Wersja_Demo

        ' The value stored is the current time joined with 12345 and passed twice through JK_Kr.
        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)


        Text = "SOLLAZO Zebra " _
      & "[" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]" & _
       IIf(demo, "  wersja demo", "")

        ' The flag is cleared before the grid refresh so that later company changes are handled
        ' again.
        _Load = False


        Odswiez_DGV_Dok()
    End Sub
    Private Sub polaczenie()

        ' A blank company leaves the current connection and __OPT_Baza unchanged.
        If ComboBox_Firma.Text.Trim = "" Then
            Exit Sub
        End If

        ' Drops the first four characters of SelectedValue and keeps the text up to the first
        ' comma: "abcdCDN_X,rest" becomes "CDN_X,rest", then "CDN_X". With no comma, InStr returns
        ' 0 and the length -1 makes Mid throw.
        _Serwer_Baza = Mid(ComboBox_Firma.SelectedValue, 5)

        _Serwer_Baza = Mid(_Serwer_Baza, 1, InStr(_Serwer_Baza, ",") - 1)


        ' It reconnects only when the database differs from the one saved in the registry, so
        ' picking the saved database again changes nothing.
        If Rejestr_Odczytaj("Serwer_Baza", False).ToString.Trim <> _Serwer_Baza Then

            Rejestr_Zapisz("Serwer_Baza", _Serwer_Baza, False)

            ' Removes "CDN_" from the name: "CDN_X" gives "X". This value names the template
            ' subfolder in Pom__Load.
            __OPT_Baza = Replace(_Serwer_Baza, "CDN_", "")
            Rejestr_Zapisz("Serwer_Baza_Akronim", __OPT_Baza, False)
            '--------------------------------------------------------------------
            Dim Connection_String As String
            '======================================================================
            Connection_String = "Data Source=" & _Serwer & ";" & _
                                "Initial Catalog=" & _Serwer_Baza & ";" & _
                                IIf(_Serwer_Integrated_Security, "Integrated Security=True", _
                                "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
            '======================================================================
            If Not IsNothing(Connection_Baza) Then Connection_Baza.Close()
            ' The old connection is closed first, so only one connection at a time is held in
            ' Connection_Baza.
            Connection_Baza = New Data.SqlClient.SqlConnection(Connection_String)
            ' An open failure leaves the new name already saved in the registry, and the exception
            ' goes to Pom__Load.
            Connection_Baza.Open()
            '======================================================================
            Tabela_WykonajPolecenie_Baza_Command = New SqlClient.SqlCommand()
            ' The shared command must point at the new connection before the calls below run.
            Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
            Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15 'czas w sekundach
            Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

            Funkcje_SQL()

            JK_Licencja(True, False)

            ' The version check runs only when both flags are set.
            If _Czy_Jest_SQL Then
                If _Sprawdzac_Wersje Then

                    Tabela_CDN_JK_Nakladki()

                    Sprawdz_Wersje()
                End If

            End If
            ' This runs on every reconnect, whatever the flags above are.
            JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)

        End If
    End Sub


    Private Sub DGV_Dok_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Dok.CellContentClick

    End Sub

    Private Sub DGV_Dok_Sorted(sender As System.Object, e As System.EventArgs) Handles DGV_Dok.Sorted

        ' SortedColumn is read without a null check. It is set when this event follows a sort.
        Rejestr_Zapisz("Sortowanie_kolumna", DGV_Dok.SortedColumn.Name, False)
        Rejestr_Zapisz("Sortowanie_kolumna1", DGV_Dok.SortOrder, False)

    End Sub

    Private Sub RB_BO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_BO.CheckedChanged
        If RB_BO.Checked Then
            pom_typ_dok = 310
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_Cennik_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Cennik.CheckedChanged
        If RB_Cennik.Checked Then
            ' Price-list mode hides the document panel and the quantity column, and sets
            ' pom_typ_dok to -1.
            SplitContainer1.Panel1Collapsed = True
            RB_Ilosc_Z_Dok.Enabled = False
            RB_Ilosc_Z_Reka.Enabled = True
            ComboBox_Magazyn.Enabled = True
            RB_Ilosc_Dost.Enabled = True

            RB_Ilosc_Z_Reka.Checked = True

            pom_typ_dok = -1

            DGV_Elem_Ilosc.Visible = False
            Refresh()

            ' Since pom_typ_dok was just set to -1, the Or makes printing always enabled in this
            ' branch.
            Button_Drukuj.Enabled = DGV_Dok.SelectedRows.Count > 0 Or pom_typ_dok < 0

        Else
            ' Leaving price-list mode turns the stock options off again, but pom_typ_dok keeps -1
            ' until a document-type button is checked.
            RB_Ilosc_Z_Dok.Enabled = True
            RB_Ilosc_Z_Reka.Enabled = True
            ComboBox_Magazyn.Enabled = False
            RB_Ilosc_Dost.Enabled = False

            RB_Ilosc_Z_Reka.Checked = True

            SplitContainer1.Panel1Collapsed = False

            DGV_Elem_Ilosc.Visible = True
            Refresh()
        End If
        ' Both grids are reloaded in either branch, so the visible data matches the new mode.
        Odswiez_DGV_Dok()
        Odswiez_DGV_Elem()
    End Sub

    Private Sub Button_Filtruj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Filtruj.Click
        Odswiez_DGV_Elem()
    End Sub

    Private Sub Button_FiltrujKasuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_FiltrujKasuj.Click
        ' Clearing the search text before refreshing shows the items without a filter.
        TextBox_SzukajElem.Text = ""
        Odswiez_DGV_Elem()
    End Sub

    Private Sub DGV_Elem_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGV_Elem.CellBeginEdit
        JK_CellBeginEdit(Me, sender, e)
    End Sub

    Private Sub DGV_Elem_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Elem.CellContentClick

    End Sub

    Private Sub DGV_Elem_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Elem.CellEndEdit
        JK_CellEndEdit(Me, DGV_Elem, sender, e)
    End Sub

    Private Sub DGV_Elem_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Elem.CellValueChanged
        JK_CellValueChanged(Me, DGV_Elem, sender, e)
    End Sub

    Private Sub DGV_Elem_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles DGV_Elem.Scroll

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The timer turns itself off on its first tick, so the handler does anything at most once
        ' per start.
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Adds _Dodaj after (_Czy_Na_Koncu True) or before a non-blank value: ("ABC", ", ", True)
    ''' gives "ABC, ". A blank or whitespace value comes back unchanged, with nothing added. A
    ''' Nothing value fails at Trim.
    ''' </summary>
    Function JK_Czy_Puste(_Sprawd As String, _Dodaj As String, _Czy_Na_Koncu As Boolean) As String
        If _Sprawd.Trim <> "" Then
            If _Czy_Na_Koncu Then
                JK_Czy_Puste = _Sprawd & _Dodaj
            Else
                JK_Czy_Puste = _Dodaj & _Sprawd
            End If
        Else
            JK_Czy_Puste = _Sprawd
        End If
    End Function

    Private Sub RB_PWP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_PWP.CheckedChanged
        If RB_PWP.Checked Then
            pom_typ_dok = 317
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_RWS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_RWS.CheckedChanged
        If RB_RWS.Checked Then
            pom_typ_dok = 318
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_Ilosc_Dost_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Ilosc_Dost.CheckedChanged
        ' The magazine and stock options are enabled only in price-list mode, so changes made
        ' outside it are ignored.
        If RB_Cennik.Checked Then
            Odswiez_DGV_Dok()
            Odswiez_DGV_Elem()
        End If
    End Sub

    Private Sub ComboBox_Magazyn_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Magazyn.SelectedIndexChanged
        If RB_Cennik.Checked Then
            Odswiez_DGV_Dok()
            Odswiez_DGV_Elem()
        End If

    End Sub

    Private Sub RB_Ilosc_Z_Reka_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Ilosc_Z_Reka.CheckedChanged
    End Sub

    Private Sub RB_RO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_RO.CheckedChanged
        If RB_RO.Checked Then
            pom_typ_dok = 308
            Odswiez_DGV_Dok()
        End If
    End Sub
End Class
