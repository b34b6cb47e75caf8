<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DGV_Elem = New System.Windows.Forms.DataGridView()
        Me.DGV_Usun_Zadanie = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DGV_JK_Cron_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Session_Baza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Session_User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Cron_Zakonczony = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_JK_Cron_Poprawnie = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_JK_Cron_Dzialanie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Cron_Start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Cron_Koniec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Cron_Rezultat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Session_KEY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_JK_Cron_JSON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_Odswiez = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.DGV_Elem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.Location = New System.Drawing.Point(110, 110)
        '
        'DGV_Elem
        '
        Me.DGV_Elem.AccessibleName = ""
        Me.DGV_Elem.AllowUserToAddRows = False
        Me.DGV_Elem.AllowUserToDeleteRows = False
        Me.DGV_Elem.AllowUserToResizeRows = False
        Me.DGV_Elem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Elem.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Elem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Elem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Elem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Elem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Elem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Usun_Zadanie, Me.DGV_JK_Cron_ID, Me.DGV_JK_Session_Baza, Me.DGV_JK_Session_User, Me.DGV_JK_Cron_Zakonczony, Me.DGV_JK_Cron_Poprawnie, Me.DGV_JK_Cron_Dzialanie, Me.DGV_JK_Cron_Start, Me.DGV_JK_Cron_Koniec, Me.DGV_JK_Cron_Rezultat, Me.DGV_JK_Session_KEY, Me.DGV_JK_Cron_JSON})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Elem.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Elem.EnableHeadersVisualStyles = False
        Me.DGV_Elem.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Elem.Location = New System.Drawing.Point(9, 47)
        Me.DGV_Elem.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_Elem.MultiSelect = False
        Me.DGV_Elem.Name = "DGV_Elem"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Elem.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Elem.RowHeadersVisible = False
        Me.DGV_Elem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Elem.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Elem.RowTemplate.Height = 18
        Me.DGV_Elem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Elem.Size = New System.Drawing.Size(988, 399)
        Me.DGV_Elem.TabIndex = 80
        '
        'DGV_Usun_Zadanie
        '
        Me.DGV_Usun_Zadanie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Usun_Zadanie.Frozen = True
        Me.DGV_Usun_Zadanie.HeaderText = "Usuń"
        Me.DGV_Usun_Zadanie.Name = "DGV_Usun_Zadanie"
        Me.DGV_Usun_Zadanie.Text = "Usuń"
        Me.DGV_Usun_Zadanie.ToolTipText = "Usuń zadanie"
        Me.DGV_Usun_Zadanie.UseColumnTextForButtonValue = True
        Me.DGV_Usun_Zadanie.Width = 41
        '
        'DGV_JK_Cron_ID
        '
        Me.DGV_JK_Cron_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_ID.DataPropertyName = "JK_Cron_ID"
        Me.DGV_JK_Cron_ID.Frozen = True
        Me.DGV_JK_Cron_ID.HeaderText = "Cron ID"
        Me.DGV_JK_Cron_ID.Name = "DGV_JK_Cron_ID"
        Me.DGV_JK_Cron_ID.ReadOnly = True
        Me.DGV_JK_Cron_ID.Width = 57
        '
        'DGV_JK_Session_Baza
        '
        Me.DGV_JK_Session_Baza.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Session_Baza.DataPropertyName = "JK_Session_Baza"
        Me.DGV_JK_Session_Baza.Frozen = True
        Me.DGV_JK_Session_Baza.HeaderText = "Baza"
        Me.DGV_JK_Session_Baza.Name = "DGV_JK_Session_Baza"
        Me.DGV_JK_Session_Baza.ReadOnly = True
        Me.DGV_JK_Session_Baza.Width = 59
        '
        'DGV_JK_Session_User
        '
        Me.DGV_JK_Session_User.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Session_User.DataPropertyName = "JK_Session_User"
        Me.DGV_JK_Session_User.Frozen = True
        Me.DGV_JK_Session_User.HeaderText = "Użytkownik"
        Me.DGV_JK_Session_User.Name = "DGV_JK_Session_User"
        Me.DGV_JK_Session_User.ReadOnly = True
        Me.DGV_JK_Session_User.Width = 96
        '
        'DGV_JK_Cron_Zakonczony
        '
        Me.DGV_JK_Cron_Zakonczony.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_Zakonczony.DataPropertyName = "JK_Cron_Zakonczony"
        Me.DGV_JK_Cron_Zakonczony.Frozen = True
        Me.DGV_JK_Cron_Zakonczony.HeaderText = "Zakończony"
        Me.DGV_JK_Cron_Zakonczony.Name = "DGV_JK_Cron_Zakonczony"
        Me.DGV_JK_Cron_Zakonczony.ReadOnly = True
        Me.DGV_JK_Cron_Zakonczony.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_JK_Cron_Zakonczony.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DGV_JK_Cron_Poprawnie
        '
        Me.DGV_JK_Cron_Poprawnie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_Poprawnie.DataPropertyName = "JK_Cron_Poprawnie"
        Me.DGV_JK_Cron_Poprawnie.Frozen = True
        Me.DGV_JK_Cron_Poprawnie.HeaderText = "Poprawnie"
        Me.DGV_JK_Cron_Poprawnie.Name = "DGV_JK_Cron_Poprawnie"
        Me.DGV_JK_Cron_Poprawnie.ReadOnly = True
        Me.DGV_JK_Cron_Poprawnie.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_JK_Cron_Poprawnie.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_JK_Cron_Poprawnie.Width = 90
        '
        'DGV_JK_Cron_Dzialanie
        '
        Me.DGV_JK_Cron_Dzialanie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_Dzialanie.DataPropertyName = "JK_Cron_Dzialanie"
        Me.DGV_JK_Cron_Dzialanie.HeaderText = "Działanie"
        Me.DGV_JK_Cron_Dzialanie.Name = "DGV_JK_Cron_Dzialanie"
        Me.DGV_JK_Cron_Dzialanie.ReadOnly = True
        Me.DGV_JK_Cron_Dzialanie.Width = 85
        '
        'DGV_JK_Cron_Start
        '
        Me.DGV_JK_Cron_Start.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_Start.DataPropertyName = "JK_Cron_Start"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DGV_JK_Cron_Start.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_JK_Cron_Start.HeaderText = "Start"
        Me.DGV_JK_Cron_Start.Name = "DGV_JK_Cron_Start"
        Me.DGV_JK_Cron_Start.ReadOnly = True
        Me.DGV_JK_Cron_Start.Width = 58
        '
        'DGV_JK_Cron_Koniec
        '
        Me.DGV_JK_Cron_Koniec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_JK_Cron_Koniec.DataPropertyName = "JK_Cron_Koniec"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DGV_JK_Cron_Koniec.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_JK_Cron_Koniec.HeaderText = "Koniec"
        Me.DGV_JK_Cron_Koniec.Name = "DGV_JK_Cron_Koniec"
        Me.DGV_JK_Cron_Koniec.ReadOnly = True
        Me.DGV_JK_Cron_Koniec.Width = 70
        '
        'DGV_JK_Cron_Rezultat
        '
        Me.DGV_JK_Cron_Rezultat.DataPropertyName = "JK_Cron_Rezultat"
        Me.DGV_JK_Cron_Rezultat.HeaderText = "Rezultat"
        Me.DGV_JK_Cron_Rezultat.Name = "DGV_JK_Cron_Rezultat"
        Me.DGV_JK_Cron_Rezultat.ReadOnly = True
        '
        'DGV_JK_Session_KEY
        '
        Me.DGV_JK_Session_KEY.DataPropertyName = "JK_Session_KEY"
        Me.DGV_JK_Session_KEY.HeaderText = "Session KEY"
        Me.DGV_JK_Session_KEY.Name = "DGV_JK_Session_KEY"
        Me.DGV_JK_Session_KEY.ReadOnly = True
        '
        'DGV_JK_Cron_JSON
        '
        Me.DGV_JK_Cron_JSON.DataPropertyName = "JK_Cron_JSON"
        Me.DGV_JK_Cron_JSON.HeaderText = "JSON"
        Me.DGV_JK_Cron_JSON.Name = "DGV_JK_Cron_JSON"
        Me.DGV_JK_Cron_JSON.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Lista zadań do wykonania"
        '
        'Button_Odswiez
        '
        Me.Button_Odswiez.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Odswiez.BackgroundImage = CType(resources.GetObject("Button_Odswiez.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odswiez.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odswiez.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Odswiez.Image = CType(resources.GetObject("Button_Odswiez.Image"), System.Drawing.Image)
        Me.Button_Odswiez.Location = New System.Drawing.Point(883, 449)
        Me.Button_Odswiez.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Button_Odswiez.Name = "Button_Odswiez"
        Me.Button_Odswiez.Size = New System.Drawing.Size(114, 40)
        Me.Button_Odswiez.TabIndex = 93
        Me.Button_Odswiez.Text = "Odśwież"
        Me.Button_Odswiez.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Odswiez.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 459)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton1.TabIndex = 94
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Do wykonania"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(129, 459)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(176, 17)
        Me.RadioButton2.TabIndex = 95
        Me.RadioButton2.Text = "Wykonane (ostatnie 100 zadań)"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Location = New System.Drawing.Point(324, 459)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton3.TabIndex = 96
        Me.RadioButton3.Text = "Oba typy"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 10000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SOLLAZO WS Optima Cron"
        Me.NotifyIcon1.Visible = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 526)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Button_Odswiez)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DGV_Elem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(593, 303)
        Me.Name = "Form1"
        Me.Text = "SOLLAZO WS Optima Cron"
        Me.Controls.SetChildIndex(Me.DGV_Elem, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Button_Odswiez, 0)
        Me.Controls.SetChildIndex(Me.RadioButton1, 0)
        Me.Controls.SetChildIndex(Me.RadioButton2, 0)
        Me.Controls.SetChildIndex(Me.RadioButton3, 0)
        CType(Me.DGV_Elem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents DGV_Elem As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As Label
    Public WithEvents Button_Odswiez As Button
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer2 As Timer
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents DGV_Usun_Zadanie As DataGridViewButtonColumn
    Friend WithEvents DGV_JK_Cron_ID As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Session_Baza As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Session_User As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Cron_Zakonczony As DataGridViewCheckBoxColumn
    Friend WithEvents DGV_JK_Cron_Poprawnie As DataGridViewCheckBoxColumn
    Friend WithEvents DGV_JK_Cron_Dzialanie As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Cron_Start As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Cron_Koniec As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Cron_Rezultat As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Session_KEY As DataGridViewTextBoxColumn
    Friend WithEvents DGV_JK_Cron_JSON As DataGridViewTextBoxColumn
End Class
