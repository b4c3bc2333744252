''' <summary>
''' Lets the user edit database connection and update-source settings, storing each value under a
''' JK_Rejestry key. On load the controls are filled from stored values or fixed defaults;
''' SQL-related parts are hidden or disposed when Module_JK_Tabele._Czy_Jest_SQL is False, and the
''' extra-parameters grid is built from JK_Module1.DGV_Par_Dodatkowe. The test and save buttons do
''' nothing but switch tabs until the "Dodatkowe parametry" tab has been shown once, which the
''' tab-change handler records in Czy_Byly_DodatkoweParametry. A connection test sets whether save
''' is enabled, and save writes every field back and closes the form. When the command line is
''' AUTOINSTALL, load runs the test and the save itself.
''' </summary>
Public Class Form_Log_Serwer


    Private Sub Button_Zamknij_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub RadioButton_SQL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_SQL.CheckedChanged
        ' GroupBox1 can be used only while RadioButton_SQL is checked, so choosing RadioButton_NT
        ' disables it.
        GroupBox1.Enabled = RadioButton_SQL.Checked
    End Sub

    Private Sub Button_TestujSQL_Click(sender As System.Object, e As System.EventArgs) Handles Button_TestujSQL.Click
        ' Until the extra-parameters tab has been visited, a click only brings that tab forward
        ' and returns, so the user must click again. SelectTab raises SelectedIndexChanged, whose
        ' handler sets the flag when the tab caption matches.
        If Czy_Byly_DodatkoweParametry = False Then
            Dim mytab As TabPage = Me.TabControl1.TabPages.Item("TabPage_Dodatkowe")
            Me.TabControl1.SelectTab(mytab)
            Exit Sub
        End If
        ' The test call runs on the UI thread and blocks it, so the bar is shown and both controls
        ' are repainted first; otherwise the bar would not appear until the test had finished.
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Me.Refresh()
        ' Save is enabled exactly when the test returns True, so a failed test disables it again.
        ' Every text argument is trimmed, and the seventh argument is True here.
        Button_Zapisz.Enabled = JK_Bibliotekax_3_5.Module_JK_Tabele.Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, RadioButton_NT.Checked, TextBox_User.Text.Trim, TextBox_Haslo.Text.Trim, TextBox_Baza.Text.Trim, TextBox_Baza_KNF.Text.Trim, True, TextBox_Baza_Akronim.Text.Trim)
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button_Zapisz_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zapisz.Click
        If Czy_Byly_DodatkoweParametry = False Then
            Dim mytab As TabPage = Me.TabControl1.TabPages.Item("TabPage_Dodatkowe")
            Me.TabControl1.SelectTab(mytab)
            Exit Sub
        End If
        ' The SQL keys are written only in SQL mode. Without SQL, load enables save directly and
        ' no test is needed.
        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL Then
            ' InStr gives the 1-based position of the backslash, or 0, which counts as False. For
            ' "SRV\INST" the position is 4, so Mid(...,5) gives "INST" as the instance and
            ' Mid(...,1,3) gives "SRV" as the computer. Without a backslash the instance is stored
            ' empty, and load then adds no suffix.
            If InStr(TextBox_Serwer.Text.Trim, "\") Then
                JK_Rejestry.Rejestr_Zapisz("Serwer_Instancja", Mid(TextBox_Serwer.Text.Trim, InStr(TextBox_Serwer.Text.Trim, "\") + 1), False)
                JK_Rejestry.Rejestr_Zapisz("Serwer_Komputer", Mid(TextBox_Serwer.Text.Trim, 1, InStr(TextBox_Serwer.Text.Trim, "\") - 1), False)
            Else
                JK_Rejestry.Rejestr_Zapisz("Serwer_Instancja", "", False)
                JK_Rejestry.Rejestr_Zapisz("Serwer_Komputer", TextBox_Serwer.Text.Trim, False)
            End If
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza", TextBox_Baza.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza_Akronim", TextBox_Baza_Akronim.Text.Trim, False)
            ' The timeout is stored as text, and the HASP text is not trimmed, unlike the other
            ' fields.
            JK_Rejestry.Rejestr_Zapisz("Serwer_SQL_CommandTimeout", NumericUpDown1.Value.ToString, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_HASP", TextBox_HASP.Text, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Konfiguracja", TextBox_Baza_KNF.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Integrated_Security", RadioButton_NT.Checked, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_User", TextBox_User.Text.Trim, False)
            ' The password is passed through JK_Kr with True before it is stored; load passes the
            ' stored value back through JK_Kr with False, so both calls must stay matched.
            JK_Rejestry.Rejestr_Zapisz("Serwer_Haslo", Module_JK_Funkcje.JK_Kr(TextBox_Haslo.Text.Trim, True, ""), False)
        End If


        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW1", TextBox_Aktualizacja.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW3", TextBox_Aktualizacja_Zapasowa.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_WWW2", TextBox_UnPacker.Text.Trim, False)

        JK_Rejestry.Rejestr_Zapisz("Serwer_Lokalny", TextBox_LL.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Rodzaj_Aktualizacji", RadioButton_LL.Checked, False)

        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL Then
            ' These flags come from the module fields, which load may have replaced with registry
            ' values; nothing on this form changes them.
            JK_Rejestry.Rejestr_Zapisz("Wspolpraca_Z_Optima", JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima, False)
            JK_Rejestry.Rejestr_Zapisz("Wspolpraca_Z_Subiekt", JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt, False)
            ' With neither flag set, the operator and password keys are overwritten with empty
            ' strings.
            If JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima Or JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt Then
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", TextBox_Nakladka_Operator.Text.Trim, False)
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", Module_JK_Funkcje.JK_Kr(TextBox_Nakladka_Haslo.Text.Trim, True, ""), False)
            Else
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", "", False)
                JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", "", False)
            End If

        End If
        ' Each grid row writes its OPIS cell as the key and its Wartosc cell as the value. If that
        ' write throws, the same key is written again with an empty value.
        For Each _DataGridViewRow As DataGridViewRow In DGV_Dodatkowe.Rows
            Try
                JK_Rejestry.Rejestr_Zapisz(_DataGridViewRow.Cells.Item("DGV_Dodatkowe_OPIS").Value, _DataGridViewRow.Cells.Item("DGV_Dodatkowe_Wartosc").Value, False)
            Catch ex As Exception
                JK_Rejestry.Rejestr_Zapisz(_DataGridViewRow.Cells.Item("DGV_Dodatkowe_OPIS").Value, "", False)
            End Try
        Next

        Me.Close()
    End Sub

    Private Sub RadioButton_WWW_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_WWW.CheckedChanged
        GroupBox2.Enabled = RadioButton_WWW.Checked
        TextBox_LL.Enabled = Not RadioButton_WWW.Checked
    End Sub

    Private Sub Form_Log_Serwer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The hover handlers are attached at load time, once for each button.
        Me.Icon = JK_Module1.JK_Ikona_Programu
        AddHandler Button_Zapisz.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zapisz.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_TestujSQL.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_TestujSQL.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        ' Without SQL there is nothing to test, so the test button is hidden and save is available
        ' at once.
        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL = False Then
            Button_TestujSQL.Visible = False
            Button_Zapisz.Enabled = True
        End If

        ' This runs before the cooperation flags are reread from the registry below, so it sees
        ' the values already held in Module_JK_Tabele. The NIP entry is appended once.
        If (JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima = False And JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt = False) Or JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL = False Then
            If IsNothing(JK_Module1.DGV_Par_Dodatkowe) Then
                JK_Module1.DGV_Par_Dodatkowe = New ArrayList
            End If
            Dim Dod_Par() As String = {"NIP", "wprowadź NIP firmy"}
            ' DGV_Par_Dodatkowe is module-level and outlives this form, so the check on each
            ' entry's first element stops a second "NIP" entry when the form is opened again.
            If Not JK_Module1.DGV_Par_Dodatkowe.Cast(Of Object).Any(Function(p) p(0) = "NIP") Then JK_Module1.DGV_Par_Dodatkowe.Add(Dod_Par)
        End If

        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL Then
            ' A missing computer key falls back to "localhost".
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Komputer", False) Then
                TextBox_Serwer.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Komputer", False)
            Else
                TextBox_Serwer.Text = "localhost"
            End If

            ' An instance key that is present but blank adds nothing, while a missing key appends
            ' a fixed instance suffix. For example, with no stored keys the box shows "localhost\"
            ' followed by that suffix.
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Instancja", False) Then
                If JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False).ToString.Trim <> "" Then
                    TextBox_Serwer.Text &= "\"
                    TextBox_Serwer.Text &= JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False)
                End If
            Else
                TextBox_Serwer.Text &= "\Optima"
            End If
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Baza", False) Then
                TextBox_Baza.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza", False)
            Else
                TextBox_Baza.Text = "CDN_Demo"
            End If

            ' The HASP, acronym and configuration-database fields are filled only when
            ' _Wspolpraca_Z_Optima is set, and otherwise hidden. This uses the flag as held before
            ' it is reread from the registry further down.
            If JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima Then
                'HASP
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
                Label_HASP.Visible = False
                TextBox_HASP.Visible = False

                TextBox_Baza_KNF.Visible = False
                Label_Baza_konfiguracyjna.Visible = False

                TextBox_Baza_Akronim.Visible = False
                Label4.Visible = False
            End If

            ' The default command timeout is 15.
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_SQL_CommandTimeout", False) Then
                NumericUpDown1.Value = JK_Rejestry.Rejestr_Odczytaj("Serwer_SQL_CommandTimeout", False)
            Else
                NumericUpDown1.Value = 15
            End If

            ' A missing key means integrated security, so RadioButton_NT is checked.
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_Integrated_Security", False) Then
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
                TextBox_Haslo.Text = Module_JK_Funkcje.JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo", False), False, "")
            Else
                TextBox_Haslo.Text = ""
            End If
        Else
            ' Disposing the two SQL tabs removes them from the tab control.
            TabPage_Bazy.Dispose()
            TabPage_Serwer.Dispose()
        End If
        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW1", False) Then
            TextBox_Aktualizacja.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW1", False)
        Else
            TextBox_Aktualizacja.Text = "ftp://ftp.vendor-main.example/Aplikacje_Vendor/"
        End If

        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW3", False) Then
            TextBox_Aktualizacja_Zapasowa.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW3", False)
        Else
            TextBox_Aktualizacja_Zapasowa.Text = "ftp://ftp.vendor.example/Aplikacje_Vendor/"
        End If

        If JK_Rejestry.Rejestr_Czy_jest("Serwer_WWW2", False) Then
            ' One particular stored address is not shown as stored; it is replaced by the default
            ' shared-folder address. Any other stored value is shown unchanged.
            If JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW2", False) = "ftp://ftp.vendor.example/Instalki_Inne/" Then
                TextBox_UnPacker.Text = "ftp://ftp.vendor.example/Wspolny/"
            Else
                TextBox_UnPacker.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_WWW2", False)
            End If
        Else
            TextBox_UnPacker.Text = "ftp://ftp.vendor.example/Wspolny/"
        End If


        If JK_Rejestry.Rejestr_Czy_jest("Serwer_Lokalny", False) Then
            TextBox_LL.Text = JK_Rejestry.Rejestr_Odczytaj("Serwer_Lokalny", False)
        Else
            TextBox_LL.Text = "\\folder\JK_Nakladki"
        End If

        ' A stored True selects RadioButton_LL, and anything else or a missing key selects
        ' RadioButton_WWW. The WWW CheckedChanged handler then switches GroupBox2 and TextBox_LL.
        If JK_Rejestry.Rejestr_Czy_jest("Serwer_Rodzaj_Aktualizacji", False) Then
            If JK_Rejestry.Rejestr_Odczytaj("Serwer_Rodzaj_Aktualizacji", False) = True Then
                RadioButton_LL.Checked = True
            Else
                RadioButton_WWW.Checked = True
            End If
        Else
            RadioButton_WWW.Checked = True
        End If

        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL Then
            TextBox_Nakladka_Operator.Text = ""
            TextBox_Nakladka_Haslo.Text = ""

            ' The module-level cooperation flags are overwritten here from the registry. If both
            ' are True, the second block reads the same two keys again.
            If JK_Rejestry.Rejestr_Czy_jest("Wspolpraca_Z_Optima", False) Then
                JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima = JK_Rejestry.Rejestr_Odczytaj("Wspolpraca_Z_Optima", False)
                If JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima Then
                    TextBox_Nakladka_Operator.Text = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
                    TextBox_Nakladka_Haslo.Text = Module_JK_Funkcje.JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")
                End If
            End If

            If JK_Rejestry.Rejestr_Czy_jest("Wspolpraca_Z_Subiekt", False) Then
                JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt = JK_Rejestry.Rejestr_Odczytaj("Wspolpraca_Z_Subiekt", False)
                If JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt Then
                    TextBox_Nakladka_Operator.Text = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
                    TextBox_Nakladka_Haslo.Text = Module_JK_Funkcje.JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")
                End If
            End If

            TextBox_Nakladka_Operator.Enabled = JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima Or JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt
            TextBox_Nakladka_Haslo.Enabled = JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima Or JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt
            ' At this point the grid's visibility is still whatever it was before the grid is
            ' filled by the call below.
            If DGV_Dodatkowe.Visible = False And JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Optima = False And JK_Bibliotekax_3_5.Module_JK_Tabele._Wspolpraca_Z_Subiekt = False Then
                TabPage_Dodatkowe.Hide()
            End If
        Else
            TextBox_Nakladka_Operator.Visible = False
            Label_Nakladka_Operator.Visible = False
            TextBox_Nakladka_Haslo.Visible = False
            Label_Nakladka_Haslo.Visible = False
            DGV_Dodatkowe.Dock = DockStyle.Fill

        End If
        ' This runs after the NIP entry may have been added above, so that entry gets its own row.
        Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()
        If JK_Bibliotekax_3_5.Module_JK_Tabele._Czy_Jest_SQL Then
            ' This is an unattended run triggered by an AUTOINSTALL command line. It tests with
            ' False as the seventh argument, where the button passes True, and then calls the save
            ' handler, with no one there to open the extra-parameters tab.
            If Command() = "AUTOINSTALL" Then
                ' Setting the flag stops the save handler from diverting to the extra-parameters
                ' tab.
                Czy_Byly_DodatkoweParametry = True
                ProgressBar1.Visible = True
                ProgressBar1.Refresh()
                Me.Refresh()
                Button_Zapisz.Enabled = JK_Bibliotekax_3_5.Module_JK_Tabele.Ustal_Connection_TEST(TextBox_Serwer.Text.Trim, RadioButton_NT.Checked, TextBox_User.Text.Trim, TextBox_Haslo.Text.Trim, TextBox_Baza.Text.Trim, TextBox_Baza_KNF.Text.Trim, False, TextBox_Baza_Akronim.Text.Trim)
                ProgressBar1.Visible = False
                ' The handler is called directly rather than through the button, so it saves and
                ' closes the form whatever the test returned.
                Button_Zapisz_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each entry is indexed as a pair: element 0 is the registry key and the OPIS text, and
    ''' element 1 is the default value. A stored value takes precedence over the default. When the
    ''' list is Nothing the grid is hidden, so save finds no rows.
    ''' </summary>
    Private Sub Odczytaj_I_Dodaj_Wiersz_Parametrow_Dodatkowych_Par()
        If Not IsNothing(JK_Module1.DGV_Par_Dodatkowe) Then
            DGV_Dodatkowe.Visible = True
            For Each Par As Object In JK_Module1.DGV_Par_Dodatkowe
                ' Rows.Add(1) appends one row and returns its index, which is used to address the
                ' new row's cells.
                Dim Row As Integer = DGV_Dodatkowe.Rows.Add(1)
                DGV_Dodatkowe.Rows.Item(Row).Cells("DGV_Dodatkowe_OPIS").Value = Par(0)

                If JK_Rejestry.Rejestr_Czy_jest(Par(0), False) Then
                    DGV_Dodatkowe.Rows.Item(Row).Cells("DGV_Dodatkowe_Wartosc").Value = JK_Rejestry.Rejestr_Odczytaj(Par(0), False)
                Else
                    DGV_Dodatkowe.Rows.Item(Row).Cells("DGV_Dodatkowe_Wartosc").Value = Par(1)
                End If
            Next
        Else
            DGV_Dodatkowe.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' This is set by the tab-change handler and by the AUTOINSTALL path; test and save check it
    ''' first.
    ''' </summary>
    Private Czy_Byly_DodatkoweParametry As Boolean = False
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The match is on the tab's visible caption, not its name, so changing the caption text
        ' would keep the flag from ever being set by the user.
        If CType(sender, TabControl).SelectedTab.Text = "Dodatkowe parametry" Then
            Czy_Byly_DodatkoweParametry = True
        End If
    End Sub
End Class
