''' <summary>
''' Fills the ComboBox_Bazy_Wielofirmowosc of the given form with database entries according to the
''' license number _Licencja_WersjaNr, using late binding on the form object. A number of 1 or less
''' disables the combo and adds only _Serwer_Baza_Akronim. Any number above 1 shows TS_Srodkowy with
''' a button that opens JK_Form_Licencje_Baz. From 2 to 998 the list is read behind a progress
''' window, filtered and capped at the license number; 999 lists every active database with no cap.
''' Any exception ends the fill and goes to the Catch block.
''' </summary>
Public Module Module_OPT
    Public Sub JK_OPT_Wielofirmowosc(ByVal _Form As Object)
        Dim Progress As New JK_Progress
        Try
            ' _Form is an Object, so these members are resolved at run time; a form without them
            ' raises an exception that the Catch block takes.
            _Form.ComboBox_Bazy_Wielofirmowosc.Enabled = _Licencja_WersjaNr > 1
            'jeżeli licencja jest 1 to
            If _Licencja_WersjaNr <= 1 Then
                ' dla 1 Wersji jest zawsze 1-a baza firmy - jest to default
                _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(_Serwer_Baza_Akronim)
                _Form.ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0
            End If

            If _Licencja_WersjaNr > 1 Then
                _Form.TS_Srodkowy.Visible = True
                ' Add(text, image) creates a ToolStripButton, and VB's relaxed delegate conversion
                ' lets the parameterless JK_Licencje_Baz serve as its Click handler.
                Dim ToolStripLicencje As ToolStripButton = _Form.TS_Srodkowy.Items.Add("", My.Resources.LicencjeBaz_16x16)
                ToolStripLicencje.ToolTipText = "Dostępne licencje baz danych (firm)."
                AddHandler ToolStripLicencje.Click, AddressOf JK_Licencje_Baz
                ToolStripLicencje.Name = "Licencje_Baz"


            End If

            ' Numbers above 999 enter none of the list branches, so they get only the toolbar
            ' button.
            If _Licencja_WersjaNr > 1 And _Licencja_WersjaNr < 999 Then
                JK_Progres_Pokaz_Center_Form(_Form, Progress)
                Dim SQL_Text As String = ""

                SQL_Text &= "declare @Dostep_Serwer  as nvarchar(100) " & vbNewLine
                ' When several active rows exist, SELECT into a variable keeps the value from the
                ' last row read.
                SQL_Text &= "SELECT @Dostep_Serwer = Baz_Dostep" & _
                            " FROM CDN.Bazy " & _
                            "WHERE (Baz_Nieaktywna = 0)   " & vbNewLine
                ' These three steps keep the field between the first and second comma after four
                ' characters are dropped: "abcdX,SRV,Y" becomes "X,SRV,Y", then "SRV,Y", then
                ' "SRV".
                SQL_Text &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,5,500) " & vbNewLine
                SQL_Text &= "set @Dostep_Serwer = SUBSTRING(@Dostep_Serwer,CHARINDEX(',', @Dostep_Serwer)+1,500) " & vbNewLine
                SQL_Text &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,1,charindex(',',@Dostep_Serwer)-1) " & vbNewLine

                SQL_Text &= "declare @SQL as nvarchar(1000) " & vbNewLine
                ' The dynamic query returns every row of cdn.bazy, inactive ones included, with
                ' Dostep built as "[SRV].[database name]".
                SQL_Text &= "set @sql = 'SELECT Baz_Nazwa, Baz_NazwaBazy, ''[' + @Dostep_Serwer + '].['' + Baz_NazwaBazy + '']'' as Dostep from cdn.bazy   ' " & vbNewLine
                SQL_Text &= "execute sp_executesql @Sql " & vbNewLine
                Dim Tabela_Bazy As DataTable = Tabela_WykonajPolecenie_ExecuteReader(SQL_Text, True, 0)
                Application.DoEvents()
                Dim Licz_Baz As Integer = 0
                For Each rw As DataRow In Tabela_Bazy.Rows
                    Application.DoEvents()
                    If _Licencja_Dodatkowe_Bazy_NIPy.Trim <> "" Then
                        SQL_Text = ""
                        SQL_Text &= "declare @SQL as nvarchar(1000) " & vbNewLine
                        ' Quotes are doubled because the Dostep prefix sits inside the quoted @sql
                        ' literal.
                        SQL_Text &= "set @sql = 'SELECT Fir_Wartosc as NIP from " & rw.Item("Dostep").ToString.Replace("'", "''") & ".CDN.Firma where Fir_Numer=1101   ' " & vbNewLine
                        SQL_Text &= "execute sp_executesql @Sql " & vbNewLine
                        Dim Tabela_Licencje As DataTable = Module_JK_Tabele.Tabela_WykonajPolecenie_ExecuteReader(SQL_Text, True, 0)
                        ' Rows(0) expects the query to return a row; an empty result throws and
                        ' ends the whole fill. The NIP value is looked up in the ';'-separated
                        ' list.
                        If Array.IndexOf(_Licencja_Dodatkowe_Bazy_NIPy.Split(CChar(";")), Tabela_Licencje.Rows(0).Item("NIP")) > -1 Then
                            ' A database is added only when Sprawdz_Licencje_Bazy returns False.
                            ' With license number 3, the loop stops after the third added entry.
                            If Sprawdz_Licencje_Bazy(rw.Item("Baz_NazwaBazy")) = False Then
                                Application.DoEvents()
                                Licz_Baz += 1
                                ' Entries take the form "Baz_Nazwa;Baz_NazwaBazy".
                                _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(rw.Item("Baz_Nazwa") & ";" & rw.Item("Baz_NazwaBazy"))
                                If Licz_Baz >= _Licencja_WersjaNr Then Exit For
                            End If
                        End If
                    Else
                        If Sprawdz_Licencje_Bazy(rw.Item("Baz_NazwaBazy")) = False Then
                            Application.DoEvents()
                            Licz_Baz += 1
                            _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(rw.Item("Baz_Nazwa") & ";" & rw.Item("Baz_NazwaBazy"))
                            If Licz_Baz >= _Licencja_WersjaNr Then Exit For
                        End If


                    End If
                Next

                Application.DoEvents()
                ' Called for the current database, with its return value discarded.
                Sprawdz_Licencje_Bazy(_Serwer_Baza)
                Application.DoEvents()
                If _Form.ComboBox_Bazy_Wielofirmowosc.Items.Count > 0 Then
                    _Form.ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0
                End If

                JK_Progres_Ukryj(Progress)

            End If

            If _Licencja_WersjaNr = 999 Then
                ' Wersja bez ograniczeń 999 ilość baz :  _Licencja_WersjaNr = 999
                Application.DoEvents()
                ' This branch reads only active databases, sorted by name, with no license check,
                ' no cap and no SelectedIndex change.
                Dim Tabela_Bazy As DataTable = Module_JK_Tabele.Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", _
                                                                              "CDN.Bazy", _
                                                                              "(Baz_Nieaktywna = 0)", _
                                                                              "Baz_Nazwa", True, 0)
                For Each rw1 As DataRow In Tabela_Bazy.Rows
                    Application.DoEvents()
                    _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(rw1.Item("Baz_Nazwa") & ";" & rw1.Item("Baz_NazwaBazy"))
                    Application.DoEvents()
                Next
            End If

        Catch ex As Exception
            oo()
        End Try
    End Sub
    Public Sub JK_Licencje_Baz()
        Dim f As New JK_Form_Licencje_Baz
        f.ShowDialog()
    End Sub

End Module
