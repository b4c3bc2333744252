''' <summary>
''' Keeps a running log of status messages for the current application and computer, and shows them
''' in a grid coloured by status. Messages come in through Dodaj_Opis_flat or
''' Form_Status_Dodaj_Opis_wew. Each reads a two-character prefix to pick a status, updates the
''' shared counters and the label, then stores the row in the JK_STAT table when _Czy_Jest_SQL is
''' set, or in the in-memory pom_stat_tab1 otherwise. WczytajDGV reloads the grid from whichever
''' store is active, filtered by the checked radio button, and RowPrePaint colours each description
''' cell from the row's status. The load handler clears old rows and resets the counters before it
''' lifts the _load guard that keeps the radio handlers idle.
''' </summary>
Public Class Form_Status_flat
    ''' <summary>
    ''' Grid source on the SQL path; WczytajDGV clears it for a full reload, and the radio handlers
    ''' pass it to JK_Doczytaj_Dane_Wyczysc_Tabele before reloading.
    ''' </summary>
    Dim pom_stat_tab As New DataTable
    ''' <summary>
    ''' Store used when _Czy_Jest_SQL is False; its columns are defined in the constructor and must
    ''' match the copy table built in WczytajDGV.
    ''' </summary>
    Dim pom_stat_tab1 As New DataTable ' czy nie ma sql
    Dim pom_progres As New JK_Progress_flat
    Dim Sekund As Integer = 0

    ''' <summary>
    ''' Status of the latest added message (3, 2, 1 or 0, taken from its prefix); it is the value
    ''' written to STAT_Status.
    ''' </summary>
    Dim pom_status_id As Integer = 0
    ''' <summary>
    ''' Rebuilt on each WczytajDGV call and used both as the SQL WHERE text and as a
    ''' DataTable.Select expression.
    ''' </summary>
    Dim pom_where As String = ""
    ''' <summary>
    ''' True until the load handler finishes, so radio changes made during setup do not trigger a
    ''' reload.
    ''' </summary>
    Dim _load As Boolean = True

    Public Sub New()
        InitializeComponent()

        ' STAT_ID is never assigned on the in-memory path, so it stays DBNull in these rows.
        pom_stat_tab1.Columns.Add("STAT_ID", GetType(Integer))
        pom_stat_tab1.Columns.Add("STAT_Aplikacja", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Stanowisko", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Godzina", GetType(DateTime))
        pom_stat_tab1.Columns.Add("STAT_Komunikat", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Status", GetType(Integer))
    End Sub
    Private Sub Form_Status_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = JK_Ikona_Programu

        JK_Status_Bar.Visible = False

        ' These counters are not fields of this class; the add methods increment them and the
        ' label reads them.
        Form_Status_Bledow = 0
        Form_Status_Ostrzerzen = 0
        Button_Drukuj.Visible = False
        Label1.Text = ""
        Me.Text = My.Application.Info.AssemblyName & " [" & Module_JK_Licencja._Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"

        If _Czy_Jest_SQL = True Then
            ' Removes earlier log rows for the same assembly and computer, so each session starts
            ' empty; the same pair filters every later read.
            Tabela_WykonajPolecenie("DELETE FROM JK_STAT where STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'", False, 0)

            pom_stat_tab = Tabela_Select("*", "JK_STAT", "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'", "", False, 0)
        Else
            pom_stat_tab1.Rows.Clear()
        End If

        ' Lifted last, after the store is prepared.
        _load = False
    End Sub

    Private Sub RB_Wszystko_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Wszystko.CheckedChanged
        If _load = True Then Exit Sub
        ' CheckedChanged fires both on the button losing and on the button gaining selection; the
        ' Checked test makes the reload run once per switch, from the newly selected button.
        If RB_Wszystko.Checked = True Then
            JK_Progres_Pokaz_flat(Me, pom_progres)
            DGV_Status.Visible = False
            If _Czy_Jest_SQL = True Then JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            ' -1 asks WczytajDGV for a full reload rather than an incremental one.
            WczytajDGV(-1)
            DGV_Status.Visible = True
            JK_Progres_Ukryj_flat(pom_progres)
        End If
    End Sub

    Private Sub RB_Bledy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Bledy.CheckedChanged
        If _load = True Then Exit Sub
        If RB_Bledy.Checked = True Then
            JK_Progres_Pokaz_flat(Me, pom_progres)
            DGV_Status.Visible = False
            If _Czy_Jest_SQL = True Then JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            WczytajDGV(-1)
            DGV_Status.Visible = True
            JK_Progres_Ukryj_flat(pom_progres)
        End If
    End Sub

    Private Sub RB_Ostrzezenia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Ostrzezenia.CheckedChanged
        If _load = True Then Exit Sub
        If RB_Ostrzezenia.Checked = True Then
            JK_Progres_Pokaz_flat(Me, pom_progres)
            DGV_Status.Visible = False
            If _Czy_Jest_SQL = True Then JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            WczytajDGV(-1)
            DGV_Status.Visible = True
            JK_Progres_Ukryj_flat(pom_progres)
        End If
    End Sub

    Private Sub RB_Inne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Inne.CheckedChanged
        If _load = True Then Exit Sub
        If RB_Inne.Checked = True Then
            JK_Progres_Pokaz_flat(Me, pom_progres)
            DGV_Status.Visible = False
            If _Czy_Jest_SQL = True Then JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            WczytajDGV(-1)
            DGV_Status.Visible = True
            JK_Progres_Ukryj_flat(pom_progres)
        End If
    End Sub

    Private Sub WczytajDGV(ByVal _ile As Integer)

        ' Stays -1 when RB_Wszystko (or no filter button) is checked, which means no status
        ' filter.
        Dim pom_status As Integer = -1

        If RB_Inne.Checked = True Then
            pom_status = 0
        ElseIf RB_Ostrzezenia.Checked = True Then
            pom_status = 1
        ElseIf RB_Bledy.Checked = True Then
            pom_status = 2
        End If

        ' Example: with RB_Bledy checked, status 2 is chosen and the filter ends with " and
        ' STAT_Status=2".
        If pom_status = -1 Then
            pom_where = "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'"
        Else
            pom_where = "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "' and STAT_Status=" & pom_status
        End If

        Application.DoEvents()
        DGV_Status.AutoGenerateColumns = False
        If _Czy_Jest_SQL = True Then
            ' With -1 the table is emptied before reading; with 1 the rows already loaded are kept
            ' and the value is handed on to JK_Doczytaj_Dane2.
            If _ile = -1 Then pom_stat_tab.Rows.Clear()
            JK_Doczytaj_Dane2(Me, pom_stat_tab, "STAT_ID", "*", "JK_STAT", pom_where, "", _ile)
            DGV_Status.DataSource = pom_stat_tab
        Else
            ' A new table is built on every call; ImportRow copies values by column name, so this
            ' schema must match pom_stat_tab1.
            Dim _wynik As New DataTable
            _wynik.Columns.Add("STAT_ID", GetType(Integer))
            _wynik.Columns.Add("STAT_Aplikacja", GetType(String))
            _wynik.Columns.Add("STAT_Stanowisko", GetType(String))
            _wynik.Columns.Add("STAT_Godzina", GetType(DateTime))
            _wynik.Columns.Add("STAT_Komunikat", GetType(String))
            _wynik.Columns.Add("STAT_Status", GetType(Integer))
            Dim _row As DataRow

            ' DataTable.Select accepts the same quoted comparisons as the SQL text, so one filter
            ' string serves both stores.
            For Each _row In pom_stat_tab1.Select(pom_where)
                _wynik.ImportRow(_row)
            Next

            DGV_Status.DataSource = _wynik
        End If


        Application.DoEvents()
    End Sub
#Region "Dodawanie opisów"
    ''' <summary>
    ''' Passes the text through JK_Jezyk_Interfejsu_Oddaj first; the prefix check then runs on the
    ''' returned text.
    ''' </summary>
    Public Sub Zmien_Opis_Jezyk(ByVal Tekst As String)
        JK_Czy_Demo_DLL("Zmien_Opis_Jezyk")
        Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj(Tekst))
    End Sub

    Public Sub Form_Status_Dodaj_Opis_wew(ByVal Tekst As String)
        JK_Czy_Demo_DLL("Dodaj_Opis")

        ' pom_status_id = 3 zielony
        '               = 2 czerwony
        '               = 1 zolty
        '               = 0 biały
        Select Case Mid(Tekst, 1, 2)
            Case "#Z"
                pom_status_id = 3
                Tekst = Mid(Tekst, 3)
                Form_Status_Ostatni_Komunikat = ""

            Case "#C"
                pom_status_id = 2
                Tekst = Mid(Tekst, 3)
                Form_Status_Bledow += 1
                Form_Status_Ostatni_Komunikat = Tekst
            Case "#P"
                pom_status_id = 1
                Tekst = Mid(Tekst, 3)
                Form_Status_Ostrzerzen += 1
                Form_Status_Ostatni_Komunikat = Tekst
            Case Else
                pom_status_id = 0
                Form_Status_Ostatni_Komunikat = ""
        End Select


        If _Czy_Jest_SQL = True Then
            ' Single quotes are doubled so the message stays inside the string literal; the SQL
            ' row takes the server's getdate(), while the in-memory row takes the local Now.
            Tabela_WykonajPolecenie("INSERT INTO JK_STAT (STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status) VALUES ('" & My.Application.Info.AssemblyName.Trim & "','" & My.Computer.Name.Trim & "', getdate() ,'" & Tekst.Replace("'", "''").Replace("""", """""") & "'," & pom_status_id & " )", False, 0)
        Else
            Dim _row As DataRow = pom_stat_tab1.NewRow
            _row.Item("STAT_Aplikacja") = My.Application.Info.AssemblyName.Trim
            _row.Item("STAT_Stanowisko") = My.Computer.Name.Trim
            _row.Item("STAT_Godzina") = Now
            _row.Item("STAT_Komunikat") = Tekst
            _row.Item("STAT_Status") = pom_status_id
            pom_stat_tab1.Rows.Add(_row)
        End If
        ' Once either counter is above zero the label stays visible; the error text takes
        ' precedence over the warning text, and Form_Status_Status_Blad is set but never cleared
        ' in this class.
        If Form_Status_Bledow > 0 Or Form_Status_Ostrzerzen > 0 Then
            Label1.Visible = True
            If Form_Status_Bledow > 0 Then
                Form_Status_Status_Blad = True
                Label1.ForeColor = Color.OrangeRed
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Stwierdzono błędy!") & vbCrLf
            Else
                Label1.ForeColor = Color.FromArgb(192, 64, 0)
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Pojawiły się ostrzerzenia!") & vbCrLf
            End If
            Label1.Text = Label1.Text & "Ostrzerzeń: " & Form_Status_Ostrzerzen & " ;   Błędów: " & Form_Status_Bledow
            Label1.Refresh()
        End If
        Application.DoEvents()
        ' The grid is refreshed only while visible; Button_Ukryj_Pokaz_Click reloads when it shows
        ' the grid again, so rows added while it was hidden appear then.
        If DGV_Status.Visible = True Then
            WczytajDGV(1)
            ' Guards the scroll on an empty grid, where Count - 1 would be -1.
            If DGV_Status.Rows.Count > 0 Then
                DGV_Status.FirstDisplayedScrollingRowIndex = DGV_Status.Rows.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the last grid row instead of adding one; it needs at least one row, since
    ''' RowCount - 1 would otherwise be -1.
    ''' </summary>
    Public Sub Zmien_Opis_flat(ByVal Tekst As String)

        DGV_Status.Rows(DGV_Status.RowCount - 1).Cells("DGV_COLUMN_OPIS").Value = Tekst
        DGV_Status.Rows(DGV_Status.RowCount - 1).Cells("DGV_COLUMN_godzina").Value = Format(Now, "HH:mm:ss")
        DGV_Status.Refresh()
        DGV_Status.FirstDisplayedScrollingRowIndex = DGV_Status.RowCount - 1
    End Sub

    ''' <summary>
    ''' Translates through JK_Jezyk_Interfejsu_Oddaj, then adds the result through Dodaj_Opis_flat.
    ''' </summary>
    Public Sub Dodaj_Opis_Jezyk_flat(ByVal Tekst As String)
        Dodaj_Opis_flat(JK_Jezyk_Interfejsu_Oddaj(Tekst))
    End Sub

    ''' <summary>
    ''' Repeats the steps of Form_Status_Dodaj_Opis_wew line for line, so a change to the prefix
    ''' rules or storage must be made in both.
    ''' </summary>
    Public Sub Dodaj_Opis_flat(ByVal Tekst As String)
        JK_Czy_Demo_DLL("Dodaj_Opis")

        ' pom_status_id = 3 zielony
        '               = 2 czerwony
        '               = 1 zolty
        '               = 0 biały
        Select Case Mid(Tekst, 1, 2)
            Case "#Z"
                pom_status_id = 3
                Tekst = Mid(Tekst, 3)
                Form_Status_Ostatni_Komunikat = ""
            Case "#C"
                pom_status_id = 2
                Tekst = Mid(Tekst, 3)
                Form_Status_Bledow += 1
                Form_Status_Ostatni_Komunikat = Tekst
            Case "#P"
                pom_status_id = 1
                Tekst = Mid(Tekst, 3)
                Form_Status_Ostrzerzen += 1
                Form_Status_Ostatni_Komunikat = Tekst
            Case Else
                pom_status_id = 0
                Form_Status_Ostatni_Komunikat = ""
        End Select


        If _Czy_Jest_SQL = True Then
            Tabela_WykonajPolecenie("INSERT INTO JK_STAT (STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status) VALUES ('" & My.Application.Info.AssemblyName.Trim & "','" & My.Computer.Name.Trim & "', getdate() ,'" & Tekst.Replace("'", "''").Replace("""", """""") & "'," & pom_status_id & " )", False, 0)
        Else
            Dim _row As DataRow = pom_stat_tab1.NewRow
            _row.Item("STAT_Aplikacja") = My.Application.Info.AssemblyName.Trim
            _row.Item("STAT_Stanowisko") = My.Computer.Name.Trim
            _row.Item("STAT_Godzina") = Now
            _row.Item("STAT_Komunikat") = Tekst
            _row.Item("STAT_Status") = pom_status_id
            pom_stat_tab1.Rows.Add(_row)
        End If
        If Form_Status_Bledow > 0 Or Form_Status_Ostrzerzen > 0 Then
            Label1.Visible = True
            If Form_Status_Bledow > 0 Then
                Form_Status_Status_Blad = True
                Label1.ForeColor = Color.OrangeRed
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Stwierdzono błędy!") & vbCrLf
            Else
                Label1.ForeColor = Color.FromArgb(192, 64, 0)
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Pojawiły się ostrzerzenia!") & vbCrLf
            End If
            Label1.Text = Label1.Text & "Ostrzerzeń: " & Form_Status_Ostrzerzen & " ;   Błędów: " & Form_Status_Bledow
            Label1.Refresh()
        End If
        Application.DoEvents()
        If DGV_Status.Visible = True Then
            WczytajDGV(1)
            If DGV_Status.Rows.Count > 0 Then
                DGV_Status.FirstDisplayedScrollingRowIndex = DGV_Status.Rows.Count - 1
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Forces a repaint whenever the form gains focus.
    ''' </summary>
    Private Sub Form_Status_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Refresh()

    End Sub

    Private Sub Button_Zamknij_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click

    End Sub

    ''' <summary>
    ''' Has no Handles clause here, so it runs only if wired elsewhere; a null cell value would give
    ''' an empty _t and an empty loop.
    ''' </summary>
    Private Sub DGV_Status_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Dim _t As String = DGV_Status.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

        Dim _t2 As String = "||"
        For i As Integer = 1 To _t.Length
            _t2 = _t2 & Mid(_t, i, 1)
            ' Integer and real division agree only when i is a multiple of 100; for 250
            ' characters, "||" is inserted after the 100th and the 200th.
            If i \ 100 = i / 100 Then _t2 = _t2 & "||"
        Next

        ' Each line break in the text becomes a single "|" in the text passed to Komunikat_Flat.
        _t2 = Replace(_t2, vbCrLf, "|")

        Komunikat_Flat(_Tlo.Szare, _Ikona.ICO_Informacja, "Pozycja okna statusu", _t2, "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK)

    End Sub

    Private Sub Form_Status_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        ' Hiding the grid while minimized also makes the add methods skip their grid reloads until
        ' it is shown again.
        If Me.WindowState = FormWindowState.Minimized Then
            DGV_Status.Visible = False
        Else
            DGV_Status.Visible = True
        End If
    End Sub

    Private Sub Button_WyslijPoczte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_WyslijPoczte.Click
        Dim _Pom As String = "Treść statusu : " & _
            JK_Poczta_CrLF & JK_Poczta_CrLF

        ' The body is built from the grid, so only the rows the current filter shows are included.
        For Each _Row As DataGridViewRow In DGV_Status.Rows
            _Pom = _Pom & _Row.Cells("DGV_COLUMN_godzina").Value.ToString & "   ==>  " & _Row.Cells("DGV_COLUMN_OPIS").Value.ToString.Trim & JK_Poczta_CrLF
        Next

        ' Sends the body to JK_Poczta_Adres_Dla_Bledow, with the assembly name in the subject
        ' line.
        JK_Wyslij_Poczte(JK_Poczta_Adres_Dla_Bledow, "Log statusu z aplikacji : " & My.Application.Info.AssemblyName.Trim, _Pom, True)
    End Sub

    Private Sub Button_Ukryj_Pokaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ukryj_Pokaz.Click
        ' Toggles the grid and swaps the button image to match its state.
        If DGV_Status.Visible = True Then
            DGV_Status.Visible = False
            Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
        Else
            DGV_Status.Visible = True
            Button_Ukryj_Pokaz.Image = My.Resources.Zwin_16x16
            ' Reloads on show so that messages added while the grid was hidden appear.
            WczytajDGV(1)
        End If
    End Sub


    Private Sub DGV_Status_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Status.CellDoubleClick
        ' Only the first selected cell is shown.
        If DGV_Status.SelectedCells.Count > 0 Then
            Dim _Blad As String = ""
            ' RowPrePaint sets back colours only on DGV_COLUMN_OPIS cells, so the suffix appears
            ' only when the first selected cell is in that column.
            If DGV_Status.SelectedCells.Item(0).Style.BackColor = Color.Orange Then _Blad = " - ostrzeżenie."
            If DGV_Status.SelectedCells.Item(0).Style.BackColor = Color.OrangeRed Then _Blad = " - błąd."

            Komunikat_Flat(_Tlo.Szare, _Ikona.ICO_Uwaga, "Pozycja statusu" & IIf(_Blad <> "", _Blad, ""), Komunikat_Podziel(DGV_Status.SelectedCells.Item(0).Value, "|"),
                            "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK)
        End If
    End Sub

    Private Sub DGV_Status_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DGV_Status.RowPrePaint
        ' pom_status_id = 3 zielony
        '               = 2 czerwony
        '               = 1 zolty
        '               = 0 biały

        Dim senderGrid As DataGridView = DirectCast(sender, DataGridView)

        ' The status column of the bound row decides the colour of the description cell.
        Dim tmp As Object = senderGrid.Rows(e.RowIndex).Cells.Item("DGV_COLUMN_Status").Value

        ' Compares the Object value with integers; status 0, DBNull or any other value matches no
        ' case, and the cell keeps its current style.
        Select Case tmp
            Case 3
                With senderGrid.Rows(e.RowIndex).Cells.Item("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.YellowGreen
                    ' Runs on every row paint, so the colour follows whatever status the row holds
                    ' when it is drawn.
                    .Style.ApplyStyle(.Style)
                End With
            Case 2
                With senderGrid.Rows(e.RowIndex).Cells.Item("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.OrangeRed
                    .Style.ApplyStyle(.Style)
                End With
            Case 1
                With senderGrid.Rows(e.RowIndex).Cells.Item("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.Orange
                    .Style.ApplyStyle(.Style)
                End With
        End Select
    End Sub
End Class
