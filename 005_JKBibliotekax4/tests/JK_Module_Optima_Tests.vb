Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Module_Optima

''' <summary>
''' Logowanie 005 do ERP (zastępnik stubs/Optima na zastępczym SQL Server) i zakładanie kontrahenta
''' dla dokumentu VAT. Dane ERP (operator, firma, kontrahent !NIEOKREŚLONY!) wpisane jak w ERP.
''' </summary>
Public Class JK_Module_Optima_Tests

    ''' <summary>Start programu (połączenie 005 z SQL), dane ERP i ustawienia logowania do ERP.</summary>
    Private Shared Sub Dane_ERP(_Okna As Okna_Dialogowe, _Operator As String)
        ' Polacz writes the connection settings and starts the program's SQL connection before the
        ' ERP databases are seeded.
        Module_JK_Tabele_Tests.Polacz(_Okna)
        ' Both databases are emptied and refilled on every call. Each test therefore starts with
        ' one operator (ADMIN), one company (Firma_ERP pointing at CDN_Firma_ERP) and one
        ' placeholder contractor with ID 1.
        For Each _Baza As String In {"CDN_KNF_Konfiguracja", "CDN_Firma_ERP"}
            Using _Con = CDNBase.Application.Polaczenie(_Baza), _Cmd As New SqlClient.SqlCommand("", _Con)
                _Cmd.CommandText = If(_Baza = "CDN_KNF_Konfiguracja",
                    "DELETE FROM CDN.Operatorzy; DELETE FROM CDN.Bazy; INSERT INTO CDN.Operatorzy (Ope_Kod, Ope_Nazwisko) VALUES ('ADMIN', 'Administrator'); INSERT INTO CDN.Bazy (Baz_Nazwa, Baz_NazwaBazy) VALUES ('Firma_ERP', 'CDN_Firma_ERP')",
                    "DELETE FROM CDN.Kontrahenci; INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1) VALUES (1, '!NIEOKREŚLONY!', 'Nieokreślony')")
                _Cmd.ExecuteNonQuery()
            End Using
        Next
        ' The operator comes from the caller. Passing a code that is not in CDN.Operatorzy, such
        ' as NIKT, drives the failed-login test. The ERP password is an empty string encoded by
        ' JK_Kr with the empty key.
        JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", _Operator, False)
        JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", Module_JK_Funkcje.JK_Kr("", True, ""), False)
        JK_Rejestry.Rejestr_Zapisz("Serwer_Baza_Akronim", "Firma_ERP", False)
        JK_Rejestry.Rejestr_Zapisz("Ścieżka do Optimy", IO.Path.GetTempPath, False)
        ' Bez ustawienia modułów: pierwsze logowanie zapisuje moduły podane przez program.
        Using _Klucz = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("GarlaTo\" & Reflection.Assembly.GetEntryAssembly.GetName.Name)
            ' DeleteValue with False as the second argument does not throw when the value is
            ' already absent.
            _Klucz.DeleteValue("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", False)
        End Using
    End Sub

    <Fact>
    Public Sub Logowanie_i_kontrahent_dla_VAT_zapisany_w_ERP()
        Using _Okna As New Okna_Dialogowe
            Logowanie_i_kontrahent(_Okna)
        End Using
    End Sub

    Private Sub Logowanie_i_kontrahent(_Okna As Okna_Dialogowe)
        ' The login changes the process working directory. It is saved here and put back in
        ' Finally, even when an assertion fails.
        Dim _Katalog As String = Environment.CurrentDirectory
        Dane_ERP(_Okna, "ADMIN")
        Try
            Assert.True(JK_CDN_LogowanieAutomatyczne1("KB", Nothing))
            Assert.Equal("KB", JK_Rejestry.Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", False))
        Finally
            Environment.CurrentDirectory = _Katalog
        End Try
        ' The session created from the login object is stored in JK_OPT_Sesja and passed to both
        ' contractor calls.
        JK_OPT_Sesja = JK_OPT_Login.CreateSession

        ' The NIP is passed with a country prefix, spaces and dashes. The akronim is expected to
        ' be the ten digits only, and an ID above 1 shows a new row beside the placeholder
        ' contractor.
        Dim _Knt As Object = JK_OPT_Dodaj_KNT_dla_VAT(JK_OPT_Login, JK_OPT_Sesja, Nothing, False, False, "", "", "PL 526-025-02-74", "Firma Testowa Sp. z o.o.", "00-001", "Warszawa", "ul. Prosta 1", "", "biuro@firma.pl")
        Assert.Equal("5260250274", _Knt.Akronim)
        Assert.True(_Knt.ID > 1)
        ' Drugi raz ten sam NIP: kontrahent jest odszukany, nie dodany ponownie.
        Dim _Ten_Sam As Object = JK_OPT_Dodaj_KNT_dla_VAT(JK_OPT_Login, JK_OPT_Sesja, Nothing, False, False, "", "", "5260250274", "Firma Testowa Sp. z o.o.", "", "", "", "", "")
        Assert.Equal(_Knt.ID, _Ten_Sam.ID)
        ' This reads straight from the ERP database. Exactly one row with that code shows the
        ' second call did not insert, and the e-mail comes from the first call.
        Using _Con = CDNBase.Application.Polaczenie("CDN_Firma_ERP"), _Cmd As New SqlClient.SqlCommand("SELECT Knt_Nazwa1, Knt_Email FROM CDN.Kontrahenci WHERE Knt_Kod = '5260250274'", _Con)
            Dim _T As New DataTable
            _T.Load(_Cmd.ExecuteReader())
            Assert.Equal(1, _T.Rows.Count)
            Assert.Equal("biuro@firma.pl", _T.Rows(0)!Knt_Email)
        End Using
    End Sub

    <Fact>
    Public Sub Logowanie_nieznanego_operatora_konczy_sie_bledem_ERP()
        ' Here the working directory is restored after the Using block without Finally. The error
        ' text is taken from the status module's last message.
        Dim _Katalog As String = Environment.CurrentDirectory
        Using _Okna As New Okna_Dialogowe
            Dane_ERP(_Okna, "NIKT")
            Assert.False(JK_CDN_LogowanieAutomatyczne1("KB", Nothing))
        End Using
        Environment.CurrentDirectory = _Katalog
        Assert.Contains("Operator NIKT nie istnieje", Module_Form_Status.Form_Status_Ostatni_Komunikat)
    End Sub

End Class
