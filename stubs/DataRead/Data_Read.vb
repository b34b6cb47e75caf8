' Stand-in for Data_Read.exe, the data collector's download program (a device's program that
' can't be had here). The device's memory is the file "kolektor.txt" in the working folder (or
' the file named on the command line): one scanned code per line. It writes those codes to
' "dane.txt" in the working folder, as the device's program does, and empties the memory.
Module Data_Read
    Function Main(_Argumenty As String()) As Integer
        Dim _Pamiec As String = If(_Argumenty.Length > 0, _Argumenty(0), "kolektor.txt")
        If Not IO.File.Exists(_Pamiec) Then
            Console.Error.WriteLine("Data_Read: brak danych kolektora (" & _Pamiec & ")")
            Return 1
        End If
        Dim _Kody As New List(Of String)
        For Each _Linia As String In IO.File.ReadAllLines(_Pamiec)
            If _Linia.Trim <> "" Then _Kody.Add(_Linia.Trim)
        Next
        IO.File.WriteAllLines("dane.txt", _Kody)
        IO.File.WriteAllText(_Pamiec, "")
        Return 0
    End Function
End Module
