' Stand-in for the BarTender label designer's automation library (the real program can't be had
' here): only the types and members 009 calls. A format is named by its .btw path (its design is
' not read); a named field keeps the last value set; Print appends the format's file name and its
' named fields with their values to "BarTender_Wydruki.txt" in the format's folder.
Namespace BarTender

    Public Enum BtSaveOptions
        btDoNotSaveChanges = 0
        btSaveChanges = 1
        btPromptSave = 2
    End Enum

    Public Class Messages
    End Class

    Public Interface Application
        ReadOnly Property Formats As Formats
        Sub Quit(SaveChanges As BtSaveOptions)
    End Interface

    Public Class ApplicationClass
        Implements Application
        Private ReadOnly _Formats As New Formats
        Public ReadOnly Property Formats As Formats Implements Application.Formats
            Get
                Return _Formats
            End Get
        End Property
        Public Sub Quit(SaveChanges As BtSaveOptions) Implements Application.Quit
        End Sub
    End Class

    Public Class Formats
        Public Function Open(FileName As String, CloseOutFirstFormat As Boolean, UsePrinter As String) As Format
            Return New FormatClass With {.Plik = FileName}
        End Function
    End Class

    Public Interface Format
        Sub SetNamedSubStringValue(SubStringName As String, Value As String)
        Function Print(PrintJobName As String, WaitForSpoolJobToComplete As Boolean, TimeoutMs As Integer, ByRef Messages As Messages) As Integer
        Sub Close(SaveChanges As BtSaveOptions)
    End Interface

    Public Class FormatClass
        Implements Format
        Friend Plik As String = ""
        Private ReadOnly _Wartosci As New Dictionary(Of String, String)
        Public Sub SetNamedSubStringValue(SubStringName As String, Value As String) Implements Format.SetNamedSubStringValue
            _Wartosci(SubStringName) = Value
        End Sub
        Public Function Print(PrintJobName As String, WaitForSpoolJobToComplete As Boolean, TimeoutMs As Integer, ByRef Messages As Messages) As Integer Implements Format.Print
            IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(Plik)), "BarTender_Wydruki.txt"),
                                  IO.Path.GetFileName(Plik) & "; " & String.Join("; ", _Wartosci.Select(Function(w) w.Key & "=" & w.Value)) & Environment.NewLine)
            Return 0
        End Function
        Public Sub Close(SaveChanges As BtSaveOptions) Implements Format.Close
        End Sub
    End Class

End Namespace
