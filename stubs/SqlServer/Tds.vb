' Stand-in for SQL Server (see Program.vb): the TDS layer, written from the MS-TDS documentation.
' It speaks enough TDS 7.4 for SqlClient: PRELOGIN (no encryption), LOGIN7, SQLBatch, RPC sp_executesql,
' transaction manager requests and ATTENTION. Statements go to the engine (ISilnik); results come back as
' COLMETADATA / ROW / DONE tokens.

''' Listens on 127.0.0.1:port, one thread per connection.
Public Class TdsSerwer
    Private ReadOnly silnik As ISilnik
    Private ReadOnly port As Integer
    Private nasluch As TcpListener
    Private ostatniSpid As Integer = 50

    Public Sub New(silnik As ISilnik, port As Integer)
        Me.silnik = silnik
        Me.port = port
    End Sub

    Public Sub Start()
        ' Binds only to the loopback address, so clients on other machines cannot connect, unlike
        ' SQL Server, which listens on the interfaces it is configured for.
        nasluch = New TcpListener(IPAddress.Loopback, port)
        nasluch.Start()
        Dim watek As New Thread(AddressOf Przyjmuj)
        watek.IsBackground = True
        watek.Start()
    End Sub

    Private Sub Przyjmuj()
        Do
            Dim klient = nasluch.AcceptTcpClient()
            klient.NoDelay = True
            Dim polaczenie As New TdsPolaczenie(klient, silnik, Interlocked.Increment(ostatniSpid))
            Dim watek As New Thread(AddressOf polaczenie.Obsluz)
            watek.IsBackground = True
            watek.Start()
        Loop
    End Sub
End Class

''' One client connection.
Friend Class TdsPolaczenie
    ' packet types
    Private Const PAKIET_BATCH As Byte = &H1
    Private Const PAKIET_RPC As Byte = &H3
    Private Const PAKIET_ODPOWIEDZ As Byte = &H4
    Private Const PAKIET_ATTENTION As Byte = &H6
    Private Const PAKIET_TRANSAKCJA As Byte = &HE
    Private Const PAKIET_LOGIN7 As Byte = &H10
    Private Const PAKIET_PRELOGIN As Byte = &H12
    ' tokens
    Private Const T_RETURNSTATUS As Byte = &H79
    Private Const T_COLMETADATA As Byte = &H81
    Private Const T_ERROR As Byte = &HAA
    Private Const T_LOGINACK As Byte = &HAD
    Private Const T_ROW As Byte = &HD1
    Private Const T_ENVCHANGE As Byte = &HE3
    Private Const T_DONE As Byte = &HFD
    Private Const T_DONEPROC As Byte = &HFE
    Private Const T_DONEINPROC As Byte = &HFF
    ' DONE status bits
    Private Const DONE_MORE As Integer = &H1
    Private Const DONE_ERROR As Integer = &H2
    Private Const DONE_COUNT As Integer = &H10
    Private Const DONE_ATTN As Integer = &H20
    Private Const CMD_SELECT As Integer = &HC1

    Private Const ROZMIAR_PAKIETU As Integer = 4096
    Private Const SERWER As String = "StandIn"
    ' Polish_CI_AS: LCID 0x0415, ignore case / kana / width; sort id 0
    Private Shared ReadOnly KOLACJA As Byte() = {&H15, &H4, &HD0, &H0, &H0}

    Private ReadOnly klient As TcpClient
    Private ReadOnly strumien As NetworkStream
    Private ReadOnly silnik As ISilnik
    Private ReadOnly spid As Integer
    Private sesja As Sesja
    Private bazaLogowania As String = ""
    Private transakcja As Byte() = Nothing      ' descriptor of the open transaction (ENVCHANGE 8)
    Private Shared licznikTransakcji As Long = 0

    Public Sub New(klient As TcpClient, silnik As ISilnik, spid As Integer)
        Me.klient = klient
        Me.strumien = klient.GetStream()
        Me.silnik = silnik
        Me.spid = spid
    End Sub

    Public Sub Obsluz()
        Try
            Do
                Dim typ As Byte, status As Byte
                Dim dane = CzytajKomunikat(typ, status)
                If dane Is Nothing Then Exit Do
                ' RESETCONNECTION (0x08) / RESETCONNECTIONSKIPTRAN (0x10): a pooled connection is reused.
                ' The client then takes the database to be the login one again.
                If (status And &H18) <> 0 AndAlso sesja IsNot Nothing Then Resetuj((status And &H8) <> 0)
                Dim w As New BinaryWriter(New MemoryStream())
                Dim koniec As Boolean = False
                Select Case typ
                    Case PAKIET_PRELOGIN : Prelogin(w)
                    Case PAKIET_LOGIN7 : koniec = Not Login(w, dane)
                    Case PAKIET_BATCH : Batch(w, dane)
                    Case PAKIET_RPC : Rpc(w, dane)
                    Case PAKIET_TRANSAKCJA : ZadanieTransakcji(w, dane)
                    ' Acknowledged at once. The previous request has already been answered by the
                    ' time this packet is read, so nothing is cancelled, unlike SQL Server, which
                    ' interrupts the statement that is still running.
                    Case PAKIET_ATTENTION : Done(w, T_DONE, DONE_ATTN, 0, 0)
                    Case Else
                        Blad(w, 50000, "Unsupported TDS packet type 0x" & typ.ToString("X2") & ".")
                        Done(w, T_DONE, DONE_ERROR, 0, 0)
                End Select
                Wyslij(CType(w.BaseStream, MemoryStream).ToArray())
                If koniec Then Exit Do
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("connection " & spid & ": " & ex.ToString())
        Finally
            klient.Close()
        End Try
    End Sub

    ' ---------- packets ----------

    ''' Reads one message (packets up to the one with the EOM bit). Nothing when the client has gone.
    Private Function CzytajKomunikat(ByRef typ As Byte, ByRef status As Byte) As Byte()
        Dim wynik As New MemoryStream()
        Dim naglowek(7) As Byte
        Dim pierwszy As Boolean = True
        Do
            If Not CzytajDokladnie(naglowek, 8) Then Return Nothing
            If pierwszy Then typ = naglowek(0) : status = naglowek(1) : pierwszy = False
            Dim dlugosc = (CInt(naglowek(2)) << 8) Or naglowek(3)   ' big-endian, header included
            Dim dane(dlugosc - 9) As Byte
            If dlugosc > 8 AndAlso Not CzytajDokladnie(dane, dlugosc - 8) Then Return Nothing
            wynik.Write(dane, 0, dlugosc - 8)
            If (naglowek(1) And &H1) <> 0 Then Exit Do
        Loop
        Return wynik.ToArray()
    End Function

    Private Function CzytajDokladnie(bufor As Byte(), ile As Integer) As Boolean
        Dim jest = 0
        Do While jest < ile
            Dim n = strumien.Read(bufor, jest, ile - jest)
            If n <= 0 Then Return False
            jest += n
        Loop
        Return True
    End Function

    ''' Sends a reply message (type 4) cut into packets of the negotiated size.
    Private Sub Wyslij(dane As Byte())
        Dim miejsce = ROZMIAR_PAKIETU - 8
        Dim poz = 0
        Dim numer = 1
        Do
            Dim ile = Math.Min(miejsce, dane.Length - poz)
            Dim ostatni = (poz + ile >= dane.Length)
            Dim pakiet(ile + 7) As Byte
            pakiet(0) = PAKIET_ODPOWIEDZ
            pakiet(1) = If(ostatni, CByte(1), CByte(0))
            pakiet(2) = CByte((ile + 8) >> 8) : pakiet(3) = CByte((ile + 8) And &HFF)
            pakiet(4) = CByte((spid >> 8) And &HFF) : pakiet(5) = CByte(spid And &HFF)
            pakiet(6) = CByte(numer And &HFF) : pakiet(7) = 0
            Array.Copy(dane, poz, pakiet, 8, ile)
            strumien.Write(pakiet, 0, pakiet.Length)
            poz += ile : numer += 1
            If ostatni Then Exit Do
        Loop
    End Sub

    ''' Position after ALL_HEADERS (TotalLength counts itself).
    Private Shared Function PoNaglowkach(dane As Byte()) As Integer
        If dane.Length < 4 Then Return 0
        Dim dl = BitConverter.ToInt32(dane, 0)
        If dl < 4 OrElse dl > dane.Length Then Return 0
        Return dl
    End Function

    ' ---------- PRELOGIN / LOGIN7 ----------

    Private Sub Prelogin(w As BinaryWriter)
        ' option: token, offset (BE), length (BE); 0xFF ends the list, then the data
        Dim opcje As New List(Of KeyValuePair(Of Byte, Byte()))
        opcje.Add(New KeyValuePair(Of Byte, Byte())(0, New Byte() {15, 0, &H7, &HD0, 0, 0})) ' VERSION 15.0.2000
        opcje.Add(New KeyValuePair(Of Byte, Byte())(1, New Byte() {2}))                      ' ENCRYPTION: ENCRYPT_NOT_SUP
        opcje.Add(New KeyValuePair(Of Byte, Byte())(2, New Byte() {0}))                      ' INSTOPT
        opcje.Add(New KeyValuePair(Of Byte, Byte())(3, New Byte() {0, 0, 0, 0}))             ' THREADID
        ' Always answers that MARS is off, even when the client asks for it, unlike SQL Server,
        ' which can grant MARS and then carries several sessions on one connection.
        opcje.Add(New KeyValuePair(Of Byte, Byte())(4, New Byte() {0}))                      ' MARS off
        Dim przesuniecie = opcje.Count * 5 + 1
        For Each o In opcje
            w.Write(o.Key)
            w.Write(CByte(przesuniecie >> 8)) : w.Write(CByte(przesuniecie And &HFF))
            w.Write(CByte(o.Value.Length >> 8)) : w.Write(CByte(o.Value.Length And &HFF))
            przesuniecie += o.Value.Length
        Next
        w.Write(CByte(&HFF))
        For Each o In opcje
            w.Write(o.Value)
        Next
    End Sub

    ''' LOGIN7: any user and password; the database comes from ibDatabase/cchDatabase (offset 68).
    Private Function Login(w As BinaryWriter, dane As Byte()) As Boolean
        Dim baza = ""
        If dane.Length >= 72 Then
            Dim ib = BitConverter.ToUInt16(dane, 68)
            Dim cch = BitConverter.ToUInt16(dane, 70)
            If cch > 0 AndAlso ib + cch * 2 <= dane.Length Then baza = Encoding.Unicode.GetString(dane, ib, cch * 2)
        End If
        Try
            SyncLock silnik
                sesja = silnik.Otworz(baza)
            End SyncLock
        Catch ex As Exception
            Dim numer = 4060
            If TypeOf ex Is SqlStandInException Then numer = CType(ex, SqlStandInException).Numer
            Blad(w, numer, ex.Message, 11)
            Done(w, T_DONE, DONE_ERROR, 0, 0)
            Return False
        End Try
        If String.IsNullOrEmpty(sesja.Baza) Then sesja.Baza = If(baza = "", "master", baza)
        bazaLogowania = sesja.Baza
        EnvChange(w, 1, sesja.Baza, "master")
        EnvChange(w, 7, KOLACJA, New Byte() {})
        ' Reports us_english whatever language LOGIN7 requests, unlike SQL Server, which switches
        ' the session to the requested language.
        EnvChange(w, 2, "us_english", "")
        ' LOGINACK: interface 1 (T-SQL), TDS version 7.4 in network order, program name, program version
        Dim nazwa = Encoding.Unicode.GetBytes(SERWER)
        w.Write(T_LOGINACK)
        w.Write(CUShort(1 + 4 + 1 + nazwa.Length + 4))
        w.Write(CByte(1))
        w.Write(New Byte() {&H74, 0, 0, &H4})
        w.Write(CByte(SERWER.Length)) : w.Write(nazwa)
        w.Write(New Byte() {15, 0, &H7, &HD0})
        ' Always announces 4096 and ignores the packet size the client asked for in LOGIN7, unlike
        ' SQL Server, which normally adopts the requested size and sends it back in this
        ' ENVCHANGE.
        EnvChange(w, 4, ROZMIAR_PAKIETU.ToString(), ROZMIAR_PAKIETU.ToString())
        Done(w, T_DONE, 0, 0, 0)
        Return True
    End Function

    Private Sub Resetuj(wycofaj As Boolean)
        If wycofaj AndAlso transakcja IsNot Nothing Then
            Try
                SyncLock silnik
                    silnik.Wykonaj(sesja, "ROLLBACK TRANSACTION", New Dictionary(Of String, Object))
                End SyncLock
            Catch ex As Exception
            End Try
            transakcja = Nothing
        End If
        ' A reset session starts as after login: login database, no session settings (NOCOUNT ...).
        SyncLock silnik
            sesja = silnik.Otworz(bazaLogowania)
        End SyncLock
    End Sub

    ' ---------- SQLBatch ----------

    Private Sub Batch(w As BinaryWriter, dane As Byte())
        ' The ALL_HEADERS block is skipped unread, so a transaction descriptor the client puts
        ' there has no effect, unlike SQL Server, which ties the request to that transaction.
        Dim poz = PoNaglowkach(dane)
        Dim sql = Encoding.Unicode.GetString(dane, poz, dane.Length - poz)
        If Not Uruchom(w, sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), False) Then
            Done(w, T_DONE, DONE_ERROR, 0, 0)
        End If
    End Sub

    ''' Runs SQL through the engine and writes its results. Inside an RPC each statement ends with
    ''' DONEINPROC (DONE_MORE); in a batch with DONE, the last one without DONE_MORE.
    ''' On error writes the ERROR token only and returns False.
    Private Function Uruchom(w As BinaryWriter, sql As String, parametry As IDictionary(Of String, Object), wProcedurze As Boolean) As Boolean
        Dim przed = sesja.Baza
        Dim tokeny As New BinaryWriter(New MemoryStream())
        Try
            Dim wyniki As List(Of Wynik)
            ' Every connection takes the same lock on the engine, so statements from different
            ' clients run one at a time rather than concurrently as on SQL Server, and nothing
            ' here models blocking or deadlocks between sessions.
            SyncLock silnik
                wyniki = silnik.Wykonaj(sesja, sql, parametry)
            End SyncLock
            If wyniki Is Nothing Then wyniki = New List(Of Wynik)
            Dim token = If(wProcedurze, T_DONEINPROC, T_DONE)
            For i = 0 To wyniki.Count - 1
                Dim wy = wyniki(i)
                Dim status = 0
                Dim polecenie = 0
                If wProcedurze OrElse i < wyniki.Count - 1 Then status = status Or DONE_MORE
                If wy.Kolumny IsNot Nothing AndAlso wy.Kolumny.Count > 0 Then
                    ZapiszWynik(tokeny, wy)
                    polecenie = CMD_SELECT   ' the client leaves SELECT counts out of "rows affected"
                End If
                If wy.LiczbaWierszy >= 0 Then status = status Or DONE_COUNT
                Done(tokeny, token, status, polecenie, Math.Max(0, wy.LiczbaWierszy))
            Next
            If wyniki.Count = 0 AndAlso Not wProcedurze Then Done(tokeny, T_DONE, 0, 0, 0)
        Catch ex As Exception
            Dim numer = 50000
            If TypeOf ex Is SqlStandInException Then numer = CType(ex, SqlStandInException).Numer
            Blad(w, numer, ex.Message)
            Return False
        End Try
        ' Only a change of database produces an ENVCHANGE. A BEGIN, COMMIT or ROLLBACK inside SQL
        ' text sends no transaction ENVCHANGE, unlike SQL Server, which reports every transaction
        ' start and end however it was issued.
        If sesja.Baza <> przed Then EnvChange(w, 1, sesja.Baza, przed)
        w.Write(CType(tokeny.BaseStream, MemoryStream).ToArray())
        Return True
    End Function

    ' ---------- RPC ----------

    Private Sub Rpc(w As BinaryWriter, dane As Byte())
        Dim r As New BinaryReader(New MemoryStream(dane))
        r.BaseStream.Position = PoNaglowkach(dane)
        Do
            Dim nazwa As String
            Dim parametry As New List(Of KeyValuePair(Of String, Object))
            Try
                Dim dl = r.ReadUInt16()
                If dl = &HFFFF Then
                    Dim id = r.ReadUInt16()
                    nazwa = If(id = 10, "sp_executesql", "procedure id " & id)
                Else
                    nazwa = Encoding.Unicode.GetString(r.ReadBytes(dl * 2))
                End If
                r.ReadUInt16() ' option flags
                Do While r.BaseStream.Position < r.BaseStream.Length
                    Dim b = dane(CInt(r.BaseStream.Position))
                    If b = &H80 OrElse b = &HFF OrElse b = &HFE Then Exit Do   ' next RPC in the same request
                    parametry.Add(CzytajParametr(r))
                Loop
            Catch ex As Exception
                Blad(w, 8009, "The RPC request could not be read: " & ex.Message)
                Done(w, T_DONEPROC, DONE_ERROR, 0, 0)
                Return
            End Try
            Dim wiecej = r.BaseStream.Position < r.BaseStream.Length
            If wiecej Then r.ReadByte()
            Dim dalej = If(wiecej, DONE_MORE, 0)

            Dim nazwaBez = nazwa.ToLowerInvariant()
            If nazwaBez.StartsWith("sys.") Then nazwaBez = nazwaBez.Substring(4)
            If nazwaBez.StartsWith("dbo.") Then nazwaBez = nazwaBez.Substring(4)
            ' Only sp_executesql is run. Every other procedure, including sp_prepare and user
            ' procedures, gets error 2812, whereas SQL Server runs any procedure that exists.
            If nazwaBez <> "sp_executesql" Then
                Blad(w, 2812, "Could not find stored procedure '" & nazwa & "'.")
                Done(w, T_DONEPROC, DONE_ERROR Or dalej, 0, 0)
                Continue Do
            End If
            If parametry.Count = 0 OrElse Not TypeOf parametry(0).Value Is String Then
                Blad(w, 214, "Procedure expects parameter '@statement' of type 'ntext/nchar/nvarchar'.")
                Done(w, T_DONEPROC, DONE_ERROR Or dalej, 0, 0)
                Continue Do
            End If
            Dim sql = CStr(parametry(0).Value)
            ' names declared in @params, for parameters sent without a name
            Dim zadeklarowane As New List(Of String)
            If parametry.Count > 1 AndAlso TypeOf parametry(1).Value Is String Then
                For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(CStr(parametry(1).Value), "@[\w@#$]+")
                    zadeklarowane.Add(m.Value)
                Next
            End If
            Dim wartosci As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For i = 2 To parametry.Count - 1
                Dim n = parametry(i).Key
                If n = "" AndAlso i - 2 < zadeklarowane.Count Then n = zadeklarowane(i - 2)
                If n <> "" AndAlso Not n.StartsWith("@") Then n = "@" & n
                wartosci(n) = parametry(i).Value
            Next
            If Uruchom(w, sql, wartosci, True) Then
                ' The return status is always 0, and output parameters are never sent back as
                ' RETURNVALUE tokens, because the status flags read in CzytajParametr are
                ' discarded. SQL Server returns the updated values of output parameters.
                w.Write(T_RETURNSTATUS) : w.Write(0)
                Done(w, T_DONEPROC, dalej, 0, 0)
            Else
                Done(w, T_DONEPROC, DONE_ERROR Or dalej, 0, 0)
            End If
        Loop While r.BaseStream.Position < r.BaseStream.Length
    End Sub

    ''' One RPC parameter: B_VARCHAR name, status byte, TYPE_INFO, value.
    Private Shared Function CzytajParametr(r As BinaryReader) As KeyValuePair(Of String, Object)
        Dim dlNazwy = r.ReadByte()
        Dim nazwa = Encoding.Unicode.GetString(r.ReadBytes(dlNazwy * 2))
        r.ReadByte() ' status flags (output, default)
        Dim typ = r.ReadByte()
        Dim wartosc As Object = DBNull.Value
        Select Case typ
            Case &H26 ' INTN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 1 : wartosc = r.ReadByte()
                    Case 2 : wartosc = r.ReadInt16()
                    Case 4 : wartosc = r.ReadInt32()
                    Case 8 : wartosc = r.ReadInt64()
                End Select
            Case &H68 ' BITN
                r.ReadByte()
                If r.ReadByte() = 1 Then wartosc = (r.ReadByte() <> 0)
            Case &H6D ' FLTN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 4 : wartosc = r.ReadSingle()
                    Case 8 : wartosc = r.ReadDouble()
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim skala = r.ReadByte()
                Dim dl = r.ReadByte()
                If dl > 0 Then
                    Dim znak = r.ReadByte()
                    Dim m(15) As Byte
                    Array.Copy(r.ReadBytes(dl - 1), m, dl - 1)
                    If BitConverter.ToInt32(m, 12) <> 0 OrElse skala > 28 Then Throw New OverflowException("decimal value too large")
                    wartosc = New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), znak = 0, skala)
                End If
            Case &H6E ' MONEYN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 4 : wartosc = r.ReadInt32() / 10000D
                    Case 8
                        Dim gora = CLng(r.ReadInt32())
                        Dim dol = CLng(r.ReadUInt32())
                        wartosc = ((gora << 32) Or dol) / 10000D
                End Select
            Case &H6F ' DATETIMN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 4
                        Dim dni = r.ReadUInt16()
                        Dim minuty = r.ReadUInt16()
                        wartosc = New DateTime(1900, 1, 1).AddDays(dni).AddMinutes(minuty)
                    Case 8
                        Dim dni = r.ReadInt32()
                        Dim czas = r.ReadUInt32()   ' 1/300 s
                        wartosc = New DateTime(1900, 1, 1).AddDays(dni).AddTicks(CLng(Math.Round(czas * 10000000.0 / 300.0)))
                End Select
            Case &H28 ' DATEN
                If r.ReadByte() = 3 Then wartosc = New DateTime(1, 1, 1).AddDays(Czytaj3(r))
            Case &H2A ' DATETIME2N
                Dim skala = r.ReadByte()
                Dim dl = r.ReadByte()
                If dl > 0 Then
                    Dim b = r.ReadBytes(dl - 3)
                    Dim jednostki As Long = 0
                    For i = b.Length - 1 To 0 Step -1
                        jednostki = (jednostki << 8) Or b(i)
                    Next
                    For i = skala To 6
                        jednostki *= 10
                    Next
                    wartosc = New DateTime(1, 1, 1).AddDays(Czytaj3(r)).AddTicks(jednostki)
                End If
            Case &H24 ' UNIQUEIDENTIFIER
                r.ReadByte()
                If r.ReadByte() = 16 Then wartosc = New Guid(r.ReadBytes(16))
            Case &HE7, &HEF ' NVARCHAR, NCHAR
                Dim b = CzytajZmienne(r, True)
                If b IsNot Nothing Then wartosc = Encoding.Unicode.GetString(b)
            Case &HA7, &HAF ' VARCHAR, CHAR
                Dim maks = r.ReadUInt16()
                Dim kolacja = r.ReadBytes(5)
                Dim b = CzytajDane(r, maks = &HFFFF)
                If b IsNot Nothing Then wartosc = KodowanieKolacji(kolacja).GetString(b)
            Case &HA5, &HAD ' BIGVARBINARY, BIGBINARY
                Dim b = CzytajZmienne(r, False)
                If b IsNot Nothing Then wartosc = b
            Case &H63, &H23 ' NTEXT, TEXT
                r.ReadInt32()
                Dim kolacja = r.ReadBytes(5)
                Dim dl = r.ReadInt32()
                If dl >= 0 Then
                    Dim b = r.ReadBytes(dl)
                    wartosc = If(typ = &H63, Encoding.Unicode.GetString(b), KodowanieKolacji(kolacja).GetString(b))
                End If
            Case &H22 ' IMAGE
                r.ReadInt32()
                Dim dl = r.ReadInt32()
                If dl >= 0 Then wartosc = r.ReadBytes(dl)
            Case Else
                ' Types not listed above, such as time, datetimeoffset, xml and table-valued
                ' parameters, fail the whole request, whereas SQL Server accepts them.
                Throw New NotSupportedException("parameter " & nazwa & " has an unsupported type 0x" & typ.ToString("X2"))
        End Select
        Return New KeyValuePair(Of String, Object)(nazwa, wartosc)
    End Function

    Private Shared Function Czytaj3(r As BinaryReader) As Integer
        Dim b = r.ReadBytes(3)
        Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
    End Function

    ''' USHORT max length, collation (text only), then the value (PLP when max length is 0xFFFF).
    Private Shared Function CzytajZmienne(r As BinaryReader, zKolacja As Boolean) As Byte()
        Dim maks = r.ReadUInt16()
        If zKolacja Then r.ReadBytes(5)
        Return CzytajDane(r, maks = &HFFFF)
    End Function

    Private Shared Function CzytajDane(r As BinaryReader, plp As Boolean) As Byte()
        If Not plp Then
            Dim dl = r.ReadUInt16()
            If dl = &HFFFF Then Return Nothing
            Return r.ReadBytes(dl)
        End If
        Dim calosc = r.ReadUInt64()
        If calosc = ULong.MaxValue Then Return Nothing
        Dim m As New MemoryStream()
        Do
            Dim kawalek = r.ReadUInt32()
            If kawalek = 0 Then Exit Do
            Dim b = r.ReadBytes(CInt(kawalek))
            m.Write(b, 0, b.Length)
        Loop
        Return m.ToArray()
    End Function

    Private Shared Function KodowanieKolacji(kolacja As Byte()) As Encoding
        Dim info = BitConverter.ToInt32(kolacja, 0)
        If (info And &H4000000) <> 0 Then Return Encoding.UTF8
        Try
            If kolacja(4) = 0 Then
                Dim strona = New CultureInfo(info And &HFFFFF).TextInfo.ANSICodePage
                If strona > 0 Then Return Encoding.GetEncoding(strona)
            End If
        Catch ex As Exception
        End Try
        Return Encoding.GetEncoding(1252)
    End Function

    ' ---------- transaction manager requests ----------

    Private Sub ZadanieTransakcji(w As BinaryWriter, dane As Byte())
        Dim r As New BinaryReader(New MemoryStream(dane))
        r.BaseStream.Position = PoNaglowkach(dane)
        Dim rodzaj = r.ReadUInt16()
        If rodzaj = 5 Then r.ReadByte() ' isolation level
        Dim nazwa = ""
        If r.BaseStream.Position < r.BaseStream.Length Then
            Dim dl = r.ReadByte()
            nazwa = Encoding.Unicode.GetString(r.ReadBytes(dl * 2))
        End If
        Dim sql As String
        Select Case rodzaj
            Case 5 : sql = "BEGIN TRANSACTION"
            Case 7 : sql = "COMMIT TRANSACTION"
            Case 8 : sql = If(nazwa = "", "ROLLBACK TRANSACTION", "ROLLBACK TRANSACTION " & nazwa)
            Case 9 : sql = "SAVE TRANSACTION " & nazwa
            Case Else
                Blad(w, 50000, "Unsupported transaction manager request " & rodzaj & ".")
                Done(w, T_DONE, DONE_ERROR, 0, 0)
                Return
        End Select
        Dim bufor As New BinaryWriter(New MemoryStream())
        If Not Uruchom(bufor, sql, New Dictionary(Of String, Object), True) Then
            w.Write(CType(bufor.BaseStream, MemoryStream).ToArray())
            Done(w, T_DONE, DONE_ERROR, 0, 0)
            Return
        End If
        Select Case rodzaj
            Case 5
                transakcja = BitConverter.GetBytes(Interlocked.Increment(licznikTransakcji))
                EnvChange(w, 8, transakcja, New Byte() {})
            Case 7, 8
                If rodzaj = 7 OrElse nazwa = "" Then
                    ' Sends the commit or rollback ENVCHANGE on every COMMIT, even a nested one
                    ' that only lowers the transaction count. SQL Server reports the end of a
                    ' transaction only when the outermost one finishes.
                    EnvChange(w, If(rodzaj = 7, 9, 10), New Byte() {}, If(transakcja, New Byte(7) {}))
                    transakcja = Nothing
                End If
        End Select
        Done(w, T_DONE, 0, 0, 0)
    End Sub

    ' ---------- results ----------

    Private Enum Rodzaj
        Int4
        Int8
        Dziesietna
        Zmienna
        Bit
        DataCzas
        Tekst
        Binarne
    End Enum

    Private Shared Function RodzajTypu(t As Type) As Rodzaj
        If t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then Return Rodzaj.Int4
        If t Is GetType(Long) Then Return Rodzaj.Int8
        If t Is GetType(Decimal) Then Return Rodzaj.Dziesietna
        If t Is GetType(Double) OrElse t Is GetType(Single) Then Return Rodzaj.Zmienna
        If t Is GetType(Boolean) Then Return Rodzaj.Bit
        If t Is GetType(DateTime) Then Return Rodzaj.DataCzas
        If t Is GetType(Byte()) Then Return Rodzaj.Binarne
        Return Rodzaj.Tekst
    End Function

    Private Shared Function SkalaLiczby(d As Decimal) As Integer
        Return (Decimal.GetBits(d)(3) >> 16) And &HFF
    End Function

    ''' COLMETADATA then one ROW per row.
    Private Shared Sub ZapiszWynik(w As BinaryWriter, wy As Wynik)
        Dim n = wy.Kolumny.Count
        Dim rodzaje(n - 1) As Rodzaj
        Dim skale(n - 1) As Integer
        Dim duze(n - 1) As Boolean       ' PLP (max) needed
        For k = 0 To n - 1
            rodzaje(k) = RodzajTypu(wy.Kolumny(k).Typ)
            For Each wiersz In wy.Wiersze
                Dim v = If(k < wiersz.Length, wiersz(k), Nothing)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                Select Case rodzaje(k)
                    Case Rodzaj.Dziesietna : skale(k) = Math.Min(10, Math.Max(skale(k), SkalaLiczby(Convert.ToDecimal(v, CultureInfo.InvariantCulture))))
                    Case Rodzaj.Tekst : If Tekst(v).Length > 4000 Then duze(k) = True
                    Case Rodzaj.Binarne : If CType(v, Byte()).Length > 8000 Then duze(k) = True
                End Select
            Next
        Next

        w.Write(T_COLMETADATA)
        w.Write(CUShort(n))
        For k = 0 To n - 1
            w.Write(0UI)             ' user type
            w.Write(CUShort(&H1))    ' flags: nullable
            Select Case rodzaje(k)
                Case Rodzaj.Int4 : w.Write(CByte(&H26)) : w.Write(CByte(4))
                Case Rodzaj.Int8 : w.Write(CByte(&H26)) : w.Write(CByte(8))
                ' The reported precision is always 38, and the scale comes from the values
                ' themselves, capped at 10, so digits beyond 10 are rounded away. SQL Server
                ' reports the column's declared precision and scale and keeps all its digits.
                Case Rodzaj.Dziesietna : w.Write(CByte(&H6A)) : w.Write(CByte(17)) : w.Write(CByte(38)) : w.Write(CByte(skale(k)))
                Case Rodzaj.Zmienna : w.Write(CByte(&H6D)) : w.Write(CByte(8))
                Case Rodzaj.Bit : w.Write(CByte(&H68)) : w.Write(CByte(1))
                ' Every DateTime column is sent as 8-byte datetime, which rounds to 1/300 s and
                ' cannot go below 1753. SQL Server would send date or datetime2 columns with their
                ' own type and precision.
                Case Rodzaj.DataCzas : w.Write(CByte(&H6F)) : w.Write(CByte(8))
                Case Rodzaj.Tekst : w.Write(CByte(&HE7)) : w.Write(If(duze(k), CUShort(&HFFFF), CUShort(8000))) : w.Write(KOLACJA)
                Case Rodzaj.Binarne : w.Write(CByte(&HA5)) : w.Write(If(duze(k), CUShort(&HFFFF), CUShort(8000)))
            End Select
            Dim nazwa = If(wy.Kolumny(k).Nazwa, "")
            If nazwa.Length > 128 Then nazwa = nazwa.Substring(0, 128)
            w.Write(CByte(nazwa.Length)) : w.Write(Encoding.Unicode.GetBytes(nazwa))
        Next

        Dim ic = CultureInfo.InvariantCulture
        For Each wiersz In wy.Wiersze
            w.Write(T_ROW)
            For k = 0 To n - 1
                Dim v = If(k < wiersz.Length, wiersz(k), Nothing)
                Dim pusta = (v Is Nothing OrElse TypeOf v Is DBNull)
                Select Case rodzaje(k)
                    Case Rodzaj.Int4
                        If pusta Then w.Write(CByte(0)) Else w.Write(CByte(4)) : w.Write(Convert.ToInt32(v, ic))
                    Case Rodzaj.Int8
                        If pusta Then w.Write(CByte(0)) Else w.Write(CByte(8)) : w.Write(Convert.ToInt64(v, ic))
                    Case Rodzaj.Zmienna
                        If pusta Then w.Write(CByte(0)) Else w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, ic))
                    Case Rodzaj.Bit
                        If pusta Then w.Write(CByte(0)) Else w.Write(CByte(1)) : w.Write(If(Convert.ToBoolean(v, ic), CByte(1), CByte(0)))
                    Case Rodzaj.Dziesietna
                        If pusta Then
                            w.Write(CByte(0))
                        Else
                            ' sign byte (1 = positive) and the value times 10^scale as a 16-byte integer
                            Dim d = Decimal.Round(Convert.ToDecimal(v, ic), skale(k), MidpointRounding.AwayFromZero)
                            Dim calkowita = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, skale(k))))
                            Dim bity = Decimal.GetBits(calkowita)
                            w.Write(CByte(17)) : w.Write(If(d < 0, CByte(0), CByte(1)))
                            w.Write(bity(0)) : w.Write(bity(1)) : w.Write(bity(2)) : w.Write(0)
                        End If
                    Case Rodzaj.DataCzas
                        If pusta Then
                            w.Write(CByte(0))
                        Else
                            ' days since 1900-01-01 and 1/300 s since midnight
                            Dim d = Convert.ToDateTime(v, ic)
                            Dim dni = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                            Dim czas = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / 10000000.0))
                            If czas >= 300L * 86400L Then dni += 1 : czas = 0
                            w.Write(CByte(8)) : w.Write(dni) : w.Write(CUInt(czas))
                        End If
                    Case Rodzaj.Tekst
                        ZapiszZmienne(w, If(pusta, Nothing, Encoding.Unicode.GetBytes(Tekst(v))), duze(k))
                    Case Rodzaj.Binarne
                        ZapiszZmienne(w, If(pusta, Nothing, CType(v, Byte())), duze(k))
                End Select
            Next
        Next
    End Sub

    Private Shared Function Tekst(v As Object) As String
        If TypeOf v Is String Then Return CStr(v)
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ''' USHORT length (0xFFFF = NULL), or PLP: ULONGLONG total, chunks (ULONG length + data), ULONG 0.
    Private Shared Sub ZapiszZmienne(w As BinaryWriter, b As Byte(), plp As Boolean)
        If Not plp Then
            If b Is Nothing Then w.Write(CUShort(&HFFFF)) Else w.Write(CUShort(b.Length)) : w.Write(b)
            Return
        End If
        If b Is Nothing Then w.Write(ULong.MaxValue) : Return
        w.Write(CULng(b.Length))
        If b.Length > 0 Then w.Write(CUInt(b.Length)) : w.Write(b)
        w.Write(0UI)
    End Sub

    ' ---------- tokens ----------

    Private Shared Sub Done(w As BinaryWriter, token As Byte, status As Integer, polecenie As Integer, liczba As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(polecenie))
        w.Write(CULng(liczba))
    End Sub

    Private Shared Sub EnvChange(w As BinaryWriter, typ As Byte, nowa As String, stara As String)
        Dim n = Encoding.Unicode.GetBytes(nowa)
        Dim s = Encoding.Unicode.GetBytes(stara)
        w.Write(T_ENVCHANGE)
        w.Write(CUShort(3 + n.Length + s.Length))
        w.Write(typ)
        w.Write(CByte(nowa.Length)) : w.Write(n)
        w.Write(CByte(stara.Length)) : w.Write(s)
    End Sub

    Private Shared Sub EnvChange(w As BinaryWriter, typ As Byte, nowa As Byte(), stara As Byte())
        w.Write(T_ENVCHANGE)
        w.Write(CUShort(3 + nowa.Length + stara.Length))
        w.Write(typ)
        w.Write(CByte(nowa.Length)) : w.Write(nowa)
        w.Write(CByte(stara.Length)) : w.Write(stara)
    End Sub

    ''' ERROR: number, state 1, class, message, server name, no procedure, line 1.
    Private Shared Sub Blad(w As BinaryWriter, numer As Integer, tekst As String, Optional klasa As Byte = 16)
        If String.IsNullOrEmpty(tekst) Then tekst = "Error."
        If tekst.Length > 4000 Then tekst = tekst.Substring(0, 4000)
        Dim t = Encoding.Unicode.GetBytes(tekst)
        Dim s = Encoding.Unicode.GetBytes(SERWER)
        w.Write(T_ERROR)
        w.Write(CUShort(4 + 1 + 1 + 2 + t.Length + 1 + s.Length + 1 + 4))
        w.Write(numer)
        w.Write(CByte(1))
        w.Write(klasa)
        w.Write(CUShort(tekst.Length)) : w.Write(t)
        w.Write(CByte(SERWER.Length)) : w.Write(s)
        w.Write(CByte(0))
        w.Write(1)
    End Sub
End Class
