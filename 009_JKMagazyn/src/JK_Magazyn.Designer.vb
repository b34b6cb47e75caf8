Partial Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Magazyn))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_L_Wydruk_Dokumentow = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel_L_Wylogowanie = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel_L_Dokument = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel_L_Logowanie = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel_L_Zakonczenie = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel_L_Wprowadzanie = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel_Wprowadzanie_Danych = New System.Windows.Forms.Panel
        Me.Button_Zamknij_Karton = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.DGV_WZ_ELEM = New System.Windows.Forms.DataGridView
        Me.DGV_WZ_ELEM_ICO = New System.Windows.Forms.DataGridViewImageColumn
        Me.DGV_WZ_ELEM_OPER = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_ELEMID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_KOD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_EAN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_EAN2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Ilosc_Skan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_NR_ART = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Netto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_visible = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DGV_WZ_ELEM_Operator1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_EAN_X = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_ELEM_TwrID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel_Uwagi_Do_Dokumentu = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox_Uwagi_Do_Dokumentu = New System.Windows.Forms.TextBox
        Me.Button_Drukuj_EAN_ORYG = New System.Windows.Forms.Button
        Me.Button_Kolektor = New System.Windows.Forms.Button
        Me.Button_Drukuj_EAN = New System.Windows.Forms.Button
        Me.Label_Wybrany_Dokument = New System.Windows.Forms.Label
        Me.Button_Zapis_Dokumentu = New System.Windows.Forms.Button
        Me.Button_Zmiana_Dokumentu = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel_Wybor_Dokumentu = New System.Windows.Forms.Panel
        Me.Button_Drukuj_Dok = New System.Windows.Forms.Button
        Me.Button_Do_Wprowadzanie = New System.Windows.Forms.Button
        Me.Button_Do_Logowanie = New System.Windows.Forms.Button
        Me.DGV_WZ = New System.Windows.Forms.DataGridView
        Me.DGV_WZ_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_Blokada = New System.Windows.Forms.DataGridViewImageColumn
        Me.DGV_WZ_Dokument = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_Przeterminowany = New System.Windows.Forms.DataGridViewImageColumn
        Me.DGV_WZ_Status = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_DATA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_TERMIN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV_WZ_Opis = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox_Dokument = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel_Wylogowanie = New System.Windows.Forms.Panel
        Me.Button_Wyloguj = New System.Windows.Forms.Button
        Me.Button_Do_Zakonczenie = New System.Windows.Forms.Button
        Me.Button_Do_Wybor_Dokumentow = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel_Wydruki = New System.Windows.Forms.Panel
        Me.Button_Wydruk4 = New System.Windows.Forms.Button
        Me.Button_Wydruk3 = New System.Windows.Forms.Button
        Me.Button_Wydruk2 = New System.Windows.Forms.Button
        Me.Button_Do_Wybor_Dok = New System.Windows.Forms.Button
        Me.Label_Wydr_dok = New System.Windows.Forms.Label
        Me.Button_Wydruk1 = New System.Windows.Forms.Button
        Me.Button_Do_Wylogowania = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel_Zapis_Dokumentu = New System.Windows.Forms.Panel
        Me.Button_Zamknij_Dokument = New System.Windows.Forms.Button
        Me.Label_Zapis_Dokumentu = New System.Windows.Forms.Label
        Me.Button_Pomin_Zmiany = New System.Windows.Forms.Button
        Me.Button_Zapisz_Zmiany = New System.Windows.Forms.Button
        Me.Button_Powrot_Do_Wprowadzanie = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel_Logowanie = New System.Windows.Forms.Panel
        Me.Button_Koniec = New System.Windows.Forms.Button
        Me.Button_Do_Wybor_Dokumentu = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox_Logowanie = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Timer_DataGodzina = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Odswiez = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip_Odswiez = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSS_Odswiez_Teraz = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSS_Odswiez_10s = New System.Windows.Forms.ToolStripMenuItem
        Me.TSS_Odswiez_15s = New System.Windows.Forms.ToolStripMenuItem
        Me.TSS_Odswiez_30s = New System.Windows.Forms.ToolStripMenuItem
        Me.TSS_Odswiez_1m = New System.Windows.Forms.ToolStripMenuItem
        Me.TSS_Odswiez_2m = New System.Windows.Forms.ToolStripMenuItem
        Me.TSS_Odswiez_5m = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip_Konfiguracja = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UkryjZakończoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.KolorujWierszeWTabelachToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.KomunikatyGłosoweToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.DrukujEtykietyPomocniczeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DrukujEtykietyPracownikówToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.Panel_L_Wydruk_Dokumentow.SuspendLayout()
        Me.Panel_L_Wylogowanie.SuspendLayout()
        Me.Panel_L_Dokument.SuspendLayout()
        Me.Panel_L_Logowanie.SuspendLayout()
        Me.Panel_L_Zakonczenie.SuspendLayout()
        Me.Panel_L_Wprowadzanie.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel_Wprowadzanie_Danych.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DGV_WZ_ELEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Uwagi_Do_Dokumentu.SuspendLayout()
        Me.Panel_Wybor_Dokumentu.SuspendLayout()
        CType(Me.DGV_WZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Wylogowanie.SuspendLayout()
        Me.Panel_Wydruki.SuspendLayout()
        Me.Panel_Zapis_Dokumentu.SuspendLayout()
        Me.Panel_Logowanie.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip_Odswiez.SuspendLayout()
        Me.ContextMenuStrip_Konfiguracja.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.ClientSize = New System.Drawing.Size(115, 0)
        _Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel_L_Wydruk_Dokumentow)
        Me.Panel1.Controls.Add(Me.Panel_L_Wylogowanie)
        Me.Panel1.Controls.Add(Me.Panel_L_Dokument)
        Me.Panel1.Controls.Add(Me.Panel_L_Logowanie)
        Me.Panel1.Controls.Add(Me.Panel_L_Zakonczenie)
        Me.Panel1.Controls.Add(Me.Panel_L_Wprowadzanie)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 532)
        Me.Panel1.TabIndex = 1
        '
        'Panel_L_Wydruk_Dokumentow
        '
        Me.Panel_L_Wydruk_Dokumentow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Wydruk_Dokumentow.BackgroundImage = CType(resources.GetObject("Panel_L_Wydruk_Dokumentow.BackgroundImage"), System.Drawing.Image)
        Me.Panel_L_Wydruk_Dokumentow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Wydruk_Dokumentow.Controls.Add(Me.Label16)
        Me.Panel_L_Wydruk_Dokumentow.Location = New System.Drawing.Point(3, 402)
        Me.Panel_L_Wydruk_Dokumentow.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Wydruk_Dokumentow.Name = "Panel_L_Wydruk_Dokumentow"
        Me.Panel_L_Wydruk_Dokumentow.Size = New System.Drawing.Size(113, 55)
        Me.Panel_L_Wydruk_Dokumentow.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 55)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Wydruk dokumentów"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_L_Wylogowanie
        '
        Me.Panel_L_Wylogowanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Wylogowanie.BackgroundImage = CType(resources.GetObject("Panel_L_Wylogowanie.BackgroundImage"), System.Drawing.Image)
        Me.Panel_L_Wylogowanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Wylogowanie.Controls.Add(Me.Label5)
        Me.Panel_L_Wylogowanie.Location = New System.Drawing.Point(3, 463)
        Me.Panel_L_Wylogowanie.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Wylogowanie.Name = "Panel_L_Wylogowanie"
        Me.Panel_L_Wylogowanie.Size = New System.Drawing.Size(113, 55)
        Me.Panel_L_Wylogowanie.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 55)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wylogowanie"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_L_Dokument
        '
        Me.Panel_L_Dokument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Dokument.BackgroundImage = CType(resources.GetObject("Panel_L_Dokument.BackgroundImage"), System.Drawing.Image)
        Me.Panel_L_Dokument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Dokument.Controls.Add(Me.Label2)
        Me.Panel_L_Dokument.Location = New System.Drawing.Point(3, 74)
        Me.Panel_L_Dokument.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Dokument.Name = "Panel_L_Dokument"
        Me.Panel_L_Dokument.Size = New System.Drawing.Size(113, 55)
        Me.Panel_L_Dokument.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 55)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Wybór dokumentu"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_L_Logowanie
        '
        Me.Panel_L_Logowanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Logowanie.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_L_Logowanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Logowanie.Controls.Add(Me.Label1)
        Me.Panel_L_Logowanie.Location = New System.Drawing.Point(3, 13)
        Me.Panel_L_Logowanie.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Logowanie.Name = "Panel_L_Logowanie"
        Me.Panel_L_Logowanie.Size = New System.Drawing.Size(113, 55)
        Me.Panel_L_Logowanie.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 55)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Logowanie"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_L_Zakonczenie
        '
        Me.Panel_L_Zakonczenie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Zakonczenie.BackgroundImage = CType(resources.GetObject("Panel_L_Zakonczenie.BackgroundImage"), System.Drawing.Image)
        Me.Panel_L_Zakonczenie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Zakonczenie.Controls.Add(Me.Label4)
        Me.Panel_L_Zakonczenie.Location = New System.Drawing.Point(3, 341)
        Me.Panel_L_Zakonczenie.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Zakonczenie.Name = "Panel_L_Zakonczenie"
        Me.Panel_L_Zakonczenie.Size = New System.Drawing.Size(113, 55)
        Me.Panel_L_Zakonczenie.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 55)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Zapis dokumentu"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_L_Wprowadzanie
        '
        Me.Panel_L_Wprowadzanie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_L_Wprowadzanie.BackgroundImage = CType(resources.GetObject("Panel_L_Wprowadzanie.BackgroundImage"), System.Drawing.Image)
        Me.Panel_L_Wprowadzanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_L_Wprowadzanie.Controls.Add(Me.Label3)
        Me.Panel_L_Wprowadzanie.Location = New System.Drawing.Point(3, 135)
        Me.Panel_L_Wprowadzanie.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel_L_Wprowadzanie.Name = "Panel_L_Wprowadzanie"
        Me.Panel_L_Wprowadzanie.Size = New System.Drawing.Size(113, 200)
        Me.Panel_L_Wprowadzanie.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 200)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Wprowadzanie danych"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.Controls.Add(Me.Panel_Zapis_Dokumentu)
        Me.Panel7.Controls.Add(Me.Panel_Logowanie)
        Me.Panel7.Controls.Add(Me.Panel_Wprowadzanie_Danych)
        Me.Panel7.Controls.Add(Me.Panel_Wybor_Dokumentu)
        Me.Panel7.Controls.Add(Me.Panel_Wylogowanie)
        Me.Panel7.Controls.Add(Me.Panel_Wydruki)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(125, 18)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0, 15, 15, 15)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1015, 508)
        Me.Panel7.TabIndex = 2
        '
        'Panel_Wprowadzanie_Danych
        '
        Me.Panel_Wprowadzanie_Danych.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Wprowadzanie_Danych.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Zamknij_Karton)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Drukuj_EAN_ORYG)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Kolektor)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Drukuj_EAN)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Label_Wybrany_Dokument)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Zapis_Dokumentu)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Button_Zmiana_Dokumentu)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Label14)
        Me.Panel_Wprowadzanie_Danych.Controls.Add(Me.Label15)
        Me.Panel_Wprowadzanie_Danych.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wprowadzanie_Danych.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Wprowadzanie_Danych.Name = "Panel_Wprowadzanie_Danych"
        Me.Panel_Wprowadzanie_Danych.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Wprowadzanie_Danych.TabIndex = 88
        '
        'Button_Zamknij_Karton
        '
        Me.Button_Zamknij_Karton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij_Karton.BackgroundImage = CType(resources.GetObject("Button_Zamknij_Karton.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij_Karton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij_Karton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zamknij_Karton.Image = My.Resources.Resources.DRUKUJ_EAN
        Me.Button_Zamknij_Karton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Zamknij_Karton.Location = New System.Drawing.Point(492, 389)
        Me.Button_Zamknij_Karton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Zamknij_Karton.Name = "Button_Zamknij_Karton"
        Me.Button_Zamknij_Karton.Size = New System.Drawing.Size(91, 52)
        Me.Button_Zamknij_Karton.TabIndex = 95
        Me.Button_Zamknij_Karton.TabStop = False
        Me.Button_Zamknij_Karton.Text = "Zamknij" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "karton"
        Me.Button_Zamknij_Karton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Zamknij_Karton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DGV_WZ_ELEM, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Uwagi_Do_Dokumentu, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(18, 118)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(982, 266)
        Me.TableLayoutPanel2.TabIndex = 94
        '
        'DGV_WZ_ELEM
        '
        Me.DGV_WZ_ELEM.AccessibleName = ""
        Me.DGV_WZ_ELEM.AllowUserToAddRows = False
        Me.DGV_WZ_ELEM.AllowUserToDeleteRows = False
        Me.DGV_WZ_ELEM.AllowUserToResizeRows = False
        Me.DGV_WZ_ELEM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_WZ_ELEM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_WZ_ELEM.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_WZ_ELEM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_WZ_ELEM.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ_ELEM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_WZ_ELEM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_WZ_ELEM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_WZ_ELEM_ICO, Me.DGV_WZ_ELEM_OPER, Me.DGV_WZ_ELEM_ELEMID, Me.DGV_WZ_ELEM_KOD, Me.DGV_WZ_ELEM_Nazwa, Me.DGV_WZ_ELEM_EAN, Me.DGV_WZ_ELEM_EAN2, Me.DGV_WZ_ELEM_Ilosc, Me.DGV_WZ_ELEM_Ilosc_Skan, Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka, Me.DGV_WZ_ELEM_NR_ART, Me.DGV_WZ_ELEM_Netto, Me.DGV_WZ_ELEM_Brutto, Me.DGV_WZ_ELEM_visible, Me.DGV_WZ_ELEM_Operator1, Me.DGV_WZ_ELEM_EAN_X, Me.DGV_WZ_ELEM_TwrID})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_WZ_ELEM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_WZ_ELEM.EnableHeadersVisualStyles = False
        Me.DGV_WZ_ELEM.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_WZ_ELEM.Location = New System.Drawing.Point(0, 0)
        Me.DGV_WZ_ELEM.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_WZ_ELEM.MultiSelect = False
        Me.DGV_WZ_ELEM.Name = "DGV_WZ_ELEM"
        Me.DGV_WZ_ELEM.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ_ELEM.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_WZ_ELEM.RowHeadersVisible = False
        Me.DGV_WZ_ELEM.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Times New Roman", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_WZ_ELEM.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_WZ_ELEM.RowTemplate.Height = 18
        Me.DGV_WZ_ELEM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_WZ_ELEM.Size = New System.Drawing.Size(982, 196)
        Me.DGV_WZ_ELEM.TabIndex = 86
        '
        'DGV_WZ_ELEM_ICO
        '
        Me.DGV_WZ_ELEM_ICO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_WZ_ELEM_ICO.Frozen = True
        Me.DGV_WZ_ELEM_ICO.HeaderText = ""
        Me.DGV_WZ_ELEM_ICO.Image = My.Resources.Resources.FLAGA_ZIELONA_16x16
        Me.DGV_WZ_ELEM_ICO.Name = "DGV_WZ_ELEM_ICO"
        Me.DGV_WZ_ELEM_ICO.ReadOnly = True
        Me.DGV_WZ_ELEM_ICO.Width = 5
        '
        'DGV_WZ_ELEM_OPER
        '
        Me.DGV_WZ_ELEM_OPER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_OPER.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_WZ_ELEM_OPER.HeaderText = "Oper."
        Me.DGV_WZ_ELEM_OPER.Name = "DGV_WZ_ELEM_OPER"
        Me.DGV_WZ_ELEM_OPER.ReadOnly = True
        Me.DGV_WZ_ELEM_OPER.Width = 5
        '
        'DGV_WZ_ELEM_ELEMID
        '
        Me.DGV_WZ_ELEM_ELEMID.DataPropertyName = "TrE_TrEID"
        Me.DGV_WZ_ELEM_ELEMID.HeaderText = "Elem_ID"
        Me.DGV_WZ_ELEM_ELEMID.Name = "DGV_WZ_ELEM_ELEMID"
        Me.DGV_WZ_ELEM_ELEMID.ReadOnly = True
        Me.DGV_WZ_ELEM_ELEMID.Visible = False
        '
        'DGV_WZ_ELEM_KOD
        '
        Me.DGV_WZ_ELEM_KOD.DataPropertyName = "TrE_TwrKod"
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_KOD.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_WZ_ELEM_KOD.HeaderText = "Kod towaru"
        Me.DGV_WZ_ELEM_KOD.Name = "DGV_WZ_ELEM_KOD"
        Me.DGV_WZ_ELEM_KOD.ReadOnly = True
        Me.DGV_WZ_ELEM_KOD.Visible = False
        Me.DGV_WZ_ELEM_KOD.Width = 87
        '
        'DGV_WZ_ELEM_Nazwa
        '
        Me.DGV_WZ_ELEM_Nazwa.DataPropertyName = "TrE_TwrNazwa"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_Nazwa.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_WZ_ELEM_Nazwa.HeaderText = "Nazwa"
        Me.DGV_WZ_ELEM_Nazwa.Name = "DGV_WZ_ELEM_Nazwa"
        Me.DGV_WZ_ELEM_Nazwa.ReadOnly = True
        Me.DGV_WZ_ELEM_Nazwa.Visible = False
        Me.DGV_WZ_ELEM_Nazwa.Width = 86
        '
        'DGV_WZ_ELEM_EAN
        '
        Me.DGV_WZ_ELEM_EAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_WZ_ELEM_EAN.DataPropertyName = "TrE_TwrEAN"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_EAN.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_WZ_ELEM_EAN.HeaderText = "EAN"
        Me.DGV_WZ_ELEM_EAN.Name = "DGV_WZ_ELEM_EAN"
        Me.DGV_WZ_ELEM_EAN.ReadOnly = True
        Me.DGV_WZ_ELEM_EAN.Width = 66
        '
        'DGV_WZ_ELEM_EAN2
        '
        Me.DGV_WZ_ELEM_EAN2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_WZ_ELEM_EAN2.DataPropertyName = "eanZamiennika"
        Me.DGV_WZ_ELEM_EAN2.HeaderText = "Zamiennik EAN"
        Me.DGV_WZ_ELEM_EAN2.Name = "DGV_WZ_ELEM_EAN2"
        Me.DGV_WZ_ELEM_EAN2.ReadOnly = True
        Me.DGV_WZ_ELEM_EAN2.Width = 128
        '
        'DGV_WZ_ELEM_Ilosc
        '
        Me.DGV_WZ_ELEM_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_WZ_ELEM_Ilosc.DataPropertyName = "TrE_IloscJM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N4"
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_Ilosc.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_WZ_ELEM_Ilosc.HeaderText = "Ilość z WZ"
        Me.DGV_WZ_ELEM_Ilosc.Name = "DGV_WZ_ELEM_Ilosc"
        Me.DGV_WZ_ELEM_Ilosc.ReadOnly = True
        Me.DGV_WZ_ELEM_Ilosc.Width = 80
        '
        'DGV_WZ_ELEM_Ilosc_Skan
        '
        Me.DGV_WZ_ELEM_Ilosc_Skan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N4"
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_Ilosc_Skan.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_WZ_ELEM_Ilosc_Skan.HeaderText = "Ilość kliknięta"
        Me.DGV_WZ_ELEM_Ilosc_Skan.Name = "DGV_WZ_ELEM_Ilosc_Skan"
        Me.DGV_WZ_ELEM_Ilosc_Skan.ReadOnly = True
        Me.DGV_WZ_ELEM_Ilosc_Skan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV_WZ_ELEM_Ilosc_Skan.Width = 70
        '
        'DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka
        '
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.DataPropertyName = "JK_Mag_Elem_Ilosc_Skan_Nadwyzka"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N4"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.HeaderText = "Nadwyżka"
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.Name = "DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka"
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.ReadOnly = True
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka.Width = 80
        '
        'DGV_WZ_ELEM_NR_ART
        '
        Me.DGV_WZ_ELEM_NR_ART.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_WZ_ELEM_NR_ART.DataPropertyName = "Nr_Art"
        Me.DGV_WZ_ELEM_NR_ART.HeaderText = "Nr art."
        Me.DGV_WZ_ELEM_NR_ART.Name = "DGV_WZ_ELEM_NR_ART"
        Me.DGV_WZ_ELEM_NR_ART.ReadOnly = True
        Me.DGV_WZ_ELEM_NR_ART.Width = 72
        '
        'DGV_WZ_ELEM_Netto
        '
        Me.DGV_WZ_ELEM_Netto.DataPropertyName = "netto"
        Me.DGV_WZ_ELEM_Netto.HeaderText = "netto"
        Me.DGV_WZ_ELEM_Netto.Name = "DGV_WZ_ELEM_Netto"
        Me.DGV_WZ_ELEM_Netto.ReadOnly = True
        Me.DGV_WZ_ELEM_Netto.Visible = False
        '
        'DGV_WZ_ELEM_Brutto
        '
        Me.DGV_WZ_ELEM_Brutto.DataPropertyName = "brutto"
        Me.DGV_WZ_ELEM_Brutto.HeaderText = "Brutto"
        Me.DGV_WZ_ELEM_Brutto.Name = "DGV_WZ_ELEM_Brutto"
        Me.DGV_WZ_ELEM_Brutto.ReadOnly = True
        Me.DGV_WZ_ELEM_Brutto.Visible = False
        '
        'DGV_WZ_ELEM_visible
        '
        Me.DGV_WZ_ELEM_visible.DataPropertyName = "WZ_ELEM_visible"
        Me.DGV_WZ_ELEM_visible.HeaderText = "visible"
        Me.DGV_WZ_ELEM_visible.Name = "DGV_WZ_ELEM_visible"
        Me.DGV_WZ_ELEM_visible.ReadOnly = True
        Me.DGV_WZ_ELEM_visible.Visible = False
        '
        'DGV_WZ_ELEM_Operator1
        '
        Me.DGV_WZ_ELEM_Operator1.DataPropertyName = "JK_Mag_Elem_Operator"
        Me.DGV_WZ_ELEM_Operator1.HeaderText = "Oper1"
        Me.DGV_WZ_ELEM_Operator1.Name = "DGV_WZ_ELEM_Operator1"
        Me.DGV_WZ_ELEM_Operator1.ReadOnly = True
        Me.DGV_WZ_ELEM_Operator1.Visible = False
        '
        'DGV_WZ_ELEM_EAN_X
        '
        Me.DGV_WZ_ELEM_EAN_X.DataPropertyName = "TrE_TwrEAN_X"
        Me.DGV_WZ_ELEM_EAN_X.HeaderText = "DGV_WZ_ELEM_EAN_X"
        Me.DGV_WZ_ELEM_EAN_X.Name = "DGV_WZ_ELEM_EAN_X"
        Me.DGV_WZ_ELEM_EAN_X.ReadOnly = True
        Me.DGV_WZ_ELEM_EAN_X.Visible = False
        '
        'DGV_WZ_ELEM_TwrID
        '
        Me.DGV_WZ_ELEM_TwrID.DataPropertyName = "Twr_TwrID"
        Me.DGV_WZ_ELEM_TwrID.HeaderText = "TwrID"
        Me.DGV_WZ_ELEM_TwrID.Name = "DGV_WZ_ELEM_TwrID"
        Me.DGV_WZ_ELEM_TwrID.ReadOnly = True
        Me.DGV_WZ_ELEM_TwrID.Visible = False
        '
        'Panel_Uwagi_Do_Dokumentu
        '
        Me.Panel_Uwagi_Do_Dokumentu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Uwagi_Do_Dokumentu.Controls.Add(Me.Label17)
        Me.Panel_Uwagi_Do_Dokumentu.Controls.Add(Me.TextBox_Uwagi_Do_Dokumentu)
        Me.Panel_Uwagi_Do_Dokumentu.Location = New System.Drawing.Point(0, 196)
        Me.Panel_Uwagi_Do_Dokumentu.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Uwagi_Do_Dokumentu.Name = "Panel_Uwagi_Do_Dokumentu"
        Me.Panel_Uwagi_Do_Dokumentu.Size = New System.Drawing.Size(982, 70)
        Me.Panel_Uwagi_Do_Dokumentu.TabIndex = 87
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 26)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Opis / uwagi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "do dokumentu"
        '
        'TextBox_Uwagi_Do_Dokumentu
        '
        Me.TextBox_Uwagi_Do_Dokumentu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Uwagi_Do_Dokumentu.BackColor = System.Drawing.Color.White
        Me.TextBox_Uwagi_Do_Dokumentu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Uwagi_Do_Dokumentu.ForeColor = System.Drawing.Color.Red
        Me.TextBox_Uwagi_Do_Dokumentu.Location = New System.Drawing.Point(92, 8)
        Me.TextBox_Uwagi_Do_Dokumentu.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Uwagi_Do_Dokumentu.Multiline = True
        Me.TextBox_Uwagi_Do_Dokumentu.Name = "TextBox_Uwagi_Do_Dokumentu"
        Me.TextBox_Uwagi_Do_Dokumentu.ReadOnly = True
        Me.TextBox_Uwagi_Do_Dokumentu.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Uwagi_Do_Dokumentu.Size = New System.Drawing.Size(889, 61)
        Me.TextBox_Uwagi_Do_Dokumentu.TabIndex = 0
        Me.TextBox_Uwagi_Do_Dokumentu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Drukuj_EAN_ORYG
        '
        Me.Button_Drukuj_EAN_ORYG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj_EAN_ORYG.BackgroundImage = CType(resources.GetObject("Button_Drukuj_EAN_ORYG.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_EAN_ORYG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_EAN_ORYG.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj_EAN_ORYG.Image = My.Resources.Resources.DRUKUJ_EAN
        Me.Button_Drukuj_EAN_ORYG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drukuj_EAN_ORYG.Location = New System.Drawing.Point(350, 390)
        Me.Button_Drukuj_EAN_ORYG.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Drukuj_EAN_ORYG.Name = "Button_Drukuj_EAN_ORYG"
        Me.Button_Drukuj_EAN_ORYG.Size = New System.Drawing.Size(136, 52)
        Me.Button_Drukuj_EAN_ORYG.TabIndex = 93
        Me.Button_Drukuj_EAN_ORYG.TabStop = False
        Me.Button_Drukuj_EAN_ORYG.Text = "Druk.EAN orginału (F9)"
        Me.Button_Drukuj_EAN_ORYG.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Drukuj_EAN_ORYG.UseVisualStyleBackColor = True
        '
        'Button_Kolektor
        '
        Me.Button_Kolektor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Kolektor.BackgroundImage = CType(resources.GetObject("Button_Kolektor.BackgroundImage"), System.Drawing.Image)
        Me.Button_Kolektor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Kolektor.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Kolektor.Image = My.Resources.Resources.KOLEKTOR_z
        Me.Button_Kolektor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Kolektor.Location = New System.Drawing.Point(715, 390)
        Me.Button_Kolektor.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Kolektor.Name = "Button_Kolektor"
        Me.Button_Kolektor.Size = New System.Drawing.Size(118, 52)
        Me.Button_Kolektor.TabIndex = 92
        Me.Button_Kolektor.TabStop = False
        Me.Button_Kolektor.Text = "Odczytaj z kolektora"
        Me.Button_Kolektor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Kolektor.UseVisualStyleBackColor = True
        '
        'Button_Drukuj_EAN
        '
        Me.Button_Drukuj_EAN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj_EAN.BackgroundImage = CType(resources.GetObject("Button_Drukuj_EAN.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_EAN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_EAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj_EAN.Image = My.Resources.Resources.DRUKUJ_EAN
        Me.Button_Drukuj_EAN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drukuj_EAN.Location = New System.Drawing.Point(193, 390)
        Me.Button_Drukuj_EAN.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Button_Drukuj_EAN.Name = "Button_Drukuj_EAN"
        Me.Button_Drukuj_EAN.Size = New System.Drawing.Size(151, 52)
        Me.Button_Drukuj_EAN.TabIndex = 91
        Me.Button_Drukuj_EAN.TabStop = False
        Me.Button_Drukuj_EAN.Text = "Generuj / drukuj EAN (F6)"
        Me.Button_Drukuj_EAN.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Drukuj_EAN.UseVisualStyleBackColor = True
        '
        'Label_Wybrany_Dokument
        '
        Me.Label_Wybrany_Dokument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Wybrany_Dokument.BackColor = System.Drawing.Color.White
        Me.Label_Wybrany_Dokument.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Wybrany_Dokument.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Label_Wybrany_Dokument.Location = New System.Drawing.Point(18, 60)
        Me.Label_Wybrany_Dokument.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label_Wybrany_Dokument.Name = "Label_Wybrany_Dokument"
        Me.Label_Wybrany_Dokument.Size = New System.Drawing.Size(982, 42)
        Me.Label_Wybrany_Dokument.TabIndex = 88
        Me.Label_Wybrany_Dokument.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Zapis_Dokumentu
        '
        Me.Button_Zapis_Dokumentu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapis_Dokumentu.BackgroundImage = CType(resources.GetObject("Button_Zapis_Dokumentu.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapis_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapis_Dokumentu.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zapis_Dokumentu.Image = CType(resources.GetObject("Button_Zapis_Dokumentu.Image"), System.Drawing.Image)
        Me.Button_Zapis_Dokumentu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zapis_Dokumentu.Location = New System.Drawing.Point(839, 390)
        Me.Button_Zapis_Dokumentu.Margin = New System.Windows.Forms.Padding(3, 5, 15, 5)
        Me.Button_Zapis_Dokumentu.Name = "Button_Zapis_Dokumentu"
        Me.Button_Zapis_Dokumentu.Size = New System.Drawing.Size(161, 52)
        Me.Button_Zapis_Dokumentu.TabIndex = 85
        Me.Button_Zapis_Dokumentu.TabStop = False
        Me.Button_Zapis_Dokumentu.Text = "Zapis dokumentu (F7)"
        Me.Button_Zapis_Dokumentu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Zapis_Dokumentu.UseVisualStyleBackColor = True
        '
        'Button_Zmiana_Dokumentu
        '
        Me.Button_Zmiana_Dokumentu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Zmiana_Dokumentu.BackgroundImage = CType(resources.GetObject("Button_Zmiana_Dokumentu.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zmiana_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zmiana_Dokumentu.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zmiana_Dokumentu.Image = CType(resources.GetObject("Button_Zmiana_Dokumentu.Image"), System.Drawing.Image)
        Me.Button_Zmiana_Dokumentu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Zmiana_Dokumentu.Location = New System.Drawing.Point(18, 390)
        Me.Button_Zmiana_Dokumentu.Margin = New System.Windows.Forms.Padding(15, 5, 3, 5)
        Me.Button_Zmiana_Dokumentu.Name = "Button_Zmiana_Dokumentu"
        Me.Button_Zmiana_Dokumentu.Size = New System.Drawing.Size(169, 53)
        Me.Button_Zmiana_Dokumentu.TabIndex = 84
        Me.Button_Zmiana_Dokumentu.TabStop = False
        Me.Button_Zmiana_Dokumentu.Text = "Wybór dokumentu (F2)"
        Me.Button_Zmiana_Dokumentu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zmiana_Dokumentu.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label14.Image = CType(resources.GetObject("Label14.Image"), System.Drawing.Image)
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(18, 453)
        Me.Label14.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(982, 50)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Zeskanuj etykietę towaru lub wybierz dokument z listy dokumentów" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "albo zeskanuj odpowie" & _
            "dnią etykietę pomocniczą."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(18, 8)
        Me.Label15.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(982, 42)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Wprowadzanie danych do dokumentu :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Wybor_Dokumentu
        '
        Me.Panel_Wybor_Dokumentu.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Wybor_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.Button_Drukuj_Dok)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.Button_Do_Wprowadzanie)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.Button_Do_Logowanie)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.DGV_WZ)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.Label8)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.TextBox_Dokument)
        Me.Panel_Wybor_Dokumentu.Controls.Add(Me.Label9)
        Me.Panel_Wybor_Dokumentu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wybor_Dokumentu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Wybor_Dokumentu.Name = "Panel_Wybor_Dokumentu"
        Me.Panel_Wybor_Dokumentu.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Wybor_Dokumentu.TabIndex = 1
        '
        'Button_Drukuj_Dok
        '
        Me.Button_Drukuj_Dok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj_Dok.BackgroundImage = CType(resources.GetObject("Button_Drukuj_Dok.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_Dok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_Dok.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Drukuj_Dok.Image = CType(resources.GetObject("Button_Drukuj_Dok.Image"), System.Drawing.Image)
        Me.Button_Drukuj_Dok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Drukuj_Dok.Location = New System.Drawing.Point(227, 406)
        Me.Button_Drukuj_Dok.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Drukuj_Dok.Name = "Button_Drukuj_Dok"
        Me.Button_Drukuj_Dok.Size = New System.Drawing.Size(523, 40)
        Me.Button_Drukuj_Dok.TabIndex = 92
        Me.Button_Drukuj_Dok.TabStop = False
        Me.Button_Drukuj_Dok.Text = "Wydruk dokumentu (F5)"
        Me.Button_Drukuj_Dok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Drukuj_Dok.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Drukuj_Dok.UseVisualStyleBackColor = True
        '
        'Button_Do_Wprowadzanie
        '
        Me.Button_Do_Wprowadzanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Wprowadzanie.BackgroundImage = CType(resources.GetObject("Button_Do_Wprowadzanie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Wprowadzanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Wprowadzanie.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Wprowadzanie.Image = CType(resources.GetObject("Button_Do_Wprowadzanie.Image"), System.Drawing.Image)
        Me.Button_Do_Wprowadzanie.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Do_Wprowadzanie.Location = New System.Drawing.Point(759, 406)
        Me.Button_Do_Wprowadzanie.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Wprowadzanie.Name = "Button_Do_Wprowadzanie"
        Me.Button_Do_Wprowadzanie.Size = New System.Drawing.Size(241, 40)
        Me.Button_Do_Wprowadzanie.TabIndex = 85
        Me.Button_Do_Wprowadzanie.TabStop = False
        Me.Button_Do_Wprowadzanie.Text = "Wprowadzanie danych (F4)"
        Me.Button_Do_Wprowadzanie.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Do_Wprowadzanie.UseVisualStyleBackColor = True
        '
        'Button_Do_Logowanie
        '
        Me.Button_Do_Logowanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Logowanie.BackgroundImage = CType(resources.GetObject("Button_Do_Logowanie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Logowanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Logowanie.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Logowanie.Image = CType(resources.GetObject("Button_Do_Logowanie.Image"), System.Drawing.Image)
        Me.Button_Do_Logowanie.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Do_Logowanie.Location = New System.Drawing.Point(18, 406)
        Me.Button_Do_Logowanie.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Logowanie.Name = "Button_Do_Logowanie"
        Me.Button_Do_Logowanie.Size = New System.Drawing.Size(200, 40)
        Me.Button_Do_Logowanie.TabIndex = 84
        Me.Button_Do_Logowanie.TabStop = False
        Me.Button_Do_Logowanie.Text = "Logowanie (F3)"
        Me.Button_Do_Logowanie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Do_Logowanie.UseVisualStyleBackColor = True
        '
        'DGV_WZ
        '
        Me.DGV_WZ.AccessibleName = ""
        Me.DGV_WZ.AllowUserToAddRows = False
        Me.DGV_WZ.AllowUserToDeleteRows = False
        Me.DGV_WZ.AllowUserToResizeRows = False
        Me.DGV_WZ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_WZ.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_WZ.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_WZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_WZ.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_WZ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_WZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_WZ_ID, Me.DGV_WZ_Blokada, Me.DGV_WZ_Dokument, Me.DGV_WZ_Przeterminowany, Me.DGV_WZ_Status, Me.DGV_WZ_DATA, Me.DGV_WZ_TERMIN, Me.DGV_WZ_Opis})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGV_WZ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_WZ.EnableHeadersVisualStyles = False
        Me.DGV_WZ.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_WZ.Location = New System.Drawing.Point(18, 112)
        Me.DGV_WZ.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.DGV_WZ.MultiSelect = False
        Me.DGV_WZ.Name = "DGV_WZ"
        Me.DGV_WZ.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DGV_WZ.RowHeadersVisible = False
        Me.DGV_WZ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.DGV_WZ.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ.RowTemplate.Height = 18
        Me.DGV_WZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_WZ.Size = New System.Drawing.Size(982, 284)
        Me.DGV_WZ.TabIndex = 83
        Me.DGV_WZ.TabStop = False
        '
        'DGV_WZ_ID
        '
        Me.DGV_WZ_ID.DataPropertyName = "TrN_TrNID"
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ_ID.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGV_WZ_ID.HeaderText = "ID"
        Me.DGV_WZ_ID.Name = "DGV_WZ_ID"
        Me.DGV_WZ_ID.ReadOnly = True
        Me.DGV_WZ_ID.Visible = False
        '
        'DGV_WZ_Blokada
        '
        Me.DGV_WZ_Blokada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_WZ_Blokada.HeaderText = " "
        Me.DGV_WZ_Blokada.Name = "DGV_WZ_Blokada"
        Me.DGV_WZ_Blokada.ReadOnly = True
        Me.DGV_WZ_Blokada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_WZ_Blokada.ToolTipText = "Blokada"
        Me.DGV_WZ_Blokada.Width = 39
        '
        'DGV_WZ_Dokument
        '
        Me.DGV_WZ_Dokument.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_WZ_Dokument.DataPropertyName = "TrN_NumerPelny"
        Me.DGV_WZ_Dokument.HeaderText = "Dokument"
        Me.DGV_WZ_Dokument.Name = "DGV_WZ_Dokument"
        Me.DGV_WZ_Dokument.ReadOnly = True
        Me.DGV_WZ_Dokument.Width = 119
        '
        'DGV_WZ_Przeterminowany
        '
        Me.DGV_WZ_Przeterminowany.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_WZ_Przeterminowany.HeaderText = " "
        Me.DGV_WZ_Przeterminowany.Name = "DGV_WZ_Przeterminowany"
        Me.DGV_WZ_Przeterminowany.ReadOnly = True
        Me.DGV_WZ_Przeterminowany.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_WZ_Przeterminowany.ToolTipText = "Przeterminowany"
        Me.DGV_WZ_Przeterminowany.Width = 39
        '
        'DGV_WZ_Status
        '
        Me.DGV_WZ_Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DGV_WZ_Status.DataPropertyName = "DAt_WartoscTxt"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_WZ_Status.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGV_WZ_Status.HeaderText = "Operator"
        Me.DGV_WZ_Status.Name = "DGV_WZ_Status"
        Me.DGV_WZ_Status.ReadOnly = True
        Me.DGV_WZ_Status.Width = 5
        '
        'DGV_WZ_DATA
        '
        Me.DGV_WZ_DATA.DataPropertyName = "TrN_DataWyst"
        Me.DGV_WZ_DATA.HeaderText = "Data"
        Me.DGV_WZ_DATA.Name = "DGV_WZ_DATA"
        Me.DGV_WZ_DATA.ReadOnly = True
        Me.DGV_WZ_DATA.Visible = False
        '
        'DGV_WZ_TERMIN
        '
        Me.DGV_WZ_TERMIN.DataPropertyName = "TrN_DataOpe"
        Me.DGV_WZ_TERMIN.HeaderText = "TERMIN"
        Me.DGV_WZ_TERMIN.Name = "DGV_WZ_TERMIN"
        Me.DGV_WZ_TERMIN.ReadOnly = True
        Me.DGV_WZ_TERMIN.Visible = False
        '
        'DGV_WZ_Opis
        '
        Me.DGV_WZ_Opis.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_WZ_Opis.DataPropertyName = "TrN_Opis"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_WZ_Opis.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGV_WZ_Opis.HeaderText = "Opis / Uwagi"
        Me.DGV_WZ_Opis.Name = "DGV_WZ_Opis"
        Me.DGV_WZ_Opis.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(18, 453)
        Me.Label8.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(982, 50)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Zeskanuj numer dokumentu lub wybierz dokument z listy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "albo zeskanuj odpowiednią etykietę pomoc" & _
            "niczą."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_Dokument
        '
        Me.TextBox_Dokument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Dokument.BackColor = System.Drawing.Color.White
        Me.TextBox_Dokument.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Dokument.Location = New System.Drawing.Point(18, 60)
        Me.TextBox_Dokument.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.TextBox_Dokument.Multiline = True
        Me.TextBox_Dokument.Name = "TextBox_Dokument"
        Me.TextBox_Dokument.Size = New System.Drawing.Size(982, 42)
        Me.TextBox_Dokument.TabIndex = 7
        Me.TextBox_Dokument.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 8)
        Me.Label9.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(982, 42)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Wybierz dokument."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Wylogowanie
        '
        Me.Panel_Wylogowanie.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Wylogowanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Wylogowanie.Controls.Add(Me.Button_Wyloguj)
        Me.Panel_Wylogowanie.Controls.Add(Me.Button_Do_Zakonczenie)
        Me.Panel_Wylogowanie.Controls.Add(Me.Button_Do_Wybor_Dokumentow)
        Me.Panel_Wylogowanie.Controls.Add(Me.Label10)
        Me.Panel_Wylogowanie.Controls.Add(Me.Label11)
        Me.Panel_Wylogowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wylogowanie.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Wylogowanie.Name = "Panel_Wylogowanie"
        Me.Panel_Wylogowanie.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Wylogowanie.TabIndex = 86
        '
        'Button_Wyloguj
        '
        Me.Button_Wyloguj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wyloguj.BackgroundImage = CType(resources.GetObject("Button_Wyloguj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wyloguj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wyloguj.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Wyloguj.Image = CType(resources.GetObject("Button_Wyloguj.Image"), System.Drawing.Image)
        Me.Button_Wyloguj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wyloguj.Location = New System.Drawing.Point(18, 354)
        Me.Button_Wyloguj.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Wyloguj.Name = "Button_Wyloguj"
        Me.Button_Wyloguj.Size = New System.Drawing.Size(982, 42)
        Me.Button_Wyloguj.TabIndex = 87
        Me.Button_Wyloguj.Text = "Wyloguj (F3) (Piotr Zieliński)"
        Me.Button_Wyloguj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Wyloguj.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Wyloguj.UseVisualStyleBackColor = True
        '
        'Button_Do_Zakonczenie
        '
        Me.Button_Do_Zakonczenie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Zakonczenie.BackgroundImage = CType(resources.GetObject("Button_Do_Zakonczenie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Zakonczenie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Zakonczenie.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Zakonczenie.Image = CType(resources.GetObject("Button_Do_Zakonczenie.Image"), System.Drawing.Image)
        Me.Button_Do_Zakonczenie.Location = New System.Drawing.Point(780, 406)
        Me.Button_Do_Zakonczenie.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Zakonczenie.Name = "Button_Do_Zakonczenie"
        Me.Button_Do_Zakonczenie.Size = New System.Drawing.Size(220, 40)
        Me.Button_Do_Zakonczenie.TabIndex = 85
        Me.Button_Do_Zakonczenie.TabStop = False
        Me.Button_Do_Zakonczenie.Text = "Zakończ program (F12/0)"
        Me.Button_Do_Zakonczenie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Do_Zakonczenie.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Do_Zakonczenie.UseVisualStyleBackColor = True
        '
        'Button_Do_Wybor_Dokumentow
        '
        Me.Button_Do_Wybor_Dokumentow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Wybor_Dokumentow.BackgroundImage = CType(resources.GetObject("Button_Do_Wybor_Dokumentow.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dokumentow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Wybor_Dokumentow.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Wybor_Dokumentow.Image = CType(resources.GetObject("Button_Do_Wybor_Dokumentow.Image"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dokumentow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Do_Wybor_Dokumentow.Location = New System.Drawing.Point(18, 406)
        Me.Button_Do_Wybor_Dokumentow.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Wybor_Dokumentow.Name = "Button_Do_Wybor_Dokumentow"
        Me.Button_Do_Wybor_Dokumentow.Size = New System.Drawing.Size(220, 40)
        Me.Button_Do_Wybor_Dokumentow.TabIndex = 84
        Me.Button_Do_Wybor_Dokumentow.TabStop = False
        Me.Button_Do_Wybor_Dokumentow.Text = "Wybór dokumentu (F2)"
        Me.Button_Do_Wybor_Dokumentow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Do_Wybor_Dokumentow.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(18, 453)
        Me.Label10.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(982, 50)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Aby się wylogować zeskanuj swój identyfikator lub kliknij przycisk Wyloguj" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "albo zeskanuj odpowie" & _
            "dnią etykietę pomocniczą."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 8)
        Me.Label11.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(982, 42)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Czy chcesz się wylogować ?"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Wydruki
        '
        Me.Panel_Wydruki.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Wydruki.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Wydruki.Controls.Add(Me.Button_Wydruk4)
        Me.Panel_Wydruki.Controls.Add(Me.Button_Wydruk3)
        Me.Panel_Wydruki.Controls.Add(Me.Button_Wydruk2)
        Me.Panel_Wydruki.Controls.Add(Me.Button_Do_Wybor_Dok)
        Me.Panel_Wydruki.Controls.Add(Me.Label_Wydr_dok)
        Me.Panel_Wydruki.Controls.Add(Me.Button_Wydruk1)
        Me.Panel_Wydruki.Controls.Add(Me.Button_Do_Wylogowania)
        Me.Panel_Wydruki.Controls.Add(Me.Label18)
        Me.Panel_Wydruki.Controls.Add(Me.Label19)
        Me.Panel_Wydruki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Wydruki.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Wydruki.Name = "Panel_Wydruki"
        Me.Panel_Wydruki.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Wydruki.TabIndex = 89
        '
        'Button_Wydruk4
        '
        Me.Button_Wydruk4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wydruk4.BackgroundImage = CType(resources.GetObject("Button_Wydruk4.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wydruk4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wydruk4.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Wydruk4.Image = CType(resources.GetObject("Button_Wydruk4.Image"), System.Drawing.Image)
        Me.Button_Wydruk4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk4.Location = New System.Drawing.Point(18, 359)
        Me.Button_Wydruk4.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Wydruk4.Name = "Button_Wydruk4"
        Me.Button_Wydruk4.Size = New System.Drawing.Size(982, 40)
        Me.Button_Wydruk4.TabIndex = 91
        Me.Button_Wydruk4.TabStop = False
        Me.Button_Wydruk4.Text = "Raport różnic pomiędzy WZ / PZ i pozycjami ""wyklikanymi"""
        Me.Button_Wydruk4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wydruk4.UseVisualStyleBackColor = True
        '
        'Button_Wydruk3
        '
        Me.Button_Wydruk3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wydruk3.BackgroundImage = CType(resources.GetObject("Button_Wydruk3.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wydruk3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wydruk3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Wydruk3.Image = CType(resources.GetObject("Button_Wydruk3.Image"), System.Drawing.Image)
        Me.Button_Wydruk3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk3.Location = New System.Drawing.Point(18, 312)
        Me.Button_Wydruk3.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Wydruk3.Name = "Button_Wydruk3"
        Me.Button_Wydruk3.Size = New System.Drawing.Size(982, 40)
        Me.Button_Wydruk3.TabIndex = 90
        Me.Button_Wydruk3.TabStop = False
        Me.Button_Wydruk3.Text = "Raport różnic pomiędzy RO i pozycjami ""wyklikanymi"""
        Me.Button_Wydruk3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wydruk3.UseVisualStyleBackColor = True
        '
        'Button_Wydruk2
        '
        Me.Button_Wydruk2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wydruk2.BackgroundImage = CType(resources.GetObject("Button_Wydruk2.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wydruk2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wydruk2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Wydruk2.Image = CType(resources.GetObject("Button_Wydruk2.Image"), System.Drawing.Image)
        Me.Button_Wydruk2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk2.Location = New System.Drawing.Point(18, 265)
        Me.Button_Wydruk2.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Wydruk2.Name = "Button_Wydruk2"
        Me.Button_Wydruk2.Size = New System.Drawing.Size(982, 40)
        Me.Button_Wydruk2.TabIndex = 89
        Me.Button_Wydruk2.TabStop = False
        Me.Button_Wydruk2.Text = "Raport różnic pomiędzy RO i WZ"
        Me.Button_Wydruk2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wydruk2.UseVisualStyleBackColor = True
        '
        'Button_Do_Wybor_Dok
        '
        Me.Button_Do_Wybor_Dok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Wybor_Dok.BackgroundImage = CType(resources.GetObject("Button_Do_Wybor_Dok.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Wybor_Dok.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Wybor_Dok.Image = CType(resources.GetObject("Button_Do_Wybor_Dok.Image"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Do_Wybor_Dok.Location = New System.Drawing.Point(18, 405)
        Me.Button_Do_Wybor_Dok.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Wybor_Dok.Name = "Button_Do_Wybor_Dok"
        Me.Button_Do_Wybor_Dok.Size = New System.Drawing.Size(220, 40)
        Me.Button_Do_Wybor_Dok.TabIndex = 88
        Me.Button_Do_Wybor_Dok.Text = "Wybór dokumentu (F2)"
        Me.Button_Do_Wybor_Dok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Do_Wybor_Dok.UseVisualStyleBackColor = True
        '
        'Label_Wydr_dok
        '
        Me.Label_Wydr_dok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Wydr_dok.BackColor = System.Drawing.Color.White
        Me.Label_Wydr_dok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Wydr_dok.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Label_Wydr_dok.Location = New System.Drawing.Point(18, 60)
        Me.Label_Wydr_dok.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label_Wydr_dok.Name = "Label_Wydr_dok"
        Me.Label_Wydr_dok.Size = New System.Drawing.Size(982, 42)
        Me.Label_Wydr_dok.TabIndex = 87
        Me.Label_Wydr_dok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Wydruk1
        '
        Me.Button_Wydruk1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wydruk1.BackgroundImage = CType(resources.GetObject("Button_Wydruk1.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wydruk1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wydruk1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Wydruk1.Image = CType(resources.GetObject("Button_Wydruk1.Image"), System.Drawing.Image)
        Me.Button_Wydruk1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk1.Location = New System.Drawing.Point(18, 218)
        Me.Button_Wydruk1.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Wydruk1.Name = "Button_Wydruk1"
        Me.Button_Wydruk1.Size = New System.Drawing.Size(982, 40)
        Me.Button_Wydruk1.TabIndex = 86
        Me.Button_Wydruk1.TabStop = False
        Me.Button_Wydruk1.Text = "Dokument poziomy"
        Me.Button_Wydruk1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Wydruk1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wydruk1.UseVisualStyleBackColor = True
        '
        'Button_Do_Wylogowania
        '
        Me.Button_Do_Wylogowania.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Wylogowania.BackgroundImage = CType(resources.GetObject("Button_Do_Wylogowania.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Wylogowania.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Wylogowania.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Wylogowania.Image = CType(resources.GetObject("Button_Do_Wylogowania.Image"), System.Drawing.Image)
        Me.Button_Do_Wylogowania.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Do_Wylogowania.Location = New System.Drawing.Point(779, 405)
        Me.Button_Do_Wylogowania.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Wylogowania.Name = "Button_Do_Wylogowania"
        Me.Button_Do_Wylogowania.Size = New System.Drawing.Size(220, 40)
        Me.Button_Do_Wylogowania.TabIndex = 85
        Me.Button_Do_Wylogowania.TabStop = False
        Me.Button_Do_Wylogowania.Text = "Wylogowanie (F3)"
        Me.Button_Do_Wylogowania.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Do_Wylogowania.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Do_Wylogowania.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label18.Image = CType(resources.GetObject("Label18.Image"), System.Drawing.Image)
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(15, 453)
        Me.Label18.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(985, 50)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Wybierz wydruk do wykonania" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lub zeskanuj odpowiednią etykietę pomocniczą."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(18, 8)
        Me.Label19.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(982, 42)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Wybierz wydruk do wykonania."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Zapis_Dokumentu
        '
        Me.Panel_Zapis_Dokumentu.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Zapis_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Button_Zamknij_Dokument)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Label_Zapis_Dokumentu)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Button_Pomin_Zmiany)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Button_Zapisz_Zmiany)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Button_Powrot_Do_Wprowadzanie)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Label12)
        Me.Panel_Zapis_Dokumentu.Controls.Add(Me.Label13)
        Me.Panel_Zapis_Dokumentu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Zapis_Dokumentu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Zapis_Dokumentu.Name = "Panel_Zapis_Dokumentu"
        Me.Panel_Zapis_Dokumentu.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Zapis_Dokumentu.TabIndex = 87
        '
        'Button_Zamknij_Dokument
        '
        Me.Button_Zamknij_Dokument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij_Dokument.BackgroundImage = CType(resources.GetObject("Button_Zamknij_Dokument.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij_Dokument.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij_Dokument.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Zamknij_Dokument.Image = My.Resources.Resources.META_CZERWONA_16x16
        Me.Button_Zamknij_Dokument.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Zamknij_Dokument.Location = New System.Drawing.Point(18, 358)
        Me.Button_Zamknij_Dokument.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Zamknij_Dokument.Name = "Button_Zamknij_Dokument"
        Me.Button_Zamknij_Dokument.Size = New System.Drawing.Size(982, 40)
        Me.Button_Zamknij_Dokument.TabIndex = 88
        Me.Button_Zamknij_Dokument.TabStop = False
        Me.Button_Zamknij_Dokument.Text = "Zapisz i zamknij ostatecznie dokument"
        Me.Button_Zamknij_Dokument.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zamknij_Dokument.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Zamknij_Dokument.UseVisualStyleBackColor = True
        '
        'Label_Zapis_Dokumentu
        '
        Me.Label_Zapis_Dokumentu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Zapis_Dokumentu.BackColor = System.Drawing.Color.White
        Me.Label_Zapis_Dokumentu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Zapis_Dokumentu.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!)
        Me.Label_Zapis_Dokumentu.Location = New System.Drawing.Point(18, 60)
        Me.Label_Zapis_Dokumentu.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label_Zapis_Dokumentu.Name = "Label_Zapis_Dokumentu"
        Me.Label_Zapis_Dokumentu.Size = New System.Drawing.Size(982, 42)
        Me.Label_Zapis_Dokumentu.TabIndex = 87
        Me.Label_Zapis_Dokumentu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Pomin_Zmiany
        '
        Me.Button_Pomin_Zmiany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Pomin_Zmiany.BackgroundImage = CType(resources.GetObject("Button_Pomin_Zmiany.BackgroundImage"), System.Drawing.Image)
        Me.Button_Pomin_Zmiany.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Pomin_Zmiany.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Pomin_Zmiany.Image = CType(resources.GetObject("Button_Pomin_Zmiany.Image"), System.Drawing.Image)
        Me.Button_Pomin_Zmiany.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Pomin_Zmiany.Location = New System.Drawing.Point(265, 406)
        Me.Button_Pomin_Zmiany.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Pomin_Zmiany.Name = "Button_Pomin_Zmiany"
        Me.Button_Pomin_Zmiany.Size = New System.Drawing.Size(507, 40)
        Me.Button_Pomin_Zmiany.TabIndex = 86
        Me.Button_Pomin_Zmiany.TabStop = False
        Me.Button_Pomin_Zmiany.Text = "Nie, pomiń zmiany (F11/1)"
        Me.Button_Pomin_Zmiany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Pomin_Zmiany.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Pomin_Zmiany.UseVisualStyleBackColor = True
        '
        'Button_Zapisz_Zmiany
        '
        Me.Button_Zapisz_Zmiany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz_Zmiany.BackgroundImage = CType(resources.GetObject("Button_Zapisz_Zmiany.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz_Zmiany.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz_Zmiany.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Zapisz_Zmiany.Image = CType(resources.GetObject("Button_Zapisz_Zmiany.Image"), System.Drawing.Image)
        Me.Button_Zapisz_Zmiany.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Zapisz_Zmiany.Location = New System.Drawing.Point(780, 406)
        Me.Button_Zapisz_Zmiany.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Zapisz_Zmiany.Name = "Button_Zapisz_Zmiany"
        Me.Button_Zapisz_Zmiany.Size = New System.Drawing.Size(220, 40)
        Me.Button_Zapisz_Zmiany.TabIndex = 85
        Me.Button_Zapisz_Zmiany.TabStop = False
        Me.Button_Zapisz_Zmiany.Text = "Tak, zapisz (F7)"
        Me.Button_Zapisz_Zmiany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zapisz_Zmiany.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Zapisz_Zmiany.UseVisualStyleBackColor = True
        '
        'Button_Powrot_Do_Wprowadzanie
        '
        Me.Button_Powrot_Do_Wprowadzanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Powrot_Do_Wprowadzanie.BackgroundImage = CType(resources.GetObject("Button_Powrot_Do_Wprowadzanie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Powrot_Do_Wprowadzanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Powrot_Do_Wprowadzanie.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Powrot_Do_Wprowadzanie.Image = CType(resources.GetObject("Button_Powrot_Do_Wprowadzanie.Image"), System.Drawing.Image)
        Me.Button_Powrot_Do_Wprowadzanie.Location = New System.Drawing.Point(18, 406)
        Me.Button_Powrot_Do_Wprowadzanie.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Powrot_Do_Wprowadzanie.Name = "Button_Powrot_Do_Wprowadzanie"
        Me.Button_Powrot_Do_Wprowadzanie.Size = New System.Drawing.Size(240, 40)
        Me.Button_Powrot_Do_Wprowadzanie.TabIndex = 84
        Me.Button_Powrot_Do_Wprowadzanie.Text = "Wprowadzanie danych (F4)"
        Me.Button_Powrot_Do_Wprowadzanie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Powrot_Do_Wprowadzanie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Powrot_Do_Wprowadzanie.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(18, 453)
        Me.Label12.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(982, 50)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Zeskanuj odpowiednią etykietę pomocniczą."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 8)
        Me.Label13.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(982, 42)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Czy zapisać zmiany w dokumencie ?"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Logowanie
        '
        Me.Panel_Logowanie.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Me.Panel_Logowanie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Logowanie.Controls.Add(Me.Button_Koniec)
        Me.Panel_Logowanie.Controls.Add(Me.Button_Do_Wybor_Dokumentu)
        Me.Panel_Logowanie.Controls.Add(Me.Label6)
        Me.Panel_Logowanie.Controls.Add(Me.TextBox_Logowanie)
        Me.Panel_Logowanie.Controls.Add(Me.Label7)
        Me.Panel_Logowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Logowanie.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Logowanie.Name = "Panel_Logowanie"
        Me.Panel_Logowanie.Size = New System.Drawing.Size(1015, 508)
        Me.Panel_Logowanie.TabIndex = 86
        '
        'Button_Koniec
        '
        Me.Button_Koniec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Koniec.BackgroundImage = CType(resources.GetObject("Button_Koniec.BackgroundImage"), System.Drawing.Image)
        Me.Button_Koniec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Koniec.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Koniec.Image = CType(resources.GetObject("Button_Koniec.Image"), System.Drawing.Image)
        Me.Button_Koniec.Location = New System.Drawing.Point(12, 406)
        Me.Button_Koniec.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Koniec.Name = "Button_Koniec"
        Me.Button_Koniec.Size = New System.Drawing.Size(233, 40)
        Me.Button_Koniec.TabIndex = 86
        Me.Button_Koniec.TabStop = False
        Me.Button_Koniec.Text = "Zakończ program (F12/0)"
        Me.Button_Koniec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Koniec.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Koniec.UseVisualStyleBackColor = True
        '
        'Button_Do_Wybor_Dokumentu
        '
        Me.Button_Do_Wybor_Dokumentu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Do_Wybor_Dokumentu.BackgroundImage = CType(resources.GetObject("Button_Do_Wybor_Dokumentu.BackgroundImage"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Do_Wybor_Dokumentu.Enabled = False
        Me.Button_Do_Wybor_Dokumentu.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Do_Wybor_Dokumentu.Image = CType(resources.GetObject("Button_Do_Wybor_Dokumentu.Image"), System.Drawing.Image)
        Me.Button_Do_Wybor_Dokumentu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Do_Wybor_Dokumentu.Location = New System.Drawing.Point(769, 406)
        Me.Button_Do_Wybor_Dokumentu.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Do_Wybor_Dokumentu.Name = "Button_Do_Wybor_Dokumentu"
        Me.Button_Do_Wybor_Dokumentu.Size = New System.Drawing.Size(231, 40)
        Me.Button_Do_Wybor_Dokumentu.TabIndex = 85
        Me.Button_Do_Wybor_Dokumentu.TabStop = False
        Me.Button_Do_Wybor_Dokumentu.Text = "Wybór dokumentu (F2)"
        Me.Button_Do_Wybor_Dokumentu.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Do_Wybor_Dokumentu.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(12, 453)
        Me.Label6.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(988, 50)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Zeskanuj swój identyfikator klikając na kod paskowy na identyfikatorze" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lub zeskanuj odpowie" & _
            "dnią etykietę pomocniczą."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_Logowanie
        '
        Me.TextBox_Logowanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Logowanie.BackColor = System.Drawing.Color.White
        Me.TextBox_Logowanie.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Logowanie.Location = New System.Drawing.Point(12, 60)
        Me.TextBox_Logowanie.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.TextBox_Logowanie.Multiline = True
        Me.TextBox_Logowanie.Name = "TextBox_Logowanie"
        Me.TextBox_Logowanie.Size = New System.Drawing.Size(988, 42)
        Me.TextBox_Logowanie.TabIndex = 7
        Me.TextBox_Logowanie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 8)
        Me.Label7.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(988, 42)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Zeskanuj swój identyfikator."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1158, 544)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Timer_DataGodzina
        '
        Me.Timer_DataGodzina.Interval = 10000
        '
        'Timer_Odswiez
        '
        Me.Timer_Odswiez.Interval = 10000
        '
        'ContextMenuStrip_Odswiez
        '
        Me.ContextMenuStrip_Odswiez.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSS_Odswiez_Teraz, Me.ToolStripSeparator1, Me.TSS_Odswiez_10s, Me.TSS_Odswiez_15s, Me.TSS_Odswiez_30s, Me.TSS_Odswiez_1m, Me.TSS_Odswiez_2m, Me.TSS_Odswiez_5m})
        Me.ContextMenuStrip_Odswiez.Name = "ContextMenuStrip_Odswiez"
        Me.ContextMenuStrip_Odswiez.Size = New System.Drawing.Size(143, 164)
        '
        'TSS_Odswiez_Teraz
        '
        Me.TSS_Odswiez_Teraz.Image = CType(resources.GetObject("TSS_Odswiez_Teraz.Image"), System.Drawing.Image)
        Me.TSS_Odswiez_Teraz.Name = "TSS_Odswiez_Teraz"
        Me.TSS_Odswiez_Teraz.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_Teraz.Text = "Odśwież teraz"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(139, 6)
        '
        'TSS_Odswiez_10s
        '
        Me.TSS_Odswiez_10s.Name = "TSS_Odswiez_10s"
        Me.TSS_Odswiez_10s.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_10s.Text = "co 10 sekund"
        '
        'TSS_Odswiez_15s
        '
        Me.TSS_Odswiez_15s.Name = "TSS_Odswiez_15s"
        Me.TSS_Odswiez_15s.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_15s.Text = "co 15 sekund"
        '
        'TSS_Odswiez_30s
        '
        Me.TSS_Odswiez_30s.Name = "TSS_Odswiez_30s"
        Me.TSS_Odswiez_30s.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_30s.Text = "co 30 sekund"
        '
        'TSS_Odswiez_1m
        '
        Me.TSS_Odswiez_1m.Name = "TSS_Odswiez_1m"
        Me.TSS_Odswiez_1m.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_1m.Text = "co 1 minutę"
        '
        'TSS_Odswiez_2m
        '
        Me.TSS_Odswiez_2m.Name = "TSS_Odswiez_2m"
        Me.TSS_Odswiez_2m.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_2m.Text = "co 2 minuty"
        '
        'TSS_Odswiez_5m
        '
        Me.TSS_Odswiez_5m.Name = "TSS_Odswiez_5m"
        Me.TSS_Odswiez_5m.Size = New System.Drawing.Size(142, 22)
        Me.TSS_Odswiez_5m.Text = "co 5 minut"
        '
        'ContextMenuStrip_Konfiguracja
        '
        Me.ContextMenuStrip_Konfiguracja.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UkryjZakończoneToolStripMenuItem, Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem, Me.ToolStripSeparator2, Me.KolorujWierszeWTabelachToolStripMenuItem, Me.ToolStripSeparator4, Me.KomunikatyGłosoweToolStripMenuItem, Me.ToolStripSeparator3, Me.DrukujEtykietyPomocniczeToolStripMenuItem, Me.DrukujEtykietyPracownikówToolStripMenuItem})
        Me.ContextMenuStrip_Konfiguracja.Name = "ContextMenuStrip_Konfiguracja"
        Me.ContextMenuStrip_Konfiguracja.Size = New System.Drawing.Size(242, 154)
        '
        'UkryjZakończoneToolStripMenuItem
        '
        Me.UkryjZakończoneToolStripMenuItem.CheckOnClick = True
        Me.UkryjZakończoneToolStripMenuItem.Name = "UkryjZakończoneToolStripMenuItem"
        Me.UkryjZakończoneToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.UkryjZakończoneToolStripMenuItem.Text = "Ukryj zakończone"
        '
        'PokazujTylkoMojeINieRozpoczęteToolStripMenuItem
        '
        Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.CheckOnClick = True
        Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Name = "PokazujTylkoMojeINieRozpoczęteToolStripMenuItem"
        Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Text = "Pokazuj tylko moje i nie rozpoczęte"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'KolorujWierszeWTabelachToolStripMenuItem
        '
        Me.KolorujWierszeWTabelachToolStripMenuItem.Checked = True
        Me.KolorujWierszeWTabelachToolStripMenuItem.CheckOnClick = True
        Me.KolorujWierszeWTabelachToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KolorujWierszeWTabelachToolStripMenuItem.Name = "KolorujWierszeWTabelachToolStripMenuItem"
        Me.KolorujWierszeWTabelachToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.KolorujWierszeWTabelachToolStripMenuItem.Text = "Koloruj wiersze w tabelach"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(238, 6)
        '
        'KomunikatyGłosoweToolStripMenuItem
        '
        Me.KomunikatyGłosoweToolStripMenuItem.Checked = True
        Me.KomunikatyGłosoweToolStripMenuItem.CheckOnClick = True
        Me.KomunikatyGłosoweToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KomunikatyGłosoweToolStripMenuItem.Name = "KomunikatyGłosoweToolStripMenuItem"
        Me.KomunikatyGłosoweToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.KomunikatyGłosoweToolStripMenuItem.Text = "Komunikaty głosowe"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(238, 6)
        '
        'DrukujEtykietyPomocniczeToolStripMenuItem
        '
        Me.DrukujEtykietyPomocniczeToolStripMenuItem.Name = "DrukujEtykietyPomocniczeToolStripMenuItem"
        Me.DrukujEtykietyPomocniczeToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DrukujEtykietyPomocniczeToolStripMenuItem.Text = "Drukuj etykiety pomocnicze"
        '
        'DrukujEtykietyPracownikówToolStripMenuItem
        '
        Me.DrukujEtykietyPracownikówToolStripMenuItem.Name = "DrukujEtykietyPracownikówToolStripMenuItem"
        Me.DrukujEtykietyPracownikówToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DrukujEtykietyPracownikówToolStripMenuItem.Text = "Drukuj etykiety pracowników"
        '
        'JK_Magazyn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1170, 609)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "JK_Magazyn"
        Me.Text = "Magazyn"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel_L_Wydruk_Dokumentow.ResumeLayout(False)
        Me.Panel_L_Wylogowanie.ResumeLayout(False)
        Me.Panel_L_Dokument.ResumeLayout(False)
        Me.Panel_L_Logowanie.ResumeLayout(False)
        Me.Panel_L_Zakonczenie.ResumeLayout(False)
        Me.Panel_L_Wprowadzanie.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel_Wprowadzanie_Danych.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DGV_WZ_ELEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Uwagi_Do_Dokumentu.ResumeLayout(False)
        Me.Panel_Uwagi_Do_Dokumentu.PerformLayout()
        Me.Panel_Wybor_Dokumentu.ResumeLayout(False)
        Me.Panel_Wybor_Dokumentu.PerformLayout()
        CType(Me.DGV_WZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Wylogowanie.ResumeLayout(False)
        Me.Panel_Wydruki.ResumeLayout(False)
        Me.Panel_Zapis_Dokumentu.ResumeLayout(False)
        Me.Panel_Logowanie.ResumeLayout(False)
        Me.Panel_Logowanie.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStrip_Odswiez.ResumeLayout(False)
        Me.ContextMenuStrip_Konfiguracja.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
