Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>Mail through the SMTP settings of Form_Poczta_SMTP_Ustawienia, also from the status window.</summary>
Public Class PocztaTesty

    ''' <summary>What the small SMTP listener of the test received.</summary>
    Private _Login As String = "", _Haslo As String = "", _Od As String = "", _Do As String = "", _Dane As String = ""

    Public Sub New()
        Wyczysc()
    End Sub

    ''' <summary>Answers one SMTP session on 127.0.0.1 (AUTH LOGIN or PLAIN) and keeps what it got.</summary>
    Private Function Sluchacz() As TcpListener
        ' Port 0 lets the system pick a free loopback port. The chosen port goes into the shared
        ' Port field, which Ustawienia_SMTP types into the dialog, so the listener has to be
        ' started before the settings are saved.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        Dim _Watek As New Threading.Thread(
            Sub()
                Dim c As TcpClient
                Try
                    ' When the listener is stopped before any client connects, as the refusal test
                    ' does, AcceptTcpClient throws SocketException and the thread ends without
                    ' serving anything.
                    c = l.AcceptTcpClient()
                Catch ex As SocketException
                    Return
                End Try
                Using s As NetworkStream = c.GetStream(),
                      r As New IO.StreamReader(s, Encoding.ASCII), w As New IO.StreamWriter(s, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' Z turns one base64 argument into UTF-8 text, so a password with Polish
                    ' letters comes back exactly as typed in the dialog.
                    Dim Z = Function(t As String) Encoding.UTF8.GetString(Convert.FromBase64String(t))
                    w.WriteLine("220 localhost")
                    Do
                        Dim _Linia As String = r.ReadLine()
                        If _Linia Is Nothing Then Exit Do
                        Dim _Polecenie As String = _Linia.ToUpper
                        If _Polecenie.StartsWith("EHLO") Then
                            w.WriteLine("250-localhost") : w.WriteLine("250 AUTH LOGIN PLAIN")
                        ElseIf _Polecenie.StartsWith("AUTH PLAIN") Then
                            ' The PLAIN payload either follows "AUTH PLAIN " (11 characters) on
                            ' the same line or comes on the next line. Split on NUL it gives three
                            ' parts, of which index 1 is the login and index 2 the password.
                            Dim _Czesci() As String = Z(If(_Linia.Length > 11, _Linia.Substring(11), r.ReadLine())).Split(ChrW(0))
                            _Login = _Czesci(1) : _Haslo = _Czesci(2) : w.WriteLine("235 ok")
                        ElseIf _Polecenie.StartsWith("AUTH LOGIN") Then
                            ' LOGIN sends two 334 challenges, and each one is answered by a single
                            ' base64 line.
                            w.WriteLine("334 VXNlcm5hbWU6") : _Login = Z(r.ReadLine())
                            w.WriteLine("334 UGFzc3dvcmQ6") : _Haslo = Z(r.ReadLine())
                            w.WriteLine("235 ok")
                        ElseIf _Polecenie.StartsWith("MAIL FROM:") Then
                            ' Everything after the colon is kept, including angle brackets and any
                            ' parameters, which is why the tests check these fields with
                            ' Assert.Contains.
                            _Od = _Linia.Substring(10) : w.WriteLine("250 ok")
                        ElseIf _Polecenie.StartsWith("RCPT TO:") Then
                            _Do = _Linia.Substring(8) : w.WriteLine("250 ok")
                        ElseIf _Polecenie = "DATA" Then
                            w.WriteLine("354 go")
                            Dim _d As String = r.ReadLine()
                            ' Message lines are collected until a line holding only "." and are
                            ' joined with LF instead of CRLF. So the body's two lines arrive as
                            ' "Pierwsza linia" & vbLf & "druga".
                            While _d <> "."
                                _Dane &= _d & vbLf : _d = r.ReadLine()
                            End While
                            w.WriteLine("250 ok")
                        ElseIf _Polecenie = "QUIT" Then
                            w.WriteLine("221 bye") : Exit Do
                        Else
                            ' Any other command gets 250, so the client goes on to the next step.
                            w.WriteLine("250 ok")
                        End If
                    Loop
                End Using
                ' The listener stops after one session, so each call serves exactly one message.
                l.Stop()
            End Sub) With {.IsBackground = True}
        _Watek.Start()
        Return l
    End Function

    Private Sub Czekaj()
        ' Polls every 100 ms, 50 times, for about 5 seconds until message text has arrived. On
        ' timeout it returns anyway and the assertions fail.
        For i As Integer = 1 To 50
            If _Dane.Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    <Fact>
    Public Sub Poczta_przez_zapisane_ustawienia_SMTP()
        Sluchacz()
        UI(Sub() Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia))
        UI(Sub() JK_Wyslij_Poczte("odbiorca@example.com", "Temat próby", "Pierwsza linia" & JK_Poczta_CrLF() & "druga", True))
        Czekaj()
        Assert.Equal(("uzytkownik", "tajne hasło"), (_Login, _Haslo))
        Assert.Contains("nadawca@example.com", _Od)
        Assert.Contains("odbiorca@example.com", _Do)
        Assert.Contains("Pierwsza linia" & vbLf & "druga", _Dane)
        ' Single requires exactly one message dialog, the success one, during the whole send.
        Assert.Contains("Wiadomość została wysłana do: odbiorca@example.com", Komunikaty.Single)
    End Sub

    <Fact>
    Public Sub Status_wysylany_poczta()
        Sluchacz()
        UI(Sub() Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia))
        _Czy_Jest_SQL = False
        UI(Sub()
               Using f As New Form_Status_flat
                   f.Show()
                   f.Dodaj_Opis_flat("#CBłąd zapisu")
                   Kontrolka(Of Button)(f, "Button_WyslijPoczte").PerformClick()
               End Using
           End Sub)
        Czekaj()
        Assert.Contains("nadawca@example.com", _Do)
        ' The body starts after the first blank line, which is LF LF once the listener has
        ' converted the line ends; +2 skips those two characters. The body is base64 of UTF-8 text
        ' and is decoded here.
        Dim _Tresc As String = Encoding.UTF8.GetString(Convert.FromBase64String(_Dane.Substring(_Dane.IndexOf(vbLf & vbLf) + 2)))
        ' The "#C" prefix passed to Dodaj_Opis_flat must not reach the mail. Only the description
        ' text follows the "==>" marker.
        Assert.Matches("^Treść statusu : \r\n\r\n.+   ==>  Błąd zapisu\r\n$", _Tresc)
    End Sub

    <Fact>
    Public Sub Odmowa_polaczenia_konczy_sie_komunikatem()
        ' Stopping at once leaves the port closed, so the send fails to connect and only the
        ' failure message is shown.
        Sluchacz().Stop()
        UI(Sub() Ustawienia_SMTP(New Form_Poczta_SMTP_Ustawienia))
        UI(Sub() JK_Wyslij_Poczte("odbiorca@example.com", "Temat", "Treść", True))
        Assert.Contains("Wysłanie wiadomości NIE powiodło się", Komunikaty.Single)
    End Sub

End Class
