' Writes extra product data from seven grids on the form into the accounting database: units of
' measure, barcodes, attributes, language descriptions, search and meta texts, language names, and
' product groups. Zaspisz_zmiany goes through the grids in that fixed order. In each grid it takes
' only the rows whose first cell shows the save-OK icon. For each such row it looks up the product
' by code, then inserts the data or updates it and inserts when nothing was updated. Every outcome
' is reported through dodajopis, and an error on one row does not stop the rows after it.
' Liczba_SQL turns grid numbers into invariant-culture literals for the unit-of-measure inserts.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.JK_Module_Optima
Imports JK_Bibliotekax_4.JK_Reduktor_Pamieci
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Komunikat

Partial Public Class Form_Towary_Inf_Dodatkowe
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Runs the whole save in one pass, with each grid handled by its own Case block. It returns
    ''' nothing; results appear only as messages. Each row is wrapped in its own Try, so a missing
    ''' cell value or a failed lookup is logged and the loop moves on to the next row.
    ''' </summary>
    Public Sub Zaspisz_zmiany()

        ' In the demo version a warning dialog is shown and the method returns before any section
        ' runs, so nothing is written at all.
        If _Czy_Wersja_Demo = True Then
            JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.ICO_Uwaga,
                         "Uwaga", "|To jest wersja demo aplikacji!||Dane NIE zostaną zapisane!",
                         "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            Exit Sub
        End If


        ' These three locals are shared by every section. Each one is set again for every row
        ' before it is used, so no value carries from one product to the next.
        Dim _Id As Integer = -1
        Dim tmp_table As New DataTable
        Dim _SQL As String = ""



        ' The loop with Select Case fixes the order of the sections: 2 units, 3 barcodes, 4
        ' attributes, 5 descriptions, 6 positioning, 7 languages, 8 groups. Case 1 is empty, so
        ' the first pass does nothing.
        For ID_Operacji As Integer = 1 To 8


            Select Case ID_Operacji

                Case 1

                Case 2

                    '1. jednostki miary
                    dodajopis("Dodaję jednostki miary...")

                    ' Unit grid cells: 2 is the product code, 4 the unit name, 5 and 6 the two
                    ' conversion factors.
                    For Each wiersz As DataGridViewRow In DGV_JM.Rows

                        Try

                            ' Rows without the save-OK icon in cell 0 are skipped without any
                            ' message, which lets the grid hold rows that were checked and
                            ' rejected.
                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then

                                ' Quotes are doubled before the code goes into the filter, so a
                                ' code like A'1 is searched as 'A''1'. When more than one product
                                ' matches, only the first returned row's ID is used.
                                tmp_table = Tabela_Select("twr_twrid", "cdn.towary",
                                                          "twr_kod='" & wiersz.Cells(2).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                If tmp_table.Rows.Count > 0 Then
                                    ' When the product lookup finds nothing, the code falls
                                    ' through to the "Brak towaru" message and no insert is
                                    ' attempted.
                                    _Id = tmp_table.Rows(0).Item("twr_twrid")

                                    ' Both conversion factors pass through Liczba_SQL, so a grid
                                    ' value of "0,5" is written as 0.5. A value that cannot be
                                    ' parsed throws, and the Catch below logs the error. The three
                                    ' trailing columns are always written as 0.
                                    Dim Wynik As String = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.twrjmz (TwJZ_TwrID, TwJZ_JM, TwJZ_JMPrzelicznikL, TwJZ_JMPrzelicznikM, TwJZ_eSklepID, TwJZ_eSklepDomyslna, TwJZ_CenaJednostkowa) values (" & _Id & ",'" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "'," & Liczba_SQL(wiersz.Cells(5).Value) & "," & Liczba_SQL(wiersz.Cells(6).Value) & ",0,0,0)", False)
                                    ' Tabela_WykonajPolecenie_Message_Ex is read here as returning
                                    ' an empty string on success and error text otherwise. The
                                    ' same test is used in every section.
                                    If Wynik = "" Then
                                        dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(2).Value)
                                    Else
                                        dodajopis("#CBłąd! " & Wynik)
                                    End If
                                Else
                                    dodajopis("#CBrak towaru: " & wiersz.Cells(2).Value)
                                End If
                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try

                    Next


                Case 3
                    '2. kody kreskowe
                    dodajopis("Dodaję kody kreskowe...")

                    ' Barcode grid cells: 2 is the product code, 4 the EAN, 5 the unit, 6 the
                    ' default flag.
                    For Each wiersz As DataGridViewRow In DGV_EAN.Rows

                        Try

                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then

                                ' Convert.ToString turns an empty cell into "", so a blank code
                                ' looks for twr_kod='' and does not throw. The other sections use
                                ' .ToString, which throws on an empty cell and is then caught.
                                tmp_table = Tabela_Select("twr_twrid", "cdn.towary",
                                                          "twr_kod='" & Convert.ToString(wiersz.Cells(2).Value).Replace("'", "''") & "'", "", False, 0)

                                If tmp_table.Rows.Count > 0 Then
                                    _Id = tmp_table.Rows(0).Item("twr_twrid")

                                    ' Convert.ToInt32 turns the default flag into a number: True
                                    ' becomes 1, and False or an empty cell becomes 0. The EAN and
                                    ' unit are written as N'' literals, and the description is
                                    ' always empty.
                                    Dim Wynik As String = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.TwrEan (TwE_TwrID, TwE_EAN, TwE_Opis, TwE_JM, TwE_Domyslny) values (" & _Id & ",N'" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "','',N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''") & "'," & Convert.ToInt32(wiersz.Cells(6).Value) & ")", False)
                                    If Wynik = "" Then
                                        dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(2).Value)
                                    Else
                                        dodajopis("#CBłąd! " & Wynik)
                                    End If

                                Else
                                    dodajopis("#CBrak towaru: " & wiersz.Cells(2).Value)
                                End If
                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try

                    Next
                ' Attributes are written only when the licence version number is not 0. Otherwise
                ' a single notice is logged and the whole grid is skipped.
                Case 4
                    '3. atrybuty
                    If _Licencja_WersjaNr = 0 Then

                        dodajopis("#CTwoja licencja nie zawiera importu atybutów! W celu dokupienia licencji na atrybuty, skontaktuj się ze sprzedawcą.")

                    Else

                        dodajopis("Dodaję atrybuty...")

                        Dim _Id_atrybutu As Integer = -1
                        Dim tmp_table2 As New DataTable
                        Dim Lp As Integer = 1
                        Dim tmp_table3 As New DataTable

                        ' Attribute grid cells: 2 is the product code, 4 the attribute definition
                        ' code, 5 the value.
                        For Each wiersz As DataGridViewRow In DGV_Atrybuty.Rows

                            Try

                                If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then


                                    tmp_table = Tabela_Select("twr_twrid", "cdn.towary",
                                                              "twr_kod='" & wiersz.Cells(2).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                    If tmp_table.Rows.Count > 0 Then
                                        _Id = tmp_table.Rows(0).Item("twr_twrid")

                                        ' The attribute definition is loaded whole by its code.
                                        ' Its flags are copied into the product's attribute row,
                                        ' so the new row follows the definition's settings rather
                                        ' than anything in the grid.
                                        tmp_table2 = Tabela_Select("*", "cdn.defatrybuty",
                                                                   "DeA_Kod ='" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                        If tmp_table2.Rows.Count > 0 Then


                                            ' The position is read again for every row. If two
                                            ' grid rows belong to the same product, the second
                                            ' query sees the first insert and gets the next
                                            ' number, for example 1 and then 2.
                                            tmp_table3 = Tabela_Select("top (1) TwA_Lp", "CDN.TwrAtrybuty",
                                                                       "TwA_TwrId = " & _Id, "TwA_Lp desc", False, 0)

                                            ' The new attribute goes after the product's highest
                                            ' TwA_Lp, so a highest value of 3 gives 4. If the
                                            ' product has no attributes yet, it gets 1.
                                            Lp = If(tmp_table3.Rows.Count > 0, tmp_table3.Rows(0).Item("TwA_Lp") + 1, 1)


                                            ' The value list is built in the same order as the 22
                                            ' columns in the insert below. Adding or removing a
                                            ' value without changing the column list shifts every
                                            ' later column.
                                            _SQL = tmp_table2.Rows(0).Item("DeA_DeAId") & "," & _Id & ",null,null,null,"
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_Zalezny") & ","
                                            _SQL = _SQL & "null,"
                                            ' For definitions with DeA_Format 2, commas in the
                                            ' value become dots, so "12,5" is stored as "12.5".
                                            ' Any other format keeps the text exactly as typed.
                                            If tmp_table2.Rows(0).Item("DeA_Format") = 2 Then
                                                _SQL = _SQL & "N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''").Replace(",", ".") & "',"
                                            Else
                                                _SQL = _SQL & "N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''") & "',"
                                            End If
                                            ' The product's TwA_CzyKopiowac comes from the
                                            ' definition's DeA_CzyKopiowacFA.
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyKopiowacFA") & ","
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyKod") & ","
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyPrzenosic") & ","
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyDrukowac") & ","
                                            _SQL = _SQL & "null,"
                                            _SQL = _SQL & "0,"
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyObowiazkowyDostawy") & ","
                                            _SQL = _SQL & tmp_table2.Rows(0).Item("DeA_CzyPrzenosicNaDostawy") & ","
                                            _SQL = _SQL & "null,"
                                            _SQL = _SQL & "null,"
                                            _SQL = _SQL & "null,"
                                            ' The literal 1 goes into TwA_JezykId and Lp into
                                            ' TwA_Lp. The mandatory-service flag and
                                            ' TwA_AtrybutGrupujacyFantom are fixed at 0.
                                            _SQL = _SQL & "1,"
                                            _SQL = _SQL & Lp & ","
                                            _SQL = _SQL & "0"


                                            Dim Wynik As String = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.TwrAtrybuty (TwA_DeAId, TwA_TwrId, TwA_SrUId, TwA_SrRId, TwA_SrZId, TwA_Zalezny, TwA_ESklep, TwA_WartoscTxt, TwA_CzyKopiowac, TwA_CzyKod, TwA_CzyPrzenosic, TwA_CzyDrukowac, TwA_DABID, TwA_CzyObowiazkowySerwis, TwA_CzyObowiazkowyDostawy, TwA_CzyPrzenosicNaDostawy, TwA_RodzajId,  TwA_UrzId, TwA_SourceId, TwA_JezykId, TwA_Lp, TwA_AtrybutGrupujacyFantom) values (" & _SQL & ")", False)
                                            If Wynik = "" Then
                                                dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(2).Value)
                                            Else
                                                dodajopis("#CBłąd! " & Wynik)
                                            End If

                                        Else
                                            ' A definition code that matches nothing is reported
                                            ' by its code from cell 4, and the row is not written.
                                            dodajopis("#CBrak atrybutu: " & wiersz.Cells(4).Value)
                                        End If
                                    Else
                                        dodajopis("#CBrak towaru: " & wiersz.Cells(2).Value)
                                    End If
                                End If

                            Catch ex As Exception
                                dodajopis("#CBłąd! " & ex.Message)
                            End Try

                        Next

                    End If


                Case 5
                    '4. opisy

                    dodajopis("Dodaję opisy...")

                    ' The default values here are replaced for every written row before use. The
                    ' shop ID comes from the shop lookup and the language ID from
                    ' Oddaj_Jezyk_By_nazwa.
                    Dim _Id_Sklepu As Integer = 1
                    Dim tmp_table_sklep As New DataTable
                    Dim _Id_Jezyka As Integer = 1

                    For Each wiersz As DataGridViewRow In DGV_Opisy.Rows

                        Try

                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then

                                ' Cell 3 holds the language name, cell 2 the shop name used in the
                                ' lookup below.
                                _Id_Jezyka = Oddaj_Jezyk_By_nazwa(wiersz.Cells(3).Value.ToString.ToUpper)
                                ' In this grid the product code is in cell 4, not cell 2.
                                tmp_table = Tabela_Select("twr_twrid", "cdn.towary", "twr_kod='" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                If tmp_table.Rows.Count > 0 Then

                                    _Id = tmp_table.Rows(0).Item("twr_twrid")
                                    ' Only active shops are matched. The name is trimmed after the
                                    ' quotes are doubled, so surrounding spaces typed in the grid
                                    ' do not prevent a match.
                                    tmp_table_sklep = Tabela_Select("ESS_ESSId", "cdn.eSklepStanowiska", "ESS_Nazwa = '" & wiersz.Cells(2).Value.ToString.Replace("'", "''").Trim & "' and ESS_Nieaktywny = 0 ", "", False, 0)

                                    If tmp_table_sklep.Rows.Count > 0 Then

                                        _Id_Sklepu = tmp_table_sklep.Rows(0).Item("ESS_ESSId")
                                        ' The update runs first, so an existing product, shop and
                                        ' language record gets new HTML name and description texts
                                        ' without a duplicate row. Its result is compared as a
                                        ' string: "0" leads to an insert, and "1" counts as
                                        ' success.
                                        Dim Wynik As String = Tabela_WykonajPolecenie("Update cdn.TwrJezykObcy set TwrJ_NazwaHTML = N'" & wiersz.Cells(6).Value.ToString.Replace("'", "''") & "' , TwrJ_OpisHTML = N'" & wiersz.Cells(7).Value.ToString.Replace("'", "''") & "' where TwrJ_TwrID = " & _Id & " and TwrJ_eSklepID = " & _Id_Sklepu & " and TwrJ_JezykID = " & _Id_Jezyka, False, 0)

                                        ' Only the HTML name (cell 6) and HTML description (cell
                                        ' 7) are filled on insert. The plain name, plain
                                        ' description and all meta fields start as empty strings.
                                        If Wynik = "0" Then
                                            'nie ma rekordu - należy dodać
                                            _SQL = _Id & "," & _Id_Sklepu & "," & _Id_Jezyka & ","
                                            _SQL = _SQL & "'',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(6).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "'',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(7).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "'','','','','',''"

                                            Wynik = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.TwrJezykObcy (TwrJ_TwrID, TwrJ_eSklepID, TwrJ_JezykID, TwrJ_Nazwa, TwrJ_NazwaHTML, TwrJ_Opis, TwrJ_OpisHTML, TwrJ_OpisKrotki, TwrJ_MetaTytul, TwrJ_MetaSlowaKluczowe, TwrJ_MetaOpis, TwrJ_Link, TwrJ_Szukaj) values (" & _SQL & ")", False)
                                        End If

                                        ' Success here is either "" from the insert or "1" from
                                        ' the update. Any other text, including an update that
                                        ' reports more than one row, is logged as an error.
                                        If Wynik = "" Or Wynik = "1" Then
                                            dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(4).Value)
                                        Else
                                            dodajopis("#CBłąd! " & Wynik)
                                        End If
                                    Else
                                        ' When no active shop has that name, only a status message
                                        ' is written. The row is not saved, and the log gets no
                                        ' "Dodano" entry for it.
                                        Form_Status_Dodaj_Opis("#CBłąd odszukania sklepu po nazwie: " & wiersz.Cells(2).Value & " , ustawiam sklep o ESSId = 1 ", False, "", False, False)
                                        _Id_Sklepu = 1
                                    End If

                                Else
                                    dodajopis("#CBrak towaru: " & wiersz.Cells(4).Value)
                                End If
                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try
                    Next


                Case 6
                    ' 5. pozycjonowanie
                    dodajopis("Dodaję pozycjonowanie...")

                    ' Same lookup pattern as the descriptions section: cell 2 is the shop, cell 3
                    ' the language, cell 4 the product code.
                    Dim _Id_Sklepu As Integer = 1
                    Dim tmp_table_sklep As New DataTable
                    Dim _Id_Jezyka As Integer = 1


                    For Each wiersz As DataGridViewRow In DGV_Pozycjonowanie.Rows

                        Try

                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then


                                _Id_Jezyka = Oddaj_Jezyk_By_nazwa(wiersz.Cells(3).Value.ToString.ToUpper)
                                tmp_table = Tabela_Select("twr_twrid", "cdn.towary", "twr_kod='" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                If tmp_table.Rows.Count > 0 Then
                                    _Id = tmp_table.Rows(0).Item("twr_twrid")
                                    tmp_table_sklep = Tabela_Select("ESS_ESSId", "cdn.eSklepStanowiska", "ESS_Nazwa = '" & wiersz.Cells(2).Value.ToString.Replace("'", "''").Trim & "' and ESS_Nieaktywny = 0 ", "", False, 0)

                                    If tmp_table_sklep.Rows.Count > 0 Then

                                        _Id_Sklepu = tmp_table_sklep.Rows(0).Item("ESS_ESSId")
                                        ' The update sets six fields from cells 6 to 11: meta
                                        ' title, link, keywords, meta description, short
                                        ' description and search text. The HTML name in cell 5 is
                                        ' not touched when a record already exists.
                                        Dim Wynik As String = Tabela_WykonajPolecenie("Update cdn.TwrJezykObcy set  TwrJ_MetaTytul = N'" & wiersz.Cells(6).Value.ToString.Replace("'", "''") & "', TwrJ_Link= N'" & wiersz.Cells(7).Value.ToString.Replace("'", "''") & "', TwrJ_MetaSlowaKluczowe= N'" & wiersz.Cells(8).Value.ToString.Replace("'", "''") & "', TwrJ_MetaOpis = N'" & wiersz.Cells(9).Value.ToString.Replace("'", "''") & "', TwrJ_OpisKrotki = N'" & wiersz.Cells(10).Value.ToString.Replace("'", "''") & "', TwrJ_Szukaj = N'" & wiersz.Cells(11).Value.ToString.Replace("'", "''") & "' where TwrJ_TwrID = " & _Id & " and TwrJ_eSklepID = " & _Id_Sklepu & " and TwrJ_JezykID = " & _Id_Jezyka, False, 0)

                                        ' Cell 5 is used only when a new record is created, and
                                        ' then it fills TwrJ_NazwaHTML.
                                        If Wynik = "0" Then
                                            'nie ma rekordu - należy dodać
                                            _SQL = _Id & "," & _Id_Sklepu & "," & _Id_Jezyka & ","
                                            _SQL = _SQL & "'',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "'',"
                                            _SQL = _SQL & "'',"


                                            ' The values follow the insert's column order, not the
                                            ' cell order. That is why cell 10 (short description)
                                            ' comes before 6, 8, 9, 7 and 11.
                                            _SQL = _SQL & "N'" & wiersz.Cells(10).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(6).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(8).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(9).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(7).Value.ToString.Replace("'", "''") & "',"
                                            _SQL = _SQL & "N'" & wiersz.Cells(11).Value.ToString.Replace("'", "''") & "'"

                                            Wynik = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.TwrJezykObcy (TwrJ_TwrID, TwrJ_eSklepID, TwrJ_JezykID, TwrJ_Nazwa, TwrJ_NazwaHTML, TwrJ_Opis, TwrJ_OpisHTML, TwrJ_OpisKrotki, TwrJ_MetaTytul, TwrJ_MetaSlowaKluczowe, TwrJ_MetaOpis, TwrJ_Link, TwrJ_Szukaj) values (" & _SQL & ")", False)
                                        End If

                                        If Wynik = "" Or Wynik = "1" Then
                                            dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(4).Value)
                                        Else
                                            dodajopis("#CBłąd! " & Wynik)
                                        End If
                                    Else
                                        ' As in the descriptions section, a shop that is not found
                                        ' leaves this row unsaved, and only the status message
                                        ' records it.
                                        Form_Status_Dodaj_Opis("#CBłąd odszukania sklepu po nazwie: " & wiersz.Cells(2).Value & " , ustawiam sklep o ESSId = 1 ", False, "", False, False)
                                        _Id_Sklepu = 1
                                    End If

                                Else
                                    dodajopis("#CBrak towaru: " & wiersz.Cells(4).Value)
                                End If
                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try
                    Next


                Case 7
                    '6. dodawanie jezykow (nazwa/opis)
                    dodajopis("Dodaję języki (nazwy/opisy)...")


                    ' Language names and descriptions are always written with shop ID 0 and never
                    ' looked up by shop. These records are therefore kept apart from the
                    ' shop-specific ones written by the two sections above.
                    Dim _Id_Sklepu As Integer = 0
                    Dim _Id_Jezyka As Integer = 1

                    For Each wiersz As DataGridViewRow In DGV_Jezyki.Rows

                        Try

                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then


                                ' Cell 2 is the language and cell 3 the product code in this grid.
                                ' Cells 4 and 5 hold the plain name and description.
                                _Id_Jezyka = Oddaj_Jezyk_By_nazwa(wiersz.Cells(2).Value.ToString.ToUpper)
                                tmp_table = Tabela_Select("twr_twrid", "cdn.towary", "twr_kod='" & wiersz.Cells(3).Value.ToString.Replace("'", "''") & "'", "", False, 0)

                                If tmp_table.Rows.Count > 0 Then
                                    _Id = tmp_table.Rows(0).Item("twr_twrid")
                                    Dim Wynik As String = Tabela_WykonajPolecenie("Update cdn.TwrJezykObcy set  TwrJ_Nazwa = N'" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "', TwrJ_Opis = N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''") & "' where TwrJ_TwrID = " & _Id & " and TwrJ_eSklepID = " & _Id_Sklepu & " and TwrJ_JezykID = " & _Id_Jezyka, False, 0)

                                    If Wynik = "0" Then
                                        ' A newly inserted record gets only the plain name and
                                        ' description. The other ten text columns are set to N''.
                                        _SQL = _Id & "," & _Id_Sklepu & "," & _Id_Jezyka & ","
                                        _SQL = _SQL & "N'" & wiersz.Cells(4).Value.ToString.Replace("'", "''") & "',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'" & wiersz.Cells(5).Value.ToString.Replace("'", "''") & "',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N'',"
                                        _SQL = _SQL & "N''"

                                        Wynik = Tabela_WykonajPolecenie_Message_Ex("insert into cdn.TwrJezykObcy (TwrJ_TwrID, TwrJ_eSklepID, TwrJ_JezykID, TwrJ_Nazwa, TwrJ_NazwaHTML, TwrJ_Opis, TwrJ_OpisHTML, TwrJ_OpisKrotki, TwrJ_MetaTytul, TwrJ_MetaSlowaKluczowe, TwrJ_MetaOpis, TwrJ_Link, TwrJ_Szukaj) values (" & _SQL & ")", False)
                                    End If


                                    If Wynik = "" Or Wynik = "1" Then
                                        dodajopis("Dodano pozycję dla towaru: " & wiersz.Cells(3).Value)
                                    Else
                                        dodajopis("#CBłąd! " & Wynik)
                                    End If
                                Else
                                    dodajopis("#CBrak towaru: " & wiersz.Cells(3).Value)
                                End If
                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try
                    Next

                Case 8


                    dodajopis("Dodaję grupy towarowe...")

                    ' Group grid cells: 1 is the group number, 2 the group name shown in messages,
                    ' 3 the product code.
                    For Each wiersz As DataGridViewRow In DGV_Grupy.Rows

                        Try

                            If Porownaj_Image(wiersz.Cells(0).Value, My.Resources.ZAPISZ_OK_16x16) = True Then

                                ' A session is created from the login object for each selected
                                ' row. The product and group objects below are created through
                                ' that session, and the group is saved through it.
                                JK_OPT_Sesja = JK_OPT_Login.createsession

                                ' The product is fetched through the API collection by the same
                                ' escaped code filter. If no product matches, the exception goes
                                ' to the outer Catch and is logged.
                                Dim _towar As CDNTwrb1.Towar = JK_OPT_Sesja.CreateObject("CDN.Towary").Item("twr_kod='" & Convert.ToString(wiersz.Cells(3).Value).Replace("'", "''") & "'")
                                Dim GrupyT As CDNTwrb1.TwrGrupy = JK_OPT_Sesja.CreateObject("CDN.TwrGrupy")
                                Dim grupa As CDNTwrb1.TwrGrupaClass
                                Dim _GrONumer As Integer = Convert.ToInt32(wiersz.Cells(1).Value)

                                Try
                                    ' The existing link is looked up with a filter on the product
                                    ' ID and group number. If the lookup throws for any reason,
                                    ' the Catch takes that as the link being missing and adds it.
                                    ' If the lookup succeeds, only the "already assigned" message
                                    ' is logged.
                                    grupa = GrupyT(" TwG_GIDTyp = 16 and TwG_GrOTyp = -16 and TwG_GIDNumer = " & _towar.ID & " and TwG_GrONumer = " & _GrONumer)
                                    dodajopis("#PDo towaru: " & wiersz.Cells(3).Value & " już przypisano grupę: " & wiersz.Cells(2).Value & "")

                                Catch ex As Exception
                                    ' The new group record copies the product's ID, code and name
                                    ' and takes the group number from cell 1. Nothing is stored
                                    ' until the session is saved. A failure during the add or the
                                    ' save reaches the outer Catch.
                                    grupa = GrupyT.AddNew
                                    grupa.GIDTyp = 16
                                    grupa.GIDNumer = _towar.ID
                                    grupa.Kod = _towar.Kod
                                    grupa.Nazwa = _towar.Nazwa
                                    grupa.GRONumer = wiersz.Cells(1).Value
                                    JK_OPT_Sesja.save()

                                    dodajopis("Dodano grupę dla towaru " & wiersz.Cells(3).Value & ": " & wiersz.Cells(2).Value)
                                End Try

                                ' Called after each processed group row, whether the link was
                                ' added or already existed.
                                JK_Redukuj_Pamiec()


                            End If

                        Catch ex As Exception
                            dodajopis("#CBłąd! " & ex.Message)
                        End Try
                    Next

            End Select

        Next

        ' Logged after every section has run, even if some rows failed.
        dodajopis("Koniec zapisu danych.")

    End Sub

    ''' <summary>
    ''' Produces a plain number for SQL text. Commas become dots, then the text is parsed and
    ''' printed with the invariant culture. So "1,5" gives "1.5", " 2 " gives "2" and "1e3" gives
    ''' "1000". Only numeric output can reach the statement. Empty or non-numeric input, or text
    ''' such as "1.000,5" that ends up with two dots, makes Decimal.Parse throw, and that exception
    ''' goes to the caller's Catch.
    ''' </summary>
    Private Shared Function Liczba_SQL(wartosc As Object) As String
        Dim tekst As String = Convert.ToString(wartosc).Replace(",", ".")
        Return Decimal.Parse(tekst, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
