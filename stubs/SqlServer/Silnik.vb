' STAND-IN for Microsoft SQL Server: the engine. Runs the translated statements on SQLite, one
' database file per catalog, and keeps the CREATE FUNCTION ... RETURNS TABLE texts.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Enum TypKolumny
    Int
    BigInt
    Bit
    Float
    DateTime
    NVarChar
    [Decimal]
End Enum

''' <summary>A statement's result: rows with their columns, a row count, or an error.</summary>
Public Class Wynik
    Public Kolumny As List(Of String)
    Public Typy As List(Of TypKolumny)
    ''' <summary>Each column's scale (decimals), used by the decimal columns.</summary>
    Public Skale As List(Of Integer)
    Public Wiersze As New List(Of Object())
    Public Ile As Integer = -1
    Public Blad As String
End Class

Public Class Silnik
    Private ReadOnly _Folder As String
    Private ReadOnly _Bazy As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal folder As String)
        _Folder = folder
        Directory.CreateDirectory(folder)
    End Sub

    Public Function CzyJest(ByVal katalog As String) As Boolean
        Return File.Exists(Path.Combine(_Folder, katalog & ".db"))
    End Function

    Private Function Baza(ByVal katalog As String) As SqliteConnection
        SyncLock _Bazy
            If Not _Bazy.ContainsKey(katalog) Then
                Dim c As New SqliteConnection("Data Source=" & Path.Combine(_Folder, katalog & ".db"))
                c.Open()
                ' Result columns are named as the query writes them, as SQL Server names them.
                Using k As New SqliteCommand("PRAGMA short_column_names = OFF; PRAGMA full_column_names = OFF; CREATE TABLE IF NOT EXISTS __functions (name TEXT PRIMARY KEY, params TEXT, body TEXT)", c)
                    k.ExecuteNonQuery()
                End Using
                _Bazy(katalog) = c
            End If
            Return _Bazy(katalog)
        End SyncLock
    End Function

    ''' <summary>Runs a batch; it stops at the first statement that fails.</summary>
    Public Function Wykonaj(ByVal katalog As String, ByVal sql As String, ByVal parametry As Dictionary(Of String, Object)) As List(Of Wynik)
        Dim _Wyniki As New List(Of Wynik)
        Dim c As SqliteConnection = Baza(katalog)
        SyncLock c
            For Each _Polecenie As String In Dialekt.Podziel(sql)
                Dim w As New Wynik
                Try
                    Dim f As Match = Regex.Match(_Polecenie, "^\s*CREATE\s+FUNCTION\s+(?:\[?dbo\]?\.)?\[?(\w+)\]?\s*\(((?:[^()]|\([^()]*\))*)\)\s*RETURNS\s+TABLE.*?\bAS\s+RETURN\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    If f.Success Then
                        Using k As New SqliteCommand("INSERT INTO __functions (name, params, body) VALUES (@n, @p, @b)", c)
                            k.Parameters.AddWithValue("@n", f.Groups(1).Value)
                            k.Parameters.AddWithValue("@p", String.Join(",", Regex.Matches(f.Groups(2).Value, "@\w+").Cast(Of Match).Select(Function(m) m.Value)))
                            k.Parameters.AddWithValue("@b", f.Groups(3).Value)
                            k.ExecuteNonQuery()
                        End Using
                    Else
                        Using k As New SqliteCommand(Dialekt.Tlumacz(_Polecenie, Funkcje(c)), c)
                            If parametry IsNot Nothing Then
                                For Each p In parametry
                                    If k.CommandText.IndexOf(p.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then k.Parameters.AddWithValue(p.Key, p.Value)
                                Next
                            End If
                            ' Only statements starting with SELECT or WITH return rows here;
                            ' others give a count or -1, even where SQL Server would send a result
                            ' set, as with INSERT ... OUTPUT.
                            If Regex.IsMatch(_Polecenie, "^\s*(SELECT|WITH)\b", RegexOptions.IgnoreCase) Then
                                Czytaj(k, w)
                            Else
                                w.Ile = k.ExecuteNonQuery()
                                If Not Regex.IsMatch(_Polecenie, "^\s*(INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase) Then w.Ile = -1
                            End If
                        End Using
                    End If
                Catch ex As Exception
                    w.Blad = ex.Message
                End Try
                _Wyniki.Add(w)
                ' SQL Server goes on with the batch after many statement-level errors; this stub
                ' stops at the first failing statement.
                If w.Blad IsNot Nothing Then Exit For
            Next
        End SyncLock
        Return _Wyniki
    End Function

    Private Function Funkcje(ByVal c As SqliteConnection) As Dictionary(Of String, String())
        Dim _f As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        Using k As New SqliteCommand("SELECT name, params, body FROM __functions", c)
            Using r = k.ExecuteReader
                While r.Read
                    _f(r.GetString(0)) = {r.GetString(1), r.GetString(2)}
                End While
            End Using
        End Using
        Return _f
    End Function

    ''' <summary>Reads all rows; each column's type follows its values (its declared type when all are NULL).</summary>
    Private Sub Czytaj(ByVal k As SqliteCommand, ByVal w As Wynik)
        w.Kolumny = New List(Of String) : w.Typy = New List(Of TypKolumny) : w.Skale = New List(Of Integer)
        Using r = k.ExecuteReader
            For i As Integer = 0 To r.FieldCount - 1
                w.Kolumny.Add(Regex.Replace(r.GetName(i), "^[\w""]+\.""?(\w+)""?$", "$1"))
            Next
            While r.Read
                Dim _Wiersz(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    Try
                        _Wiersz(i) = r.GetValue(i)
                    Catch ex As FormatException
                        ' A value SQLite cannot convert reads as NULL here, whereas SQL Server
                        ' returns the stored value.
                        _Wiersz(i) = DBNull.Value
                    End Try
                Next
                w.Wiersze.Add(_Wiersz)
            End While
            For i As Integer = 0 To r.FieldCount - 1
                Dim _Wartosci As List(Of Object) = w.Wiersze.Select(Function(x) x(i)).Where(Function(v) Not IsDBNull(v) AndAlso v IsNot Nothing).ToList
                ' Types come from the values read, not from the column's declared type as in SQL
                ' Server, so one column can be Int in one result and BigInt in another.
                w.Typy.Add(TypZWartosci(_Wartosci, r.GetDataTypeName(i)))
                w.Skale.Add(If(w.Typy(i) = TypKolumny.Decimal, Skala(_Wartosci, r.GetDataTypeName(i)), 0))
            Next
        End Using
    End Sub

    ''' <summary>Decimal, numeric and money columns, and other non-integer numbers but float/real columns, come as decimal, as in SQL Server.</summary>
    Private Function TypZWartosci(ByVal wartosci As List(Of Object), ByVal zadeklarowany As String) As TypKolumny
        Dim _Typ As String = Regex.Replace(If(zadeklarowany, "").ToLower, "\W.*", "")
        If wartosci.Count = 0 Then
            Select Case _Typ
                Case "int", "integer", "smallint", "tinyint" : Return TypKolumny.Int
                Case "bigint" : Return TypKolumny.BigInt
                Case "bit" : Return TypKolumny.Bit
                Case "float", "real" : Return TypKolumny.Float
                Case "decimal", "numeric", "money" : Return TypKolumny.Decimal
                Case "datetime", "date" : Return TypKolumny.DateTime
                Case Else : Return TypKolumny.NVarChar
            End Select
        End If
        If wartosci.All(Function(v) TypeOf v Is Boolean) Then Return TypKolumny.Bit
        If wartosci.All(Function(v) TypeOf v Is DateTime) Then Return TypKolumny.DateTime
        Dim _Liczby As Boolean = wartosci.All(Function(v) TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal)
        If _Liczby AndAlso (_Typ = "decimal" OrElse _Typ = "numeric" OrElse _Typ = "money") Then Return TypKolumny.Decimal
        If wartosci.All(Function(v) TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is Long) Then
            Return IIf(wartosci.All(Function(v) Convert.ToInt64(v) >= Integer.MinValue AndAlso Convert.ToInt64(v) <= Integer.MaxValue), TypKolumny.Int, TypKolumny.BigInt)
        End If
        If _Liczby Then Return IIf(_Typ = "float" OrElse _Typ = "real", TypKolumny.Float, TypKolumny.Decimal)
        Return TypKolumny.NVarChar
    End Function

    ''' <summary>The declared scale, as 2 in decimal(15,2); else the most decimals of the values.</summary>
    Private Function Skala(ByVal wartosci As List(Of Object), ByVal zadeklarowany As String) As Integer
        Dim m As Match = Regex.Match(If(zadeklarowany, ""), ",\s*(\d+)\s*\)")
        If m.Success Then Return CInt(m.Groups(1).Value)
        ' Without a declared scale, the scale is the most decimals among the values, unlike SQL
        ' Server's fixed column scale.
        Return wartosci.Select(Function(v) (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF).DefaultIfEmpty(0).Max
    End Function
End Class
