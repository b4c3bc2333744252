''' <summary>
''' Opens the library dialog named on the command line, for example:
''' mono JKPrzyklad.exe Form_Status_flat
''' </summary>
Module Przyklad

    Sub Main(ByVal args() As String)
        Dim _Forma As Form
        ' Running with no argument gives the empty string, which falls to Case Else. That branch
        ' prints the usage line and returns before Application.Run, so Application.Run only ever
        ' gets a form chosen by one of the Cases.
        Select Case If(args.Length > 0, args(0), "")
            Case "Form_Log_Serwer" : _Forma = New Form_Log_Serwer
            Case "Form_Log_Serwer_flat" : _Forma = New Form_Log_Serwer_flat
            Case "Form_Poczta_SMTP_Ustawienia" : _Forma = New Form_Poczta_SMTP_Ustawienia
            Case "Form_Poczta_SMTP_Ustawienia_flat" : _Forma = New Form_Poczta_SMTP_Ustawienia_flat
            Case "Form_Autor" : _Forma = New Form_Autor
            Case "Form_Status_flat"
                ' Without SQL the status log is kept in memory.
                Module_JK_Tabele._Czy_Jest_SQL = False
                Dim _Status As New Form_Status_flat
                ' The lines are added on Shown, after the form is first displayed. The leading #Z,
                ' #P and #C are the status codes and "Koniec pracy" has none, so all four kinds of
                ' entry appear.
                AddHandler _Status.Shown, Sub()
                                              For Each _Tekst As String In {"#ZPołączono z bazą", "#PMało miejsca na dysku", "#CBłąd zapisu etykiety", "Koniec pracy"}
                                                  _Status.Dodaj_Opis_flat(_Tekst)
                                              Next
                                          End Sub
                _Forma = _Status
            Case Else
                Console.WriteLine("Użycie: JKPrzyklad.exe Form_Log_Serwer | Form_Log_Serwer_flat | Form_Poczta_SMTP_Ustawienia | " & _
                                  "Form_Poczta_SMTP_Ustawienia_flat | Form_Autor | Form_Status_flat")
                Return
        End Select
        ' Runs the message loop on the chosen form and returns when that form closes.
        Application.Run(_Forma)
    End Sub

End Module
