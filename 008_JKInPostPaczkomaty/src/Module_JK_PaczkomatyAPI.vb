' Wraps a parcel-locker web API: every public call builds a request, sends it to the base address
' in _Urls and turns the reply into a raw string, a byte array or a small result array whose first
' item is "OK" when the call worked. Requests that send XML put it, URL-encoded, into a form body
' next to the login and password; these go through JK_PaczkomatyAPI_Wyslij_Dane. Lookups add a
' "do" command to the query string and go through JK_PaczkomatyAPI_Oddaj_Dane. Every entry point
' first calls JK_PaczkomatyAPI_Ustaw_DEMO, which can replace the shared login and address fields
' when the demo licence flag is set. JK_Paczkomaty_Procesuj_Paczke_Do_Paczkomatu chains the other
' calls into one flow: create, pay, label, print, status and courier.
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Security

''' \brief Moduł JK_PaczkomatyAPI.
''' 
''' Moduł integruje obsługę systemu Paczkomaty za pomocą API.
''' 
''' \date [2020.05.30]
Public Module Module_JK_PaczkomatyAPI
#Region "Członkowie modułu"
    ''' \brief Login użytkownika.
    Public _User As String = "user@example.com"
    ''' \brief Login użytkownika (allegro).
    Public _UserAllegro As String = ""
    ''' \brief Hasło użytkownika.
    Public _Pass As String = "HASLO_API"
    ''' \brief URL oddawania linków xml [http://api.paczkomaty.pl/]
    Public _Url As String = "http://api.paczkomaty.pl/"
    ''' \brief URL oddawania linków xml [https://api.paczkomaty.pl/]
    Public _Urls As String = "https://api.paczkomaty.pl/"
    ''' \brief Loguj komendy API.
    Public _Loguj_komendy_API As Boolean = False


#End Region
#Region "Wewnętrzne funkcje modułu"
    ''' \brief Ustaw dane do testów.
    Private Sub JK_PaczkomatyAPI_Ustaw_DEMO()
        ' Runs at the start of every request, so in demo mode the shared fields are reset to the
        ' test login and endpoints each time, and any value a caller stored in them is replaced.
        If Module_JK_Licencja._Czy_Wersja_Demo = True Then
            _User = "user@example.com"
            _UserAllegro = ""
            _Pass = "HASLO_API"
            _Url = "http://sandbox-api.paczkomaty.pl"
            _Urls = "https://sandbox-api.paczkomaty.pl/"
        End If
    End Sub
    ''' \brief Zamienia znaki specjalne XML w wartości.
    Private Function JK_PaczkomatyAPI_Xml(ByVal _wartosc As String) As String
        ' Nothing becomes "" so an absent value gives an empty element instead of an exception.
        ' Escape replaces & < > " and ' with entities, so "A&B" becomes "A&amp;B".
        If _wartosc Is Nothing Then Return ""
        ' Every value placed inside a hand-built XML element goes through this, so a name such as
        ' "A<B" cannot break the request document.
        Return SecurityElement.Escape(_wartosc)
    End Function
    ''' \brief Koduje wartość parametru formularza / adresu.
    Private Function JK_PaczkomatyAPI_Url(ByVal _wartosc As String) As String
        ' Nothing becomes "" here too, so a missing form value is sent as an empty parameter such
        ' as "&packcode=".
        If _wartosc Is Nothing Then Return ""
        ' Escapes every reserved character, so "a b&c" is sent as "a%20b%26c" and cannot split the
        ' form body into extra parameters.
        Return Uri.EscapeDataString(_wartosc)
    End Function
    ''' \brief Wysłanie danych POST.
    ''' \param [in] url - url.
    ''' \param [in] content - content.
    ''' \param [in,out] statusCode - kod statusu.
    ''' \return Dane wysłane.
    Private Function JK_PaczkomatyAPI_Wyslij_Dane(url As String, content As String, ByRef statusCode As HttpStatusCode) As Byte()
        ' The password appears in the body in its URL-encoded form, so the mask searches for that
        ' same encoded form to replace it with "***" in the log.
        If _Loguj_komendy_API = True Then Form_Status_Dodaj_Opis("#P JK_PaczkomatyAPI_Wyslij_Dane(url = " & url & " content = " & Replace(content, "&password=" & JK_PaczkomatyAPI_Url(_Pass), "&password=***") & " statusCode = " & CStr(statusCode) & ")")

        ' The URL was already built by the caller from _Urls, so this call only affects the shared
        ' fields for later requests.
        JK_PaczkomatyAPI_Ustaw_DEMO()

        ' Stays Nothing unless the whole exchange succeeds; callers treat Nothing as a transport
        ' failure.
        Dim rData As Byte() = Nothing
        Dim resStream As Stream = Nothing
        Try
            ' Every exception from creating, sending or reading goes to the Catch below, so this
            ' function never throws to its callers.
            Dim request = CType(WebRequest.Create(url), HttpWebRequest)
            Dim encoding As New UTF8Encoding()
            Dim bytes As Byte() = encoding.GetBytes(content)

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = bytes.Length

            ' The Using block closes the request stream before GetResponse is called, so the body
            ' is complete when the response is read.
            Using writeStream As Stream = request.GetRequestStream()
                writeStream.Write(bytes, 0, bytes.Length)
            End Using

            ' An HTTP error status raises an exception here, so a reply with an error status ends
            ' up in the Catch rather than in rData.
            Dim response = request.GetResponse()
            resStream = response.GetResponseStream()

            ' The reply is copied into memory in 1024-byte chunks until Read returns 0. This works
            ' when the length is not known and keeps binary replies such as label files intact.
            Dim buffer As New MemoryStream()
            Dim count As Integer = 0
            Dim buf As Byte() = New Byte(1023) {}
            Do
                count = resStream.Read(buf, 0, buf.Length)
                If count = 0 Then
                    Exit Do
                End If
                buffer.Write(buf, 0, count)
            Loop While True

            ' Keeps the raw bytes; callers decode them as UTF-8 text or, for labels and printouts,
            ' use them as file content.
            rData = buffer.ToArray()

            resStream.Close()
            response.Close()

            ' statusCode is only ever set to OK. Callers start it as ExpectationFailed, so after a
            ' failure their `pom_statusCode.ToString` returns "ExpectationFailed".
            statusCode = HttpStatusCode.OK
        Catch ex As Exception
            ' Failures are written to the status form with the "#C" prefix that the module uses
            ' for error lines.
            Form_Status_Dodaj_Opis("#CBłąd JK_PaczkomatyAPI_Wyslij_Dane => " & ex.Message)
        End Try
        Return rData
    End Function
    ''' \brief Oddanie danych get.
    ''' \param [in] _polecenie - polecenie.
    ''' \return Oddane dane.
    Private Function JK_PaczkomatyAPI_Oddaj_Dane(ByVal _polecenie As String)
        ' The GET-style helper sends the login as NetworkCredential, the POST helper in the body;
        ' both over _Urls. It returns the body as a string on success and Nothing on any failure.
        JK_PaczkomatyAPI_Ustaw_DEMO()
        ' Lookup commands hold no password, so they are logged as they are.
        If _Loguj_komendy_API = True Then Form_Status_Dodaj_Opis("#P JK_PaczkomatyAPI_Oddaj_Dane(polecenie = " & _polecenie & ")")

        Dim objResult As Object = Nothing
        Dim wrResponse As HttpWebResponse = Nothing
        Try
            ' _polecenie is placed after "?do=" without encoding; callers encode their own
            ' parameter values before adding them to it.
            Dim wrRequest As HttpWebRequest = WebRequest.Create(_Urls & "?do=" & _polecenie)
            wrRequest.Credentials = New NetworkCredential(_User, _Pass)
            wrRequest.Method = "POST"
            wrResponse = wrRequest.GetResponse
            ' The reply is read as text with the reader's default encoding, and the response is
            ' closed in the Finally block below whether or not reading succeeds.
            Dim srReader As New StreamReader(wrResponse.GetResponseStream)
            objResult = srReader.ReadToEnd
        Catch ex As Exception
            Form_Status_Dodaj_Opis("#CBłąd JK_PaczkomatyAPI_Oddaj_Dane => " & ex.Message)
        Finally
            If Not wrResponse Is Nothing Then wrResponse.Close()
        End Try
        Return objResult
    End Function
#End Region
#Region "Ogólne operacje"
    ''' \brief Oddaje informacje z błędu xml.
    ''' \param [in] _XML_Bledu - błąd xml.
    ''' \return Informacje z błędu xml.
    Public Function Oddaj_Blad(_XML_Bledu As String)
        ' Expects the shape <error key="KEY">TEXT</error>. The key starts 12 characters after the
        ' start of `<error key=` and ends at the first `">`. The text runs from there to
        ' `</error>`. For example, `<error key="AUTH">Bad login</error>` gives {"BŁĄD", "AUTH",
        ' "Bad login"}. Without that element (no reply, or a reply that is no error) the key is
        ' empty and the text is the whole reply. Any `">` earlier in the text would shift both
        ' values.
        If InStr(_XML_Bledu, "<error key=" & Chr(34)) = 0 Then Return {"BŁĄD", "", _XML_Bledu}
        ' Holds the error key taken out of the reply.
        Dim pom_display_BLAD As String

        pom_display_BLAD = _XML_Bledu
        pom_display_BLAD = Mid(pom_display_BLAD, InStr(pom_display_BLAD, "<error key=" & Chr(34)) + "<error key=".Length + 1)
        pom_display_BLAD = Mid(pom_display_BLAD, 1, InStr(pom_display_BLAD, Chr(34) & ">") - 1)

        Dim pom_display_BLAD_opis As String
        pom_display_BLAD_opis = _XML_Bledu
        pom_display_BLAD_opis = Mid(pom_display_BLAD_opis, InStr(pom_display_BLAD_opis, Chr(34) & ">") + ">".Length + 1)
        pom_display_BLAD_opis = Mid(pom_display_BLAD_opis, 1, InStr(pom_display_BLAD_opis, "</error>") - 1)

        Return {"BŁĄD", pom_display_BLAD, pom_display_BLAD_opis}
    End Function
#End Region
#Region "Zlecenie zamówienia kuriera"


    ''' <summary>
    ''' Sends the point name and comment as XML to the delete command. Returns the raw reply text,
    ''' or "Błąd! " when nothing came back, so an API-level error key has to be checked by the
    ''' caller.
    ''' </summary>
    Public Function JK_Paczkomaty_Punkt_Nadawczy_Usun(_Nazwa As String, _Komentarz As String) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        pom_doXML = "<paczkomaty> <dispatchPointName>" & JK_PaczkomatyAPI_Xml(_Nazwa) & "</dispatchPointName> <comments>" & JK_PaczkomatyAPI_Xml(_Komentarz) & "</comments> </paczkomaty>"

        Dim pom_rData As Byte()
        ' The status starts as ExpectationFailed and is only changed to OK by the sender after a
        ' successful exchange.
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        ' Every form call has the same shape: email, password and the XML in "content", each value
        ' URL-encoded so the XML's own "&" and "<" arrive intact.
        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=deletedispatchpoint", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Punkt_Nadawczy_Usun")
            Return "Błąd! "
        End If
    End Function
    ''' <summary>
    ''' Creates a dispatch point from ten separate fields, each XML-escaped into one dispatchPoint
    ''' element. Like the other raw calls it returns the reply text or "Błąd! ".
    ''' </summary>
    Public Function JK_Paczkomaty_Punkt_Nadawczy_Dodaj(_nazwa_punktu_nadawczego As String,
                                                       _kod_pocztowy_punktu_odbiorczego As String,
                                                       _ulica_punktu_odbiorczego As String,
                                                       _miasto_punktu_odbiorczego As String,
                                                       _budynek_punktu_odbiorczego As String,
                                                       _lokal_punktu_odbiorczego As String,
                                                       _numer_telefonu_punktu_odbiorczego As String,
                                                       _email_punktu_odbiorczego As String,
                                                       _komentarz_dotyczący_punktu_odbiorczego As String,
                                                       _godziny_dostępności_punktu_odbiorczego As String) As String


        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        ' A field passed as Nothing becomes an empty element, not a missing one, so the request
        ' always contains all ten tags.
        pom_doXML = "<paczkomaty> <dispatchPoint>" &
                    " <name>" & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & "</name>" &
                    " <postCode>" & JK_PaczkomatyAPI_Xml(_kod_pocztowy_punktu_odbiorczego) & "</postCode>" &
                    " <street>" & JK_PaczkomatyAPI_Xml(_ulica_punktu_odbiorczego) & "</street>" &
                    " <town>" & JK_PaczkomatyAPI_Xml(_miasto_punktu_odbiorczego) & "</town>" &
                    " <building>" & JK_PaczkomatyAPI_Xml(_budynek_punktu_odbiorczego) & "</building>" &
                    " <flat>" & JK_PaczkomatyAPI_Xml(_lokal_punktu_odbiorczego) & "</flat>" &
                    " <phoneNumber>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_punktu_odbiorczego) & "</phoneNumber>" &
                    " <email>" & JK_PaczkomatyAPI_Xml(_email_punktu_odbiorczego) & "</email>" &
                    " <comments>" & JK_PaczkomatyAPI_Xml(_komentarz_dotyczący_punktu_odbiorczego) & "</comments>" &
                    " <availabilityHours> " & JK_PaczkomatyAPI_Xml(_godziny_dostępności_punktu_odbiorczego) & "</availabilityHours>" &
                    " </dispatchPoint> </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=createdispatchpoint", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Punkt_Nadawczy_Dodaj")
            Return "Błąd! "
        End If
    End Function
    ''' <summary>
    ''' Finds the point by its current name in dispatchPointName and sends the full new field set in
    ''' dispatchPoint, so renaming and changing the address happen in one request.
    ''' </summary>
    Public Function JK_Paczkomaty_Punkt_Nadawczy_Edytuj(_nazwa_punktu_nadawczego As String,
                                                        _nowa_nazwa_punktu_nadawczego As String,
                                                        _kod_pocztowy_punktu_odbiorczego As String,
                                                        _ulica_punktu_odbiorczego As String,
                                                        _miasto_punktu_odbiorczego As String,
                                                        _budynek_punktu_odbiorczego As String,
                                                        _lokal_punktu_odbiorczego As String,
                                                        _numer_telefonu_punktu_odbiorczego As String,
                                                        _email_punktu_odbiorczego As String,
                                                        _komentarz_dotyczący_punktu_odbiorczego As String,
                                                        _godziny_dostępności_punktu_odbiorczego As String) As String


        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        ' The spaces around the old name are part of the element text that the server receives.
        pom_doXML = "<paczkomaty> <dispatchPointName> " & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & " </dispatchPointName> " &
                    "<dispatchPoint>" &
                    " <name>" & JK_PaczkomatyAPI_Xml(_nowa_nazwa_punktu_nadawczego) & "</name>" &
                    " <postCode>" & JK_PaczkomatyAPI_Xml(_kod_pocztowy_punktu_odbiorczego) & "</postCode>" &
                    " <street>" & JK_PaczkomatyAPI_Xml(_ulica_punktu_odbiorczego) & "</street>" &
                    " <town>" & JK_PaczkomatyAPI_Xml(_miasto_punktu_odbiorczego) & "</town>" &
                    " <building>" & JK_PaczkomatyAPI_Xml(_budynek_punktu_odbiorczego) & "</building>" &
                    " <flat>" & JK_PaczkomatyAPI_Xml(_lokal_punktu_odbiorczego) & "</flat>" &
                    " <phoneNumber>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_punktu_odbiorczego) & "</phoneNumber>" &
                    " <email>" & JK_PaczkomatyAPI_Xml(_email_punktu_odbiorczego) & "</email>" &
                    " <comments>" & JK_PaczkomatyAPI_Xml(_komentarz_dotyczący_punktu_odbiorczego) & "</comments>" &
                    " <availabilityHours> " & JK_PaczkomatyAPI_Xml(_godziny_dostępności_punktu_odbiorczego) & "</availabilityHours>" &
                    " </dispatchPoint> </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=updatedispatchpoint", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Punkt_Nadawczy_Edytuj")
            Return "Błąd! "
        End If

    End Function
    ''' <summary>
    ''' Sends name, agency and status filters as XML and returns the raw reply text, which the
    ''' caller must parse.
    ''' </summary>
    Public Function JK_Paczkomaty_Punkt_Nadawczy_Lista(_nazwa_punktu_nadawczego As String, _identyfikator_rejonu_spedycji As String, _status_punktu_nadawczego As String) As String


        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        ' The leading space inside each of the three filter elements is sent as part of its text.
        pom_doXML = "<paczkomaty> <name> " & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & "</name>" &
                    " <agencyName> " & JK_PaczkomatyAPI_Xml(_identyfikator_rejonu_spedycji) & "</agencyName>" &
                    " <dispatchPointStatus> " & JK_PaczkomatyAPI_Xml(_status_punktu_nadawczego) & "</dispatchPointStatus>" &
                    " </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=getdispatchpoints", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Punkt_Nadawczy_Lista")
            Return "Błąd! "
        End If
    End Function
    ''' <summary>
    ''' Orders a courier for the listed parcel codes at a dispatch point. Returns {"OK", label,
    ''' order id}, the three-item result of Oddaj_Blad on an API error, or {"Błąd", "", message} on
    ''' a transport failure.
    ''' </summary>
    Public Function JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Dodaj(_nazwa_punktu_nadawczego As String, _komentarz As String, _numery_przesylek As String()) As Object
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_numery_przesylek_XML As String = ""

        ' The array must not be Nothing, because For Each over Nothing throws; an empty array
        ' sends an order with no parcel codes.
        For Each pom_numer_przesylki As String In _numery_przesylek
            ' Each code gets its own parcelCodes element, so {"A1", "B2"} gives two sibling
            ' elements.
            pom_numery_przesylek_XML += " <parcelCodes>" & JK_PaczkomatyAPI_Xml(pom_numer_przesylki) & "</parcelCodes> "
        Next

        Dim pom_doXML As String
        pom_doXML = "<paczkomaty> <dispatchPointName>" & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & "</dispatchPointName> <comment>" & JK_PaczkomatyAPI_Xml(_komentarz) & "</comment>" & pom_numery_przesylek_XML & "</paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=createdispatchorder", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Dim pom_rText As String = Encoding.UTF8.GetString(pom_rData)
            ' Any reply without an error key counts as success, and the id is taken as the text
            ' between the first dispatchOrderId tags.
            If InStr(pom_rText, "<error key=") = 0 Then
                Dim pom_identyfikator_zlecenia_zamówienia_kuriera As String

                pom_identyfikator_zlecenia_zamówienia_kuriera = pom_rText
                ' Mid starts at the tag position plus the tag length, which is the first character
                ' of the value, because Mid counts from 1 and InStr returns a 1-based position.
                pom_identyfikator_zlecenia_zamówienia_kuriera = Mid(pom_identyfikator_zlecenia_zamówienia_kuriera, InStr(pom_identyfikator_zlecenia_zamówienia_kuriera, "<dispatchOrderId>") + "<dispatchOrderId>".Length)
                pom_identyfikator_zlecenia_zamówienia_kuriera = Mid(pom_identyfikator_zlecenia_zamówienia_kuriera, 1, InStr(pom_identyfikator_zlecenia_zamówienia_kuriera, "</dispatchOrderId>") - 1)

                ' Index 2 holds the order id; the processing routine logs ZamowienieKuriera(2)
                ' when it succeeds.
                Return {"OK", "identyfikator_zlecenia_zamówienia_kuriera", pom_identyfikator_zlecenia_zamówienia_kuriera}
            Else
                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Dodaj => " & pom_rText)
                Return Oddaj_Blad(pom_rText)
            End If
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Dodaj")
            Return {"Błąd", "", "Błąd zamówienia kuriera!"}
        End If
    End Function
    ''' <summary>
    ''' Lists courier orders for one dispatch point and returns the raw reply text, or "Błąd! ".
    ''' </summary>
    Public Function JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Lista(_nazwa_punktu_nadawczego As String) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        pom_doXML = "<paczkomaty> <dispatchPointName>" & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & "</dispatchPointName> </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=getdispatchorders", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Lista")
            Return "Błąd! "
        End If
    End Function
    ''' <summary>
    ''' Cancels a courier order by id. The customer email in the XML is taken from the shared _User
    ''' login, not from a parameter.
    ''' </summary>
    Public Function JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Usun(_identyfikator_zzk As String, _komentarz As String) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        pom_doXML = "<paczkomaty> <dispatchOrderId>" & JK_PaczkomatyAPI_Xml(_identyfikator_zzk) & "</dispatchOrderId> <comments>" & JK_PaczkomatyAPI_Xml(_komentarz) & "</comments> <customerEmail>" & JK_PaczkomatyAPI_Xml(_User) & "</customerEmail> </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=canceldispatchorder", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Usun")
            Return "Błąd! "
        End If
    End Function
    ''' <summary>
    ''' Requests the printout for a courier order id and returns it decoded as UTF-8 text, or "Błąd!
    ''' " when the transport failed.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczka_Potwierdzenie_Odbioru(_identyfikator_zzk As String, _komentarz As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        pom_doXML = "<paczkomaty> <dispatchOrderId>" & JK_PaczkomatyAPI_Xml(_identyfikator_zzk) & "</dispatchOrderId> </paczkomaty>"

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=getdispatchorderprint", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML), pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Paczka_Potwierdzenie_Odbioru")
            Return "Błąd! "
        End If
    End Function

#End Region
#Region "Przesyłki"
    ''' <summary>
    ''' Sender fields used by the pack and letter builders. When the optional argument is omitted,
    ''' every field is Nothing and is written as an empty element inside senderAddress.
    ''' </summary>
    Public Structure JK_PaczkomatyAPI_AdresNadawcy
        Public _imię_nadawcy_na_etykiecie As String
        Public _nazwisko_nadawcy_na_etykiecie As String
        Public _adres_email_nadawcy_na_etykiecie As String
        Public _numer_telefonu_nadawcy_na_etykiecie As String
        Public _nazwa_ulicy_nadawcy_na_etykiecie As String
        Public _identyfikator_budynku_nadawcy_na_etykiecie As String
        Public _indentyfikator_lokalu_nadawcy_na_etykiecie As String
        Public _miasto_nadawcy_na_etykiecie As String
        Public _kod_pocztowy_nadawcy_na_etykiecie As String
        Public _województwo_nadawcy_na_etykiecie As String
    End Structure
    ''' <summary>
    ''' Recipient fields written into receiverAddress. The processing routine also takes the email
    ''' and phone from here and passes them as separate arguments to JK_Paczkomaty_Paczka_Dodaj.
    ''' </summary>
    Public Structure JK_PaczkomatyAPI_AdresOdbiorcy
        Public _imię_odbiorcy As String
        Public _nazwisko_odbiorcy As String
        Public _nawza_firmy_odbiorcy As String
        Public _adres_email_odbiorcy As String
        Public _numer_telefonu_odbiorcy As String
        Public _nazwa_ulicy_odbiorcy As String
        Public _identyfikator_budynku_odbiorcy As String
        Public _indentyfikator_lokalu_odbiorcy As String
        Public _miasto_odbiorcy As String
        Public _kod_pocztowy_odbiorcy As String
        Public _województwo_odbiorcy As String
    End Structure



    ''' <summary>
    ''' Creates one pack. Returns {"OK", pack code, id} on success, the array from Oddaj_Blad when
    ''' the reply holds an error key, or the plain string "Błąd!" when nothing came back, so callers
    ''' must handle both arrays and strings.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczka_Dodaj(_tymczasowy_identyfikator_paczki As String,
                                               _nadawanie_w_paczkomacie As Boolean,
                                               _oznaczenie_paczkomatu_nadawczego As String,
                                               _adres_email_odbiorcy As String,
                                               _numer_telefonu_odbiorcy As String,
                                               _oznaczenie_paczkomatu_odbiorczego As String,
                                               _typ_paczki As String,
                                               _automatyczne_etykiety As Boolean,
                                               Optional _oznaczenie_alt_paczkomatu As String = "",
                                               Optional _kwota_ubezpieczenia As String = "",
                                               Optional _kwota_pobrania As String = "",
                                               Optional _informacja_dodatkowa_drukowana_na_etykiecie As String = "",
                                               Optional _nazwa_punktu_nadawczego As String = "",
                                               Optional _indetyfikator_formatki_platnosci_użytkownika_w_serwisie_allegro As String = "",
                                               Optional _AdresNadawcy As JK_PaczkomatyAPI_AdresNadawcy = Nothing,
                                               Optional _AdresOdbiorcy As JK_PaczkomatyAPI_AdresOdbiorcy = Nothing
                                                ) As Object
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Dim pom_doXML As String
        pom_doXML = ""
        pom_doXML += "<paczkomaty> "
        ' IIf yields 1 or 0, which & turns into the text "1" or "0" inside the element.
        pom_doXML += "<autoLabels>" & IIf(_automatyczne_etykiety = True, 1, 0) & "</autoLabels> "
        pom_doXML += "<selfSend>" & IIf(_nadawanie_w_paczkomacie = True, 1, 0) & "</selfSend> "
        pom_doXML += "<pack> "
        pom_doXML += "<id>" & JK_PaczkomatyAPI_Xml(_tymczasowy_identyfikator_paczki) & "</id> "
        pom_doXML += "<addresseeEmail>" & JK_PaczkomatyAPI_Xml(_adres_email_odbiorcy) & "</addresseeEmail> "
        ' The sender email always comes from the shared _User login, not from the sender address
        ' structure.
        pom_doXML += "<senderEmail>" & JK_PaczkomatyAPI_Xml(_User) & "</senderEmail> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_odbiorcy) & "</phoneNum> "
        pom_doXML += "<boxMachineName>" & JK_PaczkomatyAPI_Xml(_oznaczenie_paczkomatu_odbiorczego) & "</boxMachineName> "
        pom_doXML += "<alternativeBoxMachineName>" & JK_PaczkomatyAPI_Xml(_oznaczenie_alt_paczkomatu) & "</alternativeBoxMachineName> "
        pom_doXML += "<senderBoxMachineName>" & JK_PaczkomatyAPI_Xml(_oznaczenie_paczkomatu_nadawczego) & "</senderBoxMachineName> "
        pom_doXML += "<packType>" & JK_PaczkomatyAPI_Xml(_typ_paczki) & "</packType> "
        pom_doXML += "<insuranceAmount>" & JK_PaczkomatyAPI_Xml(_kwota_ubezpieczenia) & "</insuranceAmount> "
        pom_doXML += "<onDeliveryAmount>" & JK_PaczkomatyAPI_Xml(_kwota_pobrania) & "</onDeliveryAmount> "
        pom_doXML += "<customerRef>" & JK_PaczkomatyAPI_Xml(_informacja_dodatkowa_drukowana_na_etykiecie) & "</customerRef> "

        pom_doXML += "<senderAddress> "
        pom_doXML += "<name>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._imię_nadawcy_na_etykiecie) & "</name> "
        pom_doXML += "<surName>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._nazwisko_nadawcy_na_etykiecie) & "</surName> "
        pom_doXML += "<email>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._adres_email_nadawcy_na_etykiecie) & "</email> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._numer_telefonu_nadawcy_na_etykiecie) & "</phoneNum> "
        pom_doXML += "<street>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._nazwa_ulicy_nadawcy_na_etykiecie) & "</street> "
        pom_doXML += "<buildingNo>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._identyfikator_budynku_nadawcy_na_etykiecie) & "</buildingNo> "
        pom_doXML += "<flatNo>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._indentyfikator_lokalu_nadawcy_na_etykiecie) & "</flatNo> "
        pom_doXML += "<town>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._miasto_nadawcy_na_etykiecie) & "</town> "
        pom_doXML += "<zipCode>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._kod_pocztowy_nadawcy_na_etykiecie) & "</zipCode> "
        pom_doXML += "<province>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._województwo_nadawcy_na_etykiecie) & "</province> "
        pom_doXML += "</senderAddress> "

        pom_doXML += "<dispatchPointName>" & JK_PaczkomatyAPI_Xml(_nazwa_punktu_nadawczego) & "</dispatchPointName> "

        ' The allegro block is added only when the shared Allegro login is not blank after
        ' trimming, so "  " leaves it out.
        If _UserAllegro.Trim <> "" Then
            pom_doXML += "<allegro> "
            pom_doXML += "<userId>" & JK_PaczkomatyAPI_Xml(_UserAllegro.Trim) & "</userId> "
            pom_doXML += "<transactionId>" & JK_PaczkomatyAPI_Xml(_indetyfikator_formatki_platnosci_użytkownika_w_serwisie_allegro) & "</transactionId> "
            pom_doXML += "</allegro> "
        End If

        pom_doXML += "<receiverAddress> "
        pom_doXML += "<name>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._imię_odbiorcy) & "</name> "
        pom_doXML += "<surName>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nazwisko_odbiorcy) & "</surName> "
        pom_doXML += "<companyName>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nawza_firmy_odbiorcy) & "</companyName> "
        pom_doXML += "<email>" & JK_PaczkomatyAPI_Xml(_adres_email_odbiorcy) & "</email> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_odbiorcy) & "</phoneNum> "
        pom_doXML += "<street>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nazwa_ulicy_odbiorcy) & "</street> "
        pom_doXML += "<buildingNo>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._identyfikator_budynku_odbiorcy) & "</buildingNo> "
        pom_doXML += "<flatNo>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._indentyfikator_lokalu_odbiorcy) & "</flatNo> "
        pom_doXML += "<town>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._miasto_odbiorcy) & "</town> "
        pom_doXML += "<zipCode>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._kod_pocztowy_odbiorcy) & "</zipCode> "
        pom_doXML += "<province>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._województwo_odbiorcy) & "</province> "
        pom_doXML += "</receiverAddress> "
        pom_doXML += "</pack> "
        pom_doXML += "</paczkomaty> "

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        ' Besides the XML, the body carries autoLabels, selfSend and id as separate form fields
        ' with the fixed values shown and the caller's id.
        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=createdeliverypacks",
                                                 "email=" & JK_PaczkomatyAPI_Url(_User) &
                                                "&password=" & JK_PaczkomatyAPI_Url(_Pass) &
                                                "&content=" & JK_PaczkomatyAPI_Url(pom_doXML) &
                                                "&autoLabels=0&selfSend=1&id=" & JK_PaczkomatyAPI_Url(_tymczasowy_identyfikator_paczki),
                                                pom_statusCode)

        If pom_rData IsNot Nothing Then
            Dim pom_rText As String = Encoding.UTF8.GetString(pom_rData)

            ' Only the "<error key=" marker tells failure from success. Any other reply goes
            ' through the tag extraction below.
            If InStr(pom_rText, "<error key=") <> 0 Then
                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Paczka_Dodaj => " & pom_rText)
                Return Oddaj_Blad(pom_rText)
            Else
                Dim pom_rText_Id As String
                pom_rText_Id = pom_rText
                ' Takes the text between the first "<id>" and "</id>"; the same steps extract the
                ' pack code between the packcode tags.
                pom_rText_Id = Mid(pom_rText_Id, InStr(pom_rText_Id, "<id>") + "<id>".Length)
                pom_rText_Id = Mid(pom_rText_Id, 1, InStr(pom_rText_Id, "</id>") - 1)

                Dim pom_rText_KodOdbioru As String
                pom_rText_KodOdbioru = pom_rText
                pom_rText_KodOdbioru = Mid(pom_rText_KodOdbioru, InStr(pom_rText_KodOdbioru, "<packcode>") + "<packcode>".Length)
                pom_rText_KodOdbioru = Mid(pom_rText_KodOdbioru, 1, InStr(pom_rText_KodOdbioru, "</packcode>") - 1)

                ' The pack code is at index 1 and the id at index 2; the processing routine uses
                ' index 1 for payment, label, printing and status.
                Return {"OK", pom_rText_KodOdbioru, pom_rText_Id}
            End If
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Paczka_Dodaj")
            Return "Błąd!"
        End If
    End Function
    ''' <summary>
    ''' Creates one registered letter with a recipient address and an optional sender address, and
    ''' returns the raw reply text, or "Błąd! ".
    ''' </summary>
    Public Function JK_Paczkomaty_Polecony_Dodaj(_tymczasowy_identyfikator_paczki As String,
                           _oznaczenie_punktu_nadawczego As String,
                           _adres_email_odbiorcy As String,
                           _numer_telefonu_odbiorcy As String,
                           _AdresOdbiorcy As JK_PaczkomatyAPI_AdresOdbiorcy,
                           Optional _AdresNadawcy As JK_PaczkomatyAPI_AdresNadawcy = Nothing
                           ) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim pom_doXML As String
        pom_doXML = ""
        ' autoLabels and insuranceAmount are sent as empty elements here, so the caller cannot set
        ' them for letters.
        pom_doXML += "<letters> <autoLabels></autoLabels> "
        pom_doXML += "<letter> "
        pom_doXML += "<id>" & JK_PaczkomatyAPI_Xml(_tymczasowy_identyfikator_paczki) & "</id> "
        pom_doXML += "<addresseeEmail>" & JK_PaczkomatyAPI_Xml(_adres_email_odbiorcy) & "</addresseeEmail> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_odbiorcy) & "</phoneNum> "
        pom_doXML += "<senderEmail>" & JK_PaczkomatyAPI_Xml(_User) & "</senderEmail> "
        pom_doXML += "<senderBoxMachineName>" & JK_PaczkomatyAPI_Xml(_oznaczenie_punktu_nadawczego) & "</senderBoxMachineName> "
        pom_doXML += "<insuranceAmount></insuranceAmount> "

        pom_doXML += "<receiverAddress> "
        pom_doXML += "<name>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._imię_odbiorcy) & "</name> "
        pom_doXML += "<surName>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nazwisko_odbiorcy) & "</surName> "
        pom_doXML += "<companyName>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nawza_firmy_odbiorcy) & "</companyName> "
        pom_doXML += "<email>" & JK_PaczkomatyAPI_Xml(_adres_email_odbiorcy) & "</email> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_numer_telefonu_odbiorcy) & "</phoneNum> "
        pom_doXML += "<street>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._nazwa_ulicy_odbiorcy) & "</street> "
        pom_doXML += "<buildingNo>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._identyfikator_budynku_odbiorcy) & "</buildingNo> "
        pom_doXML += "<flatNo>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._indentyfikator_lokalu_odbiorcy) & "</flatNo> "
        pom_doXML += "<town>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._miasto_odbiorcy) & "</town> "
        pom_doXML += "<zipCode>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._kod_pocztowy_odbiorcy) & "</zipCode> "
        pom_doXML += "<province>" & JK_PaczkomatyAPI_Xml(_AdresOdbiorcy._województwo_odbiorcy) & "</province> "
        pom_doXML += "</receiverAddress> "


        pom_doXML += "<senderAddress> "
        pom_doXML += "<name>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._imię_nadawcy_na_etykiecie) & "</name> "
        pom_doXML += "<surName>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._nazwisko_nadawcy_na_etykiecie) & "</surName> "
        pom_doXML += "<email>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._adres_email_nadawcy_na_etykiecie) & "</email> "
        pom_doXML += "<phoneNum>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._numer_telefonu_nadawcy_na_etykiecie) & "</phoneNum> "
        pom_doXML += "<street>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._nazwa_ulicy_nadawcy_na_etykiecie) & "</street> "
        pom_doXML += "<buildingNo>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._identyfikator_budynku_nadawcy_na_etykiecie) & "</buildingNo> "
        pom_doXML += "<flatNo>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._indentyfikator_lokalu_nadawcy_na_etykiecie) & "</flatNo> "
        pom_doXML += "<town>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._miasto_nadawcy_na_etykiecie) & "</town> "
        pom_doXML += "<zipCode>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._kod_pocztowy_nadawcy_na_etykiecie) & "</zipCode> "
        pom_doXML += "<province>" & JK_PaczkomatyAPI_Xml(_AdresNadawcy._województwo_nadawcy_na_etykiecie) & "</province> "
        pom_doXML += "</senderAddress> "

        pom_doXML += "</letter> "
        pom_doXML += "</letters> "

        Dim pom_rData As Byte()
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        ' The form also carries autoLabels=0 and a fixed id field next to the XML content.
        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=createdeliveryletters", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(pom_doXML) & "&autoLabels=0&id=321123", pom_statusCode)

        If pom_rData IsNot Nothing Then
            Return Encoding.UTF8.GetString(pom_rData)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Polecony_Dodaj")
            Return "Błąd! "
        End If
    End Function
#End Region
#Region "Wyszukiwanie - paczkomaty"
    ''' <summary>
    ''' The two list variants differ only in the command name, which picks XML or CSV output. The
    ''' empty paymentavailable and pickuppoint parameters are sent as they are.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczkomaty_ListaXML() As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Return JK_PaczkomatyAPI_Oddaj_Dane("listmachines_xml&paymentavailable=&pickuppoint=")
    End Function
    Public Function JK_Paczkomaty_Paczkomaty_ListaCSV() As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Return JK_PaczkomatyAPI_Oddaj_Dane("listmachines_csv&paymentavailable=&pickuppoint=")
    End Function
    ''' <summary>
    ''' The limit is appended as a plain integer and the range in the parameter name is not checked
    ''' here, so the server gets whatever value is passed.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczkomaty_Lista_Blisko_XML(_postcode As String, _Limit_Min3_Max100 As Integer) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Return JK_PaczkomatyAPI_Oddaj_Dane("findnearestmachines&postcode=" & JK_PaczkomatyAPI_Url(_postcode) & "&limit=" & _Limit_Min3_Max100 & "&paymentavailable=")
    End Function
    ''' <summary>
    ''' The CSV variant sends no limit parameter.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczkomaty_Lista_Blisko_CSV(_postcode As String) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Return JK_PaczkomatyAPI_Oddaj_Dane("findnearestmachines_csv&postcode=" & JK_PaczkomatyAPI_Url(_postcode) & "&paymentavailable=")
    End Function
    ''' <summary>
    ''' The name is URL-encoded before it is added to the command, because Oddaj_Dane adds it to the
    ''' query string unchanged.
    ''' </summary>
    Public Function JK_Paczkomaty_Paczkomat_Szczegoly(_nazwa_paczkomatu As String) As String
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Return JK_PaczkomatyAPI_Oddaj_Dane("findmachinebyname&name=" & JK_PaczkomatyAPI_Url(_nazwa_paczkomatu))
    End Function
#End Region
#Region "Cennik"
    ''' <summary>
    ''' Fetches the price list through the lookup helper. The "&lt;packtype&gt;" marker decides
    ''' between the success path and Oddaj_Blad; _Standardowy is not used by the shown code.
    ''' </summary>
    Public Function JK_Paczkomaty_Oddaj_Cennik(ByVal _Standardowy As Boolean)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko As String
        p_Wszystko = JK_PaczkomatyAPI_Oddaj_Dane("pricelist")

        ' If the lookup returned Nothing, InStr gives 0 and the error branch runs, so Oddaj_Blad
        ' receives Nothing.
        If InStr(p_Wszystko, "<packtype>") > 0 Then
            Dim pom_rText_cennik As New ArrayList
            pom_rText_cennik.Add("OK")

            Dim pom_xmldoc As New XmlDocument
            ' LoadXml throws on a reply that holds the marker but is not well-formed XML, and this
            ' method has no Catch around it.
            pom_xmldoc.LoadXml(p_Wszystko)

            For Each pom_Node_Pozycja_1 As XmlNode In pom_xmldoc.ChildNodes
                If pom_Node_Pozycja_1.Name.ToUpper = "paczkomaty".ToUpper Then
                    For Each pom_Node_Pozycja_2 As XmlNode In pom_Node_Pozycja_1.ChildNodes
                        ' Node names are compared in upper case on both sides, so the match
                        ' ignores case.
                        Select Case pom_Node_Pozycja_2.Name.ToUpper
                            Case "fuelCharge".ToUpper
                            Case "service".ToUpper
                                For Each pom_Node_Pozycja As XmlNode In pom_Node_Pozycja_2.ChildNodes
                                    Select Case pom_Node_Pozycja.Name.ToUpper
                                        Case "serviceName".ToUpper
                                        Case "packType".ToUpper,
                                            "insurance".ToUpper,
                                            "onDeliveryPayment".ToUpper,
                                            "onDeliveryPercentage".ToUpper,
                                            "onDeliveryLimit".ToUpper
                                    End Select
                                Next
                        End Select
                    Next
                End If
            Next
            Return pom_rText_cennik
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Oddaj_Cennik => " & p_Wszystko)
            Return Oddaj_Blad(p_Wszystko)
        End If
    End Function
#End Region
#Region "Inne"
    ''' <summary>
    ''' Looks up a pack's status. Returns {"OK", Polish description, status date} when the reply has
    ''' a status tag, or the array from Oddaj_Blad otherwise, for example {"BŁĄD", "", Nothing} when
    ''' the lookup failed and returned Nothing.
    ''' </summary>
    Public Function JK_Paczkomaty_Status_Przesylki(_Numer As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko As String
        p_Wszystko = JK_PaczkomatyAPI_Oddaj_Dane("getpackstatus&packcode=" & JK_PaczkomatyAPI_Url(_Numer))

        If InStr(p_Wszystko, "<status>") > 0 Then
            Dim p_Data As String
            Dim p_Status As String
            Dim p_Odp As Object

            p_Status = p_Wszystko
            p_Status = Mid(p_Status, InStr(p_Status, "<status>") + "<status>".Length)
            p_Status = Mid(p_Status, 1, InStr(p_Status, "</status>") - 1)

            ' Both sides are upper-cased, so "inTransit" and "INTRANSIT" both map to "Przesyłka w
            ' drodze".
            Select Case p_Status.ToUpper
                Case "Created".ToUpper
                    p_Odp = "Oczekuje na wysyłkę"
                Case "Prepared".ToUpper
                    p_Odp = "Gotowa do wysyłki"
                Case "Sent".ToUpper
                    p_Odp = "Przesyłka nadana"
                Case "InTransit".ToUpper
                    p_Odp = "Przesyłka w drodze"
                Case "Stored".ToUpper
                    p_Odp = "Oczekuje na odbiór"
                Case "Avizo".ToUpper
                    p_Odp = "Ponowne awizo"
                Case "CustomerDelivering".ToUpper
                    p_Odp = "Nadawana w paczkomacie"
                Case "CustomerStored".ToUpper
                    p_Odp = "Umieszczona przez klienta"
                Case "LabelExpired".ToUpper
                    p_Odp = "Etykieta przeterminowana"
                Case "Expired".ToUpper
                    p_Odp = "Nie odebrana"
                Case "Delivered".ToUpper
                    p_Odp = "Dostarczona"
                Case "RetunedToAgency".ToUpper
                    p_Odp = "Przekazana do oddziału"
                Case "Cancelled".ToUpper
                    p_Odp = "Anulowana"
                Case "Claimed".ToUpper
                    p_Odp = "Przyjęto zgłoszenie reklamacyjne"
                Case "ClaimProcessed".ToUpper
                    p_Odp = "Rozpatrzono zgłoszenie reklamacyjne"
                ' An unknown status comes back upper-cased rather than translated, so "NewState"
                ' gives "NEWSTATE".
                Case Else
                    p_Odp = p_Status.ToUpper
            End Select

            p_Data = p_Wszystko
            ' The date is the raw text between the first statusDate tags, with no parsing or
            ' reformatting.
            p_Data = Mid(p_Data, InStr(p_Data, "<statusDate>") + "<statusDate>".Length)
            p_Data = Mid(p_Data, 1, InStr(p_Data, "</statusDate>") - 1)

            Return {"OK", p_Odp, p_Data}
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Status_Przesylki => " & p_Wszystko)
            Return Oddaj_Blad(p_Wszystko)
        End If
    End Function
    ''' <summary>
    ''' Looks up a customer by email. On success returns an ArrayList of "OK", the email, the
    ''' preferred machine name and the alternative machine name, in that order, each taken from the
    ''' first matching tag pair.
    ''' </summary>
    Public Function JK_Paczkomaty_Odszukaj_Klienta(_Email As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko As String
        p_Wszystko = JK_PaczkomatyAPI_Oddaj_Dane("findcustomer&email=" & JK_PaczkomatyAPI_Url(_Email))

        ' The "<customer>" marker is the only success test. A tag missing inside it makes that
        ' value's extraction work from position 0 and give unreliable text.
        If InStr(p_Wszystko, "<customer>") > 0 Then
            Dim pom_rText_klient As New ArrayList
            pom_rText_klient.Add("OK")

            Dim pom_data As String

            pom_data = p_Wszystko
            pom_data = Mid(pom_data, InStr(pom_data, "<email>") + "<email>".Length)
            pom_rText_klient.Add(Mid(pom_data, 1, InStr(pom_data, "</email>") - 1))

            pom_data = p_Wszystko
            pom_data = Mid(pom_data, InStr(pom_data, "<preferedBoxMachineName>") + "<preferedBoxMachineName>".Length)
            pom_rText_klient.Add(Mid(pom_data, 1, InStr(pom_data, "</preferedBoxMachineName>") - 1))

            pom_data = p_Wszystko
            pom_data = Mid(pom_data, InStr(pom_data, "<alternativeBoxMachineName>") + "<alternativeBoxMachineName>".Length)
            pom_rText_klient.Add(Mid(pom_data, 1, InStr(pom_data, "</alternativeBoxMachineName>") - 1))

            Return pom_rText_klient
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Odszukaj_Klienta => " & p_Wszystko)
            Return Oddaj_Blad(p_Wszystko)
        End If
    End Function
#End Region
#Region "Metody PaczkomatyAPI"
    ''' <summary>
    ''' ToString of these values is sent as labelFormat and used as the saved label's file
    ''' extension, so PDF gives "CODE.PDF".
    ''' </summary>
    Public Enum Eytkieta_Format_Pliku
        PDF
        Epl2
    End Enum
    ''' <summary>
    ''' ToString of these values is sent as labelType when labels are fetched.
    ''' </summary>
    Public Enum Eytkieta_Format_Strony
        A4
        A6P
    End Enum

    ''' <summary>
    ''' The processing routine sends ToString of this value ("A", "B" or "C") as packType.
    ''' </summary>
    Public Enum Paczka_Gabaryt
        A
        B
        C
    End Enum

    ''' <summary>
    ''' Downloads a label and writes its bytes to disk. Returns {"OK"} after the write, the array
    ''' from Oddaj_Blad on an API error, or a status-code string such as "ExpectationFailed" on a
    ''' transport failure or an exception while writing.
    ''' </summary>
    Public Function JK_Paczkomaty_Oddaj_Etykiety(_KodPaczki As String, _A4_A6P As String, _PDF_EPL2 As String, _sciezka As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko As Object = "???"
        Dim pom_rData As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=getsticker", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&packcode=" & JK_PaczkomatyAPI_Url(_KodPaczki) & "&labelType=" & JK_PaczkomatyAPI_Url(_A4_A6P) & "&labelFormat=" & JK_PaczkomatyAPI_Url(_PDF_EPL2), pom_statusCode)
        ' Returns early with the status text; the sender never changes it from ExpectationFailed
        ' on failure.
        If pom_rData Is Nothing Then Return pom_statusCode.ToString
        Dim pom_rText As Object

        ' Decoded only to look for an error marker; the file itself is written from the raw bytes,
        ' so binary PDF content is not altered.
        pom_rText = Encoding.UTF8.GetString(pom_rData, 0, pom_rData.Length)
        Try
            If InStr(pom_rText, "<error key=") <> 0 Then
                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Oddaj_Etykiety => " & pom_rText)
                p_Wszystko = Oddaj_Blad(pom_rText)
            Else
                ' The file name is the result of JK_LastChar for the folder, then the pack code, a
                ' dot and the format text, so a file with the same name is overwritten.
                File.WriteAllBytes(JK_LastChar(_sciezka, "\") + _KodPaczki + "." + _PDF_EPL2, pom_rData)
                p_Wszystko = {"OK"}
            End If
        Catch ex As Exception
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Oddaj_Etykiety => " & ex.Message)
            p_Wszystko = pom_statusCode.ToString
        End Try
        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Sets the customer reference text on a pack. Success returns the string "OK", not an array.
    ''' Any reply without "&lt;status&gt;Set&lt;/status&gt;" is passed to Oddaj_Blad.
    ''' </summary>
    Public Function JK_Paczkomaty_Ustaw_Opis(_KodPaczki As String, _Opis As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko, pom_rText As Object
        Dim pom_rData As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=setcustomerref", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&packcode=" & JK_PaczkomatyAPI_Url(_KodPaczki) & "&customerref=" & JK_PaczkomatyAPI_Url(_Opis), pom_statusCode)
        If pom_rData Is Nothing Then Return pom_statusCode.ToString
        pom_rText = Encoding.UTF8.GetString(pom_rData, 0, pom_rData.Length)

        If InStr(pom_rText, "<status>Set</status>") <> 0 Then
            p_Wszystko = "OK"
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Ustaw_Opis => " & pom_rText)
            p_Wszystko = Oddaj_Blad(pom_rText)
        End If
        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Cancels a pack and follows the same reply rule as the reference call:
    ''' "&lt;status&gt;Set&lt;/status&gt;" means "OK", anything else goes through Oddaj_Blad.
    ''' </summary>
    Public Function JK_Paczkomaty_Usun_Paczke(_KodPaczki As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko, pom_rText As Object
        Dim pom_rData As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=cancelpack", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&packcode=" & JK_PaczkomatyAPI_Url(_KodPaczki), pom_statusCode)
        If pom_rData Is Nothing Then Return pom_statusCode.ToString
        pom_rText = Encoding.UTF8.GetString(pom_rData, 0, pom_rData.Length)

        If InStr(pom_rText, "<status>Set</status>") <> 0 Then
            p_Wszystko = "OK"
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Usun_Paczke => " & pom_rText)
            p_Wszystko = Oddaj_Blad(pom_rText)
        End If
        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Changes a pack's size. The reply counts as success when its first character is "1".
    ''' </summary>
    Public Function JK_Paczkomaty_Zmien_Gabaryt(_KodPaczki As String, _Wielkosc As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim pom_rData, p_Wszystko As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=change_packsize", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&packcode=" & JK_PaczkomatyAPI_Url(_KodPaczki) & "&packsize=" & JK_PaczkomatyAPI_Url(_Wielkosc), pom_statusCode)
        If pom_rData Is Nothing Then Return pom_statusCode.ToString

        Try
            ' The same variable now holds the decoded text instead of the bytes, so later lines
            ' and the log work with the string.
            pom_rData = Encoding.UTF8.GetString(pom_rData)
            ' Asc("") throws for an empty reply, so the Catch turns it into Oddaj_Blad(""), which
            ' gives {"BŁĄD", "", ""}.
            If Asc(pom_rData) = 49 Then  'Może rzucić wyjątkiem - zmiana dozwolona
                p_Wszystko = "OK"
            Else    '- zmiana niedozwolona
                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zmien_Gabaryt => " & pom_rData)
                p_Wszystko = "Błąd!"
            End If
        Catch ex As Exception
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Zmien_Gabaryt => " & ex.Message & " => " & pom_rData)
            p_Wszystko = Oddaj_Blad(pom_rData)
        End Try

        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Fetches the dispatch confirmation printout for one pack code. Returns the raw bytes on
    ''' success, the array from Oddaj_Blad on an API error, or a status-code string on a transport
    ''' failure.
    ''' </summary>
    Public Function JK_Paczkomaty_Oddaj_Potw_Nadania(_KodPaczki As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        ' The parameter is reused to hold the request XML, so the original code is no longer
        ' available after this line.
        _KodPaczki = "<paczkomaty> <pack> <packcode>" & JK_PaczkomatyAPI_Xml(_KodPaczki) & "</packcode> </pack> </paczkomaty>"
        Dim p_Wszystko, pom_rData As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=getconfirmprintout", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&content=" & JK_PaczkomatyAPI_Url(_KodPaczki), pom_statusCode)
        If pom_rData Is Nothing Then Return pom_statusCode.ToString

        If InStr(Encoding.UTF8.GetString(pom_rData), "<error key=") = 0 Then
            ' Success returns a Byte() rather than text or an array, so the caller must write or
            ' show it as binary content.
            p_Wszystko = pom_rData
        Else
            pom_rData = Encoding.UTF8.GetString(pom_rData)
            Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Oddaj_Potw_Nadania => " & pom_rData)
            p_Wszystko = Oddaj_Blad(pom_rData)
        End If

        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Pays for a pack. Success is either a "&lt;status&gt;Set&lt;/status&gt;" reply or a reply
    ''' that is exactly "1", and both return {"OK"}, so callers can test index 0.
    ''' </summary>
    Public Function JK_Paczkomaty_Oplac_Paczke(_KodPaczki As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()
        Dim p_Wszystko, pom_rText As Object
        Dim pom_rData As Object
        Dim pom_statusCode As HttpStatusCode = HttpStatusCode.ExpectationFailed

        pom_rData = JK_PaczkomatyAPI_Wyslij_Dane(_Urls & "?do=payforpack", "email=" & JK_PaczkomatyAPI_Url(_User) & "&password=" & JK_PaczkomatyAPI_Url(_Pass) & "&packcode=" & JK_PaczkomatyAPI_Url(_KodPaczki), pom_statusCode)
        If pom_rData Is Nothing Then Return pom_statusCode.ToString
        pom_rText = Encoding.UTF8.GetString(pom_rData, 0, pom_rData.Length)

        If InStr(pom_rText, "<status>Set</status>") <> 0 Then
            Return {"OK"}
        Else
            ' A reply of "1 " with a trailing space would not match, because this is an exact
            ' string comparison.
            If pom_rText = "1" Then
                Return {"OK"}
            Else
                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Oplac_Paczke => " & pom_rText)
                p_Wszystko = Oddaj_Blad(pom_rText)
            End If
        End If
        Return p_Wszystko
    End Function
    ''' <summary>
    ''' Runs one order through the whole flow: create the pack, and unless only creation is asked
    ''' for, pay, download the label, optionally print it, read the status and optionally order a
    ''' courier. Each step runs only when the previous one returned "OK" at index 0. A failure logs
    ''' the step and returns, so later steps are skipped.
    ''' </summary>
    Public Sub JK_Paczkomaty_Procesuj_Paczke_Do_Paczkomatu(Tylko_Generuj_Paczke As Boolean, Wysylka_Przez_Paczkomat As Boolean, Zamawiac_Kuriera As Boolean, Wysylka_Kod_Paczkomatu As String, Wysylka_Kod_Punktu_Wysylki As String, Wysylka_Punktu_Wysylki_Uwagi As String, Numer_Referencyjny As String, Adres_Odbiorcy As JK_PaczkomatyAPI_AdresOdbiorcy, Odbior_Kod_Paczkomatu As String, Gabaryt_Paczki As Paczka_Gabaryt, Etykieta_Format_Strony As Eytkieta_Format_Strony, Etykieta_Format_Pliku As Eytkieta_Format_Pliku, Etykieta_Sciezka As String, Etykieta_Drukarka As String, Identyfikator_FormatkiPlatnosci As String)
        JK_PaczkomatyAPI_Ustaw_DEMO()

        Form_Status_Dodaj_Opis("Generuję paczkę dla zamówienia: " & Numer_Referencyjny)
        'Generuj paczkę.
        Dim PaczkaDodana As Object = JK_Paczkomaty_Paczka_Dodaj(_tymczasowy_identyfikator_paczki:=Numer_Referencyjny,
                                                                    _nadawanie_w_paczkomacie:=Wysylka_Przez_Paczkomat,
                                                                    _oznaczenie_paczkomatu_nadawczego:=Wysylka_Kod_Paczkomatu,
                                                                    _adres_email_odbiorcy:=Adres_Odbiorcy._adres_email_odbiorcy,
                                                                    _numer_telefonu_odbiorcy:=Adres_Odbiorcy._numer_telefonu_odbiorcy,
                                                                    _oznaczenie_paczkomatu_odbiorczego:=Odbior_Kod_Paczkomatu,
                                                                    _typ_paczki:=Gabaryt_Paczki.ToString,
                                                                    _automatyczne_etykiety:=False,
                                                                    _kwota_ubezpieczenia:=Nothing,
                                                                    _kwota_pobrania:=Nothing,
                                                                    _informacja_dodatkowa_drukowana_na_etykiecie:=Numer_Referencyjny,
                                                                    _oznaczenie_alt_paczkomatu:=Nothing,
                                                                    _nazwa_punktu_nadawczego:=Nothing,
                                                                    _indetyfikator_formatki_platnosci_użytkownika_w_serwisie_allegro:=Identyfikator_FormatkiPlatnosci)
        ' With Tylko_Generuj_Paczke set, only creation is reported, and the pack is left unpaid
        ' with no label.
        If Not Tylko_Generuj_Paczke Then
            ' If creation returned the plain string "Błąd!", indexing it late-bound reads its
            ' first character, which is not "OK", so the error branch below runs and logs the
            ' string as it is.
            If PaczkaDodana(0) = "OK" Then
                Form_Status_Dodaj_Opis("      Paczka: " & PaczkaDodana(1) & " została zapisana w InPost.")

                'Paczka została opłacona.
                Dim PaczkaOplacona As Object = JK_Paczkomaty_Oplac_Paczke(PaczkaDodana(1))
                If PaczkaOplacona(0) = "OK" Then
                    Form_Status_Dodaj_Opis("      Paczka: " & PaczkaDodana(1) & " została opłacona.")

                    'Sciągnij etykietę dla pacziki.
                    Dim PaczkaEtykieta As Object = JK_Paczkomaty_Oddaj_Etykiety(PaczkaDodana(1), Etykieta_Format_Strony.ToString, Etykieta_Format_Pliku.ToString, JK_LastChar(Etykieta_Sciezka, "\"))
                    If PaczkaEtykieta(0) = "OK" Then
                        Form_Status_Dodaj_Opis("      Etykieta dla paczki: " & PaczkaDodana(1) & " została pobrana.")

                        ' A blank printer name skips printing but does not stop the flow; the
                        ' status check still runs.
                        If Etykieta_Drukarka.Trim <> "" Then
                            Form_Status_Dodaj_Opis("      drukowanie etykieta...")

                            Try
                                ' PDF labels are printed by starting the PDF reader with the file
                                ' path and printer name as arguments. The code waits until the
                                ' reader is idle and then asks its main window to close.
                                If Etykieta_Format_Pliku = Eytkieta_Format_Pliku.PDF Then
                                    Dim myProcess As New Process()
                                    Dim myProcessStartInfo As New ProcessStartInfo("AcroRd32.exe", "  /t " & Chr(34) & JK_LastChar(Etykieta_Sciezka, "\") & PaczkaDodana(1) & "." & Etykieta_Format_Pliku.ToString & Chr(34) & "  " & Etykieta_Drukarka)
                                    myProcessStartInfo.CreateNoWindow = True
                                    myProcess.StartInfo = myProcessStartInfo
                                    myProcess.Start()
                                    myProcess.WaitForInputIdle()
                                    myProcess.CloseMainWindow()
                                Else
                                    ' The pack code, folder and printer name are joined into a cmd
                                    ' command line, so any of these shell metacharacters aborts
                                    ' printing with an exception that the Catch below logs.
                                    If CStr(PaczkaDodana(1) & Etykieta_Sciezka & Etykieta_Drukarka).IndexOfAny({Chr(34), "&"c, "|"c, "<"c, ">"c, "^"c, "%"c}) >= 0 Then
                                        Throw New ArgumentException("Niedozwolone znaki w ścieżce etykiety lub nazwie drukarki.")
                                    End If
                                    ' Non-PDF labels are sent raw to the printer by copying the
                                    ' file to the printer name with cmd.
                                    Dim myProcessStartInfo As New ProcessStartInfo("cmd", "/c   copy " & Chr(34) & JK_LastChar(Etykieta_Sciezka, "\") & PaczkaDodana(1) & "." & Etykieta_Format_Pliku.ToString & Chr(34) & "  " & JK_LastChar(Etykieta_Drukarka, "\"))
                                    myProcessStartInfo.RedirectStandardOutput = True
                                    myProcessStartInfo.UseShellExecute = False
                                    myProcessStartInfo.CreateNoWindow = True
                                    Dim myProcess As Process = New Process()
                                    myProcess.StartInfo = myProcessStartInfo
                                    myProcess.Start()
                                    Dim myStreamReader As StreamReader = myProcess.StandardOutput()
                                    ' Read the standard output of the spawned process.
                                    Dim myString As String = myStreamReader.ReadToEnd()
                                End If
                            Catch ex As Exception
                                ' A printing failure is only logged; the flow goes on to the
                                ' status check.
                                Form_Status_Dodaj_Opis("#CBłąd JK_Paczkomaty_Procesuj_Paczke_Do_Paczkomatu => " & ex.Message)
                            End Try
                        End If

                        'Pobierz statusy przesyłki.
                        Dim PaczkaStatus As Object = JK_Paczkomaty_Status_Przesylki(PaczkaDodana(1))
                        If PaczkaStatus(0) = "OK" Then
                            Form_Status_Dodaj_Opis("      Status paczki: " & PaczkaDodana(1) & " => " & PaczkaStatus(1))

                            'Zamawianie kuriera
                            If Not Wysylka_Przez_Paczkomat AndAlso Zamawiac_Kuriera Then
                                Dim ZamowienieKuriera As Object = JK_Paczkomaty_Zlecenie_Zamowienia_Kuriera_Dodaj(Wysylka_Kod_Punktu_Wysylki, Wysylka_Punktu_Wysylki_Uwagi, {PaczkaDodana(1)})
                                If ZamowienieKuriera(0) = "OK" Then
                                    Form_Status_Dodaj_Opis("      Kurier zamówiony do paczki: " & PaczkaDodana(1) & " => " & ZamowienieKuriera(2))
                                    Form_Status_Dodaj_Opis("Zamówienie : " & Numer_Referencyjny & " zostało wygenerowane.")
                                Else
                                    ' Join flattens the error array from the order call into one
                                    ' line of text.
                                    Form_Status_Dodaj_Opis("#CBłąd zamawiania kuriera do paczki: " & PaczkaDodana(1) & " => " & Join(ZamowienieKuriera))
                                End If
                            Else
                                Form_Status_Dodaj_Opis("Paczka do zamówienie : " & Numer_Referencyjny & " została wygenerowana.")
                            End If
                        Else
                            Form_Status_Dodaj_Opis("#CBłąd - status paczki: " & PaczkaDodana(1) & " => " & Join(PaczkaStatus))
                            Return
                        End If
                    Else
                        ' A label failure can come back as a status-code string or as an array, so
                        ' the log line handles both.
                        Form_Status_Dodaj_Opis("#CBłąd wydruku etykiety: " & PaczkaDodana(1) & " => " & If(TypeOf PaczkaEtykieta Is String, PaczkaEtykieta, Join(PaczkaEtykieta)))
                        Return
                    End If
                Else
                    Form_Status_Dodaj_Opis("#CBłąd opłacenia paczki: " & PaczkaDodana(1) & " => " & Join(PaczkaOplacona))
                    Return
                End If
            Else
                Form_Status_Dodaj_Opis("#CBłąd generowania paczki: " & Numer_Referencyjny & " => " & If(TypeOf PaczkaDodana Is String, PaczkaDodana, Join(PaczkaDodana)))
                Return
            End If
        Else
            If PaczkaDodana(0) = "OK" Then
                Form_Status_Dodaj_Opis("Zamówienie : " & Numer_Referencyjny & " zostało wygenerowane (tylko paczka).")
            Else
                Form_Status_Dodaj_Opis("#CBłąd generowania paczki: " & Numer_Referencyjny & " => " & PaczkaDodana(2))
                Return
            End If
        End If
    End Sub
    ''' <summary>
    ''' Normalizes a phone number to exactly nine characters. Spaces, hyphens, plus signs and
    ''' parentheses are removed first, so "+48 (12) 345-67-89" becomes "48123456789".
    ''' </summary>
    Public Function JK_Paczkomaty_Formatuj_Telefon(pom_tel As String) As String
        pom_tel = pom_tel.Replace(" ", "").Replace("-", "").Replace("+", "").Replace("(", "").Replace(")", "").Trim

        If pom_tel.Length = 9 Then
            Return pom_tel
        ElseIf pom_tel.Length > 9 Then
            ' Longer numbers keep their last nine characters: length 11 gives a start of 3 and
            ' "123456789", which drops a country prefix.
            Return Mid(pom_tel, pom_tel.Length - 8)
        Else
            Dim Numb As Long
            Try
                ' Shorter input is converted to Long and left-padded, so "12345" becomes
                ' "000012345". Letters or an empty string make the conversion throw, and the
                ' result is then "000000000".
                Numb = pom_tel
                Return Format$(Numb, "000000000")
            Catch ex As Exception
                Form_Status_Dodaj_Opis("#CBłędny numer telefonu: " & pom_tel)
                Return "000000000"
            End Try
        End If
    End Function

#End Region
End Module
