Imports JK_Bibliotekax_4.JK_Module_Optima
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Tabele

''' <summary>
''' Closing a picked document (RO) turns it into the final ERP document: an invoice (FS) when the
''' rule "Faktura VAT jeśli" says so (1 - the payer has a NIP, 2 - the document's attribute named in
''' "Kod atrybutu dokumentu dla Faktura VAT" is TAK), otherwise a receipt (PA). With "Czy modyfikować
''' dokument źródłowy pozycjami 'klikniętymi'" the RO's goods lines first take the saved picked
''' quantities; the services of the code list keep theirs. The RO stays for shipping
''' (InPost_Dokument_RO). Any error sets GenerujDokumenty_BLAD.
''' </summary>
Public Module GenerujDokumenty

    Public GenerujDokumenty_BLAD As Boolean = False
    Public Czy_InPost As Boolean = False
    Public InPost_Dokument_RO As CDNHlmn.DokumentHaMag = Nothing
    ''' <summary>"1" - invoice when the payer has a NIP; "2" - when the document attribute is TAK.</summary>
    Public _Faktura_ATR_NIP As String = "1"
    ''' <summary>Service codes, each in single quotes, separated by commas, in capitals.</summary>
    Public _Kody_Uslug As String = ""

    Public Sub Generuj_Dokumenty()
        Try
            Form_Status_Dodaj_Opis("Generuję dokumenty dla dokumentu ID " & _pom_DokumentID & ".")
            If Not JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano Then
                If Not JK_CDN_LogowanieAutomatyczne1("KB;KP", Nothing) Then Throw New Exception("Nie zalogowano do Optimy.")
            End If
            Dim Sesja As CDNBase.AdoSession = JK_OPT_Login.CreateSession
            Dim dokumentyHA As CDNHlmn.DokumentyHaMag = Sesja.CreateObject("CDN.DokumentyHaMag")
            InPost_Dokument_RO = dokumentyHA(" Trn_TrnID = " & _pom_DokumentID & " ")

            If Rejestr_Odczytaj("Czy modyfikować dokument źródłowy pozycjami 'klikniętymi' <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
                For Each Wiersz As DataRow In Tabela_Select("CDN.TraElem.TrE_TrEID, CDN.TraElem.TrE_TwrKod", "CDN.TraElem INNER JOIN CDN.Towary ON CDN.TraElem.TrE_TwrId = CDN.Towary.Twr_TwrId", "(CDN.Towary.Twr_Typ = 1) AND (CDN.TraElem.TrE_TrNId = " & _pom_DokumentID & ")", "").Rows
                    If InStr(_Kody_Uslug, "'" & Wiersz("TrE_TwrKod").ToString.ToUpper.Trim & "'") = 0 Then
                        Using Polecenie As New SqlClient.SqlCommand("UPDATE CDN.TraElem SET TrE_IloscJM = (SELECT ISNULL(SUM(JK_Mag_Elem_Ilosc_Skan), 0) FROM dbo.JK_Magazyn_Elem WHERE JK_Mag_Elem_DokID = @DokID AND JK_Mag_Elem_ElemID = @ElemID AND JK_Mag_Elem_TwrID = CDN.TraElem.TrE_TwrId AND JK_Mag_Elem_Zapisane = 1) WHERE TrE_TrEID = @ElemID", Sesja.Connection)
                            Polecenie.Parameters.AddWithValue("@DokID", _pom_DokumentID)
                            Polecenie.Parameters.AddWithValue("@ElemID", Wiersz("TrE_TrEID"))
                            Polecenie.ExecuteNonQuery()
                        End Using
                    End If
                Next
            End If

            Dim Faktura As Boolean = False
            If _Faktura_ATR_NIP = "2" Then
                Dim Kod As String = Rejestr_Odczytaj("Kod atrybutu dokumentu dla Faktura VAT (z wartością TAK)", False).ToString.Trim.ToUpper
                Try
                    Dim Atr As CDNTwrb1.DokAtrybut = InPost_Dokument_RO.Atrybuty("DAt_Kod = '" & Replace(Kod, "'", "''") & "'")
                    Faktura = (Atr.Wartosc & "").Trim.ToUpper = "TAK"
                Catch ex As Exception
                    Faktura = False
                End Try
            Else
                Dim Kontrahenci As CDNHeal.Kontrahenci = Sesja.CreateObject("CDN.Kontrahenci")
                Dim Kontrahent As CDNHeal.Kontrahent = Kontrahenci(InPost_Dokument_RO.PodID)
                Faktura = (Kontrahent.NumerNIP.NipE & "").Trim <> ""
            End If

            Dim OPT_rs As ADODB.Recordset = New ADODB.Recordset
            OPT_rs.Open("select ID= " & _pom_DokumentID, Sesja.Connection, 3, 4, 1)
            Dim SerwisHM As CDNHlmn.SerwisHaMagClass = Sesja.CreateObject("CDN.SerwisHaMag")
            Dim _ilosc, _wynik, _ID_docelowe As Integer
            SerwisHM.AgregujDokumenty2(308, OPT_rs, 0, IIf(Faktura, 302, 305), _ilosc, _wynik, _ID_docelowe)
            If _ID_docelowe = 0 Then Throw New Exception("Nie utworzono dokumentu " & IIf(Faktura, "FA", "PA") & ".")
            Sesja.Save()
            czy_dokument_w_realizacji = True
            Form_Status_Dodaj_Opis("#Z Zapisano dokument " & IIf(Faktura, "FA", "PA") & " (ID " & _ID_docelowe & ").")
        Catch ex As Exception
            GenerujDokumenty_BLAD = True
            Form_Status_Dodaj_Opis("#C Błąd generowania dokumentów: " & ex.Message)
        End Try
    End Sub

End Module
