' Reads an EPP file the user picks, keeps only documents whose type is in the FS, RS, PA, FZ and
' KFS list, and turns each into a JPK VAT record whose net and VAT totals are split by rate. The
' grid then shows these records, and the library save routine writes them for the chosen date
' range. Loading runs in two passes: Wczytaj_PLIK checks the [INFO] section against the licensed
' NIP, writes the accepted header and content blocks to a temporary file, then reads that file
' back into tbl_Faktury. Dodaj_Vat picks column positions from typ_pliku_EPP and fills
' _jpk_vat_dok, which Button_Wczytaj_Click shows and Button_Zapisz_Click saves.
Imports System.IO
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_JK_JPK_VAT3
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Form_Komunikat_Module
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja
Public Class Form1

    ''' <summary>
    ''' One progress window shared by every long step in this form; each step shows it centred on
    ''' the form and hides it when done.
    ''' </summary>
    Dim JK_Progres As New JK_Progress
    Public GenerujDokumenty_BLAD As Boolean = False
    ''' <summary>
    ''' True until Form1_Load finishes, so the date-picker handlers ignore value changes raised
    ''' while the form is being built.
    ''' </summary>
    Public _load As Boolean = True

    Dim _Dokumenty As New DataTable()
    Public _DataTable As New DataTable()
    ''' <summary>
    ''' File name without its folder, taken from the dialog on each load and passed to the save
    ''' routine.
    ''' </summary>
    Dim pierwotna_nazwa_Pliku As String
    ''' <summary>
    ''' Filled by Wczytaj_PLIK with one two-element Object array per document: element 0 is the
    ''' cleaned header line and element 1 is an ArrayList of its content rows. Dodaj_Vat reads it.
    ''' </summary>
    Dim tbl_Faktury As New ArrayList
    Dim tbl_Towary As New ArrayList
    ''' <summary>
    ''' Three [INFO] fields with quotes removed. Element 0 (INFO field 3) is matched against
    ''' generator names, element 1 (INFO field 0) against version strings such as "1.05.4", and
    ''' element 2 (INFO field 1) is compared with "0" to choose row columns.
    ''' </summary>
    Dim typ_pliku_EPP() As String
    ''' <summary>
    ''' Records built by Dodaj_Vat, read by the grid fill and passed whole to the save routine.
    ''' </summary>
    Dim _jpk_vat_dok As New JK_JPK_VAT3



    ''' <summary>
    ''' Sets library-wide switches, then calls Ustal_Connection; if the form's Tag is False after
    ''' that call, End stops the whole program before the form is shown.
    ''' </summary>
    Sub New()

        ' To wywołanie jest wymagane przez program Projektanta.
        InitializeComponent()

        ' Element inicjujący został dodany po wywołaniu elementu InitializeComponent().
        JK_Dodaj_Handler_MouseEnter_Leave(Me)

        ' These module-level flags are assigned before Ustal_Connection, so their values are
        ' already in place when it runs.
        _Wspolpraca_Z_Optima = False
        _Wspolpraca_Z_Subiekt = False
        _Czy_Jest_SQL = False
        _Sprawdzac_Wersje = False
        _Bledy_Do_Komunikatu = False
        _Bledy_Do_Logu = True
        _Bledy_Do_Statusu = True

        Module_JK_Tabele.Ustal_Connection(Me, True)
        If Me.Tag = False Then End

    End Sub



    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SS_Dolny.Visible = True
        SS_Gorny.Visible = True
        Rejestr_Zapisz("Parametry2", (JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, "")), False)

        ' The title joins the licence edition text with the assembly version from
        ' My.Application.Info.
        Me.Text = "EPP (Edi ++) 2 JPK VAT" & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"

        ' Demo licences get a notice here because the date pickers will restrict them to days 1 to
        ' 10 of a month.
        If _Czy_Wersja_Demo Then JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Informacja, "", "||Wersja DEMO eksportuje dokumenty od pierwszego dnia miesiąca do dziesiątego (01 do 10)!", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK)
        ' From here on, the date-picker handlers act on changes.
        _load = False
        TSL_Status.Visible = True
        TSL_Status.Text = ""
    End Sub

    ''' <summary>
    ''' The grid is filled only after a successful load. Dodaj_Vat replaces _jpk_vat_dok again, so
    ''' the new instance created here ends up replaced when there are documents to decode.
    ''' </summary>
    Private Sub Button_Wczytaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wczytaj.Click

        If Wczytaj_PLIK() Then
            _jpk_vat_dok = New JK_JPK_VAT3
            Dodaj_Vat()
            DGV_Dok.Visible = False
            ' The grid is hidden, has its layout suspended and has column auto-generation turned
            ' off while rows are added by hand. The designer columns referenced by name must
            ' exist, or the Cells lookups throw.
            DGV_Dok.SuspendLayout()
            DGV_Dok.AutoGenerateColumns = False
            module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, JK_Progres)
            JK_Progres.Label.Text = "Wyświetlanie danych..."

            DGV_Dok.Visible = False
            DGV_Dok.DataSource = Nothing
            Application.DoEvents()
            DGV_Dok.DataSource = Nothing
            DGV_Dok.Rows.Clear()

            Dim numer_Wiersza As Integer

            Dim pozycja As JK_JPK_VAT3.JK_JPK_VAT3_Pozycja
            For Each pozycja In _jpk_vat_dok.JK_JPK_VAT3_Pozycje
                JK_Progres.Label.Text = "Wyświetlanie danych: " & pozycja.Dokument
                Application.DoEvents()
                ' Rows.Add(1) adds one empty row and returns its index, which is then used to fill
                ' the named cells.
                numer_Wiersza = DGV_Dok.Rows.Add(1)
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_NumerPelny").Value = pozycja.Dokument
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_DataDok").Value = pozycja.Data_Sprzedazy
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_NIP").Value = pozycja.NIP
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_Kontrahent").Value = pozycja.Nazwa
                ' Net is the sum of the net fields for rate 0 (K_13), 3/5 (K_15), 8 (K_17), 23
                ' (K_19) and purchases (K_45). VAT sums the matching tax fields; K_13 has no tax
                ' partner. For example, K_19 = 100 and K_20 = 23 give Netto 100, VAT 23 and Brutto
                ' 123.
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_Netto").Value = (pozycja.K_13 + pozycja.K_15 + pozycja.K_17 + pozycja.K_19 + pozycja.K_45)
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_VAT").Value = (pozycja.K_16 + pozycja.K_18 + pozycja.K_20 + pozycja.K_46)
                DGV_Dok.Rows(numer_Wiersza).Cells("DGV_Dok_Brutto").Value = (pozycja.K_13 + pozycja.K_15 + pozycja.K_17 + pozycja.K_19 + pozycja.K_45) + (pozycja.K_16 + pozycja.K_18 + pozycja.K_20 + pozycja.K_46)
                oo()
            Next
            Application.DoEvents()
            ' Column sizing is applied after all rows exist so AllCells measures the real
            ' contents. The contractor column takes the remaining width.
            DGV_Dok.Columns("DGV_Dok_Kontrahent").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_NumerPelny").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_DataDok").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_NIP").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_Netto").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_VAT").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.Columns("DGV_Dok_Brutto").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Application.DoEvents()
            DGV_Dok.AutoResizeRows()
            Application.DoEvents()
            ' Layout resumes and the grid is shown only once all rows and sizes are set.
            DGV_Dok.ResumeLayout()
            DGV_Dok.Visible = True
            DGV_Dok.Refresh()
            module_jk_progres.JK_Progres_Ukryj(JK_Progres)
        Else
            ' On a failed or cancelled load the old rows are cleared. The save button stays
            ' disabled, because Wczytaj_PLIK disables it at the start and enables it only on
            ' success.
            DGV_Dok.DataSource = Nothing
            DGV_Dok.Rows.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the whole read succeeds. The early exit on a licence mismatch and the
    ''' Catch path both leave the initial False in place.
    ''' </summary>
    Private Function Wczytaj_PLIK() As Boolean
        Wczytaj_PLIK = False
        Button_Zapisz.Text = "Rozpocznij import"
        _DataTable = New DataTable
        Button_Zapisz.Enabled = False
        ' The dialog starts with the literal name "*.epp"; if that name is unchanged after
        ' ShowDialog, the user is taken to have cancelled and nothing is read.
        OpenFileDialog1.Filter = "Plik EPP|*.epp"
        OpenFileDialog1.FileName = "*.epp"
        OpenFileDialog1.ShowDialog()
        Me.Refresh()
        tbl_Faktury = New ArrayList
        Dim tbl_Typy_Dokumentow As New ArrayList
        ' Only documents whose first header field is one of these types reach the temporary file.
        ' FZ is later treated as a purchase and every other type as a sale.
        tbl_Typy_Dokumentow.AddRange({"FS", "RS", "PA", "FZ", "KFS"})
        If Not OpenFileDialog1.FileName = "*.epp" Then
            Dim Enc As System.Text.Encoding
            Dim sr As StreamReader
            Dim sw As StreamWriter
            Dim tresc_pliku As String
            Dim sekcja_INFO As String
            Dim wiersz As String
            Dim pola() As String
            Dim tresc() As String
            Dim tresc_info() As String
            Dim czy_nagłówek As Boolean
            Dim temp() As String
            Dim i As Integer
            Dim pok_fak As ArrayList
            Dim Towary As ArrayList
            Dim pozycje_bloku As ArrayList
            Dim nr_pola As Integer
            Dim tab As String()
            Dim wiersz_tmp As String
            Dim fragment As String
            pierwotna_nazwa_Pliku = OpenFileDialog1.SafeFileName
            module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, JK_Progres)
            Try
                ' Both the source file and the temporary file use code page Windows-1250.
                Enc = System.Text.Encoding.GetEncoding("Windows-1250")
                sr = New StreamReader(Me.OpenFileDialog1.FileName, Enc)
                czy_nagłówek = False
                Towary = New ArrayList
                pok_fak = New ArrayList
                pozycje_bloku = New ArrayList
                tresc_pliku = sr.ReadToEnd
                sr.Close()
                ' Element 1 after splitting on "[INFO]" is everything after that marker. Splitting
                ' it on "[NAGLOWEK]" leaves the INFO block alone in element 0. A file without an
                ' [INFO] marker throws here and lands in the Catch.
                tresc = tresc_pliku.Split({"[INFO]"}, StringSplitOptions.None)
                tresc_info = tresc(1).Split({"[NAGLOWEK]"}, StringSplitOptions.None)
                ' Line breaks inside INFO are removed or turned into spaces so that a comma split
                ' gives the fields in order.
                sekcja_INFO = tresc_info(0).Trim.Replace(Chr(13), "").Replace(Chr(10), " ")
                pola = sekcja_INFO.ToString.Split(CChar(","))
                typ_pliku_EPP = {pola(3).Replace("""", ""), pola(0).Replace("""", ""), pola(1).Replace("""", "")}
                ' INFO field 10, with spaces, hyphens and quotes removed, must equal the licensed
                ' NIP. For example, "123-456-78-90" is compared as "1234567890".
                If pola(10).Trim.Replace(" ", "").Replace("-", "").Replace("""", "") <> _Licencja_NIP Then
                    JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Informacja, "", "||Nie posiadasz licencji na import z tej firmy (NIP: " & pola(10).Trim.Replace(" ", "").Replace("-", "").Replace("""", "") & " )!||Przerywam wczytywanie danych!", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK)
                    module_jk_progres.JK_Progres_Ukryj(JK_Progres)
                    sr.Close()
                    Exit Function
                End If

                ' The temporary file is named after the source file inside the system temp folder.
                ' It is deleted after the second pass or after a failure.
                sw = New StreamWriter(System.IO.Path.GetTempPath & OpenFileDialog1.SafeFileName & "_tmp", False, Enc)
                tresc = tresc_pliku.Split({"[NAGLOWEK]"}, StringSplitOptions.None)
                ' Chunk 0 is the text before the first "[NAGLOWEK]". Chunks 1 through Length-2 are
                ' visited here.
                For i = 1 To tresc.Length - 2
                    ' Element 0 is the header and element 1 holds the content rows. A chunk with
                    ' no "[ZAWARTOSC]" part throws on tresc_info(1), and the inner Catch skips it.
                    tresc_info = tresc(i).Split({"[ZAWARTOSC]"}, StringSplitOptions.None)
                    Try
                        If tbl_Typy_Dokumentow.IndexOf(tresc_info(0).Replace("""", "").Split(CChar(","))(0).Trim) > -1 Then
                            ' Each kept block is written as a blank line, "[NAGLOWEK]" and the
                            ' header flattened onto one line. The second pass depends on this
                            ' fixed layout.
                            sw.WriteLine(vbNewLine & "[NAGLOWEK]" & vbNewLine & tresc_info(0).Replace(Chr(13) & Chr(10), " ").Replace(Chr(13), "").Replace(Chr(10), ""))
                            ' Content is split on commas only so that quoted fields holding a line
                            ' feed can be flattened. A field with both a quote and a line feed
                            ' loses its breaks, while other breaks stay, so each item row remains
                            ' on its own line.
                            tab = tresc_info(1).Trim.Split(CChar(",")) ' Linia zawartości
                            For nr_pola = 0 To tab.Length - 1
                                If InStr(tab(nr_pola), Chr(10)) > 0 And InStr(tab(nr_pola), """") > 0 Then tab(nr_pola) = tab(nr_pola).Replace(Chr(13), "").Replace(Chr(10), " ")
                            Next
                            wiersz_tmp = Join(tab, ",")
                            ' The blank line written after the rows ends the row block when the
                            ' file is read back.
                            sw.WriteLine(vbNewLine & "[ZAWARTOSC]" & vbNewLine & wiersz_tmp & vbNewLine)
                            sw.Flush()
                        End If
                    Catch ex As Exception
                        oo()
                    End Try
                Next i
                sw.Flush()
                sw.Close()
                ' The second pass reads the normalised temporary file line by line instead of the
                ' raw source.
                sr = New StreamReader(System.IO.Path.GetTempPath & OpenFileDialog1.SafeFileName & "_tmp", Enc)

                wiersz = ""
                While True
                    wiersz = sr.ReadLine()
                    If IsNothing(wiersz) Then Exit While
                    If wiersz = "[NAGLOWEK]" Then
                        ' The line after "[NAGLOWEK]" is always the one-line header written in the
                        ' first pass.
                        wiersz = sr.ReadLine()
                        ' The raw comma split is kept in pola for the TOWARY test below, before
                        ' the header is rewritten.
                        pola = wiersz.ToString.Split(CChar(","))
                        wiersz = wiersz.ToString.Replace(",""," & Chr(34), """" & "," & Chr(34))
                        ' Quote-comma boundaries become "#" so that a split on "#" keeps each
                        ' quoted value whole, including any commas inside it.
                        wiersz = wiersz.ToString.Replace(Chr(34) & ",", Chr(34) & "#").Replace("," & Chr(34), "#" & Chr(34))
                        temp = wiersz.ToString.Split(CChar("#"))
                        wiersz = ""
                        For Each fragment In temp
                            ' Commas inside a quoted fragment become spaces, so the later comma
                            ' split does not break the value. For example, FS#"Firma A, B"#10
                            ' becomes FS,Firma A  B,10, once the fragments are joined and the
                            ' quotes are dropped.
                            If InStr(fragment, Chr(34)) > 0 And InStr(fragment, ",") > 0 Then fragment = fragment.Replace(",", " ")
                            wiersz = wiersz & fragment & ","
                        Next
                        wiersz = wiersz.ToString.Replace(Chr(34), "")
                        ' The row list is a placeholder until the matching "[ZAWARTOSC]" block
                        ' fills it.
                        pok_fak.Add({wiersz, New ArrayList})
                        ' This read uses up the blank line written before "[ZAWARTOSC]". Without
                        ' it, the loop below would meet that blank line first and exit with no
                        ' rows.
                        wiersz = sr.ReadLine()
                        If IsNothing(wiersz) Then Exit While

                        'Budujemy pozycje faktury
                        While True
                            wiersz = sr.ReadLine()
                            If IsNothing(wiersz) Then Exit While
                            ' Rows are collected until the blank line written after them. The list
                            ' is then stored on the most recent document and replaced with a fresh
                            ' one, so documents never share a list.
                            If wiersz = "[ZAWARTOSC]" Then
                                While True
                                    wiersz = sr.ReadLine()
                                    If IsNothing(wiersz) Then Exit While
                                    If wiersz <> "" Then
                                        pozycje_bloku.Add(wiersz)
                                    Else
                                        pok_fak(pok_fak.Count - 1)(1) = pozycje_bloku
                                        pozycje_bloku = New ArrayList
                                        Exit While
                                    End If
                                End While
                            End If
                            ' After a row block ends, wiersz is empty, which ends the search and
                            ' returns control to looking for the next "[NAGLOWEK]".
                            If wiersz = "" Then Exit While
                        End While

                        If pola(0).Replace("""", "") = "TOWARY" Then
                            Towary.Add({wiersz, New ArrayList})

                            wiersz = sr.ReadLine()
                            If IsNothing(wiersz) Then Exit While

                            'Budujemy pozycje towarów
                            While True
                                wiersz = sr.ReadLine()
                                If IsNothing(wiersz) Then Exit While
                                If wiersz = "[ZAWARTOSC]" Then
                                    While True
                                        wiersz = sr.ReadLine()
                                        If IsNothing(wiersz) Then Exit While
                                        If wiersz <> "" Then
                                            pozycje_bloku.Add(wiersz)
                                        Else
                                            Towary(Towary.Count - 1)(1) = pozycje_bloku
                                            pozycje_bloku = New ArrayList
                                            Exit While
                                        End If
                                    End While
                                End If
                                If wiersz = "" Then Exit While
                            End While
                        End If
                    End If
                End While
                sr.Close()
                ' The new lists replace the previous load only when the whole pass succeeds. The
                ' button text then shows how many documents were read.
                tbl_Faktury = pok_fak
                tbl_Towary = Towary
                Button_Zapisz.Text = "Rozpocznij import, liczba faktur: " & tbl_Faktury.Count
                Button_Zapisz.Refresh()
                Button_Zapisz.Enabled = True
                My.Application.DoEvents()
                Wczytaj_PLIK = True

            Catch ex As Exception
                ' Either stream may still be open when a failure happens part way through, so each
                ' one that was created is closed before the error message is shown.
                If Not IsNothing(sw) Then sw.Close()
                If Not IsNothing(sr) Then sr.Close()

                module_jk_progres.JK_Progres_Ukryj(JK_Progres)
                JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Uwaga, "Błąd", ex.Message, "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK)

                Button_Zapisz.Text = "Rozpocznij import"
            End Try
            Try
                ' Deleting the temporary file is best effort; a failure to delete is ignored.
                If System.IO.File.Exists(System.IO.Path.GetTempPath & OpenFileDialog1.SafeFileName & "_tmp") Then System.IO.File.Delete(System.IO.Path.GetTempPath & OpenFileDialog1.SafeFileName & "_tmp")
            Catch ex As Exception
            End Try
            module_jk_progres.JK_Progres_Ukryj(JK_Progres)
        End If

    End Function

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' The pickers give the date range as yyyy-MM-dd strings, and the original file name and
        ' the decoded records are passed along with it.
        JK_JPK_VAT3_Zapisz_PLIK_Wiele_Stawek_VAT(Me, True, Format(DateTimePicker1.Value, "yyyy-MM-dd"), Format(DateTimePicker2.Value, "yyyy-MM-dd"), pierwotna_nazwa_Pliku, _jpk_vat_dok)
    End Sub



    ''' <summary>
    ''' For a demo licence, every change pins the start to day 1 and the end to day 10 of the
    ''' start's month. The nested ValueChanged calls that these assignments raise set the same two
    ''' values again.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If _load Then Exit Sub

        If _Czy_Wersja_Demo Then
            DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy-MM-01")
            DateTimePicker2.Value = Format(DateTimePicker1.Value, "yyyy-MM-10")
        End If

        ' Keeps the range from being reversed: an end date earlier than the start is moved up to
        ' the start date.
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
    End Sub

    ''' <summary>
    ''' Mirrors the start-date handler, so editing the end date under a demo licence also snaps both
    ''' dates back to days 1 and 10 of the start's month.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If _load Then Exit Sub

        If _Czy_Wersja_Demo Then
            DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy-MM-01")
            DateTimePicker2.Value = Format(DateTimePicker1.Value, "yyyy-MM-10")
        End If


        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value

    End Sub

    ''' <summary>
    ''' Chooses column maps from the generator name and version, then decodes each document in
    ''' tbl_Faktury into a record with per-rate sums. Of kolumny_fk, entries 2, 3, 4 and 7 are read
    ''' here: the document number, sale date and issue date columns, and a column that selects
    ''' difference mode.
    ''' </summary>
    Sub Dodaj_Vat()

        Dim kolumny_fk() As Integer = Nothing
        Dim kolumny_fk_odwrotnie() As Integer
        Dim pozycja_pz() As Integer
        Dim pozycja_pz_odwrotnie() As Integer

        ' A generator name outside both groups leaves kolumny_fk as Nothing. Each document then
        ' fails at its first map lookup, is logged by the per-document Catch and is still added
        ' with only its NIP, name and address.
        Select Case typ_pliku_EPP(0)

            ' For the first generator group, version 1.05.1 has its own map. Any other version
            ' shows a warning and uses a map that differs only in entry 1.
            Case "IAI-Shop.com", "IdoSell Shop"

                Select Case typ_pliku_EPP(1)

                    Case "1.05.1"

                        kolumny_fk = {13, 17, 6, 22, 21, 33, 34, 7}
                        kolumny_fk_odwrotnie = {33}
                        pozycja_pz = {15, 16, 17}

                    Case Else
                        JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Uwaga, "Uwaga!", "|Plik pochodzi z IAI-Shop / IdoSell Shop  wersja " & typ_pliku_EPP(1) & "||Wersja ta nie była testowana z aplikacją!" _
                        & "|Podczas importu mogą wystąpić nieprawidłowości odczytu danych." _
                        & "||Aby dostosować aplikację do tej wersji pliku, prześlij przykładowy plik na adres aplikacje@producent.example" _
                    , "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK)

                        kolumny_fk = {13, 11, 6, 22, 21, 33, 34, 7}
                        kolumny_fk_odwrotnie = {33}
                        pozycja_pz = {15, 16, 17}
                End Select
            ' For the second group, two version pairs differ only in the reverse column and the
            ' row columns. An unknown version shows a warning and falls back to the 1.05.4/1.05.1
            ' map.
            Case "Subiekt GT", "Kancelaria Komornika - VAT", "Pakiet firmy InsERT", "Nexo"

                Select Case typ_pliku_EPP(1)

                    Case "1.05.4", "1.05.1"
                        kolumny_fk = {13, 11, 6, 22, 21, 33, 34, 7}
                        kolumny_fk_odwrotnie = {33}
                        pozycja_pz = {1, 2, 3}

                    Case "1.04", "1.05"
                        kolumny_fk = {13, 11, 6, 22, 21, 33, 34, 7}
                        kolumny_fk_odwrotnie = {57}
                        pozycja_pz = {15, 16, 17}

                    Case Else
                        JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Uwaga, "Uwaga!", "|Plik pochodzi z Subiekta GT wersja " & typ_pliku_EPP(1) & "||Wersja ta nie była testowana z aplikacją!" _
                        & "|Podczas importu mogą wystąpić nieprawidłowości odczytu danych." _
                        & "||Aby dostosować aplikację do tej wersji pliku, prześlij przykładowy plik na adres aplikacje@producent.example" _
                    , "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK)

                        kolumny_fk = {13, 11, 6, 22, 21, 33, 34, 7}
                        kolumny_fk_odwrotnie = {33}
                        pozycja_pz = {1, 2, 3}
                End Select
        End Select


        If tbl_Faktury.Count > 0 Then
            Dim pozycja_fk() As String = Nothing
            Dim temp2() As String = Nothing


            module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, JK_Progres)
            JK_Progres.Label.Text = "Dekodowanie danych..."
            My.Application.DoEvents()

            ' Each decode starts from an empty container, so records from a previous file never
            ' carry over.
            _jpk_vat_dok = New JK_JPK_VAT3


            For Each faktura As Object In tbl_Faktury
                Dim JK_JPK_VAT3_dok As New JK_JPK_VAT3.JK_JPK_VAT3_Pozycja

                ' Apostrophes and quotes are removed before the comma split. Because commas inside
                ' quoted values became spaces during loading, field positions match the column
                ' maps.
                pozycja_fk = faktura(0).ToString.Replace("'", "").Replace("""", "").Split(CChar(","))

                Try
                    ' Field 60 is a country code. "PL" counts as no country, so domestic NIPs
                    ' carry no prefix.
                    Dim kraj As String = String.Concat(pozycja_fk(60), "").ToString.Trim

                    If kraj.ToUpper = "PL" Then kraj = ""

                    ' Field 17 is used when it is not empty after removing spaces and hyphens;
                    ' otherwise field 11 is used.
                    If String.Concat(pozycja_fk(17), "").ToString.Replace(" ", "").Replace("-", "").Trim <> "" Then
                        JK_JPK_VAT3_dok.NIP = String.Concat(pozycja_fk(17), "").ToString.Replace(" ", "").Replace("-", "").Trim
                        If kraj <> "" Then
                            ' The country code is removed before it is added back in front, so the
                            ' prefix appears once whether or not the source had it. For example,
                            ' "DE 123-456" with country DE becomes "DE123456".
                            JK_JPK_VAT3_dok.NIP = JK_JPK_VAT3_dok.NIP.Replace(kraj, "").Trim
                            JK_JPK_VAT3_dok.NIP = kraj & JK_JPK_VAT3_dok.NIP
                        End If
                    Else
                        JK_JPK_VAT3_dok.NIP = String.Concat(pozycja_fk(11), "").ToString.Replace(" ", "").Replace("-", "").Trim
                        If kraj <> "" Then
                            JK_JPK_VAT3_dok.NIP = JK_JPK_VAT3_dok.NIP.Replace(kraj, "").Trim
                            JK_JPK_VAT3_dok.NIP = kraj & JK_JPK_VAT3_dok.NIP
                        End If
                    End If

                    JK_JPK_VAT3_dok.Nazwa = String.Concat(pozycja_fk(13), "").ToString
                    JK_JPK_VAT3_dok.Adres = String.Concat(pozycja_fk(15), "").ToString & " " & String.Concat(pozycja_fk(14), "").ToString & " , " & String.Concat(pozycja_fk(16), "").ToString
                    ' IIf evaluates both branches, so field 4 and the mapped number field are both
                    ' read for every document. A header too short for either one throws into the
                    ' per-document Catch.
                    JK_JPK_VAT3_dok.Dokument = pozycja_fk(0).Trim & " " & IIf(pozycja_fk(0).Trim = "FZ", pozycja_fk(4).ToString.Trim, pozycja_fk(kolumny_fk(2)).ToString.Trim)
                    ' Only FZ counts as a purchase; every other accepted type is a sale.
                    JK_JPK_VAT3_dok.Czy_Sprzedaz = IIf(pozycja_fk(0).Trim = "FZ", False, True)
                    JK_Progres.Label.Text = "Dekodowanie danych: " & JK_JPK_VAT3_dok.Dokument
                    My.Application.DoEvents()

                    Try
                        ' The date column is read as YYYYMMDD..., and characters 1-4, 5-6 and 7-8
                        ' become YYYY-MM-DD; anything after the eighth character is dropped. Mid
                        ' returns shorter strings instead of throwing on short input.
                        JK_JPK_VAT3_dok.Data_Sprzedazy = Mid(pozycja_fk(kolumny_fk(3)).ToString.Trim, 1, 4) & "-" & Mid(pozycja_fk(kolumny_fk(3)).ToString.Trim, 5, 2) & "-" & Mid(pozycja_fk(kolumny_fk(3)).ToString.Trim, 7, 2)


                        JK_JPK_VAT3_dok.Data_Wystawienia = Mid(pozycja_fk(kolumny_fk(4)).ToString.Trim, 1, 4) & "-" & Mid(pozycja_fk(kolumny_fk(4)).ToString.Trim, 5, 2) & "-" & Mid(pozycja_fk(kolumny_fk(4)).ToString.Trim, 7, 2)

                    Catch ex As Exception
                        oo()
                        ' A date failure is logged with the whole header, and decoding goes on, so
                        ' the record keeps its sums but has no dates.
                        Module_Form_Status.Form_Status_Dodaj_Opis("#CBłąd! => " & faktura(0).ToString, False)
                    End Try

                    For Each Pozyc As String In faktura(1)
                        ' Each content row is split on commas and its quotes are stripped before
                        ' any numbers are read.
                        temp2 = Pozyc.ToString.Split(CChar(","))
                        For nr_pola = 0 To temp2.Length - 1
                            temp2(nr_pola) = temp2(nr_pola).Replace("""", "")
                        Next
                        pozycja_pz_odwrotnie = {28, 29}

                        ' The row column choice is made again for every row and overrides the map
                        ' picked above. Rows with more than 6 fields use columns 15/16/17, and
                        ' shorter rows use 1/2/3. When element 2 of typ_pliku_EPP is "0", every
                        ' row uses 1/2/3.
                        If typ_pliku_EPP(2) = "0" Then
                            pozycja_pz = {1, 2, 3}
                        Else
                            If temp2.Count > 6 Then
                                pozycja_pz = {15, 16, 17}
                                pozycja_pz_odwrotnie = {28, 29}
                            Else
                                pozycja_pz = {1, 2, 3}
                            End If
                        End If
                        If JK_JPK_VAT3_dok.Czy_Sprzedaz Then

                            ' Difference mode applies when the header's mapped column (entry 7) is
                            ' not empty and the row has more than 6 fields. The row then adds only
                            ' its change against columns 28 (net) and 29 (VAT), and a row with no
                            ' change adds nothing.
                            If pozycja_fk(kolumny_fk(7)).ToString.ToUpper.Trim <> "" And temp2.Count > 6 Then
                                ' The comparison and the subtraction below turn "." into "," so
                                ' the values parse where the current culture uses a decimal comma.
                                ' The strings are subtracted through implicit conversion to
                                ' Double. For example, net 150.00 against 100.00 in column 28 adds
                                ' 50.
                                If CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")) <> CDbl(temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")) Or CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")) <> CDbl(temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")) Then
                                    Dim VAt_tmp As String = temp2(pozycja_pz(0)).ToString.ToUpper()

                                    ' CInt rounds the rate and Math.Abs drops its sign, so "-23"
                                    ' and "23.00" both go to the 23 bucket.
                                    Dim V_tmp As Integer = Math.Abs(CInt(VAt_tmp.Replace(".", ",")))
                                    ' Rate 0 adds to net K_13 only; 3 and 5 share K_15/K_16; 8
                                    ' adds to K_17/K_18; 23 adds to K_19/K_20. A row with any
                                    ' other rate adds to no field.
                                    Select Case V_tmp.ToString
                                        Case "0"
                                            ' Each addition is rounded at once to 2 decimals with
                                            ' midpoints away from zero, so 0.125 becomes 0.13.
                                            JK_JPK_VAT3_dok.K_13 = Math.Round(JK_JPK_VAT3_dok.K_13 + (temp2(pozycja_pz(1)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)


                                        Case "3", "5"
                                            JK_JPK_VAT3_dok.K_15 = Math.Round(JK_JPK_VAT3_dok.K_15 + (temp2(pozycja_pz(1)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                            JK_JPK_VAT3_dok.K_16 = Math.Round(JK_JPK_VAT3_dok.K_16 + (temp2(pozycja_pz(2)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        Case "8"
                                            JK_JPK_VAT3_dok.K_17 = Math.Round(JK_JPK_VAT3_dok.K_17 + (temp2(pozycja_pz(1)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                            JK_JPK_VAT3_dok.K_18 = Math.Round(JK_JPK_VAT3_dok.K_18 + (temp2(pozycja_pz(2)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        Case "23"
                                            JK_JPK_VAT3_dok.K_19 = Math.Round(JK_JPK_VAT3_dok.K_19 + (temp2(pozycja_pz(1)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                            JK_JPK_VAT3_dok.K_20 = Math.Round(JK_JPK_VAT3_dok.K_20 + (temp2(pozycja_pz(2)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        Case Else
                                            oo()
                                    End Select
                                End If
                            Else
                                ' In direct mode the row's net and VAT values are added as they
                                ' are, into the same rate buckets as in difference mode.
                                Dim VAt_tmp As String = temp2(pozycja_pz(0)).ToString.ToUpper()
                                Dim V_tmp As Integer = Math.Abs(CInt(VAt_tmp.Replace(".", ",")))

                                Select Case V_tmp.ToString
                                    Case "0"
                                        JK_JPK_VAT3_dok.K_13 = Math.Round(JK_JPK_VAT3_dok.K_13 + CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                    Case "3", "5"

                                        JK_JPK_VAT3_dok.K_15 = Math.Round(JK_JPK_VAT3_dok.K_15 + CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        JK_JPK_VAT3_dok.K_16 = Math.Round(JK_JPK_VAT3_dok.K_16 + CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                    Case "8"
                                        JK_JPK_VAT3_dok.K_17 = Math.Round(JK_JPK_VAT3_dok.K_17 + CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        JK_JPK_VAT3_dok.K_18 = Math.Round(JK_JPK_VAT3_dok.K_18 + CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                    Case "23"
                                        JK_JPK_VAT3_dok.K_19 = Math.Round(JK_JPK_VAT3_dok.K_19 + CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                        JK_JPK_VAT3_dok.K_20 = Math.Round(JK_JPK_VAT3_dok.K_20 + CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                    Case Else
                                        oo()

                                End Select
                            End If
                        Else

                            ' Purchases follow the same two modes as sales but ignore the rate:
                            ' all net goes to K_45 and all VAT to K_46.
                            If pozycja_fk(kolumny_fk(7)).ToString.ToUpper.Trim <> "" And temp2.Count > 6 Then

                                If CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")) <> CDbl(temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")) Or CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")) <> CDbl(temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")) Then
                                    JK_JPK_VAT3_dok.K_45 = Math.Round(JK_JPK_VAT3_dok.K_45 + (temp2(pozycja_pz(1)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(0)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                    JK_JPK_VAT3_dok.K_46 = Math.Round(JK_JPK_VAT3_dok.K_46 + (temp2(pozycja_pz(2)).ToString.Replace(".", ",") - temp2(pozycja_pz_odwrotnie(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                                End If
                            Else

                                JK_JPK_VAT3_dok.K_45 = Math.Round(JK_JPK_VAT3_dok.K_45 + CDbl(temp2(pozycja_pz(1)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)
                                JK_JPK_VAT3_dok.K_46 = Math.Round(JK_JPK_VAT3_dok.K_46 + CDbl(temp2(pozycja_pz(2)).ToString.Replace(".", ",")), 2, MidpointRounding.AwayFromZero)

                            End If
                        End If
                    Next

                Catch ex As Exception
                    ' Any failure in this document is logged with its header, including the inner
                    ' exception message when there is one. Sums added before the failure are kept.
                    If Not IsNothing(ex.InnerException) Then
                        Module_Form_Status.Form_Status_Dodaj_Opis("#CBłąd generowania zapisu VAT! " & vbNewLine & ex.Message & vbNewLine & ex.InnerException.Message & vbNewLine & faktura(0).ToString, False)
                    Else
                        Module_Form_Status.Form_Status_Dodaj_Opis("#CBłąd generowania zapisu VAT! " & vbNewLine & ex.Message & vbNewLine & faktura(0).ToString, False)
                    End If

                End Try

                ' Every document is added, including those logged as failed, so the grid and the
                ' saved file show one record per document in tbl_Faktury.
                _jpk_vat_dok.JK_JPK_VAT3_Pozycje_ADD(JK_JPK_VAT3_dok)
            Next
            My.Application.DoEvents()

        End If
        ' The status text is cleared and the progress window hidden even when there were no
        ' documents to decode.
        TSL_Status.Visible = True
        TSL_Status.Text = ""
        module_jk_progres.JK_Progres_Ukryj(JK_Progres)
    End Sub

End Class
