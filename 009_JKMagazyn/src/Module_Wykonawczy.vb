' Records scanned quantities against the current warehouse document and closes that document.
' Dodaj_Ilosc adds a quantity to the document's element row for one item, then selects the
' matching row in the JK_Magazyn grid, may print labels and refreshes the grid. In full-automatic
' mode it then drives saving and closing through the form's buttons once no row for this document
' and operator differs from TrE_IloscJM. Zamknij_Dokument requires at least one saved element,
' asks about discrepancies, runs Generuj_Dokumenty and sets the document's lock row. Both depend
' on module state such as _pom_DokumentID and __Operator_Kod being set beforehand.
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports System.Windows.Forms
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.Module_JK_Wersja
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Drukowanie
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_Form_Status
Module Module_Wykonawczy

    ''' <summary>
    ''' Cleared by Zamknij_Dokument just before Generuj_Dokumenty and read right after it. Either
    ''' value leads to the same lock update.
    ''' </summary>
    Public czy_dokument_w_realizacji As Boolean = False

    ''' <summary>
    ''' Adds _Ilosc_DBL to the scanned quantity of item TwrID in document _pom_DokumentID.
    ''' _Czy_Kolektor suppresses the beeps and the voice message. _Wybrane_ID picks the grid row
    ''' only when _ZESKANOWANY_STRING is blank.
    ''' </summary>
    Sub Dodaj_Ilosc(TwrID As Integer, _Ilosc_DBL As Double, _Czy_Kolektor As Boolean, _Wybrane_ID As Integer)

        ' The comma-to-dot replace gives SQL a decimal point whatever the culture. The surplus is
        ' the new scanned total minus the document quantity, floored at 0. Example: document 10,
        ' scanned 8, adding 3 gives scanned 11 and surplus 1; adding 1 gives surplus 0. The grid
        ' is touched only if at least one row was updated.
        If JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie("UPDATE dbo.JK_Magazyn_Elem SET JK_Mag_Elem_Ilosc_Skan = ( JK_Mag_Elem_Ilosc_Skan + " & _Ilosc_DBL.ToString.Replace(",", ".") & " ) , JK_Mag_Elem_Ilosc_Skan_Nadwyzka = case when ((JK_Mag_Elem_Ilosc_Skan + " & _Ilosc_DBL.ToString.Replace(",", ".") & " ) - JK_Mag_Elem_Ilosc_Dok) <= 0  then 0 else  (JK_Mag_Elem_Ilosc_Skan + " & _Ilosc_DBL.ToString.Replace(",", ".") & " ) - JK_Mag_Elem_Ilosc_Dok end WHERE JK_Mag_Elem_DokID = " & _pom_DokumentID & " and JK_Mag_Elem_TwrID = " & TwrID, False) > 0 Then
            If _Czy_Kolektor = False Then
                Console.Beep(700, 200)
                Console.Beep(300, 300)
                Beep()
            End If

            For Each CellRow_ As System.Windows.Forms.DataGridViewRow In JK_Magazyn.DGV_WZ_ELEM.Rows

                ' With no scanned code, the row is matched by element ID. Otherwise it matches
                ' when the code equals the EAN column or occurs anywhere inside the EAN_x text.
                If (_ZESKANOWANY_STRING.Trim = "" And _Wybrane_ID = JK_Null(CellRow_.Cells("DGV_WZ_ELEM_ELEMID").Value, 0)) Or (Not _ZESKANOWANY_STRING.Trim = "" And (CellRow_.Cells("DGV_WZ_ELEM_EAN").Value = _ZESKANOWANY_STRING Or Not InStr(CellRow_.Cells("DGV_WZ_ELEM_EAN_x").Value, _ZESKANOWANY_STRING) = 0)) Then
                    With CellRow_
                        .Selected = True

                        ' A quantity of 0 still updates the row but warns about a wrong label.
                        ' Only a nonzero quantity blocks changing the document.
                        If _Ilosc_DBL <> 0 Then
                            JK_Magazyn.Button_Zmiana_Dokumentu.Enabled = False
                            _pom_Zmieniono_Dokument = True
                        Else
                            Komunikat1.Label_Nazwa_Z_EAN.Text = "UWAGA !!!"
                            Komunikat1.Label_Opis.Text = "Dodano pozycję z ilością 0. Błędna etykieta. Zeskanuj kod jednostkowy."
                            Komunikat1.ShowDialog(JK_Magazyn)
                        End If

                        If JK_Magazyn.KomunikatyGłosoweToolStripMenuItem.Checked = True And _Czy_Kolektor = False Then
                            JK_Powiedz_Co(My.Resources.Dodano_Pozycje)
                        End If

                        ' Labels are printed only if either licence option is on. The loop counts
                        ' from 1 in steps of 1, so quantity 2 with _Ilosc_Worek 1 prints 3 labels.
                        ' A fractional total of 2.5 prints 2.
                        If JK_Licencja_Oddaj_Opcje(1, 5) = True Or JK_Licencja_Oddaj_Opcje(2, 5) = True Then
                            If _Czy_wszystkie_etykiety = True Then
                                For i As Double = 1 To _Ilosc_DBL + _Ilosc_Worek
                                    Drukuj_Ean(False)
                                Next
                            Else
                                ' Without the all-labels flag, printing happens only when EAN2 is
                                ' non-empty and differs from EAN, or a bag quantity is set. The
                                ' dialog is shown after printing.
                                If (Not JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN").Value.ToString = JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString And JK_Null(JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString, "") <> "") Or _Ilosc_Worek <> 0 Then
                                    Komunikat1.Label_Nazwa_Z_EAN.Text = "UWAGA !!!"
                                    Komunikat1.Label_Opis.Text = "Druk etykiety – odbierz etykietę!"
                                    For i As Double = 1 To _Ilosc_DBL + _Ilosc_Worek
                                        Drukuj_Ean(False)
                                    Next
                                    Komunikat1.ShowDialog(JK_Magazyn)
                                End If

                            End If

                        End If

                        Odswiez_Dane_WZ_Elem(False)

                        ' Only the first matching grid row is handled.
                        Exit For
                    End With
                End If
            Next
        Else
            MsgBox("Błąd - nie zwiększono ilości!")
        End If
        ' This check runs even when the update failed. It clicks save, close and back-to-selection
        ' in that order once nothing differs.
        If _Czy_full_automat = True Then
            Dim DT_Elem As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("JK_Mag_Elem_Ilosc_Skan", "JK_Magazyn_pom", "(JK_Mag_Elem_Ilosc_Skan <> TrE_IloscJM) AND (Dok_Id = " & _pom_DokumentID & ") AND (Oper = N'" & Replace(__Operator_Kod, "'", "''") & "')")
            If DT_Elem.Rows.Count = 0 Then
                JK_Magazyn.Button_Zapis_Dokumentu.PerformClick()
                JK_Magazyn.Button_Zamknij_Dokument.PerformClick()
                JK_Magazyn.Button_Do_Wybor_Dok.PerformClick()
            End If

        End If
    End Sub


    Public Sub Zamknij_Dokument()
        Dim _Wynik_Komunikatu As Boolean = True
        ' In full-automatic mode no confirmation is asked, and _Wynik_Komunikatu stays True.
        If _Czy_full_automat = False Then
            _Wynik_Komunikatu = JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Niebieski, JK_Funkcje_Graficzne._Ikona.ICO_Pytanie, "Uwaga", "Czy zapisać i zamknąć ostatecznie dokument?||Zostaną dokonane zmiany w dokumencie!|" _
           & "Zmiany są nieodwracalne!||Czy kontynuować?", "Zapisz i zamknij", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, "Nie zapisuj i zamykaj", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak) = DialogResult.OK
        End If

        If _Wynik_Komunikatu = True Then

            Dim DT_Pozycje_Klikniete As DataTable
            ' Closing needs at least one element row with JK_Mag_Elem_Zapisane = 1 for this
            ' document.
            DT_Pozycje_Klikniete = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("TOP (1) JK_Mag_Elem_DokID", "dbo.JK_Magazyn_Elem", "JK_Mag_Elem_Zapisane = 1 and JK_Mag_Elem_DokID = " & _pom_DokumentID)
            If DT_Pozycje_Klikniete.Rows.Count = 0 Then
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Niebieski, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Uwaga", "Brak pozycji klikniętych||Nie można zamknąć dokumentu!")

            Else
                'jeśli są różnice porównaj dokument z wyklikanymi

                Dim DT_Elem As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("JK_Mag_Elem_Ilosc_Skan", "JK_Magazyn_pom", "(JK_Mag_Elem_Ilosc_Skan <> TrE_IloscJM) AND (Dok_Id = " & _pom_DokumentID & ") AND (Oper = N'" & Replace(__Operator_Kod, "'", "''") & "')")
                Dim ok As Boolean = False
                ' Any row whose scanned quantity differs from TrE_IloscJM requires an explicit
                ' second confirmation. With no differences, closing proceeds directly.
                If DT_Elem.Rows.Count > 0 Then
                    If JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Niebieski, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Uwaga", "Stwierdzono różnice pomiędzy RO a pozycjami wyklikanymi!||Sprawdź dane na raporcie różnic i zdecyduj|czy zamknąć ostatecznie dokument!", "Zamknij ostatecznie", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, "Nie zamykaj", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak) = DialogResult.OK Then
                        ok = True
                    End If
                Else
                    ok = True
                End If

                If ok = True Then

                    ' Both flags are reset so that after the call they reflect only this run of
                    ' Generuj_Dokumenty.
                    GenerujDokumenty_BLAD = False
                    czy_dokument_w_realizacji = False
                    Generuj_Dokumenty()

                    If GenerujDokumenty_BLAD = False Then
                        If czy_dokument_w_realizacji = True Then
                            ' Updates the existing lock row to 1. If no row was affected, one is
                            ' inserted, so each closed document ends up locked.
                            If JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie("update dbo.JK_Magazyn_Blokada set JK_Mag_Blk_Blokada = 1 where JK_Mag_Blk_DokID= " & _pom_DokumentID) = 0 Then
                                JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Insert("dbo.JK_Magazyn_Blokada", "JK_Mag_Blk_DokID, JK_Mag_Blk_Blokada", _pom_DokumentID & ", 1", "JK_Mag_Blk_ID", "JK_Mag_Blk_ID")
                            End If
                        Else
                            If JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie("update dbo.JK_Magazyn_Blokada set JK_Mag_Blk_Blokada = 1 where JK_Mag_Blk_DokID= " & _pom_DokumentID) = 0 Then
                                JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Insert("dbo.JK_Magazyn_Blokada", "JK_Mag_Blk_DokID, JK_Mag_Blk_Blokada", _pom_DokumentID & ", 1", "JK_Mag_Blk_ID", "JK_Mag_Blk_ID")
                            End If
                        End If
                    End If

                    If GenerujDokumenty_BLAD = False Then
                        ' The status window is closed unless the registry value is "Tak", compared
                        ' trimmed and case-insensitively. The shipping step runs only after
                        ' error-free generation.
                        If Not JK_Rejestry.Rejestr_Odczytaj("Pozostawiaj okno statusu zawsze otwarte <Tak/Nie>").ToString.Trim.ToUpper = "TAK" Then
                            Form_Status_Formatka.Button_Zamknij.PerformClick()
                        End If
                        If JK_Rejestry.Rejestr_Odczytaj("Czy jest obsługa wysyłek <Tak/Nie>").ToString.Trim.ToUpper = "TAK" Then
                            JK_InPost()
                        End If
                    End If

                End If
            End If
        End If
    End Sub

End Module
