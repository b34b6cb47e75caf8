' Part of the SQL Server stand-in for tests and tries here (stubs/SqlServer): the engine that runs
' the batches SqlClient sends on SQLite. One SQLite file per database (<name>.db), with the schemas
' CDN and dbo as attached files (<name>.CDN.db, <name>.dbo.db); the ERP's CDN tables are made empty
' from schemat_cdn.sql when a database is first opened. The T-SQL is translated by Tlumacz.vb.
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class Silnik
    Implements ISilnik

    ' One batch at a time for the whole process: SQLite connections are shared by the sessions.
    Friend Shared ReadOnly Blokada As New Object
    Private Shared Zarejestrowane As Boolean
    ' The execution whose SQLite statement calls silnik_fn (a scalar function of the project).
    Friend Shared Biezace As Wykonanie

    Private ReadOnly Folder As String
    Private ReadOnly Otwarte As New Dictionary(Of String, OtwartaBaza)(StringComparer.OrdinalIgnoreCase)
    Private LicznikSesji As Integer

    ' The file with the CREATE TABLE statements of the ERP's tables.
    Public SciezkaSchematu As String

    Public Sub New(folder As String)
        Me.Folder = Path.GetFullPath(folder)
        Directory.CreateDirectory(Me.Folder)
        ' Next to the program; else in a folder above it (the source folder, for a build without the copy).
        SciezkaSchematu = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schemat_cdn.sql")
        Dim katalog = AppDomain.CurrentDomain.BaseDirectory
        For n = 1 To 4
            If File.Exists(SciezkaSchematu) Then Exit For
            katalog = Path.GetDirectoryName(katalog.TrimEnd(Path.DirectorySeparatorChar))
            If katalog Is Nothing Then Exit For
            If File.Exists(Path.Combine(katalog, "schemat_cdn.sql")) Then SciezkaSchematu = Path.Combine(katalog, "schemat_cdn.sql")
        Next
        SyncLock Blokada
            If Not Zarejestrowane Then
                SqliteFunction.RegisterFunction(GetType(FunkcjaProjektu))
                SqliteFunction.RegisterFunction(GetType(FunkcjaReverse))
                SqliteFunction.RegisterFunction(GetType(FunkcjaDatetime))
                Zarejestrowane = True
            End If
        End SyncLock
    End Sub

    Public Function Otworz(baza As String) As Sesja Implements ISilnik.Otworz
        SyncLock Blokada
            If String.IsNullOrWhiteSpace(baza) Then baza = "master"
            ' Opening a database that does not exist creates its files here, so a connection to
            ' any name succeeds. In SQL Server, a login to a missing database fails with error
            ' 4060.
            Me.Baza(baza)
            LicznikSesji += 1
            Return New Sesja With {.Baza = baza, .Stan = New StanSesji With {.Numer = LicznikSesji}}
        End SyncLock
    End Function

    Public Function Wykonaj(sesja As Sesja, sql As String, parametry As IDictionary(Of String, Object)) As List(Of Wynik) Implements ISilnik.Wykonaj
        SyncLock Blokada
            If TypeOf sesja.Stan IsNot StanSesji Then sesja.Stan = New StanSesji
            Dim wyniki As New List(Of Wynik)
            Try
                For Each paczka In Tlumacz.PodzielNaPaczki(sql)
                    Dim tokeny = Tlumacz.Tokenizuj(paczka)
                    If tokeny.Count = 0 Then Continue For
                    Dim polecenia = Tlumacz.Parsuj(tokeny)
                    Dim w As New Wykonanie(Me, sesja, New Zakres, wyniki)
                    If parametry IsNot Nothing Then
                        For Each p In parametry
                            w.Zakres.Ustaw(p.Key, p.Value, Nothing)
                        Next
                    End If
                    w.WykonajListe(polecenia)
                Next
            Catch ex As SqlStandInException
                Throw
            Catch ex As SqliteException
                Throw BladSqlite(ex)
            Catch ex As Exception
                Throw New SqlStandInException(ex.Message)
            End Try
            Return wyniki
        End SyncLock
    End Function

    ' SQLite's messages in SQL Server's words, for the messages the programs look at.
    Friend Shared Function BladSqlite(ex As Exception) As SqlStandInException
        Dim tekst = ex.Message
        Dim n = tekst.IndexOf(vbLf)
        If n >= 0 Then tekst = tekst.Substring(n + 1)
        tekst = tekst.Trim()
        Dim m As Match
        m = Regex.Match(tekst, "^no such table: (.+)$")
        If m.Success Then Return New SqlStandInException("Invalid object name '" & m.Groups(1).Value & "'.", 208)
        m = Regex.Match(tekst, "^no such column: (.+)$")
        If m.Success Then Return New SqlStandInException("Invalid column name '" & m.Groups(1).Value & "'.", 207)
        m = Regex.Match(tekst, "^(?:table|view) (\S+) already exists$")
        If m.Success Then Return New SqlStandInException("There is already an object named '" & m.Groups(1).Value.Trim(""""c) & "' in the database.", 2714)
        m = Regex.Match(tekst, "^duplicate column name: (.+)$")
        If m.Success Then Return New SqlStandInException("Column names in each table must be unique. Column name '" & m.Groups(1).Value & "' is specified more than once.", 2705)
        m = Regex.Match(tekst, "^UNIQUE constraint failed: (.+)$")
        ' Every unique failure is reported here as a PRIMARY KEY violation with number 2627,
        ' naming the failed columns. SQL Server names the constraint, and it reports a duplicate
        ' in a unique index with error 2601.
        If m.Success Then Return New SqlStandInException("Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & m.Groups(1).Value & ").", 2627)
        m = Regex.Match(tekst, "^NOT NULL constraint failed: (\S+)\.(\S+)$")
        If m.Success Then Return New SqlStandInException("Cannot insert the value NULL into column '" & m.Groups(2).Value & "', table '" & m.Groups(1).Value & "'; column does not allow nulls. INSERT fails.", 515)
        m = Regex.Match(tekst, "^no such function: (.+)$")
        If m.Success Then Return New SqlStandInException("'" & m.Groups(1).Value & "' is not a recognized built-in function name.", 195)
        m = Regex.Match(tekst, "^near ""(.*)"": syntax error$")
        If m.Success Then Return New SqlStandInException("Incorrect syntax near '" & m.Groups(1).Value & "'.", 102)
        ' Any other SQLite error keeps SQLite's own wording and gets the default number 50000. SQL
        ' Server gives each of these errors its own message and number.
        Return New SqlStandInException(tekst)
    End Function

#Region "Databases"

    ' The main file of a database: an existing <name>.db in any case of letters, or a new one.
    Private Function PlikBazy(nazwa As String) As String
        For Each plik In Directory.GetFiles(Folder, "*.db")
            Dim n = Path.GetFileNameWithoutExtension(plik)
            If n.Equals(nazwa, StringComparison.OrdinalIgnoreCase) Then Return plik
        Next
        Return Path.Combine(Folder, nazwa & ".db")
    End Function

    Friend Function BazaIstnieje(nazwa As String) As Boolean
        Return Otwarte.ContainsKey(nazwa) OrElse File.Exists(PlikBazy(nazwa)) OrElse
               nazwa.Equals("master", StringComparison.OrdinalIgnoreCase) OrElse nazwa.Equals("tempdb", StringComparison.OrdinalIgnoreCase)
    End Function

    ' The file of one schema (CDN or dbo) of a database.
    Friend Function PlikSchematu(nazwa As String, schemat As String) As String
        Dim glowny = PlikBazy(nazwa)
        Return Path.Combine(Path.GetDirectoryName(glowny), Path.GetFileNameWithoutExtension(glowny) & "." & If(schemat.Equals("cdn", StringComparison.OrdinalIgnoreCase), "CDN", "dbo") & ".db")
    End Function

    ' An open database, opened (and made, with the ERP's tables) when first used.
    Friend Function Baza(nazwa As String) As OtwartaBaza
        Dim b As OtwartaBaza = Nothing
        If Otwarte.TryGetValue(nazwa, b) Then Return b
        Dim plik = PlikBazy(nazwa)
        b = New OtwartaBaza With {.Nazwa = nazwa, .Plik = plik}
        b.Polaczenie = New SqliteConnection("Data Source=" & plik & ";Pooling=False")
        b.Polaczenie.Open()
        Dim sql = "ATTACH DATABASE '" & PlikSchematu(nazwa, "dbo").Replace("'", "''") & "' AS dbo; " &
                  "ATTACH DATABASE '" & PlikSchematu(nazwa, "CDN").Replace("'", "''") & "' AS CDN; " &
                  "CREATE TABLE IF NOT EXISTS main._silnik_funkcje (nazwa TEXT COLLATE NOCASE PRIMARY KEY, typ TEXT, tekst TEXT);"
        Using cmd = b.Polaczenie.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
        ' Every new database other than master and tempdb gets the ERP's CDN tables. A database
        ' made by CREATE DATABASE in SQL Server starts empty.
        If Not (nazwa.Equals("master", StringComparison.OrdinalIgnoreCase) OrElse nazwa.Equals("tempdb", StringComparison.OrdinalIgnoreCase)) Then
            If Not File.Exists(SciezkaSchematu) Then Throw New SqlStandInException("The stand-in's schema file is missing: " & SciezkaSchematu)
            Using cmd = b.Polaczenie.CreateCommand()
                cmd.CommandText = File.ReadAllText(SciezkaSchematu)
                cmd.ExecuteNonQuery()
            End Using
        End If
        Otwarte(nazwa) = b
        Return b
    End Function

    Friend Sub Zamknij(nazwa As String)
        Dim b As OtwartaBaza = Nothing
        If Otwarte.TryGetValue(nazwa, b) Then
            b.Polaczenie.Close()
            b.Polaczenie.Dispose()
            Otwarte.Remove(nazwa)
        End If
    End Sub

    ' BACKUP DATABASE x TO DISK = 'path': the three files in one file of ours.
    Friend Sub Kopia(nazwa As String, sciezka As String)
        If Not BazaIstnieje(nazwa) Then Throw New SqlStandInException("Database '" & nazwa & "' does not exist. Make sure that the name is entered correctly.", 911)
        Baza(nazwa)
        Zamknij(nazwa)
        Dim katalog = Path.GetDirectoryName(Path.GetFullPath(sciezka))
        If Not Directory.Exists(katalog) Then Throw New SqlStandInException("Cannot open backup device '" & sciezka & "'. Operating system error 3(The system cannot find the path specified.).", 3201)
        Using plik As New BinaryWriter(File.Create(sciezka))
            plik.Write("SILNIK-KOPIA-1")
            plik.Write(nazwa)
            plik.Write(PlikBazy(nazwa))
            For Each czesc In {"", "CDN", "dbo"}
                Dim zrodlo = If(czesc = "", PlikBazy(nazwa), PlikSchematu(nazwa, czesc))
                Dim dane = If(File.Exists(zrodlo), File.ReadAllBytes(zrodlo), New Byte() {})
                plik.Write(czesc)
                plik.Write(dane.Length)
                plik.Write(dane)
            Next
        End Using
    End Sub

    Private Shared Function CzytajKopie(sciezka As String, ByRef nazwa As String, ByRef plikGlowny As String) As Dictionary(Of String, Byte())
        If Not File.Exists(sciezka) Then Throw New SqlStandInException("Cannot open backup device '" & sciezka & "'. Operating system error 2(The system cannot find the file specified.).", 3201)
        Dim czesci As New Dictionary(Of String, Byte())
        Using plik As New BinaryReader(File.OpenRead(sciezka))
            Try
                If plik.ReadString() <> "SILNIK-KOPIA-1" Then Throw New InvalidDataException()
                nazwa = plik.ReadString()
                plikGlowny = plik.ReadString()
                For n = 1 To 3
                    Dim czesc = plik.ReadString()
                    Dim dlugosc = plik.ReadInt32()
                    czesci(czesc) = plik.ReadBytes(dlugosc)
                Next
            Catch ex As Exception
                Throw New SqlStandInException("The media family on device '" & sciezka & "' is incorrectly formed. SQL Server cannot process this media family.", 3241)
            End Try
        End Using
        Return czesci
    End Function

    ' RESTORE FILELISTONLY FROM DISK = 'path'
    Friend Function ListaPlikowKopii(sciezka As String) As Wynik
        Dim nazwa As String = Nothing, plikGlowny As String = Nothing
        CzytajKopie(sciezka, nazwa, plikGlowny)
        ' Only three columns are given here. SQL Server's RESTORE FILELISTONLY returns many more,
        ' such as FileGroupName, Size and FileId. The log row names a .ldf file that this backup
        ' does not contain.
        Dim w As New Wynik With {.Kolumny = New List(Of Kolumna) From {
            New Kolumna With {.Nazwa = "LogicalName", .Typ = GetType(String)},
            New Kolumna With {.Nazwa = "PhysicalName", .Typ = GetType(String)},
            New Kolumna With {.Nazwa = "Type", .Typ = GetType(String)}}}
        w.Wiersze.Add(New Object() {nazwa, plikGlowny, "D"})
        w.Wiersze.Add(New Object() {nazwa & "_log", Path.ChangeExtension(plikGlowny, ".ldf"), "L"})
        Return w
    End Function

    ' RESTORE DATABASE x FROM DISK = 'path': the files of x replaced by those of the backup.
    Friend Sub Przywroc(nazwa As String, sciezka As String)
        Dim zrodlo As String = Nothing, plikGlowny As String = Nothing
        Dim czesci = CzytajKopie(sciezka, zrodlo, plikGlowny)
        ' WITH options such as MOVE and REPLACE are not read here, because SciezkaDysku stops at
        ' WITH. The files go to this engine's own paths for the name given and replace any
        ' database of that name. SQL Server refuses to overwrite a database from a backup of
        ' another database unless REPLACE is given.
        Zamknij(nazwa)
        For Each czesc In czesci
            Dim cel = If(czesc.Key = "", PlikBazy(nazwa), PlikSchematu(nazwa, czesc.Key))
            File.WriteAllBytes(cel, czesc.Value)
        Next
    End Sub

#End Region

End Class

Friend Class OtwartaBaza
    Public Nazwa As String
    Public Plik As String
    Public Polaczenie As SqliteConnection
    Public KolumnyTekstowe As HashSet(Of String)                     ' Nothing: to be read again
    Public KolumnyDaty As HashSet(Of String)
    Public Funkcje As New Dictionary(Of String, DefinicjaFunkcji)(StringComparer.OrdinalIgnoreCase)
    Public FunkcjeWczytane As Boolean
End Class

' What SQL Server keeps for a connection.
Friend Class StanSesji
    Public Numer As Integer
    Public Identity As Object = DBNull.Value
    Public BezLiczenia As Boolean                                       ' SET NOCOUNT ON
End Class

Friend Class TabelaZmienna
    Public Kolumny As New List(Of String)
    Public Typy As New List(Of String)
    Public Wiersze As New List(Of Object())
End Class

Friend Class Kursor
    Public Zapytanie As List(Of Token)
    Public Wiersze As List(Of Object())
    Public Pozycja As Integer
End Class

' The variables, table variables and cursors of a batch or of a function call.
Public Class Zakres
    Friend Zmienne As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Friend Typy As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Friend Tabele As New Dictionary(Of String, TabelaZmienna)(StringComparer.OrdinalIgnoreCase)
    Friend Kursory As New Dictionary(Of String, Kursor)(StringComparer.OrdinalIgnoreCase)
    Friend Przerwij As Boolean
    Friend Zwrocono As Boolean
    Friend Zwrot As Object = DBNull.Value

    ' The key of a variable: its name without the first "@", in lower case.
    Friend Shared Function Klucz(nazwa As String) As String
        If nazwa.StartsWith("@") Then nazwa = nazwa.Substring(1)
        Return nazwa.ToLowerInvariant()
    End Function

    Friend Sub Ustaw(nazwa As String, wartosc As Object, typ As String)
        Dim k = Klucz(nazwa)
        If typ IsNot Nothing Then Typy(k) = typ
        ' Only the type word is kept, so lengths and precision are not applied: a varchar(3)
        ' variable keeps a 10-character string, where SQL Server cuts it to 3. A string that is no
        ' number stays a string in an int variable, where SQL Server fails with a conversion
        ' error.
        If Typy.ContainsKey(k) Then wartosc = NaTypZmiennej(wartosc, Typy(k))
        Zmienne(k) = If(wartosc, DBNull.Value)
    End Sub

    Private Shared Function NaTypZmiennej(w As Object, typ As String) As Object
        If w Is Nothing OrElse TypeOf w Is DBNull Then Return DBNull.Value
        Select Case typ
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"
                If TypeOf w Is Double Then Return CDbl(w).ToString(CultureInfo.InvariantCulture)
                If Not TypeOf w Is String AndAlso Not TypeOf w Is Byte() Then Return Convert.ToString(w, CultureInfo.InvariantCulture)
            Case "int", "bigint", "smallint", "tinyint", "bit"
                If TypeOf w Is String Then
                    Dim l As Long
                    If Long.TryParse(CStr(w).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, l) Then Return l
                End If
        End Select
        Return w
    End Function

    Friend Function Tekstowa(nazwa As String) As Boolean
        Dim k = Klucz(nazwa)
        Dim typ As String = Nothing
        If Typy.TryGetValue(k, typ) Then
            Return {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}.Contains(typ)
        End If
        Dim w As Object = Nothing
        Return Zmienne.TryGetValue(k, w) AndAlso TypeOf w Is String
    End Function
End Class

' The execution of one batch (or of a function's body): runs its statements and is what the
' translator asks about names, variables and functions.
Public Class Wykonanie
    Friend Silnik As Silnik
    Friend Sesja As Sesja
    Friend Zakres As Zakres
    Friend Wyniki As List(Of Wynik)
    ' The parameters of the SQLite statement being made, and the databases attached for it.
    Friend Parametry As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly TekstoweParametry As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Dolaczone As New List(Of String)
    ' An error thrown inside a SQLite callback, thrown again when the statement is over.
    Friend BladFunkcji As Exception

    Friend Sub New(silnik As Silnik, sesja As Sesja, zakres As Zakres, wyniki As List(Of Wynik))
        Me.Silnik = silnik
        Me.Sesja = sesja
        Me.Zakres = zakres
        Me.Wyniki = wyniki
    End Sub

    Private ReadOnly Property Stan As StanSesji
        Get
            Return DirectCast(Sesja.Stan, StanSesji)
        End Get
    End Property

    Friend ReadOnly Property Baza As OtwartaBaza
        Get
            Return Silnik.Baza(Sesja.Baza)
        End Get
    End Property

    Public ReadOnly Property NazwaBazy As String
        Get
            Return Sesja.Baza
        End Get
    End Property

#Region "Statements"

    Friend Sub WykonajListe(lista As List(Of Polecenie))
        For Each p In lista
            WykonajPolecenie(p)
            If Zakres.Przerwij OrElse Zakres.Zwrocono Then Exit For
        Next
    End Sub

    Private Sub WykonajPolecenie(p As Polecenie)
        Select Case p.Rodzaj
            Case "blok"
                WykonajListe(p.Dzieci)
            Case "if"
                If Warunek(p.Tokeny) Then
                    WykonajPolecenie(p.Dzieci(0))
                ElseIf p.Dzieci.Count > 1 Then
                    WykonajPolecenie(p.Dzieci(1))
                End If
            Case "while"
                Dim obiegi = 0
                While Warunek(p.Tokeny)
                    WykonajPolecenie(p.Dzieci(0))
                    If Zakres.Przerwij Then Zakres.Przerwij = False : Exit While
                    If Zakres.Zwrocono Then Exit While
                    obiegi += 1
                    ' SQL Server has no such cap. Here, a WHILE that needs more than 1000000
                    ' rounds fails with error 50000.
                    If obiegi > 1000000 Then Throw New SqlStandInException("The stand-in stopped a WHILE loop after 1000000 rounds.")
                End While
            Case Else
                WykonajProste(p.Tokeny)
        End Select
    End Sub

    Private Sub BezWyniku()
        Wyniki.Add(New Wynik)
    End Sub

    Private Sub WykonajProste(t As List(Of Token))
        Dim pierwsze = t(0).Tekst.ToUpperInvariant()
        If t(0).Rodzaj <> RodzajTokenu.Slowo Then pierwsze = ""
        Select Case pierwsze
            Case "SET"
                If t.Count > 2 AndAlso t(1).JestZmienna() AndAlso t(2).JestZnak("=") Then
                    Zakres.Ustaw(t(1).Tekst, Oblicz(t.GetRange(3, t.Count - 3)), Nothing)
                ElseIf t.Count > 2 AndAlso t(1).Jest("NOCOUNT") Then
                    Stan.BezLiczenia = t(2).Jest("ON")
                End If
                ' SET ANSI_NULLS, QUOTED_IDENTIFIER, DATEFORMAT ...: nothing to do here.
                BezWyniku()
            Case "DECLARE"
                Deklaruj(t)
                BezWyniku()
            Case "SELECT"
                If t.Count > 2 AndAlso t(1).JestZmienna() AndAlso t(2).JestZnak("=") Then
                    Przypisz(t)
                    BezWyniku()
                Else
                    Zapytanie(t)
                End If
            Case "USE"
                If t.Count < 2 Then Throw New SqlStandInException("Incorrect syntax near 'USE'.", 102)
                Dim nazwa = t(1).Tekst
                If Not Silnik.BazaIstnieje(nazwa) Then Throw New SqlStandInException("Database '" & nazwa & "' does not exist. Make sure that the name is entered correctly.", 911)
                Sesja.Baza = nazwa
                BezWyniku()
            Case "EXEC", "EXECUTE"
                For Each w In Wykonaj_Exec(t)
                    Wyniki.Add(w)
                Next
            Case "INSERT"
                Wstaw(t)
            Case "OPEN"
                Dim kur = KursorZ(t(1).Tekst)
                kur.Wiersze = PobierzWiersze(kur.Zapytanie)
                kur.Pozycja = 0
            Case "FETCH"
                Pobierz(t)
            ' CLOSE does nothing here: the rows read by OPEN stay, and FETCH keeps returning them.
            ' In SQL Server, a FETCH after CLOSE fails with error 16917.
            Case "CLOSE"
            Case "DEALLOCATE"
                If t.Count > 1 Then Zakres.Kursory.Remove(t(1).Tekst)
            Case "BREAK"
                Zakres.Przerwij = True
            Case "RETURN"
                If t.Count > 1 Then Zakres.Zwrot = Oblicz(t.GetRange(1, t.Count - 1))
                Zakres.Zwrocono = True
            Case "PRINT"
                ' The text is neither evaluated nor sent to the client. SQL Server sends a PRINT
                ' as an informational message; here it only counts as a statement without a
                ' result.
                BezWyniku()
            Case "CREATE"
                Tworz(t)
                BezWyniku()
            Case "ALTER"
                If t.Count > 1 AndAlso t(1).Jest("TABLE") Then
                    For Each s In Tlumacz.TlumaczAlterTable(t, Me)
                        Uruchom(s, False)
                    Next
                    Baza.KolumnyTekstowe = Nothing
                ElseIf t.Count > 1 AndAlso t(1).Jest("FUNCTION") Then
                    UsunFunkcje(Tlumacz.ParsujFunkcje(t).Nazwa)
                    Tworz(t)
                End If
                ' ALTER DATABASE: nothing to do here.
                BezWyniku()
            Case "DROP"
                If t.Count > 1 AndAlso t(1).Jest("FUNCTION") Then
                    UsunFunkcje(t(t.Count - 1).Tekst)
                Else
                    WykonajZapytanie(t, False)
                    Baza.KolumnyTekstowe = Nothing
                    Return
                End If
                BezWyniku()
            Case "TRUNCATE"
                Dim reszta = t.GetRange(2, t.Count - 2)
                reszta.InsertRange(0, {Tlumacz.Slowo("DELETE"), Tlumacz.Slowo("FROM")})
                WykonajZapytanie(reszta, False)
                Wyniki(Wyniki.Count - 1).LiczbaWierszy = -1
            Case "BACKUP"
                If t.Count < 3 OrElse Not t(1).Jest("DATABASE") Then Throw New SqlStandInException("Incorrect syntax near 'BACKUP'.", 102)
                Silnik.Kopia(t(2).Tekst, SciezkaDysku(t))
                BezWyniku()
            Case "RESTORE"
                If t.Count > 1 AndAlso t(1).Jest("FILELISTONLY") Then
                    Wyniki.Add(Silnik.ListaPlikowKopii(SciezkaDysku(t)))
                ElseIf t.Count > 2 AndAlso t(1).Jest("DATABASE") Then
                    Silnik.Przywroc(t(2).Tekst, SciezkaDysku(t))
                    BezWyniku()
                Else
                    Throw New SqlStandInException("Incorrect syntax near 'RESTORE'.", 102)
                End If
            Case Else
                Zapytanie(t)
        End Select
    End Sub

    ' ... DISK = 'path' [WITH ...]
    Private Function SciezkaDysku(t As List(Of Token)) As String
        Dim n = t.FindIndex(Function(x) x.Jest("DISK"))
        If n < 0 OrElse n + 2 >= t.Count Then Throw New SqlStandInException("Incorrect syntax near '" & t(0).Tekst & "'.", 102)
        Dim koniec = Tlumacz.Znajdz(t, n + 2, "WITH")
        If koniec < 0 Then koniec = t.Count
        Return Convert.ToString(Oblicz(t.GetRange(n + 2, koniec - n - 2)))
    End Function

    ' DECLARE @a type [= x], @b ... / DECLARE @t TABLE (...) / DECLARE k CURSOR ... FOR SELECT ...
    Private Sub Deklaruj(t As List(Of Token))
        If t.Count > 2 AndAlso Not t(1).JestZmienna() AndAlso t(2).Jest("CURSOR") Then
            Dim dla = Tlumacz.Znajdz(t, 3, "FOR")
            If dla < 0 Then Throw New SqlStandInException("Incorrect syntax near 'CURSOR'.", 102)
            Zakres.Kursory(t(1).Tekst) = New Kursor With {.Zapytanie = t.GetRange(dla + 1, t.Count - dla - 1)}
            Return
        End If
        For Each dekl In Tlumacz.PodzielPrzecinkami(t.GetRange(1, t.Count - 1))
            If dekl.Count < 2 OrElse Not dekl(0).JestZmienna() Then Throw New SqlStandInException("Incorrect syntax near 'DECLARE'.", 102)
            Dim i = 1
            If dekl(i).Jest("AS") Then i += 1
            If dekl(i).Jest("TABLE") Then
                Dim tab As New TabelaZmienna
                Dim n = dekl.FindIndex(Function(x) x.JestZnak("("))
                Dim z = Tlumacz.Zamkniecie(dekl, n)
                For Each kol In Tlumacz.PodzielPrzecinkami(dekl.GetRange(n + 1, z - n - 1))
                    If kol.Count = 0 Then Continue For
                    tab.Kolumny.Add(kol(0).Tekst)
                    tab.Typy.Add(If(kol.Count > 1, kol(1).Tekst.ToLowerInvariant(), ""))
                Next
                Zakres.Tabele(Zakres.Klucz(dekl(0).Tekst)) = tab
                Continue For
            End If
            Dim typ = dekl(i).Tekst.ToLowerInvariant()
            Dim rowna = dekl.FindIndex(Function(x) x.JestZnak("="))
            Dim wartosc As Object = DBNull.Value
            If rowna > 0 Then wartosc = Oblicz(dekl.GetRange(rowna + 1, dekl.Count - rowna - 1))
            Zakres.Ustaw(dekl(0).Tekst, wartosc, typ)
        Next
    End Sub

    ' SELECT @a = x, @b = y FROM ...: the last row gives the values; no row leaves them as they are.
    Private Sub Przypisz(t As List(Of Token))
        Dim koniec = Tlumacz.Znajdz(t, 1, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION")
        If koniec < 0 Then koniec = t.Count
        Dim zmienne As New List(Of String)
        Dim zapytanie As New List(Of Token) From {t(0)}
        For Each poz In Tlumacz.PodzielPrzecinkami(t.GetRange(1, koniec - 1))
            If poz.Count < 3 OrElse Not poz(0).JestZmienna() OrElse Not poz(1).JestZnak("=") Then
                Throw New SqlStandInException("A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.", 141)
            End If
            If zmienne.Count > 0 Then zapytanie.Add(Tlumacz.Znak(","))
            zapytanie.AddRange(poz.GetRange(2, poz.Count - 2))
            zmienne.Add(poz(0).Tekst)
        Next
        zapytanie.AddRange(t.GetRange(koniec, t.Count - koniec))
        Dim dane = PobierzWiersze(zapytanie)
        If dane.Count > 0 Then
            Dim ostatni = dane(dane.Count - 1)
            For n = 0 To zmienne.Count - 1
                Zakres.Ustaw(zmienne(n), ostatni(n), Nothing)
            Next
        End If
    End Sub

    ' EXEC (@sql), EXEC ('...'), EXEC sp_executesql @sql: the text runs as a batch of its own.
    Private Function Wykonaj_Exec(t As List(Of Token)) As List(Of Wynik)
        Dim tekst As String
        If t.Count > 1 AndAlso t(1).Jest("sp_executesql") Then
            ' Only the first argument is used here. The parameter definitions and values that
            ' sp_executesql binds in SQL Server are dropped, and the text runs in a new scope, so
            ' a parameter it uses is an undeclared variable and fails with error 137.
            Dim args = Tlumacz.PodzielPrzecinkami(t.GetRange(2, t.Count - 2))
            tekst = Convert.ToString(Oblicz(args(0)))
        ElseIf t.Count > 1 AndAlso t(1).JestZnak("(") Then
            tekst = Convert.ToString(Oblicz(t.GetRange(1, t.Count - 1)))
        Else
            ' Only sp_executesql and EXEC of a string are run. Every other procedure name, system
            ' procedures such as sp_rename included, fails with 2812, which SQL Server gives only
            ' for a procedure it does not have.
            Throw New SqlStandInException("Could not find stored procedure '" & If(t.Count > 1, t(1).Tekst, "") & "'.", 2812)
        End If
        Dim wyniki As New List(Of Wynik)
        Dim tokeny = Tlumacz.Tokenizuj(tekst)
        If tokeny.Count = 0 Then Return wyniki
        Dim w As New Wykonanie(Silnik, Sesja, New Zakres, wyniki)
        w.WykonajListe(Tlumacz.Parsuj(tokeny))
        Return wyniki
    End Function

    ' INSERT into a table variable, INSERT ... EXEC, or a plain INSERT.
    Private Sub Wstaw(t As List(Of Token))
        Dim i = 1
        If i < t.Count AndAlso t(i).Jest("INTO") Then i += 1
        Dim exec = Tlumacz.Znajdz(t, i, "EXEC", "EXECUTE")
        Dim doZmiennej = i < t.Count AndAlso t(i).JestZmienna() AndAlso JestTabelaZmienna(t(i).Tekst)
        If Not doZmiennej AndAlso exec < 0 Then
            Zapytanie(t)
            Return
        End If
        ' The column list, if any, and where the rows come from.
        Dim cel = t.GetRange(i, 1)
        Dim j = i + 1
        While j + 1 < t.Count AndAlso t(j).JestZnak(".") : cel.AddRange(t.GetRange(j, 2)) : j += 2 : End While
        Dim kolumny As List(Of String) = Nothing
        If j < t.Count AndAlso t(j).JestZnak("(") AndAlso Not (j + 1 < t.Count AndAlso t(j + 1).Jest("SELECT")) Then
            Dim z = Tlumacz.Zamkniecie(t, j)
            kolumny = t.GetRange(j + 1, z - j - 1).Where(Function(x) x.JestNazwa()).Select(Function(x) x.Tekst).ToList()
            j = z + 1
        End If
        Dim wiersze As List(Of Object())
        If exec >= 0 Then
            ' Only the last result set of the executed text is inserted here. SQL Server inserts
            ' the rows of every result set the execution returns.
            Dim zbiory = Wykonaj_Exec(t.GetRange(exec, t.Count - exec)).Where(Function(x) x.Kolumny IsNot Nothing).ToList()
            wiersze = If(zbiory.Count > 0, zbiory(zbiory.Count - 1).Wiersze, New List(Of Object()))
        ElseIf t(j).Jest("VALUES") Then
            wiersze = New List(Of Object())
            Dim g = j + 1
            While g < t.Count AndAlso t(g).JestZnak("(")
                Dim z = Tlumacz.Zamkniecie(t, g)
                wiersze.Add(Tlumacz.PodzielPrzecinkami(t.GetRange(g + 1, z - g - 1)).Select(Function(x) Oblicz(x)).ToArray())
                g = z + 1
                If g < t.Count AndAlso t(g).JestZnak(",") Then g += 1
            End While
        Else
            wiersze = PobierzWiersze(t.GetRange(j, t.Count - j))
        End If
        If doZmiennej Then
            Dim tab = Zakres.Tabele(Zakres.Klucz(t(i).Tekst))
            For Each w In wiersze
                Dim nowy(tab.Kolumny.Count - 1) As Object
                For n = 0 To nowy.Length - 1 : nowy(n) = DBNull.Value : Next
                For n = 0 To w.Length - 1
                    Dim nazwaKolumny = If(kolumny Is Nothing, Nothing, kolumny(n))
                    Dim gdzie = If(kolumny Is Nothing, n, tab.Kolumny.FindIndex(Function(x) x.Equals(nazwaKolumny, StringComparison.OrdinalIgnoreCase)))
                    If gdzie >= 0 AndAlso gdzie < nowy.Length Then nowy(gdzie) = w(n)
                Next
                tab.Wiersze.Add(nowy)
            Next
            Wyniki.Add(New Wynik With {.LiczbaWierszy = If(Stan.BezLiczenia, -1, wiersze.Count)})
            Return
        End If
        ' INSERT INTO table EXEC ...: the rows go in one by one.
        Dim ile = 0
        ' Each row is a separate SQLite statement. A row that fails therefore leaves the earlier
        ' rows in the table, whereas in SQL Server a failing INSERT statement adds none of its
        ' rows.
        For Each w In wiersze
            Parametry.Clear()
            Dim sql = "INSERT INTO " & Tlumacz.TlumaczNaTekst(cel, Me) & If(kolumny Is Nothing, "", " (" & String.Join(", ", kolumny.Select(Function(x) """" & x & """")) & ")") &
                      " VALUES (" & String.Join(", ", Enumerable.Range(0, w.Length).Select(Function(x) "@w" & x)) & ")"
            For n = 0 To w.Length - 1 : Parametry("@w" & n) = w(n) : Next
            ile += Uruchom(sql, False).LiczbaWierszy
            Odlacz()
        Next
        Wyniki.Add(New Wynik With {.LiczbaWierszy = If(Stan.BezLiczenia, -1, ile)})
    End Sub

    Private Function KursorZ(nazwa As String) As Kursor
        Dim k As Kursor = Nothing
        If Not Zakres.Kursory.TryGetValue(nazwa, k) Then Throw New SqlStandInException("A cursor with the name '" & nazwa & "' does not exist.", 16916)
        Return k
    End Function

    ' FETCH NEXT FROM k INTO @a, @b
    Private Sub Pobierz(t As List(Of Token))
        Dim z = Tlumacz.Znajdz(t, 1, "FROM")
        Dim kur = KursorZ(t(z + 1).Tekst)
        Dim doZm = Tlumacz.Znajdz(t, z, "INTO")
        Dim zmienne = t.Skip(doZm + 1).Where(Function(x) x.JestZmienna()).ToList()
        ' The direction word is not read, so FETCH PRIOR, FIRST, LAST or ABSOLUTE n all return the
        ' next row here. @@FETCH_STATUS is kept in this batch's variables, while SQL Server keeps
        ' a single value for the whole connection.
        If kur.Wiersze IsNot Nothing AndAlso kur.Pozycja < kur.Wiersze.Count Then
            Dim w = kur.Wiersze(kur.Pozycja)
            kur.Pozycja += 1
            For n = 0 To Math.Min(zmienne.Count, w.Length) - 1
                Zakres.Ustaw(zmienne(n).Tekst, w(n), Nothing)
            Next
            Zakres.Ustaw("@@FETCH_STATUS", 0L, Nothing)
        Else
            Zakres.Ustaw("@@FETCH_STATUS", -1L, Nothing)
        End If
    End Sub

    ' CREATE TABLE, VIEW, FUNCTION (other CREATE statements go to SQLite as they are).
    Private Sub Tworz(t As List(Of Token))
        If t.Count > 1 AndAlso t(1).Jest("TABLE") Then
            For Each s In Tlumacz.TlumaczCreateTable(t, Me)
                Uruchom(s, False)
            Next
            Baza.KolumnyTekstowe = Nothing
        ElseIf t.Count > 1 AndAlso t(1).Jest("VIEW") Then
            Dim jak = Tlumacz.Znajdz(t, 2, "AS")
            Dim i = 2
            Dim schemat As String = Nothing, nazwa As String = Nothing
            Dim pelna = Tlumacz.NazwaTabeli(t, i, Me, schemat, nazwa)
            If schemat Is Nothing Then pelna = "dbo." & pelna
            ' SQLite resolves the names in a view inside the view's own schema file, and a name with
            ' the schema would not be found when that file is attached under another name.
            Dim cialo As New List(Of Token)
            Dim wlasny = If(schemat, "dbo")
            Dim zrodlo = t.GetRange(jak + 1, t.Count - jak - 1)
            For n = 0 To zrodlo.Count - 1
                If zrodlo(n).JestNazwa() AndAlso zrodlo(n).Tekst.Equals(wlasny, StringComparison.OrdinalIgnoreCase) AndAlso n + 2 < zrodlo.Count AndAlso zrodlo(n + 1).JestZnak(".") AndAlso zrodlo(n + 2).JestNazwa() AndAlso (n = 0 OrElse Not zrodlo(n - 1).JestZnak(".")) Then
                    zrodlo(n + 2).Spacja = zrodlo(n).Spacja
                    n += 1
                    Continue For
                End If
                cialo.Add(zrodlo(n))
            Next
            Parametry.Clear()
            Dim sql = "CREATE VIEW " & pelna & " AS " & Tlumacz.TlumaczNaTekst(cialo, Me)
            Uruchom(sql, False)
            Odlacz()
        ElseIf t.Count > 1 AndAlso t(1).Jest("FUNCTION") Then
            Dim d = Tlumacz.ParsujFunkcje(t)
            If Obiekt(d.Nazwa) Then Throw New SqlStandInException("There is already an object named '" & d.Nazwa & "' in the database.", 2714)
            Using cmd = Baza.Polaczenie.CreateCommand()
                cmd.CommandText = "INSERT INTO main._silnik_funkcje (nazwa, typ, tekst) VALUES (@n, @t, @s)"
                cmd.Parameters.Add(New SqliteParameter("@n", d.Nazwa))
                cmd.Parameters.Add(New SqliteParameter("@t", d.Typ))
                cmd.Parameters.Add(New SqliteParameter("@s", Tlumacz.Tekst(t)))
                cmd.ExecuteNonQuery()
            End Using
            Baza.FunkcjeWczytane = False
        ElseIf t.Count > 1 AndAlso t(1).Jest("PROCEDURE", "PROC", "TRIGGER") Then
            Throw New SqlStandInException("CREATE " & t(1).Tekst & " is not supported by the stand-in.")
        Else
            WykonajZapytanie(t, False)
        End If
    End Sub

    ' True when the current database has a table, view or function of that name.
    Private Function Obiekt(nazwa As String) As Boolean
        Using cmd = Baza.Polaczenie.CreateCommand()
            cmd.CommandText = "SELECT (SELECT count(*) FROM dbo.sqlite_master WHERE name = @n COLLATE NOCASE) + (SELECT count(*) FROM CDN.sqlite_master WHERE name = @n COLLATE NOCASE) + (SELECT count(*) FROM main._silnik_funkcje WHERE nazwa = @n)"
            cmd.Parameters.Add(New SqliteParameter("@n", nazwa))
            Return Convert.ToInt64(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    Private Sub UsunFunkcje(nazwa As String)
        Using cmd = Baza.Polaczenie.CreateCommand()
            cmd.CommandText = "DELETE FROM main._silnik_funkcje WHERE nazwa = @n"
            cmd.Parameters.Add(New SqliteParameter("@n", nazwa))
            If cmd.ExecuteNonQuery() = 0 Then Throw New SqlStandInException("Cannot drop the function '" & nazwa & "', because it does not exist or you do not have permission.", 3701)
        End Using
        Baza.FunkcjeWczytane = False
    End Sub

#End Region

#Region "Running SQLite"

    ' A SELECT (result set) or INSERT, UPDATE, DELETE (rows affected), translated and run.
    Private Sub Zapytanie(t As List(Of Token))
        Dim zbior = t(0).Jest("SELECT", "WITH") OrElse t(0).JestZnak("(")
        If t(0).Jest("DELETE") AndAlso t.Count > 1 AndAlso Not t(1).Jest("FROM") Then
            t = New List(Of Token)(t)
            t.Insert(1, Tlumacz.Slowo("FROM"))
        End If
        WykonajZapytanie(t, zbior)
    End Sub

    Private Sub WykonajZapytanie(t As List(Of Token), zbior As Boolean)
        Parametry.Clear()
        Dim tokeny = Tlumacz.TlumaczTokeny(t, Me)
        Dim sql = Tlumacz.Tekst(tokeny)
        Try
            Dim w = Uruchom(sql, zbior, If(zbior, Tlumacz.OpisKolumn(tokeny, Me), Nothing))
            If Not zbior AndAlso (Not t(0).Jest("INSERT", "UPDATE", "DELETE") OrElse Stan.BezLiczenia) Then w.LiczbaWierszy = -1
            Wyniki.Add(w)
        Finally
            Odlacz()
        End Try
    End Sub

    ' The rows of a query, with the values as SQLite gives them.
    Private Function PobierzWiersze(t As List(Of Token)) As List(Of Object())
        Parametry.Clear()
        Dim tokeny = Tlumacz.TlumaczTokeny(t, Me)
        Dim sql = Tlumacz.Tekst(tokeny)
        Try
            Return Uruchom(sql, True, Tlumacz.OpisKolumn(tokeny, Me)).Wiersze
        Finally
            Odlacz()
        End Try
    End Function

    ' The value of an expression.
    Friend Function Oblicz(wyrazenie As List(Of Token)) As Object
        Dim t As New List(Of Token) From {Tlumacz.Slowo("SELECT")}
        t.AddRange(wyrazenie)
        Dim w = PobierzWiersze(t)
        If w.Count = 0 OrElse w(0).Length = 0 Then Return DBNull.Value
        Return w(0)(0)
    End Function

    ' IF / WHILE condition.
    Private Function Warunek(warunekT As List(Of Token)) As Boolean
        Dim t = Tlumacz.Tokenizuj("SELECT CASE WHEN (")
        t.AddRange(warunekT)
        t.AddRange(Tlumacz.Tokenizuj(") THEN 1 ELSE 0 END"))
        Dim w = PobierzWiersze(t)
        Return w.Count > 0 AndAlso Convert.ToInt64(w(0)(0)) = 1
    End Function

    ' Runs one SQLite statement with the parameters gathered for it.
    Friend Function Uruchom(sql As String, zbior As Boolean, Optional opis As List(Of Tlumacz.OpisKolumny) = Nothing) As Wynik
        Dim polaczenie = Baza.Polaczenie
        Dim poprzednie = Silnik.Biezace
        Silnik.Biezace = Me
        BladFunkcji = Nothing
        Try
            Using cmd = polaczenie.CreateCommand()
                cmd.CommandText = sql
                For Each p In Parametry
                    cmd.Parameters.Add(New SqliteParameter(p.Key, DoSqlite(p.Value)))
                Next
                Dim w As Wynik
                If zbior Then
                    Using r = cmd.ExecuteReader()
                        w = Czytaj(r, opis)
                    End Using
                Else
                    w = New Wynik With {.LiczbaWierszy = cmd.ExecuteNonQuery()}
                    ' After any INSERT, @@IDENTITY becomes SQLite's rowid of the last row
                    ' inserted, even for a table without an identity column. SQL Server gives NULL
                    ' when the statement touched no table with an identity column.
                    If sql.TrimStart().StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) Then
                        cmd.CommandText = "SELECT last_insert_rowid()"
                        cmd.Parameters.Clear()
                        Stan.Identity = cmd.ExecuteScalar()
                    End If
                End If
                If BladFunkcji IsNot Nothing Then Throw BladFunkcji
                Return w
            End Using
        Catch ex As SqliteException
            If BladFunkcji IsNot Nothing Then Throw BladFunkcji
            Throw Silnik.BladSqlite(ex)
        Finally
            Silnik.Biezace = poprzednie
        End Try
    End Function

    ' Detaches the other databases attached for the statement.
    Private Sub Odlacz()
        For Each skrot In Dolaczone
            Using cmd = Baza.Polaczenie.CreateCommand()
                cmd.CommandText = "DETACH DATABASE " & skrot
                cmd.ExecuteNonQuery()
            End Using
        Next
        Dolaczone.Clear()
    End Sub

    ' A .NET value as SQLite takes it: dates as text, booleans as 0/1, decimals as doubles.
    Friend Shared Function DoSqlite(w As Object) As Object
        If w Is Nothing OrElse TypeOf w Is DBNull Then Return DBNull.Value
        If TypeOf w Is Boolean Then Return If(CBool(w), 1L, 0L)
        If TypeOf w Is DateTime Then
            Dim d = CDate(w)
            Return d.ToString(If(d.Millisecond <> 0, "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
        End If
        ' Decimal values go to SQLite as doubles, so amounts with more than about 15 significant
        ' digits lose precision. SQL Server keeps decimal values exact.
        If TypeOf w Is Decimal OrElse TypeOf w Is Single Then Return Convert.ToDouble(w)
        If TypeOf w Is Integer OrElse TypeOf w Is Short OrElse TypeOf w Is Byte OrElse TypeOf w Is SByte OrElse TypeOf w Is UShort OrElse TypeOf w Is UInteger Then Return Convert.ToInt64(w)
        If TypeOf w Is Guid OrElse TypeOf w Is Char OrElse TypeOf w Is TimeSpan Then Return w.ToString()
        Return w
    End Function

    ' The .NET type of a column from its declared SQL type; Nothing when it has none.
    Friend Shared Function TypZDeklaracji(deklaracja As String) As Type
        If String.IsNullOrEmpty(deklaracja) Then Return Nothing
        Dim d = deklaracja.ToLowerInvariant().Trim()
        If d.Contains("(") Then d = d.Substring(0, d.IndexOf("("c)).Trim()
        Select Case d
            Case "int", "integer", "smallint", "tinyint", "mediumint" : Return GetType(Integer)
            Case "bigint" : Return GetType(Long)
            Case "decimal", "numeric", "money", "smallmoney" : Return GetType(Decimal)
            Case "float", "real", "double" : Return GetType(Double)
            Case "bit", "boolean" : Return GetType(Boolean)
            Case "datetime", "date", "smalldatetime", "datetime2" : Return GetType(DateTime)
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml", "clob" : Return GetType(String)
            Case "varbinary", "binary", "image", "blob" : Return GetType(Byte())
        End Select
        Return Nothing
    End Function

    ' A result set: the columns typed by their declared types, or by their values.
    Private Function Czytaj(r As SqliteDataReader, opis As List(Of Tlumacz.OpisKolumny)) As Wynik
        Dim w As New Wynik With {.Kolumny = New List(Of Kolumna)}
        Dim n = r.FieldCount
        Dim typy(n - 1) As Type
        For i = 0 To n - 1
            Dim nazwa = r.GetName(i)
            Dim o = If(opis IsNot Nothing AndAlso opis.Count = n, opis(i), Nothing)
            ' An expression without an alias has no name in SQL Server.
            If o IsNot Nothing AndAlso o.BezNazwy Then nazwa = ""
            typy(i) = TypZDeklaracji(r.GetDataTypeName(i))
            If typy(i) Is Nothing AndAlso o IsNot Nothing AndAlso o.Data Then typy(i) = GetType(DateTime)
            w.Kolumny.Add(New Kolumna With {.Nazwa = nazwa})
        Next
        While r.Read()
            Dim wiersz(n - 1) As Object
            For i = 0 To n - 1
                Try
                    wiersz(i) = r.GetValue(i)
                Catch ex As Exception
                    wiersz(i) = DBNull.Value            ' e.g. a date column holding text that is no date
                End Try
                If wiersz(i) Is Nothing Then wiersz(i) = DBNull.Value
            Next
            w.Wiersze.Add(wiersz)
        End While
        For i = 0 To n - 1
            Dim typ = If(typy(i), TypZWartosci(w.Wiersze, i))
            w.Kolumny(i).Typ = typ
            For Each wiersz In w.Wiersze
                wiersz(i) = NaTyp(wiersz(i), typ)
            Next
        Next
        Return w
    End Function

    ' The type of a column without a declared type, from its values.
    Private Shared Function TypZWartosci(wiersze As List(Of Object()), i As Integer) As Type
        Dim calkowite = False, duze = False, rzeczywiste = False, teksty = False, bajty = False
        For Each w In wiersze
            Dim v = w(i)
            If TypeOf v Is DBNull Then Continue For
            If TypeOf v Is Long OrElse TypeOf v Is Integer Then
                calkowite = True
                Dim l = Convert.ToInt64(v)
                If l > Integer.MaxValue OrElse l < Integer.MinValue Then duze = True
            ElseIf TypeOf v Is Double OrElse TypeOf v Is Decimal Then
                rzeczywiste = True
            ElseIf TypeOf v Is Byte() Then
                bajty = True
            ElseIf TypeOf v Is DateTime Then
                teksty = True
            Else
                teksty = True
            End If
        Next
        If teksty Then Return GetType(String)
        If bajty Then Return GetType(Byte())
        ' A computed column with no declared type and fractional values is returned as Double. SQL
        ' Server would often return decimal for the same expression, for example for a sum of
        ' decimal columns.
        If rzeczywiste Then Return GetType(Double)
        If duze Then Return GetType(Long)
        If calkowite Then Return GetType(Integer)
        Return GetType(String)
    End Function

    ' A value turned into the column's type; what does not fit becomes NULL.
    Friend Shared Function NaTyp(v As Object, typ As Type) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If v.GetType() Is typ Then Return v
        Try
            If typ Is GetType(String) Then
                If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                If TypeOf v Is Byte() Then Return BitConverter.ToString(DirectCast(v, Byte())).Replace("-", "")
                Return Convert.ToString(v, CultureInfo.InvariantCulture)
            End If
            If typ Is GetType(DateTime) Then
                If TypeOf v Is String Then Return FunkcjaDatetime.Data(CStr(v), -1).Value
                Return DBNull.Value
            End If
            If typ Is GetType(Boolean) Then
                If TypeOf v Is String Then Return Double.Parse(CStr(v), CultureInfo.InvariantCulture) <> 0
                Return Convert.ToDouble(v) <> 0
            End If
            If typ Is GetType(Byte()) Then
                If TypeOf v Is String Then Return Text.Encoding.UTF8.GetBytes(CStr(v))
                Return DBNull.Value
            End If
            If TypeOf v Is String Then v = Double.Parse(CStr(v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
            If typ Is GetType(Integer) Then Return Convert.ToInt32(If(TypeOf v Is Double, Math.Round(CDbl(v)), v))
            If typ Is GetType(Long) Then Return Convert.ToInt64(If(TypeOf v Is Double, Math.Round(CDbl(v)), v))
            Return Convert.ChangeType(v, typ, CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

#End Region

#Region "What the translator asks"

    ' A variable becomes a parameter of the SQLite statement.
    Public Function Parametr(nazwa As String) As String
        Dim klucz = Zakres.Klucz(nazwa)
        Dim wartosc As Object = Nothing
        If klucz = "@identity" Then
            wartosc = Stan.Identity
        ElseIf Not Zakres.Zmienne.TryGetValue(klucz, wartosc) Then
            ' Any @@ name that the batch has not set reads as NULL here, such as @@ROWCOUNT,
            ' @@ERROR or @@SPID. Only @@IDENTITY and what FETCH sets have values. SQL Server gives
            ' these names their current values.
            If klucz.StartsWith("@") Then
                wartosc = DBNull.Value
            Else
                Throw New SqlStandInException("Must declare the scalar variable """ & nazwa & """.", 137)
            End If
        End If
        Dim p = "@v_" & klucz.Replace("@", "_")
        Parametry(p) = wartosc
        If Zakres.Tekstowa(klucz) Then TekstoweParametry.Add(p)
        Return p
    End Function

    Public Function ParametrTekstowy(nazwa As String) As Boolean
        Return TekstoweParametry.Contains(nazwa)
    End Function

    Public Function JestTabelaZmienna(nazwa As String) As Boolean
        Return Zakres.Tabele.ContainsKey(Zakres.Klucz(nazwa))
    End Function

    ' A table variable as a subquery over VALUES, its cells as parameters.
    Public Function TabelaZmiennaSql(nazwa As String) As String
        Dim klucz = Zakres.Klucz(nazwa)
        Dim tab = Zakres.Tabele(klucz)
        Dim kolumny = tab.Kolumny.Select(Function(x, n) "column" & (n + 1) & " AS """ & x.Replace("""", """""") & """")
        If tab.Wiersze.Count = 0 Then
            Return "SELECT " & String.Join(", ", tab.Kolumny.Select(Function(x) "NULL AS """ & x.Replace("""", """""") & """")) & " WHERE 0"
        End If
        Dim wiersze As New List(Of String)
        For r = 0 To tab.Wiersze.Count - 1
            Dim komorki As New List(Of String)
            For c = 0 To tab.Kolumny.Count - 1
                Dim p = "@t_" & Text.RegularExpressions.Regex.Replace(klucz, "\W", "_") & "_" & r & "_" & c
                Parametry(p) = tab.Wiersze(r)(c)
                komorki.Add(p)
            Next
            wiersze.Add("(" & String.Join(", ", komorki) & ")")
        Next
        Return "SELECT " & String.Join(", ", kolumny) & " FROM (VALUES " & String.Join(", ", wiersze) & ")"
    End Function

    ' Whether a column name is of a text (or date) column in this database's tables.
    Public Function KolumnaTekstowa(nazwa As String) As Boolean
        CzytajKolumny()
        Return Baza.KolumnyTekstowe.Contains(nazwa)
    End Function

    Public Function KolumnaDaty(nazwa As String) As Boolean
        CzytajKolumny()
        Return Baza.KolumnyDaty.Contains(nazwa)
    End Function

    Private Sub CzytajKolumny()
        Dim b = Baza
        If b.KolumnyTekstowe IsNot Nothing Then Return
        Dim teksty As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim daty As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each s In {"dbo", "CDN"}
            Using cmd = b.Polaczenie.CreateCommand()
                cmd.CommandText = "SELECT p.name, p.type FROM " & s & ".sqlite_master AS m JOIN pragma_table_xinfo(m.name, '" & s & "') AS p WHERE m.type IN ('table', 'view')"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim typ = TypZDeklaracji(Convert.ToString(r.GetValue(1)))
                        If typ Is GetType(String) Then teksty.Add(Convert.ToString(r.GetValue(0)))
                        If typ Is GetType(DateTime) Then daty.Add(Convert.ToString(r.GetValue(0)))
                    End While
                End Using
            End Using
        Next
        b.KolumnyTekstowe = teksty
        b.KolumnyDaty = daty
    End Sub

    ' In which schema (dbo first, then CDN) a table of the current database is.
    Public Function SchematTabeli(nazwa As String) As String
        For Each s In {"dbo", "CDN"}
            Using cmd = Baza.Polaczenie.CreateCommand()
                cmd.CommandText = "SELECT count(*) FROM " & s & ".sqlite_master WHERE name = @n COLLATE NOCASE"
                cmd.Parameters.Add(New SqliteParameter("@n", nazwa))
                If Convert.ToInt64(cmd.ExecuteScalar()) > 0 Then Return s
            End Using
        Next
        Return "dbo"
    End Function

    ' The SQLite name of a schema of a database: the schema itself in the current database,
    ' otherwise that database's file attached for the statement.
    Public Function SchematBazy(innaBaza As String, schemat As String) As String
        Dim s = If(schemat.Equals("cdn", StringComparison.OrdinalIgnoreCase), "CDN", "dbo")
        If innaBaza.Equals(Sesja.Baza, StringComparison.OrdinalIgnoreCase) Then Return s
        If Not Silnik.BazaIstnieje(innaBaza) Then Throw New SqlStandInException("Database '" & innaBaza & "' does not exist. Make sure that the name is entered correctly.", 911)
        Silnik.Baza(innaBaza)
        Dim skrot = "x_" & Regex.Replace(innaBaza.ToLowerInvariant(), "\W", "_") & "_" & s.ToLowerInvariant()
        If Not Dolaczone.Contains(skrot) Then
            Using cmd = Baza.Polaczenie.CreateCommand()
                cmd.CommandText = "ATTACH DATABASE '" & Silnik.PlikSchematu(innaBaza, s).Replace("'", "''") & "' AS " & skrot
                cmd.ExecuteNonQuery()
            End Using
            Dolaczone.Add(skrot)
        End If
        Return skrot
    End Function

    Private Sub WczytajFunkcje()
        Dim b = Baza
        If b.FunkcjeWczytane Then Return
        b.Funkcje.Clear()
        Using cmd = b.Polaczenie.CreateCommand()
            cmd.CommandText = "SELECT tekst FROM main._silnik_funkcje"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim d = Tlumacz.ParsujFunkcje(Tlumacz.Tokenizuj(r.GetString(0)))
                    b.Funkcje(d.Nazwa) = d
                End While
            End Using
        End Using
        b.FunkcjeWczytane = True
    End Sub

    Public Function FunkcjaTabelaryczna(nazwa As String) As DefinicjaFunkcji
        WczytajFunkcje()
        Dim d As DefinicjaFunkcji = Nothing
        If Baza.Funkcje.TryGetValue(nazwa, d) AndAlso d.Typ = "IF" Then Return d
        Return Nothing
    End Function

    Public Function JestFunkcjaSkalarna(nazwa As String) As Boolean
        WczytajFunkcje()
        Dim d As DefinicjaFunkcji = Nothing
        Return Baza.Funkcje.TryGetValue(nazwa, d) AndAlso d.Typ = "FN"
    End Function

    ' A call of a scalar function of the project: its body runs with the arguments as variables.
    Friend Function WywolajFunkcje(nazwa As String, argumenty As Object()) As Object
        WczytajFunkcje()
        Dim d As DefinicjaFunkcji = Nothing
        If Not Baza.Funkcje.TryGetValue(nazwa, d) OrElse d.Typ <> "FN" Then Throw New SqlStandInException("Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & nazwa & """, or the name is ambiguous.", 4121)
        ' Too few and too many arguments both give error 313 here. SQL Server reports too many
        ' arguments with error 8144.
        If argumenty.Length <> d.Parametry.Count Then Throw New SqlStandInException("An insufficient number of arguments were supplied for the procedure or function dbo." & nazwa & ".", 313)
        Dim w As New Wykonanie(Silnik, Sesja, New Zakres, New List(Of Wynik))
        For n = 0 To argumenty.Length - 1
            w.Zakres.Ustaw(d.Parametry(n), argumenty(n), d.TypyParametrow(n))
        Next
        w.WykonajListe(d.Polecenia)
        Return w.Zakres.Zwrot
    End Function

#End Region

End Class

' silnik_fn('name', args...): a scalar function made by CREATE FUNCTION.
<SqliteFunction(Name:="silnik_fn", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class FunkcjaProjektu
    Inherits SqliteFunction

    Public Overrides Function Invoke(args() As Object) As Object
        Dim w = Silnik.Biezace
        If w Is Nothing Then Return DBNull.Value
        Try
            Dim wynik = w.WywolajFunkcje(Convert.ToString(args(0)), args.Skip(1).Select(Function(x) If(x, DBNull.Value)).ToArray())
            Return Wykonanie.DoSqlite(wynik)
        Catch ex As Exception
            ' An exception must not go back through SQLite: it is thrown when the statement ends.
            If w.BladFunkcji Is Nothing Then w.BladFunkcji = If(TypeOf ex Is SqliteException, Silnik.BladSqlite(ex), ex)
            Return DBNull.Value
        End Try
    End Function
End Class

' REVERSE(x), which SQLite does not have.
<SqliteFunction(Name:="reverse", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FunkcjaReverse
    Inherits SqliteFunction

    Public Overrides Function Invoke(args() As Object) As Object
        If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
        Dim znaki = Convert.ToString(args(0), CultureInfo.InvariantCulture).ToCharArray()
        Array.Reverse(znaki)
        Return New String(znaki)
    End Function
End Class

' silnik_datetime(x, style): CONVERT(datetime, x, style) as text 'yyyy-MM-dd HH:mm:ss'.
<SqliteFunction(Name:="silnik_datetime", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FunkcjaDatetime
    Inherits SqliteFunction

    Private Shared ReadOnly Wzory As String() = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss",
        "yyyy.MM.dd HH:mm:ss", "yyyy.MM.dd", "yyyyMMdd HH:mm:ss", "yyyyMMdd", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd",
        "dd.MM.yyyy HH:mm:ss", "dd.MM.yyyy", "HH:mm:ss"}

    ''' <summary>
    ''' The style is passed but not used. A text is matched against the fixed patterns and then
    ''' parsed with the invariant culture, so CONVERT(datetime, '03/04/2024', 103) gives 4 March
    ''' 2024 here, where SQL Server reads style 103 as day first and gives 3 April 2024.
    ''' </summary>
    Friend Shared Function Data(tekst As String, styl As Integer) As DateTime?
        Dim d As DateTime
        If DateTime.TryParseExact(tekst.Trim(), Wzory, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        If DateTime.TryParse(tekst.Trim(), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    Public Overrides Function Invoke(args() As Object) As Object
        Dim x = args(0)
        If x Is Nothing OrElse TypeOf x Is DBNull Then Return DBNull.Value
        If TypeOf x Is Long OrElse TypeOf x Is Double Then
            ' A number is a count of days from 1900-01-01.
            Return New DateTime(1900, 1, 1).AddDays(Convert.ToDouble(x)).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End If
        Dim d = Data(Convert.ToString(x, CultureInfo.InvariantCulture), Convert.ToInt32(If(args(1), -1)))
        If Not d.HasValue Then
            Dim w = Silnik.Biezace
            If w IsNot Nothing AndAlso w.BladFunkcji Is Nothing Then w.BladFunkcji = New SqlStandInException("Conversion failed when converting date and/or time from character string.", 241)
            Return DBNull.Value
        End If
        Return d.Value.ToString(If(d.Value.Millisecond <> 0, "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
    End Function
End Class
