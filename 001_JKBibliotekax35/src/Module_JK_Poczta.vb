Imports System.Net.Mail

''' <summary>
''' Sending mail with the settings of Form_Poczta_SMTP_Ustawienia: through the SMTP server, or,
''' when "SMTP_Wylaczone" is True, through the default mail program (mailto:).
''' </summary>
Public Module Module_JK_Poczta

    Private Function Czy_Prosta_Wysylka() As Boolean
        Return Rejestr_Odczytaj("SMTP_Wylaczone").ToString <> "False"
    End Function

    ''' <summary>
    ''' The line break of a mail body: escaped for a mailto: address, plain for SMTP.
    ''' </summary>
    Public Function JK_Poczta_CrLF() As String
        Return IIf(Czy_Prosta_Wysylka(), "%0D%0A", vbCrLf)
    End Function

    ''' <summary>
    ''' The address the status log is mailed to: the mailbox of the SMTP settings.
    ''' </summary>
    Public Function JK_Poczta_Adres_Dla_Bledow() As String
        Return Rejestr_Odczytaj("SMTP_eMail").ToString
    End Function

    ''' <summary>
    ''' Sends the mail; a failure is shown, not thrown. _Czy_Komunikat = True also confirms a mail
    ''' sent through SMTP.
    ''' </summary>
    Public Sub JK_Wyslij_Poczte(ByVal _Adres As String, ByVal _Temat As String, ByVal _Tresc As String, ByVal _Czy_Komunikat As Boolean)
        Try
            If Czy_Prosta_Wysylka() Then
                Process.Start("mailto:" & _Adres & "?subject=" & Uri.EscapeDataString(_Temat) & "&body=" & Uri.EscapeDataString(_Tresc.Replace("%0D%0A", vbCrLf)))
            Else
                Dim _Haslo As String = JK_Kr(JK_Kr(Rejestr_Odczytaj("SMTP_Pass").ToString, False, ""), False, "")
                _Haslo = Mid(_Haslo, 11) : _Haslo = Mid(_Haslo, 1, _Haslo.Length - 8)
                Using _Wiadomosc As New MailMessage(Rejestr_Odczytaj("SMTP_eMail").ToString, _Adres, _Temat, _Tresc)
                    Dim _Klient As New SmtpClient(Rejestr_Odczytaj("SMTP_Host").ToString, CInt(Rejestr_Odczytaj("SMTP_port")))
                    _Klient.EnableSsl = Rejestr_Odczytaj("SMTP_SSL").ToString.ToUpper = "TAK"
                    If Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta").ToString.ToUpper = "TAK" Then
                        _Klient.Credentials = New Net.NetworkCredential(Rejestr_Odczytaj("SMTP_Login").ToString, _Haslo)
                    End If
                    _Klient.Send(_Wiadomosc)
                End Using
                If _Czy_Komunikat Then JK_Komunikat(_Tlo.Zielone, _Ikona._Informacja, "Poczta", "Wiadomość została wysłana do: " & _Adres, "", _Button_Ikona.Brak, "", _Button_Ikona.OK)
            End If
        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Poczta", "Wysłanie wiadomości NIE powiodło się.||" & Komunikat_Podziel(ex.Message, "|"), "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
        End Try
    End Sub

End Module
