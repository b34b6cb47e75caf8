Partial Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    Friend WithEvents Button_Wydruk3 As Button
    Friend WithEvents Button_Wydruk2 As Button
    Friend WithEvents Button_Do_Wybor_Dok As Button
    Friend WithEvents Label_Wydr_dok As Label
    Friend WithEvents Button_Wydruk1 As Button
    Friend WithEvents Button_Do_Wylogowania As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents ContextMenuStrip_Odswiez As ContextMenuStrip
    Friend WithEvents TSS_Odswiez_10s As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_15s As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_30s As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_1m As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_2m As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_5m As ToolStripMenuItem
    Friend WithEvents TSS_Odswiez_Teraz As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ContextMenuStrip_Konfiguracja As ContextMenuStrip
    Friend WithEvents UkryjZakończoneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PokazujTylkoMojeINieRozpoczęteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_Zamknij_Dokument As Button
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents KolorujWierszeWTabelachToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_Kolektor As Button
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents DrukujEtykietyPomocniczeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DrukujEtykietyPracownikówToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents KomunikatyGłosoweToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_Drukuj_EAN_ORYG As Button
    Friend WithEvents DGV_WZ_ID As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_Blokada As DataGridViewImageColumn
    Friend WithEvents DGV_WZ_Dokument As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_Przeterminowany As DataGridViewImageColumn
    Friend WithEvents DGV_WZ_Status As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_DATA As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_TERMIN As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_Opis As DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel_Uwagi_Do_Dokumentu As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox_Uwagi_Do_Dokumentu As TextBox
    Friend WithEvents Button_Zamknij_Karton As Button
    Friend WithEvents DGV_WZ_ELEM_ICO As DataGridViewImageColumn
    Friend WithEvents DGV_WZ_ELEM_OPER As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_ELEMID As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_KOD As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_EAN As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_EAN2 As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Ilosc As DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Ilosc_Skan As DataGridViewTextBoxColumn

End Class
