''' <summary>
''' Ograniczenie wersji DEMO programów: ile pozycji (dokumentów) zapisano bez licencji; licznik
''' w rejestrze programu, limit _Licencja_Ile_Pozycji_DEMO. Z licencją bez ograniczeń.
''' </summary>
Public Module JK_Komunikacja

    Public _Licencja_Ile_Pozycji_DEMO As Integer = 10
    Private Const _Licznik_DEMO As String = "Licencja DEMO - zapisane pozycje"

    ''' <summary>
    ''' True, gdy program działa jako DEMO i zapisał już _Licencja_Ile_Pozycji_DEMO pozycji; z
    ''' _Pokaz_Komunikat pokazuje wtedy komunikat nad oknem _Okno (Nothing - bieżące).
    ''' </summary>
    Public Function _Czy_Wersja_Ograniczona_Przekroczona(Optional ByVal _Pokaz_Komunikat As Boolean = True, Optional ByVal _Okno As IWin32Window = Nothing) As Boolean
        If Not Module_JK_Licencja._Czy_Wersja_Demo Then Return False
        Dim _Ile As Integer = CInt(Val(Rejestr_Odczytaj_DopiszJakNieMa(_Licznik_DEMO, "0") & ""))
        If _Ile < _Licencja_Ile_Pozycji_DEMO Then Return False
        If _Pokaz_Komunikat Then
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Pomaranczowy, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Wersja DEMO", "|Wersja DEMO zapisała już " & _Ile & " pozycji (limit: " & _Licencja_Ile_Pozycji_DEMO & ").||Kolejne zapisy wymagają licencji.", "OK", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, False, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, _Okno)
        End If
        Return True
    End Function

    ''' <summary>W wersji DEMO dolicza zapisane pozycje (_Ile_Pozycji) do licznika w rejestrze.</summary>
    Public Sub JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(ByVal _Ile_Dokumentow As Integer, ByVal _Ile_Pozycji As Integer)
        If Not Module_JK_Licencja._Czy_Wersja_Demo Then Exit Sub
        Rejestr_Zapisz(_Licznik_DEMO, CInt(Val(Rejestr_Odczytaj_DopiszJakNieMa(_Licznik_DEMO, "0") & "")) + _Ile_Pozycji, False)
    End Sub

End Module
