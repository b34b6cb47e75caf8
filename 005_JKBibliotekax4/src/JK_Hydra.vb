' Creates and extends, one missing piece at a time, the SQL Server tables behind per-application
' languages, operators, named properties, grid column layouts, selections and grid parameters.
' Tables go either to _Serwer_Konfiguracja or _Serwer_Baza, and each schema call only adds what is
' absent, so the two Sprawdz_Tabele methods can be rerun. JK_Hydra_Aktualizuj_Pro upserts a single
' JK_H_Pro row. Oddaj_Aliasy_Grid builds a comma-joined property-name list that the two
' Oddaj_WartosciProperty methods split again to build matching SQL value lists, so all three
' depend on the comma as the only separator. A module-wide icon list is filled from the project
' resources the first time it is requested.
Imports System.Reflection
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele

Public Module JK_Hydra

    ''' <summary>
    ''' Default grid font settings are module-wide mutable state, so a change made by any caller is
    ''' seen by every later reader in the process.
    ''' </summary>
    Public JK_Hydra_Grid_FontName As String = "Arial"
    Public JK_Hydra_Grid_FontSize As Single = 8

    Public JK_Hydra_Grid_Generuj_Miniatury_Foto As Boolean = False
    ''' <summary>
    ''' Tabele dla wszystkich opcji Hydry
    ''' </summary>
    Public Sub JK_Hydra_Sprawdz_Tabele()

        ' The default language rows are inserted only when this call returns True; if the helper
        ' reported True on a run where the table already existed, the five rows would be added a
        ' second time.
        Dim _Jest_Tabela_Jezyk As Boolean = False

        '<string to operator>
        _Jest_Tabela_Jezyk = Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Jezyk", "JK_H_Jezyk_ID")
        '</string to operator>

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Jezyk", "JK_H_Jezyk_Aplikacja", "[nvarchar](50)", False, "")
        ' The default is passed as an SQL expression, so a text default carries its own quotes
        ' ('PL'), unlike numeric defaults such as "0" further down.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Jezyk", "JK_H_Jezyk_Jezyk", "[nvarchar](2)", False, "'PL'")

        If _Jest_Tabela_Jezyk Then
            ' The True argument sits where JK_Hydra_Aktualizuj_Pro passes _Czy_Konfiguracja, which
            ' matches JK_H_Jezyk being created on _Serwer_Konfiguracja; the application name comes
            ' from the assembly and must fit the nvarchar(50) column.
            Tabela_WykonajPolecenie("insert into dbo.JK_H_Jezyk (JK_H_Jezyk_Aplikacja, JK_H_Jezyk_Jezyk) values ('" & My.Application.Info.AssemblyName & "', 'PL')", True, 0)
            Tabela_WykonajPolecenie("insert into dbo.JK_H_Jezyk (JK_H_Jezyk_Aplikacja, JK_H_Jezyk_Jezyk) values ('" & My.Application.Info.AssemblyName & "', 'EN')", True, 0)
            Tabela_WykonajPolecenie("insert into dbo.JK_H_Jezyk (JK_H_Jezyk_Aplikacja, JK_H_Jezyk_Jezyk) values ('" & My.Application.Info.AssemblyName & "', 'DE')", True, 0)
            Tabela_WykonajPolecenie("insert into dbo.JK_H_Jezyk (JK_H_Jezyk_Aplikacja, JK_H_Jezyk_Jezyk) values ('" & My.Application.Info.AssemblyName & "', 'CZ')", True, 0)
            Tabela_WykonajPolecenie("insert into dbo.JK_H_Jezyk (JK_H_Jezyk_Aplikacja, JK_H_Jezyk_Jezyk) values ('" & My.Application.Info.AssemblyName & "', 'UA')", True, 0)
        End If

        '</string to operator>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Oper", "JK_H_Oper_ID")
        '</string to operator>
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Oper", "JK_H_Oper_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Oper", "JK_H_Oper_OperID", "[int]", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Oper", "JK_H_Oper_Jezyk", "[nvarchar](2)", False, "'PL'")

        '<string to operator>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_ID")
        '</string to operator>
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Aplikacja", "[nvarchar](50)", False, "")
        ' JK_H_Pro is declared again with the same columns in JK_Hydra_Grid_Sprawdz_Tabele; both
        ' lists must stay identical, because whichever method runs first fixes the column types.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Grid_Nazwa", "[nvarchar](250)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Name", "[nvarchar](max)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Value", "[nvarchar](max)", False, "")

    End Sub

    ''' <summary>
    ''' Upsert keyed by application, form, element and property name: the UPDATE runs first, and
    ''' only if Tabela_WykonajPolecenie returns 0 is a new row inserted. For example, a first call
    ''' saving "120" inserts a row, and a later call with "150" updates that row without inserting.
    ''' If several rows share the key, the UPDATE changes all of them. Every string argument is used
    ''' through .Replace, so passing Nothing for any of them throws before any SQL runs.
    ''' </summary>
    Public Sub JK_Hydra_Aktualizuj_Pro(Aplikacja As String, Formatka As String, Element As String, Pro_Name As String, Pro_Value As String, Optional _Czy_Konfiguracja As Boolean = False)

        ' Single quotes are doubled inside each N'' literal, so a value such as O'Brien is sent as
        ' N'O''Brien' and Unicode text is kept.
        If Tabela_WykonajPolecenie("UPDATE JK_H_Pro set JK_H_Pro_Value = N'" & Pro_Value.Replace("'", "''") & "' WHERE (JK_H_Pro_Aplikacja = N'" & Aplikacja.Replace("'", "''") & "') and (JK_H_Pro_Formatka = N'" & Formatka.Replace("'", "''") & "') and (JK_H_Pro_Grid_Nazwa = N'" & Element.Replace("'", "''") & "') and (JK_H_Pro_Name = N'" & Pro_Name.Replace("'", "''") & "') ", _Czy_Konfiguracja, 0) = 0 Then

            Tabela_WykonajPolecenie("INSERT INTO JK_H_Pro (JK_H_Pro_Aplikacja, JK_H_Pro_Formatka, JK_H_Pro_Grid_Nazwa, JK_H_Pro_Name, JK_H_Pro_Value) VALUES (N'" & Aplikacja.Replace("'", "''") & "', N'" & Formatka.Replace("'", "''") & "',N'" & Element.Replace("'", "''") & "', N'" & Pro_Name.Replace("'", "''") & "', N'" & Pro_Value.Replace("'", "''") & "')", _Czy_Konfiguracja, 0)

        End If

    End Sub

    ''' <summary>
    ''' Tabele dla wszystkich opcji Hydry Grid 
    ''' </summary>
    Public Sub JK_Hydra_Grid_Sprawdz_Tabele()

        '<GRID Layout>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_ID")
        ' The grid layout rows use the same application, form and grid-name triple as JK_H_Pro,
        ' JK_H_Grid_Kol and the other grid tables, so code joining them has to pass identical
        ' strings.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Grid_Nazwa", "[nvarchar](250)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Kol_Kod", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Col_Nazwa", "[nvarchar](250)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Operator", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Col_Width", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Col_Visible", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Col_Jezyk", "[nvarchar](max)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Col_Lp", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Suma", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_SumaZaznaczenia", "int", False, "")
        ' In this table only the Filtrowanie column is given a default, "0".
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Oper", "JK_H_Grid_Oper_Filtrowanie", "int", False, "0")

        '<Parametry Operatora>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "JK_H_Grid_Par_Oper_ID")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "JK_H_Grid_Par_Oper_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "JK_H_Grid_Par_Oper_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "JK_H_Grid_Par_Oper_Grid_Nazwa", "[nvarchar](250)", False, "")
        ' This column name lacks the JK_ prefix that the other columns share, so queries must use
        ' it exactly as written here.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "H_Grid_Par_Oper_H_Oper", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Konfiguracja, "JK_H_Grid_Par_Oper", "JK_H_Grid_Par_Oper_Sumowanie", "int", False, "")
        '</string to operator>
        '</Parametry Operatora>

        '<GRID>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_ID")

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Kod", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Grid_Nazwa", "[nvarchar](250)", False, "")
        'Nr kolumny
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_Numer", "int", False, "")
        ' 1 - wyswietlaj, 0 - nie wyświetlaj
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_Visible", "int", False, "1")
        ' 1 to 1 nr kolumny
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_Index", "int", False, "")
        ' 0 - Edit, 1 - ComboBox, 2 - CheckBox, 3 - Foto, 4 - Button
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_Zawartosc", "int", False, "")
        ' The DataProperty column is nvarchar(max), so it has no length limit, unlike the
        ' nvarchar(250) grid-name key.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_DataProperty", "[nvarchar](max)", False, "")
        '</string to operator>
        '</GRID>

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Col_Jezyk", "[nvarchar](max)", False, "")
        ' The Pole_Archiwalny suffix is a bit column defaulting to 0 here but an nvarchar(max)
        ' column defaulting to '' in JK_H_Grid_Par, so code reading both tables has to convert the
        ' values differently.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_Pole_Archiwalny", "bit", False, "0")

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_TypKolumny", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Kol", "JK_H_Grid_Kol_TypParametry", "[nvarchar](max)", False, "")

        '<string to operator>
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_ID")
        '</string to operator>
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Grid_Nazwa", "[nvarchar](250)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Name", "[nvarchar](max)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Pro", "JK_H_Pro_Value", "[nvarchar](max)", False, "")

        ' Selection rows are keyed by the same application, form and grid-name triple plus an
        ' operator number and an int row identifier taken from the source table.
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_ID")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_Grid_Nazwa", "[nvarchar](250)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_Operator", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Zaznaczenia", "JK_H_Grid_Zaznaczenia_Tabela_IndexID", "int", False, "")

        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_ID")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Aplikacja", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Formatka", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Grid_Nazwa", "[nvarchar](250)", False, "")

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Nadrzedny_Obiektem", "int", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Nadrzedny_Wartosc", "[nvarchar](max)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Zawartosc", "int", False, "")             '     0 - Edit, 1 - ComboBox, 2 - CheckBox, 3 - Foto
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Zawartosc_Wartosc1", "[nvarchar](max)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Zawartosc_Wartosc2", "[nvarchar](max)", False, "")
        ' The ('') default is an SQL expression in parentheses, equivalent to the quoted form used
        ' for 'PL'.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Dzialanie", "[nvarchar](max)", False, "('')")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Pole_Odczyt", "[nvarchar](max)", False, "('')")
        ' Pole_SQL is a bit column defaulting to 0, unlike the neighbouring Pole_ columns, which
        ' are text that defaults to ''.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Pole_SQL", "bit", False, "0")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Pole_Zapis", "[nvarchar](max)", False, "('')")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_WartDomyslna", "[nvarchar](max)", False, "('')")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_H_Grid_Par", "JK_H_Grid_Par_Pole_Archiwalny", "[nvarchar](max)", False, "('')")

    End Sub

    ''' <summary>
    ''' Returns the names of the given properties, built up through JK_Czy_Puste with a comma before
    ''' each name is appended. An empty array returns the initial value unchanged.
    ''' </summary>
    Public Function Oddaj_Aliasy_Grid(_props() As PropertyInfo) As String

        Dim _aliasy_Grid As String = ""

        For Each _prop As PropertyInfo In _props

            ' Or does not short-circuit, but both flags are cheap, and almost any property passes
            ' the first test. The IsAbstract test drops properties whose type is an abstract class
            ' or an interface: for Id As Integer and Items As IList, only Id is kept.
            If (_prop.CanWrite Or _prop.CanRead) And (Not _prop.PropertyType.IsAbstract) Then
                _aliasy_Grid = JK_Czy_Puste(_aliasy_Grid, ",", True) & _prop.Name

            End If

        Next
        Return _aliasy_Grid

    End Function

    ''' <summary>
    ''' For each alias, reads the value through the late-bound GetProperty of
    ''' _Form_New._Form_New_CDNBase_BaseTools and appends an SQL literal to _WartosciProperty and
    ''' the trimmed alias to _NazwyKolumn. Every branch, including Catch, appends to both, so the
    ''' two ByRef lists stay position-aligned and can form an INSERT column list and a VALUES list.
    ''' The lists are extended, not reset, so the caller decides their starting content.
    ''' </summary>
    Public Sub Oddaj_WartosciProperty1_Grid(_Form_New As Object, _Obiekt As Object, _Aliasy_Grid As String, ByRef _WartosciProperty As String, ByRef _NazwyKolumn As String)

        '<Odczyt wartości property>
        For Each _Alias In _Aliasy_Grid.Split(","c)

            Try

                ' A property that returns Nothing makes Wartosc.GetType throw, and the Catch block
                ' then writes NULL, so missing values and failed reads both end up as NULL.
                Dim Wartosc As Object = _Form_New._Form_New_CDNBase_BaseTools.GetProperty(_Obiekt, _Alias.Trim)
                Dim Typ As Object = Wartosc.GetType.Name
                Select Case Wartosc.GetType.Name
                    Case "dbNull"
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & "NULL"
                        '<Nazwy kolumn>
                        _NazwyKolumn = JK_Czy_Puste(_NazwyKolumn, ",", True) & _Alias.Trim
                        '</Nazwy kolumn>
                    Case "Int32", "Decimal", "Double"
                        ' ToString follows the current culture, so under a comma-decimal culture
                        ' 12.5 becomes "12,5" and the Replace turns it into "12.5" for SQL. Other
                        ' numeric types such as Int64, Single or Boolean fall to Case Else and
                        ' become NULL.
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & Wartosc.ToString().Replace(",", ".")
                        '<Nazwy kolumn>
                        _NazwyKolumn = JK_Czy_Puste(_NazwyKolumn, ",", True) & _Alias.Trim
                        '</Nazwy kolumn>
                    Case "String", "DateTime"
                        ' DateTime values are quoted in a fixed ISO 8601 format, independent of
                        ' the current culture.
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & "'" & If(TypeOf Wartosc Is DateTime, CDate(Wartosc).ToString("yyyy-MM-dd'T'HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture), CStr(Wartosc)).Replace("'", "''") & "'"
                        '<Nazwy kolumn>
                        _NazwyKolumn = JK_Czy_Puste(_NazwyKolumn, ",", True) & _Alias.Trim
                        '</Nazwy kolumn>
                    Case Else
                        Dim _Typx As Object = Wartosc.GetType.Name
                        oo()
                        ' Any type not named above is written as NULL, so the value count still
                        ' matches the alias count.
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & " NULL "
                        '<Nazwy kolumn>
                        _NazwyKolumn = JK_Czy_Puste(_NazwyKolumn, ",", True) & _Alias.Trim
                        '</Nazwy kolumn>
                End Select

            Catch ex As Exception

                oo()
                ' The alias is still appended after a failed read, so later columns do not shift
                ' out of place.
                _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & " NULL "
                '<Nazwy kolumn>
                _NazwyKolumn = JK_Czy_Puste(_NazwyKolumn, ",", True) & _Alias.Trim
                '</Nazwy kolumn>
                oo()
            End Try

        Next

        '</Odczyt wartości property>

    End Sub
    ''' <summary>
    ''' Same conversion as Oddaj_WartosciProperty1_Grid, but it appends only values. Their order
    ''' follows _Aliasy_Grid, so the caller must already hold a column list built from that same
    ''' alias string.
    ''' </summary>
    Public Sub Oddaj_WartosciProperty2_Grid(_Form_New As Object, _Obiekt As Object, _Aliasy_Grid As String, ByRef _WartosciProperty As String)

        '<Odczyt wartości property>
        For Each _Alias In _Aliasy_Grid.Split(","c)


            Try

                Dim Wartosc As Object = _Form_New._Form_New_CDNBase_BaseTools.GetProperty(_Obiekt, _Alias.Trim)
                Dim Typ As Object = Wartosc.GetType.Name

                Select Case Wartosc.GetType.Name
                    Case "dbNull"
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & "NULL"
                    Case "Int32", "Decimal", "Double"
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & Wartosc.ToString().Replace(",", ".")
                    Case "String", "DateTime"
                        ' A String value such as It's becomes 'It''s'. DateTime values are quoted
                        ' in the same invariant format as in Oddaj_WartosciProperty1_Grid.
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & "'" & If(TypeOf Wartosc Is DateTime, CDate(Wartosc).ToString("yyyy-MM-dd'T'HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture), CStr(Wartosc)).Replace("'", "''") & "'"

                    Case Else
                        Dim _Typx As Object = Wartosc.GetType.Name
                        oo()
                        _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & " NULL "
                End Select


            Catch ex As Exception

                oo()
                ' One NULL is appended for each failed alias, so the value list keeps one entry
                ' per alias.
                _WartosciProperty = JK_Czy_Puste(_WartosciProperty, ",", True) & " NULL "
                oo()
            End Try

        Next

        '</Odczyt wartości property>

    End Sub

    'Dynamic 

    Public JK_Grid_Lista_Ikon As Object = Nothing
    Public JK_Grid_Typ_Kolumny_Lista_Przyciskow_Ikon() As Control = Nothing
    ''' <summary>
    ''' Assigning this structure copies its fields, but Ikona_Icon is a reference, so both copies
    ''' point to the same Icon object.
    ''' </summary>
    Public Structure JK_DataGridViewColumn_TextBox_with_ICO_Kolumna_CellProperty

        Dim Ikona_Polozenie As String
        Dim Ikona_Name As String
        Dim Ikona_Icon As Drawing.Icon
        Dim Ikona_SQL As String

        'Tekst
        Dim Tekst_SQL As String
    End Structure

    ''' <summary>
    ''' The loader below sets only Ikona and Ikona_Name, so Ikona_ID stays 0 in every entry that it
    ''' adds.
    ''' </summary>
    Public Structure JK_Grid_Typ_Kolumny_IconList1

        Dim Ikona As Drawing.Icon
        Dim Ikona_Name As String
        Dim Ikona_ID As Integer

    End Structure

    ''' <summary>
    ''' Module-level cache shared by all callers, filled by JK_Grid_Typ_Kolumny_ImageList_Wczytaj.
    ''' </summary>
    Public Property JK_Grid_Typ_Kolumny_IconsList As New List(Of JK_Grid_Typ_Kolumny_IconList1)

    ''' <summary>
    ''' Fills the icon cache only while it is empty, so later calls return at once. If no resource
    ''' matches, the list stays empty and each call scans the resources again.
    ''' </summary>
    Public Sub JK_Grid_Typ_Kolumny_ImageList_Wczytaj()

        If JK_Grid_Typ_Kolumny_IconsList.Count = 0 Then

            ' The resource set for the current UI culture is created if needed and falls back to
            ' parent cultures. It is kept in the public JK_Grid_Lista_Ikon field and then
            ' enumerated late-bound as DictionaryEntry items.
            JK_Grid_Lista_Ikon = My.Resources.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)

            For Each ic In JK_Grid_Lista_Ikon

                Dim _Zasob As DictionaryEntry = CType(ic, DictionaryEntry)
                ' Only resources whose key contains "16x16" are taken: for example, Save_16x16 is
                ' loaded and Save_32x32 is skipped.
                If InStr(CStr(_Zasob.Key), "16x16") > 0 Then

                    ' The type check uses exact type identity, so only Icon and Bitmap values are
                    ' added and any other resource kind under a matching key is ignored.
                    If _Zasob.Value.GetType() Is GetType(Icon) Then

                        JK_Grid_Typ_Kolumny_IconsList.Add(New JK_Grid_Typ_Kolumny_IconList1 With {.Ikona = CType(_Zasob.Value, Icon), .Ikona_Name = CStr(_Zasob.Key)})

                    End If

                    If _Zasob.Value.GetType() Is GetType(Bitmap) Then

                        Dim bmp As Bitmap = CType(_Zasob.Value, Bitmap)
                        ' Bitmaps are converted to Icon through an HICON, so every entry in the
                        ' list has the same type whatever its source resource was.
                        Dim ico As Icon = Icon.FromHandle(bmp.GetHicon())
                        JK_Grid_Typ_Kolumny_IconsList.Add(New JK_Grid_Typ_Kolumny_IconList1 With {.Ikona = ico, .Ikona_Name = CStr(_Zasob.Key)})

                    End If

                End If

            Next


        End If

    End Sub

    ''' <summary>
    ''' The values are implicit, running from Zawiera = 0 to KonczySieNa = 9, for example Rowne = 2.
    ''' If they are stored as integers, inserting a new member anywhere but the end shifts the
    ''' values of every member after it.
    ''' </summary>
    Public Enum Rodzaj_Filtrowania
        Zawiera = 0
        NieZawiera
        Rowne
        NieRowne
        JestWieksze
        JestMniejsze
        Puste
        NiePuste
        ZaczynaSieOd
        KonczySieNa
    End Enum
End Module
