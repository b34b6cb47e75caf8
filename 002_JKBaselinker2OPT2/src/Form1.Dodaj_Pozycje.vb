' Adds item lines and an optional delivery line to the document held in dokumentHA within the CDN
' session. Dodaj_Pozycje turns parsed order sections into item lines, and Dodaj_Dostawe adds a
' delivery-service line. Both add elements through dokumentHA.Elementy.AddNew and return the
' newest one through pom_elem, logging each step to the status list and status tree. Products are
' found with filter strings on a CDN.Towary collection, and when matching fails the user may be
' asked for a code in a JK_Form_Wprowadz dialog. Dodaj_Pozycje reports unresolved items through
' czy_zapisac_sesje, while Dodaj_Dostawe falls back to Domyslny_KodDostawy.
Imports JK_Bibliotekax_4
Imports ADODB
Imports CDNBase
Imports CDNHlmn
Imports CDNTwrb1
Imports CDNHeal




Partial Public Class Form1
    Inherits Form_Pusta

    ''' <summary>
    ''' Pola_Zamowienia and Wartosci_Zamowienia are parallel lists: Pola_Zamowienia(i) names a
    ''' section and Wartosci_Zamowienia(i) holds its key/value pairs. Any unresolved item sets
    ''' czy_zapisac_sesje to False, so the caller can avoid saving a partial document.
    ''' </summary>
    Private Sub Dodaj_Pozycje(ByRef Pola_Zamowienia As ArrayList, ByRef Wartosci_Zamowienia As ArrayList,
                              ByRef czy_zapisac_sesje As Boolean,
                              ByRef pom_elem As ElementHaMagClass,
                              ByRef dokumentHA As DokumentHaMag,
                              ByRef dokumentyHA As DokumentyHaMag)
        Form_Status_Dodaj_Opis("             Dodaję pozycje dokumentu...", False, "", False, False)

        Dim TwrB As CDNTwrb1.Towary
        ' One Towary collection serves every item lookup below; it is indexed with text such as
        ' Field = 'value', and the nested Try blocks treat an exception from that indexer as "not
        ' found".
        TwrB = Sesja.CreateObject("CDN.Towary")
        For i As Integer = 0 To Pola_Zamowienia.Count - 1
            ' Only sections named exactly "pozycje" hold order items; every other section is
            ' skipped.
            If Pola_Zamowienia(i) = "pozycje" Then

                ' These are the key names of the fields read from each item's pairs; the key for
                ' the product code comes from Odszukiwanie_BL instead.
                Dim price_brutto As String = "price_brutto"
                Dim quantity As String = "quantity"
                Dim name As String = "name"

                Dim kod_towaru_BL As String = ""

                Dim ilosc As String = ""
                Dim cena As String = ""
                Dim nazwa As String = ""

                Dim Lista_pozycje As New ArrayList
                Dim Ile_wiazan As Integer = 0

                ' Pairs are read in order, and a quantity pair closes a record using the latest
                ' code, price and name seen. Values are not reset between items, so code=A,
                ' price_brutto=10.5, name=X, quantity=2, code=B, quantity=1 gives {A,10.5,2,X} and
                ' {B,10.5,1,X}.
                For Each pozycja As Object In Wartosci_Zamowienia(i)
                    If pozycja(0).ToString = Odszukiwanie_BL Then
                        ' Occurrences of the code key are counted here; document lines are added
                        ' for each recorded item.
                        Ile_wiazan += 1
                        kod_towaru_BL = pozycja(1)
                    End If

                    If pozycja(0).ToString = price_brutto Then
                        cena = pozycja(1)
                    End If
                    If pozycja(0).ToString = name Then
                        nazwa = pozycja(1)
                    End If
                    If pozycja(0).ToString = quantity Then
                        ilosc = pozycja(1)

                        ' Each record is a four-slot array: 0 code, 1 price, 2 quantity, 3 name,
                        ' and the loop below reads it by these positions.
                        Lista_pozycje.Add({kod_towaru_BL, cena, ilosc, nazwa})

                    End If

                Next

                For kl As Integer = 0 To Lista_pozycje.Count - 1

                    ' The element is created before the product lookup, so it already exists in
                    ' dokumentHA when a lookup fails and the flag is cleared.
                    pom_elem = CType(dokumentHA.Elementy.AddNew, ElementHaMagClass)
                    Try

                        Dim Towar_A As CDNTwrb1.Towar = New CDNTwrb1.TowarClass
                        Try
                            ' The first attempt matches the code against the field named by
                            ' Odszukiwanie_OPT, with single quotes doubled so a code like A'B
                            ' stays inside the quoted literal. Any exception in this block,
                            ' including a failed price conversion, leads to the second search.
                            Towar_A = CType(TwrB(Odszukiwanie_OPT & " = '" & Lista_pozycje(kl)(0).ToString.Replace("'", "''") & "'"), CDNTwrb1.Towar)
                            ' A status line gets the "#P" prefix only when the code is blank, the
                            ' same prefix the error lines below use.
                            Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          dodaję towar (" & Odszukiwanie_BL & "): " & Lista_pozycje(kl)(0).ToString & " ilość: " & Lista_pozycje(kl)(2) & " cena: " & Lista_pozycje(kl)(1), False, "", False, False)

                            pom_elem.TowarKod = Towar_A.Kod
                            Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          odszukany kod towaru: " & Towar_A.Kod, False, "", False, False)

                            ' Decimal points become commas before conversion, so "12.50" becomes
                            ' "12,50", which reads as 12.5 under a culture whose decimal separator
                            ' is a comma.
                            pom_elem.Ilosc = Lista_pozycje(kl)(2).ToString.Replace(".", ",")
                            pom_elem.CenaT = CType(Lista_pozycje(kl)(1).ToString.Replace(".", ","), Double)

                        Catch ex As Exception
                            Try
                                ' The second attempt repeats the same steps against the field
                                ' named by Odszukiwanie_OPT2.
                                Towar_A = CType(TwrB(Odszukiwanie_OPT2 & " = '" & Lista_pozycje(kl)(0).ToString.Replace("'", "''") & "'"), CDNTwrb1.Towar)

                                Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          dodaję towar (" & Odszukiwanie_BL & "): " & Lista_pozycje(kl)(0).ToString & " ilość: " & Lista_pozycje(kl)(2) & " cena: " & Lista_pozycje(kl)(1), False, "", False, False)

                                pom_elem.TowarKod = Towar_A.Kod
                                Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          odszukany kod towaru: " & Towar_A.Kod, False, "", False, False)

                                pom_elem.Ilosc = Lista_pozycje(kl)(2).ToString.Replace(".", ",")
                                pom_elem.CenaT = CType(Lista_pozycje(kl)(1).ToString.Replace(".", ","), Double)

                            Catch ex0 As Exception

                                Form_Status_Dodaj_Opis("#PBłąd!: Nie znalazłem " & Odszukiwanie_BL & ": " & Lista_pozycje(kl)(0).ToString, False, "", False, False)
                                Form_Status_Dodaj_Opis("#PBłąd!: Podaj kod towaru w Optimie dla " & Lista_pozycje(kl)(3).ToString, False, "", False, False)

                                ' Manual entry is offered only when pytac_o_kod is True; otherwise
                                ' the item fails at once.
                                If pytac_o_kod = True Then
                                    Dim Wprowadz As New JK_Form_Wprowadz
                                    Wprowadz.TopMost = True
                                    Wprowadz.Label.Text = "Podaj kod towaru w Optimie" & vbNewLine & "dla " & Lista_pozycje(kl)(3).ToString
                                    Wprowadz.Width = Wprowadz.Label.Width + 50
                                    Wprowadz.Height = Wprowadz.Height + 25
                                    Wprowadz.SS_Gorny.Visible = True
                                    Wprowadz.Refresh()

                                    If Wprowadz.ShowDialog = Windows.Forms.DialogResult.OK Then


                                        Try
                                            ' The typed code is matched against Twr_KOD directly,
                                            ' not through the configured search fields.
                                            Towar_A = CType(TwrB("Twr_KOD = '" & Wprowadz.TextBox.Text.Replace("'", "''") & "'"), CDNTwrb1.Towar)

                                            Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          dodaję towar : " & Lista_pozycje(kl)(3).ToString & vbNewLine & "                               ilość: " & Lista_pozycje(kl)(2) & " cena: " & Lista_pozycje(kl)(1), False, "", False, False)

                                            pom_elem.TowarKod = Towar_A.Kod
                                            Form_Status_Dodaj_Opis(IIf(Lista_pozycje(kl)(0).ToString.Trim = "", "#P", "") & "                          odszukany kod towaru: " & Towar_A.Kod, False, "", False, False)

                                            pom_elem.Ilosc = Lista_pozycje(kl)(2).ToString.Replace(".", ",")
                                            pom_elem.CenaT = CType(Lista_pozycje(kl)(1).ToString.Replace(".", ","), Double)

                                        Catch ex1 As Exception
                                            Form_Status_Dodaj_Opis("#CBłąd!: Nie znalazłem KOD-u: " & Wprowadz.TextBox.Text, False, "", False, False)
                                            Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Blad, "Błąd!: Nie znalazłem KOD-u: " & Wprowadz.TextBox.Text, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Uwaga, False, _Tlo.Czerwony, JK_TreeView._TN_Poziom.Top_of_current)
                                            czy_zapisac_sesje = False
                                            ' Exit For leaves the loop over Lista_pozycje, so the
                                            ' remaining items of this section are not added; the
                                            ' outer loop over sections keeps running.
                                            Exit For
                                        End Try

                                    Else

                                        ' Cancelling the dialog counts as an unresolved item, the
                                        ' same as a failed lookup.
                                        Form_Status_Dodaj_Opis("#CBłąd!: Nie znalazłem kodu dla towaru: " & Lista_pozycje(kl)(3).ToString, False, "", False, False)
                                        Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Blad, "Błąd!: Nie znalazłem kodu dla towaru: " & Lista_pozycje(kl)(3).ToString, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Uwaga, False, _Tlo.Czerwony, JK_TreeView._TN_Poziom.Top_of_current)
                                        czy_zapisac_sesje = False
                                        Exit For

                                    End If
                                Else

                                    Form_Status_Dodaj_Opis("#CBłąd!: Nie znalazłem kodu dla towaru: " & Lista_pozycje(kl)(3).ToString & " , a nie zezwolono na pytanie o kod w Optimie!", False, "", False, False)
                                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Blad, "Błąd!: Nie znalazłem kodu dla towaru: " & Lista_pozycje(kl)(3).ToString & " , a nie zezwolono na pytanie o kod w Optimie!", JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Uwaga, False, _Tlo.Czerwony, JK_TreeView._TN_Poziom.Top_of_current)
                                    czy_zapisac_sesje = False
                                    Exit For

                                End If

                            End Try
                        End Try

                    Catch ex As Exception
                        ' Errors outside the lookup chain clear the flag, but unlike the branches
                        ' above they let the next item be processed.
                        _Bledy_Obsluga_Komunikatow_Catch("#CBłąd!: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
                        czy_zapisac_sesje = False
                    End Try

                Next

            End If
        Next




    End Sub

    ''' <summary>
    ''' Adds one delivery-service line with quantity 1 and the given price. A price of exactly 0
    ''' adds nothing, and any other value, including a negative one, adds the line.
    ''' </summary>
    Private Sub Dodaj_Dostawe(ByVal _delivery_price As Double, ByVal _delivery_method As String, ByRef pom_elem As ElementHaMagClass, ByRef dokumentHA As DokumentHaMag, ByRef dokumentyHA As DokumentyHaMag)

        Dim delivery_price1 As Double = _delivery_price
        If delivery_price1 <> 0 Then

            ' When Pobierac_KodDostawy is off, the mapping and lookup are skipped and the default
            ' code is used without checking that it exists.
            If Pobierac_KodDostawy = True Then

                pom_elem = CType(dokumentHA.Elementy.AddNew, ElementHaMagClass)
                Try
                    Dim As_kod_dostawy As String = ""
                    Dim Kod_Dostawy_porownanie = _delivery_method.Trim

                    ' dostawa_mapowanie holds {method, code} pairs; the first entry whose method
                    ' equals the trimmed method name wins, and stored keys are compared exactly as
                    ' stored.
                    For Each dostawa_m As Object In dostawa_mapowanie
                        If dostawa_m(0) = Kod_Dostawy_porownanie Then
                            As_kod_dostawy = dostawa_m(1)
                            Exit For
                        End If
                    Next

                    ' A separate Towary collection is created for this check; the line then takes
                    ' Twr.Kod from the product that was found.
                    Dim Twr = CType(Sesja.CreateObject("CDN.Towary").item("Twr_Kod = '" & As_kod_dostawy.Replace("'", "''") & "'"), CDNTwrb1.Towar)

                    Form_Status_Dodaj_Opis("                          dodaję usługę transportu: " & _delivery_method & " cena: " & delivery_price1, False, "", False, False)
                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, "                          dodaję usługę transportu: " & _delivery_method & " cena: " & delivery_price1, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Informacja, False, _Tlo.Szary, JK_TreeView._TN_Poziom.Top_of_Top)
                    pom_elem.TowarKod = Twr.Kod
                Catch ex As Exception
                    Form_Status_Dodaj_Opis("#C                          brak usługi dostawy w Optimie o kodzie: " & _delivery_method, False, "", False, False)
                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Blad, "                          brak usługi dostawy w Optimie o kodzie: " & _delivery_method, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Uwaga, False, _Tlo.Czerwony, JK_TreeView._TN_Poziom.Top_of_Top)


                    ' The Tak button leads to entering a new mapping; any other result uses
                    ' Domyslny_KodDostawy.
                    If JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Informacja, "Uwaga!", "|Brak usługi dostawy w Optimie o kodzie: " & _delivery_method & "||Czy chcesz dodać mapowanie dostawy z Baselinkera do Optimy?",
                        "Tak", _Button_Ikona.ICO_Brak, "Nie - użyj kodu: " & Domyslny_KodDostawy, _Button_Ikona.ICO_Brak,
                        False, -1,
                        DialogResult.OK, -1, "",
                        _Button_Ikona.ICO_Brak,
                        Nothing) = JK_Komunikat_DialogResult_Enum.Tak Then

                        Dim Wprowadz As New JK_Form_Wprowadz
                        Wprowadz.TopMost = True
                        Wprowadz.Label.Text = "Podaj kod dostawy w Optimie" & vbNewLine & "dla " & _delivery_method
                        Wprowadz.Width = Wprowadz.Label.Width + 50
                        Wprowadz.Height = Wprowadz.Height + 25
                        Wprowadz.Refresh()
                        If Wprowadz.ShowDialog = Windows.Forms.DialogResult.OK Then

                            ' The mapping is stored by appending method^code to the registry text,
                            ' after JK_LastChar is applied to the old value with ';'. It is also
                            ' added to dostawa_mapowanie, so later calls in this run match it from
                            ' the list.
                            Rejestr_Zapisz("Mapowanie dostawy Baselinkera do usługi w Optimie", JK_LastChar(Rejestr_Odczytaj("Mapowanie dostawy Baselinkera do usługi w Optimie", False).ToString.Trim, ";") & _delivery_method.Trim & "^" & Wprowadz.TextBox.Text.Trim, False)
                            dostawa_mapowanie.Add({_delivery_method.Trim, Wprowadz.TextBox.Text.Trim})


                            Form_Status_Dodaj_Opis("                          dodaję usługę transportu: " & _delivery_method & " cena: " & delivery_price1, False, "", False, False)
                            Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, "                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Informacja, False, _Tlo.Szary, JK_TreeView._TN_Poziom.Top_of_Top)
                            ' The typed code is assigned as entered, with no Towary lookup.
                            pom_elem.TowarKod = Wprowadz.TextBox.Text.Trim


                        Else

                            Form_Status_Dodaj_Opis("#P                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, False, "", False, False)
                            Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Ostrzezenie, "                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Informacja, False, _Tlo.Pomaranczowy, JK_TreeView._TN_Poziom.Top_of_Top)
                            pom_elem.TowarKod = Domyslny_KodDostawy

                        End If
                    Else

                        Form_Status_Dodaj_Opis("#P                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, False, "", False, False)
                        Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Ostrzezenie, "                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Informacja, False, _Tlo.Pomaranczowy, JK_TreeView._TN_Poziom.Top_of_Top)
                        pom_elem.TowarKod = Domyslny_KodDostawy

                    End If
                End Try
            Else
                pom_elem = CType(dokumentHA.Elementy.AddNew, ElementHaMagClass)
                Form_Status_Dodaj_Opis("                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, False, "", False, False)
                Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, "                          dodaję usługę transportu: " & Domyslny_KodDostawy & " cena: " & delivery_price1, JK_TreeView._TN_Poziom.Current_Node, -1, _TN_Image.Informacja, False, _Tlo.Szary, JK_TreeView._TN_Poziom.Top_of_Top)
                pom_elem.TowarKod = Domyslny_KodDostawy
            End If
            ' Quantity and price are set once here for whichever branch chose the code, and the
            ' Double price is converted to Decimal for CenaT.
            pom_elem.Ilosc = 1
            pom_elem.CenaT = CType(delivery_price1, Decimal)
        End If

    End Sub

End Class
