<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Pusta))
        Me.SS_Gorny = New System.Windows.Forms.StatusStrip()
        Me.TSSL_Autor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Poczta = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Pomoc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Minimize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Maximize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Zamknij = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SS_Dolny = New System.Windows.Forms.StatusStrip()
        Me.TS_ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.TSL_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSB_Konfig = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSMI_Opcje = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Operatorzy = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Konfiguracja = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Konfiguracja_Konfiguracja = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Konfiguracja_Eksportuj = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_UstawieniaSMTP = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_ZmianaHasla = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_ZmianaJezyka = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_PL = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_DE = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_EN = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_RU = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_RestetujPolozenieOkna = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_RestetujPolozenieOknaBiezacego = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_RestetujPolozenieOknaAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_Aktualizacja = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Serwis = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Poczta = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_WWW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_UmowaLicencyjna = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Gwarancja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_TeamViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMI_AutoStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.SS_Gorny.SuspendLayout()
        Me.SS_Dolny.SuspendLayout()
        Me.SuspendLayout()
        '
        'SS_Gorny
        '
        Me.SS_Gorny.AutoSize = False
        Me.SS_Gorny.Dock = System.Windows.Forms.DockStyle.Top
        Me.SS_Gorny.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_Autor, Me.TSSL_Poczta, Me.TSSL_Pomoc, Me.TSSLabel, Me.TSSL_Minimize, Me.TSSL_Maximize, Me.TSSL_Zamknij})
        Me.SS_Gorny.Location = New System.Drawing.Point(0, 0)
        Me.SS_Gorny.Name = "SS_Gorny"
        Me.SS_Gorny.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.SS_Gorny.ShowItemToolTips = True
        Me.SS_Gorny.Size = New System.Drawing.Size(500, 24)
        Me.SS_Gorny.SizingGrip = False
        Me.SS_Gorny.TabIndex = 16
        '
        'TSSL_Autor
        '
        Me.TSSL_Autor.AutoSize = False
        Me.TSSL_Autor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Autor.Image = My.Resources.ZENTEZO_IC_16x16
        Me.TSSL_Autor.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.TSSL_Autor.Name = "TSSL_Autor"
        Me.TSSL_Autor.Size = New System.Drawing.Size(20, 19)
        Me.TSSL_Autor.Text = "ToolStripStatusLabel1"
        Me.TSSL_Autor.ToolTipText = "o Autorze"
        '
        'TSSL_Poczta
        '
        Me.TSSL_Poczta.AutoSize = False
        Me.TSSL_Poczta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Poczta.Image = My.Resources.koperta_zamknieta_16x16x32bit
        Me.TSSL_Poczta.Name = "TSSL_Poczta"
        Me.TSSL_Poczta.Size = New System.Drawing.Size(20, 19)
        Me.TSSL_Poczta.Visible = False
        '
        'TSSL_Pomoc
        '
        Me.TSSL_Pomoc.AutoSize = False
        Me.TSSL_Pomoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Pomoc.Image = My.Resources.POMOC16x16
        Me.TSSL_Pomoc.Name = "TSSL_Pomoc"
        Me.TSSL_Pomoc.Size = New System.Drawing.Size(20, 19)
        Me.TSSL_Pomoc.Visible = False
        '
        'TSSLabel
        '
        Me.TSSLabel.DoubleClickEnabled = True
        Me.TSSLabel.Name = "TSSLabel"
        Me.TSSLabel.Size = New System.Drawing.Size(395, 19)
        Me.TSSLabel.Spring = True
        Me.TSSLabel.Text = "Nazwa okna"
        '
        'TSSL_Minimize
        '
        Me.TSSL_Minimize.AutoSize = False
        Me.TSSL_Minimize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Minimize.Image = My.Resources.Minimize_win_flat_16x16
        Me.TSSL_Minimize.Name = "TSSL_Minimize"
        Me.TSSL_Minimize.Size = New System.Drawing.Size(20, 19)
        '
        'TSSL_Maximize
        '
        Me.TSSL_Maximize.AutoSize = False
        Me.TSSL_Maximize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Maximize.Image = My.Resources.Maximize_win_flat_16x16
        Me.TSSL_Maximize.Name = "TSSL_Maximize"
        Me.TSSL_Maximize.Size = New System.Drawing.Size(20, 19)
        '
        'TSSL_Zamknij
        '
        Me.TSSL_Zamknij.AutoSize = False
        Me.TSSL_Zamknij.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSL_Zamknij.Image = My.Resources.ZAMKNIJ_win_flat_16x16
        Me.TSSL_Zamknij.Name = "TSSL_Zamknij"
        Me.TSSL_Zamknij.Size = New System.Drawing.Size(20, 19)
        '
        'SS_Dolny
        '
        Me.SS_Dolny.AutoSize = False
        Me.SS_Dolny.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.SS_Dolny.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_ProgressBar, Me.TSL_Status, Me.TSB_Konfig})
        Me.SS_Dolny.Location = New System.Drawing.Point(0, 465)
        Me.SS_Dolny.Name = "SS_Dolny"
        Me.SS_Dolny.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.SS_Dolny.ShowItemToolTips = True
        Me.SS_Dolny.Size = New System.Drawing.Size(500, 35)
        Me.SS_Dolny.TabIndex = 22
        Me.SS_Dolny.Text = "StatusStrip1"
        '
        'TS_ProgressBar
        '
        Me.TS_ProgressBar.ForeColor = System.Drawing.Color.GreenYellow
        Me.TS_ProgressBar.Name = "TS_ProgressBar"
        Me.TS_ProgressBar.Size = New System.Drawing.Size(100, 29)
        Me.TS_ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TS_ProgressBar.Visible = False
        '
        'TSL_Status
        '
        Me.TSL_Status.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Size = New System.Drawing.Size(323, 30)
        Me.TSL_Status.Spring = True
        Me.TSL_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSB_Konfig
        '
        Me.TSB_Konfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Konfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Opcje, Me.TSMI_Operatorzy, Me.TSMI_Konfiguracja, Me.TSMI_UstawieniaSMTP, Me.TSMI_ZmianaHasla, Me.TSMI_ZmianaJezyka, Me.TSMI_RestetujPolozenieOkna, Me.ToolStripSeparator1, Me.TSMI_Aktualizacja, Me.TSMI_Serwis, Me.TSMI_Poczta, Me.TSMI_WWW, Me.ToolStripSeparator4, Me.TSMI_UmowaLicencyjna, Me.TSMI_Gwarancja, Me.ToolStripSeparator3, Me.TSMI_TeamViewer, Me.ToolStripSeparator2, Me.TSMI_AutoStart})
        Me.TSB_Konfig.Image = My.Resources.opcje_16x16
        Me.TSB_Konfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Konfig.Name = "TSB_Konfig"
        Me.TSB_Konfig.Size = New System.Drawing.Size(29, 33)
        Me.TSB_Konfig.Text = "Konfiguracja"
        Me.TSB_Konfig.ToolTipText = "Konfiguracja, aktualizacja i inne ..."
        '
        'TSMI_Opcje
        '
        Me.TSMI_Opcje.Image = My.Resources.opcje_16x16
        Me.TSMI_Opcje.Name = "TSMI_Opcje"
        Me.TSMI_Opcje.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Opcje.Text = "Opcje programu"
        Me.TSMI_Opcje.Visible = False
        '
        'TSMI_Operatorzy
        '
        Me.TSMI_Operatorzy.Image = My.Resources.Operatorzy
        Me.TSMI_Operatorzy.Name = "TSMI_Operatorzy"
        Me.TSMI_Operatorzy.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Operatorzy.Text = "Konfiguracja operatorów"
        Me.TSMI_Operatorzy.Visible = False
        '
        'TSMI_Konfiguracja
        '
        Me.TSMI_Konfiguracja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Konfiguracja_Konfiguracja, Me.TSMI_Konfiguracja_Eksportuj})
        Me.TSMI_Konfiguracja.Image = My.Resources.KONFIGURACJA_16x16
        Me.TSMI_Konfiguracja.Name = "TSMI_Konfiguracja"
        Me.TSMI_Konfiguracja.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Konfiguracja.Text = "Konfiguracja programu"
        '
        'TSMI_Konfiguracja_Konfiguracja
        '
        Me.TSMI_Konfiguracja_Konfiguracja.Image = My.Resources.KONFIGURACJA_16x16
        Me.TSMI_Konfiguracja_Konfiguracja.Name = "TSMI_Konfiguracja_Konfiguracja"
        Me.TSMI_Konfiguracja_Konfiguracja.Size = New System.Drawing.Size(212, 22)
        Me.TSMI_Konfiguracja_Konfiguracja.Text = "Konfiguracja programu"
        '
        'TSMI_Konfiguracja_Eksportuj
        '
        Me.TSMI_Konfiguracja_Eksportuj.Image = My.Resources.EKSPORTUJ
        Me.TSMI_Konfiguracja_Eksportuj.Name = "TSMI_Konfiguracja_Eksportuj"
        Me.TSMI_Konfiguracja_Eksportuj.Size = New System.Drawing.Size(212, 22)
        Me.TSMI_Konfiguracja_Eksportuj.Text = "Eksportuj ustawienia do pliku"
        '
        'TSMI_UstawieniaSMTP
        '
        Me.TSMI_UstawieniaSMTP.Image = My.Resources.ustawienia_poczty_16x16x32bit
        Me.TSMI_UstawieniaSMTP.Name = "TSMI_UstawieniaSMTP"
        Me.TSMI_UstawieniaSMTP.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_UstawieniaSMTP.Text = "Ustawienia poczty SMTP"
        Me.TSMI_UstawieniaSMTP.Visible = False
        '
        'TSMI_ZmianaHasla
        '
        Me.TSMI_ZmianaHasla.Image = My.Resources.KLUCZE_win_16X16
        Me.TSMI_ZmianaHasla.Name = "TSMI_ZmianaHasla"
        Me.TSMI_ZmianaHasla.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_ZmianaHasla.Text = "Zmiana hasła"
        Me.TSMI_ZmianaHasla.Visible = False
        '
        'TSMI_ZmianaJezyka
        '
        Me.TSMI_ZmianaJezyka.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_PL, Me.TSMI_DE, Me.TSMI_EN, Me.TSMI_RU})
        Me.TSMI_ZmianaJezyka.Name = "TSMI_ZmianaJezyka"
        Me.TSMI_ZmianaJezyka.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_ZmianaJezyka.Text = "Zmiana języka"
        Me.TSMI_ZmianaJezyka.Visible = False
        '
        'TSMI_PL
        '
        Me.TSMI_PL.Name = "TSMI_PL"
        Me.TSMI_PL.Size = New System.Drawing.Size(88, 22)
        Me.TSMI_PL.Text = "PL"
        '
        'TSMI_DE
        '
        Me.TSMI_DE.Name = "TSMI_DE"
        Me.TSMI_DE.Size = New System.Drawing.Size(88, 22)
        Me.TSMI_DE.Text = "DE"
        Me.TSMI_DE.Visible = False
        '
        'TSMI_EN
        '
        Me.TSMI_EN.Name = "TSMI_EN"
        Me.TSMI_EN.Size = New System.Drawing.Size(88, 22)
        Me.TSMI_EN.Text = "EN"
        Me.TSMI_EN.Visible = False
        '
        'TSMI_RU
        '
        Me.TSMI_RU.Name = "TSMI_RU"
        Me.TSMI_RU.Size = New System.Drawing.Size(88, 22)
        Me.TSMI_RU.Text = "RU"
        Me.TSMI_RU.Visible = False
        '
        'TSMI_RestetujPolozenieOkna
        '
        Me.TSMI_RestetujPolozenieOkna.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_RestetujPolozenieOknaBiezacego, Me.TSMI_RestetujPolozenieOknaAll})
        Me.TSMI_RestetujPolozenieOkna.Image = My.Resources.Maximize_win_flat_16x16
        Me.TSMI_RestetujPolozenieOkna.Name = "TSMI_RestetujPolozenieOkna"
        Me.TSMI_RestetujPolozenieOkna.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_RestetujPolozenieOkna.Text = "Resetuj położenie okna"
        '
        'TSMI_RestetujPolozenieOknaBiezacego
        '
        Me.TSMI_RestetujPolozenieOknaBiezacego.Image = My.Resources.Maximize_win_flat_16x16
        Me.TSMI_RestetujPolozenieOknaBiezacego.Name = "TSMI_RestetujPolozenieOknaBiezacego"
        Me.TSMI_RestetujPolozenieOknaBiezacego.Size = New System.Drawing.Size(242, 22)
        Me.TSMI_RestetujPolozenieOknaBiezacego.Text = "Resetuj położenie bieżącego okna"
        '
        'TSMI_RestetujPolozenieOknaAll
        '
        Me.TSMI_RestetujPolozenieOknaAll.Image = My.Resources.Restore_win_flat_16x16
        Me.TSMI_RestetujPolozenieOknaAll.Name = "TSMI_RestetujPolozenieOknaAll"
        Me.TSMI_RestetujPolozenieOknaAll.Size = New System.Drawing.Size(242, 22)
        Me.TSMI_RestetujPolozenieOknaAll.Text = "Resetuj położenie wszystkich okien"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(246, 6)
        '
        'TSMI_Aktualizacja
        '
        Me.TSMI_Aktualizacja.Image = My.Resources.Setup_Install_16x16
        Me.TSMI_Aktualizacja.Name = "TSMI_Aktualizacja"
        Me.TSMI_Aktualizacja.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Aktualizacja.Text = "Sprawdź czy są aktualizacje"
        Me.TSMI_Aktualizacja.Visible = False
        '
        'TSMI_Serwis
        '
        Me.TSMI_Serwis.Image = My.Resources.Serwis
        Me.TSMI_Serwis.Name = "TSMI_Serwis"
        Me.TSMI_Serwis.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Serwis.Text = "Zgłoś błąd programu poprzez Serwis"
        '
        'TSMI_Poczta
        '
        Me.TSMI_Poczta.Image = My.Resources.koperta_zamknieta_16x16x32bit
        Me.TSMI_Poczta.Name = "TSMI_Poczta"
        Me.TSMI_Poczta.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Poczta.Text = "Zgłoś błąd programu poprzez pocztę"
        '
        'TSMI_WWW
        '
        Me.TSMI_WWW.Image = My.Resources.www_16x16x32
        Me.TSMI_WWW.Name = "TSMI_WWW"
        Me.TSMI_WWW.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_WWW.Text = "Strona WWW"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(246, 6)
        '
        'TSMI_UmowaLicencyjna
        '
        Me.TSMI_UmowaLicencyjna.Image = My.Resources.Podpisz_Dokument_32x32
        Me.TSMI_UmowaLicencyjna.Name = "TSMI_UmowaLicencyjna"
        Me.TSMI_UmowaLicencyjna.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_UmowaLicencyjna.Text = "Umowa licencyjna"
        '
        'TSMI_Gwarancja
        '
        Me.TSMI_Gwarancja.Image = My.Resources.Podpisz_Dokument_32x32
        Me.TSMI_Gwarancja.Name = "TSMI_Gwarancja"
        Me.TSMI_Gwarancja.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_Gwarancja.Text = "Warunki gwarancji"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(246, 6)
        '
        'TSMI_TeamViewer
        '
        Me.TSMI_TeamViewer.Image = My.Resources.TeamViewer_16x16x24
        Me.TSMI_TeamViewer.Name = "TSMI_TeamViewer"
        Me.TSMI_TeamViewer.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_TeamViewer.Text = "Pomoc zdalna TeamViewer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(246, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'TSMI_AutoStart
        '
        Me.TSMI_AutoStart.Name = "TSMI_AutoStart"
        Me.TSMI_AutoStart.Size = New System.Drawing.Size(249, 22)
        Me.TSMI_AutoStart.Text = "Uruchom podczas startu Windows"
        Me.TSMI_AutoStart.Visible = False
        '
        'Form_Pusta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.SS_Dolny)
        Me.Controls.Add(Me.SS_Gorny)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form_Pusta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.SS_Gorny.ResumeLayout(False)
        Me.SS_Gorny.PerformLayout()
        Me.SS_Dolny.ResumeLayout(False)
        Me.SS_Dolny.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TSSL_Poczta As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSSL_Pomoc As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSSL_Autor As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSSL_Autor1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents SS_Gorny As System.Windows.Forms.StatusStrip
    Public WithEvents SS_Dolny As System.Windows.Forms.StatusStrip
    Public WithEvents TS_ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSB_Konfig As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents TSMI_Opcje As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Operatorzy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Konfiguracja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_UstawieniaSMTP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_ZmianaHasla As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_ZmianaJezyka As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_PL As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_DE As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_EN As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_RU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TSMI_Aktualizacja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Serwis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Poczta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_WWW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_TeamViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TSMI_AutoStart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSSLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TSMI_UmowaLicencyjna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_RestetujPolozenieOkna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_RestetujPolozenieOknaBiezacego As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_RestetujPolozenieOknaAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSSL_Minimize As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSSL_Maximize As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSSL_Zamknij As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSMI_Konfiguracja_Konfiguracja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Konfiguracja_Eksportuj As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Gwarancja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
