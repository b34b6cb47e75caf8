' Part of the stand-ins (stubs/Optima, also built into stubs/InPost): the file frame of a one-page
' PDF around a text content stream, so that the stand-ins' printouts can be read by a run.
Friend Module Pdf_Strona

    ''' <summary>A one-page PDF of the given size (points) with the content stream _Tekst and Helvetica as /F1.</summary>
    Public Function Strona(_Tekst As String, _Rozmiar As String) As Byte()
        Dim _Obiekty() As String = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & _Rozmiar & "] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
            "<< /Length " & _Tekst.Length & " >>" & vbLf & "stream" & vbLf & _Tekst & vbLf & "endstream",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        Dim _Pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
        Dim _Pozycje As New List(Of Integer)
        For i As Integer = 0 To _Obiekty.Length - 1
            _Pozycje.Add(_Pdf.Length)
            _Pdf.Append((i + 1) & " 0 obj" & vbLf & _Obiekty(i) & vbLf & "endobj" & vbLf)
        Next
        Dim _Xref As Integer = _Pdf.Length
        _Pdf.Append("xref" & vbLf & "0 " & (_Obiekty.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each _Pozycja In _Pozycje
            _Pdf.Append(_Pozycja.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        _Pdf.Append("trailer" & vbLf & "<< /Size " & (_Obiekty.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & _Xref & vbLf & "%%EOF" & vbLf)
        Return Text.Encoding.ASCII.GetBytes(_Pdf.ToString)
    End Function

End Module
