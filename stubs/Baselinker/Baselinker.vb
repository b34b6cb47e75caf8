' Baselinker.exe: a stand-in for the Baselinker web API (connector.php), which can't be reached
' here. It listens on http://127.0.0.1:PORT/ (any path), takes the API's form POST (token, method,
' parameters as JSON) and answers the eight methods 002 calls from the JSON data file named on the
' command line: getOrders, getOrderPaymentsHistory, getInvoices, getStoragesList,
' getOrderStatusList, getNewReceipts, setOrderReceipt, setOrderStatus. The filters sent are
' applied to the data; setOrderStatus and setOrderReceipt write the data file. A wrong token gets
' the API's error reply {"status":"ERROR","error_code":...,"error_message":...}. Replies are
' compact JSON with "status" first and non-ASCII characters escaped, fields in the API's order
' (missing ones filled with 0 / "" / false). It is not Baselinker: only what the suite needs is there.
'
' Usage: mono Baselinker.exe PORT DATA_FILE.json     (runs until killed)
Module Baselinker
    Private _Plik As String

    ' Field order of the replies: "#" numeric (default 0), "?" boolean (default false), else text.
    Private Const Pola_Zamowienia As String = "order_id# external_order_id order_source order_source_id# order_source_info " &
        "order_status_id# confirmed? date_confirmed# date_in_status# date_add# email user_login phone user_comments " &
        "admin_comments currency payment_method payment_method_cod payment_done# delivery_method delivery_price# " &
        "delivery_package_module delivery_package_nr delivery_fullname delivery_company delivery_address delivery_city " &
        "delivery_postcode delivery_country delivery_country_code delivery_point_id delivery_point_name " &
        "delivery_point_address delivery_point_postcode delivery_point_city invoice_fullname invoice_company " &
        "invoice_nip invoice_address invoice_city invoice_postcode invoice_country invoice_country_code want_invoice " &
        "extra_field_1 extra_field_2 order_page"
    Private Const Pola_Produktu As String = "storage storage_id# order_product_id# product_id variant_id# name attributes " &
        "sku ean location auction_id price_brutto# tax_rate# quantity# weight#"
    Private Const Pola_Faktury As String = "invoice_id# order_id# series_id# type# number sub_id# month# year# postfix# " &
        "date_add# date_sell# date_pay_to# currency total_price_brutto# total_price_netto# payment additional_info " &
        "invoice_fullname invoice_company invoice_nip invoice_address invoice_postcode invoice_city invoice_country " &
        "invoice_country_code seller correcting_to_invoice_id# correcting_reason correcting_items? exchange_currency " &
        "exchange_rate exchange_date exchange_info external_invoice_number external_id"
    Private Const Pola_Pozycji_Faktury As String = "name sku ean price_brutto# price_netto# tax_rate# quantity#"
    Private Const Pola_Platnosci As String = "paid_before# paid_after# total_price# currency external_payment_id date# comment"

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: Baselinker.exe PORT DATA_FILE.json")
            Return 2
        End If
        _Plik = Path.GetFullPath(args(1))
        Wczytaj()
        Dim listener As New HttpListener
        ' Any path on this port is answered, whereas the real API serves only its connector.php
        ' address.
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("listening on http://127.0.0.1:" & port & "/ data " & _Plik)
        Console.Out.Flush()
        Do
            Dim ctx = listener.GetContext()
            Dim tekst As String
            Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                tekst = r.ReadToEnd()
            End Using
            Dim odp As String
            Try
                odp = Odpowiedz(tekst)
            Catch ex As Exception
                ' Any failure while answering becomes an ERROR reply with the code ERROR_STAND_IN,
                ' which only this stub uses.
                odp = Blad("ERROR_STAND_IN", ex.Message)
            End Try
            Console.WriteLine(odp.Substring(0, Math.Min(odp.Length, 160)))
            Console.Out.Flush()
            Dim bajty = Encoding.UTF8.GetBytes(odp)
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.ContentLength64 = bajty.Length
            ctx.Response.OutputStream.Write(bajty, 0, bajty.Length)
            ctx.Response.Close()
        Loop
    End Function

    ' Reads the data file on every call, so a run may edit it while the stand-in is up.
    Private Function Wczytaj() As JObject
        Using r As New JsonTextReader(New StringReader(File.ReadAllText(_Plik))) With {.DateParseHandling = DateParseHandling.None}
            Return JObject.Load(r)
        End Using
    End Function

    Private Sub Zapisz(dane As JObject)
        File.WriteAllText(_Plik, dane.ToString(Formatting.Indented))
    End Sub

    ' Each value is URL-encoded; "parameters=", the last field, takes the rest of the body.
    Private Function Pole(body As String, nazwa As String) As String
        Dim p = If(body.StartsWith(nazwa & "="), 0, body.IndexOf("&" & nazwa & "="))
        If p < 0 Then Return Nothing
        p = body.IndexOf("=", p) + 1
        Dim k = If(nazwa = "parameters", -1, body.IndexOf("&", p))
        Return WebUtility.UrlDecode(If(k < 0, body.Substring(p), body.Substring(p, k - p)))
    End Function

    Function Odpowiedz(body As String) As String
        Dim dane = Wczytaj()
        Dim token = Pole(body, "token")
        Dim metoda = Pole(body, "method")
        Console.Write(metoda & " " & Pole(body, "parameters") & " => ")
        ' The token is read only from the form body. The real API also accepts it in the X-BLToken
        ' header, which this stub ignores.
        If token Is Nothing OrElse token <> CStr(dane("token")) Then Return Blad("ERROR_BAD_TOKEN", "Invalid user token")
        Dim par As JObject, parametry = If(Pole(body, "parameters"), "").Trim
        Try
            par = If(parametry = "", New JObject, JObject.Parse(parametry))
        Catch ex As Exception
            Return Blad("ERROR_PARAMETERS", "Invalid JSON in parameters: " & ex.Message)
        End Try
        Dim wynik As New JObject From {{"status", "SUCCESS"}}
        Select Case metoda
            Case "getOrders"
                Dim wybrane = Lista(dane, "orders").Where(
                    Function(o) (par("order_id") Is Nothing OrElse Liczba(o("order_id")) = Liczba(par("order_id"))) AndAlso
                                (par("date_from") Is Nothing OrElse Liczba(o("date_add")) >= Liczba(par("date_from"))) AndAlso
                                (par("id_from") Is Nothing OrElse Liczba(o("order_id")) >= Liczba(par("id_from"))) AndAlso
                                (Prawda(par("get_unconfirmed_orders")) OrElse Prawda(o("confirmed"))) AndAlso
                                (par("status_id") Is Nothing OrElse Liczba(o("order_status_id")) = Liczba(par("status_id"))) AndAlso
                                (par("filter_email") Is Nothing OrElse CStr(o("email")) = CStr(par("filter_email"))))
                wynik("orders") = New JArray(wybrane.OrderBy(Function(o) Liczba(o("order_id"))).Take(100).
                                             Select(Function(o) Uloz(o, Pola_Zamowienia, "products", Pola_Produktu)))
            Case "getOrderPaymentsHistory"
                If par("order_id") Is Nothing Then Return Blad("ERROR_PARAMETERS", "Missing order_id")
                ' Without show_full_history only the entries that change the amount paid are listed.
                Dim wybrane = Lista(dane, "payments").Where(
                    Function(p) Liczba(p("order_id")) = Liczba(par("order_id")) AndAlso
                                (Prawda(par("show_full_history")) OrElse Liczba(p("paid_after")) <> Liczba(p("paid_before"))))
                wynik("payments") = New JArray(wybrane.Select(Function(p) Uloz(p, Pola_Platnosci, Nothing, Nothing, "order_id")))
            Case "getInvoices"
                Dim wybrane = Lista(dane, "invoices").Where(
                    Function(f) (par("invoice_id") Is Nothing OrElse Liczba(f("invoice_id")) = Liczba(par("invoice_id"))) AndAlso
                                (par("order_id") Is Nothing OrElse Liczba(f("order_id")) = Liczba(par("order_id"))) AndAlso
                                (par("date_from") Is Nothing OrElse Liczba(f("date_add")) >= Liczba(par("date_from"))) AndAlso
                                (par("id_from") Is Nothing OrElse Liczba(f("invoice_id")) >= Liczba(par("id_from"))))
                wynik("invoices") = New JArray(wybrane.OrderBy(Function(f) Liczba(f("invoice_id"))).Take(100).
                                               Select(Function(f) Uloz(f, Pola_Faktury, "items", Pola_Pozycji_Faktury)))
            Case "getStoragesList"
                wynik("storages") = New JArray(Lista(dane, "storages").Select(Function(s) Uloz(s, "storage_id name", Nothing, Nothing)))
            Case "getOrderStatusList"
                wynik("statuses") = New JArray(Lista(dane, "statuses").Select(Function(s) Uloz(s, "id# name", Nothing, Nothing)))
            Case "getNewReceipts"
                ' Receipts not yet given a number by setOrderReceipt, in the invoice form 002 reads.
                Dim wybrane = Lista(dane, "receipts").Where(Function(r) CStr(r("receipt_nr")) = "")
                wynik("invoices") = New JArray(wybrane.OrderBy(Function(r) Liczba(r("invoice_id"))).Take(100).
                                               Select(Function(r) Uloz(r, Pola_Faktury, "items", Pola_Pozycji_Faktury, "receipt_nr", "receipt_date")))
            Case "setOrderReceipt"
                If par("receipt_id") Is Nothing OrElse CStr(par("receipt_nr")) = "" Then Return Blad("ERROR_PARAMETERS", "Missing receipt_id or receipt_nr")
                Dim r = Lista(dane, "receipts").FirstOrDefault(Function(x) Liczba(x("invoice_id")) = Liczba(par("receipt_id")))
                If r Is Nothing Then Return Blad("ERROR_RECEIPT_NOT_FOUND", "Receipt " & CStr(par("receipt_id")) & " not found")
                r("receipt_nr") = CStr(par("receipt_nr"))
                r("receipt_date") = CLng(Liczba(par("date")))
                Zapisz(dane)
            Case "setOrderStatus"
                If par("order_id") Is Nothing OrElse par("status_id") Is Nothing Then Return Blad("ERROR_PARAMETERS", "Missing order_id or status_id")
                Dim o = Lista(dane, "orders").FirstOrDefault(Function(x) Liczba(x("order_id")) = Liczba(par("order_id")))
                If o Is Nothing Then Return Blad("ERROR_ORDER_NOT_FOUND", "Order " & CStr(par("order_id")) & " not found")
                If Not Lista(dane, "statuses").Any(Function(s) Liczba(s("id")) = Liczba(par("status_id"))) Then
                    Return Blad("ERROR_STATUS_NOT_FOUND", "Status " & CStr(par("status_id")) & " not found")
                End If
                o("order_status_id") = par("status_id")
                o("date_in_status") = DateTimeOffset.UtcNow.ToUnixTimeSeconds()
                Zapisz(dane)
            Case Else
                Return Blad("ERROR_UNKNOWN_METHOD", "Unknown method: " & metoda)
        End Select
        Return Napisz(wynik)
    End Function

    Function Blad(kod As String, tekst As String) As String
        Return Napisz(New JObject From {{"status", "ERROR"}, {"error_code", kod}, {"error_message", tekst}})
    End Function

    Private Function Napisz(o As JToken) As String
        Dim sw As New StringWriter(CultureInfo.InvariantCulture)
        Using w As New JsonTextWriter(sw) With {.StringEscapeHandling = StringEscapeHandling.EscapeNonAscii, .Formatting = Formatting.None}
            o.WriteTo(w)
        End Using
        Return sw.ToString()
    End Function

    Private Function Lista(dane As JObject, nazwa As String) As IEnumerable(Of JObject)
        Dim a = TryCast(dane(nazwa), JArray)
        Return If(a Is Nothing, New List(Of JObject), a.OfType(Of JObject)().ToList())
    End Function

    ' A copy of the record with the listed fields first, in that order (missing ones filled), then
    ' its other fields, then the nested list (products/items), its elements ordered the same way.
    Private Function Uloz(o As JObject, pola As String, zagniezdzona As String, pola_listy As String, ParamArray pomin As String()) As JObject
        Dim w As New JObject
        For Each p In pola.Split(" "c)
            Dim nazwa = p.TrimEnd("#"c, "?"c)
            If o(nazwa) IsNot Nothing Then
                w(nazwa) = o(nazwa).DeepClone()
            Else
                w(nazwa) = If(p.EndsWith("#"), New JValue(0), If(p.EndsWith("?"), New JValue(False), New JValue("")))
            End If
        Next
        For Each p In o.Properties()
            If w(p.Name) Is Nothing AndAlso p.Name <> zagniezdzona AndAlso Not pomin.Contains(p.Name) Then w(p.Name) = p.Value.DeepClone()
        Next
        If zagniezdzona IsNot Nothing Then
            Dim a = TryCast(o(zagniezdzona), JArray)
            w(zagniezdzona) = New JArray(If(a Is Nothing, New List(Of JObject), a.OfType(Of JObject)()).Select(Function(x) Uloz(x, pola_listy, Nothing, Nothing)))
        End If
        Return w
    End Function

    Private Function Liczba(t As JToken) As Double
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0
        Dim d As Double
        Double.TryParse(Convert.ToString(CType(t, JValue).Value, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, d)
        Return d
    End Function

    Private Function Prawda(t As JToken) As Boolean
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return False
        If t.Type = JTokenType.Boolean Then Return CBool(CType(t, JValue).Value)
        Return Liczba(t) <> 0
    End Function
End Module
