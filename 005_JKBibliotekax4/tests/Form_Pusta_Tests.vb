Imports JK_Bibliotekax_4

''' <summary>
''' Menu konfiguracji okna Form_Pusta, na którym stoją wszystkie programy.
''' </summary>
Public Class Form_Pusta_Tests

    <Fact>
    Public Sub Menu_otwiera_opcje_umowe_i_gwarancje_zapisuje_jezyk_autostart_i_reset_okna()
        ' Clearing the saved language means the later PL click must write it. The licence date
        ' value is written before the form is created, so it is already set when the form starts.
        JK_Rejestry.Rejestr_Usun("Jezyk_Interfejsu")
        JK_Rejestry.Rejestr_Zapisz("Parametry L data", "2026-12-01", False)
        Using _Okna As New Okna_Dialogowe, _Forma As New Form_Pusta
            _Forma.Show()
            Application.DoEvents()
            ' Showing the form and pumping messages must store its window settings under
            ' "Formatka_" plus the form name. The reset step at the end expects this entry to be
            ' gone.
            Assert.NotEqual("", JK_Rejestry.Rejestr_OdczytajPath("Ustawienia okien", "Formatka_" & _Forma.Name, False) & "")

            ' JK_Form_Autor to przypomnienie wersji DEMO, pokazywane co kilka wywołań.
            _Forma.TSMI_Opcje.PerformClick()
            _Forma.TSMI_UmowaLicencyjna.PerformClick()
            _Forma.TSMI_Gwarancja.PerformClick()
            _Forma.TSMI_UstawieniaSMTP.PerformClick()
            ' Each captured message starts with the window name before the first "|".
            ' JK_Form_Licencja is expected twice, once for the agreement and once for the
            ' warranty. JK_Form_Autor entries are dropped because they appear only on some calls.
            Assert.Equal({"JK_Form_Opcje", "JK_Form_Licencja", "JK_Form_Licencja", "JK_Form_Poczta_SMTP_Ustawienia"}, _Okna.Komunikaty.Select(Function(k) k.Split("|"c)(0).Trim).Where(Function(n) n <> "JK_Form_Autor").ToArray)

            _Forma.TSMI_PL.PerformClick()
            Assert.Equal("PL", JK_Rejestry.Rejestr_Odczytaj("Jezyk_Interfejsu", False))

            Dim _Byl As Boolean = JK_Rejestry.Rejestr_Run_Czy_jest()
            ' The test only checks that the autostart entry flips from whatever state it had
            ' before. It does not check which state it ends in.
            _Forma.TSB_Konfig.ShowDropDown()
            _Forma.TSMI_AutoStart.PerformClick()
            Assert.NotEqual(_Byl, JK_Rejestry.Rejestr_Run_Czy_jest())
            _Forma.TSB_Konfig.HideDropDown()

            ' The reset item sits one level down under TSMI_RestetujPolozenieOkna, so it is
            ' reached by name through two DropDownItems lookups.
            CType(_Forma.TSB_Konfig.DropDownItems("TSMI_RestetujPolozenieOkna"), ToolStripMenuItem).DropDownItems("TSMI_RestetujPolozenieOknaBiezacego").PerformClick()
            Assert.Equal("", JK_Rejestry.Rejestr_OdczytajPath("Ustawienia okien", "Formatka_" & _Forma.Name, False) & "")
            Assert.Contains("Ustawienia okna zostały zresetowane!", _Okna.Komunikaty.Last)
        End Using
    End Sub

End Class
