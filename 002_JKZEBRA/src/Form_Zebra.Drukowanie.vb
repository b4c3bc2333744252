' Builds and prints shelf or product labels from a text template file, one label job per row of
' the element grid. The click handler reads the template once, fills in document-level
' placeholders when the price-list option is off, then copies the template for each row. Each copy
' gets the row's name wrapped into three centred lines, codes, prices, description, optional
' scalar SQL results and attribute values, before its character conversion and the print call.
' Registry settings supply the template folder, line width, rounding digits, SQL texts and the
' character-conversion choice. Both grids are refreshed after the loop.
Imports System.IO
Imports JK_Bibliotekax_3_5
Imports JK_Bibliotekax_3_5.Form_Komunikat_Module
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.Module_JK_Tabele

Partial Public Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click

        '----------- sprawdzenie czy był wybrany wzór etykiety
        If ComboBox_Etykieta.SelectedIndex = -1 Then
            ' Without a selected template nothing is read or printed; the status label stays
            ' hidden because the handler exits before showing it.
            JK_Komunikat(_Tlo.Czerwone, _Ikona.ComputerError, "Błąd", "Brak wzoru etykiety!||Przerywam drukowanie!", , _Button_Ikona.Brak, , _Button_Ikona.Close, True)
            Exit Sub
        Else

            ' The status text is shown before the loop; TS_Lewy.Refresh inside the loop repaints
            ' the strip so it stays visible while the rows are processed.
            TSL_Status.Visible = True
            TSL_Status.Text = "Drukowanie..."

            '-------------------- odczyt wzoru etykiety ------------------------
            Dim str As New IO.StreamReader(CStr(JK_Rejestry.Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString & IIf(InStrRev(JK_Rejestry.Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString, "\") = 1, "", "\") & Module_JK_Tabele.__OPT_Baza & "\" & ComboBox_Etykieta.Text))
            Dim wz As String = str.ReadToEnd
            str.Close()

            '------------------------
            Dim il_m_p As Integer = 2
            ' If the rounding setting cannot be read or converted, the default of 2 digits is kept
            ' and the error is ignored.
            Try
                il_m_p = CInt(JK_Rejestry.Rejestr_Odczytaj("Do ilu miejsc po przecinku zaokrąglać ceny całe", False))
            Catch ex As Exception

            End Try

            '-------------za pomoca #TAGGi sql mozna dodac inne informacje -------------
            'np @@knt@@ , @@knt_n@@, @@nr_dok@@, @@d_dok@@
            If RB_Cennik.Checked = False Then

                ' In document mode the customer and document fields are filled into the master
                ' template once, before the loop, so every row's label carries the same values.
                Dim knt_nt As DataTable = Module_JK_Tabele.Tabela_Select("Knt_Kod, Knt_Nip, Knt_Nazwa1, TrN_DataDok, TrN_NumerPelny", _
                                                                         "CDN.TraNag INNER JOIN CDN.Kontrahenci ON CDN.TraNag.TrN_OdbID = CDN.Kontrahenci.Knt_KntId", _
                                                                         "trn_trnid=" & DGV_Dok.SelectedRows(0).Cells("DGV_DokumentID").Value)

                wz = Replace(wz, "@@knt@@", "" & knt_nt.Rows(0)("Knt_Kod") & "")
                wz = Replace(wz, "@@knt_n@@", "" & knt_nt.Rows(0)("Knt_Nazwa1") & "")

                wz = Replace(wz, "@@nr_dok@@", "" & knt_nt.Rows(0)("TrN_NumerPelny") & "")
                wz = Replace(wz, "@@d_dok@@", "" & knt_nt.Rows(0)("TrN_DataDok") & "")

            End If

            '-----------------------------------------------------------------------------
            Dim ile_w_l As Integer = CInt(JK_Rejestry.Rejestr_Odczytaj("Ile znaków w lini", False))

            ' Empty SQL settings leave the @@sql1@@ and @@sql2@@ placeholders untouched, because
            ' the replacement below runs only for non-empty text.
            Dim sql1 As String = JK_Rejestry.Rejestr_Odczytaj("Zapytanie SQL 1 (@@sql1@@)", False).ToString.Trim
            Dim sql2 As String = JK_Rejestry.Rejestr_Odczytaj("Zapytanie SQL 2 (@@sql2@@)", False).ToString.Trim


            ' c counts every grid row, including rows with zero labels, so in demo mode only the
            ' first grid row is handled even if its label count is 0.
            Dim c As Integer = 0

            For Each row_ As DataGridViewRow In DGV_Elem.Rows

                c += 1
                If demo = False Or c = 1 Then

                    ' Each row starts from a fresh copy of the master template, so one row's
                    ' substitutions never leak into the next.
                    Dim wz_ As String = wz

                    ' Any exception for a row is shown as a message and the loop moves on to the
                    ' next row instead of stopping the whole print run.
                    Try

                        TS_Lewy.Refresh()

                        ' Rows whose label count is 0 are skipped entirely.
                        If CInt(row_.Cells("DGV_Elem_Etykiet").Value) <> 0 Then


                            Dim nazwa As String = row_.Cells("DGV_Elem_Nazwa").Value.ToString
                            '----------
                            nazwa = nazwa.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")


                            Dim n1 As String = ""
                            Dim n2 As String = ""
                            Dim n3 As String = ""
                            Dim v1 As Boolean = False
                            Dim v2 As Boolean = False
                            Dim v3 As Boolean = False
                            Dim v4 As Boolean = False

                            ' A name that fits the line width goes whole into the first line;
                            ' longer names are wrapped word by word below.
                            If nazwa.Length <= ile_w_l Then
                                n1 = nazwa
                                n2 = ""
                                n3 = ""
                            Else

                                Dim w() As String = nazwa.Split(" ")
                                For Each wyraz As String In w

                                    ' One word longer than the line width cannot be wrapped; v4
                                    ' stops this row's label after the message, while later rows
                                    ' still print.
                                    If wyraz.Length > ile_w_l Then
                                        v4 = True

                                        JK_Komunikat(_Tlo.Czerwone, _Ikona.ComputerError, "Błąd", "W towarze " & row_.Cells("DGV_Elem_Kod").Value.ToString & " wyraz (" & wyraz & ") jest dłuższy niż dopuszczalne " & ile_w_l & " znaków.|| Podziel wyraz w cenniku i podmień pozycję w dokumencie.||Etykieta nie będzie wydrukowana!", , _Button_Ikona.Brak, , _Button_Ikona.Close, True)
                                        Exit For
                                    End If
                                Next

                                If v4 = False Then

                                    Dim i1 As Integer = 0
                                    Dim i2 As Integer = 0

                                    For i1 = 0 To w.Length - 1

                                        ' Words are added to n1 while the joined text fits; the
                                        ' first word that does not fit leaves i1 on its index, so
                                        ' the next loop starts from that word. Example with width
                                        ' 10 and "Mleko UHT 3,2% karton 1l": n1 = "Mleko UHT", n2
                                        ' = "3,2%", n3 = "karton 1l".
                                        If v1 = False And (n1 + (IIf(n1.Trim = "", "", " ") & w(i1))).ToString.Trim.Length <= ile_w_l Then
                                            n1 += IIf(n1.Trim = "", "", " ") & w(i1)
                                        Else
                                            v1 = True
                                            Exit For
                                        End If
                                    Next
                                    ' If the first loop ran out of words, i1 equals w.Length and
                                    ' the later loops do not run, leaving n2 and n3 empty.
                                    i2 = i1
                                    For i1 = i2 To w.Length - 1

                                        If v2 = False And (n2 + (IIf(n2.Trim = "", "", " ") & w(i1))).ToString.Trim.Length <= ile_w_l Then
                                            n2 += IIf(n2.Trim = "", "", " ") & w(i1)
                                        Else
                                            v2 = True
                                            Exit For
                                        End If
                                    Next
                                    i2 = i1
                                    For i1 = i2 To w.Length - 1

                                        ' Words that do not fit in the third line are dropped from
                                        ' the label.
                                        If v3 = False And (n3 + (IIf(n3.Trim = "", "", " ") & w(i1))).ToString.Trim.Length <= ile_w_l Then
                                            n3 += IIf(n3.Trim = "", "", " ") & w(i1)
                                        Else
                                            v3 = True
                                            Exit For
                                        End If
                                    Next

                                End If
                            End If

                            If v4 = False Then
                                ' Each line is left-padded with half of the free width to centre
                                ' it; with width 10, "3,2%" gets (10-4)\2 = 3 spaces, while a
                                ' 9-character line gets 9\2... (10-9)\2 = 0 spaces.
                                If n1.Length < ile_w_l Then n1 = Space((ile_w_l - n1.Length) \ 2) & n1
                                If n2.Length < ile_w_l Then n2 = Space((ile_w_l - n2.Length) \ 2) & n2
                                If n3.Length < ile_w_l Then n3 = Space((ile_w_l - n3.Length) \ 2) & n3

                                wz_ = Replace(wz_, "@@kat@@", "" & row_.Cells("DGV_Elem_Kat").Value.ToString & "")

                                wz_ = Replace(wz_, "@@k@@", "" & row_.Cells("DGV_Elem_Kod").Value.ToString & "")

                                wz_ = Replace(wz_, "@@n@@", "" & n1 & "")
                                wz_ = Replace(wz_, "@@n2@@", "" & n2 & "")
                                wz_ = Replace(wz_, "@@n3@@", "" & n3 & "")

                                ' Template text equal to this literal is replaced with the row's
                                ' EAN value.
                                wz_ = Replace(wz_, "1234567890128", "" & row_.Cells("DGV_Elem_EAN").Value.ToString & "")

                                ' Prices are split into an integer part with a trailing dot and a
                                ' two-digit truncated fraction; 12.5 gives "12." for @@cb@@ and
                                ' Truncate(0.5*100) = 50, formatted "50", for @@gb@@.
                                wz_ = Replace(wz_, "@@cb@@", "" & Math.Truncate(row_.Cells("DGV_Elem_CBrutto").Value) & ".")
                                wz_ = Replace(wz_, "@@gb@@", "" & Format(Math.Truncate(((row_.Cells("DGV_Elem_CBrutto").Value - Math.Truncate(row_.Cells("DGV_Elem_CBrutto").Value)) * 100)), "00") & "")


                                wz_ = Replace(wz_, "@@cn@@", "" & Math.Truncate(row_.Cells("DGV_Elem_CNetto").Value) & ".")
                                wz_ = Replace(wz_, "@@gn@@", "" & Format(Math.Truncate(((row_.Cells("DGV_Elem_CNetto").Value - Math.Truncate(row_.Cells("DGV_Elem_CNetto").Value)) * 100)), "00") & "")

                                wz_ = Replace(wz_, "@@cd@@", "" & Math.Truncate(row_.Cells("DGV_Elem_Cena2").Value) & ".")
                                wz_ = Replace(wz_, "@@gd@@", "" & Format(Math.Truncate(((row_.Cells("DGV_Elem_Cena2").Value - Math.Truncate(row_.Cells("DGV_Elem_Cena2").Value)) * 100)), "00") & "")

                                ' The @@..c@@ placeholders take the whole price rounded to the
                                ' registry digit count instead of the split form.
                                wz_ = Replace(wz_, "@@cdc@@", "" & Math.Round(row_.Cells("DGV_Elem_Cena2").Value, il_m_p))
                                wz_ = Replace(wz_, "@@cbc@@", "" & Math.Round(row_.Cells("DGV_Elem_CBrutto").Value, il_m_p))
                                wz_ = Replace(wz_, "@@cnc@@", "" & Math.Round(row_.Cells("DGV_Elem_CNetto").Value, il_m_p))

                                Dim nr1 As String = ""
                                Dim nr2 As String = ""
                                Dim nr3 As String = ""

                                Dim nazwaR As String = row_.Cells("DGV_Elem_Opis").Value.ToString


                                ' The description is cut into fixed-width chunks, not by words.
                                ' With width 10 and 25 characters: nr1 is characters 1-10, nr2 is
                                ' 11-20 and nr3 is Mid from 21 with JK_MIN(5, 10) characters; text
                                ' past three widths is dropped.
                                If nazwaR.Length <= ile_w_l Then
                                    nr1 = nazwaR
                                    nr2 = ""
                                    nr3 = ""
                                End If
                                If nazwaR.Length > ile_w_l And nazwaR.Length <= (ile_w_l * 2) Then
                                    nr1 = Mid(nazwaR, 1, ile_w_l)
                                    nr2 = Mid(nazwaR, ile_w_l + 1, JK_MIN(nazwaR.Length - ile_w_l, ile_w_l))
                                    nr3 = ""
                                End If
                                If nazwaR.Length > (ile_w_l * 2) Then
                                    nr1 = Mid(nazwaR, 1, ile_w_l)
                                    nr2 = Mid(nazwaR, ile_w_l + 1, ile_w_l)
                                    nr3 = Mid(nazwaR, (ile_w_l * 2) + 1, JK_MIN(nazwaR.Length - ile_w_l * 2, ile_w_l))
                                End If

                                wz_ = Replace(wz_, "@@o@@", "" & nr1 & "")
                                wz_ = Replace(wz_, "@@o2@@", "" & nr2 & "")
                                wz_ = Replace(wz_, "@@o3@@", "" & nr3 & "")

                                ' The scalar queries run once per printed row with the same text
                                ' each time; the result is prefixed with "" and trimmed before
                                ' insertion.
                                If sql1.Trim <> "" Then

                                    wz_ = Replace(wz_, "@@sql1@@", ("" & Module_JK_Tabele.Tabela_WykonajPolecenie_Scalar(sql1)).Trim)

                                End If
                                If sql2.Trim <> "" Then

                                    wz_ = Replace(wz_, "@@sql2@@", ("" & Module_JK_Tabele.Tabela_WykonajPolecenie_Scalar(sql2)).Trim)

                                End If

                                ' The row ID is used as the product ID in price-list mode and as
                                ' the document element ID for element attributes otherwise.
                                Dim IDc As Integer = CInt(row_.Cells("DGV_Elem_ID").Value)
                                If RB_Cennik.Checked Then
                                    '@@sww@@
                                    '@@T_ATR_@@
                                    '@@E_ATR_@@

                                    Dim sww_dt As DataTable = Module_JK_Tabele.Tabela_Select("*", "cdn.Towary", "Twr_twrid = " & IDc)

                                    ' Every returned product row replaces @@sww@@; after the first
                                    ' replacement later rows find no placeholder left.
                                    For Each dtr As DataRow In sww_dt.Rows
                                        wz_ = wz_.Replace("@@sww@@", dtr("Twr_SWW"))
                                    Next

                                    ' Only attributes with DeA_Typ 1 and DeA_Format below 5 are
                                    ' read; format 4 values are treated as a day count added to a
                                    ' base date, and a result equal to the base date becomes an
                                    ' empty string.
                                    Dim ATRS_dt As DataTable = Module_JK_Tabele.Tabela_Select("DeA_Kod, CASE WHEN DeA_Format = 4 THEN " _
                                    & "CASE WHEN CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) " _
                                    & " = '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) " _
                                    & " END ELSE CDN.TwrAtrybuty.TwA_WartoscTxt END AS TwA_WartoscTxt",
                                                                              "CDN.TwrAtrybuty INNER JOIN CDN.DefAtrybuty ON CDN.TwrAtrybuty.TwA_DeAId = CDN.DefAtrybuty.DeA_DeAId",
                                                                              "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TwrAtrybuty.TwA_TwrId = " & IDc & ")")

                                    ' The placeholder name is built from the attribute code, so an
                                    ' attribute coded X fills "@@T_ATR_X_ATR_T@@".
                                    For Each dtr As DataRow In ATRS_dt.Rows
                                        '@@T_ATR_IDD_ATR_T@@
                                        '@@E_ATR_JMS_ATR_E@@
                                        wz_ = wz_.Replace("@@T_ATR_" & dtr("DeA_Kod") & "_ATR_T@@", dtr!TwA_WartoscTxt)
                                    Next

                                    ' Product attribute placeholders left unfilled are cut out:
                                    ' the text from an opening marker up to the end of the first
                                    ' closing marker is removed, repeating until no opening marker
                                    ' remains. Example: "A@@T_ATR_Q_ATR_T@@B" becomes "AB".
                                    Dim ff As Integer = InStr(wz_, "@@T_ATR_")
                                    If ff > 0 Then
                                        Dim ii As Integer = InStr(wz_, "_ATR_T@@")
                                        Do While True
                                            wz_ = Mid(wz_, 1, ff - 1) & "" & Mid(wz_, ii + "_ATR_T@@".Length)
                                            ff = InStr(wz_, "@@T_ATR_")
                                            ii = InStr(wz_, "_ATR_T@@")
                                            If ff = 0 Then Exit Do
                                        Loop
                                    End If

                                Else

                                    Dim ATRS_dt As DataTable = Module_JK_Tabele.Tabela_Select("CDN.DefAtrybuty.DeA_Kod, CASE WHEN DeA_Format = 4 THEN " _
                                        & "CASE WHEN CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) " _
                                        & "= '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) " _
                                        & "END ELSE TrA_Wartosc END AS TrA_Wartosc, CDN.TraElemAtr.TrA_TrEId",
                                                                              "CDN.DefAtrybuty INNER JOIN CDN.TraElemAtr ON CDN.DefAtrybuty.DeA_DeAId = CDN.TraElemAtr.TrA_DeAId",
                                                                              "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TraElemAtr.TrA_TrEId = " & IDc & ")")

                                    ' Element attributes use the E_ATR markers, so a template can
                                    ' hold both kinds and each mode fills only its own.
                                    For Each dtr As DataRow In ATRS_dt.Rows
                                        '@@T_ATR_IDD_ATR_T@@
                                        '@@E_ATR_JMS_ATR_E@@
                                        wz_ = wz_.Replace("@@E_ATR_" & dtr("DeA_Kod") & "_ATR_E@@", dtr!TrA_Wartosc)
                                    Next

                                    ' Same removal as for product attributes, applied to leftover
                                    ' element attribute placeholders.
                                    Dim ff As Integer = InStr(wz_, "@@E_ATR_")
                                    If ff > 0 Then
                                        Dim ii As Integer = InStr(wz_, "_ATR_E@@")
                                        Do While True
                                            wz_ = Mid(wz_, 1, ff - 1) & "" & Mid(wz_, ii + "_ATR_E@@".Length)
                                            ff = InStr(wz_, "@@E_ATR_")
                                            ii = InStr(wz_, "_ATR_E@@")
                                            If ff = 0 Then Exit Do
                                        Loop
                                    End If

                                End If

                                ' Character conversion runs after all substitutions so inserted
                                ' data is converted as well; the setting matches "TAK"
                                ' case-insensitively after trimming, and the result goes to
                                ' Wydruk_Etykiety with the row's label count, or JK_MIN(5, count)
                                ' in demo mode.
                                If JK_Rejestry.Rejestr_Odczytaj("Czy ogonki", False).ToString.ToUpper.Trim = "TAK" Then
                                    wz_ = zmiana_kodowania_win_dos(wz_)
                                Else
                                    wz_ = zmiana_kodowania_bez_ogonkow(wz_)

                                End If

                                '_____ odpalenie wydruku ____________________________________________________________
                                Wydruk_Etykiety(wz_, CInt(IIf(demo, JK_MIN(5, CInt(row_.Cells("DGV_Elem_Etykiet").Value)), CInt(row_.Cells("DGV_Elem_Etykiet").Value))))


                            End If

                        End If

                    Catch ex As Exception
                        JK_Komunikat(_Tlo.Czerwone, _Ikona.ComputerError, "Błąd", ex.Message, , _Button_Ikona.Brak, , _Button_Ikona.Close, True)

                    End Try

                End If

            Next

            ' Both grids are reloaded and the status hidden once the loop finishes, whether or not
            ' any row failed.
            Odswiez_DGV_Dok()
            Odswiez_DGV_Elem()
            TSL_Status.Visible = False

        End If

    End Sub


End Class
