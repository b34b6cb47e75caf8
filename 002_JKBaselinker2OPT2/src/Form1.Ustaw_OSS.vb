' Fills in a VAT register record, passed ByRef and changed in place, from that record's own buyer
' data. Ustaw_OSS sets the OSS country code, the NIP country and the Export value for foreign
' buyers with no tax number. Dodaj_KNT_FS attaches a customer as Podmiot. It looks the customer up
' by NIP in Sesja, and otherwise creates one in a separate session from OPT_Login and reads it
' back into Sesja by ID.
Imports System.Web.HttpUtility
Imports ICDNRVAT
Imports CDNHeal
Imports CDNWapr
Imports JK_Bibliotekax_4
Imports CDNStr

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Ustaw_OSS(ByRef rVat As CDNRVAT.VATClass)
        ' Country values are trimmed and uppercased before comparing, so " de " passes as "DE"
        ' while "Polska" is rejected.
        If rVat.NipE.ToString.Trim = "" And rVat.PodAdres.Kraj.ToString.Trim <> "" And
            rVat.PodAdres.Kraj.ToString.Trim.ToUpper <> "PL" And rVat.PodAdres.Kraj.ToString.Trim.ToUpper <> "POLSKA" And
            rVat.PodAdres.Kraj.ToString.Trim.ToUpper <> "POLAND" Then
            ' An empty ISO result leaves the record's OSS fields unchanged.
            If JK_NIP.JK_Oddaj_Kraj_ISO(rVat.PodAdres.Kraj.Trim.ToUpper).Trim = "" Then
                oo()
            Else
                ' The same ISO code goes to both the OSS code and the NIP country so that the two
                ' agree.
                rVat.KodKrajuOSS = JK_NIP.JK_Oddaj_Kraj_ISO(rVat.PodAdres.Kraj.Trim.ToUpper)
                rVat.KntNumerNIP.NIPKraj = rVat.KodKrajuOSS
                rVat.Export = 10
                Exit Sub
            End If
        End If
    End Sub


    Private Sub Dodaj_KNT_FS(ByRef _rVAT As CDNRVAT.VATClass)
        ' A NipE containing "Wybierz" counts as no NIP and falls through to the no-NIP branch.
        If _rVAT.NipE.ToString.Trim <> "" And InStr(_rVAT.NipE.ToString.Trim, "Wybierz") = 0 Then
            ' Customer ID 1 is the initial value before the lookup.
            Dim knt As CDNHeal.Kontrahent = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_KntID = 1 ")
            Try
                ' The NIP is normalised by removing spaces and dashes and doubling quotes for the
                ' SQL literal, so "123-456 78 90" is matched as '1234567890'. If Item finds no
                ' match it throws, and that exception triggers creation of the customer.
                knt = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Nip=" & "'" & _rVAT.NipE.ToString.Trim.Replace(" ", "").Replace("-", "").Replace("'", "''") & "'")
            Catch ex As Exception
                Try
                    Dim sys As CDNBase.AdoSession
                    ' The new customer is saved in its own session, apart from Sesja, and then read
                    ' again in Sesja: the record may only be given an object of its own session.
                    sys = OPT_Login.CreateSession

                    knt = sys.CreateObject("CDN.Kontrahenci").addnew
                    ' The acronym is the normalised NIP, without quote doubling.
                    knt.Akronim = _rVAT.NipE.ToString.Trim.Replace(" ", "").Replace("-", "")
                    knt.Nazwa1 = _rVAT.Nazwa1
                    knt.Nazwa2 = _rVAT.Nazwa2
                    knt.Nazwa3 = _rVAT.Nazwa3

                    ' NipE is copied only when SprawdzNIP returns 1; otherwise the customer is
                    ' saved without a NIP.
                    If knt.NumerNIP.SprawdzNIP("", _rVAT.NipE.Trim.Replace(" ", "").Replace("-", "")) = 1 Then
                        knt.NipE = _rVAT.NipE.Trim.Replace(" ", "").Replace("-", "")
                    End If
                    knt.Adres.Ulica = _rVAT.PodAdres.Ulica
                    knt.Adres.Miasto = _rVAT.PodAdres.Miasto
                    knt.Adres.KodPocztowyZKreska = _rVAT.PodAdres.KodPocztowyZKreska
                    knt.Adres.Kraj = _rVAT.PodAdres.Kraj
                    sys.Save()
                    knt = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_KntID = " & knt.ID)
                Catch exx As Exception
                    ' On failure the status is logged and Podmiot keeps its previous value.
                    Form_Status_Dodaj_Opis("#PNie udało się założyć kontrahenta: " & exx.Message, False, "", False, False)
                    Exit Sub
                End Try
            End Try
            _rVAT.Podmiot = knt
            Exit Sub
        ElseIf JK_Rejestry.Rejestr_Odczytaj("Zakładaj kontrahentów bez NIP-u <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
            Dim Dane_Firmy As DataTable = Tabela_Select("Fir_Wartosc", "cdn.firma", "Fir_Numer = 2177", "", False, 0)
            ' Creation proceeds only when the first row's value equals 1; otherwise just a status
            ' message is written.
            If Dane_Firmy.Rows(0)("Fir_Wartosc") = 1 Then
                Dim knta As CDNHeal.Kontrahent = New CDNHeal.KontrahentClass
                Try
                    Dim sys As CDNBase.AdoSession
                    sys = OPT_Login.CreateSession
                    ' No Akronim is assigned here, unlike in the NIP branch.
                    knta = sys.CreateObject("CDN.Kontrahenci").addnew

                    knta.Nazwa1 = _rVAT.Nazwa1
                    knta.Nazwa2 = _rVAT.Nazwa2
                    knta.Nazwa3 = _rVAT.Nazwa3

                    If InStr(_rVAT.NipE.ToString.Trim, "Wybierz") = 0 Then knta.NipE = _rVAT.NipE.Trim.Replace(" ", "").Replace("-", "")
                    knta.Adres.Ulica = _rVAT.PodAdres.Ulica
                    knta.Adres.Miasto = _rVAT.PodAdres.Miasto
                    knta.Adres.KodPocztowyZKreska = _rVAT.PodAdres.KodPocztowyZKreska
                    knta.Adres.Kraj = _rVAT.PodAdres.Kraj
                    sys.Save()
                    knta = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_KntID = " & knta.ID)
                Catch exx As Exception
                    Form_Status_Dodaj_Opis("#PNie udało się założyć kontrahenta: " & exx.Message, False, "", False, False)
                    Exit Sub
                End Try
                _rVAT.Podmiot = knta
                Exit Sub
            Else
                Form_Status_Dodaj_Opis("#PNie włączono w konfiguracji Optimy automatu do nadawania Akroninmów! Uzyję !NIEOKREŚLONY!", False, "", False, False)
                Exit Sub
            End If
        End If
    End Sub

End Class
