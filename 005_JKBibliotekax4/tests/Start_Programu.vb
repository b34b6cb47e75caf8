Imports System.Data.SqlClient
Imports JK_Bibliotekax_4

''' <summary>
''' Wspólne dla testów programów: ustawienia jak po zapisie okna połączenia i akceptacji umowy
''' (zastępczy SQL Server na porcie SQL_STANDIN_PORT), operator i firma w ERP, polecenia SQL.
''' </summary>
Public Module Start_Programu

    ''' <summary>
    ''' This is the configuration database name. Ustawienia stores it as Serwer_Konfiguracja and
    ''' seeds its operator and company tables.
    ''' </summary>
    Public Const Konfiguracja As String = "CDN_KNF_Konfiguracja"

    ''' <summary>Zapisuje ustawienia połączenia z bazą firmy _Baza (akronim _Firma w CDN.Bazy) i dodatkowe.</summary>
    Public Sub Ustawienia(_Baza As String, _Firma As String, Optional _Dodatkowe As Dictionary(Of String, String) = Nothing)
        ' Fixing the thread culture to pl-PL keeps formatting in the tested program independent of
        ' the machine's culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Dim _Port As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PORT"), "14330")
        ' These defaults match Polacz in the table tests and add the ERP operator ADMIN, an
        ' encoded empty ERP password and the temp folder as the ERP path.
        Dim _Ustawienia As New Dictionary(Of String, String) From {{"Serwer_Komputer", "127.0.0.1," & _Port}, {"Serwer_Instancja", ""}, {"Serwer_Baza", _Baza},
                           {"Serwer_Konfiguracja", Konfiguracja}, {"Serwer_Baza_Akronim", _Firma}, {"Serwer_Integrated_Security", "False"},
                           {"Serwer_User", "sa"}, {"Serwer_Haslo", Module_JK_Funkcje.JK_Kr("haslo", True, "")}, {"Serwer_SQL_CommandTimeout", "30"},
                           {"Wersja", Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString},
                           {"Parametry L", "Tak"}, {"Parametry L data", "2026-12-01"}, {"Parametry G", "Tak"}, {"Parametry G data", "2026-12-01"},
                           {"Nakladka_Operator", "ADMIN"}, {"Nakladka_Haslo", Module_JK_Funkcje.JK_Kr("", True, "")},
                           {"Ścieżka do Optimy", IO.Path.GetTempPath}}
        ' Entries in _Dodatkowe replace defaults with the same key or add new keys. Nothing means
        ' no changes.
        For Each _Para In If(_Dodatkowe, New Dictionary(Of String, String))
            _Ustawienia(_Para.Key) = _Para.Value
        Next
        For Each _Para In _Ustawienia
            JK_Rejestry.Rejestr_Zapisz(_Para.Key, _Para.Value, False)
        Next
        ' SQL mode is switched on only after all values are saved.
        Module_JK_Tabele._Czy_Jest_SQL = True
        ' Every operator is deleted, but only this company's CDN.Bazy row is removed. Companies
        ' registered for other databases survive, and ADMIN is recreated as the only operator.
        Sql(Konfiguracja, "DELETE FROM CDN.Operatorzy; DELETE FROM CDN.Bazy WHERE Baz_Nazwa = '" & _Firma & "'; INSERT INTO CDN.Operatorzy (Ope_Kod, Ope_Nazwisko) VALUES ('ADMIN', 'Administrator'); INSERT INTO CDN.Bazy (Baz_Nazwa, Baz_NazwaBazy) VALUES ('" & _Firma & "', '" & _Baza & "')")
    End Sub

    ''' <summary>Ustawienia zapisane wyżej (klucz procesu testów) także w kluczu programu _Aplikacja, uruchamianego osobno.</summary>
    Public Sub Ustawienia_Programu(_Aplikacja As String)
        ' Every value under the key named after the test entry assembly is copied to the program's
        ' key. Values with the same name are overwritten, and other values in the target are left
        ' alone.
        Using _Zrodlo = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("GarlaTo\" & Reflection.Assembly.GetEntryAssembly.GetName.Name), _Cel = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("GarlaTo\" & _Aplikacja)
            For Each _Nazwa In _Zrodlo.GetValueNames
                _Cel.SetValue(_Nazwa, _Zrodlo.GetValue(_Nazwa))
            Next
        End Using
    End Sub

    ''' <summary>Kontrolka formatki po nazwie (także w kontenerach).</summary>
    Public Function Kontrolka(Of T As Control)(_Forma As Form, _Nazwa As String) As T
        ' Find with True also searches nested containers. The first match is cast to T, and a name
        ' with no match throws at index 0.
        Return CType(_Forma.Controls.Find(_Nazwa, True)(0), T)
    End Function

    Public Sub Sql(_Baza As String, _Polecenie As String)
        ' Each call takes its own connection from CDNBase.Application.Polaczenie for the given
        ' database and disposes it once the command has run.
        Using _Con = CDNBase.Application.Polaczenie(_Baza), _Cmd As New SqlCommand(_Polecenie, _Con)
            _Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Wiersze(_Baza As String, _Zapytanie As String) As DataTable
        Using _Con = CDNBase.Application.Polaczenie(_Baza), _Cmd As New SqlCommand(_Zapytanie, _Con)
            Dim _T As New DataTable
            ' Load reads every row before the connection is disposed, so the returned table stays
            ' usable.
            _T.Load(_Cmd.ExecuteReader())
            Return _T
        End Using
    End Function

    ''' <summary>Argumenty wpisów dziennika zastępnika ERP dla usługi, od najstarszego.</summary>
    Public Function Dziennik(_Baza As String, _Usluga As String) As String()
        ' Rows come in Dzi_ID order, oldest first. Each argument is turned into text, and a DBNull
        ' value becomes an empty string.
        Return Wiersze(_Baza, "SELECT Dzi_Argumenty FROM dbo.Optima_Dziennik WHERE Dzi_Usluga = '" & _Usluga & "' ORDER BY Dzi_ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
    End Function

End Module
