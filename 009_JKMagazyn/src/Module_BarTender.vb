' Prints labels through the BarTender COM automation library for a warehouse document and the item
' grid DGV_WZ_ELEM. Wybor_Etykiety must run first for a document. It starts BarTender and reads
' two counterparty attributes of the document in _pom_DokumentID. It then sets _Ilosc_Worek, opens
' one .btw template into the shared btFormat, and sets the flags that tell __Drukuj_Ean which
' fields to fill. __Drukuj_Ean fills named substrings from the selected grid row and prints one
' label, the two menu handlers print fixed template sets, and __zamknij_BT shuts BarTender down.
' Every routine here with a body returns at once unless one of the two licence option checks
' passes.
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja

Module Module_BarTender

    Dim btMsgs As BarTender.Messages
    ''' <summary>
    ''' Shared BarTender application; created on first need and reused by every routine until
    ''' __zamknij_BT quits and releases it.
    ''' </summary>
    Dim btApp As BarTender.Application = Nothing
    ''' <summary>
    ''' Holds whichever template was opened last, so each Formats.Open call replaces what the next
    ''' SetNamedSubStringValue and Print calls act on.
    ''' </summary>
    Dim btFormat As BarTender.Format = Nothing
    ''' <summary>
    ''' Becomes True only in Wybor_Etykiety, and only if constructing ApplicationClass did not
    ''' throw; __Drukuj_Ean refuses to print while it is False, so Wybor_Etykiety must have run
    ''' first.
    ''' </summary>
    Dim _Czy_BarTender_Dziala As Boolean = False
    ''' <summary>
    ''' These defaults hold only until the first Wybor_Etykiety call, which clears all three flags
    ''' and then sets them per template.
    ''' </summary>
    Dim _Czy_Nr_Art As Boolean = True
    Dim _Czy_Adres As Boolean = True
    Dim _Czy_Cena As Boolean = False
    ''' <summary>
    ''' Keeps the result of the most recent price lookup in __Drukuj_Ean.
    ''' </summary>
    Dim _Tabela_Cen As DataTable = Nothing
    Public _Czy_Wz As Boolean = True
    ''' <summary>
    ''' Set True only for the ETYKIETA_2 template choice; cleared on every Wybor_Etykiety call that
    ''' gets past the BarTender check.
    ''' </summary>
    Public _Czy_wszystkie_etykiety As Boolean = False

    Public Sub Wybor_Etykiety()
        If Not (JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)) Then
            Exit Sub
        End If

        ' BarTender works once its application object could be started.
        If _Czy_BarTender_Dziala = False Then
            ' A failed start is swallowed here and reported through the Komunikat1 dialog just
            ' below.
            Try
                btApp = New BarTender.ApplicationClass()
                _Czy_BarTender_Dziala = True
            Catch ex As Exception
            End Try
        End If

        If _Czy_BarTender_Dziala = False Then
            Komunikat1.Label_Nazwa_Z_EAN.Text = "UWAGA !!!"
            Komunikat1.Label_Opis.Text = "BarTender NIE działa!"
            Komunikat1.ShowDialog(JK_Magazyn)
            Exit Sub
        End If

        ' Makes sure both COM objects exist before Formats.Open is called; the template opened
        ' later replaces this placeholder format.
        If IsNothing(btFormat) Then
            btFormat = New BarTender.FormatClass()
        End If
        If IsNothing(btApp) Then
            btApp = New BarTender.ApplicationClass()
        End If

        ' The first query reads the text value of the counterparty attribute whose code is named
        ' in the registry, restricted to the current document; ISNULL turns a missing value into
        ' an empty string.
        Dim _pole_adr_art As String = "ISNULL(CDN.KntAtrybuty.KnA_WartoscTxt, '') AS KnA_WartoscTxt"
        Dim _tabela_adr_art_sql As String = "CDN.TraNag INNER JOIN CDN.KntAtrybuty ON CDN.TraNag.TrN_PodID = CDN.KntAtrybuty.KnA_PodmiotId AND CDN.TraNag.TrN_PodmiotTyp = CDN.KntAtrybuty.KnA_PodmiotTyp INNER JOIN CDN.DefAtrybuty ON CDN.KntAtrybuty.KnA_DeAId = CDN.DefAtrybuty.DeA_DeAId"
        '####################################################################################################
        Dim _zapytanie_adr_art As String = "(CDN.DefAtrybuty.DeA_Kod = '" & Rejestr_Odczytaj("Kod atrybutu etykiety na worek", False).ToString.ToUpper & "') AND (CDN.TraNag.TrN_TrNID = " & _pom_DokumentID & ")"
        '####################################################################################################
        Dim _sortowanie_adr_art As String = ""
        Dim _Tabela_adr_art As System.Data.DataTable
        '####################################################################################
        'Ustawienie warunków dla etykiety adresowej
        _Tabela_adr_art = Tabela_Select(_pole_adr_art, _tabela_adr_art_sql, _zapytanie_adr_art, _sortowanie_adr_art, False, 0)

        ' Any value other than TAK (compared in upper case), or no matching attribute, gives
        ' _Ilosc_Worek = 0; TAK gives 1.
        If _Tabela_adr_art.Rows.Count <> 0 Then
            If _Tabela_adr_art.Rows(0).Item("KnA_WartoscTxt").ToString.ToUpper = "TAK" Then
                _Ilosc_Worek = 1
            Else
                _Ilosc_Worek = 0
            End If
        Else
            _Ilosc_Worek = 0
        End If

        ' The second query has the same shape, but the attribute code comes from a different
        ' registry entry; its value selects the template.
        Dim _pole_adr_patkiet As String = "ISNULL(CDN.KntAtrybuty.KnA_WartoscTxt, '') AS KnA_WartoscTxt"
        Dim _tabela_adr_patkiet_sql As String = "CDN.TraNag INNER JOIN CDN.KntAtrybuty ON CDN.TraNag.TrN_PodID = CDN.KntAtrybuty.KnA_PodmiotId AND CDN.TraNag.TrN_PodmiotTyp = CDN.KntAtrybuty.KnA_PodmiotTyp INNER JOIN CDN.DefAtrybuty ON CDN.KntAtrybuty.KnA_DeAId = CDN.DefAtrybuty.DeA_DeAId"
        '#########################################################################################################################
        Dim _zapytanie_adr_patkiet As String = "(CDN.DefAtrybuty.DeA_Kod = '" & Rejestr_Odczytaj("Kod atrybutu z rodzajem etykiety", False).ToString.ToUpper & "') AND (CDN.TraNag.TrN_TrNID = " & _pom_DokumentID & ")"
        '################################################################################################
        Dim _sortowanie_adr_patkiet As String = ""
        Dim _Tabela_adr_patkiet As System.Data.DataTable
        '####################################################################################
        'Ustawienie warunków dla etykiety adresowej
        _Tabela_adr_patkiet = Tabela_Select(_pole_adr_patkiet, _tabela_adr_patkiet_sql, _zapytanie_adr_patkiet, _sortowanie_adr_patkiet, False, 0)

        ' Clearing every flag first stops settings from the previous document from carrying over
        ' into a different template.
        _Czy_Cena = False
        _Czy_Adres = False
        _Czy_Nr_Art = False
        _Czy_wszystkie_etykiety = False

        ' With no such attribute, etykieta_1 is used with only the article number enabled. This
        ' differs from the "" case below, which also enables the address.
        If _Tabela_adr_patkiet.Rows.Count = 0 Then
            btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_1.btw", False, "")
            _Czy_Nr_Art = True
            Exit Sub
        End If

        Dim _Rodzaj_Etykiety As String
        _Rodzaj_Etykiety = _Tabela_adr_patkiet.Rows(0).Item("KnA_WartoscTxt").ToString.ToUpper

        ' Compared in upper case. For a value outside the four cases, every flag stays False and
        ' btFormat keeps the format it already held.
        Select Case _Rodzaj_Etykiety

            ' An attribute that exists but is empty (or NULL, mapped to '' by ISNULL) is treated
            ' like ETYKIETA_1.
            Case "", "ETYKIETA_1"
                btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_1.btw", False, "")
                _Czy_Adres = True
                _Czy_Nr_Art = True
            Case "ETYKIETA_2"
                ' ETYKIETA_2 opens etykieta_3, not etykieta_2. It is the only choice that enables
                ' prices.
                btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_3.btw", False, "")
                _Czy_Cena = True
                _Czy_Adres = False
                _Czy_Nr_Art = False
                _Czy_wszystkie_etykiety = True
            Case "ETYKIETA_3"
                btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_1.btw", False, "")
                _Czy_Adres = True
                _Czy_Nr_Art = False
            Case "ETYKIETA_4"
                btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_2.btw", False, "")
                _Czy_Nr_Art = True

        End Select
    End Sub

    ''' <summary>
    ''' Prints eleven fixed templates one after another, one copy each. It does not depend on
    ''' Wybor_Etykiety or the BarTender started flag.
    ''' </summary>
    Public Sub __DrukujEtykietyPomocniczeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)) Then
            Exit Sub
        End If

        If IsNothing(btFormat) Then
            btFormat = New BarTender.FormatClass()
        End If
        If IsNothing(btApp) Then
            btApp = New BarTender.ApplicationClass()
        End If

        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_D_EANO.btw", False, "")
        ' Each Print waits for the job to be spooled, up to a 1000 ms timeout, before the next
        ' template is opened.
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_D_DOK.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_D_EAN.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_D_EANK.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_D_ROZ.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_KON.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_LOG.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_NIE.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_W_DAN.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_W_DOK.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)
        btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_Z_DOK.btw", False, "")
        btFormat.Print("Job1", True, 1000, Nothing)

    End Sub

    ''' <summary>
    ''' Prints one etykieta_01 label per operator whose Ope_Opis equals the registry marker, in
    ''' surname order; nothing is printed when no operator matches.
    ''' </summary>
    Public Sub __DrukujEtykietyPracownikówToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)) Then
            Exit Sub
        End If

        If IsNothing(btFormat) Then
            btFormat = New BarTender.FormatClass()
        End If
        If IsNothing(btApp) Then
            btApp = New BarTender.ApplicationClass()
        End If

        Dim _pole_oper As String = "Ope_Nazwisko"

        Dim _tabela_oper_sql As String = "CDN.Operatorzy"

        '####################################################################################################
        Dim _zapytanie_oper As String = "(Ope_Opis = '" & Rejestr_Odczytaj("Znacznik dostępu do aplikacji w opisie na karcie operatora", False).ToString & "')"
        '####################################################################################################
        Dim _sortowanie_oper As String = "Ope_Nazwisko"
        Dim _Tabela_oper As System.Data.DataTable
        _Tabela_oper = Tabela_Select(_pole_oper, _tabela_oper_sql, _zapytanie_oper, _sortowanie_oper, True, 0)

        Dim adr_zak As String = Rejestr_Odczytaj("Adres na etykiecie", False).ToString & ""

        If _Tabela_oper.Rows.Count > 0 Then

            btFormat = btApp.Formats.Open(My.Application.Info.DirectoryPath & "\etykieta_01.btw", False, "")

            For Each row As DataRow In _Tabela_oper.Rows
                ' The address is reassigned on every pass before printing, so each label carries
                ' it.
                btFormat.SetNamedSubStringValue("adres", adr_zak)
                Dim nazw As String = ""
                Dim ean As String = ""
                ' Splits the name at its first space. For "Abcd Efgh", InStr gives 5, nazw becomes
                ' "Abcd" and ean becomes "Abc". A name without a space gives InStr 0, so both stay
                ' empty strings.
                nazw = Mid(row.Item("Ope_Nazwisko"), 1, InStr(row.Item("Ope_Nazwisko"), " ")).Trim
                ean = Mid(Mid(row.Item("Ope_Nazwisko"), 1, InStr(row.Item("Ope_Nazwisko"), " ")).Trim, 1, 3)

                ' For "Abcd Efgh", the text from the space on is trimmed to "Efgh". The result is
                ' nazw "Abcd", a line break, "Efgh", and ean "AbcEfg", the first three letters of
                ' each part.
                If InStr(row.Item("Ope_Nazwisko"), " ") <> 0 Then
                    nazw = nazw & vbCrLf
                    nazw = nazw & Mid(row.Item("Ope_Nazwisko"), InStr(row.Item("Ope_Nazwisko"), " ")).Trim
                    ean = ean & Mid(Mid(row.Item("Ope_Nazwisko"), InStr(row.Item("Ope_Nazwisko"), " ")).Trim, 1, 3)
                End If

                btFormat.SetNamedSubStringValue("ean", ean)
                btFormat.SetNamedSubStringValue("nazwisko", nazw)
                btFormat.Print("Job1", True, 1000, Nothing)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Prints one label for the first selected row of DGV_WZ_ELEM into the template chosen by
    ''' Wybor_Etykiety. _czy_orginal decides whether the row's own EAN or its EAN2 drives the
    ''' printed data.
    ''' </summary>
    Public Sub __Drukuj_Ean(ByVal _czy_orginal As Boolean)
        If Not (JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)) Then
            Exit Sub
        End If

        If JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        If _Czy_BarTender_Dziala = False Then
            Komunikat1.Label_Nazwa_Z_EAN.Text = "UWAGA !!!"
            Komunikat1.Label_Opis.Text = "BarTender NIE działa!"
            Komunikat1.ShowDialog(JK_Magazyn)
            Exit Sub
        End If

        ' Only templates whose selection set _Czy_Nr_Art get the article number, prefixed with "NR
        ' ART. ".
        If _Czy_Nr_Art = True Then
            btFormat.SetNamedSubStringValue("nr_art", "NR ART. " & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_NR_ART").Value.ToString)
        End If
        ' The address substring is always filled, whether or not _Czy_Adres is set.
        btFormat.SetNamedSubStringValue("adres", Rejestr_Odczytaj("Adres na etykiecie", False).ToString & "")

        If _Czy_Cena = True Then
            ' When EAN2 is present, the price row is found by the code of the first product with
            ' that EAN; otherwise by the row's own code. Single quotes are doubled so the value
            ' stays inside the SQL literal.
            If JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString.Trim <> "" Then
                _Tabela_Cen = Tabela_Select("*", Rejestr_Odczytaj("Tabela cennika", False).ToString.Trim, "indeks= (SELECT  top (1)   twr_kod from cdn.towary where twr_ean='" & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString.Trim.Replace("'", "''") & "')", "", False, 0)

            Else
                _Tabela_Cen = Tabela_Select("*", Rejestr_Odczytaj("Tabela cennika", False).ToString.Trim, "indeks='" & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_KOD").Value.ToString.Trim.Replace("'", "''") & "'", "", False, 0)

            End If

            If _Tabela_Cen.Rows.Count > 0 Then
                ' The second and third columns of the first price row are taken as net and gross
                ' prices. The ##0.00 format turns 12.5 into "12.50". With no price row, both
                ' fields print the error marker instead.
                btFormat.SetNamedSubStringValue("cena_n", ("Cena netto: ") & Format(_Tabela_Cen.Rows(0).Item(1), "##0.00"))
                btFormat.SetNamedSubStringValue("cena_b", ("Cena brutto: ") & Format(_Tabela_Cen.Rows(0).Item(2), "##0.00"))
            Else
                btFormat.SetNamedSubStringValue("cena_n", "Cena netto: #błąd#")
                btFormat.SetNamedSubStringValue("cena_b", "Cena brutto: #błąd#")
            End If

        End If

        If _czy_orginal = True Then
            btFormat.SetNamedSubStringValue("ean", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN").Value.ToString)
            btFormat.SetNamedSubStringValue("nazwa", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_Nazwa").Value.ToString)
            btFormat.SetNamedSubStringValue("kod", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_KOD").Value.ToString)
        Else
            ' EAN2 is used only when it is non-empty and differs from EAN; otherwise the row's own
            ' EAN, name and code are printed.
            If JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN").Value.ToString <> JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString And JK_Null(JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString, "") <> "" Then
                'pobrac towar na podst eanu
                btFormat.SetNamedSubStringValue("ean", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString)
                Dim _twr_na_eanie As DataTable
                _twr_na_eanie = Tabela_Select("twr_nazwa, twr_kod", "cdn.towary", "twr_ean='" & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN2").Value.ToString.Replace("'", "''") & "'", "", False, 0)
                ' If no product has that EAN, the label keeps EAN2 as its barcode but falls back
                ' to the row's own name and code.
                If _twr_na_eanie.Rows.Count > 0 Then
                    btFormat.SetNamedSubStringValue("nazwa", _twr_na_eanie.Rows(0).Item("twr_nazwa"))
                    btFormat.SetNamedSubStringValue("kod", _twr_na_eanie.Rows(0).Item("twr_kod"))
                Else
                    btFormat.SetNamedSubStringValue("nazwa", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_Nazwa").Value.ToString)
                    btFormat.SetNamedSubStringValue("kod", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_KOD").Value.ToString)
                End If
            Else
                btFormat.SetNamedSubStringValue("ean", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_EAN").Value.ToString)
                btFormat.SetNamedSubStringValue("nazwa", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_Nazwa").Value.ToString)
                btFormat.SetNamedSubStringValue("kod", JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_KOD").Value.ToString)
            End If
        End If

        btFormat.Print("Job1", True, 1000, Nothing)
        ' The spoken message plays only when voice messages are switched on in the main form's
        ' menu.
        If JK_Magazyn.KomunikatyGłosoweToolStripMenuItem.Checked Then
            JK_Powiedz_Co(My.Resources.Odbierz_Etykiete, False)
        End If
    End Sub

    Public Sub __zamknij_BT()
        If Not (JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)) Then
            Exit Sub
        End If

        ' Saves and closes the current format, quits BarTender without saving and releases the COM
        ' object. Any exception, such as one from a format that was never opened, is ignored.
        ' _Czy_BarTender_Dziala and btApp are left as they were.
        Try
            btFormat.Close(BarTender.BtSaveOptions.btSaveChanges)
            btApp.Quit(BarTender.BtSaveOptions.btDoNotSaveChanges)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(btApp)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub __Drukuj_Ean_ZEBRA2(ByVal _czy_orginal As Boolean)

    End Sub

End Module
