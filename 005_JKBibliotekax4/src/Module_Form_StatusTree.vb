''' <summary>
''' Keeps one shared status window and lets callers add and update entries in its tree from anywhere
''' in the program. The add and change routines both recreate the window when it is missing or
''' disposed, show it if hidden, and then act on TreeView_Status_ALL. The target node is chosen from
''' a level value: a fixed root key of -1, positions tracked by JK_TreeView, or, where supported, an
''' explicit node ID. Nothing is added or changed when _Czy_Uzywac_Nowe_Okno_Statusu is False, and
''' closing works only on a live window.
''' </summary>
Public Module Module_Form_StatusTree

    Public Form_StatusTree_Bledow As Integer = 0
    Public Form_StatusTree_Ostrzezen As Integer = 0
    Public Form_StatusTree_Czy_Drukowanie As Boolean = False
    Public Form_StatusTree_Status_Blad As Boolean = False
    ''' <summary>
    ''' The single window instance shared by every routine here. It is rebuilt on demand when
    ''' Nothing or disposed, so callers never create it themselves.
    ''' </summary>
    Public Form_StatusTree_Formatka As JK_Form_StatusTree = Nothing
    Public Form_StatusTree_Button_WyslijPoczte As Boolean = True
    Public Form_StatusTree_Ostatni_Komunikat As String = ""
    Public JK_Form_StatusTree_Czy_Lista_Ukryta As Boolean = False

    ''' <summary>
    ''' Adds a text entry under the node picked by _Poziom and returns the key from
    ''' Form_StatusTree_Dodaj_Opis_wew. It can then restyle a second node chosen by
    ''' _Zmien_Rowniez_Ikone_Na_Poziomie. With the defaults, it adds under the current node and then
    ''' updates the root (-1).
    ''' </summary>
    Public Function Form_StatusTree_Opis_AddNew(_Status As JK_TreeView._TN_Status, Tekst As String,
                           Optional ByVal _Poziom As JK_TreeView._TN_Poziom = JK_TreeView._TN_Poziom.Current_Node,
                           Optional _Node_ID As Integer = -1,
                           Optional _Ikona As JK_Funkcje_Graficzne._TN_Image = JK_Funkcje_Graficzne._TN_Image.Puste,
                           Optional _Ukryj_Liste As Boolean = False,
                           Optional _kolor As JK_Funkcje_Graficzne._Tlo = JK_Funkcje_Graficzne._Tlo.Bialy,
                           Optional ByVal _Zmien_Rowniez_Ikone_Na_Poziomie As JK_TreeView._TN_Poziom = JK_TreeView._TN_Poziom.Top_of_Top) As Integer

        ' With the status window turned off, Exit Function returns the Integer default, 0.
        If _Czy_Uzywac_Nowe_Okno_Statusu = False Then Exit Function
        Module_JK_Licencja.JK_Czy_Demo_DLL("Form_StatusTree_Opis_Dodaj")
        ' The Nothing test must come before the IsDisposed test, because reading IsDisposed on
        ' Nothing would throw.
        If IsNothing(Form_StatusTree_Formatka) Then Form_StatusTree_Formatka = New JK_Form_StatusTree
        If Form_StatusTree_Formatka.IsDisposed Then Form_StatusTree_Formatka = New JK_Form_StatusTree
        If Form_StatusTree_Formatka.Visible = False Then Form_StatusTree_Formatka.Show()

        Dim Zwrot_Key As Integer = 0

        ' The parent key is -1 for the root, or a position tracked by JK_TreeView. Specific_Node
        ' has no case here, so nothing is added and Zwrot_Key stays 0.
        Select Case _Poziom
            Case JK_TreeView._TN_Poziom.Top_of_Top
                Zwrot_Key = Form_StatusTree_Formatka.Form_StatusTree_Dodaj_Opis_wew(-1, Tekst, _Status, _Ikona, _Ukryj_Liste, _kolor)
            Case JK_TreeView._TN_Poziom.Top_of_current
                Zwrot_Key = Form_StatusTree_Formatka.Form_StatusTree_Dodaj_Opis_wew(JK_TreeView._Top_of_current, Tekst, _Status, _Ikona, _Ukryj_Liste, _kolor)
            Case JK_TreeView._TN_Poziom.Parent_of_current
                Zwrot_Key = Form_StatusTree_Formatka.Form_StatusTree_Dodaj_Opis_wew(JK_TreeView._Parent_of_current, Tekst, _Status, _Ikona, _Ukryj_Liste, _kolor)
            Case JK_TreeView._TN_Poziom.Current_Node
                Zwrot_Key = Form_StatusTree_Formatka.Form_StatusTree_Dodaj_Opis_wew(JK_TreeView._Current_Node, Tekst, _Status, _Ikona, _Ukryj_Liste, _kolor)
        End Select

        If IsNothing(_Zmien_Rowniez_Ikone_Na_Poziomie) = False Then

            ' Applies the same status, colour and icon to another node and passes Nothing as the
            ' text. Specific_Node uses _Node_ID, so with its default of -1 it targets the same key
            ' as Top_of_Top.
            Select Case _Zmien_Rowniez_Ikone_Na_Poziomie

                Case JK_TreeView._TN_Poziom.Top_of_Top
                    JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, -1, _Status, _kolor, _Ikona, Nothing)

                Case JK_TreeView._TN_Poziom.Top_of_current
                    JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Top_of_current, _Status, _kolor, _Ikona, Nothing)
                Case JK_TreeView._TN_Poziom.Parent_of_current
                    JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Parent_of_current, _Status, _kolor, _Ikona, Nothing)
                Case JK_TreeView._TN_Poziom.Current_Node
                    JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Current_Node, _Status, _kolor, _Ikona, Nothing)
                Case JK_TreeView._TN_Poziom.Specific_Node
                    JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, _Node_ID, _Status, _kolor, _Ikona, Nothing)

            End Select

        End If

        Return Zwrot_Key

    End Function

    ''' <summary>
    ''' Updates an existing node's status, colour, icon and text through JK_TreeView_Zmien without
    ''' adding anything. Unlike the add routine, it forwards _Tekst and handles Specific_Node
    ''' through _Node_ID.
    ''' </summary>
    Public Sub Form_StatusTree_Opis_Zmien(_Status As JK_TreeView._TN_Status, Optional ByVal _Tekst As String = Nothing,
                                          Optional ByVal _Poziom As JK_TreeView._TN_Poziom = JK_TreeView._TN_Poziom.Current_Node,
                                          Optional _Node_ID As Integer = -1,
                                          Optional _Ikona As JK_Funkcje_Graficzne._TN_Image = JK_Funkcje_Graficzne._TN_Image.Puste,
                                          Optional _Ukryj_Liste As Boolean = False,
                                          Optional _Kolor As JK_Funkcje_Graficzne._Tlo = JK_Funkcje_Graficzne._Tlo.Bialy)

        If _Czy_Uzywac_Nowe_Okno_Statusu = False Then Exit Sub
        Module_JK_Licencja.JK_Czy_Demo_DLL("Form_StatusTree_Opis_Zmien")

        ' Shares the add routine's lazy recreation, so a change request on a closed window opens a
        ' fresh one.
        If IsNothing(Form_StatusTree_Formatka) Then Form_StatusTree_Formatka = New JK_Form_StatusTree
        If Form_StatusTree_Formatka.IsDisposed Then Form_StatusTree_Formatka = New JK_Form_StatusTree
        If Form_StatusTree_Formatka.Visible = False Then Form_StatusTree_Formatka.Show()

        Select Case _Poziom
            Case JK_TreeView._TN_Poziom.Top_of_Top
                JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, -1, _Status, _Kolor, _Ikona, _Tekst)
            Case JK_TreeView._TN_Poziom.Top_of_current
                JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Top_of_current, _Status, _Kolor, _Ikona, _Tekst)
            Case JK_TreeView._TN_Poziom.Parent_of_current
                JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Parent_of_current, _Status, _Kolor, _Ikona, _Tekst)
            Case JK_TreeView._TN_Poziom.Current_Node
                JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, JK_TreeView._Current_Node, _Status, _Kolor, _Ikona, _Tekst)
            Case JK_TreeView._TN_Poziom.Specific_Node
                JK_TreeView.JK_TreeView_Zmien(Form_StatusTree_Formatka.TreeView_Status_ALL, _Node_ID, _Status, _Kolor, _Ikona, _Tekst)
        End Select

    End Sub

    ''' <summary>
    ''' Closes the shared window if it exists and is not disposed. This routine does not check
    ''' _Czy_Uzywac_Nowe_Okno_Statusu, so it runs even when the window feature is off.
    ''' </summary>
    Public Sub Form_StatusTree_Zamknij_Okno()

        Module_JK_Licencja.JK_Czy_Demo_DLL("Dodaj_Opis")

        If IsNothing(Form_StatusTree_Formatka) Then Exit Sub
        If Form_StatusTree_Formatka.IsDisposed Then Exit Sub
        ' A hidden window is shown before Close is called on it.
        If Form_StatusTree_Formatka.Visible = False Then Form_StatusTree_Formatka.Show()

        Form_StatusTree_Formatka.Close()

    End Sub


End Module
