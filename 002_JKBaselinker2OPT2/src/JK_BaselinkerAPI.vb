' Sends form-encoded POST requests to the Baselinker connector and turns JSON replies into flat
' lists of entries. Each public JK_BaselinkerAPI_* wrapper builds a JSON parameters text and
' passes it, with the method name, to JK_BaselinkerAPI_Wyslij_Dane. It then either returns the raw
' reply or hands it to dekoduj_dane. dekoduj_dane and dekoduj_dane2 share the module list
' pom_tbl_JSON and the field _Last_Error, so decode calls must not overlap. Failures come back as
' JSON-shaped text built by Return_Blad rather than as exceptions, and _Oddaj_z_pom_dane_z_JSON
' looks up values in a decoded list by flattened name.
Imports System.Net
Imports System.Text  ' ASCIIEncoding jest w tej przestrzeni nazw 
Imports System.IO
Imports System.Net.Json
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_TreeView
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Module JK_BaselinkerAPI

    ''' <summary>
    ''' When True, JK_BaselinkerAPI_Wyslij_Dane writes each request, with the token masked, and each
    ''' reply to the status form and the status tree.
    ''' </summary>
    Public _Loguj_komendy_API As Boolean = False

    'Adres strony dla API
    Public _Urls As String = "https://api.baselinker.com/connector.php"

    'Token od Baselinkera
    Public _Baselinker_token As String = ""

    'Jeżeli odpowiedz jest ok.
    Public _Odp_OK As String = "{""success"":true,""results"":{""error"":""""},""totalcount"":0}"

    'Obsługa danych z JSON
    Public _Last_Error As String = _Odp_OK
    ''' <summary>
    ''' Filled by dekoduj_dane2 with {level, flattened name, value} arrays. dekoduj_dane gives it a
    ''' new ArrayList at the start of every call, so a list returned earlier keeps its contents.
    ''' _Last_Error holds the outcome of the latest decode step and is compared to _Odp_OK by exact
    ''' text.
    ''' </summary>
    Dim pom_tbl_JSON = New ArrayList

    ''' <summary>
    ''' Returns Object, so callers must check the type: the filled ArrayList on success, an error
    ''' text from dekoduj_dane2 or Return_Blad on failure, or Nothing when the text is empty or
    ''' whitespace only. A Nothing argument fails at Trim, before the Try.
    ''' </summary>
    Function dekoduj_dane(jsonText As String)
        dekoduj_dane = Nothing
        pom_tbl_JSON = New ArrayList
        If jsonText.Trim <> "" Then
            Try
                Dim parser As New JsonTextParser
                Dim obj As JsonObject
                obj = parser.Parse(jsonText)
                ' The parsed root is put in a collection and read back as element 0, which gives a
                ' late-bound Object whose runtime type name decides the branch below.
                Dim OBJ_Col = New JsonObjectCollection
                OBJ_Col.Add(obj)
                Dim obj1 As Object = OBJ_Col(0)
                If obj1.GetType.Name = "JsonArrayCollection" Then
                    ' For a top-level array, each element is flattened with a six-digit ordinal
                    ' prefix, so the key "id" of the third element becomes "000003__id". Every
                    ' element starts again at level 0.
                    Dim nr_obj As Integer = 0
                    For Each x In obj1
                        nr_obj += 1
                        _Last_Error = dekoduj_dane2(x, Format(nr_obj, "000000") & "__", 0)
                        ' The first failing element stops the loop. Entries added before it stay
                        ' in the list, but the error text is returned instead of the list.
                        If _Last_Error <> _Odp_OK Then
                            Return _Last_Error
                        End If
                    Next
                Else
                    _Last_Error = dekoduj_dane2(obj1, "", 0)
                    If _Last_Error <> _Odp_OK Then
                        Return _Last_Error
                    End If
                End If
                Return pom_tbl_JSON
            Catch ex As Exception
                Return Return_Blad(ex.Message)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Walks the children of a node by index and appends each string, boolean or numeric child as
    ''' {level, prefix &amp; name, value}. Child objects and non-empty arrays recurse with the child
    ''' name plus "_" added to the prefix and the level raised by one. For
    ''' {"success":true,"results":{"error":""}} at level 0 this yields {0,"success",True} and
    ''' {1,"results_error",""}. Returns _Odp_OK or an error text.
    ''' </summary>
    Private Function dekoduj_dane2(_wezel As Object, _name As String, _poziom As Integer) As String
        Try
            For nr_atrybuta As Integer = 0 To _wezel.count - 1
                Dim typ_atrybutu = _wezel(nr_atrybuta).GetType.Name
                Select Case typ_atrybutu
                    Case "JsonStringValue"
                        pom_tbl_JSON.Add({_poziom, _name & _wezel(nr_atrybuta).name, _wezel(nr_atrybuta).value})
                    Case "JsonBooleanValue"
                        ' A boolean whose value is Nothing is stored as an empty string.
                        pom_tbl_JSON.Add({_poziom, _name & _wezel(nr_atrybuta).name, IIf(IsNothing(_wezel(nr_atrybuta).value), "", _wezel(nr_atrybuta).value)})
                    Case "JsonNumericValue"
                        pom_tbl_JSON.Add({_poziom, _name & _wezel(nr_atrybuta).name, _wezel(nr_atrybuta).value})
                    Case "JsonArrayCollection"
                        ' Empty arrays add no entries at all, so a lookup of any field beneath
                        ' them fails.
                        If _wezel(nr_atrybuta).count > 0 Then
                            ' The prefix is saved and then restored, so the next sibling is named
                            ' from the parent prefix and not from the branch just visited.
                            Dim _name_last = _name
                            _name &= _wezel(nr_atrybuta).name
                            ' The "_" separator is added only when the prefix is non-blank, so a
                            ' child with no name under an empty prefix keeps an empty prefix.
                            If _name.Trim <> "" Then _name &= "_"
                            _Last_Error = dekoduj_dane2(_wezel(nr_atrybuta), _name, _poziom + 1)
                            If _Last_Error <> _Odp_OK Then
                                Return _Last_Error
                            End If
                            _name = _name_last
                        End If
                    Case "JsonObjectCollection"
                        ' Same save and restore as for arrays, but objects recurse even when they
                        ' have no children.
                        Dim _name_last = _name
                        _name &= _wezel(nr_atrybuta).name
                        If _name.Trim <> "" Then _name &= "_"
                        _Last_Error = dekoduj_dane2(_wezel(nr_atrybuta), _name, _poziom + 1)
                        If _Last_Error <> _Odp_OK Then
                            Return _Last_Error
                        End If
                        _name = _name_last
                    ' Any other node type stops the whole walk with an error that names that type.
                    Case Else
                        Return Return_Blad("Nie obsługiwany typ danych: " & _wezel(nr_atrybuta).GetType.Name)
                End Select
            Next
            Return _Odp_OK
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Matches the flattened name case-insensitively after trimming and returns the value of the
    ''' first match only, converted to String, so a boolean becomes "True" or "False". "
    ''' Results_Error " matches the entry "results_error". When nothing matches, an error text is
    ''' returned; it is also a String, so callers cannot tell it apart by type.
    ''' </summary>
    Function _Oddaj_z_pom_dane_z_JSON(_Szukane As String, pom_dane_z_JSON As ArrayList) As String
        _Oddaj_z_pom_dane_z_JSON = ""
        Try
            For Each x In pom_dane_z_JSON
                '0 nr lini
                '1 nazwa atrybutu
                '2 wartość
                If _Szukane.Trim.ToUpper = x(1).ToString.trim.ToUpper Then
                    Return x(2)
                End If
            Next
            Return Return_Blad("Brak pola: " & _Szukane & " w JSON.")
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds an error reply in the same shape as _Odp_OK but with success false. The log gets the
    ''' text unescaped, while the returned copy has ' and " prefixed with a backslash, so bad "x"
    ''' becomes bad \"x\". Callers that only need the log entry ignore the return value.
    ''' </summary>
    Function Return_Blad(_Tekst As String) As String
        LOG_Zapisz_do_LOGu("{""success"":false,""results"":{""error"":""" & _Tekst & """},""totalcount"":0}", "", "Ścieżka do plików LOG")
        Return "{""success"":false,""results"":{""error"":""" & _Tekst.Replace("'", "\'").Replace("""", "\""") & """},""totalcount"":0}"
    End Function

    ''' <summary>
    ''' Returns the whole reply body as text, or an empty string if any step fails. The function
    ''' value is set to "" before the Try, and only the last statement of the Try replaces it.
    ''' Exceptions never leave this function.
    ''' </summary>
    Private Function JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token As String, method As String, Optional parameters As String = Nothing) As String
        If _Loguj_komendy_API = True Then
            JK_Bibliotekax_4.Form_Status_Dodaj_Opis("#S JK_BaselinkerAPI_Wyslij_Dane(token=*** method=" & method & " parameters=" & parameters & ")", False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Normalny, " JK_BaselinkerAPI_Wyslij_Dane(token=*** method=" & method & " parameters=" & parameters & ")", _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Niebieski, _TN_Poziom.Top_of_Top)
        End If

        'Tworzenie zapytania do odpowiedniej strony
        JK_BaselinkerAPI_Wyslij_Dane = ""
        'Obiekty żądania i odpowiedzi HTTP.
        Dim objCznWeb As HttpWebRequest
        Dim objOdpWeb As HttpWebResponse = Nothing
        Try
            objCznWeb = WebRequest.Create(_Urls)
            'Utworzenie obliektu tekstu kodowanego 7-bitowym kodem ASCII.
            Dim objKodowanie As New ASCIIEncoding
            'Zamiana ciągu znaków parametrów na tablicę bajtów; każda wartość w URL-encoding (UTF-8), więc tekst jest 7-bitowy.
            Dim tabBajtow() As Byte = objKodowanie.GetBytes("token=" & WebUtility.UrlEncode(_Baselinker_token) & "&method=" & WebUtility.UrlEncode(method) & IIf(Not IsNothing(parameters), "&parameters=" & WebUtility.UrlEncode(parameters), ""))

            ' ----------------------------------------------------------------------------
            ' Ustawienie właściwości obiektu żądania HTTP.
            ' ----------------------------------------------------------------------------
            ' Metoda Post.
            objCznWeb.Method = "POST"

            ' Kodowanie w standardzie URL-encoding.
            objCznWeb.ContentType = "application/x-www-form-urlencoded"

            ' Długość zawartości treści żądania.
            objCznWeb.ContentLength = tabBajtow.Length
            ' ----------------------------------------------------------------------------

            ' Utworzenie strumienia do zapisu danych do serwera.
            Dim objStream As Stream = objCznWeb.GetRequestStream
            ' The body is pure ASCII because every value is URL-encoded, so its byte count equals
            ' the ContentLength set above. For example, parameters {"storage_id": 3} is sent as
            ' %7B%22storage_id%22%3A+3%7D.
            objStream.Write(tabBajtow, 0, tabBajtow.Length)
            ' Zamknięcie strumienia do zapisu.
            objStream.Close()

            ' Pobieranie odpowiedzi z serwera.
            objOdpWeb = objCznWeb.GetResponse

            ' Utworzenie strumienia do odczytu odpowiedzi.
            Dim objStreamReader As _
                New StreamReader(objOdpWeb.GetResponseStream)

            ' Pobieranie danych wyjściowych strony z odpowiedzi.
            JK_BaselinkerAPI_Wyslij_Dane = objStreamReader.ReadToEnd
        Catch ex As Exception
            ' The error is shown in the UI and logged through Return_Blad, whose returned text is
            ' discarded, so the caller sees only the empty result.
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd JK_BaselinkerAPI_Wyslij_Dane => ", ex, _Tlo.Czerwony, _Ikona.ICO_Brak)
            Return_Blad("#CBłąd JK_BaselinkerAPI_Wyslij_Dane => " & ex.Message)
        Finally
            ' Runs on both success and failure. The response stays Nothing if the request failed
            ' before GetResponse.
            If Not objOdpWeb Is Nothing Then objOdpWeb.Close()
        End Try
        ' Runs after the Finally, so the logged reply is the empty string when the request failed.
        If _Loguj_komendy_API = True Then
            Form_Status_Dodaj_Opis("#P JK_BaselinkerAPI_Wyslij_Dane => " & JK_BaselinkerAPI_Wyslij_Dane, False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, " JK_BaselinkerAPI_Wyslij_Dane => " & JK_BaselinkerAPI_Wyslij_Dane, _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_Top)
        End If
    End Function

    ''' <summary>
    ''' Builds the parameters object by joining "name": value pairs with " , ". Values are
    ''' concatenated as given, so a text value such as filter_email must already carry its JSON
    ''' quotes. Returns the raw reply text, not a decoded list.
    ''' </summary>
    Function JK_BaselinkerAPI_getOrders(Optional order_id As Object = Nothing, Optional date_from As Object = Nothing, Optional id_from As Object = Nothing, Optional get_unconfirmed_orders As Boolean = False, Optional status_id As Object = Nothing, Optional filter_email As Object = Nothing)
        Dim parameters As String = ""
        If Not IsNothing(order_id) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """order_id"": " & order_id
        End If
        If Not IsNothing(date_from) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """date_from"": " & date_from
        End If
        If Not IsNothing(id_from) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """id_from"": " & id_from
        End If
        ' get_unconfirmed_orders is a Boolean, so IsNothing is False for it and the field is
        ' always sent. getOrders(order_id:=5) sends {"order_id": 5 , "get_unconfirmed_orders":
        ' false}.
        If Not IsNothing(get_unconfirmed_orders) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """get_unconfirmed_orders"": " & IIf(get_unconfirmed_orders, "true", "false")
        End If
        If Not IsNothing(status_id) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """status_id"": " & status_id
        End If
        If Not IsNothing(filter_email) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """filter_email"": " & filter_email
        End If
        ' With no fields set, parameters becomes Nothing, and the request then leaves out
        ' "&parameters=" entirely.
        parameters = IIf(parameters.Trim <> "", "{" & parameters & "}", Nothing)

        ' On a failed request this is "", and it is returned as it is.
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, method:="getOrders", parameters:=parameters)

        If Not IsNothing(response) Then
            Return response
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getOrders => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getOrders => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getOrders => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' order_id is an Integer, so it is always sent, while show_full_history is added only when
    ''' True. The call (7, False) sends {"order_id": 7}. Returns the raw reply.
    ''' </summary>
    Function JK_BaselinkerAPI_getOrderPaymentsHistory(order_id As Integer, show_full_history As Boolean)
        Dim parameters As String = ""
        If Not IsNothing(order_id) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """order_id"": " & order_id
        End If
        If show_full_history Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """show_full_history"": " & "true"
        End If
        parameters = IIf(parameters.Trim <> "", "{" & parameters & "}", Nothing)

        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, method:="getOrderPaymentsHistory", parameters:=parameters)

        If Not IsNothing(response) Then
            Return response
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getOrderPaymentsHistory => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getOrderPaymentsHistory => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getOrderPaymentsHistory => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' Untyped optional arguments are inserted bare, as in getOrders, and with none given the
    ''' request has no parameters field. The reply goes through dekoduj_dane, so the result is an
    ''' ArrayList, an error text, or Nothing when a failed request left an empty reply.
    ''' </summary>
    Function JK_BaselinkerAPI_getInvoices(Optional invoice_id = Nothing, Optional order_id = Nothing, Optional date_from = Nothing, Optional id_from = Nothing)
        Dim parameters As String = ""
        If Not IsNothing(invoice_id) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """invoice_id"": " & invoice_id
        End If
        If Not IsNothing(order_id) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """order_id"": " & order_id
        End If
        If Not IsNothing(date_from) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """date_from"": " & date_from
        End If
        If Not IsNothing(id_from) Then
            parameters &= IIf(parameters.Trim <> "", " , ", "") & """id_from"": " & id_from
        End If
        parameters = IIf(parameters.Trim <> "", "{" & parameters & "}", Nothing)

        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, method:="getInvoices", parameters:=parameters)

        If Not IsNothing(response) Then
            Return dekoduj_dane(response)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getInvoices => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getInvoices => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getInvoices => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' Sends {"storage_id": n}, so 3 gives {"storage_id": 3}, and returns the decoded result.
    ''' </summary>
    Function JK_BaselinkerAPI_getCategories(_storage_id As Integer)
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, method:="getCategories", parameters:="{""storage_id"": " & _storage_id & "}")

        If Not IsNothing(response) Then
            Return dekoduj_dane(response)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getCategories => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getCategories => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getCategories => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' No parameters argument is passed, so the body carries only the token and the method. Returns
    ''' the raw reply.
    ''' </summary>
    Function JK_BaselinkerAPI_getStoragesList()
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, "getStoragesList")

        If Not IsNothing(response) Then
            Return response
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getStoragesList => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getStoragesList => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getStoragesList => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' Same request shape as getStoragesList, and also returns the raw reply.
    ''' </summary>
    Function JK_BaselinkerAPI_getOrderStatusList()
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, "getOrderStatusList")

        If Not IsNothing(response) Then
            Return response
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getOrderStatusList => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getOrderStatusList => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getOrderStatusList => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' No parameters are sent, and the reply is decoded as in getInvoices.
    ''' </summary>
    Function JK_BaselinkerAPI_getNewReceipts()
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, "getNewReceipts")

        If Not IsNothing(response) Then
            Return dekoduj_dane(response)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_getNewReceipts => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_getNewReceipts => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_getNewReceipts => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' receipt_nr is placed inside JSON quotes as given, while receipt_id and date go in bare. The
    ''' call (4, "R1", 100) sends {"receipt_id": 4,"receipt_nr": "R1","date": 100}.
    ''' </summary>
    Function JK_BaselinkerAPI_setOrderReceipt(_receipt_id As Integer, _receipt_nr As String, _date As Integer)
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, "setOrderReceipt", "{""receipt_id"": " & _receipt_id & ",""receipt_nr"": """ & _receipt_nr & """,""date"": " & _date & "}")

        If Not IsNothing(response) Then
            Return dekoduj_dane(response)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_setOrderReceipt => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_setOrderReceipt => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_setOrderReceipt => response is nothing.")
        End If
    End Function

    ''' <summary>
    ''' status_id is a String but is inserted without quotes, so it must be numeric text. The call
    ''' (12, "5") sends {"order_id": 12,"status_id": 5}.
    ''' </summary>
    Function JK_BaselinkerAPI_setOrderStatus(_order_id As Integer, _status_id As String)
        Dim response As String = JK_BaselinkerAPI_Wyslij_Dane(_Baselinker_token, "setOrderStatus", "{""order_id"": " & _order_id & ",""status_id"": " & _status_id & "}")

        If Not IsNothing(response) Then
            Return dekoduj_dane(response)
        Else
            Form_Status_Dodaj_Opis("#CBłąd JK_BaselinkerAPI_setOrderStatus => " & Return_Blad("response is nothing."), False, "", False, False)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd JK_BaselinkerAPI_setOrderStatus => " & Return_Blad("response is nothing."), _TN_Poziom.Current_Node, -1, _TN_Image.Puste, False, _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            Return Return_Blad("#CBłąd JK_BaselinkerAPI_setOrderStatus => response is nothing.")
        End If
    End Function
End Module
