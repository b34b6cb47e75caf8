''' <summary>
''' Zamiana treści RTF na HTML dla poczty (Module_JK_Poczta): wpisz rtf, odczytaj html.
''' Zachowuje akapity (pusta linia), podziały wierszy oraz pogrubienie, kursywę i podkreślenie.
''' Tekst, który nie jest RTF-em, jest zamieniany jak zwykły tekst.
''' </summary>
Public Class RTFtoHTML

    Public Property rtf As String = ""

    Public ReadOnly Property html As String
        Get
            ' The output always opens with one paragraph, so empty input gives
            ' "<html><body><p></p></body></html>".
            Dim _HTML As New System.Text.StringBuilder("<html><body><p>")
            Using _RTB As New RichTextBox
                ' Only text starting with {\rtf (after leading spaces) is parsed as RTF. Plain
                ' text has CRLF and CR turned into LF, so each line break is one character for the
                ' loop below.
                If (rtf & "").TrimStart.StartsWith("{\rtf") Then
                    _RTB.Rtf = rtf
                Else
                    _RTB.Text = (rtf & "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                End If

                ' The control's own Text is walked so that its indices match those passed to
                ' Select for reading each character's font.
                Dim _Tekst As String = _RTB.Text
                Dim _Styl As String = ""
                Dim i As Integer = 0
                While i < _Tekst.Length
                    If _Tekst(i) = vbLf Then
                        ' Jeden koniec wiersza to <br />, pusta linia zamyka akapit.
                        _HTML.Append(Zamknij_Styl(_Styl))
                        ' Open tags are closed before a break and the style is reset, so
                        ' formatting never spans a line; the next character reopens its tags.
                        _Styl = ""
                        Dim _Ile As Integer = 0
                        ' Consecutive LFs are counted: "a\n\nb" gives _Ile = 2, producing
                        ' "a</p>\r\n<p>b". Three or more LFs still give one paragraph break.
                        While i < _Tekst.Length AndAlso _Tekst(i) = vbLf
                            _Ile += 1
                            i += 1
                        End While
                        _HTML.Append(IIf(_Ile = 1, "<br />", "</p>" & vbCrLf & "<p>"))
                        Continue While
                    End If

                    _RTB.Select(i, 1)
                    Dim _Nowy_Styl As String = ""
                    ' SelectionFont can be Nothing; the character is then treated as plain.
                    If Not IsNothing(_RTB.SelectionFont) Then
                        If _RTB.SelectionFont.Bold Then _Nowy_Styl &= "b"
                        If _RTB.SelectionFont.Italic Then _Nowy_Styl &= "i"
                        If _RTB.SelectionFont.Underline Then _Nowy_Styl &= "u"
                    End If
                    ' Tags change only when the style set changes. Going from "bi" to "b" emits
                    ' "</i></b><b>", so nesting stays valid.
                    If _Nowy_Styl <> _Styl Then
                        _HTML.Append(Zamknij_Styl(_Styl))
                        For Each _Znacznik As Char In _Nowy_Styl
                            _HTML.Append("<" & _Znacznik & ">")
                        Next
                        _Styl = _Nowy_Styl
                    End If

                    Select Case _Tekst(i)
                        Case "&"c : _HTML.Append("&amp;")
                        Case "<"c : _HTML.Append("&lt;")
                        Case ">"c : _HTML.Append("&gt;")
                        Case """"c : _HTML.Append("&quot;")
                        ' A tab becomes four non-breaking spaces, because HTML would collapse it.
                        Case ControlChars.Tab : _HTML.Append("&nbsp;&nbsp;&nbsp;&nbsp;")
                        Case Else : _HTML.Append(_Tekst(i))
                    End Select
                    i += 1
                End While
                ' Tags still open at the end of the text are closed before the final paragraph.
                _HTML.Append(Zamknij_Styl(_Styl))
            End Using
            _HTML.Append("</p></body></html>")
            Return _HTML.ToString
        End Get
    End Property

    ''' <summary>
    ''' Znaczniki zamykające styl, np. "bi" daje "&lt;/i&gt;&lt;/b&gt;".
    ''' </summary>
    Private Function Zamknij_Styl(ByVal _Styl As String) As String
        Dim _Wynik As String = ""
        For Each _Znacznik As Char In _Styl
            ' Each tag is prepended, so closing order is the reverse of opening order.
            _Wynik = "</" & _Znacznik & ">" & _Wynik
        Next
        Return _Wynik
    End Function

End Class
