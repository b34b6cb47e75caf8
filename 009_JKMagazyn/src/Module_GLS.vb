' Builds a GLS courier import text file for the current document when its delivery method starts
' with "Przesyłka kurierska" and an export folder is set. JK_InPost in the other module calls it
' when the document is not a parcel-locker shipment. The delivery method comes from a document
' attribute or from the recipient address extra field, depending on _Czytaj_z_atrybutow_Allegro.
' One query returns the header, the payment form name and a computed total weight. Key=value lines
' are then assembled and written in one of three encodings chosen by module flags.
Imports JK_Bibliotekax_4

Module Module_GLS
    Public Sub JK_Plik_GLS()
        Dim Si As Integer = 1
        Dim SposobDostawy As Object
        Dim Zawartosc As String
        Dim Sciezka_Pliku_GLS As String

        If _Czytaj_z_atrybutow_Allegro = True Then
            Dim Doc As CDNHlmn.DokumentHaMag = GenerujDokumenty.InPost_Dokument_RO
            ' The attribute is looked up by a code filter, and single quotes are doubled so a code
            ' containing an apostrophe cannot break the filter string.
            Dim Atr As CDNTwrb1.DokAtrybut = Doc.Atrybuty("DAt_Kod = '" & Replace(_Kod_atrybutu_z_informacja_o_sposobie_dostawy, "'", "''") & "'")

            SposobDostawy = Atr.Wartosc
        Else
            SposobDostawy = GenerujDokumenty.InPost_Dokument_RO.PodAdres.Dodatkowe
        End If

        ' This is a prefix test, so "Przesyłka kurierska pobranie" also matches, while any other
        ' method skips the file entirely.
        If Mid(SposobDostawy, 1, Len("Przesyłka kurierska")) = "Przesyłka kurierska" Then
            If _Sciezka_do_folderu_eksportu_plikow_GLS.Trim <> "" Then
                Form_Status_Dodaj_Opis("Przygotowuję plik dla GLS...", False)
                Try

                    ' This correlated subquery multiplies each item's unit weight by its quantity
                    ' and sums per document; HAVING ties it to the outer row's Trn_TrnID. For
                    ' example, 2 x 1.5 kg plus 1 x 3 kg gives Waga 6. A document with no items
                    ' gives NULL.
                    Dim selectCmd As String = "(SELECT top(1) SUM(ISNULL(CDN.Towary.Twr_WagaKG, 0) * ISNULL(CDN.TraElem.TrE_IloscJM, 0)) AS Waga"

                    'wszystkie towary w dokumencie zostaną pomnożone przez ich wagi a następnie zsumowane 
                    selectCmd += " FROM         CDN.Towary INNER JOIN CDN.TraElem ON CDN.Towary.Twr_TwrId = CDN.TraElem.TrE_TwrId"

                    'i linia ta grupuje wartości specyficznie 
                    selectCmd += " GROUP BY CDN.TraElem.TrE_TrNId HAVING      (CDN.TraElem.TrE_TrNId = Trn_TrnID) ) as Waga "


                    ' Selects the weight column, every TraNag column and the payment form name,
                    ' filtered to the document ID held in _pom_DokumentID.
                    Dim DT As DataTable = Tabela_Select(selectCmd + " , CDN.TraNag.*, CDN.FormyPlatnosci.FPl_Nazwa",
                        "CDN.TraNag INNER JOIN  CDN.FormyPlatnosci ON CDN.TraNag.TrN_FPlId = CDN.FormyPlatnosci.FPl_FPlId AND CDN.TraNag.TrN_FPlId = CDN.FormyPlatnosci.FPl_FPlId AND  CDN.TraNag.TrN_FPlId = CDN.FormyPlatnosci.FPl_FPlId",
                         "TrN_TrNID=" & _pom_DokumentID, "", False, 0)

                    ' With no matching row nothing is written, yet the success message below is
                    ' still shown.
                    If DT.Rows.Count > 0 Then


                        Zawartosc = ""
                        Zawartosc = "[1]" & vbNewLine
                        ' The three name parts are joined with spaces and trimmed, so empty
                        ' trailing parts leave no stray spaces at the ends.
                        Zawartosc = Zawartosc & "giNazwa=" & (DT.Rows(0).Item("TrN_OdbNazwa1").ToString.Trim & " " & DT.Rows(0).Item("TrN_OdbNazwa2").ToString.Trim & " " & DT.Rows(0).Item("TrN_OdbNazwa3").ToString.Trim).Trim & vbNewLine
                        ' The column read here comes from the _Pole_TraNag_z_giKontakt setting, so
                        ' it must name a TraNag column or the catch below is never reached and the
                        ' exception propagates.
                        Zawartosc = Zawartosc & "giKontakt=" & DT.Rows(0).Item(_Pole_TraNag_z_giKontakt).ToString.Trim & vbNewLine
                        Zawartosc = Zawartosc & "giTelefon=" & DT.Rows(0).Item("TrN_OdbTelefon").ToString.Trim & vbNewLine
                        ' For street "Długa", house "5" and local "3" this gives "Długa 5 / 3".
                        ' With no local number it gives "Długa 5" after the outer Trim.
                        Zawartosc = Zawartosc & "giAdres=" & (DT.Rows(0).Item("TrN_OdbUlica").ToString.Trim & " " & DT.Rows(0).Item("TrN_OdbNrDomu").ToString.Trim & IIf(DT.Rows(0).Item("TrN_OdbNrLokalu").ToString.Trim <> "", " / ", " ") & DT.Rows(0).Item("TrN_OdbNrLokalu").ToString.Trim).Trim & vbNewLine
                        Zawartosc = Zawartosc & "giKod =" & DT.Rows(0).Item("TrN_OdbKodPocztowy").ToString.Trim & vbNewLine
                        Zawartosc = Zawartosc & "giMiasto =" & DT.Rows(0).Item("TrN_OdbMiasto").ToString.Trim & vbNewLine
                        ' An empty country code defaults to PL.
                        Zawartosc = Zawartosc & "giKraj =" & IIf(DT.Rows(0).Item("TrN_KodKraju").ToString.Trim <> "", DT.Rows(0).Item("TrN_KodKraju").ToString.Trim, "PL") & vbNewLine
                        Zawartosc = Zawartosc & "giReferencje=" & "Zam: " & DT.Rows(0).Item(_Pole_TraNag_z_NrRef).ToString.Trim & vbNewLine

                        If _Stala_ilosc_Paczek_GLS = True Then
                            Try

                                ' This rounds up. A weight of 25 with a parcel weight of 10 gives
                                ' 2.5, so 3 parcels.
                                Dim Ilosc As Integer = CInt(Math.Ceiling(CDbl(DT.Rows(0).Item("Waga")) / CInt(_Waga_paczki_kg)))

                                ' Lists the document's items whose product type is 1, used only to
                                ' decide whether to ask the user.
                                Dim DT_Pozycje_Towarowe As DataTable = Tabela_Select("CDN.TraElem.TrE_TrEID", "CDN.TraElem INNER JOIN CDN.Towary ON CDN.TraElem.TrE_TwrId = CDN.Towary.Twr_TwrId", "(CDN.Towary.Twr_Typ = 1) AND (CDN.TraElem.TrE_TrNId = " & _pom_DokumentID & ")", "", False, 0)

                                ' The dialog opens only when the total weight exceeds one parcel
                                ' or there are two or more such items. It shares
                                ' JK_Magazyn._pom_ilosc_paczek, so the computed count is the
                                ' starting value and whatever is left there afterwards is used.
                                ' For example, 8 kg with a 10 kg parcel and one item gives 1
                                ' without asking.
                                If DT.Rows(0).Item("Waga") > CInt(_Waga_paczki_kg) Or DT_Pozycje_Towarowe.Rows.Count > 1 Then

                                    JK_Magazyn._pom_ilosc_paczek = Ilosc
                                    Ilosc_Paczek.ShowDialog()
                                    Ilosc = JK_Magazyn._pom_ilosc_paczek

                                End If
                                Zawartosc = Zawartosc & "giLiczbaPaczek = " & Ilosc & vbNewLine


                            Catch ex As Exception

                                ' Any failure falls back to one parcel. This covers a NULL weight,
                                ' which makes CDbl throw, and a parcel weight of 0, where the
                                ' division gives infinity and CInt overflows.
                                Zawartosc = Zawartosc & "giLiczbaPaczek = 1" & vbNewLine


                            End Try


                        Else
                            Zawartosc = Zawartosc & "giLiczbaPaczek = 1" & vbNewLine

                        End If


                        If _Czytaj_z_atrybutow_Allegro = True Then

                            Dim Doc As CDNHlmn.DokumentHaMag = GenerujDokumenty.InPost_Dokument_RO
                            Dim Atr As CDNTwrb1.DokAtrybut = Doc.Atrybuty("DAt_Kod = '" & Replace(_Kod_atrybutu_z_informacja_czy_forma_platnosci_to_gotowka, "'", "''") & "'")

                            ' Any value other than GOTÓWKA, compared case-insensitively, adds a
                            ' cash-on-delivery amount.
                            If Atr.Wartosc.ToString.ToUpper.Trim <> "GOTÓWKA" Then
                                ' The decimal comma becomes a dot, so 123,45 is written as 123.45.
                                ' As the last entry it gets no line break.
                                Zawartosc = Zawartosc & "giCODKwota =" & Replace(DT.Rows(0).Item("TrN_RazemBruttoWal"), ",", ".")
                            End If

                        Else
                            ' Only the name is upper-cased, so the setting must be stored in upper
                            ' case to match.
                            If _Nazwa_formy_platnosci_za_pobraniem = DT.Rows(0).Item("FPl_Nazwa").ToString.ToUpper Then
                                Zawartosc = Zawartosc & "giCODKwota =" & Replace(DT.Rows(0).Item("TrN_RazemBruttoWal"), ",", ".")
                            End If


                        End If


                        ' The reference field is preferred and the full document number is the
                        ' fallback. Slashes become underscores, so FS/12/A is saved as
                        ' FS_12_A.txt.
                        Sciezka_Pliku_GLS = _Sciezka_do_folderu_eksportu_plikow_GLS & IIf(InStrRev(_Sciezka_do_folderu_eksportu_plikow_GLS, "\") = 1, "", "\") & IIf(DT.Rows(0).Item(_Pole_TraNag_z_NrRef).ToString.Trim <> "", DT.Rows(0).Item(_Pole_TraNag_z_NrRef).ToString.Trim, DT.Rows(0).Item("Trn_NumerPelny").ToString.Trim).ToString.Replace("/", "_") & ".txt"

                        If _UTF_8_Base64 = True Then
                            ' The whole content is Base64-encoded from its UTF-8 bytes, so the
                            ' file holds one ASCII line.
                            Dim sw1 As New IO.StreamWriter(Sciezka_Pliku_GLS) 'UTF-8 w base64

                            Dim b1() As Byte = System.Text.Encoding.UTF8.GetBytes(Zawartosc)
                            Dim base64_1 As String = Convert.ToBase64String(b1)
                            sw1.Write(base64_1)
                            sw1.Close()

                        ElseIf _Windows_1250 = True Then
                            Dim Win1250_encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Windows-1250") 'EKSPORT Comarch w windows-1250
                            ' False means overwrite, so re-exporting the same document replaces
                            ' the earlier file.
                            Dim sw2 As New IO.StreamWriter(Sciezka_Pliku_GLS, False, Win1250_encoding)

                            sw2.Write(Zawartosc)
                            sw2.Flush()
                            sw2.Close()

                        Else
                            Dim objStream As IO.FileStream
                            ' File.Create truncates an existing file of the same name.
                            objStream = IO.File.Create(Sciezka_Pliku_GLS)
                            Dim data() As Byte
                            data = New System.Text.UTF8Encoding(IIf(_UTF_8_z_BOM = True, True, False)).GetBytes(Zawartosc)

                            objStream.Write(data, 0, data.Length)
                            objStream.Close()

                        End If


                    End If

                    Form_Status_Dodaj_Opis("Przygotowano plik dla GLS.", False)

                Catch ex As IO.IOException
                    Form_Status_Dodaj_Opis("#CBłąd przygotowania pliku dla GLS, " & ex.Message, False)

                End Try
            End If


        End If

    End Sub


End Module
