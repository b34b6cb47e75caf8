' Part of the SQL Server stand-in for tests and tries here (stubs/SqlServer): the T-SQL -> SQLite
' translator. It cuts a batch into tokens and statements and rewrites, token by token, only the
' constructs that the suite's parts send; what it does not know goes to SQLite as written:
'   [name] -> "name", N'x' -> 'x', {fn UCASE(x)} -> upper(x), TOP n / TOP (n) -> LIMIT n,
'   SELECT alias = x -> x AS alias, ISNULL -> ifnull, GETDATE() -> local datetime,
'   CONVERT(type, x [, style]) and CAST(x AS type), CHARINDEX(a, b) -> instr(b, a),
'   SUBSTRING -> substr, LEN -> length(rtrim()), DATEADD, YEAR/MONTH/DAY, string + -> ||,
'   OBJECT_ID / sys.objects, INFORMATION_SCHEMA.COLUMNS, master..sysprocesses (empty),
'   db.schema.table, db..table and [server].db.schema.table, schema.table.* -> table.*,
'   T-SQL's late ON of nested joins, @variables -> parameters, table variables, the project's
'   functions (inline table-valued ones expanded, scalar ones through silnik_fn), and CREATE TABLE
'   and ALTER TABLE (IDENTITY, constraints, defaults, computed columns).
Imports System.Text
Imports System.Globalization

''' <summary>
''' Turns T-SQL meant for SQL Server into SQLite. PodzielNaPaczki splits a script at GO lines,
''' Tokenizuj cuts each batch into Token objects, and Parsuj builds a tree of Polecenie for IF,
''' WHILE and BEGIN ... END. TlumaczTokeny then rewrites each statement's tokens, recursing into
''' brackets, and runs the TOP, alias, join and plus passes over the result. The Wykonanie passed
''' through every step supplies variables as parameters, table variables, database schemas, column
''' types and the CREATE FUNCTION definitions. CREATE TABLE and ALTER TABLE take their own path and
''' come back as lists of SQLite statements.
''' </summary>
Public Enum RodzajTokenu
    Slowo       ' a word: keyword, plain name, @variable, @@x; also ready SQLite text put in by the translator
    Nazwa       ' a [bracketed] or "quoted" name (Tekst holds the name itself)
    Napis       ' a 'string' or N'string' (Tekst holds the value)
    Liczba
    Znak        ' operator or punctuation
End Enum

Public Class Token
    Public Rodzaj As RodzajTokenu
    Public Tekst As String
    Public Spacja As Boolean     ' there was white space before it

    Public Sub New(rodzaj As RodzajTokenu, tekst As String, Optional spacja As Boolean = True)
        Me.Rodzaj = rodzaj
        Me.Tekst = tekst
        Me.Spacja = spacja
    End Sub

    ' A word (not a quoted name) equal to one of the given words, in any case.
    Public Function Jest(ParamArray slowa() As String) As Boolean
        If Rodzaj <> RodzajTokenu.Slowo Then Return False
        For Each s In slowa
            If String.Equals(Tekst, s, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function JestZnak(z As String) As Boolean
        Return Rodzaj = RodzajTokenu.Znak AndAlso Tekst = z
    End Function

    ' A name of something: a word that is not a variable, or a quoted name.
    Public Function JestNazwa() As Boolean
        Return Rodzaj = RodzajTokenu.Nazwa OrElse (Rodzaj = RodzajTokenu.Slowo AndAlso Not Tekst.StartsWith("@"))
    End Function

    Public Function JestZmienna() As Boolean
        Return Rodzaj = RodzajTokenu.Slowo AndAlso Tekst.StartsWith("@")
    End Function

    ' The text of the token as SQLite reads it.
    Public Function Sql() As String
        Select Case Rodzaj
            Case RodzajTokenu.Nazwa
                Return """" & Tekst.Replace("""", """""") & """"
            Case RodzajTokenu.Napis
                Return "'" & Tekst.Replace("'", "''") & "'"
            Case Else
                Return Tekst
        End Select
    End Function
End Class

' One statement of a batch: a simple statement, a BEGIN ... END block, an IF or a WHILE.
Public Class Polecenie
    Public Rodzaj As String = "proste"              ' proste, blok, if, while
    Public Tokeny As New List(Of Token)             ' proste: the statement; if, while: the condition
    Public Dzieci As New List(Of Polecenie)         ' blok: its statements; if: then [, else]; while: body
End Class

' A function made by CREATE FUNCTION: inline table-valued (IF) or scalar (FN).
Public Class DefinicjaFunkcji
    Public Nazwa As String
    Public Typ As String
    Public Parametry As New List(Of String)         ' names without @, lower case
    Public TypyParametrow As New List(Of String)
    Public Cialo As New List(Of Token)              ' IF: the SELECT; FN: the body
    Public Polecenia As List(Of Polecenie)          ' FN: the body parsed
End Class

Public Module Tlumacz

    ' Words that start a statement when they stand outside brackets.
    Private ReadOnly Poczatki As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "CREATE", "ALTER", "DROP", "USE", "IF",
        "BEGIN", "END", "ELSE", "WHILE", "OPEN", "CLOSE", "FETCH", "DEALLOCATE", "RETURN", "BREAK",
        "CONTINUE", "EXEC", "EXECUTE", "PRINT", "BACKUP", "RESTORE", "TRUNCATE"}

    ' Keywords: never a name of a column or table, never a function when followed by "(".
    Private ReadOnly Zastrzezone As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "IN", "EXISTS", "VALUES", "AS", "ON", "JOIN",
        "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "WHEN", "THEN", "ELSE", "CASE", "END",
        "HAVING", "GROUP", "ORDER", "BY", "INTO", "UNION", "ALL", "EXCEPT", "INTERSECT", "SET", "IS",
        "LIKE", "BETWEEN", "DISTINCT", "TOP", "RETURN", "IF", "WHILE", "TABLE", "OVER", "WITH", "EXEC",
        "EXECUTE", "LIMIT", "DESC", "ASC", "INSERT", "UPDATE", "DELETE", "ESCAPE", "COLLATE", "USING",
        "PERCENT", "BEGIN", "DECLARE", "CURSOR", "FOR", "OPEN", "FETCH", "CLOSE", "DEALLOCATE", "BREAK",
        "CREATE", "ALTER", "DROP", "ADD", "COLUMN", "CONSTRAINT", "DEFAULT", "PRIMARY", "KEY", "NULL"}

    ' SQLite functions whose result is text: a "+" next to them joins strings.
    Private ReadOnly FunkcjeTekstowe As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "substr", "replace", "rtrim", "ltrim", "trim", "upper", "lower", "char", "strftime", "date",
        "datetime", "silnik_datetime", "silnik_fn", "reverse", "printf", "group_concat", "quote", "hex"}

    Private ReadOnly TypyTekstowe As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml"}

#Region "Tokens"

    Public Function Slowo(tekst As String, Optional spacja As Boolean = True) As Token
        Return New Token(RodzajTokenu.Slowo, tekst, spacja)
    End Function

    Public Function Znak(tekst As String, Optional spacja As Boolean = True) As Token
        Return New Token(RodzajTokenu.Znak, tekst, spacja)
    End Function

    Public Function Napis(tekst As String) As Token
        Return New Token(RodzajTokenu.Napis, tekst, True)
    End Function

    ' Cuts T-SQL text into tokens; comments and white space are dropped.
    Public Function Tokenizuj(sql As String) As List(Of Token)
        Dim wynik As New List(Of Token)
        Dim i As Integer = 0
        Dim spacja As Boolean = False
        While i < sql.Length
            Dim c As Char = sql(i)
            If Char.IsWhiteSpace(c) Then
                spacja = True : i += 1 : Continue While
            End If
            If c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                While i < sql.Length AndAlso sql(i) <> vbLf(0) : i += 1 : End While
                spacja = True : Continue While
            End If
            If c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                Dim k = sql.IndexOf("*/", i + 2)
                i = If(k < 0, sql.Length, k + 2)
                spacja = True : Continue While
            End If
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder
                i += 1
                While i < sql.Length
                    If sql(i) = "'"c Then
                        If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                            sb.Append("'"c) : i += 2 : Continue While
                        End If
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                If i >= sql.Length Then Throw New SqlStandInException("Unclosed quotation mark after the character string '" & sb.ToString() & "'.", 105)
                i += 1
                wynik.Add(New Token(RodzajTokenu.Napis, sb.ToString(), spacja))
                spacja = False : Continue While
            End If
            If c = "["c OrElse c = """"c Then
                Dim zamkniecie As Char = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder
                i += 1
                While i < sql.Length
                    If sql(i) = zamkniecie Then
                        If i + 1 < sql.Length AndAlso sql(i + 1) = zamkniecie Then
                            sb.Append(zamkniecie) : i += 2 : Continue While
                        End If
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                wynik.Add(New Token(RodzajTokenu.Nazwa, sb.ToString(), spacja))
                spacja = False : Continue While
            End If
            ' A hex literal such as 0x1F is not read as one token here: the 0 becomes a number and
            ' x1F a word. SQL Server reads it as a binary constant.
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < sql.Length AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim p = i
                While i < sql.Length AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < sql.Length AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < sql.Length AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < sql.Length AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                wynik.Add(New Token(RodzajTokenu.Liczba, sql.Substring(p, i - p), spacja))
                spacja = False : Continue While
            End If
            If Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim p = i
                i += 1
                While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c)
                    i += 1
                End While
                wynik.Add(New Token(RodzajTokenu.Slowo, sql.Substring(p, i - p), spacja))
                spacja = False : Continue While
            End If
            If i + 1 < sql.Length Then
                Dim dwa = sql.Substring(i, 2)
                If dwa = "<=" OrElse dwa = ">=" OrElse dwa = "<>" OrElse dwa = "!=" OrElse dwa = "||" OrElse dwa = "!<" OrElse dwa = "!>" Then
                    wynik.Add(New Token(RodzajTokenu.Znak, dwa, spacja))
                    i += 2 : spacja = False : Continue While
                End If
            End If
            wynik.Add(New Token(RodzajTokenu.Znak, c.ToString(), spacja))
            i += 1 : spacja = False
        End While
        Return wynik
    End Function

    ' Puts tokens back together as SQLite text.
    Public Function Tekst(tokeny As IEnumerable(Of Token)) As String
        Dim sb As New StringBuilder
        Dim poprzedni As Token = Nothing
        For Each t In tokeny
            If poprzedni IsNot Nothing Then
                Dim slowny = Function(x As Token) x.Rodzaj <> RodzajTokenu.Znak
                If t.Spacja OrElse (slowny(poprzedni) AndAlso slowny(t)) Then sb.Append(" "c)
            End If
            sb.Append(t.Sql())
            poprzedni = t
        Next
        Return sb.ToString()
    End Function

    ' Index of the ")" that closes the "(" at index i.
    Public Function Zamkniecie(lista As List(Of Token), i As Integer) As Integer
        Dim glebokosc = 0
        For j = i To lista.Count - 1
            If lista(j).JestZnak("(") Then glebokosc += 1
            If lista(j).JestZnak(")") Then
                glebokosc -= 1
                If glebokosc = 0 Then Return j
            End If
        Next
        Throw New SqlStandInException("Incorrect syntax near '" & lista(i).Tekst & "'.", 102)
    End Function

    ' Splits tokens at commas that stand outside brackets.
    Public Function PodzielPrzecinkami(lista As List(Of Token)) As List(Of List(Of Token))
        Dim wynik As New List(Of List(Of Token))
        Dim biezacy As New List(Of Token)
        Dim glebokosc = 0
        For Each t In lista
            If t.JestZnak("(") Then glebokosc += 1
            If t.JestZnak(")") Then glebokosc -= 1
            If glebokosc = 0 AndAlso t.JestZnak(",") Then
                wynik.Add(biezacy) : biezacy = New List(Of Token)
            Else
                biezacy.Add(t)
            End If
        Next
        If biezacy.Count > 0 OrElse wynik.Count > 0 Then wynik.Add(biezacy)
        Return wynik
    End Function

    ' Index of the first word from the list standing outside brackets, from index "od"; -1 if none.
    Public Function Znajdz(lista As List(Of Token), od As Integer, ParamArray slowa() As String) As Integer
        Dim glebokosc = 0
        For j = od To lista.Count - 1
            If lista(j).JestZnak("(") Then glebokosc += 1
            If lista(j).JestZnak(")") Then glebokosc -= 1
            If glebokosc = 0 AndAlso lista(j).Jest(slowa) Then Return j
        Next
        Return -1
    End Function

    ' Splits a batch at lines holding only GO.
    Public Function PodzielNaPaczki(sql As String) As List(Of String)
        Dim wynik As New List(Of String)
        Dim sb As New StringBuilder
        For Each linia In sql.Replace(vbCrLf, vbLf).Split(vbLf(0))
            If linia.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                wynik.Add(sb.ToString()) : sb.Clear()
            Else
                sb.Append(linia).Append(vbLf)
            End If
        Next
        wynik.Add(sb.ToString())
        Return wynik
    End Function

#End Region

#Region "Statements"

    ' Cuts the tokens of a batch into statements (with IF, WHILE and BEGIN ... END kept as a tree).
    Public Function Parsuj(tokeny As List(Of Token)) As List(Of Polecenie)
        Dim p As New Parser With {.T = tokeny}
        Dim wynik = p.ParsujListe(False)
        If p.P < tokeny.Count Then Throw New SqlStandInException("Incorrect syntax near '" & tokeny(p.P).Tekst & "'.", 102)
        Return wynik
    End Function

    Private Class Parser
        Public T As List(Of Token)
        Public P As Integer

        Private Function Koniec() As Boolean
            Return P >= T.Count
        End Function

        Public Function ParsujListe(doEnd As Boolean) As List(Of Polecenie)
            Dim lista As New List(Of Polecenie)
            While True
                While Not Koniec() AndAlso T(P).JestZnak(";") : P += 1 : End While
                If Koniec() Then Exit While
                If T(P).Jest("END") Then
                    If doEnd Then Exit While
                    Throw New SqlStandInException("Incorrect syntax near the keyword 'END'.", 156)
                End If
                If T(P).Jest("ELSE") Then Throw New SqlStandInException("Incorrect syntax near the keyword 'ELSE'.", 156)
                lista.Add(ParsujJedno())
            End While
            Return lista
        End Function

        Public Function ParsujJedno() As Polecenie
            While Not Koniec() AndAlso T(P).JestZnak(";") : P += 1 : End While
            If Koniec() Then Throw New SqlStandInException("Incorrect syntax near the end of the batch.", 102)
            Dim t0 = T(P)
            If t0.Jest("IF") OrElse t0.Jest("WHILE") Then
                Dim pol As New Polecenie With {.Rodzaj = t0.Tekst.ToLowerInvariant()}
                P += 1
                pol.Tokeny = Zbierz(True)
                pol.Dzieci.Add(ParsujJedno())
                If pol.Rodzaj = "if" Then
                    Dim zapamietaj = P
                    While Not Koniec() AndAlso T(P).JestZnak(";") : P += 1 : End While
                    If Not Koniec() AndAlso T(P).Jest("ELSE") Then
                        P += 1
                        pol.Dzieci.Add(ParsujJedno())
                    Else
                        P = zapamietaj
                    End If
                End If
                Return pol
            End If
            If t0.Jest("BEGIN") AndAlso Not (P + 1 < T.Count AndAlso T(P + 1).Jest("TRAN", "TRANSACTION", "TRY", "CATCH")) Then
                P += 1
                Dim pol As New Polecenie With {.Rodzaj = "blok"}
                pol.Dzieci = ParsujListe(True)
                If Koniec() Then Throw New SqlStandInException("Incorrect syntax near the end of the batch: BEGIN without END.", 102)
                P += 1
                Return pol
            End If
            ' Nothing checks that this is the first statement of its batch. SQL Server rejects
            ' CREATE or ALTER of a view, procedure, function or trigger after other statements in
            ' the same batch. Here the earlier statements run and this one takes the rest of the
            ' batch.
            If (t0.Jest("CREATE") OrElse t0.Jest("ALTER")) AndAlso P + 1 < T.Count AndAlso T(P + 1).Jest("FUNCTION", "VIEW", "PROCEDURE", "PROC", "TRIGGER") Then
                ' These must be the only statement of their batch: they take the rest of it.
                Dim pol As New Polecenie
                pol.Tokeny = T.GetRange(P, T.Count - P)
                P = T.Count
                Return pol
            End If
            Return New Polecenie With {.Tokeny = Zbierz(False)}
        End Function

        ' Takes the tokens of one simple statement (or of a condition) up to where the next
        ' statement starts.
        Private Function Zbierz(warunek As Boolean) As List(Of Token)
            Dim lista As New List(Of Token)
            Dim pierwsze = If(warunek, "IF", T(P).Tekst.ToUpperInvariant())
            If Not warunek Then lista.Add(T(P)) : P += 1
            Dim glebokosc = 0, przypadki = 0
            Dim bylValues = False, bylSelect = (pierwsze = "SELECT"), bylSet = False
            While Not Koniec()
                Dim tk = T(P)
                If glebokosc = 0 AndAlso tk.JestZnak(";") Then
                    If Not warunek Then P += 1
                    Exit While
                End If
                If tk.JestZnak("(") Then glebokosc += 1
                If tk.JestZnak(")") Then glebokosc -= 1
                If glebokosc = 0 AndAlso tk.Rodzaj = RodzajTokenu.Slowo Then
                    Dim u = tk.Tekst.ToUpperInvariant()
                    If u = "CASE" Then
                        przypadki += 1
                    ElseIf u = "END" AndAlso przypadki > 0 Then
                        przypadki -= 1
                    ElseIf przypadki = 0 AndAlso Poczatki.Contains(u) AndAlso (lista.Count = 0 OrElse Not Kontynuacja(u, pierwsze, lista(lista.Count - 1), bylValues, bylSelect, bylSet, warunek)) Then
                        If Not (warunek AndAlso lista.Count = 0 AndAlso u = "SELECT") Then Exit While
                    End If
                    If u = "VALUES" Then bylValues = True
                    If u = "SELECT" Then bylSelect = True
                    If u = "SET" Then bylSet = True
                End If
                lista.Add(tk)
                P += 1
            End While
            If lista.Count = 0 Then Throw New SqlStandInException("Incorrect syntax near '" & If(Koniec(), "the end", T(P).Tekst) & "'.", 102)
            Return lista
        End Function

        Private Shared Function Kontynuacja(u As String, pierwsze As String, poprzedni As Token, bylValues As Boolean, bylSelect As Boolean, bylSet As Boolean, warunek As Boolean) As Boolean
            If warunek Then Return False
            Select Case u
                Case "SELECT"
                    If poprzedni.Jest("UNION", "ALL", "EXCEPT", "INTERSECT", "AS", "FOR") Then Return True
                    If pierwsze = "INSERT" AndAlso Not bylValues AndAlso Not bylSelect Then Return True
                    If pierwsze = "WITH" AndAlso Not bylSelect Then Return True
                Case "SET"
                    If pierwsze = "UPDATE" AndAlso Not bylSet Then Return True
                    If pierwsze = "ALTER" Then Return True
                Case "DROP"
                    If pierwsze = "ALTER" Then Return True
                Case "EXEC", "EXECUTE"
                    If pierwsze = "INSERT" AndAlso Not bylValues AndAlso Not bylSelect Then Return True
            End Select
            Return False
        End Function
    End Class

    ' Reads CREATE FUNCTION [schema].[name] (@p type, ...) RETURNS ... AS ...
    Public Function ParsujFunkcje(tokeny As List(Of Token)) As DefinicjaFunkcji
        Dim d As New DefinicjaFunkcji
        Dim i = 2
        While i < tokeny.Count AndAlso Not tokeny(i).JestZnak("(")
            If tokeny(i).JestNazwa() Then d.Nazwa = tokeny(i).Tekst
            i += 1
        End While
        If i >= tokeny.Count Then Throw New SqlStandInException("Incorrect syntax near '" & d.Nazwa & "'.", 102)
        Dim z = Zamkniecie(tokeny, i)
        For Each par In PodzielPrzecinkami(tokeny.GetRange(i + 1, z - i - 1))
            If par.Count = 0 Then Continue For
            d.Parametry.Add(par(0).Tekst.TrimStart("@"c).ToLowerInvariant())
            Dim typ = ""
            For Each t In par.Skip(1)
                If t.JestNazwa() AndAlso Not t.Jest("AS") Then typ = t.Tekst : Exit For
            Next
            d.TypyParametrow.Add(typ.ToLowerInvariant())
        Next
        i = z + 1
        If i >= tokeny.Count OrElse Not tokeny(i).Jest("RETURNS") Then Throw New SqlStandInException("Incorrect syntax: RETURNS expected.", 102)
        Dim tabelaryczna = i + 1 < tokeny.Count AndAlso tokeny(i + 1).Jest("TABLE")
        Dim jak = Znajdz(tokeny, i, "AS")
        If jak < 0 Then Throw New SqlStandInException("Incorrect syntax: AS expected.", 102)
        Dim cialo = tokeny.GetRange(jak + 1, tokeny.Count - jak - 1)
        If tabelaryczna Then
            d.Typ = "IF"
            If cialo.Count > 0 AndAlso cialo(0).Jest("RETURN") Then cialo.RemoveAt(0)
            If cialo.Count > 1 AndAlso cialo(0).JestZnak("(") AndAlso Zamkniecie(cialo, 0) = cialo.Count - 1 Then
                cialo = cialo.GetRange(1, cialo.Count - 2)
            End If
            d.Cialo = cialo
        Else
            d.Typ = "FN"
            d.Cialo = cialo
            d.Polecenia = Parsuj(cialo)
        End If
        Return d
    End Function

#End Region

#Region "Expressions and queries"

    ' Translates the tokens of a query or of an expression (a SELECT, INSERT, UPDATE, DELETE or
    ' a part of one) into SQLite tokens.
    Public Function TlumaczTokeny(we As List(Of Token), k As Wykonanie) As List(Of Token)
        Dim wy As New List(Of Token)
        Dim i = 0
        While i < we.Count
            Dim t = we(i)
            ' {fn UCASE(x)}: ODBC escape, the braces and "fn" go.
            If t.JestZnak("{") Then
                i += 1
                If i < we.Count AndAlso we(i).Jest("fn") Then i += 1
                Continue While
            End If
            If t.JestZnak("}") Then i += 1 : Continue While
            If t.JestZnak("(") Then
                Dim z = Zamkniecie(we, i)
                wy.Add(t)
                wy.AddRange(TlumaczTokeny(we.GetRange(i + 1, z - i - 1), k))
                wy.Add(we(z))
                i = z + 1
                Continue While
            End If
            If t.JestZmienna() Then
                If k.JestTabelaZmienna(t.Tekst) Then
                    wy.Add(Slowo("(" & k.TabelaZmiennaSql(t.Tekst) & ")", t.Spacja))
                    If Not MaAlias(we, i + 1) Then wy.Add(Slowo("AS")) : wy.Add(New Token(RodzajTokenu.Nazwa, t.Tekst.TrimStart("@"c)))
                Else
                    wy.Add(Slowo(k.Parametr(t.Tekst), t.Spacja))
                End If
                i += 1
                Continue While
            End If
            If t.JestNazwa() AndAlso Not (t.Rodzaj = RodzajTokenu.Slowo AndAlso Zastrzezone.Contains(t.Tekst)) Then
                ' A dotted name: server.db.schema.table, db..table, schema.table, table.column ...
                Dim czesci As New List(Of Token) From {t}
                Dim j = i + 1
                While j + 1 < we.Count AndAlso we(j).JestZnak(".")
                    If we(j + 1).JestNazwa() Then
                        czesci.Add(we(j + 1)) : j += 2
                    ElseIf we(j + 1).JestZnak(".") Then
                        czesci.Add(Nothing) : j += 1
                    Else
                        Exit While
                    End If
                End While
                If j < we.Count AndAlso we(j).JestZnak("(") Then
                    Dim z = Zamkniecie(we, j)
                    Dim argumenty = PodzielPrzecinkami(we.GetRange(j + 1, z - j - 1))
                    wy.AddRange(Funkcja(czesci, argumenty, we, z + 1, k, t.Spacja))
                    i = z + 1
                Else
                    wy.AddRange(NazwaObiektu(czesci, we, j, k, t.Spacja))
                    i = j
                End If
                Continue While
            End If
            wy.Add(t)
            i += 1
        End While
        wy = PrzetworzTop(wy)
        wy = PrzetworzAliasy(wy)
        wy = PrzetworzZlaczenia(wy)
        wy = PrzetworzPlusy(wy, k)
        Return wy
    End Function

    Public Function TlumaczNaTekst(we As List(Of Token), k As Wykonanie) As String
        Return Tekst(TlumaczTokeny(we, k))
    End Function

    ' True when the tokens from index i give a table an alias of its own.
    Private Function MaAlias(we As List(Of Token), i As Integer) As Boolean
        If i >= we.Count Then Return False
        If we(i).Jest("AS") Then Return True
        If we(i).Rodzaj = RodzajTokenu.Nazwa Then Return True
        Return we(i).Rodzaj = RodzajTokenu.Slowo AndAlso Not we(i).JestZmienna() AndAlso Not Zastrzezone.Contains(we(i).Tekst)
    End Function

    Private Function Male(t As Token) As String
        If t Is Nothing Then Return ""
        Return t.Tekst.ToLowerInvariant()
    End Function

    ' A dotted name that is not called: sys.objects, INFORMATION_SCHEMA.COLUMNS, sysprocesses,
    ' names in another database, schema.table.* ...
    Private Function NazwaObiektu(czesci As List(Of Token), we As List(Of Token), j As Integer, k As Wykonanie, spacja As Boolean) As List(Of Token)
        Dim wy As New List(Of Token)
        If czesci.Count = 4 Then czesci = czesci.GetRange(1, 3)        ' [server].db.schema.table: no servers here
        Dim ostatnia = Male(czesci(czesci.Count - 1))
        Dim podzapytanie As String = Nothing
        If ostatnia = "objects" AndAlso czesci.Count >= 2 AndAlso Male(czesci(czesci.Count - 2)) = "sys" Then
            podzapytanie = SysObjectsSql()
        ElseIf ostatnia = "columns" AndAlso czesci.Count >= 2 AndAlso Male(czesci(czesci.Count - 2)) = "information_schema" Then
            podzapytanie = KolumnySql(k)
        ElseIf ostatnia = "sysprocesses" Then
            ' This is always empty, while SQL Server's sysprocesses lists the current sessions.
            podzapytanie = "SELECT 0 AS spid, 0 AS kpid, 0 AS blocked, 0 AS dbid, 0 AS uid, '' AS login_time, '' AS last_batch, '' AS status, '' AS hostname, '' AS program_name, '' AS cmd, '' AS loginame WHERE 0"
        End If
        If podzapytanie IsNot Nothing Then
            wy.Add(Slowo("(" & podzapytanie & ")", spacja))
            If Not MaAlias(we, j) Then wy.Add(Slowo("AS")) : wy.Add(New Token(RodzajTokenu.Nazwa, czesci(czesci.Count - 1).Tekst))
            Return wy
        End If
        If czesci.Count = 3 AndAlso (czesci(1) Is Nothing OrElse Male(czesci(1)) = "cdn" OrElse Male(czesci(1)) = "dbo") Then
            ' db.schema.table or db..table
            Dim schemat = If(czesci(1) Is Nothing, "dbo", czesci(1).Tekst)
            Dim skrot = k.SchematBazy(czesci(0).Tekst, schemat)
            wy.Add(Slowo(skrot, spacja)) : wy.Add(Znak(".", False))
            Dim t = czesci(2) : wy.Add(New Token(t.Rodzaj, t.Tekst, False))
            Return wy
        End If
        If czesci.Count = 2 AndAlso (Male(czesci(0)) = "cdn" OrElse Male(czesci(0)) = "dbo") AndAlso j + 1 < we.Count AndAlso we(j).JestZnak(".") AndAlso we(j + 1).JestZnak("*") Then
            ' CDN.TraNag.*: SQLite knows only table.*
            Dim t = czesci(1) : wy.Add(New Token(t.Rodzaj, t.Tekst, spacja))
            Return wy
        End If
        For n = 0 To czesci.Count - 1
            If n > 0 Then wy.Add(Znak(".", False))
            Dim t = czesci(n)
            If t IsNot Nothing Then
                Dim nowy = New Token(t.Rodzaj, t.Tekst, If(n = 0, spacja, False))
                If n = 0 AndAlso czesci.Count > 1 AndAlso t.Rodzaj = RodzajTokenu.Nazwa AndAlso (Male(t) = "cdn" OrElse Male(t) = "dbo") Then nowy.Rodzaj = RodzajTokenu.Slowo
                wy.Add(nowy)
            End If
        Next
        Return wy
    End Function

    ' sys.objects of the current database: its tables and views (U, V) and the functions (IF, FN).
    Private Function SysObjectsSql() As String
        ' Only tables, views and the project's functions are listed, with a text object_id such as
        ' 'dbo.x'. SQL Server's sys.objects also holds procedures, triggers and constraints, and
        ' its object_id is an integer.
        Dim sb As New StringBuilder
        For Each s In {"dbo", "CDN"}
            sb.Append("SELECT '" & s.ToLowerInvariant() & ".' || lower(name) AS object_id, name COLLATE NOCASE AS name, CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS type, '" & s & "' AS schema_name FROM " & s & ".sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%' UNION ALL ")
        Next
        sb.Append("SELECT 'dbo.' || lower(nazwa), nazwa COLLATE NOCASE, typ, 'dbo' FROM main._silnik_funkcje")
        Return sb.ToString()
    End Function

    ' INFORMATION_SCHEMA.COLUMNS of the current database, from PRAGMA table_xinfo.
    Private Function KolumnySql(k As Wykonanie) As String
        ' Only eight of the view's columns are built here. SQL Server's INFORMATION_SCHEMA.COLUMNS
        ' also has CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, COLLATION_NAME and others, so a
        ' query naming them fails here.
        Dim sb As New StringBuilder
        Dim baza = k.NazwaBazy.Replace("'", "''")
        For Each s In {"dbo", "CDN"}
            If sb.Length > 0 Then sb.Append(" UNION ALL ")
            sb.Append("SELECT '" & baza & "' COLLATE NOCASE AS TABLE_CATALOG, '" & s & "' COLLATE NOCASE AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, " &
                      "p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, " &
                      "CASE WHEN p.""notnull"" = 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, " &
                      "lower(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END) AS DATA_TYPE " &
                      "FROM " & s & ".sqlite_master AS m JOIN pragma_table_xinfo(m.name, '" & s & "') AS p " &
                      "WHERE m.type IN ('table', 'view') AND m.name NOT LIKE 'sqlite%' AND p.hidden <> 1")
        Next
        Return sb.ToString()
    End Function

    Private Function Polacz(argumenty As List(Of List(Of Token))) As List(Of Token)
        Dim wy As New List(Of Token)
        For n = 0 To argumenty.Count - 1
            If n > 0 Then wy.Add(Znak(",", False))
            wy.AddRange(argumenty(n))
        Next
        Return wy
    End Function

    Private Function Wywolanie(nazwa As String, argumenty As List(Of List(Of Token)), spacja As Boolean) As List(Of Token)
        Dim wy As New List(Of Token) From {Slowo(nazwa, spacja), Znak("(", False)}
        wy.AddRange(Polacz(argumenty))
        wy.Add(Znak(")", False))
        Return wy
    End Function

    ' A name followed by "(": a T-SQL function, a function of the project or a table with a
    ' column list (INSERT INTO t (a, b)).
    Private Function Funkcja(czesci As List(Of Token), surowe As List(Of List(Of Token)), we As List(Of Token), dalej As Integer, k As Wykonanie, spacja As Boolean) As List(Of Token)
        Dim nazwa = czesci(czesci.Count - 1).Tekst
        Dim male = nazwa.ToLowerInvariant()
        ' Functions made by CREATE FUNCTION.
        Dim tabelaryczna = k.FunkcjaTabelaryczna(nazwa)
        If tabelaryczna IsNot Nothing Then Return RozwinFunkcje(tabelaryczna, surowe, we, dalej, k, spacja)
        If czesci.Count >= 2 AndAlso k.JestFunkcjaSkalarna(nazwa) Then
            Dim args As New List(Of List(Of Token)) From {New List(Of Token) From {Napis(nazwa)}}
            For Each a In surowe : args.Add(TlumaczTokeny(a, k)) : Next
            Return Wywolanie("silnik_fn", args, spacja)
        End If
        If czesci.Count = 1 Then
            Select Case male
                Case "getdate"
                    ' SQLite's datetime() gives whole seconds, so GETDATE() here has no
                    ' milliseconds. SQL Server's datetime keeps them, as in '... 10:00:00.123'.
                    Return Kawalek("datetime('now', 'localtime')", spacja)
                Case "scope_identity"
                    ' SCOPE_IDENTITY() reads the same value as @@IDENTITY here. SQL Server keeps
                    ' an identity made by a trigger apart from the statement's own; this code does
                    ' not.
                    Return New List(Of Token) From {Slowo(k.Parametr("@@IDENTITY"), spacja)}
                Case "cast"
                    Return Rzutowanie(surowe, k, spacja)
                Case "convert"
                    Return Konwersja(surowe, k, spacja)
                Case "object_id"
                    ' The result is always text such as 'dbo.x', never SQL Server's integer. It is
                    ' not NULL when the object does not exist, only when the argument itself is
                    ' NULL. A second argument giving the object type is ignored.
                    Return New List(Of Token) From {IdObiektu(surowe, k, spacja)}
                Case "dateadd"
                    Return DodajDate(surowe, k, spacja)
                Case "year", "month", "day"
                    Dim wzor = If(male = "year", "%Y", If(male = "month", "%m", "%d"))
                    Dim wy = Kawalek("CAST(strftime('" & wzor & "', ", spacja)
                    wy.AddRange(TlumaczTokeny(surowe(0), k))
                    wy.AddRange(Kawalek(") AS INTEGER)", False))
                    Return wy
            End Select
            Dim args As New List(Of List(Of Token))
            For Each a In surowe : args.Add(TlumaczTokeny(a, k)) : Next
            Select Case male
                Case "isnull" : Return Wywolanie("ifnull", args, spacja)
                ' SQLite's substr counts a negative start from the end of the string, so
                ' SUBSTRING('abc', -1, 3) gives 'c' here but 'a' in SQL Server.
                Case "substring" : Return Wywolanie("substr", args, spacja)
                Case "ucase" : Return Wywolanie("upper", args, spacja)
                Case "lcase" : Return Wywolanie("lower", args, spacja)
                ' DB_ID gives the lower-cased name, not SQL Server's integer id. DB_ID() with no
                ' argument, which SQL Server answers with the current database's id, becomes
                ' lower() with no argument, which SQLite rejects.
                Case "db_id" : Return Wywolanie("lower", args, spacja)
                Case "charindex"
                    If args.Count = 2 Then Return Wywolanie("instr", New List(Of List(Of Token)) From {args(1), args(0)}, spacja)
                Case "len"
                    Return Wywolanie("length", New List(Of List(Of Token)) From {Wywolanie("rtrim", args, False)}, spacja)
            End Select
            Dim wy1 As New List(Of Token) From {New Token(czesci(0).Rodzaj, nazwa, spacja), Znak("(", False)}
            wy1.AddRange(Polacz(args))
            wy1.Add(Znak(")", False))
            Return wy1
        End If
        ' A dotted name with a column list: INSERT INTO dbo.t (a, b).
        Dim wy2 = NazwaObiektu(czesci, we, dalej, k, spacja)
        wy2.Add(Znak("(", True))
        Dim args2 As New List(Of List(Of Token))
        For Each a In surowe : args2.Add(TlumaczTokeny(a, k)) : Next
        wy2.AddRange(Polacz(args2))
        wy2.Add(Znak(")", False))
        Return wy2
    End Function

    ' An inline table-valued function in FROM: its SELECT with the arguments in place of the
    ' parameters, as a subquery.
    Private Function RozwinFunkcje(d As DefinicjaFunkcji, surowe As List(Of List(Of Token)), we As List(Of Token), dalej As Integer, k As Wykonanie, spacja As Boolean) As List(Of Token)
        If surowe.Count = 1 AndAlso surowe(0).Count = 0 Then surowe = New List(Of List(Of Token))
        If surowe.Count <> d.Parametry.Count Then
            Throw New SqlStandInException("An insufficient number of arguments were supplied for the procedure or function " & d.Nazwa & ".", 313)
        End If
        Dim cialo As New List(Of Token)
        For Each t In d.Cialo
            Dim n = If(t.JestZmienna(), d.Parametry.IndexOf(t.Tekst.TrimStart("@"c).ToLowerInvariant()), -1)
            If n >= 0 Then
                cialo.Add(Znak("(", t.Spacja))
                cialo.AddRange(surowe(n))
                cialo.Add(Znak(")", False))
            Else
                cialo.Add(t)
            End If
        Next
        Dim wy As New List(Of Token) From {Znak("(", spacja)}
        wy.AddRange(TlumaczTokeny(cialo, k))
        wy.Add(Znak(")", False))
        If Not MaAlias(we, dalej) Then wy.Add(Slowo("AS")) : wy.Add(New Token(RodzajTokenu.Nazwa, d.Nazwa))
        Return wy
    End Function

    ' A T-SQL type as written: name and the numbers in brackets.
    Private Sub CzytajTyp(typ As List(Of Token), ByRef nazwa As String, ByRef dlugosc As Integer, ByRef skala As Integer)
        nazwa = If(typ.Count > 0, typ(0).Tekst.ToLowerInvariant(), "")
        dlugosc = -1 : skala = -1
        Dim liczby = typ.Where(Function(x) x.Rodzaj = RodzajTokenu.Liczba).ToList()
        If liczby.Count > 0 Then dlugosc = CInt(liczby(0).Tekst)
        If liczby.Count > 1 Then skala = CInt(liczby(1).Tekst)
    End Sub

    ' CAST(x AS type)
    Private Function Rzutowanie(surowe As List(Of List(Of Token)), k As Wykonanie, spacja As Boolean) As List(Of Token)
        Dim arg = surowe(0)
        Dim jak = -1, glebokosc = 0
        For j = 0 To arg.Count - 1
            If arg(j).JestZnak("(") Then glebokosc += 1
            If arg(j).JestZnak(")") Then glebokosc -= 1
            If glebokosc = 0 AndAlso arg(j).Jest("AS") Then jak = j
        Next
        If jak < 0 Then Throw New SqlStandInException("Incorrect syntax near 'CAST'.", 102)
        Dim typ = arg.GetRange(jak + 1, arg.Count - jak - 1)
        If surowe.Count > 1 Then typ.AddRange(surowe(1))       ' CAST(x AS decimal(15, 2)) was split at the comma
        Return NaTyp(typ, TlumaczTokeny(arg.GetRange(0, jak), k), -1, spacja)
    End Function

    ' CONVERT(type, x [, style])
    Private Function Konwersja(surowe As List(Of List(Of Token)), k As Wykonanie, spacja As Boolean) As List(Of Token)
        If surowe.Count < 2 Then Throw New SqlStandInException("Incorrect syntax near 'CONVERT'.", 102)
        Dim styl = -1
        If surowe.Count > 2 AndAlso surowe(2).Count = 1 AndAlso surowe(2)(0).Rodzaj = RodzajTokenu.Liczba Then styl = CInt(surowe(2)(0).Tekst)
        Return NaTyp(surowe(0), TlumaczTokeny(surowe(1), k), styl, spacja)
    End Function

    ' The SQLite form of turning x into a T-SQL type; dates are text 'yyyy-MM-dd HH:mm:ss'.
    Private Function NaTyp(typ As List(Of Token), x As List(Of Token), styl As Integer, spacja As Boolean) As List(Of Token)
        Dim nazwa As String = "", dlugosc As Integer, skala As Integer
        CzytajTyp(typ, nazwa, dlugosc, skala)
        Dim wy As New List(Of Token)
        Dim ujmij = Function(przed As String, po As String) As List(Of Token)
                        Dim l = Kawalek(przed, spacja)
                        l.AddRange(x)
                        l.AddRange(Kawalek(po, False))
                        Return l
                    End Function
        Select Case nazwa
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"
                Dim wzor As String = Nothing
                ' Style 126 gives a space between date and time, where SQL Server's ISO 8601 style
                ' puts a T. Any style not listed here, such as 103 or 104, is ignored and the
                ' value is cast as it stands.
                Select Case styl
                    Case 20, 120 : wzor = "%Y-%m-%d %H:%M:%S"
                    Case 21, 121, 126 : wzor = "%Y-%m-%d %H:%M:%f"
                    Case 23 : wzor = "%Y-%m-%d"
                    Case 102 : wzor = "%Y.%m.%d"
                    Case 112 : wzor = "%Y%m%d"
                    Case 108 : wzor = "%H:%M:%S"
                End Select
                If wzor IsNot Nothing Then
                    wy = ujmij("strftime('" & wzor & "', ", ")")
                Else
                    wy = ujmij("CAST(", " AS TEXT)")
                End If
                ' Without a length no substr is added. SQL Server's CAST and CONVERT to char or
                ' varchar cut the value at 30 characters when no length is written.
                If dlugosc > 0 Then
                    wy.InsertRange(0, Kawalek("substr(", spacja))
                    wy.AddRange(Kawalek(", 1, " & dlugosc & ")", False))
                End If
                Return wy
            ' Text that is not a number becomes 0 in SQLite, where SQL Server raises a conversion
            ' error. bit keeps the whole number, so CONVERT(bit, 5) is 5 here and 1 in SQL Server.
            Case "int", "integer", "bigint", "smallint", "tinyint", "bit"
                Return ujmij("CAST(", " AS INTEGER)")
            Case "decimal", "numeric", "money", "smallmoney", "float", "real"
                wy = ujmij("CAST(", " AS REAL)")
                ' The value stays a binary REAL and is rounded only when a scale is written.
                ' CAST(1.5 AS decimal) or decimal(10) therefore stays 1.5 here, while SQL Server's
                ' default scale 0 makes it 2. money is not rounded to four places either.
                If skala >= 0 AndAlso (nazwa = "decimal" OrElse nazwa = "numeric") Then
                    wy.InsertRange(0, Kawalek("round(", spacja))
                    wy.AddRange(Kawalek(", " & skala & ")", False))
                End If
                Return wy
            Case "datetime", "smalldatetime", "datetime2"
                Return ujmij("silnik_datetime(", ", " & styl & ")")
            Case "date"
                Return ujmij("date(silnik_datetime(", ", " & styl & "))")
            Case Else
                Return ujmij("CAST(", " AS " & Tekst(typ) & ")")
        End Select
    End Function

    ' OBJECT_ID(N'[dbo].[X]') -> 'dbo.x', the object_id of sys.objects here.
    Private Function IdObiektu(surowe As List(Of List(Of Token)), k As Wykonanie, spacja As Boolean) As Token
        Dim arg = surowe(0)
        If arg.Count = 1 AndAlso arg(0).Rodzaj = RodzajTokenu.Napis Then
            Dim czesci = Tokenizuj(arg(0).Tekst).Where(Function(x) Not x.JestZnak(".")).Select(Function(x) x.Tekst).ToList()
            If czesci.Count = 0 Then Return Slowo("NULL", spacja)
            Dim nazwa = czesci(czesci.Count - 1)
            Dim schemat = If(czesci.Count >= 2, czesci(czesci.Count - 2), "dbo")
            Return New Token(RodzajTokenu.Napis, (schemat & "." & nazwa).ToLowerInvariant(), spacja)
        End If
        ' A value (a parameter): the same without brackets, dbo when no schema is named.
        Dim v = "lower(replace(replace(" & TlumaczNaTekst(arg, k) & ", '[', ''), ']', ''))"
        Return Slowo("(CASE WHEN instr(" & v & ", '.') > 0 THEN " & v & " ELSE 'dbo.' || " & v & " END)", spacja)
    End Function

    ' Ready SQLite text as tokens, so that its brackets count when brackets are matched.
    Private Function Kawalek(sqlite As String, spacja As Boolean) As List(Of Token)
        Dim l = Tokenizuj(sqlite)
        If l.Count > 0 Then l(0).Spacja = spacja
        Return l
    End Function

    ' DATEADD(part, n, d): date() keeps a date a date, datetime() otherwise.
    Private Function DodajDate(surowe As List(Of List(Of Token)), k As Wykonanie, spacja As Boolean) As List(Of Token)
        If surowe.Count <> 3 Then Throw New SqlStandInException("The dateadd function requires 3 argument(s).", 174)
        Dim czesc = surowe(0)(0).Tekst.ToLowerInvariant()
        Dim jednostka As String, mnoznik = ""
        Select Case czesc
            Case "day", "dd", "d", "dayofyear", "dy", "y", "weekday", "dw", "w" : jednostka = "days"
            Case "week", "wk", "ww" : jednostka = "days" : mnoznik = " * 7"
            Case "month", "mm", "m" : jednostka = "months"
            Case "quarter", "qq", "q" : jednostka = "months" : mnoznik = " * 3"
            Case "year", "yy", "yyyy" : jednostka = "years"
            Case "hour", "hh" : jednostka = "hours"
            Case "minute", "mi", "n" : jednostka = "minutes"
            Case "second", "ss", "s" : jednostka = "seconds"
            ' millisecond, microsecond and nanosecond, which SQL Server's DATEADD accepts, raise
            ' this error here.
            Case Else : Throw New SqlStandInException("'" & czesc & "' is not a recognized dateadd option.", 155)
        End Select
        Dim n = TlumaczTokeny(surowe(1), k)
        Dim d = TlumaczTokeny(surowe(2), k)
        Dim funkcja = If(d.Count > 1 AndAlso d(0).Jest("date") AndAlso d(1).JestZnak("("), "date", "datetime")
        Dim wy = Kawalek(funkcja & "(", spacja)
        wy.AddRange(d)
        wy.AddRange(Kawalek(", ((", False))
        wy.AddRange(n)
        ' SQL Server truncates a fractional number, but here DATEADD(day, 1.5, d) adds a day and a
        ' half. Months follow SQLite's rule, which carries past a shorter month's end into the
        ' month after it, where SQL Server stops at that month's last day.
        wy.AddRange(Kawalek(")" & mnoznik & ") || ' " & jednostka & "')", False))
        Return wy
    End Function

    ' TOP n / TOP (n) -> LIMIT n at the end of that SELECT; a SELECT that is a part of a UNION
    ' becomes a subquery, since SQLite allows LIMIT only at the end of the whole.
    Private Function PrzetworzTop(wy As List(Of Token)) As List(Of Token)
        Dim s = 0
        While s < wy.Count
            If wy(s).Jest("SELECT") Then
                Dim p = s + 1
                If p < wy.Count AndAlso wy(p).Jest("DISTINCT", "ALL") Then p += 1
                If p < wy.Count AndAlso wy(p).Jest("TOP") AndAlso p + 1 < wy.Count Then
                    Dim ile As List(Of Token)
                    Dim za As Integer
                    If wy(p + 1).JestZnak("(") Then
                        Dim z = Zamkniecie(wy, p + 1)
                        ile = wy.GetRange(p + 1, z - p)
                        za = z + 1
                    Else
                        ile = New List(Of Token) From {wy(p + 1)}
                        za = p + 2
                    End If
                    ' PERCENT is dropped and the number is taken as a row count. TOP 10 PERCENT of
                    ' 200 rows gives 10 rows here and 20 in SQL Server.
                    If za < wy.Count AndAlso wy(za).Jest("PERCENT") Then za += 1
                    Dim koniec = Znajdz(wy, za, "UNION", "EXCEPT", "INTERSECT")
                    Dim srednik = wy.FindIndex(za, Function(x) x.JestZnak(";"))
                    If koniec < 0 OrElse (srednik >= 0 AndAlso srednik < koniec) Then koniec = If(srednik >= 0, srednik, wy.Count)
                    Dim zlozone = (koniec < wy.Count AndAlso wy(koniec).Jest("UNION", "EXCEPT", "INTERSECT")) OrElse (s > 0 AndAlso wy(s - 1).Jest("UNION", "ALL", "EXCEPT", "INTERSECT"))
                    Dim nowa As New List(Of Token)
                    nowa.AddRange(wy.GetRange(0, s))
                    If zlozone Then nowa.AddRange(Kawalek("SELECT * FROM (", True))
                    nowa.AddRange(wy.GetRange(s, p - s))
                    nowa.AddRange(wy.GetRange(za, koniec - za))
                    nowa.Add(Slowo("LIMIT"))
                    nowa.AddRange(ile)
                    If zlozone Then nowa.Add(Znak(")"))
                    nowa.AddRange(wy.GetRange(koniec, wy.Count - koniec))
                    wy = nowa
                End If
            End If
            s += 1
        End While
        Return wy
    End Function

    ' SELECT alias = expr -> SELECT expr AS alias
    Private Function PrzetworzAliasy(wy As List(Of Token)) As List(Of Token)
        Dim s = 0
        While s < wy.Count
            If wy(s).Jest("SELECT") Then
                Dim p = s + 1
                If p < wy.Count AndAlso wy(p).Jest("DISTINCT", "ALL") Then p += 1
                Dim koniec = Znajdz(wy, p, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "LIMIT", "UNION", "EXCEPT", "INTERSECT", "INTO")
                If koniec < 0 Then koniec = wy.Count
                Dim pozycje = PodzielPrzecinkami(wy.GetRange(p, koniec - p))
                Dim zmiana = False
                Dim nowa As New List(Of Token)
                For n = 0 To pozycje.Count - 1
                    Dim poz = pozycje(n)
                    If n > 0 Then nowa.Add(Znak(",", False))
                    If poz.Count >= 3 AndAlso poz(0).JestNazwa() AndAlso Not (poz(0).Rodzaj = RodzajTokenu.Slowo AndAlso Zastrzezone.Contains(poz(0).Tekst)) AndAlso poz(1).JestZnak("=") Then
                        nowa.AddRange(poz.GetRange(2, poz.Count - 2))
                        nowa.Add(Slowo("AS"))
                        nowa.Add(New Token(RodzajTokenu.Nazwa, poz(0).Tekst))
                        zmiana = True
                    Else
                        nowa.AddRange(poz)
                    End If
                Next
                If zmiana Then
                    Dim calosc As New List(Of Token)
                    calosc.AddRange(wy.GetRange(0, p))
                    calosc.AddRange(nowa)
                    calosc.AddRange(wy.GetRange(koniec, wy.Count - koniec))
                    wy = calosc
                End If
            End If
            s += 1
        End While
        Return wy
    End Function

    ' T-SQL lets a JOIN take its ON later: "a RIGHT JOIN b INNER JOIN c ON x ON y". SQLite needs
    ' brackets: "a RIGHT JOIN (b INNER JOIN c ON x) ON y".
    Private Function PrzetworzZlaczenia(wy As List(Of Token)) As List(Of Token)
        Dim stos As New List(Of Integer)            ' where the right side of each open JOIN starts
        Dim zagniezdzone As New HashSet(Of Integer)
        Dim wstaw As New List(Of KeyValuePair(Of Integer, String))
        Dim glebokosc = 0
        For i = 0 To wy.Count - 1
            Dim t = wy(i)
            If t.JestZnak("(") Then glebokosc += 1
            If t.JestZnak(")") Then glebokosc -= 1
            If glebokosc <> 0 Then Continue For
            If t.Jest("JOIN") AndAlso Not (i > 0 AndAlso wy(i - 1).Jest("CROSS")) Then
                If stos.Count > 0 Then zagniezdzone.Add(stos(stos.Count - 1))
                stos.Add(i + 1)
            ElseIf t.Jest("ON") AndAlso stos.Count > 0 Then
                Dim poczatek = stos(stos.Count - 1)
                stos.RemoveAt(stos.Count - 1)
                If zagniezdzone.Contains(poczatek) Then
                    wstaw.Add(New KeyValuePair(Of Integer, String)(poczatek, "("))
                    wstaw.Add(New KeyValuePair(Of Integer, String)(i, ")"))
                End If
            ElseIf t.Jest("WHERE", "GROUP", "ORDER", "HAVING", "UNION", "SELECT", "SET", "LIMIT") OrElse t.JestZnak(";") Then
                stos.Clear()
            End If
        Next
        If wstaw.Count = 0 Then Return wy
        Dim nowa As New List(Of Token)(wy)
        For Each w In wstaw.OrderByDescending(Function(x) x.Key)
            nowa.Insert(w.Key, Znak(w.Value))
        Next
        Return nowa
    End Function

    ' "+" between strings -> "||". In a run of operands joined by + and -, a string operand
    ' (a literal, a text column, a text variable or a function giving text) makes every "+" a "||".
    Private Function PrzetworzPlusy(wy As List(Of Token), k As Wykonanie) As List(Of Token)
        If Not wy.Any(Function(x) x.JestZnak("+")) Then Return wy
        Dim odcinek As New List(Of Integer)         ' indexes of the current run
        Dim glebokosc = 0
        Dim i = 0
        While i <= wy.Count
            Dim granica = (i = wy.Count)
            If Not granica Then
                Dim t = wy(i)
                If t.JestZnak("(") Then glebokosc += 1
                If t.JestZnak(")") Then glebokosc -= 1
                If glebokosc = 0 AndAlso Not t.JestZnak(")") Then
                    If t.Rodzaj = RodzajTokenu.Znak AndAlso (t.Tekst = "," OrElse t.Tekst = "=" OrElse t.Tekst = "<" OrElse t.Tekst = ">" OrElse t.Tekst = "<=" OrElse t.Tekst = ">=" OrElse t.Tekst = "<>" OrElse t.Tekst = "!=" OrElse t.Tekst = ";") Then granica = True
                    If t.Rodzaj = RodzajTokenu.Slowo AndAlso Zastrzezone.Contains(t.Tekst) AndAlso Not t.Jest("NULL") Then granica = True
                End If
            End If
            If granica Then
                If odcinek.Count > 0 Then
                    Dim kawalek = odcinek.Select(Function(x) wy(x)).ToList()
                    ' Any string operand turns every + of the run into ||. So '1' + 1 gives '11'
                    ' here, while SQL Server converts the string to int and gives 2.
                    If kawalek.Any(Function(x) x.JestZnak("+")) AndAlso CzyTekstowe(kawalek, k) Then
                        Dim g = 0
                        For Each n In odcinek
                            If wy(n).JestZnak("(") Then g += 1
                            If wy(n).JestZnak(")") Then g -= 1
                            If g = 0 AndAlso wy(n).JestZnak("+") Then wy(n) = Znak("||", True)
                        Next
                    End If
                End If
                odcinek.Clear()
            Else
                odcinek.Add(i)
            End If
            i += 1
        End While
        Return wy
    End Function

    ' True when an operand of the expression (outside brackets) gives text.
    Private Function CzyTekstowe(lista As List(Of Token), k As Wykonanie) As Boolean
        Dim i = 0
        While i < lista.Count
            Dim t = lista(i)
            If t.Rodzaj = RodzajTokenu.Napis Then Return True
            If t.JestZmienna() Then
                If k.ParametrTekstowy(t.Tekst) Then Return True
                i += 1 : Continue While
            End If
            If t.JestZnak("(") Then
                Dim z = Zamkniecie(lista, i)
                Dim srodek = lista.GetRange(i + 1, z - i - 1)
                If srodek.Count > 0 AndAlso srodek(0).Jest("SELECT") Then
                    Dim koniec = Znajdz(srodek, 1, "FROM")
                    If koniec < 0 Then koniec = srodek.Count
                    Dim pozycje = PodzielPrzecinkami(srodek.GetRange(1, koniec - 1))
                    If pozycje.Count > 0 AndAlso CzyTekstowe(pozycje(0), k) Then Return True
                ElseIf CzyTekstowe(srodek, k) Then
                    Return True
                End If
                i = z + 1 : Continue While
            End If
            If t.JestNazwa() AndAlso Not (t.Rodzaj = RodzajTokenu.Slowo AndAlso Zastrzezone.Contains(t.Tekst)) Then
                Dim j = i
                While j + 2 < lista.Count AndAlso lista(j + 1).JestZnak(".") AndAlso lista(j + 2).JestNazwa() : j += 2 : End While
                Dim nazwa = lista(j).Tekst
                If j + 1 < lista.Count AndAlso lista(j + 1).JestZnak("(") Then
                    Dim z = Zamkniecie(lista, j + 1)
                    If FunkcjeTekstowe.Contains(nazwa) Then Return True
                    If nazwa.Equals("CAST", StringComparison.OrdinalIgnoreCase) AndAlso z > 0 AndAlso lista(z - 1).Jest("TEXT") Then Return True
                    If {"ifnull", "coalesce", "nullif", "max", "min"}.Contains(nazwa.ToLowerInvariant()) AndAlso CzyTekstowe(lista.GetRange(j + 2, z - j - 2).Where(Function(x) Not x.JestZnak(",")).ToList(), k) Then Return True
                    i = z + 1 : Continue While
                End If
                If k.KolumnaTekstowa(nazwa) Then Return True
                i = j + 1 : Continue While
            End If
            i += 1
        End While
        Return False
    End Function

    ' What the translated SELECT tells of each column of its result: whether it is a date made by
    ' an expression (GETDATE(), CONVERT(datetime, ...), MAX(a date column) ...), which SQLite gives
    ' as text with no declared type, and whether it is an expression without an alias, which has no
    ' name in SQL Server. Nothing when the columns cannot be told (SELECT *).
    Public Class OpisKolumny
        Public Data As Boolean
        Public BezNazwy As Boolean
    End Class

    Public Function OpisKolumn(wy As List(Of Token), k As Wykonanie) As List(Of OpisKolumny)
        Dim s = Znajdz(wy, 0, "SELECT")
        If s < 0 Then Return Nothing
        Dim p = s + 1
        If p < wy.Count AndAlso wy(p).Jest("DISTINCT", "ALL") Then p += 1
        Dim koniec = Znajdz(wy, p, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "LIMIT", "UNION", "EXCEPT", "INTERSECT")
        If koniec < 0 Then koniec = wy.Count
        Dim wynik As New List(Of OpisKolumny)
        For Each poz In PodzielPrzecinkami(wy.GetRange(p, koniec - p))
            If poz.Count = 0 OrElse poz(poz.Count - 1).JestZnak("*") Then Return Nothing
            Dim jak = -1, glebokosc = 0
            For j = 0 To poz.Count - 1
                If poz(j).JestZnak("(") Then glebokosc += 1
                If poz(j).JestZnak(")") Then glebokosc -= 1
                If glebokosc = 0 AndAlso poz(j).Jest("AS") Then jak = j
            Next
            Dim wyrazenie = If(jak > 0, poz.GetRange(0, jak), poz)
            Dim maAlias = jak > 0
            If jak < 0 AndAlso poz.Count >= 2 AndAlso poz(poz.Count - 1).JestNazwa() AndAlso (poz(poz.Count - 2).JestZnak(")") OrElse poz(poz.Count - 2).Rodzaj = RodzajTokenu.Napis OrElse poz(poz.Count - 2).Rodzaj = RodzajTokenu.Liczba) Then
                wyrazenie = poz.GetRange(0, poz.Count - 1)
                maAlias = True
            End If
            Dim kolumna = wyrazenie.All(Function(x) x.JestNazwa() OrElse x.JestZnak("."))
            wynik.Add(New OpisKolumny With {.Data = JestData(wyrazenie, k), .BezNazwy = Not maAlias AndAlso Not kolumna})
        Next
        Return wynik
    End Function

    Private Function JestData(e As List(Of Token), k As Wykonanie) As Boolean
        While e.Count >= 2 AndAlso e(0).JestZnak("(") AndAlso Zamkniecie(e, 0) = e.Count - 1
            e = e.GetRange(1, e.Count - 2)
        End While
        If e.Count = 0 Then Return False
        If e.Count >= 3 AndAlso e(0).Rodzaj = RodzajTokenu.Slowo AndAlso e(1).JestZnak("(") AndAlso Zamkniecie(e, 1) = e.Count - 1 Then
            Select Case e(0).Tekst.ToLowerInvariant()
                Case "datetime", "date", "silnik_datetime"
                    Return True
                Case "ifnull", "coalesce", "nullif", "max", "min"
                    Dim args = PodzielPrzecinkami(e.GetRange(2, e.Count - 3))
                    Return args.Count > 0 AndAlso JestData(args(0), k)
            End Select
            Return False
        End If
        If e.All(Function(x) x.JestNazwa() OrElse x.JestZnak(".")) Then Return k.KolumnaDaty(e(e.Count - 1).Tekst)
        Return False
    End Function

#End Region

#Region "CREATE TABLE and ALTER TABLE"

    ' The name of a table in CREATE TABLE / ALTER TABLE: schema."name", dbo by default.
    Public Function NazwaTabeli(tokeny As List(Of Token), ByRef i As Integer, k As Wykonanie, ByRef schemat As String, ByRef nazwa As String) As String
        Dim czesci As New List(Of Token)
        czesci.Add(tokeny(i)) : i += 1
        While i + 1 < tokeny.Count AndAlso tokeny(i).JestZnak(".")
            If tokeny(i + 1).JestZnak(".") Then
                czesci.Add(Nothing) : i += 1
            Else
                czesci.Add(tokeny(i + 1)) : i += 2
            End If
        End While
        nazwa = czesci(czesci.Count - 1).Tekst
        If czesci.Count = 1 Then
            schemat = Nothing
            Return """" & nazwa.Replace("""", """""") & """"
        End If
        schemat = If(czesci(czesci.Count - 2) Is Nothing, "dbo", czesci(czesci.Count - 2).Tekst)
        If Not (schemat.Equals("dbo", StringComparison.OrdinalIgnoreCase) OrElse schemat.Equals("CDN", StringComparison.OrdinalIgnoreCase)) Then
            ' Only dbo and CDN are known here; any other schema raises 2760.
            Throw New SqlStandInException("The specified schema name """ & schemat & """ either does not exist or you do not have permission to use it.", 2760)
        End If
        Dim przedrostek = schemat
        If czesci.Count >= 3 AndAlso czesci(czesci.Count - 3) IsNot Nothing Then przedrostek = k.SchematBazy(czesci(czesci.Count - 3).Tekst, schemat)
        Return przedrostek & ".""" & nazwa.Replace("""", """""") & """"
    End Function

    Private Function JestTekstowy(typ As String) As Boolean
        Return TypyTekstowe.Contains(typ)
    End Function

    ' One column of CREATE TABLE or ALTER TABLE ADD. Computed columns come back in "wyliczana"
    ' (name and SQLite expression): SQLite allows no functions of ours in generated columns, so
    ' they are kept by triggers.
    Private Function DefinicjaKolumny(def As List(Of Token), k As Wykonanie, dodawana As Boolean, ByRef identity As String, ByRef wyliczana As KeyValuePair(Of String, String)) As String
        Dim nazwa = def(0).Tekst
        Dim sb As New StringBuilder("""" & nazwa.Replace("""", """""") & """")
        If def.Count > 1 AndAlso def(1).Jest("AS") Then
            Dim wyrazenie = def.GetRange(2, def.Count - 2).Where(Function(x) Not x.Jest("PERSISTED") AndAlso Not x.Jest("NOT") AndAlso Not x.Jest("NULL")).ToList()
            wyliczana = New KeyValuePair(Of String, String)(nazwa, TlumaczNaTekst(wyrazenie, k))
            Return sb.ToString()
        End If
        Dim i = 1
        Dim typ = ""
        If i < def.Count AndAlso def(i).JestNazwa() AndAlso Not def(i).Jest("NOT", "NULL", "DEFAULT", "IDENTITY", "CONSTRAINT", "PRIMARY") Then
            typ = def(i).Tekst.ToLowerInvariant()
            i += 1
            Dim typPelny = typ
            If i < def.Count AndAlso def(i).JestZnak("(") Then
                Dim z = Zamkniecie(def, i)
                Dim wnetrze = def.GetRange(i + 1, z - i - 1)
                If Not wnetrze.Any(Function(x) x.Jest("max")) Then typPelny &= "(" & String.Join(",", wnetrze.Where(Function(x) x.Rodzaj = RodzajTokenu.Liczba).Select(Function(x) x.Tekst)) & ")"
                i = z + 1
            End If
            sb.Append(" " & typPelny)
        End If
        Dim jestIdentity = False, notNull = False, domyslna As String = Nothing, klucz = False
        While i < def.Count
            Dim t = def(i)
            If t.Jest("IDENTITY") Then
                jestIdentity = True
                i += 1
                ' The seed and increment in brackets are skipped. The column becomes INTEGER and
                ' counts from 1 by 1 under SQLite's AUTOINCREMENT, whatever IDENTITY(100, 10) or a
                ' bigint type asks.
                If i < def.Count AndAlso def(i).JestZnak("(") Then i = Zamkniecie(def, i) + 1
            ElseIf t.Jest("NOT") AndAlso i + 1 < def.Count AndAlso def(i + 1).Jest("NULL") Then
                notNull = True : i += 2
            ElseIf t.Jest("NULL") Then
                i += 1
            ElseIf t.Jest("CONSTRAINT") Then
                i += 2
            ElseIf t.Jest("DEFAULT") Then
                Dim j = i + 1
                Dim koniec = j
                If j < def.Count AndAlso def(j).JestZnak("(") Then
                    koniec = Zamkniecie(def, j) + 1
                Else
                    koniec = j + 1
                    If j < def.Count AndAlso (def(j).JestZnak("-") OrElse def(j).JestZnak("+")) Then koniec = j + 2
                End If
                Dim wyr = def.GetRange(j, Math.Min(koniec, def.Count) - j)
                If wyr.Count > 0 AndAlso Not wyr(0).JestZnak("(") Then wyr.Insert(0, Znak("(")) : wyr.Add(Znak(")"))
                domyslna = TlumaczNaTekst(wyr, k)
                i = koniec
            ElseIf t.Jest("PRIMARY") Then
                klucz = True
                i += 2
                If i < def.Count AndAlso def(i).Jest("CLUSTERED", "NONCLUSTERED") Then i += 1
            Else
                i += 1          ' COLLATE x, ROWGUIDCOL, SPARSE ...: dropped
            End If
        End While
        If jestIdentity Then
            identity = nazwa
            Return """" & nazwa.Replace("""", """""") & """ INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL"
        End If
        If klucz Then sb.Append(" PRIMARY KEY")
        ' SQLite cannot add a NOT NULL column without a default to a table: the column stays nullable.
        If notNull AndAlso Not (dodawana AndAlso domyslna Is Nothing) Then sb.Append(" NOT NULL")
        If domyslna IsNot Nothing Then sb.Append(" DEFAULT " & domyslna)
        If JestTekstowy(typ) Then sb.Append(" COLLATE NOCASE")
        Return sb.ToString()
    End Function

    ' Triggers that keep a computed column up to date, and an UPDATE for the rows already there.
    Private Function KolumnaWyliczana(schemat As String, tabela As String, kolumna As String, wyrazenie As String) As List(Of String)
        Dim t = """" & tabela.Replace("""", """""") & """"
        Dim c = """" & kolumna.Replace("""", """""") & """"
        Dim nazwa = "silnik_wyl_" & tabela & "_" & kolumna
        Dim cialo = " BEGIN UPDATE " & t & " SET " & c & " = (" & wyrazenie & ") WHERE rowid = NEW.rowid; END"
        Return New List(Of String) From {
            "CREATE TRIGGER " & schemat & ".""" & nazwa & "_i"" AFTER INSERT ON " & t & cialo,
            "CREATE TRIGGER " & schemat & ".""" & nazwa & "_u"" AFTER UPDATE ON " & t & cialo,
            "UPDATE " & schemat & "." & t & " SET " & c & " = (" & wyrazenie & ")"}
    End Function

    ' CREATE TABLE [dbo].[X] (...) ON [PRIMARY] -> the SQLite statements that make it.
    Public Function TlumaczCreateTable(tokeny As List(Of Token), k As Wykonanie) As List(Of String)
        Dim i = 2
        Dim schemat As String = Nothing, nazwa As String = Nothing
        Dim pelna = NazwaTabeli(tokeny, i, k, schemat, nazwa)
        If schemat Is Nothing Then schemat = "dbo" : pelna = "dbo." & pelna
        If i >= tokeny.Count OrElse Not tokeny(i).JestZnak("(") Then Throw New SqlStandInException("Incorrect syntax near '" & nazwa & "'.", 102)
        Dim z = Zamkniecie(tokeny, i)
        Dim kolumny As New List(Of String)
        Dim ograniczenia As New List(Of List(Of Token))
        Dim identity As String = Nothing
        Dim wyliczane As New List(Of KeyValuePair(Of String, String))
        For Each def In PodzielPrzecinkami(tokeny.GetRange(i + 1, z - i - 1))
            If def.Count = 0 Then Continue For
            If def(0).Jest("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                ograniczenia.Add(def)
            Else
                Dim w As New KeyValuePair(Of String, String)
                kolumny.Add(DefinicjaKolumny(def, k, False, identity, w))
                If w.Key IsNot Nothing Then wyliczane.Add(w)
            End If
        Next
        For Each def In ograniczenia
            Dim j = 0
            Dim przed = ""
            If def(0).Jest("CONSTRAINT") Then przed = "CONSTRAINT """ & def(1).Tekst & """ " : j = 2
            ' CHECK and FOREIGN KEY constraints are dropped, as is any constraint that is neither
            ' PRIMARY KEY nor UNIQUE. Rows that SQL Server would refuse are therefore stored here.
            If j >= def.Count OrElse Not def(j).Jest("PRIMARY", "UNIQUE") Then Continue For
            Dim rodzaj = If(def(j).Jest("PRIMARY"), "PRIMARY KEY", "UNIQUE")
            Dim n = def.FindIndex(j, Function(x) x.JestZnak("("))
            If n < 0 Then Continue For
            Dim zz = Zamkniecie(def, n)
            Dim kol = def.GetRange(n + 1, zz - n - 1)
            Dim nazwy = kol.Where(Function(x) x.JestNazwa() AndAlso Not x.Jest("ASC", "DESC")).Select(Function(x) x.Tekst).ToList()
            If rodzaj = "PRIMARY KEY" AndAlso identity IsNot Nothing AndAlso nazwy.Count = 1 AndAlso nazwy(0).Equals(identity, StringComparison.OrdinalIgnoreCase) Then Continue For
            kolumny.Add(przed & rodzaj & " (" & Tekst(kol) & ")")
        Next
        Dim wynik As New List(Of String) From {"CREATE TABLE " & pelna & " (" & String.Join(", ", kolumny) & ")"}
        For Each w In wyliczane
            wynik.AddRange(KolumnaWyliczana(schemat, nazwa, w.Key, w.Value))
        Next
        Return wynik
    End Function

    ' ALTER TABLE x ADD col type ... / ADD col AS (expr) PERSISTED / DROP COLUMN col; the default
    ' constraints (ADD CONSTRAINT ... DEFAULT ... FOR col, DROP CONSTRAINT) SQLite cannot change:
    ' nothing is done for them.
    Public Function TlumaczAlterTable(tokeny As List(Of Token), k As Wykonanie) As List(Of String)
        Dim i = 2
        Dim schemat As String = Nothing, nazwa As String = Nothing
        Dim pelna = NazwaTabeli(tokeny, i, k, schemat, nazwa)
        If schemat Is Nothing Then schemat = k.SchematTabeli(nazwa)
        If i >= tokeny.Count Then Throw New SqlStandInException("Incorrect syntax near '" & nazwa & "'.", 102)
        Dim wynik As New List(Of String)
        If tokeny(i).Jest("ADD") Then
            i += 1
            If i < tokeny.Count AndAlso tokeny(i).Jest("CONSTRAINT") Then Return wynik
            For Each def In PodzielPrzecinkami(tokeny.GetRange(i, tokeny.Count - i))
                If def.Count = 0 Then Continue For
                If def(0).Jest("COLUMN") Then def.RemoveAt(0)
                Dim identity As String = Nothing
                Dim w As New KeyValuePair(Of String, String)
                Dim kol = DefinicjaKolumny(def, k, True, identity, w)
                wynik.Add("ALTER TABLE " & pelna & " ADD COLUMN " & kol)
                If w.Key IsNot Nothing Then wynik.AddRange(KolumnaWyliczana(schemat, nazwa, w.Key, w.Value))
            Next
        ElseIf tokeny(i).Jest("DROP") Then
            i += 1
            If i < tokeny.Count AndAlso tokeny(i).Jest("CONSTRAINT") Then Return wynik
            If i < tokeny.Count AndAlso tokeny(i).Jest("COLUMN") Then i += 1
            For Each def In PodzielPrzecinkami(tokeny.GetRange(i, tokeny.Count - i))
                If def.Count = 0 Then Continue For
                Dim kol = def(0).Tekst
                Dim wyl = "silnik_wyl_" & nazwa & "_" & kol
                wynik.Add("DROP TRIGGER IF EXISTS " & schemat & ".""" & wyl & "_i""")
                wynik.Add("DROP TRIGGER IF EXISTS " & schemat & ".""" & wyl & "_u""")
                wynik.Add("ALTER TABLE " & pelna & " DROP COLUMN """ & kol.Replace("""", """""") & """")
            Next
        Else
            ' ALTER COLUMN and the other ALTER TABLE forms that SQL Server accepts raise this
            ' error here.
            Throw New SqlStandInException("ALTER TABLE " & tokeny(i).Tekst & " is not supported by the stand-in.", 102)
        End If
        Return wynik
    End Function

#End Region

End Module
