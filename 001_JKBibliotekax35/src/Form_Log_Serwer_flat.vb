Public Class Form_Log_Serwer_flat
    Private Sub RadioButton_SQL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_SQL.CheckedChanged
        ' The credentials group box is enabled only while the SQL-login option is chosen, so user
        ' and password can be typed only when they apply.
        GroupBox1.Enabled = RadioButton_SQL.Checked
    End Sub

    Private Sub Button_TestujSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TestujSQL.Click
        ' Testing is refused until the extra-parameters tab has been shown once; the user is sent
        ' to that tab and must press the button again.
        If Not Czy_Byly_DodatkoweParametry Then
            TabControl1.SelectTab(TabControl1.TabPages.Item("TabPage_Dodatkowe"))
            Exit Sub
        End If
        ' Visible and Refresh are called before the connection test so the progress bar paints,
        ' because the test runs on the UI thread and blocks repaints until it returns.
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Me.Refresh()
        ' Saving is possible only after a successful test. This call passes True as the seventh
        ' argument, where the automatic install in Load passes False.
        Button_Zapisz.Enabled = Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, RadioButton_NT.Checked, _
                    TextBox_User.Text.Trim, TextBox_Haslo.Text.Trim, TextBox_Baza.Text.Trim, TextBox_Baza_KNF.Text.Trim, True, TextBox_Baza_Akronim.Text.Trim)
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' The same gate as the test button applies, so the extra values are never saved before the
        ' user has seen them.
        If Not Czy_Byly_DodatkoweParametry Then
            TabControl1.SelectTab(TabControl1.TabPages.Item("TabPage_Dodatkowe"))
            Exit Sub
        End If

        If _Czy_Jest_SQL Then
            ' A server entered as computer\instance is split at the first backslash. For example,
            ' "srv\inst" gives InStr = 4, so the instance is Mid from 5 ("inst") and the computer
            ' is Mid(1, 3) ("srv"). Load rebuilds the text by joining the two keys with a
            ' backslash.
            If InStr(TextBox_Serwer.Text.Trim, "\") Then
                JK_Rejestry.Rejestr_Zapisz("Serwer_Instancja", Mid(TextBox_Serwer.Text.Trim, InStr(TextBox_Serwer.Text.Trim, "\") + 1), False)
                JK_Rejestry.Rejestr_Zapisz("Serwer_Komputer", Mid(TextBox_Serwer.Text.Trim, 1, InStr(TextBox_Serwer.Text.Trim, "\") - 1), False)
            Else
                JK_Rejestry.Rejestr_Zapisz("Serwer_Instancja", "", False)
                JK_Rejestry.Rejestr_Zapisz("Serwer_Komputer", TextBox_Serwer.Text.Trim, False)
            End If
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza", TextBox_Baza.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza_Akronim", TextBox_Baza_Akronim.Text.Trim, False)
            ' The timeout is stored as text and is assigned straight back to NumericUpDown1.Value
            ' on load; a missing key falls back to 15.
            JK_Rejestry.Rejestr_Zapisz("Serwer_SQL_CommandTimeout", NumericUpDown1.Value.ToString, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_HASP", TextBox_HASP.Text, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Konfiguracja", TextBox_Baza_KNF.Text.Trim, False)
            ' The Boolean written here is compared with True in Load to choose between the two
            ' login radio buttons.
            JK_Rejestry.Rejestr_Zapisz("Serwer_Integrated_Security", RadioButton_NT.Checked, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_User", TextBox_User.Text.Trim, False)
            ' The password passes through JK_Kr with True before it is stored. Load reverses this
            ' by calling JK_Kr with False on the stored value.
            JK_Rejestry.Rejestr_Zapisz("Serwer_Haslo", JK_Kr(TextBox_Haslo.Text.Trim, True, ""), False)
        End If

        ' The update addresses and the local-folder choice are saved whether or not SQL is used,
        ' matching Load, which fills them in both cases.
        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW1", TextBox_Aktualizacja.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW3", TextBox_Aktualizacja_Zapasowa.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW2", TextBox_UnPacker.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Lokalny", TextBox_LL.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", RadioButton_LL.Checked, False)

        If _Czy_Jest_SQL Then
            JK_Rejestry.Rejestr_Zapisz("Wspolpraca_Z_Optima", _Wspolpraca_Z_Optima, False)
            JK_Rejestry.Rejestr_Zapisz("Wspolpraca_Z_Subiekt", _Wspolpraca_Z_Subiekt, False)
            ' Operator credentials are kept only when at least one of the two cooperation flags is
            ' set; otherwise both keys are overwritten with empty strings.
            If _Wspolpraca_Z_Optima Or _Wspolpraca_Z_Subiekt Then
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", TextBox_Nakladka_Operator.Text.Trim, False)
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", JK_Kr(TextBox_Nakladka_Haslo.Text.Trim, True, ""), False)
            Else
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", "", False)
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", "", False)
            End If
        End If

        '------------------PAR_DODATKOWE
        For Each row As DataGridViewRow In DGV_Dodatkowe.Rows
            ' Each grid row is saved under the registry key named in its description cell. If that
            ' write throws, the key is written again with an empty string so it still exists.
            Try
                JK_Rejestry.Rejestr_Zapisz(row.Cells("DGV_Dodatkowe_OPIS").Value, row.Cells("DGV_Dodatkowe_Wartosc").Value, False)
            Catch ex As Exception
                JK_Rejestry.Rejestr_Zapisz(row.Cells("DGV_Dodatkowe_OPIS").Value, "", False)
            End Try
        Next
        ' Closing the form ends the save. When this handler runs from Load under AUTOINSTALL, the
        ' form closes during loading.
        Me.Close()
    End Sub

    Private Sub RadioButton_WWW_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_WWW.CheckedChanged
        GroupBox2.Enabled = RadioButton_WWW.Checked
        TextBox_LL.Enabled = Not RadioButton_WWW.Checked
    End Sub
    ''' <summary>
    ''' Load fills every field from the registry, using a built-in default for each missing key. The
    ''' order matters: the cooperation flags are read from the registry only near the end, so the
    ''' earlier checks use the values the flags already had when the form opened.
    ''' </summary>
    Private Sub Form_Log_Serwer_flat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = JK_Ikona_Programu

        AddHandler Button_Zapisz.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zapisz.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_TestujSQL.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_TestujSQL.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave


        ' Without SQL there is nothing to test, so the test button is hidden and saving is allowed
        ' at once.
        If Not _Czy_Jest_SQL Then
            Button_TestujSQL.Visible = False
            Button_Zapisz.Enabled = True
        End If

        ' By VB precedence this reads (Not _Wspolpraca_Z_Optima And Not _Wspolpraca_Z_Subiekt) Or
        ' Not _Czy_Jest_SQL. The NIP entry is therefore added when neither flag is set, or
        ' whenever SQL is absent.
        If Not _Wspolpraca_Z_Optima And Not _Wspolpraca_Z_Subiekt Or Not _Czy_Jest_SQL Then
            If IsNothing(DGV_Par_Dodatkowe) Then
                DGV_Par_Dodatkowe = New ArrayList
            End If
            Dim par(1) As String
            par(0) = "NIP"
            par(1) = "wprowadź NIP firmy"
            ' Entries are String arrays whose element 0 is the key. The Any check stops a second
            ' NIP row from appearing when the form is opened again and the list is shared.
            If Not DGV_Par_Dodatkowe.Cast(Of Object).Any(Function(p) p(0) = "NIP") Then DGV_Par_Dodatkowe.Add(par)

        End If
        If _Czy_Jest_SQL Then
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Komputer", False) Then
                TextBox_Serwer.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Komputer", False)
            Else
                TextBox_Serwer.Text = "localhost"
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Instancja", False) Then
                ' A backslash is appended only for a non-empty stored instance. A missing instance
                ' key gets a fixed default instance name instead.
                If JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False).ToString.Trim <> "" Then
                    TextBox_Serwer.Text = TextBox_Serwer.Text & "\"
                    TextBox_Serwer.Text = TextBox_Serwer.Text & JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False)
                End If
            Else
                TextBox_Serwer.Text = TextBox_Serwer.Text & "\Optima"
            End If

            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Baza", False) Then
                TextBox_Baza.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza", False)
            Else
                TextBox_Baza.Text = "CDN_Demo"
            End If

            If _Wspolpraca_Z_Optima Then
                If JK_Rejestry.Rejestr_Czy_jest("Serwer_HASP", False) Then
                    TextBox_HASP.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_HASP", False)
                Else
                    TextBox_HASP.Text = ""
                End If

                If JK_Rejestry.Rejestr_Czy_jest("Serwer_Baza_Akronim", False) Then
                    TextBox_Baza_Akronim.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza_Akronim", False)
                Else
                    TextBox_Baza_Akronim.Text = "Demo"
                End If

                If JK_Rejestry.Rejestr_Czy_jest("Serwer_Konfiguracja", False) Then
                    TextBox_Baza_KNF.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Konfiguracja", False)
                Else
                    TextBox_Baza_KNF.Text = "CDN_KNF_Konfiguracja"
                End If
            Else
                ' When the first cooperation flag is off, its HASP, configuration-database and
                ' acronym fields and their labels are hidden. They are still saved at their
                ' current text.
                Label_HASP.Visible = False
                TextBox_HASP.Visible = False
                TextBox_Baza_KNF.Visible = False
                Label_Baza_konfiguracyjna.Visible = False
                TextBox_Baza_Akronim.Visible = False
                Label4.Visible = False
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_SQL_CommandTimeout", False) Then
                NumericUpDown1.Value = JK_Rejestry.Rejestr_Odczytaj("Serwer_SQL_CommandTimeout", False)
            Else
                NumericUpDown1.Value = 15
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Integrated_Security", False) Then
                ' The stored value is compared with True, so any other stored value selects SQL
                ' login. A missing key defaults to NT login.
                If JK_Rejestry.Rejestr_Odczytaj("Serwer_Integrated_Security", False) = True Then
                    RadioButton_NT.Checked = True
                Else
                    RadioButton_SQL.Checked = True
                End If
            Else
                RadioButton_NT.Checked = True
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_User", False) Then
                TextBox_User.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_User", False)
            Else
                TextBox_User.Text = ""
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Haslo", False) Then
                TextBox_Haslo.Text = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo", False), False, "")
            Else
                TextBox_Haslo.Text = ""
            End If
        Else
            ' Without SQL the database and server tabs are disposed, which removes them from the
            ' tab control.
            TabPage_Bazy.Dispose()
            TabPage_Serwer.Dispose()
        End If


        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW1", False) Then
            TextBox_Aktualizacja.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW1", False)
        Else
            TextBox_Aktualizacja.Text = "ftp://ftp.updates-a.example/Aplikacje/"
        End If
        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW3", False) Then
            TextBox_Aktualizacja_Zapasowa.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW3", False)
        Else
            TextBox_Aktualizacja_Zapasowa.Text = "ftp://ftp.updates-b.example/Aplikacje/"
        End If

        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW2", False) Then
            ' One particular stored value is replaced by a different default address when the
            ' field is filled. The new value is written to the registry only when the user saves.
            If JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW2", False) = "ftp://ftp.updates-b.example/Instalki_Inne/" Then
                TextBox_UnPacker.Text = "ftp://ftp.updates-b.example/Wspolny/"
            Else
                TextBox_UnPacker.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW2", False)
            End If
        Else
            TextBox_UnPacker.Text = "ftp://ftp.updates-b.example/Wspolny/"
        End If

        If JK_Rejestry.Rejestr_Czy_jest("Serwer_Lokalny", False) Then
            TextBox_LL.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Lokalny", False)
        Else
            TextBox_LL.Text = "\\folder\JK_Nakladki"
        End If
        If JK_Rejestry.Rejestr_Czy_jest("Serwer_Rodzaj_Aktualizacji", False) Then
            ' True selects the local-folder update source; False or a missing key selects the web
            ' source, whose handler disables TextBox_LL.
            If JK_Rejestry.Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji", False) = True Then
                RadioButton_LL.Checked = True
            Else
                RadioButton_WWW.Checked = True
            End If
        Else
            RadioButton_WWW.Checked = True
        End If

        If _Czy_Jest_SQL Then
            'PAR_NAKLADKA

            TextBox_Nakladka_Operator.Text = ""
            ' The operator fields are cleared first. If both flags are set, the second block reads
            ' the same two keys again, so the fields end with the same values.
            TextBox_Nakladka_Haslo.Text = ""
            If JK_Rejestry.Rejestr_Czy_jest("Wspolpraca_Z_Optima", False) Then
                _Wspolpraca_Z_Optima = JK_Rejestry.Rejestr_Odczytaj("Wspolpraca_Z_Optima", False)
                If _Wspolpraca_Z_Optima Then
                    TextBox_Nakladka_Operator.Text = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
                    TextBox_Nakladka_Haslo.Text = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")
                End If
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Wspolpraca_Z_Subiekt", False) Then
                _Wspolpraca_Z_Subiekt = JK_Rejestry.Rejestr_Odczytaj("Wspolpraca_Z_Subiekt", False)
                If _Wspolpraca_Z_Subiekt Then
                    TextBox_Nakladka_Operator.Text = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
                    TextBox_Nakladka_Haslo.Text = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")
                End If
            End If
            TextBox_Nakladka_Operator.Enabled = _Wspolpraca_Z_Optima Or _Wspolpraca_Z_Subiekt
            TextBox_Nakladka_Haslo.Enabled = _Wspolpraca_Z_Optima Or _Wspolpraca_Z_Subiekt

            ' The extra-parameters tab is hidden only when the grid has nothing to show and
            ' neither cooperation flag is set.
            If Not DGV_Dodatkowe.Visible And Not _Wspolpraca_Z_Optima And Not _Wspolpraca_Z_Subiekt Then
                TabPage_Dodatkowe.Hide()
            End If
        Else
            TextBox_Nakladka_Operator.Visible = False
            Label_Nakladka_Operator.Visible = False
            TextBox_Nakladka_Haslo.Visible = False
            Label_Nakladka_Haslo.Visible = False

            ' With the operator fields hidden, the grid fills the whole tab.
            DGV_Dodatkowe.Dock = DockStyle.Fill

        End If

        ' The grid rows are built only after the NIP entry may have been added above, so that
        ' entry appears in the grid.
        Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()

        If _Czy_Jest_SQL Then
            ' With the AUTOINSTALL command-line argument, the form marks the extra tab as seen,
            ' runs the connection test and saves with no user input. Calling the save handler
            ' directly does not check the Enabled state that the test result sets.
            If Command() = "AUTOINSTALL" Then
                Czy_Byly_DodatkoweParametry = True
                ProgressBar1.Visible = True
                ProgressBar1.Refresh()
                Me.Refresh()
                Button_Zapisz.Enabled = Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, RadioButton_NT.Checked, _
                            TextBox_User.Text.Trim, TextBox_Haslo.Text.Trim, TextBox_Baza.Text.Trim, TextBox_Baza_KNF.Text.Trim, False, TextBox_Baza_Akronim.Text.Trim)
                ProgressBar1.Visible = False
                Button_Zapisz_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds one grid row for each entry in DGV_Par_Dodatkowe, showing the stored registry value
    ''' when the key exists and the entry's element 1 as a default otherwise. When the list is
    ''' Nothing, the grid is hidden; the visibility check at the SQL branch reads this state.
    ''' </summary>
    Private Sub Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()
        If Not IsNothing(DGV_Par_Dodatkowe) Then
            Dim par
            DGV_Dodatkowe.Visible = True
            For Each par In DGV_Par_Dodatkowe
                Dim index As Integer
                ' Rows.Add(1) adds a single row and returns its index, which is used to fill that
                ' row's cells.
                index = DGV_Dodatkowe.Rows.Add(1)
                DGV_Dodatkowe.Rows(index).Cells.Item("DGV_Dodatkowe_OPIS").Value = par(0)
                If JK_Rejestry.Rejestr_Czy_jest(par(0), False) Then
                    DGV_Dodatkowe.Rows(index).Cells.Item("DGV_Dodatkowe_Wartosc").Value = JK_Rejestry.Rejestr_Odczytaj(par(0), False)
                Else
                    DGV_Dodatkowe.Rows(index).Cells.Item("DGV_Dodatkowe_Wartosc").Value = par(1)
                End If
            Next
        Else
            DGV_Dodatkowe.Visible = False
        End If
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The tab is recognised by its caption text, so renaming the tab page's Text would stop
        ' the save and test buttons from ever being unlocked.
        If DirectCast(sender, System.Windows.Forms.TabControl).SelectedTab.Text = "Dodatkowe parametry" Then
            Czy_Byly_DodatkoweParametry = True
        End If
    End Sub
    ''' <summary>
    ''' Starts False and blocks both the test and save buttons. It becomes True when the
    ''' extra-parameters tab is selected, or when Load runs under AUTOINSTALL.
    ''' </summary>
    Private Czy_Byly_DodatkoweParametry As Boolean = False
    Public Sub New()
        InitializeComponent()
        ' The status bar is hidden as soon as the designer controls exist.
        JK_Status_Bar.Visible = False
    End Sub

End Class
