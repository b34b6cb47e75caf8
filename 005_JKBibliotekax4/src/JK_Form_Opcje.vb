''' <summary>
''' Opcje programu: lista parametrów dodatkowych (MyApp_Par_Dodatkowe) z wartościami z rejestru.
''' Zapisz zapisuje zmienione wartości do rejestru.
''' </summary>
Public Class JK_Form_Opcje

    ''' <summary>
    ''' Each parameter gets one row, sorted by Grupa. Column 1 holds the name, which is also the
    ''' registry key that Button_Zapisz_Click writes back. The value is read from the registry, with
    ''' Wartosc_Domyslna passed as the default.
    ''' </summary>
    Private Sub JK_Form_Opcje_Load(sender As Object, e As EventArgs) Handles Me.Load
        DGV_Opcje.Rows.Clear()
        For Each _Par As JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy In Module_JK_Funkcje.MyApp_Par_Dodatkowe.Lista.OrderBy(Function(p) p.Grupa)
            Dim _Wiersz As Integer = DGV_Opcje.Rows.Add(_Par.Grupa, _Par.Nazwa, "")
            Dim _Wartosc As String = JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa(_Par.Nazwa, _Par.Wartosc_Domyslna).ToString
            ' Only ComboBox-type parameters that have a Lista_Wartosci get a drop-down cell; every
            ' other row keeps its plain text cell.
            If _Par.Typ = JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox AndAlso Not IsNothing(_Par.Lista_Wartosci) Then
                Dim _Combo As New DataGridViewComboBoxCell
                _Combo.Items.AddRange(_Par.Lista_Wartosci)
                ' A value already stored in the registry but missing from the list is added to the
                ' items, because a DataGridViewComboBoxCell rejects a value that is not among its
                ' Items.
                If Not _Par.Lista_Wartosci.Contains(_Wartosc) Then _Combo.Items.Add(_Wartosc)
                DGV_Opcje.Rows(_Wiersz).Cells(2) = _Combo
            End If
            ' The value is set after any cell swap, since the new combo cell starts empty.
            DGV_Opcje.Rows(_Wiersz).Cells(2).Value = _Wartosc
        Next
    End Sub

    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        ' EndEdit commits a cell still being edited, so the value just typed is saved too.
        DGV_Opcje.EndEdit()
        For Each _Wiersz As DataGridViewRow In DGV_Opcje.Rows
            ' Every row is written, whether it was edited or not. A cell left as Nothing is saved
            ' as "".
            JK_Rejestry.Rejestr_Zapisz(_Wiersz.Cells(1).Value.ToString, (_Wiersz.Cells(2).Value & "").ToString, False)
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_Anuluj_Click(sender As Object, e As EventArgs) Handles Button_Anuluj.Click
        ' Nothing is written to the registry.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
