''' <summary>
''' Edits SMTP mail settings in a dialog that switches between simple sending and a full SMTP setup.
''' On load it reads a stored flag. The checkbox handler then either clears and disables the SMTP
''' fields or enables them and refills them from stored values. Every value goes through
''' Rejestr_Czy_jest, Rejestr_Odczytaj and Rejestr_Zapisz under fixed key names shared by the save
''' and load paths. OK writes every field back and closes with DialogResult.OK, while the close
''' button closes without saving.
''' </summary>
Public Class Form_Poczta_SMTP_Ustawienia_flat

    Private Sub Form_Poczta_SMTP_Ustawienia_flat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JK_Czy_Demo_DLL("Form_Poczta_SMTP_Ustawienia_Load")
        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave
        ' When the flag exists, the checkbox takes its stored value; Button_OK writes it from a
        ' Boolean, and here it is compared to the text "True".
        If Rejestr_Czy_jest("SMTP_Wylaczone", False) = True Then
            CheckBox_ProstaWysylka.Checked = (Rejestr_Odczytaj("SMTP_Wylaczone", False) = "True")
            ' Assigning Checked a value it already holds raises no CheckedChanged, so the handler
            ' is called directly to bring the fields in line with the flag.
            CheckBox_ProstaWysylka_CheckedChanged(sender, e)
        Else
            ' On first run the flag is created as True, so simple sending is the default until the
            ' user saves otherwise.
            Rejestr_Zapisz("SMTP_Wylaczone", True, False)
            CheckBox_ProstaWysylka.Checked = True
        End If
    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' With simple sending on, the handler has already emptied the text fields, so empty
        ' strings are stored for them.
        Rejestr_Zapisz("SMTP_Wylaczone", CheckBox_ProstaWysylka.Checked, False)
        Rejestr_Zapisz("SMTP_eMail", TextBox_eMail.Text.Trim, False)
        Rejestr_Zapisz("SMTP_Login", TextBox_Login.Text.Trim, False)
        ' The trimmed password is framed by the current date and time before two JK_Kr passes;
        ' "yyyy@MM=dd" always yields 10 characters and "HH#mm@ss" yields 8, which is exactly what
        ' the loader strips.
        Rejestr_Zapisz("SMTP_Pass", JK_Kr(JK_Kr(Format(Now, "yyyy@MM=dd") & TextBox_Haslo.Text.Trim & Format(Now, "HH#mm@ss"), True, ""), True, ""), False)
        Rejestr_Zapisz("SMTP_Host", TextBox_Host.Text.Trim, False)
        Rejestr_Zapisz("Service Provider Name (SPN)", TextBox_SPN.Text.Trim, False)
        ' TAK and NIE are the exact strings the loader compares against after upper-casing.
        Rejestr_Zapisz("SMTP_uwierzytelnienia_klienta", IIf(CheckBox_Uwierzytelnienia_Klienta.Checked = True, "TAK", "NIE"), False)
        Rejestr_Zapisz("SMTP_SSL", IIf(CheckBox_SSL.Checked = True, "TAK", "NIE"), False)
        Rejestr_Zapisz("SMTP_port", NumericUpDown1.Value, False)
        ' Callers can tell a save from a plain close by this DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CheckBox_ProstaWysylka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ProstaWysylka.CheckedChanged
        If CheckBox_ProstaWysylka.Checked = True Then
            ' Turning simple sending on discards only the shown values; stored values remain until
            ' OK overwrites them.
            TextBox_eMail.Text = ""
            TextBox_Haslo.Text = ""
            TextBox_Host.Text = ""
            TextBox_Login.Text = ""
            TextBox_SPN.Text = ""
            Label_Haslo.Enabled = False
            Label_Operator.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            TextBox_eMail.Enabled = False
            TextBox_Haslo.Enabled = False
            TextBox_Host.Enabled = False
            TextBox_Login.Enabled = False
            TextBox_SPN.Enabled = False
            CheckBox_Uwierzytelnienia_Klienta.Enabled = False
            CheckBox_SSL.Enabled = False
            NumericUpDown1.Enabled = False
        Else
            Label_Haslo.Enabled = True
            Label_Operator.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True
            TextBox_eMail.Enabled = True
            TextBox_Haslo.Enabled = True
            TextBox_Host.Enabled = True
            TextBox_Login.Enabled = True
            TextBox_SPN.Enabled = True
            CheckBox_Uwierzytelnienia_Klienta.Enabled = True
            CheckBox_SSL.Enabled = True
            NumericUpDown1.Enabled = True
            ' Each stored value is reloaded, and a missing key gives an empty or default value
            ' instead.
            If Rejestr_Czy_jest("SMTP_eMail", False) = True Then
                TextBox_eMail.Text = Rejestr_Odczytaj("SMTP_eMail", False)
            Else
                TextBox_eMail.Text = ""
            End If

            If Rejestr_Czy_jest("SMTP_Login", False) = True Then
                TextBox_Login.Text = Rejestr_Odczytaj("SMTP_Login", False)
            Else
                TextBox_Login.Text = ""
            End If

            If Rejestr_Czy_jest("SMTP_Pass", False) = True Then
                Dim s As String
                ' JK_Kr is applied twice with False, mirroring the two calls with True in
                ' Button_OK_Click.
                s = JK_Kr(JK_Kr(Rejestr_Odczytaj("SMTP_Pass", False), False, ""), False, "")
                ' Mid is 1-based, so starting at 11 removes the 10-character date prefix; the next
                ' line cuts the 8-character time suffix, leaving the password.
                s = Mid(s, 11)
                s = Mid(s, 1, s.Length - 8)
                TextBox_Haslo.Text = s
            Else
                TextBox_Haslo.Text = ""
            End If

            If Rejestr_Czy_jest("SMTP_Host", False) = True Then
                TextBox_Host.Text = Rejestr_Odczytaj("SMTP_Host", False)
            Else
                TextBox_Host.Text = ""
            End If

            If Rejestr_Czy_jest("Service Provider Name (SPN)", False) = True Then
                TextBox_SPN.Text = Rejestr_Odczytaj("Service Provider Name (SPN)", False)
            Else
                ' The SPN default is built from the host loaded just above, so the host must be
                ' read first; for example, host mailhost gives SMTPSVC/mailhost.
                TextBox_SPN.Text = "SMTPSVC/" & TextBox_Host.Text
            End If

            If Rejestr_Czy_jest("SMTP_uwierzytelnienia_klienta", False) = True Then
                ' Comparing after ToUpper accepts the stored text in any letter case.
                CheckBox_Uwierzytelnienia_Klienta.Checked = IIf(Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta", False).ToString.ToUpper = "TAK", True, False)
            Else
                CheckBox_Uwierzytelnienia_Klienta.Checked = False
            End If

            If Rejestr_Czy_jest("SMTP_SSL", False) = True Then
                CheckBox_SSL.Checked = IIf(Rejestr_Odczytaj("SMTP_SSL", False).ToString.ToUpper = "TAK", True, False)
            Else
                CheckBox_SSL.Checked = False
            End If

            If Rejestr_Czy_jest("SMTP_port", False) = True Then
                NumericUpDown1.Value = Rejestr_Odczytaj("SMTP_port", False)
            Else
                ' Port 25, the standard SMTP port, is used when none has been saved.
                NumericUpDown1.Value = 25
            End If
        End If
    End Sub

End Class
