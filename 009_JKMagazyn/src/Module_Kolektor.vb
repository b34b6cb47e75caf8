' Runs the external program Data_Read.exe, then replays each line of the dane.txt file it leaves
' as keystrokes into the DGV_WZ_ELEM key handler, as if the text were typed there. While this
' runs, the refresh timer is stopped. On failure, GenerujDokumenty_BLAD is set. If a table refresh
' is already underway, nothing is imported.
Imports System.IO
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Funkcje

Module Module_Kolektor

    Public Sub __Kolektor()

        JK_Magazyn.DGV_WZ_ELEM.Focus()

        ' Shows the notice with Komunikat1._czas set to 5, then puts it back to 2.
        If _Odswiezanie_Tabeli = True Then

            Komunikat1.Label_Nazwa_Z_EAN.Text = "Uwaga!"
            Komunikat1.Label_Opis.Text = "Odświeżanie danych, proszę czekać..."
            Komunikat1._czas = 5

            Komunikat1.ShowDialog(JK_Magazyn)

            Komunikat1._czas = 2

            Exit Sub
        End If

        JK_Magazyn.Timer_Odswiez.Enabled = False

        GenerujDokumenty.GenerujDokumenty_BLAD = False

        Form_Status_Dodaj_Opis("Rozpoczynam wczytywanie danych z kolektora.", False)

        JK_Magazyn.DGV_WZ_ELEM.ClearSelection()

        Try


            Dim _Proces As Process = New System.Diagnostics.Process

            _Proces.StartInfo.FileName = "Data_Read.exe"
            _Proces.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            _Proces.Start()

            ' Blocks until the program exits, so dane.txt is complete before it is read.
            _Proces.WaitForExit()

            _Proces.Close()

            Dim _Odczyt As StreamReader = New StreamReader("dane.txt")

            Try

            Dim _Text As String = ""

            Do While True

                _Text = ""

                Try

                    _Text = _Odczyt.ReadLine


                    _Text = _Text.Trim


                Catch ex As Exception

                End Try

                ' At end of file, ReadLine gives Nothing and Trim throws, which leaves _Text
                ' empty. A blank line mid-file also ends the loop.
                If String.Concat(_Text, "").ToString.Trim = "" Then

                    Exit Do
                End If

                ' The carriage return acts as Enter, so "abc" sends a, b, c, then vbCr.
                _Text += vbCr


                JK_Magazyn.DGV_WZ_ELEM.ClearSelection()

                For Each _Znak In _Text

                    Wcisnieto_Klwaisz_DGV_WZ_Elem(_Znak, True)


                Next


            Loop

            Finally
                _Odczyt.Close()
            End Try

            System.IO.File.Delete("dane.txt")

            oo()

        Catch ex As Exception

            ' On any error, dane.txt is not deleted. The closing message and timer restart still
            ' run.
            Form_Status_Dodaj_Opis("#CBłąd odczytu danych z kolektora! Sprawdź kolektor!", False)
            GenerujDokumenty.GenerujDokumenty_BLAD = True

        End Try

        Form_Status_Dodaj_Opis("Zakończono wczytywanie danych z kolektora.", False)

        JK_Magazyn.Timer_Odswiez.Enabled = True


    End Sub


End Module
