''' <summary>
''' Edits the outgoing mail settings stored through JK_Rejestry, passing the False flag on every
''' call. On load it either restores the saved "SMTP_Wylaczone" switch or first stores True.
''' CheckBox_ProstaWysylka_CheckedChanged then either blanks and disables the SMTP fields, or
''' enables them and reloads each from its stored key, using a default where the key is missing.
''' Button_OK writes every field back, wrapping the password in timestamps and two JK_Kr passes, and
''' closes with DialogResult.OK. Button_Zamknij closes without saving.
''' </summary>
Public Class Form_Poczta_SMTP_Ustawienia

    Private Sub Form_Poczta_SMTP_Ustawienia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        JK_Czy_Demo_DLL("Form_Poczta_SMTP_Ustawienia_Load")

        ' Both buttons use the same hover handlers from JK_Funkcje_Graficzne.
        AddHandler Button_OK.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        If JK_Rejestry.Rejestr_Czy_jest("SMTP_Wylaczone", False) = True Then
            ' Only the exact stored text "True" turns simple sending on; any other stored value
            ' leaves it off.
            CheckBox_ProstaWysylka.Checked = JK_Rejestry.Rejestr_Odczytaj("SMTP_Wylaczone", False) = "True"
            ' Setting Checked raises CheckedChanged only when the value actually changes, so the
            ' handler is called directly to make sure the fields are filled or disabled to match.
            ' When the value does change, the handler runs twice, which only sets the same fields
            ' again.
            CheckBox_ProstaWysylka_CheckedChanged(sender, e)

        Else
            ' With no key stored yet, simple sending is saved as on, so the first open defaults to
            ' it.
            JK_Rejestry.Rejestr_Zapisz("SMTP_Wylaczone", True, False)
            CheckBox_ProstaWysylka.Checked = True

        End If

    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' Every key is written whatever the checkbox state. With simple sending on, the fields
        ' were blanked, so OK overwrites the saved address, login, host and SPN with empty text.
        JK_Rejestry.Rejestr_Zapisz("SMTP_Wylaczone", CheckBox_ProstaWysylka.Checked, False)
        JK_Rejestry.Rejestr_Zapisz("SMTP_eMail", TextBox_eMail.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("SMTP_Login", TextBox_Login.Text.Trim, False)
        ' The two JK_Kr calls here and in the read in CheckBox_ProstaWysylka_CheckedChanged must
        ' stay paired, and the 10- and 8-character timestamp formats must keep matching its offsets.
        JK_Rejestry.Rejestr_Zapisz("SMTP_Pass", JK_Kr(JK_Kr(Format(Now, "yyyy@MM=dd") & TextBox_Haslo.Text.Trim & Format(Now, "HH#mm@ss"), True, ""), True, ""), False)
        JK_Rejestry.Rejestr_Zapisz("SMTP_Host", TextBox_Host.Text.Trim, False)
        JK_Rejestry.Rejestr_Zapisz("Service Provider Name (SPN)", TextBox_SPN.Text.Trim, False)
        ' Flags are stored as "TAK" or "NIE", and the reads in
        ' CheckBox_ProstaWysylka_CheckedChanged compare them case-insensitively against "TAK".
        JK_Rejestry.Rejestr_Zapisz("SMTP_uwierzytelnienia_klienta", IIf(CheckBox_Uwierzytelnienia_Klienta.Checked = True, "TAK", "NIE"), False)
        JK_Rejestry.Rejestr_Zapisz("SMTP_SSL", IIf(CheckBox_SSL.Checked = True, "TAK", "NIE"), False)
        JK_Rejestry.Rejestr_Zapisz("SMTP_port", NumericUpDown1.Value, False)


        ' Setting DialogResult lets a caller tell a save apart from Button_Zamknij, which only
        ' closes.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CheckBox_ProstaWysylka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ProstaWysylka.CheckedChanged

        ' A checked box means simple sending, so the SMTP fields are emptied and locked against
        ' editing.
        If CheckBox_ProstaWysylka.Checked = True Then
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

            ' Each text setting falls back to empty text when its key is missing.
            If JK_Rejestry.Rejestr_Czy_jest("SMTP_eMail", False) = True Then
                TextBox_eMail.Text = JK_Rejestry.Rejestr_Odczytaj("SMTP_eMail", False)
            Else
                TextBox_eMail.Text = ""
            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_Login", False) = True Then
                TextBox_Login.Text = JK_Rejestry.Rejestr_Odczytaj("SMTP_Login", False)
            Else
                TextBox_Login.Text = ""
            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_Pass", False) = True Then
                ' Reverses the save by calling JK_Kr twice with False, the opposite flag to
                ' Button_OK.
                Dim Temp As String = JK_Kr(JK_Kr(JK_Rejestry.Rejestr_Odczytaj("SMTP_Pass", False), False, ""), False, "")
                ' Drops the 10-character date prefix and the 8-character time suffix; for example,
                ' a 21-character unwrapped value leaves its middle 3 characters. The value must
                ' hold at least 18 characters, since Mid rejects a negative length.
                Temp = Mid(Temp, 11) : Temp = Mid(Temp, 1, Temp.Length - 8)
                TextBox_Haslo.Text = Temp
            Else
                TextBox_Haslo.Text = ""
            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_Host", False) = True Then
                TextBox_Host.Text = JK_Rejestry.Rejestr_Odczytaj("SMTP_Host", False)
            Else
                TextBox_Host.Text = ""
            End If

            If JK_Rejestry.Rejestr_Czy_jest("Service Provider Name (SPN)", False) = True Then
                TextBox_SPN.Text = JK_Rejestry.Rejestr_Odczytaj("Service Provider Name (SPN)", False)
            Else
                ' Host is loaded before this step, so a missing SPN defaults to "SMTPSVC/" plus
                ' that host, e.g. "SMTPSVC/mail" for the host "mail".
                TextBox_SPN.Text = "SMTPSVC/" & TextBox_Host.Text
            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_uwierzytelnienia_klienta", False) = True Then
                ' Any stored text other than "TAK", in any letter case, leaves the box unchecked.
                CheckBox_Uwierzytelnienia_Klienta.Checked = IIf(JK_Rejestry.Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta", False).ToString().ToUpper() = "TAK", True, False)
            Else
                CheckBox_Uwierzytelnienia_Klienta.Checked = False
            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_SSL", False) = True Then
                CheckBox_SSL.Checked = IIf(JK_Rejestry.Rejestr_Odczytaj("SMTP_SSL", False).ToString().ToUpper() = "TAK", True, False)
            Else
                CheckBox_SSL.Checked = False

            End If

            If JK_Rejestry.Rejestr_Czy_jest("SMTP_port", False) = True Then
                ' The stored value must lie within the control's Minimum and Maximum, or the
                ' assignment throws; without a key the port defaults to 25.
                NumericUpDown1.Value = JK_Rejestry.Rejestr_Odczytaj("SMTP_port", False)
            Else
                NumericUpDown1.Value = 25
            End If


        End If

    End Sub
End Class
