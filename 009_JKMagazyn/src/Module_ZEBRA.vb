' Builds label-printer command text from template files by replacing @@...@@ placeholders with
' product data read from the database, then sends it to the printer through a temporary file and a
' cmd "type ... >>" redirection. ZEBRA_Drukuj_Karton fills the carton template for the elements of
' one warehouse document. __Drukuj_Ean_ZEBRA fills the EAN template once per row of one product.
' Both follow the same path: wrap the name into three centred lines, write an EAN to the database
' if the product has none, cut the description into fixed chunks, fill attribute placeholders and
' strip unmatched ones, convert Polish letters, and call Wydruk_Etykiety. The public ZEBRA_ fields
' hold the paths, template names and line width, and must be set before either entry point is
' called.
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.Math
Imports System.Threading
Imports System.Data.OleDb
Imports System.Windows
Imports System.Security
Imports System.Security.Cryptography
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Wyszukaj

Module Module_ZEBRA
    ''' <summary>
    ''' Milliseconds passed to Thread.Sleep after each start of the print command, so consecutive
    ''' copies are spaced out.
    ''' </summary>
    Public ZEBRA_czekaj_miedzy_etykietami As Integer = 5

    ''' <summary>
    ''' Written unquoted after "&gt;&gt;" in the cmd line, so whatever file or device name it holds
    ''' receives the label text appended to it.
    ''' </summary>
    Public ZEBRA_sciezka_do_drukarki As String = ""
    ''' <summary>
    ''' Folder holding the template files. It is combined with the template name through
    ''' JK_LastChar(..., "\") before the file is opened.
    ''' </summary>
    Public ZEBRA_sciezka_do_etykiet As String = ""
    ''' <summary>
    ''' Template file read by __Drukuj_Ean_ZEBRA.
    ''' </summary>
    Public ZEBRA_nazwa_etykiety As String = ""
    ''' <summary>
    ''' Template file read by ZEBRA_Drukuj_Karton.
    ''' </summary>
    Public ZEBRA_nazwa_etykiety_Karton As String = ""

    ''' <summary>
    ''' Parsed with CInt into _ZCPoPrzecinku. A non-numeric value is ignored and 2 is used instead.
    ''' </summary>
    Public ZEBRA_ceny_cale_ile_po_przecinku As String = ""
    ''' <summary>
    ''' Maximum characters per name or description line. It is parsed with CInt without a guard, so
    ''' an empty or non-numeric value throws before any label is built.
    ''' </summary>
    Public ZEBRA_Ile_znakow_w_lini As String = ""
    ''' <summary>
    ''' Only the exact text "TAK" selects the character-replacement table. Any other value,
    ''' including empty, strips Polish diacritics to plain ASCII letters.
    ''' </summary>
    Public ZEBRA_Czy_Ogonki As String = ""

    ''' <summary>
    ''' Reads the carton template once and selects every element row of document JK_Mag_Elem_DokID.
    ''' Each element's product row fills placeholders in the single _Etykieta string. After all
    ''' elements, the text is converted once and printed _Ile_Etykiet times.
    ''' </summary>
    Public Sub ZEBRA_Drukuj_Karton(JK_Mag_Elem_DokID As Integer, _Ile_Etykiet As Integer)

        Dim _Etykieta As String
        ' The template is read whole into memory. A missing file throws here, outside any Try, so
        ' the exception reaches the caller.
        Dim objReader As New StreamReader(JK_LastChar(ZEBRA_sciezka_do_etykiet, "\") & ZEBRA_nazwa_etykiety_Karton)
        Dim _Wzor_Etykiety As String = objReader.ReadToEnd()
        objReader.Close()
        Dim _ZCPoPrzecinku As Integer = 2
        Try
            ' On a parse failure the catch is empty, so the default of 2 stays.
            _ZCPoPrzecinku = CInt(ZEBRA_ceny_cale_ile_po_przecinku)
        Catch ex As Exception
        End Try
        Dim _ZZnakProd As Integer = CInt(ZEBRA_Ile_znakow_w_lini)

        _Etykieta = _Wzor_Etykiety
        ' The element's product ID is aliased as Twr_TwrID, so later code reads the same column
        ' name that the product table uses.
        Dim _DT_Elementy As DataTable = Tabela_Select("*, JK_Mag_Elem_TwrID AS Twr_TwrID", "JK_Magazyn_Elem", "JK_Mag_Elem_DokID = " & JK_Mag_Elem_DokID, "", False, 0)

        For Each r1 As DataRow In _DT_Elementy.Rows
            ' Loads the product row for this element. An element whose product is missing produces
            ' no rows and is skipped without a message.
            Dim _DT_Twrb As DataTable = Tabela_Select("*", "cdn.Towary", "Twr_TwrID = " & r1("Twr_TwrID"), "", False, 0)
            For Each JK_twrB_Row As DataRow In _DT_Twrb.Rows
                Try
                    ' A count of zero skips all filling. Wydruk_Etykiety then runs its print loop
                    ' zero times.
                    If _Ile_Etykiet <> 0 Then
                        Dim NazwaProd As String = JK_twrB_Row("Twr_Nazwa")
                        ' Line breaks are removed before measuring, so they neither count toward
                        ' the width nor split the printed line.
                        NazwaProd = NazwaProd.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                        Dim _linia1 As String = ""
                        Dim _linia2 As String = ""
                        Dim _linia3 As String = ""
                        Dim Flaga_1 As Boolean = False
                        Dim Flaga_2 As Boolean = False
                        Dim Flaga_3 As Boolean = False
                        Dim Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny As Boolean = False

                        ' A name that fits the width goes entirely on the first line, and the
                        ' other two lines stay empty.
                        If NazwaProd.Length <= _ZZnakProd Then
                            _linia1 = NazwaProd
                            _linia2 = ""
                            _linia3 = ""
                        Else
                            ' The name is split on single spaces. Two consecutive spaces yield an
                            ' empty word, which adds only a separator when packed.
                            Dim tablica() As String = NazwaProd.Split(" ")
                            For Each s_ As String In tablica
                                ' A single word wider than a line can never be wrapped. The
                                ' product is flagged, the user is told which word to split, and
                                ' nothing is filled for this product.
                                If s_.Length > _ZZnakProd Then
                                    Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = True
                                    JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", "W towarze " & JK_twrB_Row("Twr_Kod") & " wyraz (" & s_ & ") jest dłuższy niż dopuszczalne " & _ZZnakProd & " znaków." & "|| Podziel wyraz w cenniku i podmień pozycję w dokumencie." & "||Etykieta nie będzie wydrukowana!", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
                                    Exit For
                                End If
                            Next
                            If Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = False Then
                                Dim i As Integer = 0
                                Dim start As Integer = 0
                                For i = 0 To tablica.Length - 1
                                    If Flaga_1 = False And CStr((_linia1 & IIf(_linia1.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                        _linia1 = _linia1 & IIf(_linia1.Trim() <> "", " ", "") & tablica(i)
                                    Else
                                        Flaga_1 = True
                                        Exit For
                                    End If
                                Next

                                start = i
                                For i = start To tablica.Length - 1
                                    If Flaga_2 = False And CStr((_linia2 & IIf(_linia2.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                        _linia2 = _linia2 & IIf(_linia2.Trim() <> "", " ", "") & tablica(i)
                                    Else
                                        Flaga_2 = True
                                        Exit For
                                    End If
                                Next

                                start = i
                                For i = start To tablica.Length - 1
                                    ' Words that still do not fit after the third line are not
                                    ' placed on any line, so the printed name is cut short.
                                    If Flaga_3 = False And CStr((_linia3 & IIf(_linia3.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                        _linia3 = _linia3 & IIf(_linia3.Trim() <> "", " ", "") & tablica(i)
                                    Else
                                        Flaga_3 = True
                                        Exit For
                                    End If
                                Next

                            End If

                        End If

                        If Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = False Then

                            ' Centres each line by prefixing half the free space, using integer
                            ' division, with no right padding. For width 20 and a 7-character
                            ' line, (20 - 7) \ 2 = 6 spaces; an empty line becomes 10 spaces.
                            If _linia1.Length < _ZZnakProd Then _linia1 = Space((_ZZnakProd - _linia1.Length) \ 2) & _linia1
                            If _linia2.Length < _ZZnakProd Then _linia2 = Space((_ZZnakProd - _linia2.Length) \ 2) & _linia2
                            If _linia3.Length < _ZZnakProd Then _linia3 = Space((_ZZnakProd - _linia3.Length) \ 2) & _linia3

                            ' Replace substitutes every occurrence in the template, so one
                            ' placeholder may appear several times on a label.
                            _Etykieta = Replace(_Etykieta, "@@kat@@", "" & JK_twrB_Row("Twr_Kategoria") & "")
                            _Etykieta = Replace(_Etykieta, "@@k@@", "" & JK_twrB_Row("Twr_Kod") & "")

                            _Etykieta = Replace(_Etykieta, "@@n@@", "" & _linia1 & "")
                            _Etykieta = Replace(_Etykieta, "@@n2@@", "" & _linia2 & "")
                            _Etykieta = Replace(_Etykieta, "@@n3@@", "" & _linia3 & "")

                            ' An empty or all-space EAN triggers generation. The new code replaces
                            ' the literal placeholder digits in the template and is then stored in
                            ' three places.
                            If (JK_twrB_Row("Twr_EAN") & "").trim = "" Then
                                Dim _new_EAN As String = Generuj_EAN(r1("Twr_TwrID"))
                                _Etykieta = Replace(_Etykieta, "1234567890128", "" & _new_EAN)
                                'update bazy o wygenerowany ean
                                Dim _DT_2 As DataTable = Tabela_Select("Twr_Jm, Twr_twrID", "cdn.towary", "Twr_TwrID = " & r1("Twr_TwrID"), "", False, 0)
                                If _DT_2.Rows.Count > 0 Then
                                    ' The product's main EAN column receives the generated code.
                                    Tabela_WykonajPolecenie("UPDATE CDN.Towary set TwR_EAN = '" & _new_EAN & "' where TwR_TwRID = " & r1("Twr_TwrID"), False, 0)
                                    ' Adds the code to the product's EAN list, marked as default,
                                    ' with the unit. Quotes in the unit are doubled so the SQL
                                    ' literal stays intact.
                                    Tabela_WykonajPolecenie("INSERT INTO CDN.TwrEan (TwE_TwrID, TwE_EAN, TwE_Opis, TwE_Domyslny, TwE_JM) VALUES (" & _DT_2.Rows(0)("Twr_twrID") & ",'" & _new_EAN & "','',1,'" & _DT_2.Rows(0)("Twr_Jm").ToString.Replace("'", "''") & "')", False, 0)
                                    ' Every transaction element that refers to this product gets
                                    ' the new EAN as well.
                                    Tabela_WykonajPolecenie("UPDATE CDN.TraElem set TrE_TwrEAN = '" & _new_EAN & "' where TrE_TwrId = " & r1("Twr_TwrID"), False, 0)
                                End If
                            Else
                                _Ile_Etykiet = 1
                                ' The existing EAN is trimmed before it replaces the placeholder
                                ' digits.
                                _Etykieta = Replace(_Etykieta, "1234567890128", "" & (JK_twrB_Row("Twr_EAN") & "").trim)
                            End If

                            '-------------------------------------------------------------------------------------------------------------------------------------
                            ' tylko duze etykiety     Opis
                            Dim _opis_1 As String = ""
                            Dim _opis_2 As String = ""
                            Dim _opis_3 As String = ""
                            ' The description is cut by character count, not at word boundaries,
                            ' into at most three chunks of the line width. A DBNull description
                            ' throws here, and the Try below reports it.
                            Dim _cal_opis As String = JK_twrB_Row("Twr_Opis")
                            If _cal_opis.Length <= _ZZnakProd Then
                                _opis_1 = _cal_opis
                                _opis_2 = ""
                                _opis_3 = ""
                            End If
                            ' The second chunk is the remainder, capped at one line. With width 10
                            ' and 15 characters, chunk 1 is characters 1-10 and chunk 2 is 11-15.
                            If _cal_opis.Length > _ZZnakProd And _cal_opis.Length <= _ZZnakProd * 2 Then
                                _opis_1 = Mid(_cal_opis, 1, _ZZnakProd)
                                _opis_2 = Mid(_cal_opis, _ZZnakProd + 1, JK_MIN((_cal_opis.Length - _ZZnakProd), _ZZnakProd))
                                _opis_3 = ""
                            End If
                            ' With width 10 and 25 characters: chunk 1 is 1-10, chunk 2 is 11-20,
                            ' and chunk 3 is Mid(21, min(5, 10)), i.e. 21-25. Characters past
                            ' three full lines are dropped.
                            If _cal_opis.Length > _ZZnakProd * 2 Then
                                _opis_1 = Mid(_cal_opis, 1, _ZZnakProd)
                                _opis_2 = Mid(_cal_opis, _ZZnakProd + 1, _ZZnakProd)
                                _opis_3 = Mid(_cal_opis, _ZZnakProd * 2 + 1, JK_MIN((_cal_opis.Length - _ZZnakProd * 2), _ZZnakProd))
                            End If

                            _Etykieta = Replace(_Etykieta, "@@o@@", "" & _opis_1 & "")
                            _Etykieta = Replace(_Etykieta, "@@o2@@", "" & _opis_2 & "")
                            _Etykieta = Replace(_Etykieta, "@@o3@@", "" & _opis_3 & "")

                            ' The product is read again by ID to fill the @@sww@@ placeholder from
                            ' the row's Twr_SWW value.
                            Dim DT4 As DataTable = Tabela_Select("*", "cdn.Towary", "Twr_twrid = " & r1("Twr_TwrID"), "", False, 0)
                            For Each Row1 As DataRow In DT4.Rows
                                _Etykieta = _Etykieta.Replace("@@sww@@", Row1("Twr_SWW"))
                            Next


                            ' Reads product attributes whose definition has type 1 and format
                            ' below 5. For format 4 the text value is treated as a day count added
                            ' to the fixed base date in the SQL; a result equal to that date
                            ' (count 0) becomes an empty string.
                            Dim DT_atrybuty As DataTable = Tabela_Select("DeA_Kod, CASE WHEN DeA_Format = 4 THEN CASE WHEN CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20))  = '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20))  END ELSE CDN.TwrAtrybuty.TwA_WartoscTxt END AS TwA_WartoscTxt", "CDN.TwrAtrybuty INNER JOIN CDN.DefAtrybuty ON CDN.TwrAtrybuty.TwA_DeAId = CDN.DefAtrybuty.DeA_DeAId", "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TwrAtrybuty.TwA_TwrId = " & r1("Twr_TwrID") & ")", "", False, 0)
                            For Each Row3 As DataRow In DT_atrybuty.Rows
                                ' Each attribute fills a placeholder built from its code, of the
                                ' form @@T_ATR_<code>_ATR_T@@.
                                _Etykieta = _Etykieta.Replace("@@T_ATR_" & Row3("DeA_Kod") & "_ATR_T@@", Row3("TwA_WartoscTxt"))
                            Next

                            ' Removes placeholders that had no matching attribute. Each pass cuts
                            ' from the first opening marker through the first closing marker, so
                            ' "x@@T_ATR_COLOR_ATR_T@@y" becomes "xy". Passes repeat until no
                            ' opening marker is left.
                            Dim AT_Start As Integer = InStr(_Etykieta, "@@T_ATR_")
                            Dim AT_Stop As Integer
                            If AT_Start > 0 Then
                                AT_Stop = InStr(_Etykieta, "_ATR_T@@")
                                Do While True
                                    _Etykieta = Mid(_Etykieta, 1, AT_Start - 1) & "" & Mid(_Etykieta, AT_Stop + "_ATR_T@@".Length)
                                    AT_Start = InStr(_Etykieta, "@@T_ATR_")
                                    AT_Stop = InStr(_Etykieta, "_ATR_T@@")
                                    If AT_Start = 0 Then
                                        Exit Do
                                    End If
                                Loop

                            End If

                            ' Same pattern for attributes of the document element itself, using
                            ' the element's ID, with placeholders @@E_ATR_<code>_ATR_E@@.
                            DT_atrybuty = Tabela_Select("CDN.DefAtrybuty.DeA_Kod, CASE WHEN DeA_Format = 4 THEN CASE WHEN CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) = '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) END ELSE TrA_Wartosc END AS TrA_Wartosc, CDN.TraElemAtr.TrA_TrEId", "CDN.DefAtrybuty INNER JOIN CDN.TraElemAtr ON CDN.DefAtrybuty.DeA_DeAId = CDN.TraElemAtr.TrA_DeAId", "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TraElemAtr.TrA_TrEId = " & r1("JK_Mag_Elem_ElemID") & ")", "", False, 0)
                            For Each Row3 As DataRow In DT_atrybuty.Rows
                                _Etykieta = _Etykieta.Replace("@@E_ATR_" & Row3("DeA_Kod") & "_ATR_E@@", Row3("TrA_Wartosc"))
                            Next

                            ' Unmatched element-attribute placeholders are removed the same way as
                            ' the product ones.
                            AT_Start = InStr(_Etykieta, "@@E_ATR_")

                            If AT_Start > 0 Then
                                AT_Stop = InStr(_Etykieta, "_ATR_E@@")
                                Do While True
                                    _Etykieta = Mid(_Etykieta, 1, AT_Start - 1) & "" & Mid(_Etykieta, AT_Stop + "_ATR_E@@".Length)
                                    AT_Start = InStr(_Etykieta, "@@E_ATR_")
                                    AT_Stop = InStr(_Etykieta, "_ATR_E@@")
                                    If AT_Start = 0 Then
                                        Exit Do
                                    End If
                                Loop

                            End If

                        End If

                    End If
                Catch ex As Exception
                    ' Any failure while filling one product shows its message, and the loop moves
                    ' on to the next row.
                    JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
                End Try
            Next

        Next

        ' Conversion runs once on the finished text, after every element has been processed.
        If ZEBRA_Czy_Ogonki = "TAK" Then
            _Etykieta = zmiana_kodowania_win_dos(_Etykieta)
        Else
            _Etykieta = zmiana_kodowania_bez_ogonkow(_Etykieta)
        End If

        ' A single print call sends the whole filled text as many times as _Ile_Etykiet.
        Wydruk_Etykiety(_Etykieta, _Ile_Etykiet)

    End Sub
    ''' <summary>
    ''' Prints EAN labels for one product ID. Unlike the carton path, each product row starts from a
    ''' fresh template copy and is converted and printed inside the loop. Element attributes come
    ''' from the row selected in JK_Magazyn.DGV_WZ_ELEM.
    ''' </summary>
    Public Sub __Drukuj_Ean_ZEBRA(_czy_orginal As Boolean, _Twr_TwrID As Integer, _Ile_Etykiet As Integer)

        Dim _Etykieta As String
        Dim objReader As New StreamReader(JK_LastChar(ZEBRA_sciezka_do_etykiet, "\") & ZEBRA_nazwa_etykiety)
        Dim _Wzor_Etykiety As String = objReader.ReadToEnd()
        objReader.Close()
        Dim _ZCPoPrzecinku As Integer = 2
        Try
            _ZCPoPrzecinku = CInt(ZEBRA_ceny_cale_ile_po_przecinku)
        Catch ex As Exception
        End Try
        Dim _ZZnakProd As Integer = CInt(ZEBRA_Ile_znakow_w_lini)

        Dim _DT_Twrb As DataTable = Tabela_Select("*", "cdn.Towary", "Twr_TwrID = " & _Twr_TwrID, "", False, 0)

        For Each JK_twrB_Row As DataRow In _DT_Twrb.Rows
            ' A fresh copy per row keeps values from one row out of the next label.
            _Etykieta = _Wzor_Etykiety
            Try

                If _Ile_Etykiet <> 0 Then

                    Dim NazwaProd As String = JK_twrB_Row("Twr_Nazwa")
                    NazwaProd = NazwaProd.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                    Dim _linia1 As String = ""
                    Dim _linia2 As String = ""
                    Dim _linia3 As String = ""
                    Dim Flaga_1 As Boolean = False
                    Dim Flaga_2 As Boolean = False
                    Dim Flaga_3 As Boolean = False
                    Dim Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny As Boolean = False

                    If NazwaProd.Length <= _ZZnakProd Then
                        _linia1 = NazwaProd
                        _linia2 = ""
                        _linia3 = ""
                    Else
                        ' The wrapping, centring, EAN and description steps below are the same as
                        ' in ZEBRA_Drukuj_Karton; only the ID source differs.
                        Dim tablica() As String = NazwaProd.Split(" ")
                        For Each s_ As String In tablica
                            If s_.Length > _ZZnakProd Then
                                Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = True
                                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", "W towarze " & JK_twrB_Row("Twr_Kod") & " wyraz (" & s_ & ") jest dłuższy niż dopuszczalne " & _ZZnakProd & " znaków." & "|| Podziel wyraz w cenniku i podmień pozycję w dokumencie." & "||Etykieta nie będzie wydrukowana!", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
                                Exit For
                            End If
                        Next
                        If Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = False Then
                            Dim i As Integer = 0
                            Dim start As Integer = 0
                            For i = 0 To tablica.Length - 1
                                If Flaga_1 = False And CStr((_linia1 & IIf(_linia1.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                    _linia1 = _linia1 & IIf(_linia1.Trim() <> "", " ", "") & tablica(i)
                                Else
                                    Flaga_1 = True
                                    Exit For
                                End If
                            Next

                            start = i
                            For i = start To tablica.Length - 1
                                If Flaga_2 = False And CStr((_linia2 & IIf(_linia2.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                    _linia2 = _linia2 & IIf(_linia2.Trim() <> "", " ", "") & tablica(i)
                                Else
                                    Flaga_2 = True
                                    Exit For
                                End If
                            Next

                            start = i
                            For i = start To tablica.Length - 1
                                If Flaga_3 = False And CStr((_linia3 & IIf(_linia3.Trim() <> "", " ", "") & tablica(i))).Trim.Length <= _ZZnakProd Then
                                    _linia3 = _linia3 & IIf(_linia3.Trim() <> "", " ", "") & tablica(i)
                                Else
                                    Flaga_3 = True
                                    Exit For
                                End If
                            Next

                        End If

                    End If

                    If Flaga_Blad_w_nazwie_dluzszy_niz_dopuszczalny = False Then

                        If _linia1.Length < _ZZnakProd Then _linia1 = Space((_ZZnakProd - _linia1.Length) \ 2) & _linia1
                        If _linia2.Length < _ZZnakProd Then _linia2 = Space((_ZZnakProd - _linia2.Length) \ 2) & _linia2
                        If _linia3.Length < _ZZnakProd Then _linia3 = Space((_ZZnakProd - _linia3.Length) \ 2) & _linia3

                        _Etykieta = Replace(_Etykieta, "@@kat@@", "" & JK_twrB_Row("Twr_Kategoria") & "")
                        _Etykieta = Replace(_Etykieta, "@@k@@", "" & JK_twrB_Row("Twr_Kod") & "")

                        _Etykieta = Replace(_Etykieta, "@@n@@", "" & _linia1 & "")
                        _Etykieta = Replace(_Etykieta, "@@n2@@", "" & _linia2 & "")
                        _Etykieta = Replace(_Etykieta, "@@n3@@", "" & _linia3 & "")

                        If (JK_twrB_Row("Twr_EAN") & "").trim = "" Then
                            ' The generated EAN is saved to the same three tables as in the carton
                            ' path, keyed by _Twr_TwrID.
                            Dim _new_EAN As String = Generuj_EAN(_Twr_TwrID)
                            _Etykieta = Replace(_Etykieta, "1234567890128", "" & _new_EAN)
                            'update bazy o wygenerowany ean
                            Dim _DT_2 As DataTable = Tabela_Select("Twr_Jm, Twr_twrID", "cdn.towary", "Twr_TwrID = " & _Twr_TwrID, "", False, 0)
                            If _DT_2.Rows.Count > 0 Then
                                Tabela_WykonajPolecenie("UPDATE CDN.Towary set TwR_EAN = '" & _new_EAN & "' where TwR_TwRID = " & _Twr_TwrID, False, 0)
                                Tabela_WykonajPolecenie("INSERT INTO CDN.TwrEan (TwE_TwrID, TwE_EAN, TwE_Opis, TwE_Domyslny, TwE_JM) VALUES (" & _DT_2.Rows(0)("Twr_twrID") & ",'" & _new_EAN & "','',1,'" & _DT_2.Rows(0)("Twr_Jm").ToString.Replace("'", "''") & "')", False, 0)
                                Tabela_WykonajPolecenie("UPDATE CDN.TraElem set TrE_TwrEAN = '" & _new_EAN & "' where TrE_TwrId = " & _Twr_TwrID, False, 0)
                            End If
                        Else
                            _Ile_Etykiet = 1
                            _Etykieta = Replace(_Etykieta, "1234567890128", "" & (JK_twrB_Row("Twr_EAN") & "").trim)
                        End If

                        '-------------------------------------------------------------------------------------------------------------------------------------
                        ' tylko duze etykiety     Opis

                        Dim _opis_1 As String = ""
                        Dim _opis_2 As String = ""
                        Dim _opis_3 As String = ""
                        Dim _cal_opis As String = JK_twrB_Row("Twr_Opis")
                        If _cal_opis.Length <= _ZZnakProd Then
                            _opis_1 = _cal_opis
                            _opis_2 = ""
                            _opis_3 = ""
                        End If
                        If _cal_opis.Length > _ZZnakProd And _cal_opis.Length <= _ZZnakProd * 2 Then
                            _opis_1 = Mid(_cal_opis, 1, _ZZnakProd)
                            _opis_2 = Mid(_cal_opis, _ZZnakProd + 1, JK_MIN((_cal_opis.Length - _ZZnakProd), _ZZnakProd))
                            _opis_3 = ""
                        End If
                        If _cal_opis.Length > _ZZnakProd * 2 Then
                            _opis_1 = Mid(_cal_opis, 1, _ZZnakProd)
                            _opis_2 = Mid(_cal_opis, _ZZnakProd + 1, _ZZnakProd)
                            _opis_3 = Mid(_cal_opis, _ZZnakProd * 2 + 1, JK_MIN((_cal_opis.Length - _ZZnakProd * 2), _ZZnakProd))
                        End If

                        _Etykieta = Replace(_Etykieta, "@@o@@", "" & _opis_1 & "")
                        _Etykieta = Replace(_Etykieta, "@@o2@@", "" & _opis_2 & "")
                        _Etykieta = Replace(_Etykieta, "@@o3@@", "" & _opis_3 & "")

                        Dim DT4 As DataTable = Tabela_Select("*", "cdn.Towary", "Twr_twrid = " & _Twr_TwrID, "", False, 0)
                        For Each Row1 As DataRow In DT4.Rows
                            _Etykieta = _Etykieta.Replace("@@sww@@", Row1("Twr_SWW"))
                        Next

                        Dim DT_atrybuty As DataTable = Tabela_Select("DeA_Kod, CASE WHEN DeA_Format = 4 THEN CASE WHEN CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20))  = '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TwA_WartoscTxt AS int), CAST('1800-12-28' AS date)) AS nvarchar(20))  END ELSE CDN.TwrAtrybuty.TwA_WartoscTxt END AS TwA_WartoscTxt", "CDN.TwrAtrybuty INNER JOIN CDN.DefAtrybuty ON CDN.TwrAtrybuty.TwA_DeAId = CDN.DefAtrybuty.DeA_DeAId", "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TwrAtrybuty.TwA_TwrId = " & _Twr_TwrID & ")", "", False, 0)
                        For Each Row3 As DataRow In DT_atrybuty.Rows
                            _Etykieta = _Etykieta.Replace("@@T_ATR_" & Row3("DeA_Kod") & "_ATR_T@@", Row3("TwA_WartoscTxt"))
                        Next

                        Dim AT_Start As Integer = InStr(_Etykieta, "@@T_ATR_")
                        Dim AT_Stop As Integer
                        If AT_Start > 0 Then
                            AT_Stop = InStr(_Etykieta, "_ATR_T@@")
                            Do While True
                                _Etykieta = Mid(_Etykieta, 1, AT_Start - 1) & "" & Mid(_Etykieta, AT_Stop + "_ATR_T@@".Length)
                                AT_Start = InStr(_Etykieta, "@@T_ATR_")
                                AT_Stop = InStr(_Etykieta, "_ATR_T@@")
                                If AT_Start = 0 Then
                                    Exit Do
                                End If
                            Loop

                        End If

                        ' The element ID comes from the first selected row of the DGV_WZ_ELEM
                        ' grid. With no row selected, SelectedRows(0) throws, and the Catch below
                        ' reports it.
                        DT_atrybuty = Tabela_Select("CDN.DefAtrybuty.DeA_Kod, CASE WHEN DeA_Format = 4 THEN CASE WHEN CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) = '1800-12-28' THEN '' ELSE CAST(DateAdd(day, CAST(TrA_Wartosc AS int), CAST('1800-12-28' AS date)) AS nvarchar(20)) END ELSE TrA_Wartosc END AS TrA_Wartosc, CDN.TraElemAtr.TrA_TrEId", "CDN.DefAtrybuty INNER JOIN CDN.TraElemAtr ON CDN.DefAtrybuty.DeA_DeAId = CDN.TraElemAtr.TrA_DeAId", "(CDN.DefAtrybuty.DeA_Typ = 1) AND (CDN.DefAtrybuty.DeA_Format < 5) AND (CDN.TraElemAtr.TrA_TrEId = " & JK_Magazyn.DGV_WZ_ELEM.SelectedRows(0).Cells("DGV_WZ_ELEM_ELEMID").Value & ")", "", False, 0)
                        For Each Row3 As DataRow In DT_atrybuty.Rows
                            _Etykieta = _Etykieta.Replace("@@E_ATR_" & Row3("DeA_Kod") & "_ATR_E@@", Row3("TrA_Wartosc"))
                        Next

                        AT_Start = InStr(_Etykieta, "@@E_ATR_")

                        If AT_Start > 0 Then
                            AT_Stop = InStr(_Etykieta, "_ATR_E@@")
                            Do While True
                                _Etykieta = Mid(_Etykieta, 1, AT_Start - 1) & "" & Mid(_Etykieta, AT_Stop + "_ATR_E@@".Length)
                                AT_Start = InStr(_Etykieta, "@@E_ATR_")
                                AT_Stop = InStr(_Etykieta, "_ATR_E@@")
                                If AT_Start = 0 Then
                                    Exit Do
                                End If
                            Loop

                        End If

                        ' Conversion happens per label here, because each row is printed on its
                        ' own.
                        If ZEBRA_Czy_Ogonki = "TAK" Then
                            _Etykieta = zmiana_kodowania_win_dos(_Etykieta)
                        Else
                            _Etykieta = zmiana_kodowania_bez_ogonkow(_Etykieta)
                        End If

                        ' Printed inside the loop, so each product row yields its own print job.
                        Wydruk_Etykiety(_Etykieta, _Ile_Etykiet)

                    End If

                End If
            Catch ex As Exception
                ' An exception shows the message for this row, and the remaining rows are still
                ' processed.
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
            End Try
        Next

    End Sub
    ''' <summary>
    ''' Writes the label to etykieta.txt in the temp folder as code-page 1250 bytes. It then starts
    ''' "cmd /c type file &gt;&gt; target" _Ile_Razy times, pausing ZEBRA_czekaj_miedzy_etykietami
    ''' milliseconds after each start.
    ''' </summary>
    Private Sub Wydruk_Etykiety(_etykieta As String, _Ile_Razy As Integer)
        Dim _SciezkaTemp As String = System.IO.Path.GetTempPath
        Dim SuccessfullySaved As Boolean = False
        ' Retries until the file is written. After each failure Module_JK_Funkcje.oo is called and
        ' the write is attempted again.
        While Not SuccessfullySaved
            Try
                Dim _Plik_Etykiety As FileStream


                ' File.Create overwrites any earlier etykieta.txt, so every print reuses the same
                ' fixed file name.
                _Plik_Etykiety = File.Create(_SciezkaTemp & "etykieta.txt")

                ' Encoding with code page 1250 turns each character into one byte, including the
                ' characters chosen by zmiana_kodowania_win_dos.
                Dim info = Encoding.GetEncoding(1250).GetBytes(_etykieta)
                _Plik_Etykiety.Write(info, 0, info.Length)
                _Plik_Etykiety.Close()
                SuccessfullySaved = True
            Catch ex As Exception
                Module_JK_Funkcje.oo()
            End Try
        End While

        Try
            ' The temp path is quoted so spaces in it are accepted. ">>" appends the file's
            ' content to the printer target instead of replacing it.
            Dim processInfo As ProcessStartInfo = New ProcessStartInfo("cmd", "/c   type """ & _SciezkaTemp & "etykieta.txt" & """ >> " & ZEBRA_sciezka_do_drukarki)
            processInfo.RedirectStandardOutput = True
            ' UseShellExecute must be False for RedirectStandardOutput to be allowed.
            ' CreateNoWindow hides the console.
            processInfo.UseShellExecute = False
            processInfo.CreateNoWindow = True
            Dim Proces As Process = New Process()
            Proces.StartInfo = processInfo

            ' The same Process object is started once per copy. A count of zero or less sends
            ' nothing.
            For i = 1 To _Ile_Razy

                Proces.Start()
                Try
                    System.Threading.Thread.Sleep(ZEBRA_czekaj_miedzy_etykietami)
                Catch ex As Exception

                End Try
            Next
            ' Output is read only after the loop, and any error from starting cmd is caught and
            ' ignored without a message.
            Dim output As String = Proces.StandardOutput.ReadToEnd()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the text up to and including its last space: "ab cd" gives "ab ". With no space,
    ''' InStrRev returns 0 and the result is empty.
    ''' </summary>
    Private Function oddaj_spacje(_tekst As String) As String


        Return Mid(_tekst, 1, InStrRev(_tekst, " "))


    End Function
    ''' <summary>
    ''' Replaces each of the 18 Polish letters (9 upper and 9 lower case) with a fixed character
    ''' given by its code. All other characters pass through unchanged. Wydruk_Etykiety later
    ''' encodes the result with code page 1250.
    ''' </summary>
    Private Function zmiana_kodowania_win_dos(_par As String) As String

        Dim _DOS_tekst As String = ""
        Dim _znak As String

        ' Mid is 1-based, so the loop runs from 1 to Length. An empty input returns an empty
        ' string.
        For i = 1 To _par.Length

            _znak = Mid(_par, i, 1)
            If _znak = "Ą" Then

                _DOS_tekst = _DOS_tekst & ChrW(377)

            ElseIf _znak = "Ć" Then

                _DOS_tekst = _DOS_tekst & ChrW(8226)

            ElseIf _znak = "Ę" Then

                _DOS_tekst = _DOS_tekst & ChrW(144)

            ElseIf _znak = "Ł" Then

                _DOS_tekst = _DOS_tekst & ChrW(347)

            ElseIf _znak = "Ń" Then

                _DOS_tekst = _DOS_tekst & ChrW(260)

            ElseIf _znak = "Ó" Then

                _DOS_tekst = _DOS_tekst & ChrW(321)

            ElseIf _znak = "Ś" Then

                _DOS_tekst = _DOS_tekst & ChrW(152)

            ElseIf _znak = "Ź" Then

                _DOS_tekst = _DOS_tekst & ChrW(160)

            ElseIf _znak = "Ż" Then

                _DOS_tekst = _DOS_tekst & ChrW(711)

            ElseIf _znak = "ą" Then

                _DOS_tekst = _DOS_tekst & ChrW(8224)

            ElseIf _znak = "ć" Then

                _DOS_tekst = _DOS_tekst & ChrW(356)

            ElseIf _znak = "ę" Then

                _DOS_tekst = _DOS_tekst & ChrW(8216)

            ElseIf _znak = "ł" Then

                _DOS_tekst = _DOS_tekst & ChrW(8217)

            ElseIf _znak = "ń" Then

                _DOS_tekst = _DOS_tekst & ChrW(164)

            ElseIf _znak = "ó" Then

                _DOS_tekst = _DOS_tekst & ChrW(728)

            ElseIf _znak = "ś" Then

                _DOS_tekst = _DOS_tekst & ChrW(382)

            ElseIf _znak = "ź" Then

                _DOS_tekst = _DOS_tekst & ChrW(166)

            ElseIf _znak = "ż" Then

                _DOS_tekst = _DOS_tekst & ChrW(167)

            Else
                _DOS_tekst = _DOS_tekst & Mid(_par, i, 1)

            End If

        Next

        Return _DOS_tekst


    End Function
    ''' <summary>
    ''' Replaces the same 18 Polish letters with their base ASCII letters, so "Łódź" becomes "Lodz".
    ''' Both Ź and Ż map to Z.
    ''' </summary>
    Private Function zmiana_kodowania_bez_ogonkow(_par As String) As String

        Dim _DOS_tekst As String = ""
        Dim _znak As String

        For i = 1 To _par.Length

            _znak = Mid(_par, i, 1)
            If _znak = "Ą" Then

                _DOS_tekst = _DOS_tekst & "A"

            ElseIf _znak = "Ć" Then

                _DOS_tekst = _DOS_tekst & "C"

            ElseIf _znak = "Ę" Then

                _DOS_tekst = _DOS_tekst & "E"

            ElseIf _znak = "Ł" Then

                _DOS_tekst = _DOS_tekst & "L"

            ElseIf _znak = "Ń" Then

                _DOS_tekst = _DOS_tekst & "N"

            ElseIf _znak = "Ó" Then

                _DOS_tekst = _DOS_tekst & "O"

            ElseIf _znak = "Ś" Then

                _DOS_tekst = _DOS_tekst & "S"

            ElseIf _znak = "Ź" Then

                _DOS_tekst = _DOS_tekst & "Z"

            ElseIf _znak = "Ż" Then

                _DOS_tekst = _DOS_tekst & "Z"

            ElseIf _znak = "ą" Then

                _DOS_tekst = _DOS_tekst & "a"

            ElseIf _znak = "ć" Then

                _DOS_tekst = _DOS_tekst & "c"

            ElseIf _znak = "ę" Then

                _DOS_tekst = _DOS_tekst & "e"

            ElseIf _znak = "ł" Then

                _DOS_tekst = _DOS_tekst & "l"

            ElseIf _znak = "ń" Then

                _DOS_tekst = _DOS_tekst & "n"

            ElseIf _znak = "ó" Then

                _DOS_tekst = _DOS_tekst & "o"

            ElseIf _znak = "ś" Then

                _DOS_tekst = _DOS_tekst & "s"

            ElseIf _znak = "ź" Then

                _DOS_tekst = _DOS_tekst & "z"

            ElseIf _znak = "ż" Then

                _DOS_tekst = _DOS_tekst & "z"

            Else
                _DOS_tekst = _DOS_tekst & Mid(_par, i, 1)

            End If

        Next

        Return _DOS_tekst


    End Function

    ''' <summary>
    ''' Finds the highest EAN, compared as text, that lies strictly between the two literal bounds
    ''' in both the EAN list and the product table. If a table has none, the lower bound is used.
    ''' Each maximum's first 12 digits are incremented, and the value JK_MAX returns for the two
    ''' candidates gets a check digit.
    ''' </summary>
    Private Function Generuj_EAN(_Twr_TwrID As Integer) As String

        Dim Max_EAN_TwrEan As String = "2000000000008"
        Dim Max_EAN_Towary As String = "2000000000008"

        Dim DT_twrB As DataTable = Tabela_Select("max(TwE_ean) as EAN", "cdn.TwrEAN", "TwE_Ean> '2000000000008' and TwE_Ean< '2999999999991'", "", False, 0)
        Dim DT_twr As DataTable = Tabela_Select("max(Twr_ean) as EAN", "cdn.towary", "Twr_Ean> '2000000000008' and Twr_Ean< '2999999999991'", "", False, 0)
        ' An aggregate over zero matching rows returns one row holding NULL, hence the IsDBNull
        ' test as well as the row count.
        If DT_twrB.Rows.Count = 0 OrElse IsDBNull(DT_twrB.Rows(0)("EAN")) Then
            Max_EAN_TwrEan = "2000000000008"
        Else
            Max_EAN_TwrEan = DT_twrB.Rows(0)("EAN")
        End If
        If DT_twr.Rows.Count = 0 OrElse IsDBNull(DT_twr.Rows(0)("EAN")) Then
            Max_EAN_Towary = "2000000000008"
        Else
            Max_EAN_Towary = DT_twr.Rows(0)("EAN")
        End If


        ' The string Mid(...) plus 1 makes VB convert to a number before adding. A maximum of
        ' "2000000000015" gives 200000000001 + 1 = 200000000002, which the next function completes
        ' to "2000000000022".
        Return JK_Generuj_EAN(JK_MAX(Mid(Max_EAN_TwrEan, 1, 12) + 1, Mid(Max_EAN_Towary, 1, 12) + 1))

    End Function
    ''' <summary>
    ''' Appends an EAN-13 check digit to 12 digits. Digits at odd positions from the left weigh 1
    ''' and even ones weigh 3, and the check digit is (10 - sum mod 10) mod 10. Fewer than 12
    ''' characters make Mid return "", and converting that to Integer throws.
    ''' </summary>
    Private Function JK_Generuj_EAN(_12_cyfr_EAN As String) As String

        Dim _sum As Integer = 0
        Dim la As Integer
        For i As Integer = 12 To 1 Step -1
            la = Mid(_12_cyfr_EAN, i, 1)
            ' Odd-position test on the 1-based index. For 200000000002, odd positions sum to 2 and
            ' even positions give 2 * 3 = 6, for a total of 8.
            If (i And 1) = 1 Then
                _sum += la
            Else
                _sum += la * 3
            End If
        Next
        Dim _cyfra = _sum Mod 10


        ' A remainder of 0 gives check digit 0 rather than 10. In the example, 8 gives 10 - 8 = 2.
        Return _12_cyfr_EAN & (If(_cyfra = 0, 0, 10 - _cyfra).ToString)


    End Function

End Module
