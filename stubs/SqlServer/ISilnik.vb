' Stand-in for SQL Server (see Program.vb): the contract between the TDS layer and the engine.
Public Interface ISilnik
    ''' Opens a session on database `baza` (the LOGIN7 Initial Catalog; "" = default "master"). Returns session state.
    Function Otworz(baza As String) As Sesja
    ''' Runs one SQL batch (several statements possible) with named parameters (names with "@", values as .NET objects or DBNull.Value).
    ''' Returns one Wynik per statement, in order. Throws SqlStandInException (message, number) on error.
    Function Wykonaj(sesja As Sesja, sql As String, parametry As IDictionary(Of String, Object)) As List(Of Wynik)
End Interface
Public Class Sesja
    Public Baza As String          ' current database; the engine may change it (USE x) and the TDS layer then sends an ENVCHANGE database
    Public Stan As Object          ' engine's own state (variables, last identity ...)
End Class
Public Class Kolumna
    Public Nazwa As String
    Public Typ As Type             ' Integer, Long, Decimal, Double, Boolean, DateTime, String, Byte()
End Class
Public Class Wynik
    Public Kolumny As List(Of Kolumna)        ' Nothing when the statement returns no result set
    Public Wiersze As New List(Of Object())   ' values of those types, or DBNull.Value
    Public LiczbaWierszy As Integer = -1      ' rows affected for DONE (-1 = no count)
End Class
Public Class SqlStandInException
    Inherits Exception
    Public Numer As Integer
    Public Sub New(tekst As String, Optional numer As Integer = 50000)
        MyBase.New(tekst) : Me.Numer = numer
    End Sub
End Class
