Imports JK_Bibliotekax_4

Public Class MyApp_Par_Dodatkowe_Tests

    <Fact>
    Public Sub AddNew_rejestruje_domyslna_nie_nadpisuje_zmienionej_a_opcje_ja_zapisuja()
        ' Both names are deleted first, so AddNew finds them missing and writes the default value.
        JK_Rejestry.Rejestr_Usun("Test - parametr")
        JK_Rejestry.Rejestr_Usun("Test - wybór")
        Dim _Par As New JK_Struktury.MyApp_Par_Dodatkowe_Class
        _Par.AddNew("Test - parametr", "10", "Grupa")
        ' Passing a list of choices makes the entry a ComboBox. It is Lista(1) because it was
        ' added second.
        _Par.AddNew("Test - wybór", "Tak", "Grupa", {"Tak", "Nie"})
        Assert.Equal("10", JK_Rejestry.Rejestr_Odczytaj("Test - parametr", False))
        Assert.Equal(JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, _Par.Lista(1).Typ)

        JK_Rejestry.Rejestr_Zapisz("Test - parametr", "25", False)
        ' With False, the existing registry value (25) is kept and the name is not added to Lista
        ' a second time. With True, the default 10 overwrites it.
        _Par.AddNew(False, "Test - parametr", "10", "Grupa")
        Assert.Equal("25", JK_Rejestry.Rejestr_Odczytaj("Test - parametr", False))
        Assert.Single(_Par.Lista.Where(Function(p) p.Nazwa = "Test - parametr"))
        _Par.AddNew(True, "Test - parametr", "10", "Grupa")
        Assert.Equal("10", JK_Rejestry.Rejestr_Odczytaj("Test - parametr", False))
    End Sub

    <Fact>
    Public Sub Opcje_programu_pokazuja_parametry_i_zapisuja_zmiane_do_rejestru()
        JK_Rejestry.Rejestr_Usun("Test - opcja")
        ' The entry goes into the shared MyApp_Par_Dodatkowe list. JK_Form_Opcje shows it as a
        ' grid row with the name in cell 1 and the value in cell 2.
        Module_JK_Funkcje.MyApp_Par_Dodatkowe.AddNew("Test - opcja", "Nie", "Grupa", {"Tak", "Nie"})
        Using _Forma As New JK_Form_Opcje
            _Forma.Show()
            Dim _DGV As DataGridView = _Forma.Controls.Find("DGV_Opcje", True)(0)
            Dim _Wiersz As DataGridViewRow = _DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value = "Test - opcja")
            Assert.IsType(Of DataGridViewComboBoxCell)(_Wiersz.Cells(2))
            Assert.Equal("Nie", _Wiersz.Cells(2).Value)
            ' Only the grid cell changes here. The registry holds Tak only after Button_Zapisz,
            ' which also closes the form with OK.
            _Wiersz.Cells(2).Value = "Tak"
            CType(_Forma.Controls.Find("Button_Zapisz", True)(0), Button).PerformClick()
            Assert.Equal(DialogResult.OK, _Forma.DialogResult)
        End Using
        Assert.Equal("Tak", JK_Rejestry.Rejestr_Odczytaj("Test - opcja", False))
    End Sub

End Class
