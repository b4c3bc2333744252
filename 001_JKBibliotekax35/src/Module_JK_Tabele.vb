Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Module-level connections, commands and settings here are shared by every helper.
''' Ustal_Connection or Ustal_Connection_TEST must run first: it opens Connection_Baza, and
''' Connection_Konfiguracja when _Wspolpraca_Z_Optima is True, and creates the two command objects.
''' After that the Tabela_* helpers build SQL text, run it on the chosen connection, and report
''' failures through _Bledy_Obsługa_Komunikatow instead of throwing.
''' </summary>
Public Module Module_JK_Tabele

    ''' <summary>
    ''' Connection to the company database named by _Serwer_Baza. Each Ustal_Connection or
    ''' Ustal_Connection_TEST call closes the previous one, then replaces and reopens it.
    ''' Tabela_Select uses it directly, and the Baza command is bound to it.
    ''' </summary>
    Public Connection_Baza As SqlConnection
    ''' <summary>
    ''' Connection to the configuration database named by _Serwer_Konfiguracja. It is opened only
    ''' when _Wspolpraca_Z_Optima is True, so helpers called with _Czy_Konfiguracja = True need that
    ''' flag set at connect time.
    ''' </summary>
    Public Connection_Konfiguracja As SqlConnection

    ''' <summary>
    ''' Single shared command on Connection_Baza. Every execute helper overwrites its CommandText
    ''' before running, so its text and parameters always belong to the latest call, and two calls
    ''' must not run at the same time.
    ''' </summary>
    Public Tabela_WykonajPolecenie_Baza_Command As SqlCommand
    ''' <summary>
    ''' Same shared pattern as the Baza command but bound to Connection_Konfiguracja. Within this
    ''' module it is created only by the connect functions, and only when _Wspolpraca_Z_Optima is
    ''' True.
    ''' </summary>
    Public Tabela_WykonajPolecenie_Konfiguracja_Command As SqlCommand
    '
    Public _Button_Aktualizacji
    '
    Public _Wspolpraca_Z_Optima As Boolean = True
    ''' <summary>
    ''' Here it is only passed to JK_Licencja. It does not change connection setup, unlike
    ''' _Wspolpraca_Z_Optima, which decides whether the configuration connection and command are
    ''' created.
    ''' </summary>
    Public _Wspolpraca_Z_Subiekt As Boolean = False

    ''' <summary>
    ''' When True, Ustal_Connection also makes sure JK_Nakladki exists and calls Sprawdz_Wersje. A
    ''' False answer from Sprawdz_Wersje sets the calling form's Tag to False.
    ''' </summary>
    Public _Sprawdzac_Wersje As Boolean = True
    ''' <summary>
    ''' Selects the Ustal_Connection branch. True reads server settings from the registry and opens
    ''' SQL connections. False only handles the stored-version dialog and licence calls, with no
    ''' database work.
    ''' </summary>
    Public _Czy_Jest_SQL As Boolean = True

    ''' <summary>
    ''' Built in Ustal_Connection as the registry computer name, plus a backslash and the instance
    ''' name when that is not blank. For example, computer SRV with instance OPTIMA gives
    ''' SRV\OPTIMA, and a blank instance gives just SRV.
    ''' </summary>
    Public _Serwer As String = ""
    ''' <summary>
    ''' Goes into Initial Catalog of the Connection_Baza connection string.
    ''' </summary>
    Public _Serwer_Baza As String = ""
    ''' <summary>
    ''' Firm acronym read from the registry; __OPT_Baza is derived from the same registry value.
    ''' </summary>
    Public _Serwer_Baza_Akronim As String = ""
    ''' <summary>
    ''' Goes into Initial Catalog of the Connection_Konfiguracja connection string.
    ''' </summary>
    Public _Serwer_Konfiguracja As String = ""
    ''' <summary>
    ''' Becomes True only when the registry text, trimmed and upper-cased, equals TRUE. The
    ''' connection strings then use Integrated Security=True and leave out user and password.
    ''' </summary>
    Public _Serwer_Integrated_Security As Boolean = False
    ''' <summary>
    ''' SQL login name, used in the connection strings only when integrated security is off.
    ''' </summary>
    Public _Serwer_User As String = ""
    ''' <summary>
    ''' Holds the result of JK_Kr applied to the registry value, and is written into the connection
    ''' strings as password.
    ''' </summary>
    Public _Serwer_Haslo As String = ""
    ''' <summary>
    ''' Seconds, kept as text and converted implicitly to Integer when assigned to CommandTimeout;
    ''' the default 1800 is thirty minutes. A blank or non-numeric registry value makes that
    ''' conversion throw inside the Try, which leads to the connection-failure dialog.
    ''' </summary>
    Public _Serwer_SQL_CommandTimeout As String = "1800"
    '
    Public __OPT_Operator As String = ""
    ''' <summary>
    ''' Filled like _Serwer_Haslo: the JK_Kr result for the registry value Nakladka_Haslo.
    ''' </summary>
    Public __OPT_Haslo As String = ""
    ''' <summary>
    ''' Set from Serwer_Baza_Akronim with every CDN_ occurrence removed, so CDN_FIRMA becomes FIRMA.
    ''' </summary>
    Public __OPT_Baza As String = ""
    Public __OPT_Baza_Akronim As String = ""
    ''
    ''
    Public Function Tabela_Select_DBFIV(ByVal _select As String, ByVal _from As String, ByVal _filtr As String, ByVal _sortuj As String, ByVal _strPath As String, Optional ByVal _proba_Nr As Integer = 0) As DataTable
        '
        JK_Czy_Demo_DLL("Tabela_Select_DBFIV")
        '
        Dim _Tabela As DataTable = Nothing
        '
        Dim _Komenda As String
        '
        ' select CAST(PREFIKS as VARCHAR), NUMER, ROK from Inwestycje.DBF where ROK='2011'
        '
        _Komenda = "Select " & _select & IIf(_from.Trim <> "", " FROM ", "") & _from & IIf(_filtr <> "", " WHERE " & _filtr, "") & IIf(_sortuj <> "", " ORDER BY " & _sortuj, "")
        '
        Try
            '
            Dim _Connection_String As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _strPath & ";Extended Properties=dBase IV"
            ' The Jet dBase IV provider takes Data Source as a folder and resolves the FROM name
            ' as a file in it, so _strPath is the directory and _from the file. For example,
            ' _select NUMER, _from Inwestycje.DBF and _filtr ROK='2011' run Select NUMER FROM
            ' Inwestycje.DBF WHERE ROK='2011'. Unlike Tabela_Select, _from and _filtr are appended
            ' untrimmed. Failures follow the same report-and-retry rule as Tabela_Select.
            Using _Connection As New OleDb.OleDbConnection(_Connection_String)
                _Connection.Open()
                Dim dBaseAdapter As New OleDb.OleDbDataAdapter(_Komenda, _Connection)
                Dim dBaseDataSet As New DataSet("dBaseTables")
                ' Fill loads every row into memory under the name MydBase, which the next line
                ' looks up. The DataTable stays usable after Using closes the connection.
                dBaseAdapter.Fill(dBaseDataSet, "MydBase")
                _Tabela = dBaseDataSet.Tables("MydBase")
            End Using
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & _Komenda, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                _Tabela = Tabela_Select_DBFIV(_select, _from, _filtr, _sortuj, _strPath, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return _Tabela
        '
    End Function
    ''' <summary>
    ''' Builds SELECT &lt;_select&gt; [FROM &lt;_from&gt;] [WHERE &lt;_filtr&gt;] [order by
    ''' &lt;_sortuj&gt;], trimming each part and dropping each optional clause when it is blank. For
    ''' example, ("*", "Cdn.Bazy", "Baz_Nazwa = N'X'") gives SELECT * FROM Cdn.Bazy WHERE Baz_Nazwa
    ''' = N'X', and ("GETDATE()", "", "") gives SELECT GETDATE(). Returns the filled DataTable, or
    ''' Nothing when the query fails and no retry succeeds.
    ''' </summary>
    Public Function Tabela_Select(ByVal _select As String, ByVal _from As String, ByVal _filtr As String, Optional ByVal _sortuj As String = "", Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As DataTable
        '
        Dim _Tabela As DataTable = Nothing
        '
        Dim _Komenda As String = "SELECT " & _select.Trim() & IIf(_from.Trim <> "", " FROM ", "") & _from.Trim & IIf(_filtr.Trim <> "", " WHERE " & _filtr.Trim, "").ToString() & IIf(_sortuj.Trim <> "", " order by " & _sortuj.Trim, "").ToString
        '
        Try
            '
            Dim dataAdapter As SqlDataAdapter
            '
            If _Czy_Konfiguracja Then
                ' _Czy_Konfiguracja picks the connection. The adapter builds its own command from
                ' the text rather than using the shared command objects, so the CommandTimeout set
                ' on those commands does not apply here and the adapter command's default is used.
                dataAdapter = New SqlDataAdapter(_Komenda, Connection_Konfiguracja)
            Else
                dataAdapter = New SqlDataAdapter(_Komenda, Connection_Baza)
            End If
            '
            Dim dataTable As New DataTable
            ' Fill opens the connection itself if it is closed and closes it again afterwards.
            ' When the connection is already open, as after Ustal_Connection, Fill leaves it open.
            dataAdapter.Fill(dataTable)
            ' Success clears _Bledy_Ostatni_Komunikat. On failure, the message and the command,
            ' joined by ||, go through Komunikat_Podziel to _Bledy_Obsługa_Komunikatow. If the
            ' upper-cased message contains TIMEOUT, TIME OUT, TIME-OUT or DEADLOCK and _proba_Nr
            ' is below 5, the call repeats at once with _proba_Nr + 1. A first call therefore
            ' makes at most six attempts (numbers 0 to 5) and reports each failed one.
            _Tabela = dataTable
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & _Komenda, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                _Tabela = Tabela_Select(_select, _from, _filtr, _sortuj, _Czy_Konfiguracja, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return _Tabela
        '
    End Function
    ''' <summary>
    ''' Runs non-query text on the shared command for the chosen database and returns the
    ''' affected-row count. SQL Server reports -1 for statements such as CREATE TABLE. When every
    ''' attempt fails, 0 is returned because ShowRec keeps its Integer default. Any parameter left
    ''' on the command by Tabela_WykonajPolecenie_P1 remains attached, since nothing here clears the
    ''' list. The retry rule is the same as in Tabela_Select.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie(ByVal TekstPolecenia As String, Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As Integer
        '
        Dim ShowRec As Integer
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery
                '
            End If
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & TekstPolecenia, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                ShowRec = Tabela_WykonajPolecenie(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return ShowRec
        '
    End Function
    ''' <summary>
    ''' Same flow as Tabela_WykonajPolecenie, but returns ExecuteScalar's result: the first column
    ''' of the first row. That is Nothing when the query yields no rows and DBNull.Value when the
    ''' cell is NULL. Callers must handle all of these, plus Nothing after every attempt fails.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Scalar(ByVal TekstPolecenia As String, Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As Object
        '

        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Scalar")

        ' Starts as Nothing, so a failed run without a successful retry returns Nothing.
        Dim ShowRec As Object = Nothing
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
                '
            End If
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & TekstPolecenia, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                ShowRec = Tabela_WykonajPolecenie_Scalar(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return ShowRec
        '
    End Function
    ''' <summary>
    ''' Despite the reader call, the Object returned on success is a DataTable: the reader's rows
    ''' are loaded into a new DataTable, which replaces the reader in ShowRec. After a failure the
    ''' result is Nothing, or the closed reader if the failure came during Load, so only a DataTable
    ''' result means success.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_ExecuteReader(ByVal TekstPolecenia As String, Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As Object
        '
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_ExecuteReader")

        Dim ShowRec As Object = Nothing
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteReader
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                ShowRec = Tabela_WykonajPolecenie_Baza_Command.ExecuteReader
                '
            End If
            '
            Dim _Tabela As New DataTable
            ' Load reads the reader's rows into the table. While a reader stays open, no other
            ' command can run on that SqlConnection, because these connection strings do not
            ' enable multiple active result sets.
            _Tabela.Load(ShowRec)
            ShowRec = _Tabela
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            If TypeOf ShowRec Is IDataReader Then ShowRec.Close()
            ' The reader is closed just above before any retry, because the retry reuses the same
            ' shared command and connection.
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & TekstPolecenia, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                ShowRec = Tabela_WykonajPolecenie_ExecuteReader(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return ShowRec
        '
    End Function
    ''' <summary>
    ''' Runs non-query text once, with no retry and no error reporting. Returns _Message_OK on
    ''' success or _Message_Blad on any exception, and leaves _Bledy_Ostatni_Komunikat unchanged
    ''' either way.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean, ByVal _Message_OK As String, ByVal _Message_Blad As String) As String
        '
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Message")


        ' Assigning the function name sets the default result, so only the Catch can change it to
        ' _Message_Blad.
        Tabela_WykonajPolecenie_Message = _Message_OK
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
                '
            End If
            '
        Catch ex As Exception
            '
            Tabela_WykonajPolecenie_Message = _Message_Blad
            '
        End Try
        '
    End Function
    ''' <summary>
    ''' Like Tabela_WykonajPolecenie_Message, but returns an empty string on success and the
    ''' exception text on failure, so callers test for an empty result. No retry is made.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message_Ex(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean) As String
        '

        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Message_Ex")
        '

        Tabela_WykonajPolecenie_Message_Ex = ""
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
                '
            End If
            '
        Catch ex As Exception
            '
            Tabela_WykonajPolecenie_Message_Ex = ex.Message
            '
        End Try
        '
    End Function
    Public Function Tabela_WykonajPolecenie_P1(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean, ByVal _P1_Text As String, Optional ByVal _proba_Nr As Integer = 0) As Integer
        '

        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_P1")


        Dim ShowRec As Integer
        '
        Dim _Parm As SqlParameter
        '
        _Parm = New SqlParameter("@_P1_Text", SqlDbType.NText)
        ' A new parameter object is made on each call, including each retry, so no single object
        ' is ever in two parameter collections at once.
        _Parm.Value = _P1_Text
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Clear()
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Add(_Parm)
                '
                ShowRec = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                '
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Clear()
                '
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Add(_Parm)
                '
                ShowRec = Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery
                '
            End If
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & TekstPolecenia, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                ShowRec = Tabela_WykonajPolecenie_P1(TekstPolecenia, _Czy_Konfiguracja, _P1_Text, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return ShowRec
        '
    End Function
    ''' <summary>
    ''' Passes the licence data to JK_Licencja_HASP first, then runs Ustal_Connection with the same
    ''' form and flag and returns its result. The outcome of the connection and checks is left in
    ''' _Forma_Wolajaca.Tag.
    ''' </summary>
    Public Function Ustal_Connection_HASP(ByVal _Forma_Wolajaca As Object, ByVal _Numer_HASP As String, ByVal _Numery_NIP As String, ByVal _Nazwa_BR As String, ByVal _Licencja_Data_Do As String, ByVal _Licencja_Asysta_Do As String, ByVal _Licencja_Wersja As String, ByVal _Licencja_WersjaNr As Integer, Optional ByVal test_daty_produkcji As Boolean = True) As Boolean
        '
        JK_Licencja_HASP(_Numer_HASP, _Numery_NIP, _Nazwa_BR, _Licencja_Data_Do, _Licencja_Asysta_Do, _Licencja_Wersja, _Licencja_WersjaNr)
        '
        Ustal_Connection_HASP = Ustal_Connection(_Forma_Wolajaca, test_daty_produkcji)
        '
    End Function
    ''' <summary>
    ''' Drives start-up. It compares the stored version with the running one. The SQL branch then
    ''' reads registry settings, opens the connections and creates the module's tables; the non-SQL
    ''' branch only confirms parameters. Both are followed by the expiry, assistance and
    ''' licence-acceptance checks. The outcome is left in _Forma_Wolajaca.Tag, True to continue and
    ''' False to stop. Failing steps set it False, and the Parametry L step can set it either way.
    ''' </summary>
    Public Function Ustal_Connection(ByVal _Forma_Wolajaca As Object, Optional ByVal test_daty_produkcji As Boolean = True) As Boolean
        '
        Dim wersja As String = My.Application.Info.Version.ToString
        ' Version.ToString gives four dot-separated parts, which the comparison below indexes 0 to
        ' 3.
        Dim wersja_czesci() As String = wersja.Split(".")
        '
        If _Czy_Jest_SQL Then
            '
            If Rejestr_Czy_jest("Wersja") Then
                '
                Dim zapisana_wersja As String = Rejestr_Odczytaj("Wersja").ToString
                Dim zapisana_wersja_czesci() As String = zapisana_wersja.Split(".")
                '
                If Format(CInt(zapisana_wersja_czesci(0)), "00000") & Format(CInt(zapisana_wersja_czesci(1)), "00000") & Format(CInt(zapisana_wersja_czesci(2)), "00000") & Format(CInt(zapisana_wersja_czesci(3)), "00000") <
                   Format(CInt(wersja_czesci(0)), "00000") & Format(CInt(wersja_czesci(1)), "00000") & Format(CInt(wersja_czesci(2)), "00000") & Format(CInt(wersja_czesci(3)), "00000") Then
                    '
                    Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak")
                    '
                    Dim Form_Log_Serwer As New Form_Log_Serwer
                    '
                    If Form_Log_Serwer.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        '
                        If Command() <> "AUTOINSTALL" Then
                            '
                            JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak)
                            '
                        End If
                        '
                        _Forma_Wolajaca.Tag = False
                        '
                        Exit Function
                        '
                    End If
                    '
                End If
                '
            End If
            '
            Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
            '
            Try
                '
                _Serwer = Rejestr_Odczytaj("Serwer_Komputer") & IIf(Rejestr_Odczytaj("Serwer_Instancja").ToString.Trim = "", "", "\" & Rejestr_Odczytaj("Serwer_Instancja"))
                ' Any exception from here to the end of the Try lands in the Catch, which shows
                ' Form_Log_Serwer and, on OK, calls Ustal_Connection again from the start. That
                ' nested call runs the whole function, including the later checks. When it
                ' returns, this call also continues into those checks.
                _Serwer_Baza = Rejestr_Odczytaj("Serwer_Baza")
                _Serwer_Baza_Akronim = Rejestr_Odczytaj("Serwer_Baza_Akronim")
                _Serwer_Konfiguracja = Rejestr_Odczytaj("Serwer_Konfiguracja")
                _Serwer_Integrated_Security = IIf(Rejestr_Odczytaj("Serwer_Integrated_Security").ToString.Trim.ToUpper = "TRUE", True, False)
                _Serwer_User = Rejestr_Odczytaj("Serwer_User")
                _Serwer_Haslo = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
                _Serwer_SQL_CommandTimeout = Rejestr_Odczytaj("Serwer_SQL_CommandTimeout")
                '
                __OPT_Operator = Rejestr_Odczytaj("Nakladka_Operator")
                __OPT_Haslo = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False)
                __OPT_Baza = Replace(Rejestr_Odczytaj("Serwer_Baza_Akronim"), "CDN_", "")
                '
                Dim _Connection_String As String = "Data Source=" & _Serwer & ";" & _
                                                   "Initial Catalog=" & _Serwer_Baza & ";" & _
                                                   IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";" & _
                                                                                                                "password=" & _Serwer_Haslo).ToString
                '
                If Not IsNothing(Connection_Baza) Then Connection_Baza.Close()
                ' The previous connection was closed just above. The new one is opened at once so
                ' the command below and Tabela_Select work on an open connection.
                Connection_Baza = New SqlConnection(_Connection_String)
                Connection_Baza.Open()
                '
                Tabela_WykonajPolecenie_Baza_Command = New SqlCommand
                ' The command is recreated on each connect so it is bound to the new connection
                ' rather than the closed one.
                Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
                ' Assigning the string converts it to Integer seconds; see
                ' _Serwer_SQL_CommandTimeout for what a bad value does.
                Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = _Serwer_SQL_CommandTimeout
                Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text
                '
                If _Wspolpraca_Z_Optima = True Then
                    '
                    Dim _Connection_Konfiguracja_String As String = "Data Source=" & _Serwer & ";" & _
                                                                    "Initial Catalog=" & _Serwer_Konfiguracja & ";" & _
                                                                    IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";" & _
                                                                                                                                 "password=" & _Serwer_Haslo).ToString
                    '
                    If Not IsNothing(Connection_Konfiguracja) Then Connection_Konfiguracja.Close()
                    ' Built from the same server and credentials; only the Initial Catalog
                    ' differs, using _Serwer_Konfiguracja instead of _Serwer_Baza.
                    Connection_Konfiguracja = New SqlConnection(_Connection_Konfiguracja_String)
                    Connection_Konfiguracja.Open()
                    '
                    Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlCommand
                    Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
                    Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = _Serwer_SQL_CommandTimeout
                    Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text
                    '
                End If
                '
                _Forma_Wolajaca.Tag = True
                '
                JK_Licencja(_Wspolpraca_Z_Optima, _Wspolpraca_Z_Subiekt)
                '
                If _Czy_Jest_SQL Then
                    '
                    Call Tabela_STAT()
                    ' Tabela_STAT and Tabela_Komunikaty create JK_STAT and JK_Komunikaty on the
                    ' company database only when they are missing. Running them on every start
                    ' therefore changes nothing once the tables exist.
                    Call Tabela_Komunikaty()
                    '
                    Call Sprawdz_Komunikaty()
                    '
                    If _Sprawdzac_Wersje Then
                        '
                        Call Tabela_CDN_JK_Nakladki()
                        '
                        If Sprawdz_Wersje() = False Then
                            '
                            _Forma_Wolajaca.Tag = False
                            '
                        End If
                        '
                    End If
                    '
                End If
                '
                JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)
                ' Tag was already set True above, so these two calls run even when Sprawdz_Wersje
                ' has just set it False.
                JK_Update_Start(True, _Button_Aktualizacji)
                '   
            Catch ex As Exception
                '
                JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Informacja, "Połączenie z SQL", "Połączenie z serwerem SQL NIE powiodło się.||" & _
                                                                                   "Ustal poprawne połączenie.||" & _
                                                                                   ex.Message, "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
                '
                Dim Form_Log_Serwer As New Form_Log_Serwer
                '
                If Form_Log_Serwer.ShowDialog = Windows.Forms.DialogResult.OK Then
                    '
                    Ustal_Connection(_Forma_Wolajaca, test_daty_produkcji)
                    '   
                Else
                    '
                    JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak)
                    '
                    _Forma_Wolajaca.Tag = False
                    '
                End If
                '
            End Try
            '
        Else
            '
            Dim Form_Log_Serwer As New Form_Log_Serwer
            ' In the non-SQL branch, Tag starts True and only a cancelled Form_Log_Serwer dialog
            ' turns it False before the later checks. The form is created once here and reused by
            ' both dialog paths.
            _Forma_Wolajaca.Tag = True
            '
            If Rejestr_Czy_jest("Wersja") Then
                '
                Dim zapisana_wersja As String = Rejestr_Odczytaj("Wersja").ToString
                ' Same padded comparison as in the SQL branch. Unlike there, Wersja is written
                ' only after the dialog is accepted, and not at all when the stored version is
                ' equal or newer.
                Dim zapisana_wersja_czesci() As String = zapisana_wersja.Split(".")
                '
                If Format(CInt(zapisana_wersja_czesci(0)), "00000") & Format(CInt(zapisana_wersja_czesci(1)), "00000") & Format(CInt(zapisana_wersja_czesci(2)), "00000") & Format(CInt(zapisana_wersja_czesci(3)), "00000") <
                   Format(CInt(wersja_czesci(0)), "00000") & Format(CInt(wersja_czesci(1)), "00000") & Format(CInt(wersja_czesci(2)), "00000") & Format(CInt(wersja_czesci(3)), "00000") Then
                    '
                    Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak")
                    '
                    If Form_Log_Serwer.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        '
                        JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak)
                        '
                        _Forma_Wolajaca.Tag = False
                        '
                        Exit Function
                        '
                    End If
                    '
                    Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
                    '
                End If
                '
            Else
                '
                If Form_Log_Serwer.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    '
                    JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak)
                    '
                    _Forma_Wolajaca.Tag = False
                    '
                    Exit Function
                    '
                End If
                '
                Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString)
                '
            End If
            '
            JK_Licencja(False, False)
            '
            JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)
            ' No database work happens in this branch, and JK_Licencja receives False for both
            ' cooperation flags whatever their settings.
            JK_Update_Start(True, _Button_Aktualizacji)
            '
        End If
        '
        If test_daty_produkcji Then


            ' This block runs only when earlier steps have not set Tag False. A failed
            ' JK_Czy_Data_Produkcji_OK sets Tag False, yet the assistance warning below still runs
            ' within this block. An assistance end date earlier than 60 days from now sets
            ' _Licencja_Asysta_Wygasa: 30 days ahead gives True, 90 days ahead gives False. If
            ' CDate fails, the empty Catch keeps the flag's previous value. While the registry
            ' entry is not TAK, Form_Autor is shown.
            If _Forma_Wolajaca.Tag <> False Then
                '
                ' Sprawdzenie daty wygaśnięcia asysty
                ' 
                '
                If JK_Czy_Data_Produkcji_OK() = False Then
                    '
                    JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Uwaga!", "|Asysta na program wygasła!|" & _
                                                                               "Nie masz uprawnień do używania programu w tej wersji!|" & _
                                                                               "Zainstaluj wcześniejszą wersję programu.",
                                                                               "Zamknij program", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, False)
                    '
                    _Forma_Wolajaca.Tag = False
                    '
                End If
                '
                Try
                    '
                    If CDate(_Licencja_Asysta) < Now.AddDays(60) Then
                        '
                        _Licencja_Asysta_Wygasa = True
                        '
                    Else
                        '
                        _Licencja_Asysta_Wygasa = False
                        '
                    End If
                    '
                Catch ex As Exception
                    '
                End Try
                '
                If _Licencja_Asysta_Wygasa Then
                    '
                    If Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście") = False Then
                        '
                        Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE")
                        '
                    End If
                    '
                    ' Sprawdzenie czy wyświetlał już komunikat o asyście
                    ' 
                    If Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście").ToString.Trim.ToUpper <> "TAK" Then
                        '
                        ' Pokazywanie informacji o asyście
                        ' 
                        Dim Form_Autor As New Form_Autor
                        '
                        Form_Autor.ShowDialog()
                        '
                    End If
                    '
                End If
                '
            End If
        End If

        '
        If _Forma_Wolajaca.Tag = True Then
            '
            ' Sprawdzenie parametrów licencyjnych
            If Rejestr_Czy_jest("Parametry L") = False Then
                '
                Rejestr_Zapisz("Parametry L", "Nie")
                '
            End If
            '
            '
            ' Pokazywanie okienka do wprowadzenia kodów licencyjnych
            If Rejestr_Odczytaj("Parametry L").ToString.Trim.ToUpper <> "TAK" Then
                '
                ' Jeżeli przerwiemy instalacje lub anulujmey wyświetlanie informacji to nie zostanie zapisany
                ' wpis "Parametry L tak"
                '

                _Forma_Wolajaca.Tag = JK_Licencja_Akceptacja()
                ' Tag takes JK_Licencja_Akceptacja's answer, and Parametry L becomes Tak only when
                ' that answer is True. The acceptance window therefore appears on each start until
                ' it is accepted.
                Rejestr_Zapisz("Parametry L", IIf(_Forma_Wolajaca.tag, "Tak", "Nie"))
            End If

            '
        End If
        '
        If _Czy_Jest_SQL Then
            '
            Sprawdz_Komunikaty()
            '
        End If
        '
    End Function
    ''' <summary>
    ''' Tries the given settings without touching the registry. Its parameters share names with the
    ''' module fields and shadow them, so _Serwer and the others keep their values. However,
    ''' Connection_Baza, Connection_Konfiguracja and both shared commands are replaced, stay open
    ''' after the test, and carry a 15-second timeout. Returns True when the connections open and,
    ''' with Optima cooperation, the acronym is found in Cdn.Bazy.
    ''' </summary>
    Public Function Ustal_Connection_TEST(ByVal _Serwer As String, ByVal _Serwer_Integrated_Security As Boolean, ByVal _Serwer_User As String, ByVal _Serwer_Haslo As String, ByVal _Serwer_Baza As String, ByVal _Serwer_Konfiguracja As String, ByVal _Czy_Komunikat_OK As Boolean, ByVal _Serwer_Baza_Akronim As String) As Boolean
        '
        Ustal_Connection_TEST = False
        '
        Try
            '
            Dim _Connection_String As String = "Data Source=" & _Serwer & ";" & _
                                               "Initial Catalog=" & _Serwer_Baza & ";" & _
                                               IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";" & _
                                                                                                            "password=" & _Serwer_Haslo).ToString
            '
            If Not IsNothing(Connection_Baza) Then Connection_Baza.Close()
            Connection_Baza = New SqlConnection(_Connection_String)
            ' Open throws on a bad server, database or login; the Catch then shows the failure
            ' text and the result keeps its initial False.
            Connection_Baza.Open()
            '
            Tabela_WykonajPolecenie_Baza_Command = New SqlCommand
            Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
            ' 15 sek
            Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15
            Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text
            '
            If _Wspolpraca_Z_Optima = True Then
                '
                Dim _Connection_Konfiguracja_String As String = "Data Source=" & _Serwer & ";" & _
                                                                "Initial Catalog=" & _Serwer_Konfiguracja & ";" & _
                                                                IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";" & _
                                                                                                                             "password=" & _Serwer_Haslo).ToString
                '
                If Not IsNothing(Connection_Konfiguracja) Then Connection_Konfiguracja.Close()
                Connection_Konfiguracja = New SqlConnection(_Connection_Konfiguracja_String)
                Connection_Konfiguracja.Open()
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlCommand
                Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
                ' 15 sek
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = 15
                ' Once this command exists, the acronym lookup below can run on the configuration
                ' connection through Tabela_Select. Quotes in the acronym are doubled for the
                ' N'...' literal, so AB'C becomes N'AB''C'. The success message is shown before
                ' that lookup, so one test can show both success and the acronym failure.
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text
                '
            End If
            '
            Ustal_Connection_TEST = True
            '
            ' Czy wyświetlać komunikaty
            If _Czy_Komunikat_OK Then
                '
                JK_Komunikat(_Tlo.Zielone, _Ikona.ICO_Informacja, "Test połączenia SQL", "Test połączenia przebiegł pomyślnie.", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
                '
            End If
            '
            If _Wspolpraca_Z_Optima = True Then
                '
                Dim _Tabela_Bazy As DataTable
                '
                _Tabela_Bazy = Tabela_Select("*", "Cdn.Bazy", "Baz_Nazwa = N'" & Replace(_Serwer_Baza_Akronim, "'", "''") & "'", "", True)
                '
                If _Tabela_Bazy.Rows.Count = 0 Then
                    '
                    JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Test akronimu firmy", "Nie odnalazłem akronimu fimrmy: " & _Serwer_Baza_Akronim & "||Test NIE przebiegł pomyślnie.", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
                    ' 
                    Ustal_Connection_TEST = False
                    '
                End If
                '
            End If
            '
        Catch ex As Exception
            '
            JK_Komunikat(_Tlo.Czerwone, _Ikona.ICO_Uwaga, "Test połączenia SQL", "Test połączenia NIE przebiegł pomyślnie.||" & Komunikat_Podziel(ex.Message, "|"), "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK)
            '
        End Try
        '
    End Function
    Public Function Tabela_Insert(ByVal _tabela As String, ByVal _kolumny As String, ByVal _wartosci As String, ByVal _oddaj As String, ByVal _oddaj_ID As String, ByVal _Czy_Konfiguracja As Boolean, Optional ByVal _proba_Nr As Integer = 0) As Object
        '
        Dim ShowRec As Object = Nothing
        '
        Dim _Komenda As String = "INSERT INTO " & _
                                 _tabela.Trim() & _
                                 " (" & _kolumny.Trim & ") VALUES (" & _wartosci.Trim & "); SELECT " & _oddaj & " FROM " & _tabela & " WHERE " & _oddaj_ID & " = @@IDENTITY"
        '
        Try
            '
            If _Czy_Konfiguracja Then
                '
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = _Komenda
                ' The INSERT yields no result set, so ExecuteScalar reads the first column of the
                ' SELECT. @@IDENTITY is the last identity value made in this session in any scope,
                ' including triggers fired by the insert.
                ShowRec = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
                '
            Else
                '
                Tabela_WykonajPolecenie_Baza_Command.CommandText = _Komenda
                ShowRec = Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
                '
            End If
            '
            _Bledy_Ostatni_Komunikat = ""
            '
        Catch ex As Exception
            '
            _Bledy_Obsługa_Komunikatow("#CBłąd! " & Komunikat_Podziel(ex.Message & "||" & _Komenda, "|"))
            '
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0) Then
                '
                ShowRec = Tabela_Insert(_tabela, _kolumny, _wartosci, _oddaj, _oddaj_ID, _Czy_Konfiguracja, _proba_Nr + 1)
                '
            End If
            '
        End Try
        '
        Return ShowRec
        '
    End Function
    '
    ' Wewnętrzne tabele programu
    ' 
    Public Sub Tabela_CDN_JK_Nakladki()
        '
        Dim Tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Nakladki]') AND type in (N'U')", "", False)
        '
        If Tabela.Rows.Count = 0 Then
            '
            Dim Komenda As String = ""
            '
            Komenda = Komenda & "SET ANSI_NULLS ON" & vbCrLf
            ' The lookup above matches OBJECT_ID of dbo.JK_Nakladki with type U, a user table, so
            ' the script runs only when no such table exists. The SET lines run in the same batch,
            ' so they apply to the CREATE that follows and stay in effect on the connection
            ' afterwards. Any failure goes through Tabela_WykonajPolecenie's reporting and is not
            ' thrown.
            Komenda = Komenda & "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Komenda = Komenda & "CREATE TABLE [dbo].[JK_Nakladki](" & vbCrLf
            ' IDENTITY(1,1) numbers inserted rows 1, 2, 3 and so on; this column is the clustered
            ' primary key declared below.
            Komenda = Komenda & "[JK_Nakladki_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            ' Name and version text, each up to 50 characters and NOT NULL, so every insert must
            ' supply both.
            Komenda = Komenda & "[JK_Nakladki_Nazwa] [nvarchar](50) NOT NULL," & vbCrLf
            Komenda = Komenda & "[JK_Nakladki_Wersja] [nvarchar](50) NOT NULL," & vbCrLf
            Komenda = Komenda & "CONSTRAINT [PK_JK_Nakladki] PRIMARY KEY CLUSTERED " & vbCrLf
            Komenda = Komenda & "(" & vbCrLf
            Komenda = Komenda & "[JK_Nakladki_ID] Asc" & vbCrLf
            ' These index options are SQL Server's defaults spelled out, and ON [PRIMARY] places
            ' the index in the primary filegroup.
            Komenda = Komenda & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Komenda = Komenda & ") ON [PRIMARY]" & vbCrLf
            '
            Tabela_WykonajPolecenie(Komenda, False)
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Creates JK_STAT on the company database when the sys.objects lookup finds no user table of
    ''' that name. Ustal_Connection calls it on every SQL start, so an existing table is left as it
    ''' is.
    ''' </summary>
    Public Sub Tabela_STAT()
        '
        Dim Tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_STAT]') AND type in (N'U')", "", False)
        '
        If Tabela.Rows.Count = 0 Then
            '
            Dim Komenda As String = ""
            '
            Komenda = Komenda & "SET ANSI_NULLS ON" & vbCrLf
            Komenda = Komenda & "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Komenda = Komenda & "CREATE TABLE [dbo].[JK_STAT](" & vbCrLf
            Komenda = Komenda & "[STAT_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            Komenda = Komenda & "[STAT_Aplikacja] [nvarchar](50) NOT NULL," & vbCrLf
            Komenda = Komenda & "[STAT_Stanowisko] [nvarchar](250) NOT NULL," & vbCrLf
            ' Every column is NOT NULL, so inserts must set all five non-identity columns,
            ' including a datetime in STAT_Godzina.
            Komenda = Komenda & "[STAT_Godzina] [datetime] NOT NULL," & vbCrLf
            ' nvarchar(max) leaves the message length unbounded, up to SQL Server's large-value
            ' limit.
            Komenda = Komenda & "[STAT_Komunikat] [nvarchar](max) NOT NULL," & vbCrLf
            Komenda = Komenda & "[STAT_Status] [int] NOT NULL," & vbCrLf
            Komenda = Komenda & "CONSTRAINT [PK_JK_STAT] PRIMARY KEY CLUSTERED " & vbCrLf
            Komenda = Komenda & "(" & vbCrLf
            Komenda = Komenda & "[STAT_ID] Asc" & vbCrLf
            Komenda = Komenda & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Komenda = Komenda & ") ON [PRIMARY]" & vbCrLf
            '
            Tabela_WykonajPolecenie(Komenda, False)
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Same check-then-create pattern as Tabela_STAT, with a parallel column set prefixed
    ''' JK_Komunikaty_.
    ''' </summary>
    Public Sub Tabela_Komunikaty()
        '
        Dim Tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Komunikaty]') AND type in (N'U')", "", False)
        '
        If Tabela.Rows.Count = 0 Then
            '
            Dim Komenda As String = ""
            '
            Komenda = Komenda & "SET ANSI_NULLS ON" & vbCrLf
            Komenda = Komenda & "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Komenda = Komenda & "CREATE TABLE [dbo].[JK_Komunikaty](" & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_Aplikacja] [nvarchar](50) NOT NULL," & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_Stanowisko] [nvarchar](250) NOT NULL," & vbCrLf
            ' Data, Komunikat and Status are all NOT NULL, so every message row needs a date, text
            ' and integer status.
            Komenda = Komenda & "[JK_Komunikaty_Data] [datetime] NOT NULL," & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_Komunikat] [nvarchar](max) NOT NULL," & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_Status] [int] NOT NULL," & vbCrLf
            Komenda = Komenda & "CONSTRAINT [PK_JK_Komunikaty] PRIMARY KEY CLUSTERED " & vbCrLf
            Komenda = Komenda & "(" & vbCrLf
            Komenda = Komenda & "[JK_Komunikaty_ID] Asc" & vbCrLf
            Komenda = Komenda & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Komenda = Komenda & ") ON [PRIMARY]" & vbCrLf
            '
            Tabela_WykonajPolecenie(Komenda, False)
            '
        End If
        '
    End Sub
    '
    ' Tabele Optimy
    ' 
    Public Sub Tabela_CDN_JK_Operatorzy()
        '
        Dim Tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Operatorzy]') AND type in (N'U')", "", False)
        '
        If Tabela.Rows.Count = 0 Then
            '
            Dim Komenda As String = ""
            '
            Komenda = Komenda & "CREATE TABLE [dbo].[JK_Operatorzy]( " & vbCrLf
            ' Unlike the other create scripts, this one sends no SET lines, so whatever ANSI_NULLS
            ' and QUOTED_IDENTIFIER settings the connection currently has apply. Ustal_Connection
            ' does not call this routine.
            Komenda = Komenda & "[ID] [int] IDENTITY(1,1) NOT NULL, " & vbCrLf
            Komenda = Komenda & "[Aplikacja] [nvarchar](50) NOT NULL, " & vbCrLf
            Komenda = Komenda & "[Operator] [nvarchar](50) NOT NULL, " & vbCrLf
            ' Haslo holds a JK_Kr result of up to 50 characters; the seeded Admin row stores JK_Kr
            ' of admin with True.
            Komenda = Komenda & "[Haslo] [nvarchar](50) NOT NULL, " & vbCrLf
            ' Nine optional pairs follow, Param_n as bit and ParamT_n as nvarchar(250), all
            ' nullable, so the seeded row leaves them NULL.
            Komenda = Komenda & "[Param_1] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_1] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_2] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_2] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_3] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_3] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_4] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_4] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_5] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_5] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_6] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_6] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_7] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_7] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_8] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_8] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "[Param_9] [bit] NULL, " & vbCrLf
            Komenda = Komenda & "[ParamT_9] [nvarchar](250) NULL, " & vbCrLf
            Komenda = Komenda & "CONSTRAINT [PK_Operatorzy] PRIMARY KEY CLUSTERED  " & vbCrLf
            Komenda = Komenda & "( " & vbCrLf
            Komenda = Komenda & "[ID] Asc " & vbCrLf
            Komenda = Komenda & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbCrLf
            ' The Admin seed insert after this script runs only right after the table is created,
            ' so an existing table never gets another Admin row from this routine.
            Komenda = Komenda & ") ON [PRIMARY] " & vbCrLf
            '
            Tabela_WykonajPolecenie(Komenda, False)
            '
            '
            Tabela_Insert("JK_Operatorzy", _
                          "Aplikacja, Operator, Haslo", _
                          "'" & My.Application.Info.AssemblyName & "','Admin','" & JK_Kr("admin", True) & "'", "ID", "ID", False)
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Creates a table from a script file when the table is missing. The name, with quotes doubled,
    ''' goes into OBJECT_ID for the chosen database. Only when no user table matches is the file
    ''' read, from the application folder via JK_LastChar of the directory with a backslash, plus
    ''' the file name, and then sent. Nothing happens when the table already exists, even if the
    ''' file is absent.
    ''' </summary>
    Public Sub Sprawdz_Tabele(ByVal _Nazwa_Pliku_SQL As String, ByVal _Nazwa_Tabeli As String, ByVal _Czy_Konfiguracja As Boolean)
        '
        Dim Tabela As DataTable
        ' A quote in the table name is doubled for the N'...' literal, so O'X becomes [dbo].[O''X]
        ' inside it.
        Tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[" & Replace(_Nazwa_Tabeli, "'", "''") & "]') AND type in (N'U')", "", _Czy_Konfiguracja)
        '
        If Tabela.Rows.Count = 0 Then
            '
            Dim _Reader As StreamReader
            '
            _Reader = New StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & _Nazwa_Pliku_SQL)
            '
            Dim _Skrypt_SQL As String = ""
            '
            _Skrypt_SQL = _Reader.ReadToEnd()
            ' The whole file goes to Tabela_WykonajPolecenie as one batch. GO is a client-tool
            ' separator and not T-SQL, so a script that uses it fails there, and that error is
            ' reported rather than thrown.
            _Reader.Close()
            '
            Tabela_WykonajPolecenie(_Skrypt_SQL, _Czy_Konfiguracja)
            '
        End If
        '
    End Sub
    '
End Module
