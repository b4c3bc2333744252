' Prints product labels and fills the two grids that label data is picked from. The radio-button
' handlers set pom_typ_dok and then call Odswiez_DGV_Dok, which lists documents of that type.
' Odswiez_DGV_Elem then lists either the lines of the selected document or, when pom_typ_dok is
' zero or less, products taken directly from the product table, and fills in a label count for
' each row. Both refreshes read settings through the registry helpers and build SQL fragments that
' Tabela_Select runs. Wydruk_Etykiety takes finished label text and copies it to pom_sciezka_zebra
' once for each requested copy, and two helpers replace Polish letters in a string.
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Form_Komunikat_Module
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5

Partial Public Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

#Region "Wydruk Etykiety"
    'Na wejściu ma przygotowany tekst z etykietą dla każdego dodawanego elementu
    Private Sub Wydruk_Etykiety(ByVal _etykieta As String, ByVal _Ile_Razy As Integer)
        ' GetTempPath returns the folder with a trailing separator, so plain concatenation with
        ' the file name gives a valid path.
        Dim _path_file As String = System.IO.Path.GetTempPath()
        Dim _complete As Boolean = False
        Dim fp As System.IO.FileStream
        Dim _bytes As Byte()
        Dim _proba As Integer = 0

        ' Repeats until the temp file is created and written, so a file still held open by an
        ' earlier copy just causes another attempt, 100 ms later. After 50 failed attempts the
        ' error goes on to the caller.
        While _complete = False
            Try
                ' File.Create truncates an existing file, so each call replaces the previous label
                ' instead of adding to it.
                fp = System.IO.File.Create(_path_file & "etykieta.txt")

                ' The True argument only affects the preamble; GetBytes returns just the encoded
                ' text, so the file is written without a byte-order mark.
                _bytes = New System.Text.UTF8Encoding(True).GetBytes(_etykieta)
                fp.Write(_bytes, 0, _bytes.Length)
                fp.Close()

                _complete = True
            Catch ex As Exception
                _proba += 1
                If _proba >= 50 Then Throw
                Threading.Thread.Sleep(100)
            End Try
        End While

        Try

            ' cmd's type command with >> appends the file's bytes to whatever pom_sciezka_zebra
            ' names, so each start adds exactly one copy of the label to the target.
            Dim cmd As New System.Diagnostics.ProcessStartInfo("cmd", "/c   type """ & _path_file & "etykieta.txt"" >> " & pom_sciezka_zebra)
            ' Redirecting standard output requires UseShellExecute to be False, and CreateNoWindow
            ' keeps the console hidden.
            cmd.RedirectStandardOutput = True
            cmd.UseShellExecute = False
            cmd.CreateNoWindow = True

            Dim exe As New System.Diagnostics.Process()

            exe.StartInfo = cmd


            ' The same Process object is started on every pass, and each Start launches a new cmd
            ' instance. Asking for 3 copies therefore produces 3 separate appends, spaced
            ' pom_czekaj milliseconds apart.
            For _i As Integer = 1 To _Ile_Razy
                exe.Start()

                ' Thread.Sleep throws for a negative value other than -1, and the empty Catch
                ' turns that into no pause at all.
                Try
                    Threading.Thread.Sleep(pom_czekaj)
                Catch ex As Exception

                End Try
            Next


            ' ReadToEnd blocks until the most recently started cmd closes its output, which
            ' happens when it exits. If _Ile_Razy is zero or less, no process was started, so this
            ' read throws and the outer Catch absorbs the exception.
            exe.StandardOutput.ReadToEnd()
            exe.Dispose()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Keeps the text up to and including its last space. For example, "ab cd ef" has its last
    ''' space at position 6 and becomes "ab cd ". Text with no space gives InStrRev = 0 and returns
    ''' an empty string.
    ''' </summary>
    Private Function oddaj_spacje(ByVal _tekst As String) As String
        oddaj_spacje = Mid(_tekst, 1, InStrRev(_tekst, " "))
    End Function

#End Region

#Region "Odswiez Tabele Dok i Elem"
    Private Sub Odswiez_DGV_Dok()
        ' Does nothing while _Load is set.
        If _Load Then Exit Sub

        ' Only a positive pom_typ_dok selects a document list; otherwise the grid is emptied.
        If pom_typ_dok > 0 Then
            Dim _where As String = "trn_TypDokumentu=" & pom_typ_dok

            ' The search text is matched against the full document number and against the date
            ' rendered in style 120 (yyyy-mm-dd hh:mi:ss), so a year-month fragment also finds
            ' documents. Quotes are doubled so the text stays inside the SQL literal.
            If TextBox_Szukaj.Text.Trim <> "" Then _where = _where & " and ((trn_numerpelny like '%" & TextBox_Szukaj.Text.Trim.Replace("'", "''") & "%') or (CONVERT(nvarchar(50), TrN_DataDok, 120) like '%" & TextBox_Szukaj.Text.Trim.Replace("'", "''") & "%'))"

            ' The line grid is cleared first because its rows belonged to the previously selected
            ' document.
            DGV_Elem.DataSource = Nothing
            DGV_Elem.ClearSelection()

            DGV_Dok.DataSource = Tabela_Select("trn_trnid, trn_numerpelny, TrN_DataDok", "cdn.tranag", _where, "", False, 0)
            DGV_Dok.ClearSelection()

            ' Restores a saved sort. The column name comes from the registry, and only the exact
            ' value "Descending" in the second key gives a descending order; any other value sorts
            ' ascending.
            If Rejestr_Czy_jest("Sortowanie_kolumna", False) = True Then
                Dim _kolumna As DataGridViewColumn = DGV_Dok.Columns(Rejestr_Odczytaj("Sortowanie_kolumna", False))
                DGV_Dok.Sort(_kolumna, IIf(Rejestr_Odczytaj("Sortowanie_kolumna1", False) = "Descending", System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
            End If

        Else
            DGV_Dok.DataSource = Nothing
            DGV_Dok.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Fills the line grid in one of two modes. With a document type set, it shows the lines of the
    ''' first selected document. Otherwise it shows products from CDN.Towary, capped at 100 when no
    ''' search text is entered. In both modes each row's label count is set afterwards from the
    ''' chosen radio button.
    ''' </summary>
    Private Sub Odswiez_DGV_Elem()
        If pom_typ_dok > 0 Then
            ' With no selected document there are no lines to show, so the grid is emptied.
            If DGV_Dok.SelectedRows.Count > 0 Then
                Dim _kolumny As String = ""
                Dim _from As String = ""
                Dim _where As String = ""
                Dim _order As String = "CDN.TraElem.TrE_Lp"

                ' When the registry flag reads TAK (case and surrounding spaces ignored), the EAN
                ' comes from a product attribute instead of the line's own EAN field.
                If (Rejestr_Odczytaj("Kod EAN z atrybutu", False).ToString.ToUpper.Trim = "TAK") Then
                    ' Net and gross are derived from one stored price. Type 1 is already net;
                    ' otherwise net = gross - gross*rate/(100+rate), so 123 at 23% gives 123 - 23
                    ' = 100. Type 2 is already gross; otherwise gross = price*(1+rate/100), so 100
                    ' becomes 123.
                    _kolumny = "TwG_Kod as Grupa, CDN.TwrAtrybuty.TwA_WartoscTxt AS TrE_TwrEAN, " &
                               "(CASE WHEN TwC_Typ = 1 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc - TwC_Wartosc * TrE_Stawka / (100.0 + TrE_Stawka), 2) END) AS TwC_WartoscN, " &
                               "(CASE WHEN TwC_Typ = 2 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc * (1 + + TrE_Stawka / 100.00), 2) END) AS TwC_WartoscB   , " &
                               "CDN.TraElem.TrE_TrEID,   CDN.TraElem.TrE_TwrNazwa, CDN.TraElem.TrE_TwrKod, CDN.TraElem.TrE_IloscJM, " &
                               "CDN.TraElem.TrE_TwrOpis,TrE_TwrNumerKat"

                    ' In this branch the group join is INNER, so products without a group are left
                    ' out. The other branch uses a LEFT join and keeps them.
                    _from = "CDN.TraElem INNER JOIN CDN.Towary ON CDN.TraElem.TrE_TwrId = CDN.Towary.Twr_TwrId " &
                            "INNER JOIN (SELECT     TwG_Kod, TwG_GIDNumer " &
                            "FROM          CDN.TwrGrupy " &
                            "WHERE      (TwG_GIDTyp = - 16) AND (TwG_GrOTyp = - 16)) AS derivedtbl_1 ON CDN.Towary.Twr_TwGGIDNumer = derivedtbl_1.TwG_GIDNumer " &
                            "LEFT OUTER JOIN CDN.TwrCeny ON CDN.TraElem.TrE_TwrId = CDN.TwrCeny.TwC_TwrID " &
                            "LEFT OUTER JOIN CDN.TwrAtrybuty INNER JOIN CDN.DefAtrybuty ON CDN.TwrAtrybuty.TwA_DeAId = CDN.DefAtrybuty.DeA_DeAId ON CDN.TraElem.TrE_TwrId = CDN.TwrAtrybuty.TwA_TwrId " &
                            "LEFT OUTER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp "

                    ' The price list is matched with LIKE, so the registry value may contain SQL
                    ' wildcards. The attribute code is uppercased before comparison.
                    _where = "(CDN.DefCeny.DfC_Nazwa LIKE '" & Rejestr_Odczytaj("Cena do wydruku", False).ToString.Trim().Replace("'", "''") & "') and TrE_TrNId=" & DGV_Dok.SelectedRows(0).Cells("DGV_DokumentID").Value & " and CDN.DefAtrybuty.DeA_Kod = '" & Rejestr_Odczytaj("Atrybut z kodem EAN", False).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                Else
                    _kolumny = "TwG_Kod as Grupa, (CASE WHEN TwC_Typ = 1 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc - TwC_Wartosc * TrE_Stawka / (100.0 + TrE_Stawka), 2) END) AS TwC_WartoscN, " &
                               "(CASE WHEN TwC_Typ = 2 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc * (1 + + TrE_Stawka / 100.00), 2) END) AS TwC_WartoscB, " &
                               "CDN.TraElem.TrE_TrEID, CDN.TraElem.TrE_TwrEAN, CDN.TraElem.TrE_TwrNazwa, CDN.TraElem.TrE_TwrKod, CDN.TraElem.TrE_IloscJM, " &
                               "CDN.TraElem.TrE_TwrOpis,TrE_TwrNumerKat"

                    _from = "CDN.TraElem INNER JOIN CDN.Towary ON CDN.TraElem.TrE_TwrId = CDN.Towary.Twr_TwrId " &
                           "LEFT OUTER JOIN (SELECT     TwG_Kod, TwG_GIDNumer " &
                           "FROM          CDN.TwrGrupy " &
                           "WHERE      (TwG_GIDTyp = - 16) AND (TwG_GrOTyp = - 16)) AS derivedtbl_1 ON CDN.Towary.Twr_TwGGIDNumer = derivedtbl_1.TwG_GIDNumer " &
                           "LEFT OUTER JOIN CDN.TwrCeny ON CDN.TraElem.TrE_TwrId = CDN.TwrCeny.TwC_TwrID " &
                           "LEFT OUTER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp "

                    _where = "(CDN.DefCeny.DfC_Nazwa LIKE '" & Rejestr_Odczytaj("Cena do wydruku", False).ToString.Trim().Replace("'", "''") & "') and TrE_TrNId=" & DGV_Dok.SelectedRows(0).Cells("DGV_DokumentID").Value
                End If


                ' An optional second price column, cena2, takes the first price found in the price
                ' list named in the registry. The grid header shows that price-list name, or a
                ' "not set" text when the setting is empty.
                If (Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim <> "") Then
                    _kolumny = _kolumny & " , (SELECT top(1) tce.TwC_Wartosc" &
                                          " FROM CDN.DefCeny as dce INNER JOIN CDN.TwrCeny as tce ON dce.DfC_Lp = tce.TwC_TwCNumer" &
                                          " WHERE (tce.TwC_TwrID = tre_twrid) AND (dce.DfC_Nazwa = N'" & Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim.Replace("'", "''") & "')  ) as cena2 "

                    Me.DGV_Elem_Cena2.HeaderText = "C.cennik. " & Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim
                Else
                    Me.DGV_Elem_Cena2.HeaderText = "C.cennik. nie ustawiona"
                End If

                ' A single search term is matched against group, name, EAN and product code,
                ' joined with OR.
                If TextBox_SzukajElem.Text.Trim <> "" Then _where = JK_Czy_Puste(_where, " and ", True) & " (TwG_Kod like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or tre_twrnazwa like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or  tre_twrean like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or  tre_twrkod like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' ) "


                DGV_Elem.DataSource = Tabela_Select(_kolumny, _from, _where, _order, False, 0)

                ' The label count starts at the line quantity when RB_Ilosc_Z_Dok is checked, and
                ' at 0 otherwise.
                If DGV_Elem.RowCount > 0 Then
                    For Each _dr As DataGridViewRow In DGV_Elem.Rows
                        If RB_Ilosc_Z_Dok.Checked Then
                            _dr.Cells("DGV_Elem_Etykiet").Value = _dr.Cells("DGV_Elem_Ilosc").Value
                        Else : _dr.Cells("DGV_Elem_Etykiet").Value = 0
                        End If
                    Next
                End If

            Else
                DGV_Elem.DataSource = Nothing
            End If

        Else
            ' Product mode: rows come from CDN.Towary, with columns aliased to the same names the
            ' document query returns so that the same grid columns bind to them.
            Dim _kolumny As String = ""
            Dim _from As String = ""
            Dim _where As String = ""
            Dim _order As String = "Twr_Kod"


            If RB_Ilosc_Dost.Checked Then
                ' Quantity comes from dbo.JK_Dostepne_MAG_TWR for today's date and the warehouse
                ' selected in ComboBox_Magazyn. A missing result becomes 0.
                _kolumny = "TwG_Kod as Grupa, isnull((select TwI_Dostepne from dbo.JK_Dostepne_MAG_TWR('" & Format(Now, "yyyy-MM-dd") & "', " & ComboBox_Magazyn.SelectedValue & ", Twr_TwrID)),0) as tre_IloscJM, (CASE WHEN TwC_Typ = 1 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc - TwC_Wartosc * Twr_Stawka / (100.0 + Twr_Stawka), 2) END) AS TwC_WartoscN, " &
                               "(CASE WHEN TwC_Typ = 2 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc * (1 +  Twr_Stawka / 100.00), 2) END) AS TwC_WartoscB, " &
                               "Twr_TwrID as TrE_TrEID, Twr_EAN as TrE_TwrEAN, Twr_Nazwa as TrE_TwrNazwa, Twr_Kod as TrE_TwrKod, 0 as TrE_IloscJM, " &
                               "Twr_Opis TrE_TwrOpis, Twr_NumerKat as TrE_TwrNumerKat"

                _from = "CDN.Towary LEFT OUTER JOIN (SELECT     TwG_Kod, TwG_GIDNumer " &
                                                    "FROM          CDN.TwrGrupy WHERE      (TwG_GIDTyp = - 16) AND (TwG_GrOTyp = - 16)) AS derivedtbl_1 ON CDN.Towary.Twr_TwGGIDNumer = derivedtbl_1.TwG_GIDNumer " &
                                    "LEFT OUTER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID " &
                                    "LEFT OUTER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp "

                _where = "(CDN.DefCeny.DfC_Nazwa LIKE '" & Rejestr_Odczytaj("Cena do wydruku", False).ToString.Trim().Replace("'", "''") & "') "
            Else
                _kolumny = "TwG_Kod as Grupa, (CASE WHEN TwC_Typ = 1 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc - TwC_Wartosc * Twr_Stawka / (100.0 + Twr_Stawka), 2) END) AS TwC_WartoscN, " &
                               "(CASE WHEN TwC_Typ = 2 THEN TwC_Wartosc ELSE ROUND(TwC_Wartosc * (1 +  Twr_Stawka / 100.00), 2) END) AS TwC_WartoscB, " &
                               "Twr_TwrID as TrE_TrEID, Twr_EAN as TrE_TwrEAN, Twr_Nazwa as TrE_TwrNazwa, Twr_Kod as TrE_TwrKod, 0 as TrE_IloscJM, " &
                               "Twr_Opis TrE_TwrOpis, Twr_NumerKat as TrE_TwrNumerKat"

                _from = "CDN.Towary LEFT OUTER JOIN (SELECT TwG_Kod, TwG_GIDNumer " &
                                                   "FROM CDN.TwrGrupy WHERE (TwG_GIDTyp = - 16) AND (TwG_GrOTyp = - 16)) AS derivedtbl_1 ON CDN.Towary.Twr_TwGGIDNumer = derivedtbl_1.TwG_GIDNumer " &
                                   "LEFT OUTER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID " &
                                   "LEFT OUTER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp "

                _where = "(CDN.DefCeny.DfC_Nazwa LIKE '" & Rejestr_Odczytaj("Cena do wydruku", False).ToString.Trim().Replace("'", "''") & "') "
            End If

            ' Same optional cena2 column as in document mode, here correlated on Twr_TwrID.
            If (Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim <> "") Then
                _kolumny = _kolumny & " , (SELECT top(1) tce.TwC_Wartosc" &
                                       " FROM CDN.DefCeny as dce INNER JOIN CDN.TwrCeny as tce ON dce.DfC_Lp = tce.TwC_TwCNumer" &
                                       " WHERE (tce.TwC_TwrID = Twr_TwrID) AND (dce.DfC_Nazwa = N'" & Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim.Replace("'", "''") & "')  ) as cena2 "

                Me.DGV_Elem_Cena2.HeaderText = "C.cennik. " & Rejestr_Odczytaj("Cena do wydruku (dodatkowa - z cennika)", False).ToString.Trim
            Else
                Me.DGV_Elem_Cena2.HeaderText = "C.cennik. nie ustawiona"
            End If

            If TextBox_SzukajElem.Text.Trim <> "" Then
                _where = JK_Czy_Puste(_where, " and ", True) & " (TwG_Kod like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or  twr_nazwa like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or  twr_ean like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' or  twr_kod like '%" & TextBox_SzukajElem.Text.Trim.Replace("'", "''") & "%' ) "
            Else
                ' With no search text, " top(100) " is placed ahead of the column list, so the
                ' unfiltered product list stays at 100 rows ordered by Twr_Kod.
                _kolumny = " top(100) " & _kolumny
            End If

            DGV_Elem.DataSource = Tabela_Select(_kolumny, _from, _where, _order, False, 0)

            If DGV_Elem.RowCount > 0 Then
                For Each _dr As DataGridViewRow In DGV_Elem.Rows
                    If RB_Ilosc_Dost.Checked Then
                        ' Available quantity can be negative, so it is clamped to 0 before
                        ' becoming the label count. For example, -4 gives 0 labels and 7 gives 7.
                        _dr.Cells("DGV_Elem_Etykiet").Value = IIf(_dr.Cells("DGV_Elem_Ilosc").Value < 0, 0, _dr.Cells("DGV_Elem_Ilosc").Value)
                    Else : _dr.Cells("DGV_Elem_Etykiet").Value = 0
                    End If
                Next
            End If

        End If

    End Sub

#End Region


#Region "Zamiana Polskich Liter"

    ''' <summary>
    ''' Builds a new string character by character (Mid is 1-based). Each of the 18 Polish diacritic
    ''' letters, upper and lower case, is replaced by a fixed substitute character from this table,
    ''' and every other character is copied unchanged.
    ''' </summary>
    Private Function zmiana_kodowania_win_dos(ByVal _par As String) As String
        Dim _wynik As String = ""
        Dim _char As String

        For _i = 1 To _par.Length
            _char = Mid(_par, _i, 1)
            If _char = "Ą" Then
                _wynik = _wynik & "Ź"
            ElseIf _char = "Ć" Then
                _wynik = _wynik & "•"
            ElseIf _char = "Ę" Then
                _wynik = _wynik & ChrW(&H90)
            ElseIf _char = "Ł" Then
                _wynik = _wynik & "ś"
            ElseIf _char = "Ń" Then
                _wynik = _wynik & "Ą"
            ElseIf _char = "Ó" Then
                _wynik = _wynik & "Ł"
            ElseIf _char = "Ś" Then
                _wynik = _wynik & ChrW(&H98)
            ElseIf _char = "Ź" Then
                _wynik = _wynik & " "
            ElseIf _char = "Ż" Then
                _wynik = _wynik & "ˇ"
            ElseIf _char = "ą" Then
                _wynik = _wynik & "†"
            ElseIf _char = "ć" Then
                _wynik = _wynik & "Ť"
            ElseIf _char = "ę" Then
                _wynik = _wynik & "‘"
            ElseIf _char = "ł" Then
                _wynik = _wynik & "’"
            ElseIf _char = "ń" Then
                _wynik = _wynik & "¤"
            ElseIf _char = "ó" Then
                _wynik = _wynik & "˘"
            ElseIf _char = "ś" Then
                _wynik = _wynik & "ž"
            ElseIf _char = "ź" Then
                _wynik = _wynik & "¦"
            ElseIf _char = "ż" Then
                _wynik = _wynik & "§"
            Else
                _wynik = _wynik & Mid(_par, _i, 1)
            End If
        Next

        Return _wynik

    End Function


    ''' <summary>
    ''' Replaces each Polish diacritic letter with its plain Latin base letter, keeping case, and
    ''' leaves other characters as they are. For example, "Łódź" becomes "Lodz".
    ''' </summary>
    Private Function zmiana_kodowania_bez_ogonkow(ByVal _par As String) As String
        Dim _wynik As String = ""
        Dim _char As String

        For _i = 1 To _par.Length
            _char = Mid(_par, _i, 1)
            If _char = "Ą" Then
                _wynik = _wynik & "A"
            ElseIf _char = "Ć" Then
                _wynik = _wynik & "C"
            ElseIf _char = "Ę" Then
                _wynik = _wynik & "E"
            ElseIf _char = "Ł" Then
                _wynik = _wynik & "L"
            ElseIf _char = "Ń" Then
                _wynik = _wynik & "N"
            ElseIf _char = "Ó" Then
                _wynik = _wynik & "O"
            ElseIf _char = "Ś" Then
                _wynik = _wynik & "S"
            ElseIf _char = "Ź" Then
                _wynik = _wynik & "Z"
            ElseIf _char = "Ż" Then
                _wynik = _wynik & "Z"
            ElseIf _char = "ą" Then
                _wynik = _wynik & "a"
            ElseIf _char = "ć" Then
                _wynik = _wynik & "c"
            ElseIf _char = "ę" Then
                _wynik = _wynik & "e"
            ElseIf _char = "ł" Then
                _wynik = _wynik & "l"
            ElseIf _char = "ń" Then
                _wynik = _wynik & "n"
            ElseIf _char = "ó" Then
                _wynik = _wynik & "o"
            ElseIf _char = "ś" Then
                _wynik = _wynik & "s"
            ElseIf _char = "ź" Then
                _wynik = _wynik & "z"
            ElseIf _char = "ż" Then
                _wynik = _wynik & "z"
            Else
                _wynik = _wynik & Mid(_par, _i, 1)
            End If
        Next
        Return _wynik
    End Function


#End Region

    ''' <summary>
    ''' Opens the server login form modally and disposes it. A message then tells the user to
    ''' restart the application for the changes to apply.
    ''' </summary>
    Private Sub TSB_Konfiguracja_Click(sender As Object, e As EventArgs) Handles TSB_Konfiguracja.Click
        Dim _agent As New JK_Bibliotekax_3_5.Form_Log_Serwer
        _agent.ShowDialog(Me)
        _agent.Dispose()
        JK_Komunikat(_Tlo._Bez_tla_okna, _Ikona._Informacja, "Uwaga", "Aby zmiany zostały wprowadzone uruchom ponownie aplikację!", , , , , True)
    End Sub

    Private Sub ComboBox_Etykieta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Etykieta.SelectedIndexChanged
        ' Ignored while _Load is set; otherwise it runs sprawdz_foldery after each change of
        ' label.
        If _Load Then Exit Sub
        sprawdz_foldery()
    End Sub

    Private Sub Button_Szukaj_Click(sender As Object, e As EventArgs) Handles Button_Szukaj.Click
        Odswiez_DGV_Dok()
    End Sub

    Private Sub RB_WZ_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WZ.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked. This test makes only the newly
        ' checked button set pom_typ_dok and refresh, so the grid reloads once per switch.
        If RB_WZ.Checked Then
            pom_typ_dok = 306
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_PW_CheckedChanged(sender As Object, e As EventArgs) Handles RB_PW.CheckedChanged
        ' Same pattern as the other handlers: set the document type code first, because
        ' Odswiez_DGV_Dok reads it.
        If RB_PW.Checked Then
            pom_typ_dok = 303
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_FS_CheckedChanged(sender As Object, e As EventArgs) Handles RB_FS.CheckedChanged
        ' Same pattern, using type code 302.
        If RB_FS.Checked Then
            pom_typ_dok = 302
            Odswiez_DGV_Dok()
        End If
    End Sub

    Private Sub RB_RW_CheckedChanged(sender As Object, e As EventArgs) Handles RB_RW.CheckedChanged
        ' Same pattern, using type code 304.
        If RB_RW.Checked Then
            pom_typ_dok = 304
            Odswiez_DGV_Dok()
        End If
    End Sub
End Class
