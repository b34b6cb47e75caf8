' InPost.exe: a stand-in for the InPost parcel-locker API (the paczkomaty API server), which can't be
' reached here. It listens on http://127.0.0.1:PORT/ (any path) and answers the "?do=" operations
' that 008 (JKInPostPaczkomaty) sends, from its own data file (paczkomaty.xml): the form POSTs with
' email, password and the XML "content" or a packcode (packs and letters, payment, labels, customer
' reference, cancel, pack size, dispatch points, courier orders) and the listing calls (lockers,
' nearest lockers, locker by name, price list, pack status, customer). An error is answered with
' status 200 as <paczkomaty><error key="KEY">text</error></paczkomaty>, the way 008 reads it.
' It is not the API: only what 008 sends is there.
'
' Usage: mono InPost.exe PORT DATA_FOLDER_OR_FILE     (runs until killed; a folder gets paczkomaty.xml,
'        copied from beside the program when missing; every change is written back at once)
Imports System.Net
Imports System.Text

Module InPost
    Private _Plik As String
    Private ReadOnly _Dane As New XmlDocument

    Function Main(args As String()) As Integer
        Dim _Port As Integer
        If args.Length < 2 OrElse Not Integer.TryParse(args(0), _Port) Then
            Console.Error.WriteLine("usage: InPost.exe PORT DATA_FOLDER_OR_FILE")
            Return 2
        End If
        _Plik = IO.Path.GetFullPath(args(1))
        If IO.Directory.Exists(_Plik) OrElse Not _Plik.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then
            IO.Directory.CreateDirectory(_Plik)
            _Plik = IO.Path.Combine(_Plik, "paczkomaty.xml")
        End If
        If Not IO.File.Exists(_Plik) Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "paczkomaty.xml"), _Plik)
        _Dane.Load(_Plik)
        ' A plain HTTP/1.1 loop on TcpListener: Mono's HttpListener answers 411 to the bodyless POST
        ' (no Content-Length) that 008's listing and status calls send, before any handler runs.
        Dim _Serwer As New Sockets.TcpListener(IPAddress.Loopback, _Port)
        _Serwer.Start()
        Console.WriteLine("listening on http://127.0.0.1:" & _Port & "/ data " & _Plik)
        Console.Out.Flush()
        Do
            Using _Klient = _Serwer.AcceptTcpClient()
                Try
                    _Klient.ReceiveTimeout = 10000
                    Dim _Strumien = _Klient.GetStream()
                    Dim _Naglowki = Linie(_Strumien)
                    Dim _Dlugosc As Integer = 0
                    For Each _Naglowek In _Naglowki.Skip(1)
                        If _Naglowek.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then _Dlugosc = CInt(_Naglowek.Substring(15).Trim)
                        If _Naglowek.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) AndAlso _Naglowek.ToLower.Contains("100-continue") Then _Strumien.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf), 0, 25)
                    Next
                    Dim _Cialo(_Dlugosc - 1) As Byte
                    Dim _Przeczytane As Integer = 0
                    While _Przeczytane < _Dlugosc
                        Dim n = _Strumien.Read(_Cialo, _Przeczytane, _Dlugosc - _Przeczytane)
                        If n = 0 Then Exit While
                        _Przeczytane += n
                    End While
                    Dim _Cel As String = _Naglowki(0).Split(" "c)(1)
                    Dim _Typ As String = "text/xml; charset=utf-8"
                    Dim _Odpowiedz As Object
                    Try
                        _Odpowiedz = Obsluz(If(_Cel.Contains("?"), _Cel.Substring(_Cel.IndexOf("?"c) + 1), ""), Encoding.UTF8.GetString(_Cialo, 0, _Przeczytane), _Typ)
                    Catch ex As Exception
                        _Odpowiedz = Blad("InternalError", ex.Message)
                    End Try
                    Dim _Bajty As Byte() = If(TypeOf _Odpowiedz Is String, Encoding.UTF8.GetBytes(CStr(_Odpowiedz)), _Odpowiedz)
                    Dim _Poczatek = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: " & _Typ & vbCrLf & "Content-Length: " & _Bajty.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    _Strumien.Write(_Poczatek, 0, _Poczatek.Length)
                    _Strumien.Write(_Bajty, 0, _Bajty.Length)
                Catch ex As Exception
                    Console.WriteLine("  " & ex.Message)
                End Try
            End Using
        Loop
    End Function

    ''' <summary>The request line and headers, up to the empty line.</summary>
    Private Function Linie(_Strumien As IO.Stream) As List(Of String)
        Dim _Linie As New List(Of String)
        Dim _Linia As New StringBuilder
        Do
            Dim b = _Strumien.ReadByte()
            If b < 0 Then Exit Do
            If b = 10 Then
                If _Linia.ToString.TrimEnd(vbCr) = "" Then Exit Do
                _Linie.Add(_Linia.ToString.TrimEnd(vbCr))
                _Linia.Clear()
            Else
                _Linia.Append(ChrW(b))
            End If
        Loop
        Return _Linie
    End Function

    ''' <summary>One request: the query and the form fields together; returns the XML text or the file bytes.</summary>
    Private Function Obsluz(_Zapytanie As String, _Cialo As String, ByRef _Typ As String) As Object
        Dim _Pola = Pola(_Zapytanie)
        For Each _Para In Pola(_Cialo) : _Pola(_Para.Key) = _Para.Value : Next
        Dim _Do As String = Pole(_Pola, "do").ToLower
        Console.WriteLine(Now.ToString("HH:mm:ss") & " " & _Do & " " & Pole(_Pola, "email") & " " & Pole(_Pola, "packcode"))
        Console.Out.Flush()

        ' The listing and lookup calls need no login.
        Select Case _Do
            Case "listmachines_xml", "listmachines_csv", "findnearestmachines", "findnearestmachines_csv"
                Dim _Lista = Elementy("machine").Where(Function(m) (Pole(_Pola, "paymentavailable") = "" OrElse W(m, "paymentavailable") = Pole(_Pola, "paymentavailable")) AndAlso
                                                                  (Pole(_Pola, "pickuppoint") = "" OrElse W(m, "pickuppoint") = Pole(_Pola, "pickuppoint")))
                If _Do.StartsWith("findnearest") Then
                    ' Nearest = the longest run of postcode digits in common, then by name.
                    Dim _Pocztowy = Cyfry(Pole(_Pola, "postcode"))
                    Dim _Limit As Integer = Val(Pole(_Pola, "limit"))
                    _Lista = _Lista.OrderByDescending(Function(m) Wspolne(Cyfry(W(m, "postcode")), _Pocztowy)).ThenBy(Function(m) W(m, "name")).Take(If(_Limit > 0, _Limit, 10))
                End If
                If _Do.EndsWith("_csv") Then
                    _Typ = "text/csv; charset=utf-8"
                    Return String.Concat(_Lista.Select(Function(m) String.Join(";", m.ChildNodes.OfType(Of XmlElement).Select(Function(e) e.InnerText)) & vbLf))
                End If
                Return Lista(_Lista)
            Case "findmachinebyname"
                Dim _Maszyna = Maszyna(Pole(_Pola, "name"))
                If _Maszyna Is Nothing Then Return Blad("BoxMachineNotFound", "Nie ma paczkomatu " & Pole(_Pola, "name") & ".")
                Return Lista({_Maszyna})
            Case "pricelist"
                Return Lista(Elementy("packtype"))
            Case "getpackstatus"
                ' A pack's status changes here only through getsticker (Created to Prepared) and
                ' cancelpack (to Cancelled). So this call never reports the delivery progress that
                ' the real service's status follows as a parcel moves.
                Dim _Paczka = Paczka(Pole(_Pola, "packcode"), Nothing)
                If _Paczka Is Nothing Then Return Blad("PackNotFound", "Nie ma paczki " & Pole(_Pola, "packcode") & ".")
                Return "<paczkomaty><status>" & W(_Paczka, "status") & "</status><statusDate>" & W(_Paczka, "statusDate") & "</statusDate></paczkomaty>"
            Case "findcustomer"
                Dim _Klient = Elementy("account").FirstOrDefault(Function(a) a.GetAttribute("email").Equals(Pole(_Pola, "email"), StringComparison.OrdinalIgnoreCase))
                If _Klient Is Nothing Then Return Blad("CustomerNotFound", "Nie ma klienta " & Pole(_Pola, "email") & ".")
                Return "<paczkomaty><customer><email>" & Esc(_Klient.GetAttribute("email")) & "</email><preferedBoxMachineName>" & Esc(_Klient.GetAttribute("preferedBoxMachineName")) &
                       "</preferedBoxMachineName><alternativeBoxMachineName>" & Esc(_Klient.GetAttribute("alternativeBoxMachineName")) & "</alternativeBoxMachineName></customer></paczkomaty>"
        End Select

        ' Every other operation: the account's email and password from the form.
        Dim _Konto = Elementy("account").FirstOrDefault(Function(a) a.GetAttribute("email").Equals(Pole(_Pola, "email"), StringComparison.OrdinalIgnoreCase) AndAlso a.GetAttribute("password") = Pole(_Pola, "password"))
        If _Konto Is Nothing Then Return Blad("InvalidLogin", "Nieprawidłowy e-mail lub hasło.")
        Dim _Email = _Konto.GetAttribute("email")
        Dim _Xml As XmlElement = Nothing
        If Pole(_Pola, "content") <> "" Then
            Try
                Dim _Dok As New XmlDocument
                _Dok.LoadXml(Pole(_Pola, "content"))
                _Xml = _Dok.DocumentElement
            Catch ex As XmlException
                Return Blad("InvalidContent", "Błędny XML w content: " & ex.Message)
            End Try
        End If
        Dim _Kod As String = Pole(_Pola, "packcode")
        Dim _Pack As XmlElement = If(_Kod = "", Nothing, Paczka(_Kod, _Email))
        If _Kod <> "" AndAlso _Pack Is Nothing Then Return Blad("PackNotFound", "Nie ma paczki " & _Kod & ".")
        If _Xml Is Nothing AndAlso _Kod = "" AndAlso _Do <> "" Then Return Blad("InvalidContent", "Brak content lub packcode.")

        Select Case _Do
            Case "createdeliverypacks", "createdeliveryletters"
                Dim _Listy As Boolean = _Do = "createdeliveryletters"
                Dim _Nowe As New List(Of XmlElement)
                Dim _Wynik As New StringBuilder("<paczkomaty>")
                For Each _Wpis As XmlElement In _Xml.SelectNodes(If(_Listy, "letter", "pack"))
                    If Not _Listy Then
                        For Each _Pole In {"boxMachineName", "alternativeBoxMachineName", "senderBoxMachineName"}
                            If (_Pole = "boxMachineName" OrElse W(_Wpis, _Pole) <> "") AndAlso Maszyna(W(_Wpis, _Pole)) Is Nothing Then Return Blad("BoxMachineNotFound", "Nie ma paczkomatu " & W(_Wpis, _Pole) & " (" & _Pole & ").")
                        Next
                        If Cena(W(_Wpis, "packType")) = "" Then Return Blad("InvalidPackType", "Nieznany gabaryt " & W(_Wpis, "packType") & ".")
                    ElseIf W(_Wpis, "receiverAddress/town") = "" Then
                        Return Blad("InvalidAddress", "Brak adresu odbiorcy.")
                    End If
                    Dim _Nowy = CType(_Dane.ImportNode(_Wpis, True), XmlElement)
                    _Nowy.SetAttribute("account", _Email)
                    Ustaw(_Nowy, "packcode", Numer().ToString("6" & New String("0"c, 23)))
                    Ustaw(_Nowy, "status", "Created")
                    Ustaw(_Nowy, "statusDate", Teraz())
                    Ustaw(_Nowy, "paid", "0")
                    Ustaw(_Nowy, "calculatedchargeamount", Cena(W(_Wpis, "packType")))
                    _Nowe.Add(_Nowy)
                    _Wynik.Append("<" & _Wpis.Name & "><id>" & Esc(W(_Wpis, "id")) & "</id><packcode>" & W(_Nowy, "packcode") & "</packcode><calculatedchargeamount>" & W(_Nowy, "calculatedchargeamount") & "</calculatedchargeamount></" & _Wpis.Name & ">")
                Next
                If _Nowe.Count = 0 Then Return Blad("InvalidContent", "Brak paczek w content.")
                For Each _Nowy In _Nowe : _Dane.DocumentElement.AppendChild(_Nowy) : Next
                Zapisz()
                Return _Wynik.ToString & "</paczkomaty>"
            Case "payforpack"
                If W(_Pack, "status") = "Cancelled" Then Return Blad("PackCancelled", "Paczka " & _Kod & " jest anulowana.")
                If W(_Pack, "paid") = "1" Then Return Blad("PackAlreadyPaid", "Paczka " & _Kod & " jest już opłacona.")
                ' Setting the flag is all that paying does in this stub: nothing is charged,
                ' unlike the real service, where paying for a pack costs the account money.
                Ustaw(_Pack, "paid", "1")
                Return Ustawiono()
            Case "getsticker"
                If W(_Pack, "paid") <> "1" Then Return Blad("PackNotPaid", "Paczka " & _Kod & " nie jest opłacona.")
                If W(_Pack, "status") = "Cancelled" Then Return Blad("PackCancelled", "Paczka " & _Kod & " jest anulowana.")
                Dim _Strona = Pole(_Pola, "labelType").ToUpper
                Dim _Format = Pole(_Pola, "labelFormat").ToUpper
                If _Strona <> "A4" AndAlso _Strona <> "A6P" Then Return Blad("InvalidLabelType", "Nieznany labelType " & _Strona & ".")
                If _Format <> "PDF" AndAlso _Format <> "EPL2" Then Return Blad("InvalidLabelFormat", "Nieznany labelFormat " & _Format & ".")
                If W(_Pack, "status") = "Created" Then Ustaw(_Pack, "status", "Prepared") : Ustaw(_Pack, "statusDate", Teraz())
                Zapisz()
                Dim _Linie = Etykieta(_Pack)
                ' The PDF label holds only the text lines and no bar code, unlike a real InPost
                ' label. Only the EPL2 branch below prints the pack code as a bar code.
                If _Format = "PDF" Then
                    _Typ = "application/pdf"
                    Return Pdf(_Linie, _Strona = "A4")
                End If
                ' EPL2: the lines as text fields, then the pack code as a Code 128 bar code.
                _Typ = "application/octet-stream"
                Dim _Epl As New StringBuilder("N" & vbCrLf & "q812" & vbCrLf)
                For i As Integer = 0 To _Linie.Count - 1
                    _Epl.Append("A20," & (20 + 40 * i) & ",0,3,1,1,N,""" & Ascii(_Linie(i)).Replace("\", "\\").Replace("""", "\""") & """" & vbCrLf)
                Next
                _Epl.Append("B20," & (40 + 40 * _Linie.Count) & ",0,1,2,4,120,B,""" & _Kod & """" & vbCrLf & "P1" & vbCrLf)
                Return Encoding.ASCII.GetBytes(_Epl.ToString)
            Case "setcustomerref"
                Ustaw(_Pack, "customerRef", Pole(_Pola, "customerref"))
                Return Ustawiono()
            Case "cancelpack"
                If W(_Pack, "status") <> "Created" Then Return Blad("PackNotCancellable", "Paczki " & _Kod & " w stanie " & W(_Pack, "status") & " nie można anulować.")
                Ustaw(_Pack, "status", "Cancelled")
                Ustaw(_Pack, "statusDate", Teraz())
                Return Ustawiono()
            Case "change_packsize"
                If W(_Pack, "status") <> "Created" Then Return Blad("PackSizeNotChangeable", "Paczce " & _Kod & " w stanie " & W(_Pack, "status") & " nie można zmienić gabarytu.")
                If Cena(Pole(_Pola, "packsize")) = "" Then Return Blad("InvalidPackType", "Nieznany gabaryt " & Pole(_Pola, "packsize") & ".")
                Ustaw(_Pack, "packType", Pole(_Pola, "packsize").ToUpper)
                Ustaw(_Pack, "calculatedchargeamount", Cena(Pole(_Pola, "packsize")))
                Zapisz()
                Return "1"
            Case "getconfirmprintout"
                Dim _Linie As New List(Of String) From {"InPost - potwierdzenie nadania (stand-in)", "Nadawca: " & _Email, "Data: " & Teraz()}
                For Each _Numer As XmlElement In _Xml.SelectNodes("pack/packcode")
                    Dim _Potw = Paczka(_Numer.InnerText.Trim, _Email)
                    If _Potw Is Nothing Then Return Blad("PackNotFound", "Nie ma paczki " & _Numer.InnerText.Trim & ".")
                    _Linie.Add(W(_Potw, "packcode") & "  " & W(_Potw, "packType") & "  " & W(_Potw, "boxMachineName") & "  " & W(_Potw, "receiverAddress/name") & " " & W(_Potw, "receiverAddress/surName"))
                Next
                If _Linie.Count = 3 Then Return Blad("InvalidContent", "Brak paczek w content.")
                _Typ = "application/pdf"
                Return Pdf(_Linie, True)
            Case "createdispatchpoint"
                Dim _Punkt = CType(_Xml.SelectSingleNode("dispatchPoint"), XmlElement)
                If _Punkt Is Nothing OrElse W(_Punkt, "name") = "" Then Return Blad("InvalidDispatchPoint", "Brak nazwy punktu nadawczego.")
                If Punkt(W(_Punkt, "name"), _Email) IsNot Nothing Then Return Blad("DispatchPointExists", "Punkt " & W(_Punkt, "name") & " już istnieje.")
                Dim _Nowy = CType(_Dane.ImportNode(_Punkt, True), XmlElement)
                _Nowy.SetAttribute("account", _Email)
                Ustaw(_Nowy, "status", "Active")
                _Dane.DocumentElement.AppendChild(_Nowy)
                Return Ustawiono()
            Case "updatedispatchpoint", "deletedispatchpoint"
                Dim _Stary = Punkt(W(_Xml, "dispatchPointName"), _Email)
                If _Stary Is Nothing Then Return Blad("DispatchPointNotFound", "Nie ma punktu " & W(_Xml, "dispatchPointName") & ".")
                If _Do = "updatedispatchpoint" Then
                    Dim _Punkt = CType(_Xml.SelectSingleNode("dispatchPoint"), XmlElement)
                    If _Punkt Is Nothing OrElse W(_Punkt, "name") = "" Then Return Blad("InvalidDispatchPoint", "Brak nazwy punktu nadawczego.")
                    Dim _Nowy = CType(_Dane.ImportNode(_Punkt, True), XmlElement)
                    _Nowy.SetAttribute("account", _Email)
                    Ustaw(_Nowy, "status", W(_Stary, "status"))
                    _Dane.DocumentElement.ReplaceChild(_Nowy, _Stary)
                Else
                    _Dane.DocumentElement.RemoveChild(_Stary)
                End If
                Return Ustawiono()
            Case "getdispatchpoints"
                Return Lista(Elementy("dispatchPoint").Where(Function(p) p.GetAttribute("account") = _Email AndAlso
                                                                      (W(_Xml, "name") = "" OrElse W(p, "name") = W(_Xml, "name")) AndAlso
                                                                      (W(_Xml, "dispatchPointStatus") = "" OrElse W(p, "status").Equals(W(_Xml, "dispatchPointStatus"), StringComparison.OrdinalIgnoreCase))))
            Case "createdispatchorder"
                If Punkt(W(_Xml, "dispatchPointName"), _Email) Is Nothing Then Return Blad("DispatchPointNotFound", "Nie ma punktu " & W(_Xml, "dispatchPointName") & ".")
                Dim _Zlecenie = _Dane.CreateElement("dispatchOrder")
                _Zlecenie.SetAttribute("account", _Email)
                Ustaw(_Zlecenie, "id", Numer().ToString)
                Ustaw(_Zlecenie, "dispatchPointName", W(_Xml, "dispatchPointName"))
                Ustaw(_Zlecenie, "comment", W(_Xml, "comment"))
                ' An order stays "New" here until canceldispatchorder marks it Cancelled, and no
                ' courier is sent, unlike the real service, where an order calls a courier to the
                ' dispatch point.
                Ustaw(_Zlecenie, "status", "New")
                Ustaw(_Zlecenie, "creationDate", Teraz())
                For Each _Numer As XmlElement In _Xml.SelectNodes("parcelCodes")
                    Dim _Zlec = Paczka(_Numer.InnerText.Trim, _Email)
                    If _Zlec Is Nothing Then Return Blad("PackNotFound", "Nie ma paczki " & _Numer.InnerText.Trim & ".")
                    If W(_Zlec, "paid") <> "1" OrElse W(_Zlec, "status") = "Cancelled" Then Return Blad("PackNotPaid", "Paczka " & _Numer.InnerText.Trim & " nie jest opłacona.")
                    _Zlecenie.AppendChild(_Dane.CreateElement("parcelCodes")).InnerText = _Numer.InnerText.Trim
                Next
                If _Zlecenie.SelectNodes("parcelCodes").Count = 0 Then Return Blad("InvalidContent", "Brak paczek w zleceniu.")
                _Dane.DocumentElement.AppendChild(_Zlecenie)
                Zapisz()
                Return "<paczkomaty><dispatchOrderId>" & W(_Zlecenie, "id") & "</dispatchOrderId></paczkomaty>"
            Case "getdispatchorders"
                Return Lista(Elementy("dispatchOrder").Where(Function(z) z.GetAttribute("account") = _Email AndAlso (W(_Xml, "dispatchPointName") = "" OrElse W(z, "dispatchPointName") = W(_Xml, "dispatchPointName"))))
            Case "canceldispatchorder", "getdispatchorderprint"
                Dim _Zlecenie = Elementy("dispatchOrder").FirstOrDefault(Function(z) z.GetAttribute("account") = _Email AndAlso W(z, "id") = W(_Xml, "dispatchOrderId"))
                If _Zlecenie Is Nothing Then Return Blad("DispatchOrderNotFound", "Nie ma zlecenia " & W(_Xml, "dispatchOrderId") & ".")
                If _Do = "canceldispatchorder" Then
                    Ustaw(_Zlecenie, "status", "Cancelled")
                    Ustaw(_Zlecenie, "comment", W(_Xml, "comments"))
                    Return Ustawiono()
                End If
                Dim _Linie As New List(Of String) From {"InPost - zlecenie odbioru przez kuriera " & W(_Zlecenie, "id") & " (stand-in)", "Punkt: " & W(_Zlecenie, "dispatchPointName"),
                                                        "Data: " & W(_Zlecenie, "creationDate") & "  Status: " & W(_Zlecenie, "status"), "Uwagi: " & W(_Zlecenie, "comment")}
                For Each _Numer As XmlElement In _Zlecenie.SelectNodes("parcelCodes") : _Linie.Add("Paczka: " & _Numer.InnerText) : Next
                _Typ = "application/pdf"
                Return Pdf(_Linie, True)
        End Select
        Return Blad("UnknownOperation", "Nieznana operacja do=" & _Do & ".")
    End Function

    ''' <summary>The lines of a pack's label: the pack, its receiver and its locker.</summary>
    Private Function Etykieta(_Pack As XmlElement) As List(Of String)
        Dim _Linie As New List(Of String) From {"InPost Paczkomaty - etykieta (stand-in)", "Paczka: " & W(_Pack, "packcode") & "  Gabaryt: " & W(_Pack, "packType")}
        _Linie.Add("Odbiorca: " & (W(_Pack, "receiverAddress/name") & " " & W(_Pack, "receiverAddress/surName") & " " & W(_Pack, "receiverAddress/companyName")).Trim)
        _Linie.Add("Telefon: " & W(_Pack, "phoneNum") & "  E-mail: " & W(_Pack, "addresseeEmail"))
        Dim _Maszyna = Maszyna(W(_Pack, "boxMachineName"))
        If _Maszyna IsNot Nothing Then
            _Linie.Add("Paczkomat: " & W(_Maszyna, "name") & ", " & W(_Maszyna, "street") & " " & W(_Maszyna, "buildingnumber") & ", " & W(_Maszyna, "postcode") & " " & W(_Maszyna, "town"))
        Else
            _Linie.Add("Adres: " & W(_Pack, "receiverAddress/street") & " " & W(_Pack, "receiverAddress/buildingNo") & " " & W(_Pack, "receiverAddress/flatNo") & ", " & W(_Pack, "receiverAddress/zipCode") & " " & W(_Pack, "receiverAddress/town"))
        End If
        If W(_Pack, "alternativeBoxMachineName") <> "" Then _Linie.Add("Paczkomat alternatywny: " & W(_Pack, "alternativeBoxMachineName"))
        _Linie.Add("Nadawca: " & W(_Pack, "senderEmail"))
        If W(_Pack, "customerRef") <> "" Then _Linie.Add("Nr ref.: " & W(_Pack, "customerRef"))
        Return _Linie
    End Function

#Region "Dane"
    Private Function Elementy(_Nazwa As String) As IEnumerable(Of XmlElement)
        Return _Dane.DocumentElement.SelectNodes(_Nazwa).OfType(Of XmlElement)()
    End Function
    Private Function Maszyna(_Nazwa As String) As XmlElement
        Return Elementy("machine").FirstOrDefault(Function(m) W(m, "name").Equals(_Nazwa.Trim, StringComparison.OrdinalIgnoreCase))
    End Function
    ''' <summary>A pack or letter by its packcode (of the account, when one is given).</summary>
    Private Function Paczka(_Kod As String, _Email As String) As XmlElement
        Return Elementy("pack|letter").FirstOrDefault(Function(p) W(p, "packcode") = _Kod.Trim AndAlso (_Email Is Nothing OrElse p.GetAttribute("account") = _Email))
    End Function
    Private Function Punkt(_Nazwa As String, _Email As String) As XmlElement
        Return Elementy("dispatchPoint").FirstOrDefault(Function(p) p.GetAttribute("account") = _Email AndAlso W(p, "name") = _Nazwa)
    End Function
    Private Function Cena(_Gabaryt As String) As String
        Dim _Typ = Elementy("packtype").FirstOrDefault(Function(t) W(t, "type").Equals(_Gabaryt.Trim, StringComparison.OrdinalIgnoreCase))
        Return If(_Typ Is Nothing, "", W(_Typ, "price"))
    End Function
    Private Function Numer() As Integer
        Dim _Numer As Integer = Val(_Dane.DocumentElement.GetAttribute("lastNumber")) + 1
        _Dane.DocumentElement.SetAttribute("lastNumber", _Numer)
        Return _Numer
    End Function
    ''' <summary>The trimmed text of a child element ("" when missing).</summary>
    Private Function W(_Element As XmlNode, _Sciezka As String) As String
        Dim _Wezel = _Element.SelectSingleNode(_Sciezka)
        Return If(_Wezel Is Nothing, "", _Wezel.InnerText.Trim)
    End Function
    Private Sub Ustaw(_Element As XmlElement, _Nazwa As String, _Wartosc As String)
        Dim _Wezel = _Element.SelectSingleNode(_Nazwa)
        If _Wezel Is Nothing Then _Wezel = _Element.AppendChild(_Element.OwnerDocument.CreateElement(_Nazwa))
        _Wezel.InnerText = _Wartosc
    End Sub
    Private Sub Zapisz()
        _Dane.Save(_Plik)
    End Sub
    Private Function Teraz() As String
        Return Now.ToString("yyyy-MM-ddTHH:mm:ss")
    End Function
#End Region

#Region "Odpowiedzi"
    Private Function Blad(_Klucz As String, _Opis As String) As String
        Return "<paczkomaty><error key=""" & Esc(_Klucz) & """>" & Esc(_Opis) & "</error></paczkomaty>"
    End Function
    Private Function Ustawiono() As String
        Zapisz()
        Return "<paczkomaty><status>Set</status></paczkomaty>"
    End Function
    ''' <summary>The elements under &lt;paczkomaty&gt;, without the stand-in's account attribute.</summary>
    Private Function Lista(_Elementy As IEnumerable(Of XmlElement)) As String
        Dim _Wynik As New StringBuilder("<paczkomaty>")
        For Each _Element In _Elementy
            Dim _Kopia = CType(_Element.CloneNode(True), XmlElement)
            _Kopia.RemoveAttribute("account")
            _Wynik.Append(_Kopia.OuterXml)
        Next
        Return _Wynik.ToString & "</paczkomaty>"
    End Function
    Private Function Esc(_Tekst As String) As String
        Return Global.System.Security.SecurityElement.Escape(If(_Tekst, ""))
    End Function
    ''' <summary>Polish letters without their marks (ł as l), other characters outside ASCII dropped.</summary>
    Private Function Ascii(_Tekst As String) As String
        Dim _Bez = _Tekst.Replace("ł", "l").Replace("Ł", "L").Normalize(NormalizationForm.FormD)
        Return New String(_Bez.Where(Function(c) AscW(c) >= 32 AndAlso AscW(c) <= 126).ToArray)
    End Function
    ''' <summary>A one-page PDF (A4 or A6) with the lines as text.</summary>
    Private Function Pdf(_Linie As List(Of String), _A4 As Boolean) As Byte()
        Dim _Tekst As New StringBuilder("BT /F1 " & If(_A4, 12, 9) & " Tf 20 " & If(_A4, 800, 395) & " Td 14 TL")
        For Each _Linia In _Linie
            _Tekst.Append(" (" & Ascii(_Linia).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
        Next
        _Tekst.Append(" ET")
        Return Pdf_Strona.Strona(_Tekst.ToString, If(_A4, "595 842", "298 420"))
    End Function
#End Region

#Region "Formularz"
    ''' <summary>The fields of a query or an x-www-form-urlencoded body.</summary>
    Private Function Pola(_Tekst As String) As Dictionary(Of String, String)
        Dim _Pola As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each _Para In _Tekst.Split("&"c)
            If _Para = "" Then Continue For
            Dim i = _Para.IndexOf("="c)
            Dim _Klucz = If(i < 0, _Para, _Para.Substring(0, i))
            Dim _Wartosc = If(i < 0, "", _Para.Substring(i + 1))
            _Pola(Uri.UnescapeDataString(_Klucz.Replace("+", " "))) = Uri.UnescapeDataString(_Wartosc.Replace("+", " "))
        Next
        Return _Pola
    End Function
    Private Function Pole(_Pola As Dictionary(Of String, String), _Nazwa As String) As String
        Dim _Wartosc As String = Nothing
        Return If(_Pola.TryGetValue(_Nazwa, _Wartosc), _Wartosc.Trim, "")
    End Function
    Private Function Cyfry(_Tekst As String) As String
        Return New String(_Tekst.Where(Function(c) Char.IsDigit(c)).ToArray)
    End Function
    Private Function Wspolne(a As String, b As String) As Integer
        Dim i As Integer = 0
        While i < a.Length AndAlso i < b.Length AndAlso a(i) = b(i) : i += 1 : End While
        Return i
    End Function
#End Region
End Module
