Public Module JK_Module1
    Public JK_Ikona_Programu As System.Drawing.Icon = My.Resources.ZENTEZO_IC_16x161
    Public JK_strona_WWW As String = "www.vendor.example"
    Public JK_strona_WWW2 As String = "www.vendor-com.example"
    ' Kept once, as each read of My.Resources.JK_soft gives a new image.
    Friend ReadOnly JK_Logo_Autora_Domyslne As Bitmap = My.Resources.JK_soft
    ''' <summary>
    ''' Starts as the shared default logo and is replaced only when Ustaw_Dane_Dystrybutora assigns
    ''' a new bitmap.
    ''' </summary>
    Public JK_Logo_Autora As Bitmap = JK_Logo_Autora_Domyslne
    Public JK_Form_Autor_Text As String = "Autor"

    Public DGV_Par_Dodatkowe As ArrayList
    ''' <summary>
    ''' Chooses the status target in _Bledy_Obsluga_Komunikatow_Catch: True sends messages to the
    ''' status tree, False to Form_Status_Dodaj_Opis.
    ''' </summary>
    Public _Czy_Uzywac_Nowe_Okno_Statusu As Boolean
    Public Operatorzy_Parametry As New ArrayList
    ''' <summary>
    ''' The Boolean flags are initialised with 0, which Visual Basic converts to False.
    ''' </summary>
    Public Logowanie_Param_1 As Boolean = 0
    Public Logowanie_Param_2 As Boolean = 0
    Public Logowanie_Param_3 As Boolean = 0
    Public Logowanie_Param_4 As Boolean = 0
    Public Logowanie_Param_5 As Boolean = 0
    Public Logowanie_Param_6 As Boolean = 0
    Public Logowanie_Param_7 As Boolean = 0
    Public Logowanie_Param_8 As Boolean = 0
    Public Logowanie_Param_9 As Boolean = 0
    Public Logowanie_ParamT_1 As String = ""
    Public Logowanie_ParamT_2 As String = ""
    Public Logowanie_ParamT_3 As String = ""
    Public Logowanie_ParamT_4 As String = ""
    Public Logowanie_ParamT_5 As String = ""
    Public Logowanie_ParamT_6 As String = ""
    Public Logowanie_ParamT_7 As String = ""
    Public Logowanie_ParamT_8 As String = ""
    Public Logowanie_ParamT_9 As String = ""


    ''' <summary>
    ''' The next three switches decide where error text goes. By default it goes to the log and a
    ''' message box, but not to the status window.
    ''' </summary>
    Public _Bledy_Do_Statusu As Boolean = False
    Public _Bledy_Do_Logu As Boolean = True
    Public _Bledy_Do_Komunikatu As Boolean = True
    Public _Bledy_Ostatni_Komunikat As String = ""

    ''' <summary>
    ''' _ex is typed Object, so Message and InnerException are read late-bound and any object passed
    ''' in must expose both.
    ''' </summary>
    Sub _Bledy_Obsluga_Komunikatow_Catch(ByVal _Komunikat As String, Optional ByVal _ex As Object = Nothing, Optional ByVal _Tlo As JK_Funkcje_Graficzne._Tlo = JK_Funkcje_Graficzne._Tlo.Czerwony, Optional ByVal _Ikona As JK_Funkcje_Graficzne._Ikona = JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        If Not IsNothing(_ex) Then
            If Not IsNothing(_ex.InnerException) Then
                ' Only one level of inner exception is added. For example, "Save failed" with
                ' message "A" and inner message "B" becomes "Save failed A ===> B".
                _Komunikat = _Komunikat & " " & _ex.Message & " ===> " & _ex.InnerException.Message
            Else
                _Komunikat = _Komunikat & " " & _ex.Message
            End If
        End If

        ' The final text is kept here so it can be read after this call returns, and the log,
        ' status and dialog steps all use it.
        _Bledy_Ostatni_Komunikat = _Komunikat
        If _Bledy_Do_Logu Then
            LOG_Zapisz_do_LOGu(_Bledy_Ostatni_Komunikat, "", "Ścieżka do plików LOG")
        End If
        If _Bledy_Do_Statusu Then
            If _Czy_Uzywac_Nowe_Okno_Statusu Then
                ' A "#C" prefix marks an error line with a red background, "#P" a warning with
                ' orange, and anything else a normal white line. Mid(_Komunikat, 3) drops the
                ' prefix, so "#CNo file" shows as "No file".
                If Mid(_Komunikat, 1, 2) = "#C" Then
                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Blad, Mid(_Komunikat, 3), JK_TreeView._TN_Poziom.Current_Node, -1, JK_Funkcje_Graficzne._TN_Image.Uwaga, False, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_TreeView._TN_Poziom.Top_of_Top)
                ElseIf Mid(_Komunikat, 1, 2) = "#P" Then
                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Ostrzezenie, Mid(_Komunikat, 3), JK_TreeView._TN_Poziom.Current_Node, -1, JK_Funkcje_Graficzne._TN_Image.Uwaga, False, JK_Funkcje_Graficzne._Tlo.Pomaranczowy, JK_TreeView._TN_Poziom.Top_of_Top)
                Else
                    Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, _Komunikat, JK_TreeView._TN_Poziom.Current_Node, -1, JK_Funkcje_Graficzne._TN_Image.Uwaga, False, JK_Funkcje_Graficzne._Tlo.Bialy, JK_TreeView._TN_Poziom.Top_of_Top)
                End If
            Else
                ' The older status window receives the whole text, including any "#C" or "#P"
                ' prefix.
                Form_Status_Dodaj_Opis(_Bledy_Ostatni_Komunikat, False)
            End If
        End If
        If _Bledy_Do_Komunikatu Then
            ' The dialog text goes through Komunikat_Podziel with "|" as the separator and still
            ' includes any prefix.
            JK_Komunikat(_Tlo, _Ikona, "", Komunikat_Podziel(_Bledy_Ostatni_Komunikat, "|"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End If
    End Sub

    ''' <summary>
    ''' _Form is late-bound and must have Icon, NotifyIcon1 and TSMI_WWW members. The assigned
    ''' values are shared by the whole program.
    ''' </summary>
    Sub Ustaw_Dane_Dystrybutora(ByVal _Form As Object, ByVal _JK_Logo_Autora As Bitmap, ByVal _JK_Ikona_Programu As System.Drawing.Icon, ByVal _JK_Form_Autor_Text As String, ByVal _JK_Adres_WWW As String, ByVal _JK_Poczta_Adres_Dla_Bledow As String)
        JK_Logo_Autora = _JK_Logo_Autora
        JK_Ikona_Programu = _JK_Ikona_Programu
        _Form.Icon = _JK_Ikona_Programu
        _Form.NotifyIcon1.Icon = _JK_Ikona_Programu
        JK_Form_Autor_Text = _JK_Form_Autor_Text
        _Form.TSMI_WWW.Text = _JK_Adres_WWW
        JK_strona_WWW = _JK_Adres_WWW
        ' Both web address fields receive the same address.
        JK_strona_WWW2 = _JK_Adres_WWW
        JK_Poczta_Adres_Dla_Bledow = _JK_Poczta_Adres_Dla_Bledow
    End Sub
End Module
