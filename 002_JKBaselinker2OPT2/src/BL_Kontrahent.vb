' Finds or creates the customer for one order and fills the buyer and recipient of the order's
' sales document. The lookup matches by e-mail or by tax ID, depending on a form option. If the
' lookup fails, a new customer is numbered from the highest existing code that has the configured
' prefix. It is saved in a session of its own and then reloaded into the document's session.
' Registry settings decide whether only active customers count, the code prefix and number format,
' the default OpiekunID, and whether the document's addresses are copied from the order. The
' invoice flag then sets the VAT fields and a document attribute, whose outcome is reported on the
' status form.
Imports System.Windows
Imports System.Net.Json
Imports CDNBase
Imports CDNHeal
Imports CDNHlmn
Imports CDNRVAT
Imports CDNTwrb1
Imports ADODB
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Module_Optima

''' <summary>
''' Holds a single function with no module-level state, so every setting is read from the registry
''' again on each call.
''' </summary>
Module BL_Kontrahent

    ''' <summary>
    ''' Maps one order to its sales document: Pola_Zamowienia holds the field names and
    ''' Wartosci_Zamowienia the values at the same positions. A name missing from Pola_Zamowienia
    ''' gives IndexOf -1, so reading Wartosci_Zamowienia throws. The parameter is ByVal, so the ISO
    ''' code set inside never reaches the caller.
    ''' </summary>
    Public Function Zakladaj_Kontrahenta(Pola_Zamowienia As ArrayList, Wartosci_Zamowienia As ArrayList, dokumentHA As DokumentHaMag, OPT_Login As Object, Sesja As Object, _Kraj_OSS_ISO As String)

        ' Only the exact value "TAK", after trimming and upper-casing, turns the filter on; any
        ' other value searches inactive customers too. The same filter also limits the code search
        ' used for numbering below.
        Dim _Odszukuj_tylko_aktywnych = If(JK_Rejestry.Rejestr_Odczytaj("Odszukuj tylko aktywnych kontrahentów <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK", True, False)

        ' Any exception thrown while looking up the customer falls through to the Catch block,
        ' which creates a new customer. This includes a missing "email" or "invoice_nip" field
        ' name.
        Try
            ' The radio button on the main form decides the match key, so the result depends on
            ' the form's state at the time of the call.
            If Form1.RB_eMail.Checked Then
                ' The Knt_Email <> '' condition keeps a customer without an e-mail from matching
                ' an order whose e-mail is blank.
                dokumentHA.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item(IIf(_Odszukuj_tylko_aktywnych = True, " Knt_Nieaktywny = 0 and ", "") & " Knt_Email <> '' and Knt_Email = '" & Replace(CStr(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))), "'", "''") & "'")
            Else
                ' The tax ID is put through JK_NIP_usun_znaki before matching, and quotes are
                ' doubled so the value stays inside the SQL literal. An empty tax ID (or e-mail
                ' above) matches no customer, so a buyer without one gets a customer of its own.
                dokumentHA.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item(IIf(_Odszukuj_tylko_aktywnych = True, " Knt_Nieaktywny = 0 and ", "") & " Knt_Nip <> '' and Knt_Nip = '" & Replace(JK_NIP_usun_znaki(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_nip")).ToString), "'", "''") & "'")
            End If

        Catch ex As Exception

            ' Both values are upper-cased, so the prefix is matched and written in capitals
            ' whatever case the setting uses.
            Dim _Prefix_zakladanego_kontrahenta = JK_Rejestry.Rejestr_Odczytaj("Prezedrostek załozonego kontrahenta", False).ToString.Trim.ToUpper
            Dim _Format_zakladanego_kontrahenta = JK_Rejestry.Rejestr_Odczytaj("Format numeru założonego kontrahenta", False).ToString.Trim.ToUpper

            ' Sorting Knt_kod descending and taking the top row gives the highest code that starts
            ' with the prefix. This matches numeric order only while every code has the same fixed
            ' width from the format.
            Dim oRSa = Tabela_Select("top(1) Knt_kod", "cdn.Kontrahenci", CStr(IIf(_Odszukuj_tylko_aktywnych = True, " Knt_Nieaktywny = 0 and ", "") & " Knt_Kod like '" & _Prefix_zakladanego_kontrahenta & "%'"), "Knt_kod desc", False, 0)
            ' This is the default when no code has the prefix yet. For example, prefix "BL" with
            ' format "0000" gives "BL0001".
            Dim _numer_kontrahenta_akronim = _Prefix_zakladanego_kontrahenta & Format(1, _Format_zakladanego_kontrahenta)

            If oRSa.Rows.Count > 0 Then
                Try
                    ' Strips the prefix, adds one and reformats. For example, the top code
                    ' "BL0041" leaves "0041", which becomes 41 + 1 = 42 and then "BL0042".
                    _numer_kontrahenta_akronim = _Prefix_zakladanego_kontrahenta & Format(CInt(oRSa.Rows(0)("Knt_kod").ToString.Replace(_Prefix_zakladanego_kontrahenta, "")) + 1, _Format_zakladanego_kontrahenta)
                Catch ex1 As Exception
                    ' When the remainder is not a number, CInt throws and the message is shown.
                    ' The acronym then keeps the default first number set above.
                    JK_Komunikat(_Tlo.Niebieski, _Ikona.ICO_Uwaga, "", "||Kontrahent: " & oRSa.Rows(0)("Knt_kod").ToString & "||powoduje błąd autonumeracji.|Proszę skorygować w konfiguracji przedrostek kontrahentów!||albo uznać go za archiwalnego.")
                End Try
            End If

            ' The new customer is built and saved in a separate session created from OPT_Login,
            ' not in the session that holds the document.
            Dim oConn As CDNBase.AdoSession = OPT_Login.CreateSession
            Dim Kontrahent As CDNHeal.Kontrahent = oConn.CreateObject("CDN.Kontrahenci").addnew

            Kontrahent.Akronim = _numer_kontrahenta_akronim

            ' The tax ID is stored as received from the order, while the lookup compared the form
            ' cleaned by JK_NIP_usun_znaki.
            Kontrahent.NipE = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_nip"))

            ' A buyer with a tax ID gets Finalny 0 and a buyer without one gets Finalny 1.
            ' PodatekVAT is 0 in both cases.
            If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_nip")).ToString.Trim <> "" Then
                Kontrahent.Finalny = 0
                Kontrahent.PodatekVAT = 0
            Else
                Kontrahent.Finalny = 1
                Kontrahent.PodatekVAT = 0
            End If
            Kontrahent.Ceny = 5
            Kontrahent.Algorytm = 1

            ' The value "BRAK" skips the assignment. Any other value is used as the OpiekunID,
            ' together with OpiekunTyp 8.
            If JK_Rejestry.Rejestr_Odczytaj("Domyślny ID opiekuna <BRAK - pomijaj>", False).ToString.Trim.ToUpper <> "BRAK" Then
                Kontrahent.OpiekunID = JK_Rejestry.Rejestr_Odczytaj("Domyślny ID opiekuna <BRAK - pomijaj>", False)
                Kontrahent.OpiekunTyp = 8
            End If

            Kontrahent.Nazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
            Kontrahent.Nazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))

            Kontrahent.Adres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
            Kontrahent.Adres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
            Kontrahent.Adres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
            Kontrahent.Adres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
            ' This value is replaced at the end of the block by the OSS ISO code, even when that
            ' code is empty.
            Kontrahent.NumerNIP.NIPKraj = JK_Oddaj_Kraj_UE_ISO(Kontrahent.Adres.Kraj)

            Kontrahent.Telefon = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("phone"))
            Kontrahent.Email = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))

            ' The OSS code depends on the tax ID and the country just set, so both must be
            ' assigned before this call.
            _Kraj_OSS_ISO = JK_OSS_oddaj_Kraj_ISO(Kontrahent.NipE, Kontrahent.Adres.Kraj)
            ' Poland is recognised only as "POLSKA" or "PL", trimmed and in any case. A foreign
            ' customer with a tax ID gets 3 when the OSS code is non-empty and 6 when it is empty.
            ' A foreign customer without a tax ID but with an OSS code gets 10.
            If Kontrahent.Adres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso Kontrahent.Adres.Kraj.Trim.ToUpper <> "PL" AndAlso Kontrahent.NipE.Trim <> "" AndAlso _Kraj_OSS_ISO <> "" Then
                Kontrahent.Export = 3
            ElseIf Kontrahent.Adres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso Kontrahent.Adres.Kraj.Trim.ToUpper <> "PL" AndAlso Kontrahent.NipE.Trim <> "" AndAlso _Kraj_OSS_ISO = "" Then
                Kontrahent.Export = 6
            ElseIf Kontrahent.Adres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso Kontrahent.Adres.Kraj.Trim.ToUpper <> "PL" AndAlso Kontrahent.NipE.Trim = "" AndAlso _Kraj_OSS_ISO <> "" Then
                Kontrahent.Export = 10
            ElseIf Kontrahent.Adres.Kraj.Trim.ToUpper = "POLSKA" OrElse Kontrahent.Adres.Kraj.Trim.ToUpper = "PL" Then
                ' A foreign customer with neither a tax ID nor an OSS code matches no branch, so
                ' Export keeps the value given by addnew.
                Kontrahent.Export = 0
            End If
            Kontrahent.NumerNIP.NIPKraj = _Kraj_OSS_ISO
            Kontrahent.KrajISO = _Kraj_OSS_ISO

            ' Save commits the new customer so that it gets the ID used for the reload below.
            oConn.Save()

            ' Reloads the customer by the ID assigned on Save, so Save must come first. It is read
            ' in the document's session: an object of another session cannot be given to it.
            dokumentHA.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item(" Knt_KntID = " & Kontrahent.ID)

        End Try

        ' With "TAK", the document keeps the addresses it has from the customer assigned above,
        ' and only the invoice flag and its attribute are set.
        If JK_Rejestry.Rejestr_Odczytaj("Pobieraj tylko adres odbiorcy założonego kontrahenta <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
            ' The order value is compared with the string "1", so any other value, including an
            ' empty one, is treated as no invoice.
            If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" Then
                dokumentHA.PodatekVat = 1
                dokumentHA.Finalny = 0
                ' The attribute code comes from the registry, and whatever
                ' JK_OPT_Dodaj_Atrybut_Dokumentu returns is added to the status form.
                Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(dokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Tak", False), False, "", False, False)
            Else
                Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(dokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Nie", False), False, "", False, False)
            End If

        Else
            If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" Then
                ' When an invoice is wanted, the buyer fields come from the invoice_* fields and
                ' the recipient fields from the delivery_* fields.
                dokumentHA.PodNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_fullname"))
                dokumentHA.PodNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_company"))
                dokumentHA.PodNipE = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_nip"))
                dokumentHA.PodAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_address"))
                dokumentHA.PodAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_city"))
                dokumentHA.PodAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_postcode"))
                dokumentHA.PodAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_country"))
                ' The tax ID country is filled only while it is blank, so a value the document
                ' already has is kept.
                If dokumentHA.PodNipKraj.Trim = "" Then dokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_country")))

                dokumentHA.OdbNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                dokumentHA.OdbNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))
                dokumentHA.OdbAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
                dokumentHA.OdbAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                dokumentHA.OdbAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                dokumentHA.OdbAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                If dokumentHA.OdbNipKraj.Trim = "" Then dokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))
                ' The phone and e-mail go only to the recipient; the buyer receives neither.
                dokumentHA.OdbTelefon = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("phone"))
                dokumentHA.OdbEmail = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))

                dokumentHA.PodatekVat = 1
                dokumentHA.Finalny = 0
                Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(dokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Tak", False), False, "", False, False)
            Else
                ' Without an invoice, the buyer and the recipient both get the delivery address.
                ' PodatekVat and Finalny are left as they were.
                dokumentHA.PodNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                dokumentHA.PodNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))
                dokumentHA.PodAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
                dokumentHA.PodAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                dokumentHA.PodAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                dokumentHA.PodAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                If dokumentHA.PodNipKraj.Trim = "" Then dokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))

                dokumentHA.OdbNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                dokumentHA.OdbNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))
                dokumentHA.OdbAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
                dokumentHA.OdbAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                dokumentHA.OdbAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                dokumentHA.OdbAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                If dokumentHA.OdbNipKraj.Trim = "" Then dokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))
                dokumentHA.OdbTelefon = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("phone"))
                dokumentHA.OdbEmail = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))

                Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(dokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Nie", False), False, "", False, False)
            End If
        End If

        ' Returns the same document object that was passed in, now with the customer, addresses
        ' and attribute set.
        Return dokumentHA
    End Function


End Module
