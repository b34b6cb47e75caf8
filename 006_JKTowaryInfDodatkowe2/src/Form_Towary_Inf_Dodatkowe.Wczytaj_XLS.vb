' Loads extra product data from an Excel workbook the user picks into seven grids on the form, one
' worksheet per grid: units of measure, barcodes, attributes, descriptions, positioning, languages
' and groups. For each sheet, Rejestr_Odczytaj supplies the sheet name and a '#'-separated list of
' 'source;alias' column pairs, which become an OLE DB SELECT whose result fills a DataTable. Each
' row's Twr_Kod is then checked against CDN.Towary with Tabela_Select. Unmatched codes get the
' '!!! - ' prefix, and that prefix later picks the row icon and the '#C' marker on the dodajopis
' log line. A failure inside one sheet is logged and the loop moves on to the next sheet.
' Button_Zapisz is enabled again only if no exception reaches the outer handler.
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.module_jk_progres
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_Komunikat_Opcje
Imports JK_Bibliotekax_4.Module_JK_Macierz_UI_Opcje
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports System.Data.OleDb

Partial Public Class Form_Towary_Inf_Dodatkowe
    Inherits JK_Bibliotekax_4.Form_Pusta


    ''' <summary>
    ''' Rows are only added to the grids here and nothing is cleared, so running the import twice
    ''' appends the workbook's rows a second time.
    ''' </summary>
    Private Sub Wczytaj_XLS()

        Button_Zapisz.Enabled = False
        OpenFileDialog1.Filter = "Excel 2007|*.xlsx|Excel 97-2003|*.xls"
        OpenFileDialog1.FileName = "*.xlsx"
        OpenFileDialog1.ShowDialog()

        ' Repaints the area the dialog covered before the long import runs.
        Me.Refresh()

        ' Either placeholder means no real file was chosen, so nothing is imported and the save
        ' button stays disabled.
        If OpenFileDialog1.FileName = "*.xls" Or OpenFileDialog1.FileName = "*.xlsx" Then
        Else

            JK_Progres_Pokaz_Center_Form(Me, JK_Progres)

            Try


                'tutaj wczytujemy zawartość pliku do GRID
                Dim conStr As String

                ' The ACE provider with 'Excel 12.0' is used for both .xlsx and .xls. HDR=YES
                ' makes the first sheet row the column names, so the source names in the registry
                ' mapping must match those header cells.
                conStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + OpenFileDialog1.FileName + ";Extended Properties='Excel 12.0;HDR=YES';"

                ' Sheets are processed in this fixed order. Each value from 2 to 8 selects one
                ' registry key pair below and one grid in the second Select Case.
                For Arkusz As Integer = 2 To 8

                    Dim Arkusz_Nazwa As String = ""
                    Dim Arkusz_Kolumny As String = ""
                    Dim Kolumny() As String = Nothing
                    Dim Kolumna As String

                    ' Holds one 'source;alias' pair after splitting: index 0 is the Excel header,
                    ' index 1 is the column name the code below reads.
                    Dim Kolumna_Mapowanie() As String

                    Select Case Arkusz

                        Case 1
                        Case 2
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz JM", False)
                            ' The registry value is split on '#' into entries of the form
                            ' 'source;alias'; for example 'Kod;Twr_Kod#JM;TwJZ_JM' gives two
                            ' entries.
                            Kolumny = Rejestr_Odczytaj("Arkusz JM - kolumny", False).ToString.Split("#")
                        Case 3
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Kody Kreskowe", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Kody Kreskowe - kolumny", False).ToString.Split("#")
                        Case 4
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Atrybuty", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Atrybuty - kolumny", False).ToString.Split("#")
                        Case 5
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Opisy", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Opisy - kolumny", False).ToString.Split("#")
                        Case 6
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Pozycjonowanie", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Pozycjonowanie - kolumny", False).ToString.Split("#")
                        Case 7
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Języki (nazwy/opisy)", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Języki (nazwy/opisy) - kolumny", False).ToString.Split("#")
                        Case 8
                            Arkusz_Nazwa = Rejestr_Odczytaj("Arkusz Grupy", False)
                            Kolumny = Rejestr_Odczytaj("Arkusz Grupy - kolumny", False).ToString.Split("#")
                        Case Else
                            Dim Test As Object = 0

                    End Select

                    Try

                        For Each Kolumna In Kolumny

                            ' An entry with no ';' yields a one-element array, so reading index 1
                            ' on the next line throws and this sheet is skipped via the inner
                            ' Catch.
                            Kolumna_Mapowanie = Kolumna.Split(";")

                            ' Builds the select list, with ' , ' only before the second and later
                            ' items. 'Kod;Twr_Kod#JM;TwJZ_JM' becomes ' [Kod] as [Twr_Kod]  ,
                            ' [JM] as [TwJZ_JM] ', so the DataTable columns carry the alias names
                            ' used below.
                            Arkusz_Kolumny = Arkusz_Kolumny & IIf(Arkusz_Kolumny.Trim = "", "", " , ") & " [" & Kolumna_Mapowanie(0) & "] as [" & Kolumna_Mapowanie(1) & "] "

                        Next


                        ' The OLE DB Excel provider addresses a worksheet as [Name$]. A sheet
                        ' named JM with one mapping gives 'SELECT  [Kod] as [Twr_Kod]  FROM
                        ' [JM$]'.
                        Dim sqlStr As String = "SELECT " & Arkusz_Kolumny & " FROM [" & Arkusz_Nazwa & "$]"
                        ' The DataTable is filled while the connection is open and keeps its rows
                        ' after the Using block disposes the connection.
                        Dim dt As New DataTable
                        Using con As New OleDbConnection(conStr)
                        con.Open()
                        Dim cmd As New OleDbCommand(sqlStr, con)
                        Dim oleDA As New OleDbDataAdapter(cmd)
                        oleDA.Fill(dt)
                        oleDA.Dispose()
                        cmd.Dispose()
                        con.Close()
                        con.Dispose()
                        End Using

                        ' Each branch turns dt rows into object arrays whose positions must match
                        ' the target grid's column order, since Rows.Add fills cells by position.
                        Select Case Arkusz

                            Case 1
                            Case 2
                                'Jednostki miary 

                                dodajopis("Wczytuję jednostki miary...")

                                ' TwrKod and TwrNazwa are declared outside the row loop but are
                                ' assigned in both branches for every row with a code, so no value
                                ' carries over between rows.
                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "


                                ' Every mapping must alias some column to Twr_Kod. Otherwise
                                ' reading it throws for the first row and the rest of this sheet
                                ' is skipped.
                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        ' Single quotes in the code are doubled to keep the SQL
                                        ' literal intact: a code A'B is sent as Twr_Kod ='A''B'.
                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            ' When the product exists, the grid shows the code and
                                            ' name as stored in CDN.Towary, not as typed in the
                                            ' sheet.
                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                        Else

                                            ' For a missing product, the sheet's code is kept
                                            ' after the '!!! - ' prefix. For example, ABC becomes
                                            ' '!!! - ABC', and ABC also goes into the name after
                                            ' the not-found text.
                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Seven cells for the units grid: status icon, -1, code,
                                        ' name, unit, and the two conversion values from the
                                        ' sheet.
                                        Dim Wiersz() As Object = New Object(6) {}

                                        ' The first six characters of TwrKod are exactly '!!! - '
                                        ' only for unmatched rows, so '!!! - ABC' gets the PUSTE
                                        ' icon and a matched code gets the ZAPISZ_OK icon.
                                        Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                        ' Column 1 receives -1 in every branch except groups,
                                        ' where it carries the TwGID returned by
                                        ' OPT_Grupa_Oddaj_TwGID.
                                        Wiersz(1) = -1
                                        Wiersz(2) = TwrKod
                                        Wiersz(3) = TwrNazwa
                                        Wiersz(4) = TR_1("TwJZ_JM")
                                        Wiersz(5) = TR_1("TwJZ_JMPrzelicznikL")
                                        Wiersz(6) = TR_1("TwJZ_JMPrzelicznikM")


                                        ' The same prefix test adds '#C' to log lines for
                                        ' unmatched products, the marker also used on every error
                                        ' message passed to dodajopis. Cells are joined with '#'.
                                        dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(2) & "#" & Wiersz(4) & "#" & Wiersz(5) & "#" & Wiersz(6))

                                        Dim numer_Wiersza As Integer = DGV_JM.Rows.Add(Wiersz)
                                        ' Row height is adjusted to the newly added row's content
                                        ' using the index that Rows.Add returns.
                                        DGV_JM.AutoResizeRow(numer_Wiersza)

                                    Else

                                        ' Rows with an empty or blank code are not added to any
                                        ' grid; only this marked log line records them.
                                        dodajopis("#CBrak kodu towaru!")

                                    End If


                                Next


                            ' Barcodes follow the same lookup and marking as units; only the last
                            ' three cells differ.
                            Case 3

                                'Kody kreskowe

                                dodajopis("Wczytuję kody kreskowe...")

                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "

                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                        Else

                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Seven cells for the barcode grid: icon, -1, code, name,
                                        ' EAN, its unit and the default flag.
                                        Dim Wiersz() As Object = New Object(6) {}
                                        Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                        Wiersz(1) = -1
                                        Wiersz(2) = TwrKod
                                        Wiersz(3) = TwrNazwa
                                        Wiersz(4) = TR_1("TwE_EAN")
                                        Wiersz(5) = TR_1("TwE_JM")
                                        Wiersz(6) = TR_1("TwE_Domyslny")

                                        dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(2) & "#" & Wiersz(4) & "#" & Wiersz(5) & "#" & Wiersz(6))

                                        Dim numer_Wiersza As Integer = DGV_EAN.Rows.Add(Wiersz)
                                        DGV_EAN.AutoResizeRow(numer_Wiersza)

                                    Else

                                        dodajopis("#CBrak kodu towaru!")

                                    End If

                                Next

                            ' The sheet has already been queried at this point, so a missing
                            ' attributes sheet is still reported as an error even when the licence
                            ' check below adds no rows.
                            Case 4

                                'Atyrybuty

                                If _Licencja_WersjaNr = 0 Then

                                    ' With _Licencja_WersjaNr equal to 0, no attribute rows are
                                    ' added; the log line is the only result for this sheet.
                                    dodajopis("#CTwoja licencja nie zawiera importu atybutów! W celu dokupienia licencji na atrybuty, skontaktuj się ze sprzedawcą.")

                                Else

                                    dodajopis("Wczytuję atrybuty...")

                                    Dim Tabela_Towaru As New DataTable
                                    Dim TwrKod As String = "!!! - "
                                    Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "

                                    For Each TR_1 As DataRow In dt.Rows

                                        If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                            Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                            If Tabela_Towaru.Rows.Count > 0 Then

                                                TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                                TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                            Else

                                                TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                                TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                            End If

                                            ' Six cells for the attribute grid: icon, -1, code,
                                            ' name, attribute code and its text value.
                                            Dim Wiersz() As Object = New Object(5) {}
                                            Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                            Wiersz(1) = -1
                                            Wiersz(2) = TwrKod
                                            Wiersz(3) = TwrNazwa
                                            Wiersz(4) = TR_1("DeA_Kod")
                                            Wiersz(5) = TR_1("TwA_WartoscTxt")

                                            dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(2) & "#" & Wiersz(4) & "#" & Wiersz(5))

                                            Dim numer_Wiersza As Integer = DGV_Atrybuty.Rows.Add(Wiersz)
                                            DGV_Atrybuty.AutoResizeRow(numer_Wiersza)


                                        Else

                                            dodajopis("#CBrak kodu towaru!")

                                        End If

                                    Next

                                End If

                            ' Descriptions put the ESS_Nazwa and Jezyk values ahead of the product
                            ' code, so the code and name move to positions 4 and 5.
                            Case 5

                                'Opisy

                                dodajopis("Wczytuję opisy...")

                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "

                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                        Else

                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Eight cells: icon, -1, ESS_Nazwa, Jezyk, code, name,
                                        ' HTML name and HTML description.
                                        Dim Wiersz() As Object = New Object(7) {}
                                        Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                        Wiersz(1) = -1
                                        Wiersz(2) = TR_1("ESS_Nazwa")
                                        Wiersz(3) = TR_1("Jezyk")
                                        Wiersz(4) = TwrKod
                                        Wiersz(5) = TwrNazwa
                                        Wiersz(6) = TR_1("TwrJ_NazwaHTML")
                                        Wiersz(7) = TR_1("TwrJ_OpisHTML")

                                        ' The log line starts at position 3 and leaves out
                                        ' ESS_Nazwa.
                                        dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(3) & "#" & Wiersz(4) & "#" & Wiersz(5) & "#" & Wiersz(6) & "#" & Wiersz(7))

                                        Dim numer_Wiersza As Integer = DGV_Opisy.Rows.Add(Wiersz)
                                        DGV_Opisy.AutoResizeRow(numer_Wiersza)

                                    Else

                                        dodajopis("#CBrak kodu towaru!")

                                    End If

                                Next

                            ' Positioning uses the same leading layout as descriptions, followed
                            ' by six text fields from the sheet.
                            Case 6

                                'Pozycjonowanie

                                dodajopis("Wczytuję pozycjonowanie...")

                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "

                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                        Else

                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Twelve cells: icon, -1, ESS_Nazwa, Jezyk, code, name,
                                        ' then title, link, keywords, meta description, short
                                        ' description and search text.
                                        Dim Wiersz() As Object = New Object(11) {}
                                        Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                        Wiersz(1) = -1
                                        Wiersz(2) = TR_1("ESS_Nazwa")
                                        Wiersz(3) = TR_1("Jezyk")
                                        Wiersz(4) = TwrKod
                                        Wiersz(5) = TwrNazwa
                                        Wiersz(6) = TR_1("TwrJ_MetaTytul")
                                        Wiersz(7) = TR_1("TwrJ_Link")
                                        Wiersz(8) = TR_1("TwrJ_MetaSlowaKluczowe")
                                        Wiersz(9) = TR_1("TwrJ_MetaOpis")
                                        Wiersz(10) = TR_1("TwrJ_OpisKrotki")
                                        Wiersz(11) = TR_1("TwrJ_Szukaj")

                                        ' The log line lists positions 3, 2 and 4 through 9; the
                                        ' short description and search text are not logged.
                                        dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(3) & "#" & Wiersz(2) & "#" & Wiersz(4) & "#" & Wiersz(5) & "#" & Wiersz(6) & "#" & Wiersz(7) & "#" & Wiersz(8) & "#" & Wiersz(9))

                                        Dim numer_Wiersza As Integer = DGV_Pozycjonowanie.Rows.Add(Wiersz)
                                        DGV_Pozycjonowanie.AutoResizeRow(numer_Wiersza)

                                    Else

                                        dodajopis("#CBrak kodu towaru!")

                                    End If

                                Next

                            ' Languages keep the lookup for the code, but the name column is
                            ' filled from the sheet instead of the database.
                            Case 7

                                'Języki (nazwy/opisy)

                                dodajopis("Wczytuję Języki (nazwy/opisy)...")

                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "

                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            ' For a matched product, the name shown is the sheet's
                                            ' TwrJ_Nazwa, not Twr_Nazwa from CDN.Towary; unmatched
                                            ' rows still show the not-found text.
                                            TwrNazwa = TR_1("TwrJ_Nazwa")

                                        Else

                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Six cells: icon, -1, Jezyk, code, name and TwrJ_Opis.
                                        Dim Wiersz() As Object = New Object(5) {}
                                        Wiersz(0) = IIf(Mid(TwrKod, 1, 6) = "!!! - ", My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                        Wiersz(1) = -1
                                        Wiersz(2) = TR_1("Jezyk")
                                        Wiersz(3) = TwrKod
                                        Wiersz(4) = TwrNazwa
                                        Wiersz(5) = TR_1("TwrJ_Opis")

                                        dodajopis(IIf(Mid(TwrKod, 1, 6) = "!!! - ", "#C", "") & "        => Dodaję pozycję: " & Wiersz(3) & "#" & Wiersz(2) & "#" & Wiersz(4) & "#" & Wiersz(5))

                                        Dim numer_Wiersza As Integer = DGV_Jezyki.Rows.Add(Wiersz)
                                        DGV_Jezyki.AutoResizeRow(numer_Wiersza)

                                    Else

                                        dodajopis("#CBrak kodu towaru!")

                                    End If

                                Next

                            ' Groups carry a second check: besides the product, the group path
                            ' must resolve to a TwGID.
                            Case 8

                                'Grupy

                                dodajopis("Wczytuję Grupy...")

                                Dim Tabela_Towaru As New DataTable
                                Dim TwrKod As String = "!!! - "
                                Dim TwrNazwa As String = "!!! Brak takiego towaru !!! - "
                                Dim Grupa As String = "!!! Brak takiej grupy !!! - "

                                For Each TR_1 As DataRow In dt.Rows

                                    If TR_1("Twr_Kod").ToString.Trim <> "" Then

                                        Tabela_Towaru = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twr_Kod, Twr_Nazwa", "CDN.Towary", "Twr_Kod ='" & TR_1("Twr_Kod").ToString.Trim.Replace("'", "''") & "'", "", False, EnumConnectionParameters_Operation._null)

                                        If Tabela_Towaru.Rows.Count > 0 Then

                                            TwrKod = Tabela_Towaru.Rows(0)("Twr_Kod")
                                            TwrNazwa = Tabela_Towaru.Rows(0)("Twr_Nazwa")

                                        Else

                                            TwrKod = "!!! - " & TR_1("Twr_Kod").ToString.Trim
                                            TwrNazwa = "!!! Brak takiego towaru !!! - " & TR_1("Twr_Kod").ToString.Trim

                                        End If

                                        ' Only rows whose Grupa contains a backslash are added;
                                        ' rows without one are skipped with no log line.
                                        If InStr(TR_1("Grupa"), "\") > 0 Then

                                            ' OPT_Grupa_Oddaj_TwGID resolves the path to an
                                            ' integer. Values of 0 or more count as found, and -1
                                            ' or less is treated as not found.
                                            Dim TwGID As Integer = OPT_Grupa_Oddaj_TwGID(TR_1("Grupa"))

                                            If TwGID > -1 Then

                                                Grupa = TR_1("Grupa")

                                            Else

                                                Grupa = "!!! Brak takiej grupy !!! - " & TR_1("Grupa")
                                            End If

                                            ' Five cells: icon, TwGID, group path, code and name.
                                            Dim Wiersz() As Object = New Object(4) {}
                                            ' The empty icon is shown when either the product or
                                            ' the group is missing; the OK icon only when both
                                            ' resolved.
                                            Wiersz(0) = IIf(((Mid(TwrKod, 1, 6) = "!!! - ") Or (Mid(Grupa, 1, 6) = "!!! Br")), My.Resources.PUSTE_ICO_16x16, My.Resources.ZAPISZ_OK_16x16)
                                            Wiersz(1) = TwGID
                                            Wiersz(2) = Grupa
                                            Wiersz(3) = TwrKod
                                            Wiersz(4) = TwrNazwa

                                            ' The log line marks the row with '#C' under the same
                                            ' either-missing rule and lists code, group and name.
                                            dodajopis(IIf(((Mid(TwrKod, 1, 6) = "!!! - ") Or (Mid(Grupa, 1, 6) = "!!! Br")), "#C", "") & "        => Dodaję pozycję: " & Wiersz(3) & "#" & Wiersz(2) & "#" & Wiersz(4))


                                            Dim numer_Wiersza As Integer = DGV_Grupy.Rows.Add(Wiersz)
                                            DGV_Grupy.AutoResizeRow(numer_Wiersza)

                                        End If



                                    Else

                                        dodajopis("#CBrak kodu towaru!")

                                    End If

                                Next

                            Case Else
                                Dim Test As Object = 0

                        End Select

                    Catch ex As Exception
                        Dim Test_Blad As Object = 0
                        ' Only the message is logged. Rows added before the failure stay in the
                        ' grid, and the outer loop continues with the next sheet.
                        dodajopis("#CBłąd! " & ex.Message)
                    End Try

                Next


                ' Reached after all seven sheets have been tried, including sheets whose errors
                ' were logged by the inner handler.
                dodajopis("Koniec dodawania poazycji.")
                ' Saving is enabled only here, so an exception that reaches the outer Catch leaves
                ' Button_Zapisz disabled.
                Button_Zapisz.Enabled = True

            Catch ex As Exception
                ' The progress indicator is hidden before the modal error dialog so it does not
                ' remain over the form.
                JK_Progres_Ukryj(JK_Progres)
                ' Shows the exception message in a red warning box with a single OK button.
                JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", ex.Message, "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            End Try

            JK_Progres_Ukryj(JK_Progres)

        End If

    End Sub


End Class
