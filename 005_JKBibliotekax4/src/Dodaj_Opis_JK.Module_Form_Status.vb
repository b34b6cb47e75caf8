Public Module Module_Form_Status


    Public Form_Status_Bledow As Integer = 0
    Public Form_Status_Ostrzezen As Integer = 0

    Public Form_Status_Czy_Drukowanie As Boolean = False
    Public Form_Status_Status_Blad As Boolean = False
    Public Form_Status_Formatka As JK_Form_Status = Nothing
    Public Form_Status_Button_WyslijPoczte As Boolean = True
    Public Form_Status_Ostatni_Komunikat As String = ""

    ''' <summary>
    ''' One shared status window is reused; it is created when missing or already closed, and shown
    ''' when hidden. The three options after _Ukryj_Liste are those of the programs' call form;
    ''' they all pass "", False, False, which is what this window always does.
    ''' </summary>
    Public Sub Form_Status_Dodaj_Opis(ByVal Tekst As String, Optional ByVal _Ukryj_Liste As Boolean = False, Optional ByVal _Opcja_3 As String = "", Optional ByVal _Opcja_4 As Boolean = False, Optional ByVal _Opcja_5 As Boolean = False)
        If _Czy_Uzywac_Nowe_Okno_Statusu Then Exit Sub 'Zawsze jesli włączona opcja nowego okna to niczego niszczyć!
        Call JK_Czy_Demo_DLL("Dodaj_Opis")

        If IsNothing(Form_Status_Formatka) Then
            Form_Status_Formatka = New JK_Form_Status
        End If
        ' A closed window is disposed and cannot be shown again, so a fresh one replaces it.
        If Form_Status_Formatka.IsDisposed Then
            Form_Status_Formatka = New JK_Form_Status
        End If
        If Form_Status_Formatka.Visible = False Then Form_Status_Formatka.Show()
        Form_Status_Formatka.Form_Status_Dodaj_Opis_wew(Tekst, _Ukryj_Liste, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)

    End Sub

    ''' <summary>
    ''' Starts a new run of statuses: the counters and the last message are cleared and an open
    ''' window's list is emptied.
    ''' </summary>
    Public Sub Form_Status_Kasuj_Poprzedne_Statusy()
        Form_Status_Bledow = 0
        Form_Status_Ostrzezen = 0
        Form_Status_Status_Blad = False
        Form_Status_Ostatni_Komunikat = ""
        If Not IsNothing(Form_Status_Formatka) AndAlso Not Form_Status_Formatka.IsDisposed Then
            Form_Status_Formatka.DGV_Status.DataSource = Nothing
            Form_Status_Formatka.DGV_Status.Rows.Clear()
            Form_Status_Formatka.Label1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closing a shown window disposes it, so the next Form_Status_Dodaj_Opis creates a new one.
    ''' </summary>
    Public Sub Form_Status_Zamknij_Okno()
        Call JK_Czy_Demo_DLL("Dodaj_Opis")

        If IsNothing(Form_Status_Formatka) Then
            Form_Status_Formatka = New JK_Form_Status
        End If
        If Form_Status_Formatka.IsDisposed Then
            Form_Status_Formatka = New JK_Form_Status
        End If
        If Form_Status_Formatka.Visible = False Then Form_Status_Formatka.Show()
        Form_Status_Formatka.Close()

    End Sub

End Module
