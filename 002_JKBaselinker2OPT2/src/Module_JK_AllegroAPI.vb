' Wraps the Allegro WebAPI SOAP service so the rest of the program can read the seller's sales
' data. JK_AllegroAPI_Login_Allegro must run first: it fetches a version key, logs in, and returns
' the session string that most other functions take as sesja_Allegro. JK_AllegroAPI_Oddaj_ID_Ofert
' pages through the sold offers, and JK_AllegroAPI_Oddaj_Kupujacych turns its rows into buyer
' rows; other functions fetch buyer contacts, post-buy forms or description fragments for a single
' offer. The service calls share one proxy and one API key, and on failure they show a message box
' and return a fallback value instead of throwing.
Imports JK_Bibliotekax_4
Module Module_JK_AllegroAPI
    ''' <summary>
    ''' One proxy instance is created when the module is first used and is shared by every call
    ''' here, so all requests go through the same client object.
    ''' </summary>
    Dim __service As New pl.allegro.webapi.serviceService
    ''' <summary>
    ''' API key sent to the calls that are made without a session: doQueryAllSysStatus, doLogin,
    ''' doGetShipmentData and doGetUserID.
    ''' </summary>
    Dim __key As String = "YOUR_WEBAPI_KEY"
    ''' <summary>
    ''' Returns the session string that the other functions expect, or "" if any step fails, so
    ''' callers should treat an empty result as no session.
    ''' </summary>
    Public Function JK_AllegroAPI_Login_Allegro(ByVal KontoLogin As String, _
        ByVal KontoHaslo As String) As String
        Dim partnerId As Long = 0L
        Dim userId As Long = 0L
        Try
            ' These ServicePointManager settings are process-wide and stay in force for every
            ' later request, but only this function sets them, so service calls made before any
            ' login use the process defaults.
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.SecurityProtocol _
             = Net.SecurityProtocolType.Tls12
            ' Only the first element of the status array is read for its verKey, through late
            ' binding on Object; an empty array throws inside the Try and ends in the message box
            ' and "".
            Dim ver As Object() = __service.doQueryAllSysStatus(1, __key)
            ' The freshly fetched version key goes to the login together with country 1 and the
            ' module key; partnerId and userId start at 0 and are passed as the last two
            ' arguments.
            Return __service.doLogin(KontoLogin, KontoHaslo, 1, __key, ver(0).verKey, partnerId, userId)
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Login_Allegro || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            ' The error text is prefixed with the function name, as in every handler here, so the
            ' message box shows which call failed.
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the deal journal as a SiteJournalDealsStruct, or Nothing after showing the error
    ''' message.
    ''' </summary>
    Public Function JK_AllegroAPI_doGetSiteJournalDeals(ByVal sesja_Allegro As String) As pl.allegro.webapi.SiteJournalDealsStruct
        Try
            ' The result is held as Object and converted to the declared struct type on Return,
            ' which relies on implicit late-bound conversion.
            Dim result As Object = __service.doGetSiteJournalDeals(sesja_Allegro, CLng(1), True)
            Return result
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_doGetSiteJournalDeals || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Turns a payment-type code from a post-buy form into a Polish label; it makes no service call
    ''' and has no Try, so a Nothing argument throws at ToUpper and reaches the caller.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_Forme_Platnosci(ByVal postBuyFormPayType As String) As String
        Dim wynik As String = ""
        ' Both the input and each Case literal are upper-cased, so matching ignores case:
        ' "Wire_Transfer" and "WIRE_TRANSFER" both give "Zwykły przelew".
        Select Case postBuyFormPayType.ToUpper
            Case "collect_on_delivery".ToUpper
                wynik = "Płacę przy odbiorze"
            Case "wire_transfer".ToUpper
                wynik = "Zwykły przelew"
            ' This Case has no body, so "not_specified" leaves wynik as "" instead of reaching
            ' Case Else.
            Case "not_specified".ToUpper
            Case "m".ToUpper
                wynik = "mTransfer - mBank"
            Case "mtex".ToUpper
                wynik = "mTransfer mobilny - mBank"
            Case "w".ToUpper
                wynik = "BZWBK - Przelew24"
            Case "o".ToUpper
                wynik = "Pekao24Przelew - Bank Pekao"
            Case "i".ToUpper
                wynik = "Płacę z Inteligo"
            Case "p".ToUpper
                wynik = "Płać z iPKO"
            Case "pkex".ToUpper
                wynik = "PayU Express Bank Pekao"
            Case "g".ToUpper
                wynik = "Płać z ING"
            Case "gbx".ToUpper
                wynik = "Płacę z Getin Bank"
            Case "gbex".ToUpper
                wynik = "GetIn Bank PayU Express"
            Case "nlx".ToUpper
                wynik = "Płacę z Noble Bank"
            Case "nlex".ToUpper
                wynik = "Noble Bank PayU Express"
            Case "ib".ToUpper
                wynik = "Paylink Idea - IdeaBank"
            Case "l".ToUpper
                wynik = "Credit Agricole"
            Case "as".ToUpper
                wynik = "Płacę z T-mobile Usługi Bankowe dostarczane przez Alior Bank"
            Case "exas".ToUpper
                wynik = "PayU Express T-mobile Usługi Bankowe"
            Case "u".ToUpper
                wynik = "Eurobank"
            Case "ab".ToUpper
                wynik = "Płacę z Alior Bankiem"
            Case "exab".ToUpper
                wynik = "PayU Express z Alior Bankiem"
            Case "ps".ToUpper
                wynik = "Płacę z PBS"
            Case "wm".ToUpper
                wynik = "Przelew z Millennium"
            Case "h".ToUpper
                wynik = "Przelew z BPH"
            Case "wd".ToUpper
                wynik = "Przelew z Deutsche Banku"
            Case "wc".ToUpper
                wynik = "Przelew z Citi Handlowego"
            Case "bo".ToUpper
                wynik = "Płać z BOŚ"
            Case "bnx".ToUpper
                wynik = "Płacę z BNP Paribas"
            Case "bnex".ToUpper
                wynik = "BNP Paribas PayU Express"
            Case "orx".ToUpper
                wynik = "Płacę z Orange"
            Case "orex".ToUpper
                wynik = "PayU Express Orange"
            Case "c".ToUpper
                wynik = "Karta kredytowa"
            Case "b".ToUpper
                wynik = "Przelew bankowy"
            Case "pu".ToUpper
                wynik = "Konto PayU"
            Case "ai".ToUpper
                wynik = "Raty PayU"
            Case "t".ToUpper
                wynik = "płatność testowa - zostanie wyświetlony formularz, w którym można bezpośrednio zmienić status transakcji"
            ' An unknown code comes back upper-cased, e.g. "xyz" returns "XYZ", so the caller
            ' still sees the raw code.
            Case Else
                wynik = postBuyFormPayType.ToUpper
        End Select
        Return wynik
    End Function
    ''' <summary>
    ''' No return type is declared, so the function returns Object holding whatever the service
    ''' returns, or Nothing after the error message.
    ''' </summary>
    Public Function JK_AllegroAPI_doGetTransactionsIDs(ByVal sesja_Allegro As String, ByVal lista_ID_Ofert() As Long)
        Try
            ' Transaction IDs are requested for the given offers in the "seller" role, with
            ' Nothing as the last argument.
            Return __service.doGetTransactionsIDs(sesja_Allegro, lista_ID_Ofert, "seller", Nothing)
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_doGetTransactionsIDs || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each call fetches a new version key for country 1 and then the shipment data, so it makes
    ''' two service round trips and returns Nothing if either fails.
    ''' </summary>
    Public Function JK_AllegroAPI_doGetShipmentData(ByVal sesja_Allegro As String)
        Try
            Dim ver As Object() = __service.doQueryAllSysStatus(1, __key)
            Return __service.doGetShipmentData(1, __key, ver(0).verKey)
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_doGetShipmentData || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the post-buy form data for the given offer IDs as Object, or Nothing when the list
    ''' is empty or the call fails.
    ''' </summary>
    Public Function JK_AllegroAPI_doGetPostBuyFormsDataForSellers(ByVal sesja_Allegro As String, ByVal lista_ID_Ofert() As Long)
        ' Length is read before the Try, so an empty list returns Nothing without calling the
        ' service, while an exception on this line goes to the caller instead of the message box.
        If lista_ID_Ofert.Length > 0 Then
            Try
                Return __service.doGetPostBuyFormsDataForSellers(sesja_Allegro, lista_ID_Ofert)
            Catch ex As Exception
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_doGetPostBuyFormsDataForSellers || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
                Return Nothing
            End Try
        Else
            Return Nothing
        End If


    End Function

    ''' <summary>
    ''' Asks the service for post-buy form IDs that match two filters, a "search" value and a
    ''' "category" value, and returns the result as Object, or Nothing after the error message.
    ''' </summary>
    Public Function JK_AllegroAPI_doGetPostBuyFormsIds(ByVal sesja_Allegro As String)
        Try
            '=> Filtrowanie po:
            Dim filterValueRange(0) As Object
            filterValueRange(0) = New pl.allegro.webapi.FilterOptionsType
            filterValueRange(0).filterValueRange = New pl.allegro.webapi.RangeValueType With {.rangeValueMin = "0", .rangeValueMax = "9999999999999"}

            Dim filterStruct() As Long
            ReDim filterStruct(-1)

            Dim filterValueId() As String
            ReDim filterValueId(-1)

            Dim filterResult() As pl.allegro.webapi.FiltersListType
            ReDim filterResult(-1)

            Dim _filterOptionsStruct As Object
            ' New FilterOptionsType(1) {} allocates two elements, indices 0 and 1; the variable is
            ' typed Object, so the member assignments below are late-bound.
            _filterOptionsStruct = New pl.allegro.webapi.FilterOptionsType(1) {}
            _filterOptionsStruct(0) = New pl.allegro.webapi.FilterOptionsType
            _filterOptionsStruct(0).filterId = "search"
            ReDim filterValueId(0)
            filterValueId(0) = "P5Q"
            _filterOptionsStruct(0).filterValueId = filterValueId
            _filterOptionsStruct(1) = New pl.allegro.webapi.FilterOptionsType
            _filterOptionsStruct(1).filterId = "category"
            ' ReDim without Preserve allocates a new array, so filter 0 keeps its own array with
            ' "P5Q" and is not overwritten by the category value.
            ReDim filterValueId(0)
            filterValueId(0) = "4228"
            _filterOptionsStruct(1).filterValueId = filterValueId

            ' filterStruct and filterResult are zero-length arrays made by ReDim(-1), so the call
            ' receives empty arrays rather than Nothing.
            Return __service.doGetPostBuyFormsIds(sesja_Allegro, _filterOptionsStruct, 100, True, 1, True, filterStruct, filterResult)

        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_doGetPostBuyFormsIds || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one row per sold offer across all result pages; any exception discards the pages
    ''' already read and returns an empty list.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_ID_Ofert(ByVal sesja_Allegro As String) As ArrayList
        Dim limit As Long = 0L
        Dim offset As Long = 0L

        Try
            Dim filter_int() As Long
            Dim filter_result As pl.allegro.webapi.MyAccountStruct2() 'zawiera wynik! w .myAccountArray(X)
            'myAccountArray(0)  # Identyfikator oferty
            'myAccountArray(9)  # Liczba transakcji
            'myAccountArray(17) # Aktualna liczba sztuk

            ReDim filter_int(-1)

            Dim result_ArrayList As New ArrayList
            ' The count of "sold" items decides how many pages of 100 are requested below.
            Dim result_CountItems As Long = __service.doMyAccountItemsCount(sesja_Allegro, "sold", Nothing)
            Dim Ilosc_Stron As Integer
            If result_CountItems <= 100 Then
                Ilosc_Stron = 1
            Else
                ' Ceiling division: 250 items gives 250 \ 100 = 2, and 2.5 - 2 = 0.5 > 0 adds 1,
                ' so 3 pages at offsets 0, 100 and 200; 200 items gives exactly 2 pages, and a
                ' count of 0 still gives one page.
                Ilosc_Stron = result_CountItems \ 100 + IIf((result_CountItems / 100) - (result_CountItems \ 100) > 0, 1, 0)
            End If
            For Nr_Strony = 0 To Ilosc_Stron - 1
                ' Offset Nr_Strony * 100 and page size 100 must stay equal to the divisor above,
                ' or pages overlap or items are skipped.
                filter_result = __service.doMyAccount2(sesja_Allegro, "sold", Nr_Strony * 100, True, filter_int, 100, True)
                For Each _aukcje In filter_result
                    ' Each row is a three-element Object array; JK_AllegroAPI_Oddaj_Kupujacych
                    ' reads elements 0 and 1 of these rows by position, so the order must stay as
                    ' it is.
                    result_ArrayList.Add({_aukcje.myAccountArray(0), _aukcje.myAccountArray(9), _aukcje.myAccountArray(17)})
                Next
            Next
            Return result_ArrayList
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_ID_Ofert || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            ' A new empty list, not Nothing, so callers can loop over the result without a null
            ' check.
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Takes the rows from JK_AllegroAPI_Oddaj_ID_Ofert and returns one seven-element row for each
    ''' bid that passes the filter below.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_Kupujacych(ByVal sesja_Allegro As String, ByVal lista_ID_Ofert As ArrayList) As ArrayList
        Dim NewObject As New ArrayList
        Try
            For Each _Aukcja In lista_ID_Ofert
                ' One doGetBidItem2 call per offer, so the number of round trips equals the number
                ' of rows passed in.
                Dim ElemObject() As pl.allegro.webapi.BidListStruct2 = __service.doGetBidItem2(sesja_Allegro, _Aukcja(0))
                For Each ElemObjectZliczanie In ElemObject
                    ' Only bids whose element 8 equals 1 are kept; every other bid is skipped.
                    If ElemObjectZliczanie.bidsArray(8) = 1 Then
                        ' Row layout: bid elements 1, 2, 5, 6 and 7, then the offer ID and the
                        ' second value of the offer row; element 7 is kept raw here, unlike in
                        ' JK_AllegroAPI_Oddaj_Kupujacego.
                        NewObject.Add({ElemObjectZliczanie.bidsArray(1), _
                                     ElemObjectZliczanie.bidsArray(2), _
                                     ElemObjectZliczanie.bidsArray(5), _
                                     ElemObjectZliczanie.bidsArray(6), _
                                     ElemObjectZliczanie.bidsArray(7), _
                                     _Aukcja(0), _
                                     _Aukcja(1)})
                    End If
                Next
            Next
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_Kupujacych || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
        End Try
        ' The list is returned even after an error, so the caller gets the rows collected before
        ' the failure, whereas JK_AllegroAPI_Oddaj_ID_Ofert discards them.
        Return NewObject
    End Function

    ''' <summary>
    ''' Converts a Unix timestamp held as text through the shared library function; on an exception
    ''' it shows the message and returns the current local time.
    ''' </summary>
    Public Function JK_UnixToDateTime(ByVal strUnixTime As String) As Date
        Try
            ' Val reads only the leading number, so a non-numeric string gives 0 and 1970-01-01
            ' 00:00:00 UTC, shown in the machine's local time.
            Return JK_Bibliotekax_4.Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(strUnixTime)
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_UnixToDateTime || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            ' Returning Now gives the caller an ordinary date after a failure, and nothing in the
            ' value marks it as a fallback.
            Return Now
        End Try
    End Function
    ''' <summary>
    ''' Returns the contact entries that doMyContact gives for one ID, copied into an ArrayList;
    ''' after an error the list holds whatever was copied before the failure.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_Adres_Kupujacego(ByVal sesja_Allegro As String, ByVal ID_Oferty As Long) As ArrayList
        Dim NewObject As New ArrayList
        Try
            ' The single ID is wrapped in a one-element array because doMyContact takes a list of
            ' IDs; the next call passes 1 and False, 0 and False as its remaining arguments.
            Dim allegroClientUserId As Long() = New Long() {ID_Oferty}
            Dim ElemObject As pl.allegro.webapi.MyContactList() = __service.doMyContact(sesja_Allegro, allegroClientUserId, 1, False, 0, False)
            For Each elem As Object In ElemObject
                NewObject.Add(elem)
            Next
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_Adres_Kupujacego || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
        End Try
        Return NewObject
    End Function
    ''' <summary>
    ''' Returns a flat list of buyer fields for one offer, six entries for each bid that passes the
    ''' element-8 filter.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_Kupujacego(ByVal sesja_Allegro As String, ByVal ID_Oferty As Long) As ArrayList
        Dim NewObject As New ArrayList

        Try
            Dim ElemObject As pl.allegro.webapi.BidListStruct2() = __service.doGetBidItem2(sesja_Allegro, ID_Oferty)
            ' Entries are added one after another without grouping, so two matching bids give 12
            ' entries, and callers must read the list in strides of six.
            For Each ElemObjectZliczanie In ElemObject
                If ElemObjectZliczanie.bidsArray(8) = 1 Then
                    NewObject.Add(ElemObjectZliczanie.bidsArray(1))
                    NewObject.Add(ElemObjectZliczanie.bidsArray(2))
                    NewObject.Add(ElemObjectZliczanie.bidsArray(5))
                    NewObject.Add(ElemObjectZliczanie.bidsArray(6))
                    ' The bid time is stored as text on a 24-hour clock, e.g. "86400" gives
                    ' "1970-01-02 00:00:00" on a machine set to UTC.
                    NewObject.Add(Format(JK_UnixToDateTime(ElemObjectZliczanie.bidsArray(7)), "yyyy-MM-dd HH:mm:ss"))
                    ' The offer ID closes each group of six, so every group stays self-contained.
                    NewObject.Add(ID_Oferty)
                End If
            Next
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_Kupujacego || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
        End Try
        ' As in the other list builders, an error leaves the groups already added, and the last
        ' group may be partly filled.
        Return NewObject
    End Function

    ''' <summary>
    ''' Looks up a user ID for country 1 from a login and an e-mail address; the result is Object
    ''' because it is either the service result or the default text below.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_UserID(ByVal KontoLogin As String, _
                                               ByVal KontoEmail As String) As Object
        ' This text remains the return value when doGetUserID throws, so callers must tell it
        ' apart from a real ID.
        Dim NewObject As Object = "Nie znalazłem UserID!"
        Try
            NewObject = __service.doGetUserID(1, KontoLogin, KontoEmail, __key)
            Dim _countryId As Object = 0
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_UserID || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
        End Try
        Return NewObject
    End Function

    ''' <summary>
    ''' Returns the text in an offer's description that lies between the start marker Co_Odszukac_Od
    ''' and the end marker Co_Odszukac_Do, or "Nie znalazłem kodu!" when nothing is found or the
    ''' call fails.
    ''' </summary>
    Public Function JK_AllegroAPI_Oddaj_Info_Aukcji(ByVal sesja_Allegro As String, ByVal ID_Oferty As Long, ByVal Co_Odszukac_Od As String, ByVal Co_Odszukac_Do As String) As String
        Dim filter_long() As Long, filter_result() As Long

        ReDim filter_long(-1)
        ReDim filter_result(-1)
        Dim _zwrocobiekt As String = "Nie znalazłem kodu!"

        Try
            ' Item info is requested for one offer only; filter_long and filter_result are
            ' zero-length arrays made by ReDim(-1).
            Dim my_array As Object() = __service.doGetItemsInfo(sesja_Allegro, New Long() {ID_Oferty}, 1, True, 0, False, 1, True, 0, False, 0, False, 1, True, filter_long, filter_result)
            ' Each element is cast to ItemInfoStruct, and the loop stops at the first description
            ' that contains the start marker.
            For Each _Info_Aukcji As pl.allegro.webapi.ItemInfoStruct In my_array

                Dim Skad_pobrac = _Info_Aukcji.itemInfo.itDescription
                ' InStr is 1-based and 0 means absent, so "> 0" also accepts a start marker at the
                ' very first character.
                If InStr(Skad_pobrac, Co_Odszukac_Od) > 0 Then
                    Dim Co_odszukac_Od_Start = Mid(Skad_pobrac, (InStr(Skad_pobrac, Co_Odszukac_Od) + Co_Odszukac_Od.Length))

                    ' With no end marker the whole remainder is returned untrimmed.
                    If InStr(Co_odszukac_Od_Start, Co_Odszukac_Do) > 0 Then
                        ' Example: description "ab[K]123[/K]x" with markers "[K]" and "[/K]": the
                        ' start marker is at 3, so Mid from 3 + 3 = 6 gives "123[/K]x"; the end
                        ' marker is at 4 there, so Mid(…, 1, 3) leaves "123".
                        Co_odszukac_Od_Start = Mid(Co_odszukac_Od_Start, 1, (InStr(Co_odszukac_Od_Start, Co_Odszukac_Do) - 1))
                    End If
                    ' Returns from inside the loop, so later items in the result are never
                    ' examined.
                    Return Co_odszukac_Od_Start
                End If
            Next
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Bialy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", " => JK_AllegroAPI_Oddaj_Info_Aukcji || " & ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
        End Try
        ' Reached when no description contains the start marker, or after the error message.
        Return _zwrocobiekt
    End Function

    ''' <summary>
    ''' Maps a zero-based field index to a Polish description of that field in an offer data array.
    ''' </summary>
    Private Function JK_AllegroAPI_Oddaj_nazwe_pola(ByVal pole As Integer) As String
        ' Adding 1 turns the zero-based index into the one-based Case labels, so index 0 gives
        ' "identyfikator oferty," and index 37 gives the last label.
        Select Case (pole + 1)
            Case 1
                Return "identyfikator oferty,"
            Case 2
                Return "cena wywoławcza przedmiotu (lub 0.00 gdy nie została ustawiona),"
            Case 3
                Return "obecna cena przedmiotu,"
            Case 4
                Return "cena minimalna przedmiotu (lub 0.00 gdy nie została ustawiona),"
            Case 5
                Return "cena Kup Teraz! (lub 0.00 gdy nie została ustawiona),"
            Case 6
                Return "początkowa liczba przedmiotów dostępnych w ofercie,"
            Case 7
                Return "czas rozpoczęcia oferty (w czasie jej trwania, widzi ją tylko sprzedający),"
            Case 8
                Return "czas zakończenia oferty,"
            Case 9
                Return "identyfikator kupującego oferującego najwyższą cenę (lub 0 gdy nikt jeszcze nie złożył oferty),"
            Case 10
                Return "tytuł oferty,"
            Case 11
                Return "liczba złożonych ofert kupna,"
            Case 12
                Return "identyfikator sprzedającego,"
            Case 13
                Return "identyfikator kraju,"
            Case 14
                Return "wartość informująca o wybranych dla oferty opcjach dodatkowych (więcej),"
            Case 15
                Return "maksymalna cena oferowana za przedmiot przez użytkownika,"
            Case 16
                Return "maksymalna cena oferowana za przedmiot,"
            Case 17
                Return "liczba przedmiotów, które do tej pory nie zostały sprzedane, ale jeszcze mogą zostać sprzedane (dot. ofert trwających),"
            Case 18
                Return "liczba przedmiotów, które zostały do tej pory sprzedane (dot. ofert trwających),"
            Case 19
                Return "pole zdezaktualizowane (zawsze będzie zwracać NULL),"
            Case 20
                Return "liczba sprzedanych przedmiotów (dot. ofert zakończonych),"
            Case 21
                Return "liczba niesprzedanych przedmiotów (dot. ofert zakończonych),"
            Case 22
                Return "nazwa kupującego (lub 0 w przypadku braku ofert, pełna wartość pola widoczna jest tylko dla sprzedającego w danej ofercie, dla pozostałych w polu zwracana jest nazwa użytkownika w formie zanonimizowanej: X...Y),"
            Case 23
                Return "liczba punktów kupującego (lub 0 w przypadku braku ofert),"
            Case 24
                Return "kraj kupującego (lub 0 w przypadku braku ofert),"
            Case 25
                Return "nazwa sprzedającego,"
            Case 26
                Return "liczba punktów sprzedającego,"
            Case 27
                Return "kraj sprzedającego,"
            Case 28
                Return "liczba osób obserwujących aukcję (lub NULL w przypadku braku obserwujących),"
            Case 29
                Return "informacja o tym, czy w ofercie włączona  jest opcja Kup Teraz! (1 - jest, 0 - nie jest),"
            Case 30
                Return "liczba zdjęć dołączonych do oferty,"
            Case 31
                Return "treść notatki dodanej przez sprzedającego do oferty (widoczna tylko dla sprzedającego, dla pozostałych oraz w przypadku braku notatki zwracane jest 0),"
            Case 32
                Return "informacja o tym, na ile minut przed końcem oferty ma zostać wysłane e-mailem przypomnienie o tym fakcie (dot. ofert obserwowanych),"
            Case 33
                Return "tekstowy status oferty oczekującej na wystawienie (np. 'Oczekuje', 'Wstrzymana przez administratora Allegro', itp.),"
            Case 34
                Return "liczba wyświetleń oferty,"
            Case 35
                Return "pole zdezaktualizowane (zawsze będzie zwracać NULL),"
            Case 36
                Return "pole zdezaktualizowane (zawsze będzie zwracać NULL),"
            Case 37
                Return "informacja o tym, czy oferta jest powiązana z produktem (1 - jest, 0 - nie jest, dotyczy typów: sell, sold, not_sold, future),"
            Case 38
                Return "informacja o tym, czy oferta jest oznaczona jako Standard Allegro [PL]/Aukro Plus [CZ]/Super Offer [UA/KZ] (1 - jest, 0 - nie jest, dotyczy typów: won, not_won, watch, watch_cl, sell, sold, not_sold)."
            ' Any index outside 0 to 37, including negative ones, falls through to this marker
            ' text.
            Case Else
                Return "!!!!!!!!inne"
        End Select
    End Function
End Module
