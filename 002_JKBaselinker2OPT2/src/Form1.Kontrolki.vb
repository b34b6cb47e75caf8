Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Tabele

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Saves the checkbox as "Tak" or "Nie", then reads the stored settings back to reset the
    ''' countdown and to switch the timer, so both follow the stored values rather than the checkbox
    ''' itself.
    ''' </summary>
    Private Sub CheckBox_Auto_RO_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Auto_RO.CheckedChanged
        ' Skips saving while _Load is set, so filling the controls does not write back to the
        ' registry.
        If _Load Then Exit Sub
        Rejestr_Zapisz("Automatycznie importuj RO <Tak/Nie>", IIf(CheckBox_Auto_RO.Checked, "Tak", "Nie"), False)

        ' The stored minutes are converted implicitly, so 5 gives 300 seconds; an empty or
        ' non-numeric value throws here.
        _Czas_Sek_Do = Rejestr_Odczytaj("Importuj RO automatycznie co ilość minut", False).ToString.Trim * 60
        ' The trimmed value is upper-cased before comparing with "TAK", so a stored "tak" or " Tak
        ' " also starts the timer; any other text stops it.
        Timer_Odswiez_RO.Enabled = Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        ' Shows the minutes and seconds worked out at the last tick; the full interval set above
        ' first shows after the next tick.
        CheckBox_Auto_RO.Text = "Automatycznie importuj RO " & IIf(CheckBox_Auto_RO.Checked, " - kolejne za: " & Format(_Czas_Min, "00") & ":" & Format(_Czas_Sek, "00"), "")
    End Sub

    ''' <summary>
    ''' Counts down one second per tick, refreshes the mm:ss label and, at zero, runs the import.
    ''' </summary>
    Private Sub Timer_Odswiez_RO_Tick(sender As Object, e As EventArgs) Handles Timer_Odswiez_RO.Tick
        _Czas_Sek_Do -= 1
        ' With a tick every 1000 ms, 125 seconds left shows as 02:05.
        _Czas_Min = _Czas_Sek_Do \ 60
        _Czas_Sek = _Czas_Sek_Do - _Czas_Min * 60
        CheckBox_Auto_RO.Text = "Automatycznie importuj RO " & IIf(CheckBox_Auto_RO.Checked, " - kolejne za: " & Format(_Czas_Min, "00") & ":" & Format(_Czas_Sek, "00"), "")

        ' With a stored interval of zero or less, the import fires on the very next tick.
        If _Czas_Sek_Do <= 0 Then
            ' Stops further ticks while the import runs, so the countdown cannot reach zero again
            ' and start a second import on top of the first.
            Timer_Odswiez_RO.Enabled = False
            ' Raises Button_RO's Click, so the automatic import goes through the same handler as a
            ' manual click and runs to the end before the settings below are re-read.
            Button_RO.PerformClick()
            ' Re-reads both settings after the import, so a change made meanwhile applies to the
            ' next cycle and the countdown restarts from the full interval.
            _Czas_Sek_Do = Rejestr_Odczytaj("Importuj RO automatycznie co ilość minut", False).ToString.Trim * 60
            Timer_Odswiez_RO.Enabled = Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        End If
    End Sub

    ''' <summary>
    ''' Button1 is hidden and acts only when _Z_oryginalnym_Numerem is set; it looks up the active
    ''' document definition for the configured symbol and opens a mapping dialog built from its
    ''' numbering pattern.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If _Z_oryginalnym_Numerem Then
            ' The symbol is trimmed and upper-cased before the lookup, and it is kept in a field,
            ' so the error message below can show it.
            _dokumentHA_Symbol_dokumentu = Rejestr_Odczytaj("Symbol dokumentu RO", False).ToString.Trim.ToUpper
            ' Quotes in the symbol are doubled to keep the SQL literal intact.
            Dim OPT_DokDefinicje_Dt As DataTable = Tabela_Select("DDf_Numeracja", "CDN.DokDefinicje", "(DDf_Symbol = '" & Replace(_dokumentHA_Symbol_dokumentu, "'", "''") & "') AND (DDf_Nieaktywna = 0)", "", False, 0)
            If OPT_DokDefinicje_Dt.Rows.Count > 0 Then
                ' Only the first matching row is used; the numbering pattern is split on "/", so
                ' "A/B/C" gives three parts.
                Dim numerDokumentuArr As String() = OPT_DokDefinicje_Dt.Rows(0).Item("DDf_Numeracja").ToString.Split("/"c)
                Dim numerDokumentuLista As New List(Of String)
                For Each elm As String In numerDokumentuArr
                    ' Parts equal to "@brak" are dropped, so "A/@brak/B" gives the list A, B.
                    If elm <> "@brak" Then numerDokumentuLista.Add(elm)
                Next
                ' The same filtered list is passed as both the BL and the OPT element list, so
                ' both sides of the dialog offer the same entries.
                Dim Form_Mapowanie_NazwyDokumentu As New JK_Mapowanie("Mapowanie numeru dokumentu", "Mapowanie numeru dokumentu", "Elementy z BL", numerDokumentuLista, "", "Elementy z OPT", numerDokumentuLista, "")
                Form_Mapowanie_NazwyDokumentu.ShowDialog(Me)
            Else
                ' Runs when no active definition has the symbol, and asks the user to correct the
                ' "Symbol dokumentu RO" setting.
                JK_Bibliotekax_4.JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "", "||Brak w Optimie definicji dokumentu: " & _dokumentHA_Symbol_dokumentu & "||Popraw konfigurację aplikacji (Symbol dokumentu RO)!", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler also runs when RB_eMail is unchecked by picking RB_NIP, so it stores both
    ''' choices; RB_NIP's handler has nothing to save.
    ''' </summary>
    Private Sub RB_eMail_CheckedChanged(sender As Object, e As EventArgs) Handles RB_eMail.CheckedChanged
        If _Load Then Exit Sub
        If RB_eMail.Checked Then
            Rejestr_Zapisz("Odszukuj kontrahentów po < eMail / NIP-ie >", "eMail", False)
        Else
            Rejestr_Zapisz("Odszukuj kontrahentów po < eMail / NIP-ie >", "NIP-ie", False)
        End If
    End Sub

    ''' <summary>
    ''' This handler, the two below it and RB_NIP's return during _Load and otherwise store nothing.
    ''' </summary>
    Private Sub CheckBox_RO_do_PA_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_RO_do_PA.CheckedChanged
        If _Load Then Exit Sub
    End Sub

    Private Sub CheckBox_RO_do_FA_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_RO_do_FA.CheckedChanged
        If _Load Then Exit Sub
    End Sub

    Private Sub CheckBox_RO_do_WZ_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_RO_do_WZ.CheckedChanged
        If _Load Then Exit Sub
    End Sub

    Private Sub RB_NIP_CheckedChanged(sender As Object, e As EventArgs) Handles RB_NIP.CheckedChanged
        If _Load Then Exit Sub

    End Sub

    'Obiekt Form przepisuje metodę Dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose runs even if disposing the components
        ' throws.
        Try
            ' components is checked only when disposing is True, that is, on an explicit Dispose;
            ' on the finalizer path these managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować przy użyciu Projektanta formularzy systemu Windows. 
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button_RO = New System.Windows.Forms.Button()
        Me.Button_FS = New System.Windows.Forms.Button()
        Me.Button_PA = New System.Windows.Forms.Button()
        Me.Button_PA_SET = New System.Windows.Forms.Button()
        Me.Button_Statusy = New System.Windows.Forms.Button()
        Me.Button_Magazyny = New System.Windows.Forms.Button()
        Me.Button_Kategorie = New System.Windows.Forms.Button()
        Me.CheckBox_RO_do_PA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Auto_RO = New System.Windows.Forms.CheckBox()
        Me.Timer_Odswiez_RO = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_NIP = New System.Windows.Forms.RadioButton()
        Me.RB_eMail = New System.Windows.Forms.RadioButton()
        Me.CheckBox_RO_do_FA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RO_do_WZ = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Importuj_Tylko_OSS = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(44, 44)
        '
        'Button_RO
        '
        Me.Button_RO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_RO.BackgroundImage = CType(resources.GetObject("Button_RO.BackgroundImage"), System.Drawing.Image)
        Me.Button_RO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RO.Location = New System.Drawing.Point(12, 336)
        Me.Button_RO.Name = "Button_RO"
        Me.Button_RO.Size = New System.Drawing.Size(171, 65)
        Me.Button_RO.TabIndex = 0
        Me.Button_RO.Text = "Importuj dokumenty Handlowe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(pierwsze 100 pozycji)"
        Me.Button_RO.UseVisualStyleBackColor = True
        '
        'Button_FS
        '
        Me.Button_FS.BackgroundImage = CType(resources.GetObject("Button_FS.BackgroundImage"), System.Drawing.Image)
        Me.Button_FS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_FS.Location = New System.Drawing.Point(6, 9)
        Me.Button_FS.Name = "Button_FS"
        Me.Button_FS.Size = New System.Drawing.Size(338, 65)
        Me.Button_FS.TabIndex = 16
        Me.Button_FS.Text = "Importuj FS do VAT (pierwsze 100 pozycji)"
        Me.Button_FS.UseVisualStyleBackColor = True
        '
        'Button_PA
        '
        Me.Button_PA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_PA.Location = New System.Drawing.Point(193, 393)
        Me.Button_PA.Name = "Button_PA"
        Me.Button_PA.Size = New System.Drawing.Size(75, 23)
        Me.Button_PA.TabIndex = 17
        Me.Button_PA.Text = "Importuj PA"
        Me.Button_PA.UseVisualStyleBackColor = True
        Me.Button_PA.Visible = False
        '
        'Button_PA_SET
        '
        Me.Button_PA_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_PA_SET.Location = New System.Drawing.Point(274, 393)
        Me.Button_PA_SET.Name = "Button_PA_SET"
        Me.Button_PA_SET.Size = New System.Drawing.Size(141, 23)
        Me.Button_PA_SET.TabIndex = 19
        Me.Button_PA_SET.Text = "Oznacz wydruk. PA"
        Me.Button_PA_SET.UseVisualStyleBackColor = True
        Me.Button_PA_SET.Visible = False
        '
        'Button_Statusy
        '
        Me.Button_Statusy.BackgroundImage = CType(resources.GetObject("Button_Statusy.BackgroundImage"), System.Drawing.Image)
        Me.Button_Statusy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Statusy.Location = New System.Drawing.Point(12, 52)
        Me.Button_Statusy.Name = "Button_Statusy"
        Me.Button_Statusy.Size = New System.Drawing.Size(114, 65)
        Me.Button_Statusy.TabIndex = 20
        Me.Button_Statusy.Text = "Pokaż listę używanych statusów"
        Me.Button_Statusy.UseVisualStyleBackColor = True
        '
        'Button_Magazyny
        '
        Me.Button_Magazyny.BackgroundImage = CType(resources.GetObject("Button_Magazyny.BackgroundImage"), System.Drawing.Image)
        Me.Button_Magazyny.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Magazyny.Location = New System.Drawing.Point(132, 52)
        Me.Button_Magazyny.Name = "Button_Magazyny"
        Me.Button_Magazyny.Size = New System.Drawing.Size(111, 65)
        Me.Button_Magazyny.TabIndex = 21
        Me.Button_Magazyny.Text = "Pokaż listę dostępnych magazynów"
        Me.Button_Magazyny.UseVisualStyleBackColor = True
        '
        'Button_Kategorie
        '
        Me.Button_Kategorie.BackgroundImage = CType(resources.GetObject("Button_Kategorie.BackgroundImage"), System.Drawing.Image)
        Me.Button_Kategorie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Kategorie.Enabled = False
        Me.Button_Kategorie.Location = New System.Drawing.Point(248, 52)
        Me.Button_Kategorie.Name = "Button_Kategorie"
        Me.Button_Kategorie.Size = New System.Drawing.Size(114, 65)
        Me.Button_Kategorie.TabIndex = 22
        Me.Button_Kategorie.Text = "Pokaż listę kategorii magazynu BaseLinkera"
        Me.Button_Kategorie.UseVisualStyleBackColor = True
        '
        'CheckBox_RO_do_PA
        '
        Me.CheckBox_RO_do_PA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_RO_do_PA.AutoSize = True
        Me.CheckBox_RO_do_PA.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_RO_do_PA.Location = New System.Drawing.Point(207, 336)
        Me.CheckBox_RO_do_PA.Name = "CheckBox_RO_do_PA"
        Me.CheckBox_RO_do_PA.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_RO_do_PA.TabIndex = 23
        Me.CheckBox_RO_do_PA.Text = "Generuj paragony"
        Me.CheckBox_RO_do_PA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_RO_do_PA.UseVisualStyleBackColor = False
        '
        'CheckBox_Auto_RO
        '
        Me.CheckBox_Auto_RO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Auto_RO.AutoSize = True
        Me.CheckBox_Auto_RO.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Auto_RO.Location = New System.Drawing.Point(12, 313)
        Me.CheckBox_Auto_RO.Name = "CheckBox_Auto_RO"
        Me.CheckBox_Auto_RO.Size = New System.Drawing.Size(225, 17)
        Me.CheckBox_Auto_RO.TabIndex = 24
        Me.CheckBox_Auto_RO.Text = "Automatycznie importuj do modułu Handel"
        Me.CheckBox_Auto_RO.UseVisualStyleBackColor = False
        '
        'Timer_Odswiez_RO
        '
        Me.Timer_Odswiez_RO.Interval = 1000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(275, 243)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RB_NIP)
        Me.GroupBox1.Controls.Add(Me.RB_eMail)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 258)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 40)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Odszukuj kontrahentów po:"
        '
        'RB_NIP
        '
        Me.RB_NIP.AutoSize = True
        Me.RB_NIP.Location = New System.Drawing.Point(181, 17)
        Me.RB_NIP.Name = "RB_NIP"
        Me.RB_NIP.Size = New System.Drawing.Size(54, 17)
        Me.RB_NIP.TabIndex = 1
        Me.RB_NIP.Text = "NIP-ie"
        Me.RB_NIP.UseVisualStyleBackColor = True
        '
        'RB_eMail
        '
        Me.RB_eMail.AutoSize = True
        Me.RB_eMail.Checked = True
        Me.RB_eMail.Location = New System.Drawing.Point(27, 17)
        Me.RB_eMail.Name = "RB_eMail"
        Me.RB_eMail.Size = New System.Drawing.Size(87, 17)
        Me.RB_eMail.TabIndex = 0
        Me.RB_eMail.TabStop = True
        Me.RB_eMail.Text = "adresie eMail"
        Me.RB_eMail.UseVisualStyleBackColor = True
        '
        'CheckBox_RO_do_FA
        '
        Me.CheckBox_RO_do_FA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_RO_do_FA.AutoSize = True
        Me.CheckBox_RO_do_FA.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_RO_do_FA.Location = New System.Drawing.Point(207, 359)
        Me.CheckBox_RO_do_FA.Name = "CheckBox_RO_do_FA"
        Me.CheckBox_RO_do_FA.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox_RO_do_FA.TabIndex = 27
        Me.CheckBox_RO_do_FA.Text = "Generuj faktury"
        Me.CheckBox_RO_do_FA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_RO_do_FA.UseVisualStyleBackColor = False
        '
        'CheckBox_RO_do_WZ
        '
        Me.CheckBox_RO_do_WZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_RO_do_WZ.AutoSize = True
        Me.CheckBox_RO_do_WZ.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_RO_do_WZ.Location = New System.Drawing.Point(207, 382)
        Me.CheckBox_RO_do_WZ.Name = "CheckBox_RO_do_WZ"
        Me.CheckBox_RO_do_WZ.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_RO_do_WZ.TabIndex = 28
        Me.CheckBox_RO_do_WZ.Text = "Generuj WZ"
        Me.CheckBox_RO_do_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_RO_do_WZ.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CheckBox_Importuj_Tylko_OSS)
        Me.GroupBox2.Controls.Add(Me.Button_FS)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 102)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        '
        'CheckBox_Importuj_Tylko_OSS
        '
        Me.CheckBox_Importuj_Tylko_OSS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Importuj_Tylko_OSS.AutoSize = True
        Me.CheckBox_Importuj_Tylko_OSS.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Importuj_Tylko_OSS.Location = New System.Drawing.Point(23, 79)
        Me.CheckBox_Importuj_Tylko_OSS.Name = "CheckBox_Importuj_Tylko_OSS"
        Me.CheckBox_Importuj_Tylko_OSS.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox_Importuj_Tylko_OSS.TabIndex = 30
        Me.CheckBox_Importuj_Tylko_OSS.Text = "Importuj tylko dokumenty OSS"
        Me.CheckBox_Importuj_Tylko_OSS.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 440)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CheckBox_RO_do_WZ)
        Me.Controls.Add(Me.CheckBox_RO_do_FA)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox_Auto_RO)
        Me.Controls.Add(Me.CheckBox_RO_do_PA)
        Me.Controls.Add(Me.Button_Kategorie)
        Me.Controls.Add(Me.Button_Magazyny)
        Me.Controls.Add(Me.Button_Statusy)
        Me.Controls.Add(Me.Button_PA_SET)
        Me.Controls.Add(Me.Button_RO)
        Me.Controls.Add(Me.Button_PA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(391, 454)
        Me.MinimumSize = New System.Drawing.Size(391, 454)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.Controls.SetChildIndex(Me.Button_PA, 0)
        Me.Controls.SetChildIndex(Me.Button_RO, 0)
        Me.Controls.SetChildIndex(Me.Button_PA_SET, 0)
        Me.Controls.SetChildIndex(Me.Button_Statusy, 0)
        Me.Controls.SetChildIndex(Me.Button_Magazyny, 0)
        Me.Controls.SetChildIndex(Me.Button_Kategorie, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_RO_do_PA, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_Auto_RO, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_RO_do_FA, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_RO_do_WZ, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
