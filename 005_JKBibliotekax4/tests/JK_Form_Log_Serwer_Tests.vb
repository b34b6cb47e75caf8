Imports JK_Bibliotekax_4

Public Class JK_Form_Log_Serwer_Tests

    <Fact>
    Public Sub Zapisz_zapisuje_ustawienia_polaczenia_a_haslo_zaszyfrowane()
        ' The SQL flag stays on until the Using block ends, so it covers the whole dialog. It is
        ' switched off before the registry is checked.
        Module_JK_Tabele._Czy_Jest_SQL = True
        Using _Okna As New Okna_Dialogowe, _Forma As New JK_Form_Log_Serwer
            _Forma.Show()
            Dim Pole As Func(Of String, Control) = Function(n) _Forma.Controls.Find(n, True)(0)
            ' An empty database name must block saving with a message. The form stays open for the
            ' second attempt below.
            Pole("TextBox_Baza").Text = ""
            CType(Pole("Button_OK"), Button).PerformClick()
            Assert.Contains("Podaj nazwę komputera (serwera SQL) i nazwę bazy danych.", _Okna.Komunikaty.Last)

            Pole("TextBox_Komputer").Text = "127.0.0.1,14330"
            Pole("TextBox_Baza").Text = "CDN_Firma"
            Pole("TextBox_Haslo").Text = "tajne"
            CType(Pole("Button_OK"), Button).PerformClick()
            Assert.Equal(DialogResult.OK, _Forma.DialogResult)
        End Using
        Module_JK_Tabele._Czy_Jest_SQL = False
        Assert.Equal("127.0.0.1,14330", JK_Rejestry.Rejestr_Odczytaj("Serwer_Komputer", False))
        Assert.Equal("CDN_Firma", JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza", False))
        ' The stored password must differ from the typed one. JK_Kr with False and an empty key
        ' must return the typed text, so readers of Serwer_Haslo must decode it that way.
        Assert.NotEqual("tajne", JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo", False))
        Assert.Equal("tajne", Module_JK_Funkcje.JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo", False), False, ""))
    End Sub

End Class
