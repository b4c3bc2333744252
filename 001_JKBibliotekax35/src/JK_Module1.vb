''' <summary>
''' Values the program sets for the library's dialogs, and the status window's data helpers.
''' </summary>
Public Module JK_Module1

    ''' <summary>
    ''' Extra parameters of Form_Log_Serwer: each entry is {registry name, default value}.
    ''' </summary>
    Public DGV_Par_Dodatkowe As ArrayList
    ''' <summary>
    ''' The program's icon for the library's dialogs; Nothing leaves the default icon.
    ''' </summary>
    Public JK_Ikona_Programu As Icon
    ''' <summary>
    ''' The program's logo for Form_Autor; Nothing leaves the designer logo and its links.
    ''' </summary>
    Public JK_Logo_Autora As Image
    Public JK_Form_Autor_Text As String = "O programie"

    ''' <summary>
    ''' Appends to _Tabela the rows newer than its last _Kolumna_ID; an empty table gets all rows.
    ''' _Ile = -1 is the caller's reload from scratch, which the empty table already gives.
    ''' </summary>
    Public Sub JK_Doczytaj_Dane2(ByVal _Forma As Form, ByVal _Tabela As DataTable, ByVal _Kolumna_ID As String, ByVal _select As String, ByVal _from As String, ByVal _filtr As String, ByVal _sortuj As String, ByVal _Ile As Integer)
        Dim _Ostatni As Object = Nothing
        If _Tabela.Rows.Count > 0 Then _Ostatni = _Tabela.Compute("MAX(" & _Kolumna_ID & ")", "")
        If Not IsNothing(_Ostatni) AndAlso Not IsDBNull(_Ostatni) Then
            _filtr = "(" & _filtr & ") AND " & _Kolumna_ID & " > " & _Ostatni
        End If
        Dim _Nowe As DataTable = Tabela_Select(_select, _from, _filtr, IIf(_sortuj = "", _Kolumna_ID, _sortuj), False)
        If Not IsNothing(_Nowe) Then _Tabela.Merge(_Nowe)
    End Sub

    Public Sub JK_Doczytaj_Dane_Wyczysc_Tabele(ByVal _Tabela As DataTable)
        _Tabela.Rows.Clear()
    End Sub

End Module
