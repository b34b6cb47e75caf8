<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Status
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Form_Status))
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Piorun = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_Ukryj_Pokaz = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGV_Status = New System.Windows.Forms.DataGridView()
        Me.DGV_COLUMN_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_COLUMN_Godzina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_COLUMN_OPIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RB_Ostrzezenia = New System.Windows.Forms.RadioButton()
        Me.RB_Inne = New System.Windows.Forms.RadioButton()
        Me.RB_Wszystko = New System.Windows.Forms.RadioButton()
        Me.RB_Bledy = New System.Windows.Forms.RadioButton()
        Me.Button_Drukuj = New System.Windows.Forms.Button()
        Me.Button_PoprzedniBlad = New System.Windows.Forms.Button()
        Me.Button_NastepnyBlad = New System.Windows.Forms.Button()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_Status, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.ClientSize = New System.Drawing.Size(104, 273)
        _Form_Opcje.Location = New System.Drawing.Point(154, 154)
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zamknij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zamknij.Image = My.Resources.Resources.OK
        Me.Button_Zamknij.Location = New System.Drawing.Point(733, 332)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(43, 43)
        Me.Button_Zamknij.TabIndex = 1
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(237, 338)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(434, 37)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "xzcfcvcxzvcxzvzxc"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Piorun
        '
        Me.Button_Piorun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Piorun.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Piorun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Piorun.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Piorun.Enabled = False
        Me.Button_Piorun.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Piorun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Piorun.Image = My.Resources.Resources.PIORUN
        Me.Button_Piorun.Location = New System.Drawing.Point(684, 332)
        Me.Button_Piorun.Name = "Button_Piorun"
        Me.Button_Piorun.Size = New System.Drawing.Size(43, 43)
        Me.Button_Piorun.TabIndex = 2
        Me.Button_Piorun.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Piorun.UseVisualStyleBackColor = True
        Me.Button_Piorun.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 30)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(771, 296)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Button_Ukryj_Pokaz)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(769, 25)
        Me.Panel1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(376, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(359, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Ukryj / Pokaż listę informacji (ukrycie listy przyśpiesza działanie programu!)."
        '
        'Button_Ukryj_Pokaz
        '
        Me.Button_Ukryj_Pokaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Ukryj_Pokaz.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Ukryj_Pokaz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Ukryj_Pokaz.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Ukryj_Pokaz.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Ukryj_Pokaz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ukryj_Pokaz.Image = My.Resources.Resources.Zwin_16x16
        Me.Button_Ukryj_Pokaz.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_Ukryj_Pokaz.Location = New System.Drawing.Point(741, 0)
        Me.Button_Ukryj_Pokaz.Name = "Button_Ukryj_Pokaz"
        Me.Button_Ukryj_Pokaz.Size = New System.Drawing.Size(25, 25)
        Me.Button_Ukryj_Pokaz.TabIndex = 27
        Me.Button_Ukryj_Pokaz.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGV_Status)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 27)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(769, 242)
        Me.Panel2.TabIndex = 2
        '
        'DGV_Status
        '
        Me.DGV_Status.AllowUserToAddRows = False
        Me.DGV_Status.AllowUserToDeleteRows = False
        Me.DGV_Status.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Status.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Status.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Status.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Status.ColumnHeadersVisible = False
        Me.DGV_Status.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_COLUMN_Status, Me.DGV_COLUMN_Godzina, Me.DGV_COLUMN_OPIS})
        Me.DGV_Status.Location = New System.Drawing.Point(3, 3)
        Me.DGV_Status.Name = "DGV_Status"
        Me.DGV_Status.ReadOnly = True
        Me.DGV_Status.RowHeadersVisible = False
        Me.DGV_Status.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Status.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Status.Size = New System.Drawing.Size(768, 241)
        Me.DGV_Status.TabIndex = 1
        Me.DGV_Status.VirtualMode = True
        '
        'DGV_COLUMN_Status
        '
        Me.DGV_COLUMN_Status.DataPropertyName = "STAT_Status"
        Me.DGV_COLUMN_Status.HeaderText = "Status"
        Me.DGV_COLUMN_Status.Name = "DGV_COLUMN_Status"
        Me.DGV_COLUMN_Status.ReadOnly = True
        Me.DGV_COLUMN_Status.Visible = False
        '
        'DGV_COLUMN_Godzina
        '
        Me.DGV_COLUMN_Godzina.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.DGV_COLUMN_Godzina.DataPropertyName = "STAT_Godzina"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "T"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.DGV_COLUMN_Godzina.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_COLUMN_Godzina.HeaderText = "Godzina"
        Me.DGV_COLUMN_Godzina.Name = "DGV_COLUMN_Godzina"
        Me.DGV_COLUMN_Godzina.ReadOnly = True
        Me.DGV_COLUMN_Godzina.Width = 5
        '
        'DGV_COLUMN_OPIS
        '
        Me.DGV_COLUMN_OPIS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_COLUMN_OPIS.DataPropertyName = "STAT_Komunikat"
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_COLUMN_OPIS.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_COLUMN_OPIS.HeaderText = "Opis"
        Me.DGV_COLUMN_OPIS.Name = "DGV_COLUMN_OPIS"
        Me.DGV_COLUMN_OPIS.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(768, 155)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Lista została ukryta w celu przyśpieszenia działania." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kliknij przycisk powyżej aby ją" & _
            " pokazać."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RB_Ostrzezenia)
        Me.Panel3.Controls.Add(Me.RB_Inne)
        Me.Panel3.Controls.Add(Me.RB_Wszystko)
        Me.Panel3.Controls.Add(Me.RB_Bledy)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(1, 270)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(769, 25)
        Me.Panel3.TabIndex = 3
        '
        'RB_Ostrzezenia
        '
        Me.RB_Ostrzezenia.AutoSize = True
        Me.RB_Ostrzezenia.Location = New System.Drawing.Point(208, 5)
        Me.RB_Ostrzezenia.Name = "RB_Ostrzezenia"
        Me.RB_Ostrzezenia.Size = New System.Drawing.Size(111, 17)
        Me.RB_Ostrzezenia.TabIndex = 31
        Me.RB_Ostrzezenia.Text = "Pokaż ostrzeżenia"
        Me.RB_Ostrzezenia.UseVisualStyleBackColor = True
        '
        'RB_Inne
        '
        Me.RB_Inne.AutoSize = True
        Me.RB_Inne.Location = New System.Drawing.Point(325, 5)
        Me.RB_Inne.Name = "RB_Inne"
        Me.RB_Inne.Size = New System.Drawing.Size(129, 17)
        Me.RB_Inne.TabIndex = 32
        Me.RB_Inne.Text = "Pokaż inne informacje"
        Me.RB_Inne.UseVisualStyleBackColor = True
        '
        'RB_Wszystko
        '
        Me.RB_Wszystko.AutoSize = True
        Me.RB_Wszystko.Checked = True
        Me.RB_Wszystko.Location = New System.Drawing.Point(10, 5)
        Me.RB_Wszystko.Name = "RB_Wszystko"
        Me.RB_Wszystko.Size = New System.Drawing.Size(101, 17)
        Me.RB_Wszystko.TabIndex = 29
        Me.RB_Wszystko.TabStop = True
        Me.RB_Wszystko.Text = "Pokaż wszystko"
        Me.RB_Wszystko.UseVisualStyleBackColor = True
        '
        'RB_Bledy
        '
        Me.RB_Bledy.AutoSize = True
        Me.RB_Bledy.Location = New System.Drawing.Point(117, 5)
        Me.RB_Bledy.Name = "RB_Bledy"
        Me.RB_Bledy.Size = New System.Drawing.Size(85, 17)
        Me.RB_Bledy.TabIndex = 30
        Me.RB_Bledy.Text = "Pokaż błędy"
        Me.RB_Bledy.UseVisualStyleBackColor = True
        '
        'Button_Drukuj
        '
        Me.Button_Drukuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Drukuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Drukuj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Drukuj.Image = My.Resources.Resources.DRUKUJ
        Me.Button_Drukuj.Location = New System.Drawing.Point(538, 303)
        Me.Button_Drukuj.Name = "Button_Drukuj"
        Me.Button_Drukuj.Size = New System.Drawing.Size(34, 37)
        Me.Button_Drukuj.TabIndex = 3
        Me.Button_Drukuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drukuj.UseVisualStyleBackColor = True
        Me.Button_Drukuj.Visible = False
        '
        'Button_PoprzedniBlad
        '
        Me.Button_PoprzedniBlad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_PoprzedniBlad.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_PoprzedniBlad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_PoprzedniBlad.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_PoprzedniBlad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_PoprzedniBlad.Image = My.Resources.Resources.W_LEWO
        Me.Button_PoprzedniBlad.Location = New System.Drawing.Point(52, 307)
        Me.Button_PoprzedniBlad.Name = "Button_PoprzedniBlad"
        Me.Button_PoprzedniBlad.Size = New System.Drawing.Size(33, 37)
        Me.Button_PoprzedniBlad.TabIndex = 26
        Me.Button_PoprzedniBlad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_PoprzedniBlad.UseVisualStyleBackColor = True
        Me.Button_PoprzedniBlad.Visible = False
        '
        'Button_NastepnyBlad
        '
        Me.Button_NastepnyBlad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_NastepnyBlad.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_NastepnyBlad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_NastepnyBlad.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_NastepnyBlad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NastepnyBlad.Image = My.Resources.Resources.W_PRAWO
        Me.Button_NastepnyBlad.Location = New System.Drawing.Point(148, 307)
        Me.Button_NastepnyBlad.Name = "Button_NastepnyBlad"
        Me.Button_NastepnyBlad.Size = New System.Drawing.Size(38, 37)
        Me.Button_NastepnyBlad.TabIndex = 27
        Me.Button_NastepnyBlad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_NastepnyBlad.UseVisualStyleBackColor = True
        Me.Button_NastepnyBlad.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar2.BackColor = System.Drawing.Color.White
        Me.ProgressBar2.Location = New System.Drawing.Point(4, 357)
        Me.ProgressBar2.MarqueeAnimationSpeed = 50
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(213, 18)
        Me.ProgressBar2.Step = 1
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar2.TabIndex = 30
        Me.ProgressBar2.UseWaitCursor = True
        Me.ProgressBar2.Value = 1
        Me.ProgressBar2.Visible = False
        '
        'JK_Form_Status
        '
        Me.AcceptButton = Me.Button_Zamknij
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(781, 382)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.Button_NastepnyBlad)
        Me.Controls.Add(Me.Button_PoprzedniBlad)
        Me.Controls.Add(Me.Button_Drukuj)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Piorun)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "JK_Form_Status"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Status"
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.Button_Piorun, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Button_Drukuj, 0)
        Me.Controls.SetChildIndex(Me.Button_PoprzedniBlad, 0)
        Me.Controls.SetChildIndex(Me.Button_NastepnyBlad, 0)
        Me.Controls.SetChildIndex(Me.ProgressBar2, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGV_Status, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Piorun As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Drukuj As System.Windows.Forms.Button
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Button_Ukryj_Pokaz As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents DGV_Status As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents RB_Ostrzezenia As System.Windows.Forms.RadioButton
    Public WithEvents RB_Inne As System.Windows.Forms.RadioButton
    Public WithEvents RB_Wszystko As System.Windows.Forms.RadioButton
    Public WithEvents RB_Bledy As System.Windows.Forms.RadioButton
    Friend WithEvents DGV_COLUMN_Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_COLUMN_Godzina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_COLUMN_OPIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_PoprzedniBlad As System.Windows.Forms.Button
    Friend WithEvents Button_NastepnyBlad As System.Windows.Forms.Button
    Public WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
End Class
