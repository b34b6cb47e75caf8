' Imports orders from Baselinker as RO documents into the Optima trade module and converts Optima
' trade documents into receipts, invoices or WZ issues. Button_RO_Click reads its settings from
' the registry helper and logs in to Optima. It then fetches orders once per configured status and
' splits the flat decoded JSON into one field/value set per order, which zapisz_RO saves.
' Przeksztalc_do_HA runs the conversion in its own sessions and can chain a second pass that turns
' the new receipt or invoice into a WZ.
Imports JK_Bibliotekax_4
Imports JK_BaselinkerAPI
Imports JK_Bibliotekax_4.JK_Module_Optima
Imports CDNBase
Imports ADODB


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta


#Region "Przekształcanie dokumentu do HA"

    ''' <summary>
    ''' Converts one document through the SerwisHaMag aggregation service and saves the result.
    ''' Because both parameters are ByRef, the caller's variables end up pointing at the document
    ''' reloaded in the last session this method opened. If the chained WZ pass runs, that is the
    ''' converted document.
    ''' </summary>
    Private Sub Przeksztalc_do_HA(ByRef dokumentHA As CDNHlmn.DokumentHaMag, ByRef dokumentyHA As CDNHlmn.DokumentyHaMag, ByVal przeksztalc_do As Przeksztalc_do_HA_Enum)
        Try
            Dim _dokumentHA_ID As Integer = dokumentHA.ID
            ' Only Paragon is labelled PA; every other target, the WZ pass included, is labelled
            ' FA in these status messages.
            Form_Status_Dodaj_Opis("             Generuję dokument " & IIf(przeksztalc_do = Przeksztalc_do_HA_Enum.Paragon, "PA", "FA") & " dla dokumentu: " & dokumentHA.NumerPelny & " ...")
            Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny,
                                       "             Generuję dokument " & IIf(przeksztalc_do = Przeksztalc_do_HA_Enum.Paragon, "PA", "FA") & " dla dokumentu: " & dokumentHA.NumerPelny & " ...",
                                       JK_TreeView._TN_Poziom.Current_Node, -1, JK_Funkcje_Graficzne._TN_Image.Zapisz)


            ' A fresh session is opened and the document is looked up again by its saved ID, so
            ' every later change and Save belong to this session rather than to the one the caller
            ' loaded it in.
            Sesja = OPT_Login.CreateSession


            dokumentyHA = Sesja.CreateObject("CDN.DokumentyHaMag")
            dokumentHA = dokumentyHA(" Trn_TrnID = " & _dokumentHA_ID & " ")

            If dokumentHA.Bufor = 0 Then
                dokumentHA.Bufor = 0
                Sesja.Save()
            End If

            Dim OPT_rs As ADODB.Recordset = New ADODB.Recordset

            Dim SerwisHM As CDNHlmn.SerwisHaMagClass = Sesja.CreateObject("CDN.SerwisHaMag")
            ' The one-row recordset exposes only the source ID for the aggregation call; 3, 4 and
            ' 1 are the ADODB static cursor, batch optimistic lock and text command options.
            OPT_rs.Open("select ID= " & _dokumentHA_ID, Sesja.Connection, 3, 4, 1)

            Dim _ilosc, _wynik As Integer
            Dim _dokumentHA_ID_docelowe As Integer
            ' _ilosc, _wynik and _dokumentHA_ID_docelowe are filled by the call; a target ID of 0
            ' is treated below as no document created.
            SerwisHM.AgregujDokumenty2(308, OPT_rs, 0, przeksztalc_do, _ilosc, _wynik, _dokumentHA_ID_docelowe)

            Form_Status_Dodaj_Opis("             Zapisuję dokument " & IIf(przeksztalc_do = Przeksztalc_do_HA_Enum.Paragon, "PA", "FA") & "...")
            Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny,
                                       "             Zapisuję dokument " & IIf(przeksztalc_do = Przeksztalc_do_HA_Enum.Paragon, "PA", "FA") & "...",
                                       JK_TreeView._TN_Poziom.Current_Node, -1, JK_Funkcje_Graficzne._TN_Image.Zapisz)

            Sesja.Save()

            Form_Status_Dodaj_Opis("#Z             Zapisano dokument " & IIf(przeksztalc_do = Przeksztalc_do_HA_Enum.Paragon, "PA", "FA") & ".")



            ' The chain runs only for a non-WZ target that produced a document and only when the
            ' checkbox is ticked. The recursive call passes WZ, so it never chains again.
            If przeksztalc_do <> Przeksztalc_do_HA_Enum.WZ And _
                _dokumentHA_ID_docelowe <> 0 And _
                CheckBox_RO_do_WZ.Checked Then
                Sesja = OPT_Login.CreateSession


                dokumentyHA = Sesja.CreateObject("CDN.DokumentyHaMag")
                ' The new document is loaded by the target ID in another fresh session before
                ' being converted to WZ.
                dokumentHA = dokumentyHA(" Trn_TrnID = " & _dokumentHA_ID_docelowe & " ")
                Przeksztalc_do_HA(dokumentHA, dokumentyHA, Przeksztalc_do_HA_Enum.WZ)
            End If

        Catch ex As Exception
            oo()
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd generowania dokumentu!", ex)
        End Try
    End Sub

#End Region


#Region "Tworzenie formularza - inicjowanie zmiennych"

    ''' <summary>
    ''' Imports orders as RO documents: settings are read first, then Optima is logged in, then
    ''' orders are fetched and saved per status. The form is disabled for the whole run and the
    ''' timer is re-armed at the end even if login fails.
    ''' </summary>
    Private Sub Button_RO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RO.Click
        ' Stops the auto-import timer so it cannot tick while this run is in progress.
        Timer_Odswiez_RO.Enabled = False


        JK_Bibliotekax_4.JK_Powiedz(True)
        Me.Enabled = False

        Form_Status_Dodaj_Opis("Rozpoczynam import dokumentów...")
        Form_Status_Dodaj_Opis("Pobieram dokumenty z Baselinkera...")

        ' The RO row of this table holds the last imported order ID used for incremental fetching.
        Dim pom_DataTable As Data.DataTable = JK_Bibliotekax_4.Tabela_Select("*", "JK_Baselinker2OPT2", "JK_Baselinker2OPT2_Dokument = 'RO'", "")


        Dim _Z_daty As Long = JK_Bibliotekax_4.JK_DateTime_to_UnixTimestamp(CDate(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Importuj dokumenty od daty (yyyy-mm-dd)").ToString.Trim()))
        Dim _Pobieraj_Niepotwierdzone As Boolean = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Pobieraj także niepotwierdzone zamówienia <Tak/Nie>").ToString.Trim.ToUpper = "TAK", True, False)
        ' The setting is a ^-separated list of Baselinker payment forms that zapisz_RO can read
        ' from pom_FPL.
        pom_FPL.AddRange(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Formy płatności Baslinkera w RO jako gotówka").ToString.Split("^"))

        Dim _Ostatnie_ID As String = Nothing
        Dim _ID_Status_Do_Pobrania As Object() = {Nothing}
        If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)").ToString.Trim.ToUpper = "BRAK" Then
            If pom_DataTable.Rows.Count > 0 Then
                ' Incremental mode starts after the stored ID, e.g. LastID 1200 fetches from 1201;
                ' with no RO row _Ostatnie_ID stays Nothing.
                _Ostatnie_ID = pom_DataTable.Rows(0)("JK_Baselinker2OPT2_LastID") + 1
            End If
        Else
            _ID_Status_Do_Pobrania = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)").ToString.Trim().Split(",")
        End If

        Dim _ID_Statusu_rvat As Object = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Zmieniaj status pobranych RO na ID statusu (BRAK - pomijaj zmianę)")


        If JK_CDN_Logowanie_OPT("KB;HA", Nothing, OPT_Application, OPT_Login, False, Nothing, False) Then
            ' Any value other than NIE, including an empty one, sends RO to the buffer (1).
            _RO_do_bufora = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("RO do bufora <Tak/Nie>").ToString.Trim.ToUpper = "NIE", 0, 1)
            _Zawsze_zakładaj_kontrahenta = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Zawsze zakładaj kontrahenta <Tak/Nie>").ToString.Trim.ToUpper = "TAK", True, False)
            _Z_oryginalnym_Numerem = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Czy importować dokumenty z ORYGINALNYM numerem").ToString.Trim.ToUpper = "TAK", True, False)

            _dokumentHA_Rodzaj = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Rodzaj Dokumentu").ToString.Trim
            _dokumentHA_TypDokumentu = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Typ Dokumentu").ToString.Trim
            _dokumentHA_Symbol_dokumentu = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Symbol dokumentu RO").ToString.Trim.ToUpper


            ' With BRAK the list holds one Nothing, so the orders are fetched once without a status
            ' filter; otherwise once per status ID.
            For Each _ID_Statusu_BL As Object In _ID_Status_Do_Pobrania
                Dim pom_Dokumenty As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrders(Nothing, _Z_daty, _Ostatnie_ID, _Pobieraj_Niepotwierdzone, _ID_Statusu_BL, Nothing)
                If Czy_w_statusie_pokazywac_informacje_techniczne Then
                    JK_Bibliotekax_4.LOG_Zapisz_do_LOGu("Dane pobrane z BL: " & pom_Dokumenty)
                End If


                ' Only a response that begins with the SUCCESS status prefix is parsed; anything
                ' else goes to the error branch.
                If Mid(pom_Dokumenty, 1, Len("{""status"":""SUCCESS""")) = "{""status"":""SUCCESS""" Then
                    Form_Status_Dodaj_Opis("Pobrano dokumenty z Baselinkera (ID statusu: " & _ID_Statusu_BL & ").")

                    Dim pom_Status_Old As String = TSL_Status.Text
                    Me.Refresh()
                    TSL_Status.Text = "Importowanie RO ..."
                    Try
                        ' Keeps the text from "orders":[ through the last ], then wraps it in
                        ' braces so it decodes as an object. If the marker is missing, Mid gets
                        ' start 0 and throws, which the Catch reports.
                        Dim _BL_Document As String = Mid(pom_Dokumenty, InStr(pom_Dokumenty, """orders"":[", CompareMethod.Binary))
                        Dim _Document_json As String = Mid(_BL_Document, 1, InStrRev(_BL_Document, "]", -1, CompareMethod.Binary))
                        Dim Dane_JSON As Object = JK_BaselinkerAPI.dekoduj_dane("{" & _Document_json & "}")

                        Dim pom_field As New ArrayList
                        Dim pom_value As New ArrayList
                        Dim pom_positions As New ArrayList

                        Dim pom_sa_pozycje As Boolean = False
                        Dim pom_i As Integer = 0


                        ' Each decoded entry is (kind, path, value). Kind 2 entries are order
                        ' fields and kind 4 entries are product fields, and all products of one
                        ' order go into one flat list of name/value pairs.
                        For Each jsonObject As Object In Dane_JSON
                            If jsonObject(0) = 2 Then
                                ' An order is flushed when the first order field of the next order
                                ' arrives after product entries were seen. Fields of an order with
                                ' no products are not flushed on their own.
                                If pom_sa_pozycje Then
                                    pom_field.Add("pozycje")
                                    pom_value.Add(pom_positions)
                                    ' Exit For here leaves only the entry loop. pom_sa_pozycje is
                                    ' still True, so the block after the loop checks again and its
                                    ' Exit For leaves the status loop.
                                    If JK_Bibliotekax_4.JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then
                                        Exit For
                                    End If
                                    zapisz_RO(pom_field, pom_value, _ID_Statusu_rvat)
                                    pom_i = pom_i + 1
                                    pom_sa_pozycje = False
                                    pom_field = New ArrayList
                                    pom_value = New ArrayList
                                    pom_positions = New ArrayList
                                End If
                                pom_field.Add(jsonObject(1).ToString.Replace("orders__", ""))
                                pom_value.Add(jsonObject(2))
                            End If
                            If jsonObject(0) = 4 Then
                                pom_sa_pozycje = True
                                pom_positions.Add(New Object() {jsonObject(1).ToString.Replace("orders__products__", ""), jsonObject(2)})
                            End If
                            ' Memory is reduced after every 11 saved orders: the 11th save makes
                            ' pom_i 11, which passes the test and resets it to 0.
                            If pom_i > 10 Then
                                JK_Bibliotekax_4.JK_Reduktor_Pamieci.JK_Redukuj_Pamiec()
                                pom_i = 0
                            End If
                        Next

                        ' The last order has no following order field to trigger its flush, so it
                        ' is saved here.
                        If pom_sa_pozycje Then
                            pom_field.Add("pozycje")
                            pom_value.Add(pom_positions)
                            If JK_Bibliotekax_4.JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then
                                Exit For
                            End If
                            zapisz_RO(pom_field, pom_value, _ID_Statusu_rvat)

                        End If
                        JK_Bibliotekax_4.JK_Reduktor_Pamieci.JK_Redukuj_Pamiec()



                    Catch ex As Exception
                        JK_Bibliotekax_4.JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd!: ", ex)
                    End Try
                    TSL_Status.Text = "Zakończono importowanie RO (ID statusu: " & _ID_Statusu_BL & ")."
                Else
                    ' For a failed response, the message shown is the value of the second decoded
                    ' entry.
                    JK_Bibliotekax_4.JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd pobierania RO => " & JK_BaselinkerAPI.dekoduj_dane(pom_Dokumenty)(1)(2))
                End If
            Next
            ' Logs out once, after all statuses have been processed or the limit check ended the
            ' loop.
            Wylogowanie(Nothing, False)
        End If

        Me.Enabled = True
        JK_Bibliotekax_4.JK_Powiedz(False)
        ' The interval setting is in minutes and is stored in seconds, e.g. 5 becomes 300.
        _Czas_Sek_Do = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Importuj RO automatycznie co ilość minut").ToString.Trim * 60
        Timer_Odswiez_RO.Enabled = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>").ToString.Trim.ToUpper = "TAK", True, False)

    End Sub


#End Region


    ''' <summary>
    ''' Runs the FS import to rVAT between the JK_Powiedz(True) and JK_Powiedz(False) calls; unlike
    ''' the RO import, it leaves the form enabled and the timer untouched.
    ''' </summary>
    Private Sub Button_FS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FS.Click


        JK_Bibliotekax_4.JK_Powiedz(True)
        Importuj_Zapisz_FA_do_rVAT()
        JK_Bibliotekax_4.JK_Powiedz(False)

    End Sub

End Class
