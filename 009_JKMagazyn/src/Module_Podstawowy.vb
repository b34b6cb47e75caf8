' Runs the barcode-scanning workflow of the JK_Magazyn warehouse form: an operator logs in, picks
' a stock document, scans goods against its lines, and then saves or discards the counted
' quantities. Scanned counts live in dbo.JK_Magazyn_Elem tracking rows keyed by document, line
' element and operator. Before any scan is matched, Odswiez_Dane_WZ_Elem rebuilds those rows and
' the DGV_WZ_ELEM grid, because Wcisnieto_Klwaisz_DGV_WZ_Elem searches the grid's DataTable.
' Function keys, keypad digits and scanned labels starting with "_" all go through
' Wykonaj_Klawisz_F, which decides what to do from the panel buttons that are visible and enabled.
' The methods share global state, such as __Operator_Kod, _pom_DokumentID, _Sesja, the scan buffer
' _ZESKANOWANY_STRING and the _Odswiezanie_Tabeli flag; Dodaj_Tabele creates the database objects
' the queries need.
Imports System.Windows.Forms
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports System.Data
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Okna_Wysrodkowane
Imports System.IO

Module Module_Podstawowy

    ''' <summary>
    ''' When True, a scan may push a line's scanned quantity above the document quantity, and
    ''' Odswiez_Dane_WZ_Elem colours positive surplus cells; when False, such scans only produce a
    ''' warning.
    ''' </summary>
    Public _Pozwalaj_Na_Nadwyzki As Boolean = False
    ''' <summary>
    ''' When True, a scanned EAN that matches no document line but exists in CDN.TwrEan is added as
    ''' an extra tracking row with document quantity 0; when False, the scan is reported as unknown
    ''' goods.
    ''' </summary>
    Public _Zezwalaj_Na_Towar_Spoza_Dokumentu As Boolean = False

    ''' <summary>
    ''' Makes text usable inside a single-quoted SQL literal by doubling each apostrophe, so
    ''' "O'Neil" becomes "O''Neil"; Nothing gives an empty string, so callers never get a null back.
    ''' </summary>
    Private Function Tekst_SQL(ByVal _tekst As String) As String
        If _tekst Is Nothing Then Return ""
        Return _tekst.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Escapes text for a LIKE pattern in a DataTable.Select filter, where "*" and "%" are
    ''' wildcards and brackets are the escape syntax: each of [, ], * and % is wrapped in brackets,
    ''' and an apostrophe is doubled for the quoted filter literal. For example "50%" becomes
    ''' "50[%]" and "A*B" becomes "A[*]B".
    ''' </summary>
    Private Function Tekst_Filtr_Like(ByVal _tekst As String) As String
        If _tekst Is Nothing Then Return ""
        Dim _wynik As New System.Text.StringBuilder
        For Each _znak As Char In _tekst
            Select Case _znak
                Case "["c, "]"c, "*"c, "%"c
                    _wynik.Append("[").Append(_znak).Append("]")
                Case "'"c
                    _wynik.Append("''")
                Case Else
                    _wynik.Append(_znak)
            End Select
        Next
        Return _wynik.ToString
    End Function

    ''' <summary>
    ''' Marks every tracking row of the current document and operator as saved (Zapisane = 1), so a
    ''' later Pomin_Zmiany, which deletes only rows with Zapisane = 0, no longer removes them.
    ''' </summary>
    Public Sub Zapisz_Zmiany()
        Tabela_WykonajPolecenie("UPDATE dbo.JK_Magazyn_Elem SET JK_Mag_Elem_Zapisane = 1 where JK_Mag_Elem_DokID=" & _pom_DokumentID & " and JK_Mag_Elem_Operator = '" & Tekst_SQL(__Operator_Kod) & "'")
    End Sub
    ''' <summary>
    ''' Handles one key or scanner character for the element grid. Ordinary characters build up
    ''' _ZESKANOWANY_STRING, and Enter, "+" or "-" process the buffer: it parses an optional
    ''' quantity, finds the matching grid rows, checks the operator and the quantity limits, and
    ''' records the scan through Dodaj_Ilosc. When _Czy_Kolektor is True, results go to the status
    ''' form instead of modal dialogs, and voice prompts are skipped.
    ''' </summary>
    Public Sub Wcisnieto_Klwaisz_DGV_WZ_Elem(ByVal _key As Char, ByVal _Czy_Kolektor As Boolean)
        Dim _pom_liczba_zaznaczonych As Object = JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count
        ' While a grid refresh is running (the flag is set by both Odswiez methods), the buffered
        ' scan is thrown away so it is not matched against a half-loaded table; the operator sees
        ' a wait message instead.
        If _Odswiezanie_Tabeli Then
            _ZESKANOWANY_STRING = ""
            Komunikat1.Label_Nazwa_Z_EAN.Text = "Uwaga!"
            Komunikat1.Label_Opis.Text = "Odświeżanie danych, proszę czekać..."
            ' Komunikat1._czas is raised to 5 for this modal message and set back to 2 after
            ' ShowDialog returns, so later messages use the value 2 again.
            Komunikat1._czas = 5
            Komunikat1.ShowDialog(JK_Magazyn)

            Komunikat1._czas = 2
            JK_Magazyn.Label_Wybrany_Dokument.Text = JK_Magazyn.TextBox_Dokument.Text.Trim
            Application.DoEvents()
            Exit Sub
        End If


        ' And binds tighter than Or, so processing starts on Enter alone, or on "+"/"-" only when
        ' a grid row is selected; in both cases pom_komunikat must be False. Any other key takes
        ' the Else branch and is appended to the buffer.
        If (_key = vbCr Or (_key = "+" Or _key = "-") And JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count > 0) And pom_komunikat = False Then
            ' A buffer starting with "_" is a command label, not a product code: it is dispatched
            ' by Wykonaj_Etykiete_Dodatkowa and no quantity is recorded.
            If Mid(_ZESKANOWANY_STRING, 1, 1) = "_" Then
                Wykonaj_Etykiete_Dodatkowa(_ZESKANOWANY_STRING) : JK_Magazyn.DGV_WZ_ELEM.Focus()
            Else
                ' One piece per scan unless the buffer carries its own quantity, as parsed below.
                Dim _ilosc As Double = 1
                ' A scan longer than 15 characters, with no semicolon and ending in four digits,
                ' carries the quantity in those last four characters: a 17-character scan ending
                ' in "0005" gives quantity 5 and leaves the first 13 characters as the code to
                ' search.
                If _ZESKANOWANY_STRING.Length > 15 And InStr(_ZESKANOWANY_STRING, ";") <= 0 Then
                    If IsNumeric(Mid(_ZESKANOWANY_STRING, _ZESKANOWANY_STRING.Length - 3, 4)) Then
                        _ilosc = Mid(_ZESKANOWANY_STRING, _ZESKANOWANY_STRING.Length - 3, 4)
                        _ZESKANOWANY_STRING = Mid(_ZESKANOWANY_STRING, 1, _ZESKANOWANY_STRING.Length - 4)
                    End If
                End If
                ' The form "code;quantity" sets the quantity explicitly; a dot is replaced by a
                ' comma before IsNumeric and the implicit Double conversion, which both follow the
                ' current culture, so "ABC;2.5" gives code "ABC" and quantity 2.5 where the comma
                ' is the decimal separator.
                If InStr(_ZESKANOWANY_STRING, ";") > 0 Then
                    If IsNumeric(_ZESKANOWANY_STRING.Split(";")(1).Replace(".", ",")) Then
                        _ilosc = _ZESKANOWANY_STRING.Split(";")(1).Replace(".", ",")
                        _ZESKANOWANY_STRING = _ZESKANOWANY_STRING.Split(";")(0)
                    End If
                End If
                ' -999 stands for "no row selected" and is passed to Dodaj_Ilosc unchanged when
                ' the grid has no selection.
                Dim _Wybrane_ID As Integer = -999
                If JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count > 0 Then
                    _Wybrane_ID = JK_Null(JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_ELEMID").Value, 0)
                End If

                Dim Wiersze() As DataRow

                Dim pom_dt As DataTable
                ' The grid's DataSource must be the DataTable loaded by Odswiez_Dane_WZ_Elem; the
                ' filters below use that table's column names (TrE_TrEID, TrE_TwrEAN,
                ' TrE_TwrEAN_x).
                pom_dt = JK_Magazyn.DGV_WZ_ELEM.DataSource
                ' "+" and "-" ignore any parsed quantity and force +1 or -1, applied to the
                ' selected row found by its element ID rather than by the scanned code.
                If _key = "+" Then
                    _ilosc = 1
                    If JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count > 0 Then
                        Wiersze = pom_dt.Select("TrE_TreID = " & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_ELEMID").Value)
                    Else
                        Wiersze = pom_dt.Select("TrE_TwrEAN like '" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "' or TrE_TwrEAN_x like '%" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "%'")
                    End If
                ElseIf _key = "-" Then
                    _ilosc = -1
                    If JK_Magazyn.DGV_WZ_ELEM.SelectedRows.Count > 0 Then
                        Wiersze = pom_dt.Select("TrE_TreID = " & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_ELEMID").Value)
                    Else
                        Wiersze = pom_dt.Select("TrE_TwrEAN like '" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "' or TrE_TwrEAN_x like '%" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "%'")
                    End If
                Else
                    ' On Enter the code is first matched exactly against the line's main EAN; only
                    ' if nothing matches is the list of all the goods' EANs searched.
                    Wiersze = pom_dt.Select("TrE_TwrEAN like '" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "'")
                    If Wiersze.Length = 0 Then
                        oo()
                        ' TrE_TwrEAN_x holds every EAN of the goods joined by ";" (built by
                        ' dbo.JK_EAN_x), so a contains-match finds goods scanned by a secondary
                        ' barcode.
                        Wiersze = pom_dt.Select("TrE_TwrEAN_x like '%" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "%'")
                        If Wiersze.Length <> 0 Then '<--- wykryto towar w pm
                            ' A hit through a secondary EAN needs a unit conversion: only
                            ' non-default EANs (TwE_Domyslny = 0) that have a unit row in
                            ' CDN.TwrJMZ are looked up, to get the unit and conversion factors
                            ' belonging to that barcode.
                            Dim pom_dt_EAN As DataTable = Tabela_Select("TwE_JM, TwE_TwrID, TwJZ_JMPrzelicznikL, TwJZ_JMPrzelicznikM", "CDN.TwrEan INNER JOIN CDN.TwrJMZ ON CDN.TwrEan.TwE_TwrID = CDN.TwrJMZ.TwJZ_TwrID AND CDN.TwrEan.TwE_JM = CDN.TwrJMZ.TwJZ_JM", "(CDN.TwrEan.TwE_EAN = '" & Tekst_SQL(_ZESKANOWANY_STRING) & "') AND (CDN.TwrEan.TwE_Domyslny = 0)", "")
                            ' A contains-match with no such non-default EAN row is treated as
                            ' unknown goods: the operator is told and the scan ends here without
                            ' recording anything.
                            If pom_dt_EAN.Rows.Count = 0 Then
                                Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                                If _Czy_Kolektor Then
                                    Form_Status_Formatka.Focus()
                                    Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Brak takiego towaru !")
                                Else
                                    Komunikat1.Label_Opis.Text = "Brak takiego towaru !"
                                    Komunikat1.ShowDialog(JK_Magazyn)
                                End If
                                ' The buffer is cleared before the label is rebuilt, so the label
                                ' shows only the document number without an "ean =>" suffix.
                                _ZESKANOWANY_STRING = ""
                                JK_Magazyn.Label_Wybrany_Dokument.Text = JK_Magazyn.TextBox_Dokument.Text.Trim & IIf(_ZESKANOWANY_STRING.Trim <> "", "   ean => " & _ZESKANOWANY_STRING, "")
                                Exit Sub
                            End If

                            Dim TwJZ_JM As String = pom_dt_EAN.Rows(0)("TwE_JM")
                            Dim JMPrzelicznikL As Double = pom_dt_EAN.Rows(0)("TwJZ_JMPrzelicznikL")
                            Dim JMPrzelicznikM As Double = pom_dt_EAN.Rows(0)("TwJZ_JMPrzelicznikM")


                            Dim pom_dt_BZ As DataTable
                            ' The base-unit query returns constant factors 1 and 1, so the first
                            ' conversion step below only rounds the quantity to four decimals.
                            pom_dt_BZ = Tabela_Select("Twr_JM, 1 as JMPrzelicznikL, 1 as JMPrzelicznikM", "CDN.Towary", "(Twr_TwrID = " & pom_dt_EAN.Rows(0)("TwE_TwrID") & ") " & " ")
                            Dim JMZ_BZ As String = pom_dt_BZ.Rows(0)("Twr_JM")
                            Dim JMPrzelicznikL_BZ As Double = pom_dt_BZ.Rows(0)("JMPrzelicznikL")
                            Dim JMPrzelicznikM_BZ As Double = pom_dt_BZ.Rows(0)("JMPrzelicznikM")


                            ' Each step is M * quantity / L rounded to 4 places, away from zero.
                            ' Example: scanning 1 with a barcode whose unit has L = 1 and M = 12
                            ' gives _Ilosc_BZ = 1 and _Ilosc_JMZ = 12.
                            Dim _Ilosc_BZ As Double = Math.Round(JMPrzelicznikM_BZ * _ilosc / JMPrzelicznikL_BZ, 4, MidpointRounding.AwayFromZero)
                            Dim _Ilosc_JMZ As Double = Math.Round(JMPrzelicznikM * _Ilosc_BZ / JMPrzelicznikL, 4, MidpointRounding.AwayFromZero)

                            Dim _JM_Towar As String = Wiersze(0)("TrE_Jm").ToString.Trim.ToUpper

                            Dim pom_dt_B1 As DataTable
                            ' Reads the conversion factors for the unit used on the matched
                            ' document line (TrE_Jm, trimmed and upper-cased) so the quantity can
                            ' be expressed in that line's unit.
                            pom_dt_B1 = Tabela_Select("TwJZ_JMPrzelicznikL, TwJZ_JMPrzelicznikM", "CDN.TwrJMZ", "(TwJZ_TwrID = " & pom_dt_EAN.Rows(0)("TwE_TwrID") & ") AND (TwJZ_JM = N'" & Tekst_SQL(_JM_Towar) & "')")

                            Dim JMPrzelicznikL_B1 As Double = pom_dt_B1.Rows(0)("TwJZ_JMPrzelicznikL")
                            Dim JMPrzelicznikM_B1 As Double = pom_dt_B1.Rows(0)("TwJZ_JMPrzelicznikM")

                            ' Final step into the line's unit: with line factors L = 1 and M = 1,
                            ' the 12 from the example above stays 12, and that value replaces
                            ' _ilosc for the rest of the method.
                            Dim _Ilosc_B1 As Double = Math.Round(JMPrzelicznikM_B1 * _Ilosc_JMZ / JMPrzelicznikL_B1, 4, MidpointRounding.AwayFromZero)
                            _ilosc = _Ilosc_B1
                        End If

                    End If
                End If

                ' Reached when no document line matched; pom_komunikat must still be False.
                If Wiersze.Length = 0 And pom_komunikat = False Then
                    If _Zezwalaj_Na_Towar_Spoza_Dokumentu Then
                        ' The LEFT OUTER JOIN accepts an EAN even when its unit has no CDN.TwrJMZ
                        ' row, and any EAN is accepted, default or not; only the row count and
                        ' TwE_TwrID are used.
                        Dim pom_dt_EAN As DataTable = Tabela_Select("TwE_JM, TwE_Domyslny, TwE_TwrID, TwJZ_JMPrzelicznikL, TwJZ_JMPrzelicznikM", "CDN.TwrEan LEFT OUTER JOIN CDN.TwrJMZ ON CDN.TwrEan.TwE_TwrID = CDN.TwrJMZ.TwJZ_TwrID AND CDN.TwrEan.TwE_JM = CDN.TwrJMZ.TwJZ_JM", "(CDN.TwrEan.TwE_EAN = '" & Tekst_SQL(_ZESKANOWANY_STRING) & "') ")

                        If pom_dt_EAN.Rows.Count > 0 Then
                            Dim Sql As String = ""
                            ' The row is created with document quantity 0 and scanned quantity 0.
                            ' After the reload, a positive scan of these goods compares against 0,
                            ' so it is counted only when _Pozwalaj_Na_Nadwyzki is True; otherwise
                            ' the completed-line check below reports it as already complete.
                            Sql &= " INSERT INTO JK_Magazyn_Elem " & vbNewLine
                            Sql &= " ( JK_Mag_Elem_Ilosc_Dok, JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_Operator, JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Sesja, JK_Mag_Elem_Zapisane, JK_Mag_Elem_TwrID                                            , JK_Mag_Elem_Ilosc_Skan_Nadwyzka) " & vbNewLine
                            Sql &= " values " & vbNewLine
                            Sql &= " (   0,                        @DokID      ,      	@ID   	   ,           @Oper	  ,     0     ,   @Sesja   ,         0	       ,    (select Twe_TwrID from CDN.TwrEan WHERE (CDN.TwrEan.TwE_EAN = @EAN))	,   0) " & vbNewLine
                            ' Goods from outside the document get a negative element ID (minus the goods ID): skipping changes removes them.
                            Dim Polecenie As New SqlClient.SqlCommand(Sql, Tabela_WykonajPolecenie_Baza_Command.Connection)
                            ' Unlike the other statements in this module, this insert uses
                            ' parameters, on the connection of
                            ' Tabela_WykonajPolecenie_Baza_Command; @EAN feeds the subquery that
                            ' fills JK_Mag_Elem_TwrID.
                            Polecenie.Parameters.AddWithValue("@DokID", _pom_DokumentID)
                            Polecenie.Parameters.AddWithValue("@ID", -CInt(pom_dt_EAN.Rows(0)("TwE_TwrID")))
                            Polecenie.Parameters.AddWithValue("@Oper", __Operator_Kod)
                            Polecenie.Parameters.AddWithValue("@Sesja", _Sesja.ToString)
                            Polecenie.Parameters.AddWithValue("@EAN", _ZESKANOWANY_STRING)
                            Polecenie.ExecuteNonQuery()

                            ' After the insert, the grid is reloaded from the document's tracking
                            ' rows, which now hold this product, and the scan is searched again in it.
                            Odswiez_Dane_WZ_Elem(False)
                            Dim Wiersze_Operator_pom_dt As DataTable = JK_Magazyn.DGV_WZ_ELEM.DataSource

                            Wiersze = Wiersze_Operator_pom_dt.Select("TrE_TwrEAN like '" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "' or TrE_TwrEAN_x like '%" & Tekst_Filtr_Like(_ZESKANOWANY_STRING) & "%'")

                        End If
                    Else
                        oo()
                    End If
                End If
                ' Walks the matched rows in grid order. A scan is recorded on at most one row:
                ' every path that records a quantity leaves the loop with Exit For.
                If Wiersze.Length <> 0 And pom_komunikat = False Then
                    Dim licznik_petli As Integer = 0
                    For licznik_petli = 0 To Wiersze.Length - 1
                        ' Tracking is looked up by document and goods ID, not by line element, so
                        ' the first tracking row of that product decides the owning operator and
                        ' the scanned count.
                        Dim pom_dt_Operator As DataTable = Tabela_Select("isnull(JK_Mag_Elem_Operator,'') as oper, JK_Mag_Elem_Ilosc_Skan", "dbo.JK_Magazyn_Elem", "(JK_Mag_Elem_DokID = " & _pom_DokumentID & ") AND (JK_Mag_Elem_TwrID = " & JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0) & ") ")
                        ' _pom_ilosc is the document quantity of the matched grid row, i.e. the
                        ' upper limit when surplus is not allowed.
                        Dim _pom_ilosc As Double = JK_Null(Wiersze(licznik_petli)("TrE_IloscJM"), 0)
                        ' The goods already have a tracking row on this document, either from an
                        ' earlier scan or from the bulk insert in Odswiez_Dane_WZ_Elem.
                        If pom_dt_Operator.Rows.Count > 0 Then '--- to jeżeli wcześniej był już skanowany na tym dokumencie
                            Dim _pom_skan_Wiersz As Double = JK_Null(pom_dt_Operator.Rows(0)("JK_Mag_Elem_Ilosc_Skan"), 0)
                            ' Goods already claimed by another operator cannot be counted by this
                            ' one; the method reports the owner and returns at once, skipping the
                            ' label update at the end.
                            If pom_dt_Operator.Rows(0)("OPER") <> __Operator_Kod Then '--towar jest innego operatora - > wyjdz
                                oo()
                                Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                                With JK_Magazyn
                                    If .KomunikatyGłosoweToolStripMenuItem.Checked And Not _Czy_Kolektor Then JK_Powiedz_Co(My.Resources.Towar_Innego_Operatora)
                                End With
                                If _Czy_Kolektor Then
                                    Form_Status_Formatka.Focus()
                                    Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Towar operatora: " & pom_dt_Operator.Rows(0)("OPER"))
                                Else
                                    Komunikat1.Label_Opis.Text = "Towar operatora: " & pom_dt_Operator.Rows(0)("OPER")
                                    Komunikat1.ShowDialog(JK_Magazyn)
                                End If

                                _ZESKANOWANY_STRING = ""
                                Exit Sub
                            End If
                            oo()
                            ' The line is already full and surplus is off: on any row but the
                            ' last, the loop silently moves on to the next matched row, so a
                            ' product that appears on several lines can still be counted; only the
                            ' last matched row shows the "complete" message.
                            If _pom_skan_Wiersz >= _pom_ilosc And _ilosc > 0 And Not _Pozwalaj_Na_Nadwyzki Then
                                oo()
                                If licznik_petli = Wiersze.Length - 1 Then
                                    Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                                    If _Czy_Kolektor Then
                                        Form_Status_Formatka.Focus()
                                        Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Towar już jest skompletowany!")
                                    Else
                                        If JK_Magazyn.KomunikatyGłosoweToolStripMenuItem.Checked Then
                                            JK_Powiedz_Co(My.Resources.Towar_Juz_Jest_Skompletowany)
                                        End If
                                        Komunikat1.Label_Opis.Text = "Towar już jest skompletowany!"
                                        Komunikat1.ShowDialog(JK_Magazyn)
                                    End If
                                    _ZESKANOWANY_STRING = ""
                                    Exit For
                                End If
                            Else
                                ' A negative quantity is applied only when enough has been
                                ' scanned: with 3 scanned, "-" (-1) subtracts one, but with 0
                                ' scanned nothing is recorded and no message appears; the buffer
                                ' is still cleared further down.
                                If _ilosc < 0 Then
                                    If _pom_skan_Wiersz >= _ilosc * -1 Then
                                        Dodaj_Ilosc(JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0), _ilosc, _Czy_Kolektor, _Wybrane_ID)
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis(_ZESKANOWANY_STRING & " - Dodano ilość " & _ilosc)
                                        End If
                                        _ZESKANOWANY_STRING = ""
                                    End If
                                Else
                                    ' Positive quantities end in one of three outcomes. Example
                                    ' with document quantity 10 and 8 scanned: a scan of 3 gives
                                    ' 11 > 10, which is refused without surplus and recorded with
                                    ' surplus, while a scan of 2 gives 10 and is always recorded.
                                    If _pom_skan_Wiersz + _ilosc > _pom_ilosc And Not _Pozwalaj_Na_Nadwyzki Then
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Próbujesz przekroczyć ilość na dokumencie!")
                                        Else
                                            Komunikat1._czas = 5
                                            Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                                            Komunikat1.Label_Opis.Text = "Próbujesz przekroczyć ilość na dokumencie!"
                                            Komunikat1.ShowDialog(JK_Magazyn)
                                            Komunikat1._czas = 2
                                        End If
                                        _ZESKANOWANY_STRING = ""
                                    End If
                                    If _pom_skan_Wiersz + _ilosc > _pom_ilosc And _Pozwalaj_Na_Nadwyzki Then
                                        Dodaj_Ilosc(JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0), _ilosc, _Czy_Kolektor, _Wybrane_ID)
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis(_ZESKANOWANY_STRING & " - Dodano ilość " & _ilosc)
                                        End If
                                        _ZESKANOWANY_STRING = ""
                                    End If
                                    If _pom_skan_Wiersz + _ilosc <= _pom_ilosc Then
                                        Dodaj_Ilosc(JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0), _ilosc, _Czy_Kolektor, _Wybrane_ID)
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis(_ZESKANOWANY_STRING & " - Dodano ilość " & _ilosc)
                                        End If
                                        _ZESKANOWANY_STRING = ""
                                    End If
                                End If

                                ' Every positive or negative attempt on a row that is not full
                                ' ends the loop, recorded or not.
                                Exit For
                            End If
                        Else 'towaru nie było jeszcze scanowane dla tego dokumentu
                            ' No tracking row yet for these goods. The quantity on the document is
                            ' the limit, unless surplus is allowed.
                            If _ilosc > _pom_ilosc Then 'tyle że przekracza ilosc
                                With JK_Magazyn
                                    If _Pozwalaj_Na_Nadwyzki Then 'dla dokumentów ze względu na NADWYZKI    :: dla zpw tego nie ma
                                        ' The tracking row is built from positional columns of the
                                        ' matched DataRow: Item(4) gives the document quantity and
                                        ' Item(1) the element ID. Reordering the columns in the
                                        ' grid query changes what is inserted here. A comma
                                        ' decimal is turned into a dot for the SQL literal.
                                        Tabela_Insert("dbo.JK_Magazyn_Elem", "JK_Mag_Elem_Ilosc_Dok, JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_Operator, JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Sesja, JK_Mag_Elem_Zapisane, JK_Mag_Elem_TwrID, JK_Mag_Elem_Ilosc_Skan_Nadwyzka", ((JK_Null(Wiersze(licznik_petli).Item(4), 0).ToString.Replace(",", ".")) + ", " & _pom_DokumentID & "," & JK_Null(Wiersze(licznik_petli).Item(1), 0) & ",'" & Tekst_SQL(__Operator_Kod) & "', 0, '" & _Sesja & "', 0," & JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0) & ",0"), "JK_Mag_Elem_ID", "JK_Mag_Elem_ID")
                                        Dodaj_Ilosc(JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0), _ilosc, _Czy_Kolektor, _Wybrane_ID)
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis(_ZESKANOWANY_STRING & " - Dodano ilość " & _ilosc)
                                        End If

                                    Else 'dla zpw nie powinna przekraczac ilosci
                                        If _Czy_Kolektor Then
                                            Form_Status_Formatka.Focus()
                                            Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Przekroczenie ilości!")
                                        Else
                                            Komunikat1._czas = 5
                                            Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                                            Komunikat1.Label_Opis.Text = "Próbujesz przekroczyć ilość na dokumencie!"
                                            Komunikat1.ShowDialog(JK_Magazyn)
                                            Komunikat1._czas = 2
                                        End If
                                    End If
                                    _ZESKANOWANY_STRING = ""
                                End With
                            Else 'end of - If _ilosc > _pom_ilosc Then
                                ' Same insert as the surplus branch, followed by Dodaj_Ilosc,
                                ' which records the quantity on the new row.
                                Tabela_Insert("dbo.JK_Magazyn_Elem", "JK_Mag_Elem_Ilosc_Dok, JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_Operator, JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Sesja, JK_Mag_Elem_Zapisane, JK_Mag_Elem_TwrID, JK_Mag_Elem_Ilosc_Skan_Nadwyzka", ((JK_Null(Wiersze(licznik_petli).Item(4), 0).ToString.Replace(",", ".")) + ", " & _pom_DokumentID & "," & JK_Null(Wiersze(licznik_petli).Item(1), 0) & ",'" & Tekst_SQL(__Operator_Kod) & "', 0, '" & _Sesja & "', 0," & JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0) & ",0"), "JK_Mag_Elem_ID", "JK_Mag_Elem_ID")
                                Dodaj_Ilosc(JK_Null(Wiersze(licznik_petli)("Twr_TwrID"), 0), _ilosc, _Czy_Kolektor, _Wybrane_ID)
                                If _Czy_Kolektor Then
                                    Form_Status_Formatka.Focus()
                                    Form_Status_Dodaj_Opis(_ZESKANOWANY_STRING & " - Dodano ilość " & _ilosc)
                                End If
                            End If
                            Exit For
                        End If
                    Next
                    ' pom_komunikat is reset after every processed match, so the next scan is
                    ' evaluated normally.
                    pom_komunikat = False
                Else
                    ' No document line and no added outside goods matched: the operator gets the
                    ' "no such goods" message, and a voice prompt only when voice messages are on
                    ' and this is not the collector.
                    Komunikat1.Label_Nazwa_Z_EAN.Text = _ZESKANOWANY_STRING
                    With JK_Magazyn
                        If .KomunikatyGłosoweToolStripMenuItem.Checked And Not _Czy_Kolektor Then JK_Powiedz_Co(My.Resources.Brak_Towaru_O_Takim_Kodzie)
                    End With

                    If _Czy_Kolektor Then
                        Form_Status_Formatka.Focus()
                        Form_Status_Dodaj_Opis("#C" & _ZESKANOWANY_STRING & " - Brak takiego towaru !")
                    Else
                        Komunikat1.Label_Opis.Text = "Brak takiego towaru !"
                        Komunikat1.ShowDialog(JK_Magazyn)
                    End If
                    _ZESKANOWANY_STRING = ""
                End If


            End If


            ' The buffer is always emptied after Enter, "+" or "-", whatever the outcome, so the
            ' next scan starts clean.
            _ZESKANOWANY_STRING = ""

        Else
            ' "+" and "-" without a selected row are ignored, while any other character is
            ' appended; Klawisz_NumPad can turn a keypad digit into a shortcut and then returns
            ' "", which empties the buffer.
            pom_komunikat = False
            If _key <> "+" And _key <> "-" Then
                _ZESKANOWANY_STRING = Klawisz_NumPad(AscW(_key), _ZESKANOWANY_STRING & _key)
            End If
        End If

        ' The label shows the document number and, while a code is being typed, the partial code
        ' after "ean =>"; DoEvents lets the label repaint between scanner characters.
        JK_Magazyn.Label_Wybrany_Dokument.Text = JK_Magazyn.TextBox_Dokument.Text.Trim & IIf(_ZESKANOWANY_STRING.Trim <> "", "   ean => " & _ZESKANOWANY_STRING, "")
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' When numeric-keypad mode is off, keypad digits act as shortcuts and the result is empty.
    ''' Otherwise it returns _Klawisz_Else unchanged.
    ''' </summary>
    Public Function Klawisz_NumPad(ByVal _Klawisz As Keys, ByVal _Klawisz_Else As Object) As Object
        ' The offset 96 is the value of Keys.NumPad0, so cases 0 to 9 correspond to NumPad0 to
        ' NumPad9: 0 triggers F12, 1 triggers F11, and 2 to 9 trigger the F key of the same
        ' number.
        If _Klawiatura_Numeryczna = False Then
            Select Case Asc(_Klawisz) - 96
                Case 0
                    Wykonaj_Klawisz_F(Keys.F12)
                Case 1
                    Wykonaj_Klawisz_F(Keys.F11)
                Case 2
                    Wykonaj_Klawisz_F(Keys.F2)
                Case 3
                    Wykonaj_Klawisz_F(Keys.F3)
                Case 4
                    Wykonaj_Klawisz_F(Keys.F4)
                Case 5
                    Wykonaj_Klawisz_F(Keys.F5)
                Case 6
                    Wykonaj_Klawisz_F(Keys.F6)
                Case 7
                    Wykonaj_Klawisz_F(Keys.F7)
                Case 8
                    Wykonaj_Klawisz_F(Keys.F8)
                Case 9
                    Wykonaj_Klawisz_F(Keys.F9)
                Case Else
                    Return _Klawisz_Else
            End Select
        Else
            Return _Klawisz_Else
        End If
        ' Only a case that ran a shortcut reaches this line; the empty result tells the caller to
        ' drop the typed character.
        Return ""
    End Function

    ''' <summary>
    ''' Maps command labels (scanned codes starting with "_") to the same actions as the F keys, so
    ''' an operator can drive the form from a barcode sheet without a keyboard.
    ''' </summary>
    Public Sub Wykonaj_Etykiete_Dodatkowa(ByVal _kod As String)
        Select Case _kod.Trim
            Case "_W_DOK"
                Wykonaj_Klawisz_F(Keys.F2)
            Case "_LOG"
                Wykonaj_Klawisz_F(Keys.F3)
            Case "_W_DAN"
                Wykonaj_Klawisz_F(Keys.F4)
            Case "_D_DOK"
                Wykonaj_Klawisz_F(Keys.F5)
            Case "_D_EAN"
                Wykonaj_Klawisz_F(Keys.F6)
            Case "_D_EANK"
                Wykonaj_Klawisz_F(Keys.F8)
            Case "_D_EANO"
                Wykonaj_Klawisz_F(Keys.F9)
            Case "_D_ROZ"
                Wykonaj_Klawisz_F(Keys.F10)
            Case "_Z_DOK"
                Wykonaj_Klawisz_F(Keys.F7)
            Case "_NIE"
                Wykonaj_Klawisz_F(Keys.F11)
            Case "_KON"
                Wykonaj_Klawisz_F(Keys.F12)
            ' Only while the element grid is shown: the quantity dialog's value is put into the
            ' scan buffer and processed as if Enter had been pressed, not from the collector. The
            ' caller clears the buffer again once this returns.
            Case "_MENAGER"
                If JK_Magazyn.DGV_WZ_ELEM.Visible Then
                    If Inne_Ilosc.ShowDialog(JK_Magazyn) = DialogResult.OK Then
                        _ZESKANOWANY_STRING = pom_IloscZbiorcza
                        Wcisnieto_Klwaisz_DGV_WZ_Elem(ChrW(13), False)
                    End If
                End If
            ' Any other "_" code is shown to the operator as an unreadable helper label, and
            ' nothing is executed.
            Case Else
                MsgBox("źle odczytana etykieta pomocnicza ! : " & _kod)
        End Select
    End Sub
    ''' <summary>
    ''' Central dispatcher for F keys (and, when keypad mode is off, NumPad digits). Each key checks
    ''' which panel buttons are Visible and Enabled, and that tells it which step of the workflow is
    ''' active; the first matching step is handled and the rest are skipped. Steps that change
    ''' panels also switch the step-bar backgrounds and turn the refresh timer on or off.
    ''' </summary>
    Public Sub Wykonaj_Klawisz_F(ByVal _klawisz As Keys)
        Dim Ope_Maga As DataTable
        Dim kolumny_JK_Magazyn As String
        Dim wartości_JK_Magazyn As String

        ' F2 moves forward from login to document selection, or back to document selection from
        ' data entry, the logout panel or the prints panel.
        If _klawisz = Keys.F2 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad2) Then
            If JK_Magazyn.Button_Do_Wybor_Dokumentu.Visible And JK_Magazyn.Button_Do_Wybor_Dokumentu.Enabled Then
                JK_Magazyn.Panel_L_Logowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
                ' The operator code is taken from the login box before the document list is
                ' loaded, because the later queries and tracking rows are filtered by
                ' __Operator_Kod.
                __Operator_Kod = JK_Magazyn.TextBox_Logowanie.Text.Trim
                Odswiez_Dane_WZ()
                JK_Magazyn.TSL_Status.Text = "Operator : " & __Operator_Kod
                JK_Magazyn.Button_Wyloguj.Text = "Wyloguj (F3) (" & __Operator_Kod & ")"
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                JK_Magazyn.Timer_Odswiez.Enabled = True
                JK_Magazyn.Panel_Logowanie.Visible = False
                JK_Magazyn.Panel_Wybor_Dokumentu.Visible = True
                JK_Magazyn.TextBox_Dokument.Text = ""
                JK_Magazyn.TextBox_Dokument.Focus()
                JK_Magazyn.TextBox_Dokument.Select(JK_Magazyn.TextBox_Dokument.Text.Length, 0)
            ElseIf JK_Magazyn.Button_Zmiana_Dokumentu.Visible And JK_Magazyn.Button_Zmiana_Dokumentu.Enabled Then
                If _pom_Zmieniono_Dokument Then
                    Pokaz_Panel_Zapis_Dokumentu()
                Else
                    Pomin_Zmiany()
                    JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
                    JK_Magazyn.Panel_L_Wprowadzanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                    JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                    JK_Magazyn.Timer_Odswiez.Enabled = True
                    JK_Magazyn.Panel_Wybor_Dokumentu.Visible = True
                    JK_Magazyn.Panel_Wprowadzanie_Danych.Visible = False
                    JK_Magazyn.TextBox_Dokument.Text = ""
                    JK_Magazyn.TextBox_Dokument.Focus()
                    JK_Magazyn.TextBox_Dokument.Select(JK_Magazyn.TextBox_Dokument.Text.Length, 0)
                End If
            ElseIf JK_Magazyn.Button_Do_Wybor_Dokumentow.Visible And JK_Magazyn.Button_Do_Wybor_Dokumentow.Enabled Then
                If _pom_Zmieniono_Dokument Then
                    Pokaz_Panel_Zapis_Dokumentu()
                Else
                    JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
                    JK_Magazyn.Panel_L_Wylogowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                    JK_Magazyn.Panel_Wybor_Dokumentu.Visible = True
                    JK_Magazyn.Panel_Wylogowanie.Visible = False
                    JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                    JK_Magazyn.Timer_Odswiez.Enabled = True
                End If
            ElseIf JK_Magazyn.Button_Do_Wybor_Dok.Visible And JK_Magazyn.Button_Do_Wybor_Dok.Enabled Then
                JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                JK_Magazyn.Timer_Odswiez.Enabled = True
                JK_Magazyn.Panel_Wybor_Dokumentu.Visible = True
                JK_Magazyn.Panel_Wydruki.Visible = False
                JK_Magazyn.TextBox_Dokument.Text = ""
                JK_Magazyn.TextBox_Dokument.Focus()
                JK_Magazyn.TextBox_Dokument.Select(JK_Magazyn.TextBox_Dokument.Text.Length, 0)
            End If
        ElseIf _klawisz = Keys.F3 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad3) Then
            ' Unsaved scans are discarded first, while the operator code still identifies whose
            ' rows to delete.
            If JK_Magazyn.Button_Do_Logowanie.Visible And JK_Magazyn.Button_Do_Logowanie.Enabled Then
                Pomin_Zmiany()
                JK_Magazyn.Panel_L_Logowanie.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.Panel_Logowanie.Visible = True
                JK_Magazyn.Panel_Wybor_Dokumentu.Visible = False
                JK_Magazyn.TextBox_Logowanie.Text = ""
                __Operator_Kod = ""

                JK_Magazyn.TextBox_Logowanie.Focus()
                JK_Magazyn.TextBox_Logowanie.SelectAll()

                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
                JK_Magazyn.Timer_Odswiez.Enabled = False
                JK_Magazyn.Button_Do_Wybor_Dokumentu.Enabled = False

            ElseIf JK_Magazyn.Button_Wyloguj.Visible And JK_Magazyn.Button_Wyloguj.Enabled Then
                JK_Magazyn.Panel_L_Logowanie.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Wylogowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.TextBox_Logowanie.Text = ""
                __Operator_Kod = ""
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
                JK_Magazyn.Timer_Odswiez.Enabled = False
                JK_Magazyn.Panel_Logowanie.Visible = True
                JK_Magazyn.Panel_Wylogowanie.Visible = False

                JK_Magazyn.TextBox_Logowanie.Focus()
                JK_Magazyn.Button_Do_Wybor_Dokumentu.Enabled = False

            ElseIf JK_Magazyn.Button_Do_Wylogowania.Visible And JK_Magazyn.Button_Do_Wylogowania.Enabled Then
                JK_Magazyn.Panel_L_Wylogowanie.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.Panel_Wylogowanie.Visible = True
                JK_Magazyn.Panel_Wydruki.Visible = False
                JK_Magazyn.TextBox_Logowanie.Text = ""
                __Operator_Kod = ""

                JK_Magazyn.TextBox_Logowanie.Focus()
                JK_Magazyn.Button_Do_Wybor_Dokumentu.Enabled = False
            End If
        ElseIf _klawisz = Keys.F4 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad4) Then
            If JK_Magazyn.Button_Do_Wprowadzanie.Visible And JK_Magazyn.Button_Do_Wprowadzanie.Enabled Then
                ' The selected row is the document opened: its number replaces text typed without Enter.
                JK_Magazyn.TextBox_Dokument.Text = JK_Magazyn.DGV_WZ.SelectedRows(0).Cells(2).Value.ToString.Trim
                ' A locked document stops here, before the session stamp or any registration is
                ' written.
                If JK_Magazyn.Dokument_Zablokowany() Then Exit Sub
                ' The session stamp is the database server's GETDATE(), read through a TOP(1)
                ' query on cdn.tranag, so that table needs at least one row; the same stamp is
                ' used later to delete this registration in Wyloguj_Z_Dokumentu.
                _Sesja = Tabela_Select("top(1) getdate()", "cdn.tranag").Rows(0)(0)
                ' The operator is registered on the document in dbo.JK_Magazyn only once;
                ' dbo.JK_Magazyn_Operatorzy lists these registrations in the document grid.
                Ope_Maga = Tabela_Select("*", "dbo.JK_Magazyn", "JK_Mag_DokID=" & _pom_DokumentID & " and JK_Mag_Operator='" & Tekst_SQL(__Operator_Kod) & "'")
                If Ope_Maga.Rows.Count = 0 Then
                    kolumny_JK_Magazyn = "JK_Mag_DokID, JK_Mag_Operator, JK_Mag_Sesja"
                    wartości_JK_Magazyn = (JK_Magazyn.DGV_WZ.SelectedRows(0).Cells("DGV_WZ_ID").Value & ",'" & Tekst_SQL(__Operator_Kod) & "', '" & _Sesja & "'")
                    Tabela_WykonajPolecenie("INSERT INTO dbo.JK_Magazyn (" & kolumny_JK_Magazyn & ") VALUES(" & wartości_JK_Magazyn & ")")
                End If
                ' The label selection of Module_BarTender runs only when that module's _Czy_Wz
                ' flag is set.
                If Module_BarTender._Czy_Wz Then
                    Module_BarTender.Wybor_Etykiety()
                End If

                JK_Magazyn.Panel_L_Wprowadzanie.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

                ' Document notes are shown in their own panel only when the description is not
                ' blank; otherwise the panel is hidden and emptied, so no text from an earlier
                ' document remains.
                If JK_Magazyn.DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim <> "" Then
                    JK_Magazyn.Panel_Uwagi_Do_Dokumentu.Visible = True
                    JK_Magazyn.TextBox_Uwagi_Do_Dokumentu.Text = JK_Magazyn.DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim
                Else
                    JK_Magazyn.Panel_Uwagi_Do_Dokumentu.Visible = False
                    JK_Magazyn.TextBox_Uwagi_Do_Dokumentu.Text = ""
                End If

                JK_Magazyn.Panel_Wprowadzanie_Danych.Visible = True
                JK_Magazyn.Panel_Wybor_Dokumentu.Visible = False
                JK_Magazyn.Label_Wybrany_Dokument.Text = JK_Magazyn.TextBox_Dokument.Text
                JK_Magazyn.Label_Zapis_Dokumentu.Text = JK_Magazyn.TextBox_Dokument.Text
                JK_Magazyn.Label_Wydr_dok.Text = JK_Magazyn.TextBox_Dokument.Text
                _ZESKANOWANY_STRING = ""
                JK_Magazyn.DGV_WZ_ELEM.Focus()
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                JK_Magazyn.Timer_Odswiez.Enabled = True
                JK_Magazyn.Button_Zmiana_Dokumentu.Enabled = True
                ' The element grid is loaded last, after the document labels and panels are set,
                ' with a full rebuild (False).
                Odswiez_Dane_WZ_Elem(False)
            ElseIf JK_Magazyn.Button_Powrot_Do_Wprowadzanie.Visible And JK_Magazyn.Button_Powrot_Do_Wprowadzanie.Enabled Then
                JK_Magazyn.Panel_L_Wprowadzanie.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

                If JK_Magazyn.DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim <> "" Then
                    JK_Magazyn.Panel_Uwagi_Do_Dokumentu.Visible = True
                    JK_Magazyn.TextBox_Uwagi_Do_Dokumentu.Text = JK_Magazyn.DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim
                Else
                    JK_Magazyn.Panel_Uwagi_Do_Dokumentu.Visible = False
                    JK_Magazyn.TextBox_Uwagi_Do_Dokumentu.Text = ""
                End If

                JK_Magazyn.Panel_Wprowadzanie_Danych.Visible = True
                JK_Magazyn.Panel_Zapis_Dokumentu.Visible = False
                _ZESKANOWANY_STRING = ""
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
                JK_Magazyn.Timer_Odswiez.Enabled = True
                JK_Magazyn.DGV_WZ_ELEM.Focus()
                Odswiez_Dane_WZ_Elem(False)
            End If
        ElseIf _klawisz = Keys.F5 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad5) Then
            If JK_Magazyn.Button_Drukuj_Dok.Visible And JK_Magazyn.Button_Drukuj_Dok.Enabled Then
                JK_Magazyn.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
                JK_Magazyn.Timer_Odswiez.Enabled = False
                JK_Magazyn.Panel_Wydruki.Visible = True
                JK_Magazyn.Panel_Wybor_Dokumentu.Visible = False
            End If
        ElseIf _klawisz = Keys.F6 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad6) Then
            If JK_Magazyn.Button_Drukuj_EAN.Visible And JK_Magazyn.Button_Drukuj_EAN.Enabled Then
                Drukuj_Ean(False)
                JK_Magazyn.DGV_WZ_ELEM.Focus()
            End If
        ElseIf _klawisz = Keys.F7 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad7) Then
            If JK_Magazyn.Button_Zapis_Dokumentu.Visible And JK_Magazyn.Button_Zapis_Dokumentu.Enabled Then
                Pokaz_Panel_Zapis_Dokumentu()
            ElseIf JK_Magazyn.Button_Zapisz_Zmiany.Visible And JK_Magazyn.Button_Zapisz_Zmiany.Enabled Then
                ' In demo mode nothing is committed: the scans are discarded instead of saved.
                ' Otherwise the rows are marked saved, the operator's registration is removed, and
                ' the document list is reloaded so the operator column updates.
                If Not Module_JK_Licencja.JK_Czy_Demo Then
                    Zapisz_Zmiany()
                    Wyloguj_Z_Dokumentu()
                    Odswiez_Dane_WZ()
                Else
                    Pomin_Zmiany()
                End If
                ' Both outcomes continue to the prints panel.
                JK_Magazyn.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
                JK_Magazyn.Timer_Odswiez.Enabled = False
                JK_Magazyn.Panel_Wydruki.Visible = True
                JK_Magazyn.Panel_Zapis_Dokumentu.Visible = False
            End If
        ElseIf _klawisz = Keys.F8 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad8) Then
            If JK_Magazyn.Button_Kolektor.Visible And JK_Magazyn.Button_Kolektor.Enabled Then
            End If
        ElseIf _klawisz = Keys.F9 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad9) Then
            If JK_Magazyn.Button_Drukuj_EAN_ORYG.Visible And JK_Magazyn.Button_Drukuj_EAN_ORYG.Enabled Then
                Drukuj_Ean(True)
                JK_Magazyn.DGV_WZ_ELEM.Focus()
            End If
        ElseIf _klawisz = Keys.F10 Then
            If JK_Magazyn.Button_Wydruk2.Visible And JK_Magazyn.Button_Wydruk2.Enabled Then
                If _Licencja_WersjaNr > 0 Then
                End If
                JK_Magazyn.Button_Do_Wybor_Dok.Focus()
            End If

        ElseIf _klawisz = Keys.F11 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad1) Then
            If JK_Magazyn.Button_Pomin_Zmiany.Visible And JK_Magazyn.Button_Pomin_Zmiany.Enabled Then
                Pomin_Zmiany()
                JK_Magazyn.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.KGrad_szary2
                JK_Magazyn.Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
                JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
                JK_Magazyn.Timer_Odswiez.Enabled = False
                JK_Magazyn.Panel_Wydruki.Visible = True
                JK_Magazyn.Panel_Zapis_Dokumentu.Visible = False
            End If
        ElseIf _klawisz = Keys.F12 Or (_Klawiatura_Numeryczna = False And _klawisz = Keys.NumPad0) Then
            If JK_Magazyn.Button_Koniec.Visible And JK_Magazyn.Button_Koniec.Enabled Then
                ' The changed flag is cleared before End, so nothing marks the document as changed
                ' when the process stops.
                _pom_Zmieniono_Dokument = False
                End
            ElseIf JK_Magazyn.Button_Do_Zakonczenie.Visible And JK_Magazyn.Button_Do_Zakonczenie.Enabled Then
                ' The application only ends when no changes are pending; otherwise the operator
                ' gets the save panel first.
                If _pom_Zmieniono_Dokument Then
                    Pokaz_Panel_Zapis_Dokumentu()
                Else
                    End
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes only the current operator's unsaved tracking rows for this document, including
    ''' outside-document rows with negative IDs, plus all of their rows in the surplus table, then
    ''' clears the changed flag. Rows already marked saved by Zapisz_Zmiany stay.
    ''' </summary>
    Public Sub Pomin_Zmiany()
        Tabela_WykonajPolecenie("delete from dbo.JK_Magazyn_Elem where JK_Mag_Elem_DokID=" & _pom_DokumentID & " and JK_Mag_Elem_Operator = '" & Tekst_SQL(__Operator_Kod) & "' and JK_Mag_Elem_Zapisane = 0 ")
        Tabela_WykonajPolecenie("delete from dbo.JK_Magazyn_pom_nadwyzki where Dok_Id = " & _pom_DokumentID & " and JK_Mag_Elem_Operator = '" & Tekst_SQL(__Operator_Kod) & "'")
        _pom_Zmieniono_Dokument = False
    End Sub
    ''' <summary>
    ''' Prints labels for the selected grid row, through Module_ZEBRA when _Wydruk_etykiet_na_ZEBRA
    ''' is set, otherwise through Module_BarTender.
    ''' </summary>
    Public Sub Drukuj_Ean(ByVal _czy_orginal As Boolean)
        If _Wydruk_etykiet_na_ZEBRA Then
            Dim ilosc As Double = 1
            Try
                ' If the quantity cell cannot be read, the Catch leaves the quantity at its
                ' default of 1.
                ilosc = JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_Ilosc").Value.ToString
            Catch ex As Exception
            End Try

            Module_ZEBRA.__Drukuj_Ean_ZEBRA(_czy_orginal, JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_TwrID").Value.ToString, ilosc)
            ' Passing True skips the full rebuild in Odswiez_Dane_WZ_Elem; only the grid's current
            ' cell is cleared.
            Odswiez_Dane_WZ_Elem(True)
        Else
            ' The BarTender path gets only the original flag, no quantity.
            Module_BarTender.__Drukuj_Ean(_czy_orginal)
        End If
    End Sub

    ''' <summary>
    ''' Loads the list of documents into DGV_WZ. While it runs, _Odswiezanie_Tabeli makes scans be
    ''' ignored, and the refresh status item is hidden.
    ''' </summary>
    Public Sub Odswiez_Dane_WZ()
        _Odswiezanie_Tabeli = True
        JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
        Dim Kolumny As String
        Dim Tabele As String
        Dim Where As String
        Dim Sort As String

        JK_Magazyn.DGV_WZ.AutoGenerateColumns = False
        ' DAt_WartoscTxt holds the operators registered on each document, joined by
        ' dbo.JK_Magazyn_Operatorzy; Kol_Dok appends further columns.
        Kolumny = "TrN_TrNID, TrN_NumerPelny, TrN_Opis, [dbo].[JK_Magazyn_Operatorzy](TrN_TrNID ) AS DAt_WartoscTxt" & Kol_Dok
        Tabele = "CDN.TraNag INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId"
        ' A document is listed when its number string matches the first mask or its full number
        ' matches the second. Each optional extra filter is added with AND only when it is not
        ' blank.
        Where = "((TrN_NumerString LIKE '" & _Dokument_1_maska & "') or  (CDN.TraNag.TrN_NumerPelny LIKE '" & _Dokument_2_maska & "') )"
        Where = Where & IIf(_Dodatkowy_filtr_dokumentow_RO.Trim <> "", " and (" & _Dodatkowy_filtr_dokumentow_RO & ")", "") & IIf(_Dodatkowy_filtr_dokumentow_ZD.Trim <> "", " and (" & _Dodatkowy_filtr_dokumentow_ZD & ")", "")
        Sort = "CDN.TraNag.TrN_NumerPelny"
        ' The selection is cleared after binding, so F4 cannot open a document until the operator
        ' picks one.
        JK_Magazyn.DGV_WZ.DataSource = Tabela_Select(Kolumny, Tabele, Where, Sort)
        JK_Magazyn.DGV_WZ.ClearSelection()
        JK_Magazyn.DGV_WZ.Enabled = True
        JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = True
        _Odswiezanie_Tabeli = False
    End Sub
    ''' <summary>
    ''' Rebuilds the element grid for _pom_DokumentID. The staging table JK_Magazyn_Pom is refilled
    ''' for this operator, every document line is given a tracking row in JK_Magazyn_Elem, and the
    ''' grid is then loaded from the tracking rows joined to CDN.Towary and the staging table.
    ''' Passing True skips all of this and only clears the grid's current cell.
    ''' </summary>
    Public Sub Odswiez_Dane_WZ_Elem(ByVal _Czy_Aktualizacja_Skanow As Boolean)
        _Odswiezanie_Tabeli = True
        Dim Kolumny As String
        Dim Tabele As String
        Dim Where As String
        Dim Sort As String
        Dim Insert As String
        Dim Select_Update As String
        Dim pom_wiersz As DataGridViewRow
        JK_Magazyn.DGV_WZ_ELEM.AutoGenerateColumns = False

        If JK_Magazyn.DGV_WZ.SelectedRows.Count > 0 Then

            ' Nothing is loaded unless a document row is selected; without a selection the grid is
            ' unbound.
            If Not _Czy_Aktualizacja_Skanow Then
                Kolumny = " "
                ' For a product goods item (Twr_Typ = 0 and Twr_Produkt = 1), the name, code, EAN
                ' and quantity come from its recipe components (Towary_2), so a product on the
                ' document is counted by its components; other lines keep their own values.
                Kolumny = Kolumny & " (CASE WHEN Towary_1.Twr_Typ = 0 AND Towary_1.Twr_Produkt = 1 THEN Towary_2.Twr_Nazwa ELSE CDN.TraElem.TrE_TwrNazwa END) AS TrE_TwrNazwa, "
                Kolumny = Kolumny & " CDN.TraElem.TrE_TrEID, "
                Kolumny = Kolumny & " (CASE WHEN Towary_1.Twr_Typ = 0 AND Towary_1.Twr_Produkt = 1 THEN Towary_2.Twr_kod ELSE CDN.TraElem.TrE_TwrKod END) AS TrE_TwrKod, "
                Kolumny = Kolumny & " (CASE WHEN Towary_1.Twr_Typ = 0 AND Towary_1.Twr_Produkt = 1 THEN Towary_2.Twr_ean ELSE CDN.TraElem.TrE_TwrEAN END) AS TrE_TwrEAN, "
                Kolumny = Kolumny & " (CASE WHEN Towary_1.Twr_Typ = 0 AND Towary_1.Twr_Produkt = 1 THEN pds_ilosc ELSE CDN.TraElem.TrE_IloscJM END) AS TrE_IloscJM, "
                Kolumny = Kolumny & " '" & Tekst_SQL(__Operator_Kod) & "' AS JK_Mag_Elem_Operator,  "
                ' Scanned quantity of the line from its tracking row, 0 when there is none.
                Kolumny = Kolumny & " isnull( (SELECT     ISNULL(JK_Mag_Elem_Ilosc_Skan         , 0) AS JK_Mag_Elem_Ilosc_Skan          FROM JK_Magazyn_Elem WHERE      (JK_Mag_Elem_ElemID = CDN.TraElem.TrE_TrEID) AND (JK_Mag_Elem_TwrID = CDN.TraElem.TrE_TwrId)) ,0) AS JK_Mag_Elem_Ilosc_Skan,"
                Kolumny = Kolumny & " NULL AS eanZamiennika,"
                Kolumny = Kolumny & " NULL AS Nr_Art, "
                ' WZ_ELEM_visible is 1 when the document quantity equals the scanned quantity;
                ' later it is used to hide finished lines.
                Kolumny = Kolumny & " (CASE WHEN tre_iloscjm = (SELECT     ISNULL(JK_Mag_Elem_Ilosc_Skan, 0)  FROM JK_Magazyn_Elem WHERE      (JK_Mag_Elem_ElemID = CDN.TraElem.TrE_TrEID) AND (JK_Mag_Elem_TwrID = CDN.TraElem.TrE_TwrId)) THEN 1 ELSE 0 END) AS WZ_ELEM_visible, "
                ' dbo.JK_EAN_x gives all EANs of the goods as a ";"-terminated list, which the
                ' scan search matches with a contains-filter.
                Kolumny = Kolumny & " dbo.JK_EAN_x((CASE WHEN Towary_1.Twr_Typ = 0 AND Towary_1.Twr_Produkt = 1 THEN towary_2.twr_twrid ELSE CDN.TraElem.TrE_TwrId END)) AS TrE_TwrEAN_X "
                Kolumny = Kolumny & Kol_Elem
                ' The operator code, the goods ID and the document ID are written into every
                ' staging row; the later grouping and surplus update filter on operator and
                ' document.
                Kolumny = Kolumny & ", '" & Tekst_SQL(__Operator_Kod) & "' as oper, isnull(Towary_2.Twr_TwrID ,Towary_1.Twr_TwrID) as Twr_TwrID, " & _pom_DokumentID & ", "
                Kolumny = Kolumny & " isnull( (SELECT     ISNULL(JK_Mag_Elem_Ilosc_Skan_Nadwyzka, 0) AS JK_Mag_Elem_Ilosc_Skan_Nadwyzka FROM JK_Magazyn_Elem WHERE      (JK_Mag_Elem_ElemID = CDN.TraElem.TrE_TrEID) AND (JK_Mag_Elem_TwrID = CDN.TraElem.TrE_TwrId)) ,0) AS JK_Mag_Elem_Ilosc_Skan_Nadwyzka "

                'dve zmienne służace do "rozwalania~ wyciagniecia kompletów z ean'ow
                Tabele = ""
                ' The RIGHT OUTER JOIN keeps every document line; recipe components are attached
                ' only when the line's goods has a recipe.
                Tabele = Tabele & "              CDN.ProdSkladniki INNER JOIN"
                Tabele = Tabele & "              CDN.ProdReceptury ON CDN.ProdSkladniki.PdS_PdRId = CDN.ProdReceptury.PdR_PdRId INNER JOIN"
                Tabele = Tabele & "              CDN.Towary AS Towary_2 ON CDN.ProdSkladniki.PdS_TwrId = Towary_2.Twr_TwrId AND CDN.ProdSkladniki.PdS_TwrId = Towary_2.Twr_TwrId RIGHT OUTER JOIN"
                Tabele = Tabele & "              CDN.TraElem INNER JOIN"
                Tabele = Tabele & "              CDN.Towary AS Towary_1 ON CDN.TraElem.TrE_TwrId = Towary_1.Twr_TwrId ON CDN.ProdReceptury.PdR_TwrId = Towary_1.Twr_TwrId"
                Tabele = Tabele & "              "

                ' Only lines of goods type 1, or of product goods, are staged, and only from the
                ' current document.
                Where = " ((Towary_1.Twr_Typ = 1) or (" & _
              "  (Towary_1.Twr_Typ = 0) AND (Towary_1.Twr_Produkt = 1)" & _
              "    )) and " & _
              "(CDN.TraElem.TrE_TrNId = " & _pom_DokumentID & ")"
                Sort = "TrE_Lp"

                ' The operator's earlier staging rows are deleted before the insert, so repeated
                ' refreshes do not duplicate lines.
                Tabela_WykonajPolecenie("Delete from JK_Magazyn_Pom where (Oper = '" & Tekst_SQL(__Operator_Kod) & "') ", False)
                Tabela_WykonajPolecenie("Insert INTO JK_Magazyn_Pom select " & Kolumny & "  from " & Tabele & " where " & Where & " order by " & Sort, False)

                '-=- od nadwyzek -=-
                Select_Update = ""
                ' Staging rows with negative element IDs get their surplus as the sum of this
                ' operator's entries in JK_Magazyn_pom_nadwyzki for the same element and document,
                ' or 0 when there are none.
                Select_Update = Select_Update & " UPDATE    JK_Magazyn_pom " & vbNewLine
                Select_Update = Select_Update & " SET              JK_Mag_Elem_Ilosc_Skan_Nadwyzka = ISNULL ((SELECT     SUM(JK_Mag_Elem_Ilosc_Skan_Nadwyzka) AS Expr1 FROM         JK_Magazyn_pom_nadwyzki WHERE     (JK_Magazyn_pom_nadwyzki.TrE_TrEID = JK_Magazyn_pom.TrE_TrEID) AND (JK_Magazyn_pom_nadwyzki.JK_Mag_Elem_Operator = N'" & Tekst_SQL(__Operator_Kod) & "') AND (JK_Magazyn_pom_nadwyzki.Dok_ID = " & _pom_DokumentID & ")), 0) " & vbNewLine
                Select_Update = Select_Update & " WHERE     (TrE_TrEID < 0) AND (JK_Mag_Elem_Operator = N'" & Tekst_SQL(__Operator_Kod) & "') AND (Dok_Id = " & _pom_DokumentID & ") " & vbNewLine

                Dim pom_Int As Integer = Tabela_WykonajPolecenie(Select_Update, False)


                Kolumny = " MAX(TrE_TwrNazwa) AS TrE_TwrNazwa, MAX(TrE_TrEID) AS TrE_TrEID, TrE_TwrKod, MAX(TrE_TwrEAN) AS TrE_TwrEAN, SUM(TrE_IloscJM) AS TrE_IloscJM, MAX(JK_Mag_Elem_Operator) AS JK_Mag_Elem_Operator, SUM(JK_Mag_Elem_Ilosc_Skan) AS JK_Mag_Elem_Ilosc_Skan, MAX(eanZamiennika) AS eanZamiennika,  MAX(Nr_Art) AS Nr_Art, MAX(WZ_ELEM_visible) AS WZ_ELEM_visible, MAX(TrE_TwrEAN_X) AS TrE_TwrEAN_X, MAX(Expr1) AS Expr1, MAX(Expr2) AS Expr2,  MAX(TrE_Jm) AS TrE_Jm, MAX(TrE_Lp) AS TrE_Lp, Oper, max(Twr_TwrID) as Twr_TwrID,  case when SUM(JK_Mag_Elem_Ilosc_Skan) > 0 then (case when (SUM(JK_Mag_Elem_Ilosc_Skan) - SUM(TrE_IloscJM) ) < 0 then 0 else (SUM(JK_Mag_Elem_Ilosc_Skan) - SUM(TrE_IloscJM) ) end   ) else 0 end  AS JK_Mag_Elem_Ilosc_Skan_Nadwyzka"
                Tabele = "JK_Magazyn_pom GROUP BY TrE_TwrKod,   Oper , Dok_Id HAVING (Oper = '" & Tekst_SQL(__Operator_Kod) & "') and (Dok_Id=" & _pom_DokumentID & ")"

                Where = ""
                Sort = ""
                Insert = ""
                Insert = Insert & " INSERT INTO JK_Magazyn_Elem "
                Insert = Insert & "                       (JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_Operator, JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Sesja, JK_Mag_Elem_Zapisane, "
                Insert = Insert & "                       JK_Mag_Elem_TwrID, JK_Mag_Elem_Ilosc_Skan_Nadwyzka, JK_Mag_Elem_Ilosc_Dok) "
                Insert = Insert & " SELECT     TrE_TrNId AS JK_Mag_Elem_DokID, TrE_TrEID AS JK_Mag_Elem_ElemID, '" & Tekst_SQL(__Operator_Kod) & "' AS JK_Mag_Elem_Operator, 0 AS JK_Mag_Elem_Ilosc_Skan, GETDATE() "
                Insert = Insert & "                       AS JK_Mag_Elem_Sesja, 0 AS JK_Mag_Elem_Zapisane, TrE_TwrId AS JK_Mag_Elem_TwrID, 0 AS JK_Mag_Elem_Ilosc_Skan_Nadwyzka, "
                Insert = Insert & "                       TrE_IloscJM AS JK_Mag_Elem_Ilosc_Dok "
                Insert = Insert & " FROM         CDN.TraElem AS aa "
                ' Every document line without a tracking row, checked by document and element ID,
                ' gets one with scanned quantity 0, unsaved, and with the line's quantity as
                ' document quantity; existing rows are left untouched, so counts survive a
                ' refresh.
                Insert = Insert & " WHERE     (TrE_TrNId = " & _pom_DokumentID & ") AND (NOT EXISTS "
                Insert = Insert & "                           (SELECT JK_Mag_Elem_ID "
                Insert = Insert & "                             FROM          JK_Magazyn_Elem AS JK_Magazyn_Elem_1 "
                Insert = Insert & "                             WHERE      (JK_Mag_Elem_DokID = aa.TrE_TrNId) AND (JK_Mag_Elem_ElemID = aa.TrE_TrEID))) "
                Tabela_WykonajPolecenie_ExecuteReader(Insert, False)

                'Kolumny
                Kolumny = " Select MAX(JK_Magazyn_Elem.JK_Mag_Elem_Operator) AS JK_Mag_Elem_Operator, JK_Magazyn_Elem.JK_Mag_Elem_Operator AS Oper, "
                ' The grid rows come from the tracking table, not from the document lines, so
                ' outside-document rows with negative IDs appear too; quantities are summed per
                ' operator, element and goods, and name, code and EAN come from CDN.Towary.
                Kolumny = Kolumny & " SUM(JK_Magazyn_Elem.JK_Mag_Elem_Ilosc_Dok) AS TrE_IloscJM, SUM(JK_Magazyn_Elem.JK_Mag_Elem_Ilosc_Skan) AS JK_Mag_Elem_Ilosc_Skan, "
                Kolumny = Kolumny & " JK_Magazyn_Elem.JK_Mag_Elem_Ilosc_Skan_Nadwyzka, MAX(JK_Magazyn_pom.eanZamiennika) AS eanZamiennika, MAX(JK_Magazyn_pom.Nr_Art) AS Nr_Art, "
                Kolumny = Kolumny & " MAX(isnull(JK_Magazyn_pom.WZ_ELEM_visible,0)) AS WZ_ELEM_visible, CDN.Towary.Twr_EAN AS TrE_TwrEAN, MAX(JK_Magazyn_pom.TrE_Jm) AS TrE_Jm, "
                Kolumny = Kolumny & " MAX(isnull(JK_Magazyn_pom.TrE_Lp,JK_Mag_Elem_ElemID)) AS TrE_Lp, JK_Magazyn_Elem.JK_Mag_Elem_DokID, JK_Magazyn_Elem.JK_Mag_Elem_ElemID AS TrE_TrEID, "
                Kolumny = Kolumny & " JK_Magazyn_Elem.JK_Mag_Elem_TwrID AS Twr_TwrID, CDN.Towary.Twr_Kod AS TrE_TwrKod, CDN.Towary.Twr_Nazwa AS TrE_TwrNazwa, "
                Kolumny = Kolumny & " MAX(ISNULL(JK_Magazyn_pom.TrE_TwrEAN_X, dbo.JK_EAN_x(JK_Magazyn_Elem.JK_Mag_Elem_TwrID))) AS TrE_TwrEAN_X"

                'tabele
                Kolumny = Kolumny & " FROM         CDN.Towary INNER JOIN"
                ' The staging table is LEFT joined on element and document, so rows without a
                ' staging row still appear, with the line number falling back to the element ID
                ' and the EAN list to dbo.JK_EAN_x.
                Kolumny = Kolumny & " JK_Magazyn_Elem ON CDN.Towary.Twr_TwrId = JK_Magazyn_Elem.JK_Mag_Elem_TwrID LEFT OUTER JOIN"
                Kolumny = Kolumny & " JK_Magazyn_pom ON JK_Magazyn_Elem.JK_Mag_Elem_ElemID = JK_Magazyn_pom.TrE_TrEID AND "
                Kolumny = Kolumny & " JK_Magazyn_Elem.JK_Mag_Elem_DokID = JK_Magazyn_pom.Dok_Id"
                Kolumny = Kolumny & " GROUP BY JK_Magazyn_Elem.JK_Mag_Elem_Ilosc_Skan_Nadwyzka, JK_Magazyn_Elem.JK_Mag_Elem_DokID, JK_Magazyn_Elem.JK_Mag_Elem_Operator, "
                Kolumny = Kolumny & " JK_Magazyn_Elem.JK_Mag_Elem_TwrID, CDN.Towary.Twr_Kod, CDN.Towary.Twr_Nazwa, JK_Magazyn_Elem.JK_Mag_Elem_ElemID, CDN.Towary.Twr_EAN"

                ' With "show only mine and not started" checked, the HAVING clause keeps only this
                ' operator's tracking rows; otherwise all operators' rows for the document are
                ' shown.
                Kolumny = Kolumny & " HAVING " & IIf(JK_Magazyn.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Checked, " (JK_Magazyn_Elem.JK_Mag_Elem_Operator = '" & Tekst_SQL(__Operator_Kod) & "') and ", "") & " (JK_Magazyn_Elem.JK_Mag_Elem_DokID =" & _pom_DokumentID & ") ORDER BY TrE_Lp "
                JK_Magazyn.DGV_WZ_ELEM.DataSource = Tabela_WykonajPolecenie_ExecuteReader(Kolumny, False)
                JK_Magazyn.DGV_WZ_ELEM.Refresh()

                ' No cell is left current, so the scan handler works from SelectedRows and not
                ' from a cell the binding picked.
                JK_Magazyn.DGV_WZ_ELEM.CurrentCell = Nothing

                ' Row visibility and colours are set after binding; each refresh binds new rows,
                ' so the styles start fresh.
                For Each pom_wiersz In JK_Magazyn.DGV_WZ_ELEM.Rows
                    If JK_Magazyn.UkryjZakończoneToolStripMenuItem.Checked Then
                        ' Finished lines (flag 1) are hidden only when the hide-finished menu item
                        ' is checked.
                        If JK_Null(pom_wiersz.Cells("DGV_WZ_ELEM_visible").Value, 0) = 1 Then pom_wiersz.Visible = False
                    End If
                    If JK_Magazyn.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Checked Then
                        ' Rows owned by another operator are hidden, while rows without an
                        ' operator (not started) stay visible.
                        If JK_Null(pom_wiersz.Cells("DGV_WZ_ELEM_Operator1").Value, "") <> __Operator_Kod And JK_Null(pom_wiersz.Cells("DGV_WZ_ELEM_Operator1").Value, "") <> "" Then pom_wiersz.Visible = False
                    End If
                    If pom_wiersz.Visible Then
                        ' The scanned cell is light blue while the count is below the document
                        ' quantity or still zero: for document 5, scanned 3 or 0 is blue and 5 is
                        ' not.
                        If CDbl(JK_Nothing(pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0).ToString) < CDbl(JK_Nothing(pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc").Value, 0).ToString) Or JK_Nothing(pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0).ToString = 0 Then
                            With pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc_Skan")
                                .Style.BackColor = Color.LightBlue
                                .Style.SelectionBackColor = Color.LightBlue
                                .Style.ApplyStyle(.Style)
                            End With
                        End If
                        If _Pozwalaj_Na_Nadwyzki Then
                            ' Positive surplus cells are coloured orange-red only when surplus is
                            ' allowed.
                            If JK_Nothing(pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka").Value, 0).ToString > 0 Then
                                With pom_wiersz.Cells("DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka")
                                    .Style.BackColor = Color.OrangeRed
                                    .Style.SelectionBackColor = Color.OrangeRed
                                    .Style.ApplyStyle(.Style)
                                End With
                            End If
                        End If
                    End If
                Next
            End If
        Else
            ' With no document selected the grid is unbound, so the scan handler finds no table
            ' rows.
            JK_Magazyn.DGV_WZ_ELEM.DataSource = Nothing
        End If
        JK_Magazyn.DGV_WZ_ELEM.CurrentCell = Nothing
        ' The flag is cleared in every path, and the scan handler accepts input again.
        _Odswiezanie_Tabeli = False
    End Sub
    ''' <summary>
    ''' Switches from data entry to the save panel and stops the refresh timer, so the grid is not
    ''' reloaded while the operator decides.
    ''' </summary>
    Public Sub Pokaz_Panel_Zapis_Dokumentu()
        JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
        JK_Magazyn.Timer_Odswiez.Enabled = False
        JK_Magazyn.Panel_L_Zakonczenie.BackgroundImage = My.Resources.KGrad_szary2
        JK_Magazyn.Panel_L_Wprowadzanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        JK_Magazyn.Panel_Zapis_Dokumentu.Visible = True
        JK_Magazyn.Panel_Wprowadzanie_Danych.Visible = False
    End Sub
    ''' <summary>
    ''' Removes this operator's registration on the document; the session text is formatted the same
    ''' way as in the F4 insert, so the same row is matched and the operator disappears from the
    ''' document list.
    ''' </summary>
    Public Sub Wyloguj_Z_Dokumentu()
        Tabela_WykonajPolecenie("delete from dbo.JK_Magazyn where JK_Mag_DokID=" & _pom_DokumentID & " and JK_Mag_Operator = '" & Tekst_SQL(__Operator_Kod) & "' and JK_Mag_Sesja = '" & _Sesja & "'")
    End Sub
    ''' <summary>
    ''' Creates the database objects the module's queries depend on, each only when sys.objects has
    ''' no object with that name; existing objects are never altered.
    ''' </summary>
    Public Sub Dodaj_Tabele()

        '---------------------------------------> dbo.JK_Magazyn_Operatorzy
        Dim pom_tabela As DataTable
        Dim sql As String = ""
        ' dbo.JK_Magazyn_Operatorzy joins the operators registered on a document into one text for
        ' the document grid.
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Magazyn_Operatorzy]')  ", "")
        If pom_tabela.Rows.Count = 0 Then
            sql = ""
            sql = sql & " CREATE FUNCTION [dbo].[JK_Magazyn_Operatorzy] ( @TraNagID INT )" & vbNewLine
            sql = sql & "             RETURNS Varchar(255) with encryption" & vbNewLine
            sql = sql & " 		AS" & vbNewLine
            sql = sql & "         BEGIN" & vbNewLine
            sql = sql & " 				DECLARE @wynik Varchar(255)" & vbNewLine
            sql = sql & " 				SET @wynik = ''" & vbNewLine
            sql = sql & " 				DECLARE @Temp_Magazyn TABLE" & vbNewLine
            sql = sql & " 						(" & vbNewLine
            sql = sql & "                      JK_Mag_DokID Int," & vbNewLine
            sql = sql & " 						JK_Mag_Operator Varchar(255)" & vbNewLine
            sql = sql & " 						)" & vbNewLine
            sql = sql & " 				INSERT INTO @Temp_Magazyn (JK_Mag_DokID, JK_Mag_Operator) SELECT JK_Mag_DokID, rtrim(JK_Mag_Operator) FROM  dbo.JK_Magazyn  WHERE JK_Mag_DokID =  @TraNagID " & vbNewLine
            sql = sql & " 				DECLARE kursor CURSOR LOCAL FAST_FORWARD FOR " & vbNewLine
            sql = sql & " 					SELECT  JK_Mag_Operator from  @Temp_Magazyn" & vbNewLine
            sql = sql & " 				DECLARE @JK_Mag_Operator varchar(255)" & vbNewLine
            sql = sql & " 				OPEN kursor" & vbNewLine
            sql = sql & " 				WHILE 1=1" & vbNewLine
            sql = sql & " 					BEGIN" & vbNewLine
            sql = sql & " 						FETCH NEXT FROM kursor INTO @JK_Mag_Operator" & vbNewLine
            sql = sql & " 						IF @@FETCH_STATUS <> 0 BREAK" & vbNewLine
            sql = sql & "  						if rtrim(@JK_Mag_Operator) <> '' " & vbNewLine
            ' A line-break pair is added only when both the current operator and the text so far
            ' are non-empty; the operator name itself is appended in every case.
            sql = sql & " 								if rtrim(@wynik)<> '' set @wynik =  @wynik + char(10) + char(13) " & vbNewLine
            sql = sql & " 						set @wynik = @wynik + @JK_Mag_Operator" & vbNewLine
            sql = sql & "                  End" & vbNewLine
            sql = sql & " 				CLOSE kursor" & vbNewLine
            sql = sql & " 				DEALLOCATE kursor" & vbNewLine
            sql = sql & " 				RETURN IsNull(@wynik, '')" & vbNewLine
            sql = sql & "          End" & vbNewLine
            Tabela_WykonajPolecenie(sql)
        End If

        ' dbo.JK_EAN_x returns every EAN of a goods item, each followed by ";": two barcodes A and
        ' B give "A;B;", and an item without EANs gives an empty string.
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_EAN_x]') ", "")
        If pom_tabela.Rows.Count = 0 Then
            Dim JK_EAN_x As String = ""
            JK_EAN_x = JK_EAN_x & " CREATE  FUNCTION [dbo].[JK_EAN_x](@TwrID as int) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " RETURNS NVARCHAR(max) with encryption " & vbNewLine
            JK_EAN_x = JK_EAN_x & " AS " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 	BEGIN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		declare @wynik as nvarchar(max) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		set @wynik='' " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		declare @TwE_EAN as nvarchar(40) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		DECLARE K CURSOR LOCAL FAST_FORWARD FOR " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 			SELECT   TwE_EAN from CDN.Twrean where  TwE_TwrID =  @TwrID " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		OPEN K  " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 			WHILE 1=1 " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 				BEGIN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					FETCH NEXT FROM K INTO @TwE_EAN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					IF @@FETCH_STATUS <> 0 BREAK " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					set	@wynik=@wynik + @TwE_EAN + ';' " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 				END " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		CLOSE K " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		DEALLOCATE K " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		return @wynik " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 	end " & vbNewLine
            Tabela_WykonajPolecenie(JK_EAN_x)
        End If

        ' dbo.JK_EAN_x_TWR_JM does the same, limited to the EANs of one unit of measure.
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_EAN_x_TWR_JM]') ", "")
        If pom_tabela.Rows.Count = 0 Then
            Dim JK_EAN_x As String = ""
            JK_EAN_x = JK_EAN_x & " CREATE  FUNCTION [dbo].[JK_EAN_x_TWR_JM](@TwrID as int, @TwrJM as nvarchar(20)) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " RETURNS NVARCHAR(max) with encryption " & vbNewLine
            JK_EAN_x = JK_EAN_x & " AS " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 	BEGIN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		declare @wynik as nvarchar(max) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		set @wynik='' " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		declare @TwE_EAN as nvarchar(40) " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		DECLARE K CURSOR LOCAL FAST_FORWARD FOR " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 			SELECT   TwE_EAN from CDN.Twrean where  TwE_TwrID =  @TwrID and TwE_JM = @TwrJM " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		OPEN K  " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 			WHILE 1=1 " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 				BEGIN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					FETCH NEXT FROM K INTO @TwE_EAN " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					IF @@FETCH_STATUS <> 0 BREAK " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 					set	@wynik=@wynik + @TwE_EAN + ';' " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 				END " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		CLOSE K " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		DEALLOCATE K " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 		return @wynik " & vbNewLine
            JK_EAN_x = JK_EAN_x & " 	end " & vbNewLine
            Tabela_WykonajPolecenie(JK_EAN_x)
        End If
        '----------------------------- Tabele do przechowania nadwyżek
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Magazyn_pom_nadwyzki]') ", "")
        ' JK_Magazyn_pom_nadwyzki stores surplus counts per element, operator and document; it is
        ' summed into the staging rows and cleared by Pomin_Zmiany.
        If pom_tabela.Rows.Count = 0 Then
            Dim DO_SQL As String = ""
            DO_SQL = DO_SQL & " CREATE TABLE [dbo].[JK_Magazyn_pom_nadwyzki]( " & vbNewLine
            DO_SQL = DO_SQL & " 	[TrE_TrEID] [int] NOT NULL, " & vbNewLine
            DO_SQL = DO_SQL & " 	[JK_Mag_Elem_Operator] [nvarchar](50) NOT NULL, " & vbNewLine
            DO_SQL = DO_SQL & " 	[JK_Mag_Elem_Ilosc_Skan] [int] NOT NULL, " & vbNewLine
            DO_SQL = DO_SQL & " 	[JK_Mag_Elem_Ilosc_Skan_Nadwyzka] [int] NOT NULL, " & vbNewLine
            DO_SQL = DO_SQL & " 	[Dok_ID] [int] NOT NULL " & vbNewLine
            DO_SQL = DO_SQL & " ) ON [PRIMARY] " & vbNewLine
            Tabela_WykonajPolecenie(DO_SQL)
        End If

        ' When dbo.JK_Magazyn is missing, its creation script is read from sql.txt in the
        ' application folder; JK_LastChar is applied to the folder path before the file name is
        ' appended.
        pom_tabela = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Magazyn]') ", "")
        If pom_tabela.Rows.Count = 0 Then
            Dim Plik_SQl As System.IO.StreamReader
            Plik_SQl = New System.IO.StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "sql.txt")
            Tabela_WykonajPolecenie(Plik_SQl.ReadToEnd)
            Plik_SQl.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sets the status icon in cell 0 of a grid row; the first matching rule wins, so the checks
    ''' are ordered from most to least specific.
    ''' </summary>
    Public Sub Koloruj_DGV_WZ_ELEM(ByVal pom_row As DataGridViewRow)
        ' A negative element ID marks goods from outside the document: bell icon and an orange-red
        ' quantity cell.
        If JK_Null(pom_row.Cells("DGV_WZ_ELEM_ELEMID").Value, 0) < 0 Then
            pom_row.Cells(0).Value = My.Resources.DZWONEK_win_16x16
            With pom_row.Cells("DGV_WZ_ELEM_Ilosc")
                .Style.BackColor = Color.OrangeRed
                .Style.SelectionBackColor = Color.OrangeRed
                .Style.ApplyStyle(.Style)
            End With
        ElseIf CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0)) >= CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc").Value, 0)) _
            And Not CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0)) = 0 Then
            ' Fully scanned, not zero (for example 5 of 5): META_CZERWONA_16x16. This is checked
            ' before ownership, so a finished line shows this icon whichever operator scanned it.
            pom_row.Cells(0).Value = My.Resources.META_CZERWONA_16x16
        ElseIf Not pom_row.Cells("DGV_WZ_ELEM_OPER").Value.ToString.ToUpper = __Operator_Kod.ToUpper _
    And CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0)) > 0 Then
            ' Scanned by a different operator (compared case-insensitively):
            ' Operator_Logowanie_16x16.
            pom_row.Cells(0).Value = My.Resources.Resources.Operator_Logowanie_16x16
        ElseIf pom_row.Cells("DGV_WZ_ELEM_OPER").Value.ToString.ToUpper = __Operator_Kod.ToUpper _
                 And CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0)) > 0 Then
            ' Partly scanned by the current operator: FLAGA_NIEBIESKA_16x16.
            pom_row.Cells(0).Value = My.Resources.FLAGA_NIEBIESKA_16x16
        ElseIf CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0)) = 0 _
                And CDbl(JK_Null(pom_row.Cells("DGV_WZ_ELEM_Ilosc").Value, 0)) <> 0 Then
            ' Nothing scanned yet on a line with a non-zero document quantity:
            ' FLAGA_ZIELONA_16x16; everything else gets FLAGA_CZERWONA_16x16.
            pom_row.Cells(0).Value = My.Resources.FLAGA_ZIELONA_16x16
        Else
            pom_row.Cells(0).Value = My.Resources.FLAGA_CZERWONA_16x16
        End If
    End Sub

#Region " *** ------------------------ Zdarzenia formatki ---------------------- *** "
    ''' <summary>
    ''' Switches to the login panel like the first F3 branch, but discards no tracking rows and
    ''' leaves __Operator_Kod unchanged.
    ''' </summary>
    Private Sub Button_Do_Logowanie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        JK_Magazyn.Panel_L_Logowanie.BackgroundImage = My.Resources.KGrad_szary2
        JK_Magazyn.Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        JK_Magazyn.TextBox_Logowanie.Text = ""
        JK_Magazyn.SS_Dolny.Items("Odswiez").Visible = False
        JK_Magazyn.Timer_Odswiez.Enabled = False
        JK_Magazyn.Panel_Logowanie.Visible = True
        JK_Magazyn.Panel_Wybor_Dokumentu.Visible = False
    End Sub
#End Region
End Module
