' STAND-IN for Microsoft SQL Server, for running and testing JKZEBRA and the library here.
' It is not SQL Server: it speaks the part of TDS 7.4 that System.Data.SqlClient uses (PRELOGIN
' without encryption, LOGIN7 with SQL authentication, SQL batches, RPC sp_executesql) on
' 127.0.0.1 and runs the statements, translated by Dialekt.vb, on SQLite (Mono.Data.Sqlite), one
' database file per catalog in the data folder.
'
'   mono SqlServer.exe [--port 1433] [--user sa] [--password haslo] [--data folder]
'                      [--load CATALOG=file.sql ...]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Program

    Public Sub Main(ByVal args() As String)
        Dim _Port As Integer = 1433
        Dim _User As String = "sa", _Haslo As String = "haslo", _Dane As String = "dane"
        Dim _Ladowane As New List(Of String)
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : _Port = CInt(args(i + 1))
                Case "--user" : _User = args(i + 1)
                Case "--password" : _Haslo = args(i + 1)
                Case "--data" : _Dane = args(i + 1)
                Case "--load" : _Ladowane.Add(args(i + 1))
            End Select
        Next
        Dim _Serwer As New Serwer(_Port, _User, _Haslo, _Dane)
        For Each _l As String In _Ladowane
            _Serwer.Laduj(_l.Substring(0, _l.IndexOf("=")), _l.Substring(_l.IndexOf("=") + 1))
        Next
        _Serwer.Start()
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & _Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module

''' <summary>The listener: one thread per client connection.</summary>
Public Class Serwer
    Private ReadOnly _Sluchacz As TcpListener
    Public ReadOnly User As String, Haslo As String
    Public ReadOnly Silnik As Silnik

    Public Sub New(ByVal port As Integer, ByVal user As String, ByVal haslo As String, ByVal dane As String)
        _Sluchacz = New TcpListener(IPAddress.Loopback, port)
        Me.User = user : Me.Haslo = haslo
        Silnik = New Silnik(dane)
    End Sub

    ''' <summary>Runs a file of plain statements (separated by ";") into a catalog that has no file yet.</summary>
    Public Sub Laduj(ByVal katalog As String, ByVal plik As String)
        If Silnik.CzyJest(katalog) Then Exit Sub
        For Each _w As Wynik In Silnik.Wykonaj(katalog, File.ReadAllText(plik), Nothing)
            If _w.Blad IsNot Nothing Then Throw New InvalidDataException(plik & ": " & _w.Blad)
        Next
    End Sub

    Public Sub Start()
        _Sluchacz.Start()
        Dim _Watek As New Thread(Sub()
                                     Do
                                         Dim _Klient As TcpClient
                                         Try
                                             _Klient = _Sluchacz.AcceptTcpClient()
                                         Catch ex As Exception
                                             Exit Do
                                         End Try
                                         Dim _Sesja As New Thread(Sub() Call New Sesja(Me, _Klient).Obsluz())
                                         _Sesja.IsBackground = True
                                         _Sesja.Start()
                                     Loop
                                 End Sub)
        _Watek.IsBackground = True
        _Watek.Start()
    End Sub

    Public Sub [Stop]()
        _Sluchacz.Stop()
    End Sub
End Class

''' <summary>One client connection: reads TDS messages and answers them.</summary>
Public Class Sesja
    Private ReadOnly _Serwer As Serwer
    Private ReadOnly _Klient As TcpClient
    Private ReadOnly _Strumien As Stream
    Private _Katalog As String = "master"
    Private Const ROZMIAR_PAKIETU As Integer = 4096

    Public Sub New(ByVal serwer As Serwer, ByVal klient As TcpClient)
        _Serwer = serwer : _Klient = klient : _Strumien = klient.GetStream()
    End Sub

    Public Sub Obsluz()
        Try
            Do
                Dim _Typ As Byte
                Dim _Dane As Byte() = CzytajWiadomosc(_Typ)
                If _Dane Is Nothing Then Exit Do
                Select Case _Typ
                    Case &H12 : Wyslij(Prelogin())
                    Case &H10
                        Dim _Odp As Byte() = Login(_Dane)
                        Wyslij(_Odp)
                    Case &H1 : Wyslij(Batch(_Dane))
                    Case &H3 : Wyslij(Rpc(_Dane))
                    Case &H6
                        Dim _t As New Tokeny : _t.Done(&H20, 0, 0) : Wyslij(_t.ToArray)
                    Case Else
                        Dim _t As New Tokeny : _t.Blad(50000, "Nieobsługiwany typ wiadomości TDS " & _Typ) : _t.Done(2, 0, 0) : Wyslij(_t.ToArray)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString)
        Finally
            _Klient.Close()
        End Try
    End Sub

    Private Function CzytajDokladnie(ByVal n As Integer) As Byte()
        Dim _Bufor(n - 1) As Byte
        Dim _Przeczytane As Integer = 0
        While _Przeczytane < n
            Dim _k As Integer = _Strumien.Read(_Bufor, _Przeczytane, n - _Przeczytane)
            If _k <= 0 Then Return Nothing
            _Przeczytane += _k
        End While
        Return _Bufor
    End Function

    ''' <summary>Reads packets up to the one marked end of message.</summary>
    Private Function CzytajWiadomosc(ByRef typ As Byte) As Byte()
        Dim _Wynik As New MemoryStream
        Do
            Dim _Naglowek As Byte() = CzytajDokladnie(8)
            If _Naglowek Is Nothing Then Return Nothing
            typ = _Naglowek(0)
            Dim _Dlugosc As Integer = _Naglowek(2) * 256 + _Naglowek(3)
            Dim _Tresc As Byte() = CzytajDokladnie(_Dlugosc - 8)
            If _Tresc Is Nothing Then Return Nothing
            _Wynik.Write(_Tresc, 0, _Tresc.Length)
            If (_Naglowek(1) And 1) = 1 Then Exit Do
        Loop
        Return _Wynik.ToArray
    End Function

    Private Sub Wyslij(ByVal dane As Byte())
        Dim _Pozycja As Integer = 0
        Dim _Nr As Byte = 1
        Do
            Dim _Ile As Integer = Math.Min(ROZMIAR_PAKIETU - 8, dane.Length - _Pozycja)
            Dim _Ostatni As Boolean = _Pozycja + _Ile >= dane.Length
            Dim _Pakiet(_Ile + 7) As Byte
            _Pakiet(0) = 4 : _Pakiet(1) = IIf(_Ostatni, 1, 0)
            _Pakiet(2) = CByte((_Ile + 8) \ 256) : _Pakiet(3) = CByte((_Ile + 8) Mod 256)
            ' Header bytes 4 and 5 stay zero here, while SQL Server puts the session's SPID there.
            _Pakiet(6) = _Nr : _Nr = CByte((_Nr + 1) Mod 256)
            Array.Copy(dane, _Pozycja, _Pakiet, 8, _Ile)
            _Strumien.Write(_Pakiet, 0, _Pakiet.Length)
            _Pozycja += _Ile
            If _Ostatni Then Exit Do
        Loop
        _Strumien.Flush()
    End Sub

    Private Function Prelogin() As Byte()
        ' Options VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS, then 0xFF.
        Dim _Dane As Byte()() = {New Byte() {14, 0, 12, 56, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim _Wynik As New List(Of Byte)
        Dim _Offset As Integer = _Dane.Length * 5 + 1
        For i As Integer = 0 To _Dane.Length - 1
            _Wynik.AddRange(New Byte() {CByte(i), CByte(_Offset \ 256), CByte(_Offset Mod 256), 0, CByte(_Dane(i).Length)})
            _Offset += _Dane(i).Length
        Next
        _Wynik.Add(&HFF)
        For Each _d As Byte() In _Dane : _Wynik.AddRange(_d) : Next
        Return _Wynik.ToArray
    End Function

    Private Function Pole(ByVal dane As Byte(), ByVal miejsce As Integer) As String
        Dim _Offset As Integer = BitConverter.ToUInt16(dane, miejsce)
        Dim _Dlugosc As Integer = BitConverter.ToUInt16(dane, miejsce + 2)
        Return Encoding.Unicode.GetString(dane, _Offset, _Dlugosc * 2)
    End Function

    Private Function Login(ByVal dane As Byte()) As Byte()
        Dim _User As String = Pole(dane, 40)
        ' The TDS protocol sends the password with each byte's nibbles swapped and XORed with A5.
        Dim _Offset As Integer = BitConverter.ToUInt16(dane, 44)
        Dim _Bajty(BitConverter.ToUInt16(dane, 46) * 2 - 1) As Byte
        For i As Integer = 0 To _Bajty.Length - 1
            Dim b As Integer = dane(_Offset + i) Xor &HA5
            _Bajty(i) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        Dim _Haslo As String = Encoding.Unicode.GetString(_Bajty)
        Dim _Baza As String = Pole(dane, 68)
        If _Baza <> "" Then _Katalog = _Baza
        Dim _t As New Tokeny
        If _User <> _Serwer.User OrElse _Haslo <> _Serwer.Haslo Then
            _t.Blad(18456, "Login failed for user '" & _User & "'.", 14)
            _t.Done(2, 0, 0)
            Return _t.ToArray
        End If
        ' As SQL Server, a login to a database that has no data file is refused.
        If _Baza <> "" AndAlso Not _Serwer.Silnik.CzyJest(_Baza) Then
            _t.Blad(4060, "Cannot open database """ & _Baza & """ requested by the login. The login failed.", 11)
            _t.Done(2, 0, 0)
            Return _t.ToArray
        End If
        _t.EnvChange(1, _Katalog, "master")
        _t.EnvChange(4, ROZMIAR_PAKIETU.ToString, ROZMIAR_PAKIETU.ToString)
        _t.EnvChangeCollation()
        _t.LoginAck()
        _t.Done(0, 0, 0)
        Return _t.ToArray
    End Function

    Private Function Batch(ByVal dane As Byte()) As Byte()
        Dim _Naglowki As Integer = BitConverter.ToInt32(dane, 0)
        Dim _Sql As String = Encoding.Unicode.GetString(dane, _Naglowki, dane.Length - _Naglowki)
        Dim _t As New Tokeny
        Dim _Wyniki As List(Of Wynik) = _Serwer.Silnik.Wykonaj(_Katalog, _Sql, Nothing)
        For i As Integer = 0 To _Wyniki.Count - 1
            _t.Wynik(_Wyniki(i), &HFD, i < _Wyniki.Count - 1)
        Next
        If _Wyniki.Count = 0 Then _t.Done(0, 0, 0)
        Return _t.ToArray
    End Function

    ''' <summary>RPC: only sp_executesql (procedure id 10), as SqlCommand with parameters sends it.</summary>
    Private Function Rpc(ByVal dane As Byte()) As Byte()
        Dim r As New Czytnik(dane, BitConverter.ToInt32(dane, 0))
        Dim _NazwaDl As Integer = r.Slowo()
        ' The procedure name or id is read and then ignored, so every RPC request is run as
        ' sp_executesql. SQL Server would execute the procedure it names.
        If _NazwaDl = &HFFFF Then r.Slowo() Else r.Tekst(_NazwaDl)
        r.Slowo()
        Dim _Sql As String = Nothing
        Dim _Parametry As New Dictionary(Of String, Object)
        Dim _Nr As Integer = 0
        While r.Pozycja < dane.Length
            Dim _Nazwa As String = r.Tekst(r.Bajt())
            r.Bajt()
            Dim _Wartosc As Object = r.Wartosc()
            ' The first parameter is taken as the statement text. The second, the declaration list
            ' that SQL Server uses to type the remaining parameters, is skipped, so values keep
            ' the types the client sent.
            If _Nr = 0 Then
                _Sql = _Wartosc
            ElseIf _Nr > 1 Then
                _Parametry(_Nazwa) = _Wartosc
            End If
            _Nr += 1
        End While
        Dim _t As New Tokeny
        For Each _w As Wynik In _Serwer.Silnik.Wykonaj(_Katalog, _Sql, _Parametry)
            _t.Wynik(_w, &HFF, True)
        Next
        _t.ReturnStatus()
        _t.Done(0, 0, 0, &HFE)
        Return _t.ToArray
    End Function
End Class

''' <summary>Reads the values of RPC parameters.</summary>
Public Class Czytnik
    Private ReadOnly _d As Byte()
    Public Pozycja As Integer
    Public Sub New(ByVal dane As Byte(), ByVal start As Integer)
        _d = dane : Pozycja = start
    End Sub
    Public Function Bajt() As Integer
        Pozycja += 1 : Return _d(Pozycja - 1)
    End Function
    Public Function Slowo() As Integer
        Pozycja += 2 : Return BitConverter.ToUInt16(_d, Pozycja - 2)
    End Function
    Public Function Liczba() As Integer
        Pozycja += 4 : Return BitConverter.ToInt32(_d, Pozycja - 4)
    End Function
    Public Function Bajty(ByVal n As Integer) As Byte()
        Dim _b(n - 1) As Byte
        Array.Copy(_d, Pozycja, _b, 0, n) : Pozycja += n
        Return _b
    End Function
    Public Function Tekst(ByVal znaki As Integer) As String
        Return Encoding.Unicode.GetString(Bajty(znaki * 2))
    End Function

    ''' <summary>TYPE_INFO followed by the value; DBNull for NULL.</summary>
    Public Function Wartosc() As Object
        Dim _Typ As Integer = Bajt()
        Select Case _Typ
            Case &H26, &H68, &H6D, &H6F
                Bajt()
                Dim n As Integer = Bajt()
                If n = 0 Then Return DBNull.Value
                Dim b As Byte() = Bajty(n)
                Select Case _Typ
                    Case &H26 : Return If(n = 8, CObj(BitConverter.ToInt64(b, 0)), If(n = 4, BitConverter.ToInt32(b, 0), If(n = 2, CInt(BitConverter.ToInt16(b, 0)), CInt(b(0)))))
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(n = 8, BitConverter.ToDouble(b, 0), CDbl(BitConverter.ToSingle(b, 0)))
                    Case Else
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(BitConverter.ToUInt32(b, 4) * 10 / 3)
                End Select
            Case &H6A, &H6C
                Bajt() : Bajt()
                Dim _Skala As Integer = Bajt()
                Dim n As Integer = Bajt()
                If n = 0 Then Return DBNull.Value
                Dim _Znak As Integer = Bajt()
                Dim b As Byte() = Bajty(n - 1)
                Dim _Liczba As Decimal = 0
                For i As Integer = b.Length - 1 To 0 Step -1 : _Liczba = _Liczba * 256 + b(i) : Next
                ' DECIMAL and NUMERIC parameters come back as Double, so digits beyond Double's
                ' precision are lost. SQL Server keeps the exact decimal value.
                Return CDbl(If(_Znak = 0, -1, 1) * _Liczba / CDec(10 ^ _Skala))
            Case &HE7, &HEF, &HA7, &HAF
                Dim _Max As Integer = Slowo()
                Bajty(5)
                Dim _Unicode As Boolean = _Typ = &HE7 Or _Typ = &HEF
                Dim b As Byte()
                If _Max = &HFFFF Then
                    Dim _Cala As Long = BitConverter.ToInt64(Bajty(8), 0)
                    If _Cala = -1 Then Return DBNull.Value
                    Dim _m As New MemoryStream
                    Do
                        Dim _Kawalek As Integer = Liczba()
                        If _Kawalek = 0 Then Exit Do
                        _m.Write(Bajty(_Kawalek), 0, _Kawalek)
                    Loop
                    b = _m.ToArray
                Else
                    Dim n As Integer = Slowo()
                    If n = &HFFFF Then Return DBNull.Value
                    b = Bajty(n)
                End If
                ' Non-Unicode values are decoded with the process's default encoding. SQL Server
                ' uses the code page of the collation sent in TYPE_INFO, which is skipped above.
                Return If(_Unicode, Encoding.Unicode.GetString(b), Encoding.Default.GetString(b))
            Case &H63, &H23
                Liczba() : Bajty(5)
                Dim n As Integer = Liczba()
                If n = -1 Then Return DBNull.Value
                Return If(_Typ = &H63, Encoding.Unicode.GetString(Bajty(n)), Encoding.Default.GetString(Bajty(n)))
            Case Else
                Throw New NotSupportedException("Typ parametru TDS " & _Typ & " nie jest obsługiwany.")
        End Select
    End Function
End Class

''' <summary>Writes the tokens of a TDS answer.</summary>
Public Class Tokeny
    Private ReadOnly _m As New MemoryStream
    Private ReadOnly _w As New BinaryWriter(_m, Encoding.Unicode)

    Public Function ToArray() As Byte()
        _w.Flush() : Return _m.ToArray
    End Function

    Private Sub BVarchar(ByVal s As String)
        _w.Write(CByte(s.Length)) : _w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub Done(ByVal status As Integer, ByVal polecenie As Integer, ByVal wiersze As Long, Optional ByVal token As Byte = &HFD)
        _w.Write(token) : _w.Write(CUShort(status)) : _w.Write(CUShort(polecenie)) : _w.Write(wiersze)
    End Sub

    Public Sub ReturnStatus()
        _w.Write(CByte(&H79)) : _w.Write(0)
    End Sub

    Public Sub Blad(ByVal numer As Integer, ByVal tekst As String, Optional ByVal klasa As Byte = 16)
        Dim _Serwer As String = "SqlServer"
        _w.Write(CByte(&HAA))
        _w.Write(CUShort(4 + 1 + 1 + 2 + tekst.Length * 2 + 1 + _Serwer.Length * 2 + 1 + 4))
        _w.Write(numer) : _w.Write(CByte(1)) : _w.Write(klasa)
        _w.Write(CUShort(tekst.Length)) : _w.Write(Encoding.Unicode.GetBytes(tekst))
        BVarchar(_Serwer) : BVarchar("") : _w.Write(1)
    End Sub

    Public Sub EnvChange(ByVal typ As Byte, ByVal nowa As String, ByVal stara As String)
        _w.Write(CByte(&HE3)) : _w.Write(CUShort(1 + 1 + nowa.Length * 2 + 1 + stara.Length * 2))
        _w.Write(typ) : BVarchar(nowa) : BVarchar(stara)
    End Sub

    Private Shared ReadOnly Kolacja As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub EnvChangeCollation()
        _w.Write(CByte(&HE3)) : _w.Write(CUShort(1 + 1 + 5 + 1)) : _w.Write(CByte(7))
        _w.Write(CByte(5)) : _w.Write(Kolacja) : _w.Write(CByte(0))
    End Sub

    Public Sub LoginAck()
        Dim _Nazwa As String = "Microsoft SQL Server"
        _w.Write(CByte(&HAD)) : _w.Write(CUShort(1 + 4 + 1 + _Nazwa.Length * 2 + 4))
        _w.Write(CByte(1)) : _w.Write(New Byte() {&H74, 0, 0, &H4})
        BVarchar(_Nazwa) : _w.Write(New Byte() {14, 0, 12, 56})
    End Sub

    ''' <summary>One statement's result: its rows, its row count or its error.</summary>
    Public Sub Wynik(ByVal w As Wynik, ByVal tokenDone As Byte, ByVal dalej As Boolean)
        Dim _Dalej As Integer = IIf(dalej, 1, 0)
        If w.Blad IsNot Nothing Then
            ' Every statement error goes out as number 50000 with class 16 and state 1, instead of
            ' SQL Server's own error number for that failure. Clients that test
            ' SqlException.Number therefore see only 50000.
            Blad(50000, w.Blad)
            Done(2 Or _Dalej, 0, 0, tokenDone)
        ElseIf w.Kolumny Is Nothing Then
            Done(IIf(w.Ile >= 0, &H10, 0) Or _Dalej, 0, Math.Max(w.Ile, 0), tokenDone)
        Else
            _w.Write(CByte(&H81)) : _w.Write(CUShort(w.Kolumny.Count))
            For i As Integer = 0 To w.Kolumny.Count - 1
                ' Every column is flagged nullable here, whatever its definition, unlike SQL
                ' Server, which reports each column's real nullability.
                _w.Write(0) : _w.Write(CUShort(1))
                Select Case w.Typy(i)
                    Case TypKolumny.Int : _w.Write(New Byte() {&H26, 4})
                    Case TypKolumny.BigInt : _w.Write(New Byte() {&H26, 8})
                    Case TypKolumny.Bit : _w.Write(New Byte() {&H68, 1})
                    Case TypKolumny.Float : _w.Write(New Byte() {&H6D, 8})
                    ' Decimal columns always announce precision 38 with the scale from the result,
                    ' not the declared precision that SQL Server sends.
                    Case TypKolumny.Decimal : _w.Write(New Byte() {&H6A, 17, 38, CByte(w.Skale(i))})
                    Case TypKolumny.DateTime : _w.Write(New Byte() {&H6F, 8})
                    ' All other types, text included, are described as nvarchar(max) sent in
                    ' chunks, whatever the column's declared type and length. SQL Server reports
                    ' the declared type instead.
                    Case Else : _w.Write(CByte(&HE7)) : _w.Write(CUShort(&HFFFF)) : _w.Write(Kolacja)
                End Select
                BVarchar(w.Kolumny(i))
            Next
            For Each _Wiersz As Object() In w.Wiersze
                _w.Write(CByte(&HD1))
                For i As Integer = 0 To _Wiersz.Length - 1
                    Wartosc(w.Typy(i), _Wiersz(i), w.Skale(i))
                Next
            Next
            Done(&H10 Or _Dalej, &HC1, w.Wiersze.Count, tokenDone)
        End If
    End Sub

    Private Sub Wartosc(ByVal typ As TypKolumny, ByVal v As Object, ByVal skala As Integer)
        Dim _Pusta As Boolean = v Is Nothing OrElse IsDBNull(v)
        Select Case typ
            Case TypKolumny.Int : If _Pusta Then _w.Write(CByte(0)) Else _w.Write(CByte(4)) : _w.Write(Convert.ToInt32(v))
            Case TypKolumny.BigInt : If _Pusta Then _w.Write(CByte(0)) Else _w.Write(CByte(8)) : _w.Write(Convert.ToInt64(v))
            Case TypKolumny.Bit : If _Pusta Then _w.Write(CByte(0)) Else _w.Write(CByte(1)) : _w.Write(CByte(IIf(Convert.ToBoolean(v), 1, 0)))
            Case TypKolumny.Float : If _Pusta Then _w.Write(CByte(0)) Else _w.Write(CByte(8)) : _w.Write(Convert.ToDouble(v))
            Case TypKolumny.Decimal
                If _Pusta Then
                    _w.Write(CByte(0))
                Else
                    ' DECIMALN: a sign byte (1 positive) and the value times 10^scale in 16 bytes.
                    Dim d As SqlTypes.SqlDecimal = SqlTypes.SqlDecimal.ConvertToPrecScale(New SqlTypes.SqlDecimal(CDec(v)), 38, skala)
                    _w.Write(CByte(17)) : _w.Write(CByte(IIf(d.IsPositive, 1, 0)))
                    For Each n As Integer In d.Data : _w.Write(n) : Next
                End If
            Case TypKolumny.DateTime
                If _Pusta Then
                    _w.Write(CByte(0))
                Else
                    Dim d As DateTime = Convert.ToDateTime(v)
                    _w.Write(CByte(8)) : _w.Write(CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays))
                    _w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 3 / 10)))
                End If
            Case Else
                If _Pusta Then
                    _w.Write(&HFFFFFFFFFFFFFFFFUL)
                Else
                    Dim b As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    _w.Write(CULng(b.Length))
                    If b.Length > 0 Then _w.Write(b.Length) : _w.Write(b)
                    _w.Write(0)
                End If
        End Select
    End Sub
End Class
