' Builds JPK_VAT (variant 3) XML files by writing each tag as a text line through a UTF-8
' StreamWriter. There are two entry points. One exports a JK_JPK_VAT3 container, filled beforehand
' through JK_JPK_VAT3_Pozycje_ADD, into sale and purchase sections with per-rate K fields. The
' other reads sale rows straight from a DataTable through caller-supplied column names and infers
' one VAT rate per row. Both ask for a target folder, disable the calling form, show a JK_Progress
' while writing, then re-enable the form and show a completion message. Period filtering compares
' yyyy-MM-dd strings, so _DataOd must already be in that form.
Imports System.Text
Imports System.IO

Public Module Module_JK_JPK_VAT3

    ''' <summary>
    ''' Holds the positions to export. Being a Structure, it is copied on assignment, so positions
    ''' added through a copy never reach the original variable.
    ''' </summary>
    Public Structure JK_JPK_VAT3

        ''' <summary>
        ''' Stays Nothing until the first ADD call. The multi-rate export iterates it with For Each,
        ''' which throws on Nothing, so at least one position must be added before exporting.
        ''' </summary>
        Public JK_JPK_VAT3_Pozycje() As JK_JPK_VAT3_Pozycja

        ''' <summary>
        ''' Appends one position, growing the array by exactly one element per call. Duplicates are
        ''' kept; nothing checks for them.
        ''' </summary>
        Public Sub JK_JPK_VAT3_Pozycje_ADD(_JK_JPK_VAT3_Pozycja As JK_JPK_VAT3_Pozycja)

            ' Normalizes the incoming copy before storing it. String fields that are Nothing
            ' become empty strings, so the export's later .Trim and .Replace calls on NIP, Nazwa
            ' and Adres do not hit a null reference.
            _JK_JPK_VAT3_Pozycja.Czy_Sprzedaz = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Czy_Sprzedaz), True, _JK_JPK_VAT3_Pozycja.Czy_Sprzedaz)
            _JK_JPK_VAT3_Pozycja.NIP = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.NIP), "", _JK_JPK_VAT3_Pozycja.NIP)
            _JK_JPK_VAT3_Pozycja.Nazwa = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Nazwa), "", _JK_JPK_VAT3_Pozycja.Nazwa)
            _JK_JPK_VAT3_Pozycja.Adres = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Adres), "", _JK_JPK_VAT3_Pozycja.Adres)
            _JK_JPK_VAT3_Pozycja.Dokument = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Dokument), "", _JK_JPK_VAT3_Pozycja.Dokument)
            _JK_JPK_VAT3_Pozycja.Data_Wystawienia = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Data_Wystawienia), Format(Now, "yyyy-MM-dd"), _JK_JPK_VAT3_Pozycja.Data_Wystawienia)
            _JK_JPK_VAT3_Pozycja.Data_Sprzedazy = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.Data_Sprzedazy), Format(Now, "yyyy-MM-dd"), _JK_JPK_VAT3_Pozycja.Data_Sprzedazy)
            _JK_JPK_VAT3_Pozycja.K_13 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_13), 0, _JK_JPK_VAT3_Pozycja.K_13)
            _JK_JPK_VAT3_Pozycja.K_15 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_15), 0, _JK_JPK_VAT3_Pozycja.K_15)
            _JK_JPK_VAT3_Pozycja.K_16 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_16), 0, _JK_JPK_VAT3_Pozycja.K_16)
            _JK_JPK_VAT3_Pozycja.K_17 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_17), 0, _JK_JPK_VAT3_Pozycja.K_17)
            _JK_JPK_VAT3_Pozycja.K_18 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_18), 0, _JK_JPK_VAT3_Pozycja.K_18)
            _JK_JPK_VAT3_Pozycja.K_19 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_19), 0, _JK_JPK_VAT3_Pozycja.K_19)
            _JK_JPK_VAT3_Pozycja.K_20 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_20), 0, _JK_JPK_VAT3_Pozycja.K_20)
            _JK_JPK_VAT3_Pozycja.K_45 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_45), 0, _JK_JPK_VAT3_Pozycja.K_45)
            _JK_JPK_VAT3_Pozycja.K_46 = IIf(IsNothing(_JK_JPK_VAT3_Pozycja.K_46), 0, _JK_JPK_VAT3_Pozycja.K_46)

            ' The first call creates a one-element array holding the position.
            If IsNothing(JK_JPK_VAT3_Pozycje) Then
                JK_JPK_VAT3_Pozycje = New JK_JPK_VAT3_Pozycja() {_JK_JPK_VAT3_Pozycja}
            Else
                ' ReDim to the current Length makes the upper bound equal to the old count, adding
                ' one slot. For example, 3 items become indexes 0..3, and the new position goes
                ' into index 3, which is Length - 1.
                ReDim Preserve JK_JPK_VAT3_Pozycje(JK_JPK_VAT3_Pozycje.Length)
                JK_JPK_VAT3_Pozycje(JK_JPK_VAT3_Pozycje.Length - 1) = _JK_JPK_VAT3_Pozycja
            End If

        End Sub

        ''' <summary>
        ''' One invoice line. Czy_Sprzedaz selects the sale or purchase section on export.
        ''' K_13..K_20 are written only for sales and K_45/K_46 only for purchases.
        ''' </summary>
        Public Structure JK_JPK_VAT3_Pozycja
            Public Czy_Sprzedaz As Boolean
            Public NIP As String
            Public Nazwa As String
            Public Adres As String
            Public Dokument As String
            ''' <summary>
            ''' For purchases this value is written as DataWplywu, and for sales as DataWystawienia.
            ''' </summary>
            Public Data_Wystawienia As Date
            ''' <summary>
            ''' Used as the period filter date for both sales and purchases, and written as
            ''' DataZakupu for purchases.
            ''' </summary>
            Public Data_Sprzedazy As Date
            Public K_13 As Double
            Public K_15 As Double
            Public K_16 As Double
            Public K_17 As Double
            Public K_18 As Double
            Public K_19 As Double
            Public K_20 As Double
            Public K_45 As Double
            Public K_46 As Double
        End Structure

    End Structure

    ''' <summary>
    ''' Writes every position of _JPK_VAT3 whose Data_Sprzedazy falls in the period. Sales go first,
    ''' each followed by its SprzedazCtrl totals, then purchases and ZakupCtrl. _Czy_Sprzedaz only
    ''' changes the SPRZEDAZ/ZAKUP tag in the file name; both sections are always considered.
    ''' Nothing happens if the folder dialog is cancelled.
    ''' </summary>
    Public Sub JK_JPK_VAT3_Zapisz_PLIK_Wiele_Stawek_VAT(_Forma As Form, _Czy_Sprzedaz As Boolean, _DataOd As String, _DataDo As String, _nazwa_Pliku As String, _JPK_VAT3 As JK_JPK_VAT3)

        Dim _Progres As New JK_Progress

        ' The assembly name plus version, placed inside NazwaSystemu so the file records which
        ' build produced it.
        Dim _Wersja_Programu As String = My.Application.Info.AssemblyName & "_v" & My.Application.Info.Version.ToString

        Dim _Katalog_Raportu As New FolderBrowserDialog
        If (_Katalog_Raportu.ShowDialog = Windows.Forms.DialogResult.OK) Then

            ' The form stays disabled until the end of the block, and DoEvents in the loops keeps
            ' the progress label repainting meanwhile.
            _Forma.Enabled = False

            _Progres.Label.Text = "Eksport dokumentów..."
            JK_Progres_Pokaz_Center_Form(_Forma, _Progres)

            Dim _Kodowanie_UTF8 As Encoding = Encoding.GetEncoding("UTF-8")
            ' Embeds the section tag, the caller's name and a second-resolution time stamp in the
            ' file name, so repeated runs create separate files. The False argument overwrites a
            ' file with an identical name.
            Dim _Streamwriter1 As TextWriter = New StreamWriter((JK_LastChar(_Katalog_Raportu.SelectedPath, "\") & "Plik [" & IIf(_Czy_Sprzedaz, "SPRZEDAZ", "ZAKUP") & "] " & _nazwa_Pliku & " eksport dnia " & Format(Now(), "yyy-MM-dd HH-mm-ss") & ".xml").ToString, False, _Kodowanie_UTF8)

            _Streamwriter1.WriteLine("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
            ' Declares the tns prefix used by every following element, so all element names below
            ' must keep that prefix.
            _Streamwriter1.WriteLine("<tns:JPK xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:tns=" & Chr(34) & "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/" & Chr(34) & " xmlns:etd=" & Chr(34) & "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/" & Chr(34) & ">")

            _Streamwriter1.WriteLine("<tns:Naglowek>")
            _Streamwriter1.WriteLine("<tns:KodFormularza wersjaSchemy=" & Chr(34) & "1-1" & Chr(34) & " kodSystemowy=" & Chr(34) & "JPK_VAT (3)" & Chr(34) & ">JPK_VAT</tns:KodFormularza>")
            _Streamwriter1.WriteLine("<tns:WariantFormularza>3</tns:WariantFormularza>")
            _Streamwriter1.WriteLine("<tns:CelZlozenia>0</tns:CelZlozenia>")
            _Streamwriter1.WriteLine("<tns:DataWytworzeniaJPK>" & Format(Now(), "yyyy-MM-ddTHH:mm:ss") & "</tns:DataWytworzeniaJPK>")
            _Streamwriter1.WriteLine("<tns:DataOd>" & _DataOd & "</tns:DataOd>")
            _Streamwriter1.WriteLine("<tns:DataDo>" & _DataDo & "</tns:DataDo>")
            ' The system name is wrapped in CDATA so characters in the assembly name or version
            ' cannot break the XML.
            _Streamwriter1.WriteLine("<tns:NazwaSystemu><![CDATA[GarlaTo Zentezo Valtetra (" & _Wersja_Programu & ")]]></tns:NazwaSystemu>")
            _Streamwriter1.WriteLine("</tns:Naglowek>")

            _Streamwriter1.WriteLine("<tns:Podmiot1>")
            ' The subject NIP and full name come from _Licencja_NIP and _Licencja_Text, not from
            ' the positions.
            _Streamwriter1.WriteLine("<tns:NIP>" & JK_NIP_usun_znaki(_Licencja_NIP.ToString) & "</tns:NIP>")
            _Streamwriter1.WriteLine("<tns:PelnaNazwa><![CDATA[" & _Licencja_Text.Trim & "]]></tns:PelnaNazwa>")
            _Streamwriter1.WriteLine("</tns:Podmiot1>")

            ' The counter numbers the sale rows from 1 in LpSprzedazy and is later written as the
            ' control row count. The accumulator collects tax for PodatekNalezny.
            Dim _Licznik_SprzedazWiersz As Integer = 0
            Dim _Podatek_Naleny As Double = 0
            ' The sale pass skips purchases here, and a second pass below handles them, so the
            ' array is read twice in full.
            For Each _JPK_VAT3_Pozycja As JK_JPK_VAT3.JK_JPK_VAT3_Pozycja In _JPK_VAT3.JK_JPK_VAT3_Pozycje
                If _JPK_VAT3_Pozycja.Czy_Sprzedaz Then
                    ' Compares date strings. Formatting the end date with literal 99:99:99
                    ' appended turns, for example, 2018-01-31 into "2018-01-31 99:99:99". Any
                    ' "2018-01-31" is a prefix of it and sorts lower, so the end day is included.
                    ' The start bound is compared as given, so _DataOd must be yyyy-MM-dd.
                    If Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") >= _DataOd And Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") <= Format(CDate(_DataDo), "yyyy-MM-dd 99:99:99") Then
                        _Progres.Label.Text = "Eksport dokumentu: " & _JPK_VAT3_Pozycja.Dokument
                        ' Lets the progress label show the current document number during the long
                        ' loop.
                        Application.DoEvents()

                        _Licznik_SprzedazWiersz += 1

                        _Streamwriter1.WriteLine("<tns:SprzedazWiersz>")
                        _Streamwriter1.WriteLine("<tns:LpSprzedazy>" & _Licznik_SprzedazWiersz & "</tns:LpSprzedazy>")
                        ' When NIP is blank or cleans to empty through JK_NIP_usun_znaki,
                        ' NrKontrahenta is written as brak. Otherwise the cleaned value is
                        ' written.
                        If _JPK_VAT3_Pozycja.NIP.Trim <> "" Then
                            _Streamwriter1.WriteLine("<tns:NrKontrahenta>" & IIf(JK_NIP_usun_znaki(_JPK_VAT3_Pozycja.NIP & "").Trim = "", "brak", JK_NIP_usun_znaki(_JPK_VAT3_Pozycja.NIP & "").Trim) & "</tns:NrKontrahenta>")
                        Else
                            _Streamwriter1.WriteLine("<tns:NrKontrahenta>brak</tns:NrKontrahenta>")
                        End If
                        ' Removes the literal two-character text \N and turns each & into a space
                        ' before trimming. The result is still wrapped in CDATA.
                        _Streamwriter1.WriteLine("<tns:NazwaKontrahenta><![CDATA[" & _JPK_VAT3_Pozycja.Nazwa.Replace("\N", "").Replace("&", " ").Trim & "]]></tns:NazwaKontrahenta>")
                        _Streamwriter1.WriteLine("<tns:AdresKontrahenta><![CDATA[" & _JPK_VAT3_Pozycja.Adres.Replace("&", " ").Trim & "]]></tns:AdresKontrahenta>")
                        _Streamwriter1.WriteLine("<tns:DowodSprzedazy><![CDATA[" & _JPK_VAT3_Pozycja.Dokument & "]]></tns:DowodSprzedazy>")
                        _Streamwriter1.WriteLine("<tns:DataWystawienia>" & Format(_JPK_VAT3_Pozycja.Data_Wystawienia, "yyyy-MM-dd") & "</tns:DataWystawienia>")
                        _Streamwriter1.WriteLine("<tns:DataSprzedazy>" & Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") & "</tns:DataSprzedazy>")
                        ' Double.ToString follows the current culture, so a comma separator is
                        ' swapped for a dot. For example, 1234,5 becomes 1234.5.
                        _Streamwriter1.WriteLine("<tns:K_13>" & _JPK_VAT3_Pozycja.K_13.ToString.Replace(",", ".") & "</tns:K_13>")
                        _Streamwriter1.WriteLine("<tns:K_15>" & _JPK_VAT3_Pozycja.K_15.ToString.Replace(",", ".") & "</tns:K_15>")
                        _Streamwriter1.WriteLine("<tns:K_16>" & _JPK_VAT3_Pozycja.K_16.ToString.Replace(",", ".") & "</tns:K_16>")
                        _Streamwriter1.WriteLine("<tns:K_17>" & _JPK_VAT3_Pozycja.K_17.ToString.Replace(",", ".") & "</tns:K_17>")
                        _Streamwriter1.WriteLine("<tns:K_18>" & _JPK_VAT3_Pozycja.K_18.ToString.Replace(",", ".") & "</tns:K_18>")
                        _Streamwriter1.WriteLine("<tns:K_19>" & _JPK_VAT3_Pozycja.K_19.ToString.Replace(",", ".") & "</tns:K_19>")
                        _Streamwriter1.WriteLine("<tns:K_20>" & _JPK_VAT3_Pozycja.K_20.ToString.Replace(",", ".") & "</tns:K_20>")
                        ' The due tax sums K_16, K_18 and K_20 of every exported sale row. For
                        ' example, rows with K_16=5 and K_20=23 add 28. The total is printed
                        ' unrounded below.
                        _Podatek_Naleny = _Podatek_Naleny + _JPK_VAT3_Pozycja.K_16 + _JPK_VAT3_Pozycja.K_18 + _JPK_VAT3_Pozycja.K_20
                        _Streamwriter1.WriteLine("</tns:SprzedazWiersz>")
                        ' Flushing after each row pushes completed rows to the file as the loop
                        ' progresses.
                        _Streamwriter1.Flush()
                    End If
                End If
            Next
            ' The control block is written only when at least one sale row was exported, so an
            ' empty period produces no SprzedazCtrl.
            If _Licznik_SprzedazWiersz > 0 Then
                _Streamwriter1.WriteLine("<tns:SprzedazCtrl>")
                _Streamwriter1.WriteLine("<tns:LiczbaWierszySprzedazy>" & _Licznik_SprzedazWiersz & "</tns:LiczbaWierszySprzedazy>")
                _Streamwriter1.WriteLine("<tns:PodatekNalezny>" & _Podatek_Naleny.ToString.Replace(",", ".") & "</tns:PodatekNalezny>")
                _Streamwriter1.WriteLine("</tns:SprzedazCtrl>")
            End If

            Dim _Licznik_ZakupWiersz As Integer = 0
            Dim _Podatek_Naliczony As Double = 0
            ' The second pass over the same array picks only purchase positions and numbers them
            ' independently from 1.
            For Each _JPK_VAT3_Pozycja As JK_JPK_VAT3.JK_JPK_VAT3_Pozycja In _JPK_VAT3.JK_JPK_VAT3_Pozycje
                If Not _JPK_VAT3_Pozycja.Czy_Sprzedaz Then
                    ' Uses the same inclusive string-based date window as the sale pass, again on
                    ' Data_Sprzedazy.
                    If Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") >= _DataOd And Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") <= Format(CDate(_DataDo), "yyyy-MM-dd 99:99:99") Then
                        _Progres.Label.Text = "Eksport dokumentu: " & _JPK_VAT3_Pozycja.Dokument
                        Application.DoEvents()

                        _Licznik_ZakupWiersz += 1

                        _Streamwriter1.WriteLine("<tns:ZakupWiersz>")
                        _Streamwriter1.WriteLine("<tns:LpZakupu>" & _Licznik_ZakupWiersz & "</tns:LpZakupu>")
                        If _JPK_VAT3_Pozycja.NIP.Trim <> "" Then
                            _Streamwriter1.WriteLine("<tns:NrDostawcy>" & IIf(JK_NIP_usun_znaki(_JPK_VAT3_Pozycja.NIP & "").Trim = "", "brak", JK_NIP_usun_znaki(_JPK_VAT3_Pozycja.NIP & "").Trim) & "</tns:NrDostawcy>")
                        Else
                            _Streamwriter1.WriteLine("<tns:NrDostawcy>brak</tns:NrDostawcy>")
                        End If
                        _Streamwriter1.WriteLine("<tns:NazwaDostawcy><![CDATA[" & _JPK_VAT3_Pozycja.Nazwa.Replace("\N", "").Replace("&", " ").Trim & "]]></tns:NazwaDostawcy>")
                        _Streamwriter1.WriteLine("<tns:AdresDostawcy><![CDATA[" & _JPK_VAT3_Pozycja.Adres.Replace("&", " ").Trim & "]]></tns:AdresDostawcy>")
                        _Streamwriter1.WriteLine("<tns:DowodZakupu><![CDATA[" & _JPK_VAT3_Pozycja.Dokument & "]]></tns:DowodZakupu>")
                        ' DataWplywu takes Data_Wystawienia, and DataZakupu takes Data_Sprzedazy.
                        _Streamwriter1.WriteLine("<tns:DataWplywu>" & Format(_JPK_VAT3_Pozycja.Data_Wystawienia, "yyyy-MM-dd") & "</tns:DataWplywu>")
                        _Streamwriter1.WriteLine("<tns:DataZakupu>" & Format(_JPK_VAT3_Pozycja.Data_Sprzedazy, "yyyy-MM-dd") & "</tns:DataZakupu>")
                        _Streamwriter1.WriteLine("<tns:K_45>" & _JPK_VAT3_Pozycja.K_45.ToString.Replace(",", ".") & "</tns:K_45>")
                        _Streamwriter1.WriteLine("<tns:K_46>" & _JPK_VAT3_Pozycja.K_46.ToString.Replace(",", ".") & "</tns:K_46>")
                        ' The input tax total takes only K_46 of each exported purchase row; K_45
                        ' is not summed.
                        _Podatek_Naliczony += _JPK_VAT3_Pozycja.K_46
                        _Streamwriter1.WriteLine("</tns:ZakupWiersz>")
                        _Streamwriter1.Flush()
                    End If
                End If
            Next
            ' Like the sale section, ZakupCtrl is omitted when no purchase row fell in the period.
            If _Licznik_ZakupWiersz > 0 Then
                _Streamwriter1.WriteLine("<tns:ZakupCtrl>")
                _Streamwriter1.WriteLine("<tns:LiczbaWierszyZakupow>" & _Licznik_ZakupWiersz & "</tns:LiczbaWierszyZakupow>")
                _Streamwriter1.WriteLine("<tns:PodatekNaliczony>" & _Podatek_Naliczony.ToString.Replace(",", ".") & "</tns:PodatekNaliczony>")
                _Streamwriter1.WriteLine("</tns:ZakupCtrl>")
            End If

            ' Closes the root element opened in the header. The document is complete only after
            ' this line.
            _Streamwriter1.WriteLine("</tns:JPK>")

            _Streamwriter1.Flush()
            ' Closing the writer releases the file before the completion message is shown.
            _Streamwriter1.Close()

            JK_Progres_Ukryj(_Progres)
            ' Re-enabling the form comes after hiding the progress window, and the message
            ' follows.
            _Forma.Enabled = True

            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Zielony, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "||Zakończono eksport dokumentów.||Dokument JPK_VAT zapisano w " & JK_LastChar(_Katalog_Raportu.SelectedPath, "\"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)

        End If

    End Sub

    ''' <summary>
    ''' Exports sales only, one SprzedazWiersz per DataTable row, reading each value through the
    ''' given column names. Optional address and name columns are joined with spaces. The VAT rate
    ''' comes either from the _Pole_stVAT column or from VAT/net, and it decides which pair of K
    ''' fields receives the amounts.
    ''' </summary>
    Public Sub JK_JPK_VAT3_Zapisz_PLIK_Jedna_Stawka_VAT(_PomijajParagony As Boolean,
                                                        _Forma As Form,
                                                        _DataOd As String,
                                                        _DataDo As String,
                                                        _pierwotna_nazwa_Pliku As String,
                                                        _DataTable As DataTable,
                                                        _Pole_NazwaSprzedawcy As String,
                                                        _Pole_NrDokumentu As String,
                                                        _Pole_DataSprzedazy As String,
                                                        _Pole_Netto As String,
                                                        _Pole_Vat As String,
                                                        Optional _Pole_NIP As String = "brak",
                                                        Optional _Pole_Nazwa As String = "",
                                                        Optional _Pole_Imie As String = "",
                                                        Optional _Pole_Nazwisko As String = "",
                                                        Optional _Pole_Miasto As String = "",
                                                        Optional _Pole_Adres1 As String = "",
                                                        Optional _Pole_Adres2 As String = "",
                                                        Optional _Pole_stVAT As String = ""
                                                        )

        Dim _Progres As New JK_Progress

        ' The seller name is read from the second row (index 1) of the table. If that fails, for
        ' instance with fewer than two rows or an unknown column, the parameter text itself
        ' becomes the name.
        Dim _NazwaSprzedawcy As String = ""
        Try
            _NazwaSprzedawcy = _DataTable.Rows(1)(_Pole_NazwaSprzedawcy)
        Catch ex As Exception
            _NazwaSprzedawcy = _Pole_NazwaSprzedawcy
        End Try

        Dim _Wersja_Programu As String = My.Application.Info.AssemblyName & "_v" & My.Application.Info.Version.ToString()

        ' Select with no filter returns every row of the table as an array, in table order.
        Dim _DataRows() As DataRow = _DataTable.Select

        Dim _FolderBrowserDialog As New FolderBrowserDialog
        If (_FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK) Then

            _Forma.Enabled = False

            _Progres.Label.Text = "Eksport dokumentów..."
            JK_Progres_Pokaz_Center_Form(_Forma, _Progres)

            Dim _Kodowanie_UTF8 As Encoding = Encoding.GetEncoding("UTF-8")
            ' Unlike the multi-rate export, the file name carries no SPRZEDAZ/ZAKUP tag, only the
            ' caller's name and the time stamp.
            Dim _Streamwriter1 As TextWriter = New StreamWriter(JK_LastChar(_FolderBrowserDialog.SelectedPath, "\") & "Plik " & _pierwotna_nazwa_Pliku & " eksport dnia " & Format(Now(), "yyy-MM-dd HH-mm-ss") & ".xml", False, _Kodowanie_UTF8)

            _Streamwriter1.WriteLine("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
            _Streamwriter1.WriteLine("<tns:JPK xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:tns=" & Chr(34) & "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/" & Chr(34) & " xmlns:etd=" & Chr(34) & "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/" & Chr(34) & ">")

            _Streamwriter1.WriteLine("<tns:Naglowek>")
            _Streamwriter1.WriteLine("<tns:KodFormularza wersjaSchemy=" & Chr(34) & "1-1" & Chr(34) & " kodSystemowy=" & Chr(34) & "JPK_VAT (3)" & Chr(34) & ">JPK_VAT</tns:KodFormularza>")
            _Streamwriter1.WriteLine("<tns:WariantFormularza>3</tns:WariantFormularza>")
            _Streamwriter1.WriteLine("<tns:CelZlozenia>0</tns:CelZlozenia>")
            _Streamwriter1.WriteLine("<tns:DataWytworzeniaJPK>" & Format(Now(), "yyyy-MM-ddTHH:mm:ss") & "</tns:DataWytworzeniaJPK>")
            _Streamwriter1.WriteLine("<tns:DataOd>" & _DataOd & "</tns:DataOd>")
            _Streamwriter1.WriteLine("<tns:DataDo>" & _DataDo & "</tns:DataDo>")
            ' Here the system name and, below, the seller name are written without CDATA.
            _Streamwriter1.WriteLine("<tns:NazwaSystemu>GarlaTo Zentezo Valtetra (" & _Wersja_Programu & ")</tns:NazwaSystemu>")
            _Streamwriter1.WriteLine("</tns:Naglowek>")

            _Streamwriter1.WriteLine("<tns:Podmiot1>")
            _Streamwriter1.WriteLine("<tns:NIP>" & JK_NIP_usun_znaki(_Licencja_NIP.ToString) & "</tns:NIP>")
            _Streamwriter1.WriteLine("<tns:PelnaNazwa>" & _NazwaSprzedawcy.Trim & "</tns:PelnaNazwa>")
            _Streamwriter1.WriteLine("</tns:Podmiot1>")

            Dim _Licznik_SprzedazWiersz As Integer = 0
            Dim _Podatek_Naleny As Double = 0

            ' Each row passes, in order, date parsing, the receipt check, the non-null check, the
            ' positive-amount check and the period check before a SprzedazWiersz is written.
            For Each _Dokument As DataRow In _DataRows
                Dim _data_sprzedazy As DateTime
                ' First tries the first 10 characters of the cell text, such as "2018-01-15" from
                ' "2018-01-15 00:00:00". The string-to-DateTime conversion follows the current
                ' culture.
                Try
                    _data_sprzedazy = Mid(_Dokument(_Pole_DataSprzedazy).ToString, 1, 10)
                Catch ex As Exception
                    ' If the text fails, the raw cell value is converted directly. This covers
                    ' values whose text is not a date in its first 10 characters.
                    Try
                        _data_sprzedazy = _Dokument(_Pole_DataSprzedazy)
                    Catch ex2 As Exception
                        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "", "Błędny format daty!||Data: " & _Dokument(_Pole_DataSprzedazy) & "||Przerywam pracę!", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
                        ' Exit For ends the whole loop, not just this row. The rows already
                        ' written stay, and the file is still closed normally with the control
                        ' block and the success message.
                        Exit For
                    End Try
                End Try

                Dim _Paragon As Boolean = False
                ' With _PomijajParagony set, a row whose NIP cell cleans to empty counts as a
                ' receipt and is skipped entirely.
                If _PomijajParagony And JK_NIP_usun_znaki(_Dokument(_Pole_NIP) & "").Trim = "" Then
                    _Paragon = True
                End If

                If Not _Paragon Then
                    ' The row is dropped only when both net and VAT are DBNull. A single null
                    ' amount is treated as 0 through JK_Null.
                    If Not (IsDBNull(_Dokument(_Pole_Netto)) And IsDBNull(_Dokument(_Pole_Vat))) Then
                        ' Both the net and VAT amounts, rounded to 2 places away from zero, must
                        ' be above zero. Rows with a zero or negative net or VAT are never
                        ' exported.
                        If Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") > 0 And Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") > 0 Then
                            ' Uses the same inclusive window: the end day matches because
                            ' "yyyy-MM-dd" is a prefix of the 99:99:99 upper bound.
                            If Format(_data_sprzedazy, "yyyy-MM-dd") >= _DataOd And Format(_data_sprzedazy, "yyyy-MM-dd") <= Format(CDate(_DataDo), "yyyy-MM-dd 99:99:99") Then
                                _Progres.Label.Text = "Eksport dokumentu: " & _Dokument(_Pole_NrDokumentu)
                                Application.DoEvents()

                                _Licznik_SprzedazWiersz += 1

                                _Streamwriter1.WriteLine("<tns:SprzedazWiersz>")
                                _Streamwriter1.WriteLine("<tns:LpSprzedazy>" & _Licznik_SprzedazWiersz & "</tns:LpSprzedazy>")
                                ' If the NIP cell cleans to empty, brak is written. Otherwise the
                                ' raw trimmed cell text is written, not the cleaned one.
                                If _Pole_NIP.Trim <> "" Then
                                    _Streamwriter1.WriteLine("<tns:NrKontrahenta>" & IIf(JK_NIP_usun_znaki(_Dokument(_Pole_NIP) & "").Trim = "", "brak", (_Dokument(_Pole_NIP) & "").ToString.Trim) & "</tns:NrKontrahenta>")
                                Else
                                    _Streamwriter1.WriteLine("<tns:NrKontrahenta>brak</tns:NrKontrahenta>")
                                End If

                                ' Joins the name, first name and surname cells that have
                                ' configured columns, placing a single space only between
                                ' non-empty parts. Name "ABC" with surname "Nowak" gives "ABC
                                ' Nowak".
                                Dim _NazwaKontrahenta As String = ""
                                If _Pole_Nazwa.Trim <> "" Then
                                    _NazwaKontrahenta = (_Dokument(_Pole_Nazwa) & "").ToString.Trim
                                End If
                                If _Pole_Imie.Trim <> "" Then
                                    _NazwaKontrahenta &= IIf(_NazwaKontrahenta.Trim <> "", " ", "") & (_Dokument(_Pole_Imie) & "").ToString.Trim
                                End If
                                If _Pole_Nazwisko.Trim <> "" Then
                                    _NazwaKontrahenta &= IIf(_NazwaKontrahenta.Trim <> "", " ", "") & (_Dokument(_Pole_Nazwisko) & "").ToString.Trim
                                End If
                                ' Without CDATA, replacing & by a space keeps the element text
                                ' free of that XML special character.
                                _Streamwriter1.WriteLine("<tns:NazwaKontrahenta>" & (_NazwaKontrahenta).Replace("\N", "").Replace("&", " ").Trim & "</tns:NazwaKontrahenta>")

                                ' Builds the address the same way from the city, address 1 and
                                ' address 2 columns.
                                Dim _AdresKontrahenta As String = ""
                                If _Pole_Miasto.Trim <> "" Then
                                    _AdresKontrahenta = (_Dokument(_Pole_Miasto) & "").ToString.Trim
                                End If
                                If _Pole_Adres1.Trim <> "" Then
                                    _AdresKontrahenta &= IIf(_AdresKontrahenta.Trim <> "", " ", "") & (_Dokument(_Pole_Adres1) & "").ToString.Trim
                                End If
                                If _Pole_Adres2.Trim <> "" Then
                                    _AdresKontrahenta &= IIf(_AdresKontrahenta.Trim <> "", " ", "") & (_Dokument(_Pole_Adres2) & "").ToString.Trim
                                End If
                                _Streamwriter1.WriteLine("<tns:AdresKontrahenta>" & (_AdresKontrahenta).Replace("&", " ").Trim & "</tns:AdresKontrahenta>")
                                _Streamwriter1.WriteLine("<tns:DowodSprzedazy>" & _Dokument(_Pole_NrDokumentu) & "</tns:DowodSprzedazy>")
                                ' Both the issue date and the sale date come from the single
                                ' sale-date column.
                                _Streamwriter1.WriteLine("<tns:DataWystawienia>" & Format(_data_sprzedazy, "yyyy-MM-dd") & "</tns:DataWystawienia>")
                                _Streamwriter1.WriteLine("<tns:DataSprzedazy>" & Format(_data_sprzedazy, "yyyy-MM-dd") & "</tns:DataSprzedazy>")

                                Dim _Stawka_VAT As Integer = 0
                                ' With a rate column, its value times 100 becomes an Integer:
                                ' "0.23" gives 23. A blank cell gives 0.
                                If _Pole_stVAT.Trim <> "" Then
                                    _Stawka_VAT = CDbl(IIf((_Dokument(_Pole_stVAT) & "").ToString.Replace(".", ",").Trim = "", 0, (_Dokument(_Pole_stVAT) & "").ToString.Replace(".", ","))) * 100
                                Else
                                    Dim _Kwota_VAT_Pojedynczej_Sprzedazy As Double = Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                    Dim _Kwota_Netto_Pojedynczej_Sprzedazy As Double = Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                    ' Without a rate column, the rate is derived as VAT*100/net,
                                    ' rounded, then stored as an Integer. For example, VAT 30.00
                                    ' on net 130.00 gives 23.0769 → 23.08 → 23. Net cannot be 0
                                    ' here because the earlier check requires it to be above zero.
                                    _Stawka_VAT = Math.Round((_Kwota_VAT_Pojedynczej_Sprzedazy * 100) / _Kwota_Netto_Pojedynczej_Sprzedazy, 2, MidpointRounding.AwayFromZero)
                                End If
                                ' Net and VAT go into the K pair matching the rate. Rate 0 writes
                                ' only K_13 net. Any rate outside 0, 5, 7, 8, 22 and 23 writes no
                                ' K field, but its VAT is still added to the total below.
                                Select Case _Stawka_VAT
                                    Case 0
                                        _Streamwriter1.WriteLine("<tns:K_13>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_13>")
                                    Case 5
                                        _Streamwriter1.WriteLine("<tns:K_15>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_15>")
                                        _Streamwriter1.WriteLine("<tns:K_16>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_16>")
                                    ' Rates 7 and 8 share K_17/K_18, and rates 22 and 23 share
                                    ' K_19/K_20.
                                    Case 7, 8
                                        _Streamwriter1.WriteLine("<tns:K_17>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_17>")
                                        _Streamwriter1.WriteLine("<tns:K_18>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_18>")
                                    Case 22, 23
                                        _Streamwriter1.WriteLine("<tns:K_19>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Netto), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_19>")
                                        _Streamwriter1.WriteLine("<tns:K_20>" & Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero).ToString.Replace(",", ".") & "</tns:K_20>")

                                End Select

                                ' Every exported row's rounded VAT is accumulated, whichever rate
                                ' case matched.
                                _Podatek_Naleny += Math.Round(CDbl(JK_Null(_Dokument(_Pole_Vat), 0).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                _Streamwriter1.WriteLine("</tns:SprzedazWiersz>")
                                _Streamwriter1.Flush()
                            End If
                        End If
                    End If
                End If
            Next

            ' Written only when at least one row was exported. The total is rounded again because
            ' summing doubles leaves binary tails: 0.1 + 0.2 gives 0.30000000000000004, which
            ' prints as 0.3 after rounding.
            If _Licznik_SprzedazWiersz > 0 Then
                _Streamwriter1.WriteLine("<tns:SprzedazCtrl>")
                _Streamwriter1.WriteLine("<tns:LiczbaWierszySprzedazy>" & _Licznik_SprzedazWiersz & "</tns:LiczbaWierszySprzedazy>")
                _Streamwriter1.WriteLine("<tns:PodatekNalezny>" & (Math.Round(_Podatek_Naleny, 2, MidpointRounding.AwayFromZero)).ToString.Replace(",", ".") & "</tns:PodatekNalezny>")
                _Streamwriter1.WriteLine("</tns:SprzedazCtrl>")
            End If

            ' Only the sale section exists in this export, so the root closes right after
            ' SprzedazCtrl.
            _Streamwriter1.WriteLine("</tns:JPK>")

            _Streamwriter1.Flush()
            _Streamwriter1.Close()

            JK_Progres_Ukryj(_Progres)
            _Forma.Enabled = True

            ' Shown after the file is closed and the form re-enabled, including when the loop
            ' stopped early on a bad date.
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Zielony, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "||Zakończono eksport dokumentów.||Dokumenty zapisano w " & JK_LastChar(_FolderBrowserDialog.SelectedPath, "\"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)

        End If

    End Sub

End Module
