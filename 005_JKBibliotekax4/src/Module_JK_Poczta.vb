' Sends e-mail in two ways: JK_Wyslij_Poczte builds a mailto: URI and hands it to the system's
' default mail handler, optionally adding a footer with tax number, company name, application name
' and version taken from a database table or the registry, while JK_Wyslij_PoczteSMTP builds a
' MailMessage and sends it over SMTP with host, port, login and password read through
' Rejestr_Odczytaj. The SMTP function drops back to the mailto path when the SMTP_Wylaczone
' setting reads "True", and can instead route to jK_Wyslij_PoczteSMTP_GarlaTo, which uses fixed
' server settings. Success is shown by clearing _Bledy_Ostatni_Komunikat to "", and every error
' goes through _Bledy_Obsluga_Komunikatow_Catch.
Option Explicit On
Option Strict Off

Imports System.Net.Mail

Public Module Module_JK_Poczta
    'Zmienne globalne
    Public JK_Poczta_CrLF As String = "%0D" 'Enter do wysyłania w EMAIL

    Public JK_Poczta_Adres_Dla_Bledow As String = "app-errors@vendor.example"     'Adres poczty, na który wysyłane powiadomienia o błądach

    'Wysyłanie poczty
    Public Sub JK_Wyslij_Poczte(ByVal JK_Poczta_Adres_Do As String, ByVal JK_Poczta_Temat As String, ByVal JK_Poczta_Tresc As String, ByVal JK_Poczta_Stopka As Boolean)
        Call JK_Czy_Demo_DLL("JK_Wyslij_Poczte")
        Dim JK_Linia1 As String
        Dim JK_Linia2 As String
        Try
            JK_Linia1 = ""
            JK_Linia2 = ""
            ' The footer is split in two: JK_Linia1 carries tax number and company, JK_Linia2
            ' carries application name and version; without a footer both stay empty and add
            ' nothing to the body.
            If JK_Poczta_Stopka = True Then
                JK_Linia1 = JK_Poczta_CrLF & JK_Poczta_CrLF & JK_Poczta_CrLF & JK_Poczta_CrLF & "Proszę nie zmieniać tekstu poniżej! " & JK_Poczta_CrLF

                Dim JK_linia_tmp As DataTable
                JK_linia_tmp = Nothing

                If _Wspolpraca_Z_Optima = True Then
                    ' Ordered by Fir_Numer, so rows arrive as 1101, 1156, 1157: row 0 becomes Nip
                    ' and rows 1 and 2 are joined with a space into the company name.
                    JK_linia_tmp = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False, 0)
                    If IsNothing(JK_linia_tmp) = False Then
                        If JK_linia_tmp.Rows.Count > 0 Then
                            ' Spaces and hyphens are stripped, e.g. "123-456-78-90" becomes
                            ' "1234567890", and the same cleaned value is kept in _Licencja_NIP.
                            JK_Linia1 = JK_Linia1 & " Nip:" & Replace(Replace(JK_linia_tmp.Rows(0)("Fir_Wartosc"), " ", ""), "-", "") & ";"
                            _Licencja_NIP = JK_linia_tmp.Rows(0)("Fir_Wartosc").ToString.Replace(" ", "").Replace("-", "")
                            JK_Linia1 = JK_Linia1 & " Firma:" & (JK_linia_tmp.Rows(1)("Fir_Wartosc").ToString.Trim & " " & JK_linia_tmp.Rows(2)("Fir_Wartosc")).ToString.Trim & ";"
                        End If
                    End If
                    JK_linia_tmp = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=2222", "", False, 0)
                    If IsNothing(JK_linia_tmp) = False Then
                        If JK_linia_tmp.Rows.Count > 0 Then
                        End If
                    End If
                Else
                    If _Wspolpraca_Z_Subiekt = True Then
                        ' No filter is given, so only the first row of pd__Podmiot supplies the
                        ' tax number and company name.
                        JK_linia_tmp = Tabela_Select("pd_LicNIP, pd_LicNazwaFirmy", "pd__Podmiot", "", "", False, 0)
                        If IsNothing(JK_linia_tmp) = False Then
                            If JK_linia_tmp.Rows.Count > 0 Then
                                JK_Linia1 = JK_Linia1 & " Nip:" & Replace(Replace(JK_linia_tmp.Rows(0)("pd_LicNIP"), " ", ""), "-", "") & ";"
                                _Licencja_NIP = JK_linia_tmp.Rows(0)("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "")
                                JK_Linia1 = JK_Linia1 & " Firma:" & JK_linia_tmp.Rows(0)("pd_LicNazwaFirmy").ToString.Trim & ";"
                            End If
                        End If
                    Else
                        ' With neither integration active the tax number comes from the registry
                        ' and no company field is written, only the ";;" terminator.
                        JK_Linia1 = JK_Linia1 & " Nip:" & Rejestr_Odczytaj("NIP", False) & ";;"
                        _Licencja_NIP = Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")

                    End If
                End If
                JK_Linia2 = JK_Linia2 & " Aplikacja:" & My.Application.Info.AssemblyName.Trim() & ";"
                JK_Linia2 = JK_Linia2 & " Wersja:" & _Licencja_Wersja & " " & My.Application.Info.Version.ToString.Trim & ";"
            End If
            ' Subject and body are inserted as given, so line breaks must already be
            ' JK_Poczta_CrLF and reserved characters encoded by the caller; e.g. to "a@b", subject
            ' "X", body "Hi" without footer yields "mailto:a@b?subject=X&body=Hi", and a blank
            ' subject drops both "subject=" and the "&".
            System.Diagnostics.Process.Start("mailto:" & JK_Poczta_Adres_Do.Trim & "?" & IIf(JK_Poczta_Temat.Trim <> "", "subject=" & JK_Poczta_Temat, "") & IIf(JK_Poczta_Temat.Trim <> "", "&", "") & "body=" & JK_Poczta_Tresc & JK_Linia1 & JK_Linia2)
            ' An empty message marks success; JK_Wyslij_PoczteSMTP reads this value when it falls
            ' back to this method.
            _Bledy_Ostatni_Komunikat = ""
        Catch Exc As Exception
            Call _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! Brak dostępu do domyślnego programu pocztowego!||", Exc, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

    End Sub


    'Wysyłanie poczty przez Protokuł SMTP
    Public Function JK_Wyslij_PoczteSMTP(_Od As String, _Do As String, _Dw As String, _Temat As String, _Wiadomosc As String, _Convert_RTF2Html As Boolean, _Is_HTML As Boolean, Optional _Lista_Zalacznikow As ArrayList = Nothing, Optional _Czy_Wysylka_Z_GarlaTo As Boolean = False) As Boolean
        ' With a blank recipient nothing is sent and the function ends without Return, so it
        ' yields False.
        If _Czy_Wysylka_Z_GarlaTo = True Then
            If String.Concat(_Do, "").Trim = "" Then
                'burze obcego użytkonika nie wysylamy
            Else
                Return jK_Wyslij_PoczteSMTP_GarlaTo(_Do, _Temat, _Wiadomosc, _Convert_RTF2Html, _Is_HTML, _Lista_Zalacznikow)
            End If
        Else
            Call JK_Czy_Demo_DLL("JK_Wyslij_PoczteSMTP")
            ' The key is ensured before reading; when the value is "True" the message goes through
            ' mailto without footer and the result is True only if _Bledy_Ostatni_Komunikat is
            ' empty afterwards.
            Rejestr_CzyJest_DopiszJakNieMa("SMTP_Wylaczone", "True")
            If Rejestr_Odczytaj("SMTP_Wylaczone", False) = "True" Then
                'uzytkownik wylazyl, to pracuj na starym Systemie
                Call JK_Wyslij_Poczte(_Do, _Temat, _Wiadomosc, False)
                Return _Bledy_Ostatni_Komunikat = ""
            End If

            ' Both start as Nothing so the Finally block disposes only what was actually created.
            Dim JK_SMTP As Net.Mail.SmtpClient = Nothing
            Dim JK_Poczta As Net.Mail.MailMessage = Nothing
            Dim _Temp As String
            Try
                JK_Poczta = New Net.Mail.MailMessage
                If _Od.Trim = "" Then
                    JK_Poczta.From = New MailAddress(Rejestr_Odczytaj("SMTP_eMail", False))
                Else
                    JK_Poczta.From = New MailAddress(_Od)
                End If

                If _Do.Trim.Length > 0 Then
                    ' Pieces are not trimmed, and an empty piece such as the one after a trailing
                    ' ";" in "a@x;" makes MailAddress throw, which the outer Catch turns into
                    ' False.
                    For Each _Temp In _Do.Split(";")
                        JK_Poczta.To.Add(New MailAddress(_Temp))
                    Next
                End If

                'lista Adresów biorăca kopie
                If _Dw.Trim.Length > 0 Then
                    For Each _Temp In _Dw.Split(";")
                        JK_Poczta.CC.Add(New MailAddress(_Temp))
                    Next
                End If

                JK_Poczta.Subject = _Temat
                'Join the attachment collection
                Try
                    If IsNothing(_Lista_Zalacznikow) = False Then
                        For Each _Nazwa_Zalacznika As String In _Lista_Zalacznikow
                            ' The extension is the text after the last dot, compared
                            ' case-insensitively: "Raport.v2.pdf" gives "PDF"; PDF and ZIP files
                            ' get an explicit media type, others keep the constructor's default.
                            Dim _Extension As String() = _Nazwa_Zalacznika.Split(".")
                            If _Extension(_Extension.Length - 1).ToUpper.Trim = "PDF" Then
                                Dim attachment = New System.Net.Mail.Attachment(_Nazwa_Zalacznika)
                                attachment.ContentType.MediaType = "application/pdf"
                                JK_Poczta.Attachments.Add(attachment)
                            ElseIf _Extension(_Extension.Length - 1).ToUpper.Trim = "ZIP" Then
                                Dim attachment = New System.Net.Mail.Attachment(_Nazwa_Zalacznika)
                                attachment.ContentType.MediaType = "application/zip"
                                JK_Poczta.Attachments.Add(attachment)
                            Else
                                JK_Poczta.Attachments.Add(New System.Net.Mail.Attachment(_Nazwa_Zalacznika))
                            End If
                        Next
                    End If

                Catch ex As Exception
                    ' A failing attachment, such as a missing file, is reported with its own
                    ' message and returns False; the outer Finally still disposes the message.
                    Call _Bledy_Obsluga_Komunikatow_Catch("#CBłąd (JK_Wyslij_PoczteSMTP => Załączniki)! ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
                    Return False
                End Try

                'Wiadomość może być w postaci czystego Tekstu, HTML, lub RTF 
                If _Is_HTML Then
                    JK_Poczta.IsBodyHtml = True
                    JK_Poczta.Body = _Wiadomosc
                Else
                    If _Convert_RTF2Html = True Then
                        Dim XRtf As New RTFtoHTML
                        XRtf.rtf = _Wiadomosc
                        JK_Poczta.IsBodyHtml = True
                        JK_Poczta.Body = XRtf.html
                    Else
                        JK_Poczta.IsBodyHtml = False
                        JK_Poczta.Body = _Wiadomosc
                    End If
                End If
                'Aby nie uzyskać błędu, ustawiamy właściwość BodyEncoding na System.Text.Encoding.GetEncoding("iso-8859-2")

                If JK_Poczta.IsBodyHtml = False Then
                    ' Only plain-text bodies get this encoding here, unlike
                    ' jK_Wyslij_PoczteSMTP_GarlaTo, which sets it for every body.
                    JK_Poczta.BodyEncoding = System.Text.Encoding.GetEncoding("iso-8859-2")
                End If

                _Temp = JK_Kr(JK_Kr(Rejestr_Odczytaj("SMTP_Pass", False), False, ""), False, "") ' deszyfracja
                ' After JK_Kr is applied twice, the first 10 and last 8 characters are dropped: a
                ' 30-character result keeps characters 11 to 22, i.e. 12 characters; a result
                ' shorter than 18 gives Mid a negative length, which throws and ends in False.
                _Temp = Mid(_Temp, 11)
                _Temp = Mid(_Temp, 1, _Temp.Length - 8)

                ' The port string from the registry is converted to Integer implicitly under
                ' Option Strict Off; a non-numeric value throws and is caught below.
                JK_SMTP = New Net.Mail.SmtpClient(Rejestr_Odczytaj("SMTP_Host", False), Rejestr_Odczytaj("SMTP_port", False))
                JK_SMTP.TargetName = Rejestr_Odczytaj("Service Provider Name (SPN)", False)
                ' "TAK" in any letter case switches the option on; because Credentials is assigned
                ' on the next line, that explicit login and password replace whatever this setting
                ' placed there.
                JK_SMTP.UseDefaultCredentials = IIf(Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta", False).ToString.ToUpper = "TAK", True, False)
                JK_SMTP.Credentials = New System.Net.NetworkCredential(Rejestr_Odczytaj("SMTP_Login", False), _Temp)
                JK_SMTP.EnableSsl = IIf(Rejestr_Odczytaj("SMTP_SSL", False).ToString.ToUpper = "TAK", True, False)
                JK_SMTP.DeliveryMethod = SmtpDeliveryMethod.Network
                JK_SMTP.Send(JK_Poczta)
                _Bledy_Ostatni_Komunikat = ""
                Return True
            Catch ex As Exception
                Call _Bledy_Obsluga_Komunikatow_Catch("#CBłąd (JK_Wyslij_PoczteSMTP)! ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
                Return False
            Finally
                ' Disposing the message also releases the attachments' file handles; this runs on
                ' every exit, including the early Return False for attachments.
                If JK_Poczta IsNot Nothing Then JK_Poczta.Dispose()
                If JK_SMTP IsNot Nothing Then JK_SMTP.Dispose()
            End Try
        End If

    End Function

    'Wysyłanie poczty przez Protokuł SMTP
    Private Function jK_Wyslij_PoczteSMTP_GarlaTo(_Do As String, _Temat As String, _Wiadomosc As String, _Convert_RTF2Html As Boolean, _Is_HTML As Boolean, Optional _Lista_Zalacznikow As ArrayList = Nothing) As Boolean
        Dim jK_SMTP As Net.Mail.SmtpClient = Nothing
        Dim jK_Poczta As Net.Mail.MailMessage = Nothing
        Try
            jK_Poczta = New Net.Mail.MailMessage
            If _Do.Trim.Length > 0 Then
                For Each JK_Do_Kogo As String In _Do.Split(";")
                    jK_Poczta.To.Add(New MailAddress(JK_Do_Kogo))
                Next
            End If
            ' Sender and a copy recipient are fixed rather than taken from parameters or the
            ' registry.
            jK_Poczta.From = New MailAddress("service@vendor.example")
            jK_Poczta.CC.Add(New MailAddress("service@vendor.example"))
            jK_Poczta.Subject = _Temat

            'Join the attachment collection
            If IsNothing(_Lista_Zalacznikow) = False Then
                ' Attachments get no explicit media type here, whatever their extension.
                For Each _Nazwa_Zalacznika As String In _Lista_Zalacznikow
                    jK_Poczta.Attachments.Add(New System.Net.Mail.Attachment(_Nazwa_Zalacznika))
                Next
            End If

            If _Is_HTML Then
                jK_Poczta.Body = _Wiadomosc
                jK_Poczta.IsBodyHtml = True
            Else
                If _Convert_RTF2Html = True Then
                    Dim XRtf As New RTFtoHTML
                    XRtf.rtf = _Wiadomosc
                    jK_Poczta.Body = XRtf.html
                    jK_Poczta.IsBodyHtml = True
                Else
                    jK_Poczta.Body = _Wiadomosc
                    jK_Poczta.IsBodyHtml = False
                End If
            End If

            'Aby nie uzyskac błędu, ustawiamy właściwość BodyEncoding na System.Text.Encoding.GetEncoding("iso-8859-2")
            jK_Poczta.BodyEncoding = System.Text.Encoding.GetEncoding("iso-8859-2")

            ' Host and port are fixed; the port string is converted to Integer implicitly.
            jK_SMTP = New Net.Mail.SmtpClient("vendor.example", "587")

            ' TargetName comes from a registry value stored under a fixed key name.
            jK_SMTP.TargetName = Rejestr_Odczytaj("SMTPSVC/garlato.pl", False)
            jK_SMTP.UseDefaultCredentials = True
            jK_SMTP.Credentials = New System.Net.NetworkCredential("service@vendor.example", "<SMTP_PASSWORD>")
            jK_SMTP.EnableSsl = True
            jK_SMTP.DeliveryMethod = SmtpDeliveryMethod.Network
            jK_SMTP.Send(jK_Poczta)
            ' Clearing the last message marks success in the same way as the other senders.
            _Bledy_Ostatni_Komunikat = ""
            Return True
        Catch ex As Exception
            Call _Bledy_Obsluga_Komunikatow_Catch("#CBłąd (jK_Wyslij_PoczteSMTP_GarlaTo)! ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
            Return False
        Finally
            If jK_Poczta IsNot Nothing Then jK_Poczta.Dispose()
            If jK_SMTP IsNot Nothing Then jK_SMTP.Dispose()
        End Try
    End Function

End Module
