' STAND-IN for Microsoft SQL Server: the T-SQL the project's statements use, rewritten for SQLite.
' Only those constructs are translated; string literals are kept out of every rewrite.
Imports System.Text
Imports System.Text.RegularExpressions

Public Module Dialekt

    Private Const Opcje As RegexOptions = RegexOptions.IgnoreCase

    ''' <summary>Splits a batch at ";" outside literals; SET ANSI_NULLS/QUOTED_IDENTIFIER lines are dropped, and so are comment lines.</summary>
    Public Function Podziel(ByVal sql As String) As List(Of String)
        Dim _Lista As New List(Of String)
        ' Only lines made entirely of a -- comment are dropped. A quote or semicolon in a comment
        ' that follows code on the same line still toggles the literal state or splits the batch.
        ' SQL Server ignores all comment text.
        sql = Regex.Replace(sql, "^\s*(SET\s+(ANSI_NULLS|QUOTED_IDENTIFIER)\s+(ON|OFF)|--.*)\s*$", "", Opcje Or RegexOptions.Multiline)
        If Regex.IsMatch(sql, "^\s*CREATE\s+FUNCTION\b", Opcje) Then
            _Lista.Add(sql)
            Return _Lista
        End If
        Dim _Biezace As New StringBuilder
        Dim _WLiterale As Boolean = False
        For Each z As Char In sql
            If z = "'"c Then _WLiterale = Not _WLiterale
            If z = ";"c AndAlso Not _WLiterale Then
                _Lista.Add(_Biezace.ToString) : _Biezace.Clear()
            Else
                _Biezace.Append(z)
            End If
        Next
        _Lista.Add(_Biezace.ToString)
        _Lista.RemoveAll(Function(s) s.Trim = "")
        Return _Lista
    End Function

    ''' <summary>Replaces each '...' literal by a marker, so no rewrite touches its text.</summary>
    Private Function Chron(ByVal sql As String, ByVal literaly As List(Of String)) As String
        Return Regex.Replace(sql, "N?('(?:[^']|'')*')", Function(m)
                                                            literaly.Add(m.Groups(1).Value)
                                                            Return ChrW(1) & (literaly.Count - 1) & ChrW(2)
                                                        End Function)
    End Function

    Private Function Przywroc(ByVal sql As String, ByVal literaly As List(Of String)) As String
        Do While sql.Contains(ChrW(1))
            sql = Regex.Replace(sql, ChrW(1) & "(\d+)" & ChrW(2), Function(m) literaly(CInt(m.Groups(1).Value)))
        Loop
        Return sql
    End Function

    Private Function Literal(ByVal wartosc As String, ByVal literaly As List(Of String)) As String
        literaly.Add("'" & wartosc.Replace("'", "''") & "'")
        Return ChrW(1) & (literaly.Count - 1) & ChrW(2)
    End Function

    ''' <summary>Position of the parenthesis closing the one at start.</summary>
    Private Function Zamkniecie(ByVal s As String, ByVal start As Integer) As Integer
        Dim _Poziom As Integer = 0
        For i As Integer = start To s.Length - 1
            If s(i) = "("c Then _Poziom += 1
            If s(i) = ")"c Then
                _Poziom -= 1
                If _Poziom = 0 Then Return i
            End If
        Next
        Return s.Length - 1
    End Function

    ''' <summary>The arguments of a call, split at top-level commas.</summary>
    Private Function Argumenty(ByVal s As String) As List(Of String)
        Dim _Lista As New List(Of String)
        Dim _Poziom As Integer = 0, _Start As Integer = 0
        For i As Integer = 0 To s.Length - 1
            If s(i) = "("c Then _Poziom += 1
            If s(i) = ")"c Then _Poziom -= 1
            If s(i) = ","c AndAlso _Poziom = 0 Then _Lista.Add(s.Substring(_Start, i - _Start).Trim) : _Start = i + 1
        Next
        _Lista.Add(s.Substring(_Start).Trim)
        Return _Lista
    End Function

    ''' <summary>Rewrites every call of a function, innermost arguments first.</summary>
    Private Function Wywolania(ByVal sql As String, ByVal nazwa As String, ByVal zamiana As Func(Of List(Of String), String)) As String
        Dim _Wzor As New Regex("\b" & nazwa & "\s*\(", Opcje)
        Dim m As Match = _Wzor.Match(sql)
        While m.Success
            Dim _Koniec As Integer = Zamkniecie(sql, m.Index + m.Length - 1)
            Dim _Srodek As String = Wywolania(sql.Substring(m.Index + m.Length, _Koniec - m.Index - m.Length), nazwa, zamiana)
            Dim _Nowe As String = zamiana(Argumenty(_Srodek))
            sql = sql.Substring(0, m.Index) & _Nowe & sql.Substring(_Koniec + 1)
            m = _Wzor.Match(sql, m.Index + _Nowe.Length)
        End While
        Return sql
    End Function

    Public Function Tlumacz(ByVal sql As String, ByVal funkcje As Dictionary(Of String, String())) As String
        Dim _Lit As New List(Of String)
        Dim s As String = Chron(sql, _Lit)

        ' OBJECT_ID(N'[dbo].[name]') is the object's name; sys.objects lists tables (U) and functions (IF).
        s = Regex.Replace(s, "OBJECT_ID\s*\(\s*" & ChrW(1) & "(\d+)" & ChrW(2) & "\s*\)", Function(m) Literal(Regex.Replace(_Lit(CInt(m.Groups(1).Value)).Trim("'"c), "^\[?dbo\]?\.|\[|\]", "", Opcje), _Lit), Opcje)
        s = Regex.Replace(s, "\bsys\.objects\b", "(SELECT name AS object_id, name, 'U' AS type FROM sqlite_master WHERE type = 'table' UNION ALL SELECT name, name, 'IF' FROM __functions) AS objects", Opcje)

        ' CDN. and dbo. prefixes; [names]; the types of CREATE TABLE keep no brackets.
        s = Regex.Replace(s, "\[?\b(CDN|dbo)\b\]?\.", "", Opcje)
        s = Regex.Replace(s, "\[(int|bigint|nvarchar|varchar|datetime|bit|float|decimal|ntext|nchar|money)\]", "$1", Opcje)
        s = Regex.Replace(s, "\[([^\]]+)\]", """$1""")
        s = Regex.Replace(s, "\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)\s+NOT\s+NULL", "INTEGER PRIMARY KEY AUTOINCREMENT", Opcje)
        s = Regex.Replace(s, ",\s*CONSTRAINT\s+""?\w+""?\s+PRIMARY\s+KEY\s+CLUSTERED\s*\([^)]*\)\s*WITH\s*\([^)]*\)\s*ON\s+""PRIMARY""", "", Opcje)
        s = Regex.Replace(s, "\)\s*ON\s+""PRIMARY""", ")", Opcje)
        s = Regex.Replace(s, "nvarchar\s*\(\s*max\s*\)", "TEXT", Opcje)


        ' Table functions: the call becomes the function's SELECT. Literal arguments are put in
        ' place; others come in through a one-row table __p, so they are read in the caller's scope.
        For Each f In funkcje
            Dim _Nazwy As String() = f.Value(0).Split(","c)
            Dim _Cialo As String = f.Value(1)
            s = Wywolania(s, f.Key, Function(a)
                                        Dim _Tekst As String = Chron(_Cialo, _Lit)
                                        Dim _Kolumny As New List(Of String)
                                        For i As Integer = 0 To _Nazwy.Length - 1
                                            If Regex.IsMatch(a(i), "^(" & ChrW(1) & "\d+" & ChrW(2) & "|-?[\d.]+)$") Then
                                                _Tekst = Regex.Replace(_Tekst, _Nazwy(i) & "\b", a(i), Opcje)
                                            Else
                                                _Kolumny.Add(a(i) & " AS p_" & _Nazwy(i).Substring(1))
                                                _Tekst = Regex.Replace(_Tekst, _Nazwy(i) & "\b", "__p.p_" & _Nazwy(i).Substring(1), Opcje)
                                            End If
                                        Next
                                        If _Kolumny.Count > 0 Then
                                            Dim m As Match = Regex.Match(_Tekst, "\bFROM\b", Opcje)
                                            _Tekst = _Tekst.Substring(0, m.Index + m.Length) & " (SELECT " & String.Join(", ", _Kolumny) & ") AS __p CROSS JOIN " & _Tekst.Substring(m.Index + m.Length)
                                        End If
                                        Return "(" & Regex.Replace(_Tekst, "\b(CDN|dbo)\.", "", Opcje) & ")"
                                    End Function)
        Next

        ' A is the inner join of "A LEFT OUTER JOIN B INNER JOIN C ON x ON y", put in parentheses.
        s = Regex.Replace(s, "LEFT\s+OUTER\s+JOIN\s+(\w+)\s+INNER\s+JOIN\s+(\w+)\s+ON\s+(.+?)\s+ON\s", "LEFT OUTER JOIN ($1 INNER JOIN $2 ON $3) ON ", Opcje)

        ' A third style argument of CONVERT is ignored here, whereas SQL Server uses it to pick
        ' the date or number format. Date targets only have their dots turned into dashes, and any
        ' target type other than date or int becomes TEXT.
        s = Wywolania(s, "CONVERT", Function(a)
                                        If a(0).ToLower.StartsWith("date") Then Return "datetime(replace(" & a(1) & ", '.', '-'))"
                                        If a(0).ToLower.StartsWith("int") Then Return "CAST(" & a(1) & " AS INTEGER)"
                                        Return "CAST(" & a(1) & " AS TEXT)"
                                    End Function)
        s = Wywolania(s, "CAST", Function(a)
                                     Dim m As Match = Regex.Match(a(0), "^(.*)\s+AS\s+(\w+)\s*(\(\s*\d+\s*\))?$", Opcje Or RegexOptions.Singleline)
                                     Select Case m.Groups(2).Value.ToLower
                                         Case "date" : Return "date(" & m.Groups(1).Value & ")"
                                         Case "datetime" : Return "datetime(" & m.Groups(1).Value & ")"
                                         Case "int", "bigint" : Return "CAST(" & m.Groups(1).Value & " AS INTEGER)"
                                         ' The length in parentheses is dropped. So CAST('abcdef'
                                         ' AS nvarchar(3)) keeps all six characters here, while
                                         ' SQL Server truncates the value to 'abc'.
                                         Case "nvarchar", "varchar", "nchar", "char" : Return "CAST(" & m.Groups(1).Value & " AS TEXT)"
                                         Case Else : Return "CAST(" & a(0) & ")"
                                     End Select
                                 End Function)
        ' SQLite's date() keeps only the date part. So DATEADD here drops the time of day, which
        ' SQL Server keeps on a datetime argument.
        s = Wywolania(s, "DATEADD", Function(a) "date(" & a(2) & ", (" & a(1) & ") || ' " & a(0).ToLower & "s')")
        s = Regex.Replace(s, "\bISNULL\s*\(", "ifnull(", Opcje)
        s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "datetime('now', 'localtime')", Opcje)
        s = Regex.Replace(s, "@@IDENTITY", "last_insert_rowid()", Opcje)

        ' SELECT TOP (n) ... becomes SELECT ... LIMIT n at the end of that SELECT.
        Dim t As Match = Regex.Match(s, "\bSELECT\s+TOP\s*\(?\s*(\d+)\s*\)?", Opcje)
        While t.Success
            Dim _Poziom As Integer = 0, _Koniec As Integer = s.Length
            For i As Integer = t.Index + t.Length To s.Length - 1
                If s(i) = "("c Then _Poziom += 1
                If s(i) = ")"c Then _Poziom -= 1
                If _Poziom < 0 Then _Koniec = i : Exit For
            Next
            s = s.Substring(0, t.Index) & "SELECT " & s.Substring(t.Index + t.Length, _Koniec - t.Index - t.Length) & " LIMIT " & t.Groups(1).Value & s.Substring(_Koniec)
            t = Regex.Match(s, "\bSELECT\s+TOP\s*\(?\s*(\d+)\s*\)?", Opcje)
        End While

        Return Przywroc(s, _Lit)
    End Function

End Module
