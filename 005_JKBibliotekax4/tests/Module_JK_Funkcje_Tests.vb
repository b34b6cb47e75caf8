Imports JK_Bibliotekax_4

Public Class Module_JK_Funkcje_Tests

    <Fact>
    Public Sub JK_Kr_szyfruje_i_odszyfrowuje_tylko_tym_samym_kluczem()
        ' JK_Kr encodes with True and decodes with False. The one-argument call decodes the same
        ' way as the empty key, the key "DLL" does not give the text back, and input that is not
        ' Base64 yields an empty string.
        Dim _Zaszyfrowane As String = Module_JK_Funkcje.JK_Kr("Hasło SQL 123", True, "")
        Assert.NotEqual("Hasło SQL 123", _Zaszyfrowane)
        Assert.Equal("Hasło SQL 123", Module_JK_Funkcje.JK_Kr(_Zaszyfrowane, False, ""))
        Assert.Equal("Hasło SQL 123", Module_JK_Funkcje.JK_Kr(_Zaszyfrowane))
        Assert.NotEqual("Hasło SQL 123", Module_JK_Funkcje.JK_Kr(_Zaszyfrowane, False, "DLL"))
        Assert.Equal("", Module_JK_Funkcje.JK_Kr("to nie jest Base64!", False, ""))
    End Sub

    <Fact>
    Public Sub NIP_zostawia_litery_i_cyfry_a_kraj_tylko_z_prefiksu()
        ' Letters and digits are kept and separators are dropped. The country comes only from a
        ' leading letter prefix, upper-cased, and is empty when the number has no prefix.
        Assert.Equal("PL5260250274", Module_JK_Funkcje.JK_NIP_usun_znaki("PL 526-025-02-74"))
        Assert.Equal("DE", Module_JK_Funkcje.JK_NIP_oddaj_Kraj("de 123456789"))
        Assert.Equal("", Module_JK_Funkcje.JK_NIP_oddaj_Kraj("526-025-02-74"))
    End Sub

End Class
