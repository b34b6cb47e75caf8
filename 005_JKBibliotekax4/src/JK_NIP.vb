''' <summary>
''' Kraje Unii Europejskiej w numerach NIP i adresach (sprzedaż wewnątrzwspólnotowa, OSS): kod ISO
''' kraju z nazwy polskiej, angielskiej albo z samego kodu; "" dla kraju spoza UE lub nieznanego.
''' </summary>
Public Module JK_NIP

    Private ReadOnly _Kraje_UE As String()() = {
        New String() {"AT", "AUSTRIA"}, New String() {"BE", "BELGIA", "BELGIUM"}, New String() {"BG", "BUŁGARIA", "BULGARIA"},
        New String() {"HR", "CHORWACJA", "CROATIA"}, New String() {"CY", "CYPR", "CYPRUS"}, New String() {"CZ", "CZECHY", "CZECH REPUBLIC", "CZECHIA"},
        New String() {"DK", "DANIA", "DENMARK"}, New String() {"EE", "ESTONIA"}, New String() {"FI", "FINLANDIA", "FINLAND"},
        New String() {"FR", "FRANCJA", "FRANCE"}, New String() {"GR", "GRECJA", "GREECE", "EL"}, New String() {"ES", "HISZPANIA", "SPAIN"},
        New String() {"NL", "HOLANDIA", "NETHERLANDS", "NIDERLANDY"}, New String() {"IE", "IRLANDIA", "IRELAND"}, New String() {"LT", "LITWA", "LITHUANIA"},
        New String() {"LU", "LUKSEMBURG", "LUXEMBOURG"}, New String() {"LV", "ŁOTWA", "LATVIA"}, New String() {"MT", "MALTA"},
        New String() {"DE", "NIEMCY", "GERMANY"}, New String() {"PL", "POLSKA", "POLAND"}, New String() {"PT", "PORTUGALIA", "PORTUGAL"},
        New String() {"RO", "RUMUNIA", "ROMANIA"}, New String() {"SK", "SŁOWACJA", "SLOVAKIA"}, New String() {"SI", "SŁOWENIA", "SLOVENIA"},
        New String() {"SE", "SZWECJA", "SWEDEN"}, New String() {"HU", "WĘGRY", "HUNGARY"}, New String() {"IT", "WŁOCHY", "ITALY"}}

    ''' <summary>Kod ISO kraju UE z jego nazwy lub kodu ("Niemcy", "GERMANY", "de" -> "DE"); "" poza UE.</summary>
    Public Function JK_Oddaj_Kraj_ISO(ByVal _Kraj As String) As String
        Dim _K As String = (_Kraj & "").Trim.ToUpper
        For Each _Wpis In _Kraje_UE
            If _Wpis.Contains(_K) Then Return _Wpis(0)
        Next
        Return ""
    End Function

    ''' <summary>Kod kraju UE do numeru NIP kontrahenta z kraju o tej nazwie ("" poza UE).</summary>
    Public Function JK_Oddaj_Kraj_UE_ISO(ByVal _Kraj As String) As String
        Return JK_Oddaj_Kraj_ISO(_Kraj)
    End Function

    ''' <summary>
    ''' Kod kraju UE nabywcy: z prefiksu numeru NIP ("DE123456789" -> "DE"), a bez prefiksu z kraju
    ''' adresu; "" gdy kraj jest spoza UE.
    ''' </summary>
    Public Function JK_OSS_oddaj_Kraj_ISO(ByVal _NIP As String, ByVal _Kraj As String) As String
        Dim _Z_NIP As String = JK_Oddaj_Kraj_ISO(Module_JK_Funkcje.JK_NIP_oddaj_Kraj(_NIP))
        Return If(_Z_NIP <> "", _Z_NIP, JK_Oddaj_Kraj_ISO(_Kraj))
    End Function

End Module
