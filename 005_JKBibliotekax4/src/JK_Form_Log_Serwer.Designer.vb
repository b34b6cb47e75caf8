<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Log_Serwer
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
        Me.Label_Group = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_Komputer = New System.Windows.Forms.Label()
        Me.TextBox_Komputer = New System.Windows.Forms.TextBox()
        Me.Label_Instancja = New System.Windows.Forms.Label()
        Me.TextBox_Instancja = New System.Windows.Forms.TextBox()
        Me.Label_Baza = New System.Windows.Forms.Label()
        Me.TextBox_Baza = New System.Windows.Forms.TextBox()
        Me.CheckBox_Integrated_Security = New System.Windows.Forms.CheckBox()
        Me.Label_User = New System.Windows.Forms.Label()
        Me.TextBox_User = New System.Windows.Forms.TextBox()
        Me.Label_Haslo = New System.Windows.Forms.Label()
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox()
        Me.Label_Timeout = New System.Windows.Forms.Label()
        Me.NumericUpDown_Timeout = New System.Windows.Forms.NumericUpDown()
        Me.Label_Konfiguracja = New System.Windows.Forms.Label()
        Me.TextBox_Konfiguracja = New System.Windows.Forms.TextBox()
        Me.Label_Baza_Akronim = New System.Windows.Forms.Label()
        Me.TextBox_Baza_Akronim = New System.Windows.Forms.TextBox()
        Me.Label_Operator = New System.Windows.Forms.Label()
        Me.TextBox_Operator = New System.Windows.Forms.TextBox()
        Me.Label_Operator_Haslo = New System.Windows.Forms.Label()
        Me.TextBox_Operator_Haslo = New System.Windows.Forms.TextBox()
        Me.Label_Brak_SQL = New System.Windows.Forms.Label()
        Me.Button_Test = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Timeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(66, 66)
        '
        'Label_Group
        '
        Me.Label_Group.AutoSize = True
        Me.Label_Group.BackColor = System.Drawing.Color.Transparent
        Me.Label_Group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Group.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Group.Location = New System.Drawing.Point(21, 28)
        Me.Label_Group.Name = "Label_Group"
        Me.Label_Group.Size = New System.Drawing.Size(162, 13)
        Me.Label_Group.TabIndex = 140
        Me.Label_Group.Text = "Połączenie z serwerem SQL"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 37)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(371, 316)
        Me.TableLayoutPanel1.TabIndex = 139
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label_Komputer)
        Me.Panel1.Controls.Add(Me.TextBox_Komputer)
        Me.Panel1.Controls.Add(Me.Label_Instancja)
        Me.Panel1.Controls.Add(Me.TextBox_Instancja)
        Me.Panel1.Controls.Add(Me.Label_Baza)
        Me.Panel1.Controls.Add(Me.TextBox_Baza)
        Me.Panel1.Controls.Add(Me.CheckBox_Integrated_Security)
        Me.Panel1.Controls.Add(Me.Label_User)
        Me.Panel1.Controls.Add(Me.TextBox_User)
        Me.Panel1.Controls.Add(Me.Label_Haslo)
        Me.Panel1.Controls.Add(Me.TextBox_Haslo)
        Me.Panel1.Controls.Add(Me.Label_Timeout)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Timeout)
        Me.Panel1.Controls.Add(Me.Label_Konfiguracja)
        Me.Panel1.Controls.Add(Me.TextBox_Konfiguracja)
        Me.Panel1.Controls.Add(Me.Label_Baza_Akronim)
        Me.Panel1.Controls.Add(Me.TextBox_Baza_Akronim)
        Me.Panel1.Controls.Add(Me.Label_Operator)
        Me.Panel1.Controls.Add(Me.TextBox_Operator)
        Me.Panel1.Controls.Add(Me.Label_Operator_Haslo)
        Me.Panel1.Controls.Add(Me.TextBox_Operator_Haslo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 7)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(363, 305)
        Me.Panel1.TabIndex = 0
        '
        'Label_Komputer
        '
        Me.Label_Komputer.AutoSize = True
        Me.Label_Komputer.BackColor = System.Drawing.Color.Transparent
        Me.Label_Komputer.Location = New System.Drawing.Point(15, 15)
        Me.Label_Komputer.Name = "Label_Komputer"
        Me.Label_Komputer.Size = New System.Drawing.Size(121, 13)
        Me.Label_Komputer.TabIndex = 120
        Me.Label_Komputer.Text = "Komputer (serwer SQL):"
        '
        'TextBox_Komputer
        '
        Me.TextBox_Komputer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Komputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Komputer.Location = New System.Drawing.Point(170, 12)
        Me.TextBox_Komputer.Name = "TextBox_Komputer"
        Me.TextBox_Komputer.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Komputer.TabIndex = 1
        '
        'Label_Instancja
        '
        Me.Label_Instancja.AutoSize = True
        Me.Label_Instancja.BackColor = System.Drawing.Color.Transparent
        Me.Label_Instancja.Location = New System.Drawing.Point(15, 41)
        Me.Label_Instancja.Name = "Label_Instancja"
        Me.Label_Instancja.Size = New System.Drawing.Size(53, 13)
        Me.Label_Instancja.TabIndex = 121
        Me.Label_Instancja.Text = "Instancja:"
        '
        'TextBox_Instancja
        '
        Me.TextBox_Instancja.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Instancja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Instancja.Location = New System.Drawing.Point(170, 38)
        Me.TextBox_Instancja.Name = "TextBox_Instancja"
        Me.TextBox_Instancja.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Instancja.TabIndex = 2
        '
        'Label_Baza
        '
        Me.Label_Baza.AutoSize = True
        Me.Label_Baza.BackColor = System.Drawing.Color.Transparent
        Me.Label_Baza.Location = New System.Drawing.Point(15, 67)
        Me.Label_Baza.Name = "Label_Baza"
        Me.Label_Baza.Size = New System.Drawing.Size(71, 13)
        Me.Label_Baza.TabIndex = 122
        Me.Label_Baza.Text = "Baza danych:"
        '
        'TextBox_Baza
        '
        Me.TextBox_Baza.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Baza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Baza.Location = New System.Drawing.Point(170, 64)
        Me.TextBox_Baza.Name = "TextBox_Baza"
        Me.TextBox_Baza.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Baza.TabIndex = 3
        '
        'CheckBox_Integrated_Security
        '
        Me.CheckBox_Integrated_Security.AutoSize = True
        Me.CheckBox_Integrated_Security.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CheckBox_Integrated_Security.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Integrated_Security.Location = New System.Drawing.Point(18, 92)
        Me.CheckBox_Integrated_Security.Name = "CheckBox_Integrated_Security"
        Me.CheckBox_Integrated_Security.Size = New System.Drawing.Size(229, 17)
        Me.CheckBox_Integrated_Security.TabIndex = 4
        Me.CheckBox_Integrated_Security.Text = "Logowanie zintegrowane (konto Windows)"
        Me.CheckBox_Integrated_Security.UseVisualStyleBackColor = True
        '
        'Label_User
        '
        Me.Label_User.AutoSize = True
        Me.Label_User.BackColor = System.Drawing.Color.Transparent
        Me.Label_User.Location = New System.Drawing.Point(15, 118)
        Me.Label_User.Name = "Label_User"
        Me.Label_User.Size = New System.Drawing.Size(85, 13)
        Me.Label_User.TabIndex = 123
        Me.Label_User.Text = "Użytkownik SQL:"
        '
        'TextBox_User
        '
        Me.TextBox_User.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_User.Location = New System.Drawing.Point(170, 115)
        Me.TextBox_User.Name = "TextBox_User"
        Me.TextBox_User.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_User.TabIndex = 5
        '
        'Label_Haslo
        '
        Me.Label_Haslo.AutoSize = True
        Me.Label_Haslo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo.Location = New System.Drawing.Point(15, 144)
        Me.Label_Haslo.Name = "Label_Haslo"
        Me.Label_Haslo.Size = New System.Drawing.Size(39, 13)
        Me.Label_Haslo.TabIndex = 124
        Me.Label_Haslo.Text = "Hasło:"
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Haslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Haslo.Location = New System.Drawing.Point(170, 141)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Haslo.TabIndex = 6
        '
        'Label_Timeout
        '
        Me.Label_Timeout.AutoSize = True
        Me.Label_Timeout.BackColor = System.Drawing.Color.Transparent
        Me.Label_Timeout.Location = New System.Drawing.Point(15, 170)
        Me.Label_Timeout.Name = "Label_Timeout"
        Me.Label_Timeout.Size = New System.Drawing.Size(137, 13)
        Me.Label_Timeout.TabIndex = 125
        Me.Label_Timeout.Text = "Limit czasu polecenia SQL [s]:"
        '
        'NumericUpDown_Timeout
        '
        Me.NumericUpDown_Timeout.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Timeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Timeout.Location = New System.Drawing.Point(170, 167)
        Me.NumericUpDown_Timeout.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown_Timeout.Name = "NumericUpDown_Timeout"
        Me.NumericUpDown_Timeout.Size = New System.Drawing.Size(100, 22)
        Me.NumericUpDown_Timeout.TabIndex = 7
        Me.NumericUpDown_Timeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Timeout.Value = New Decimal(New Integer() {1800, 0, 0, 0})
        '
        'Label_Konfiguracja
        '
        Me.Label_Konfiguracja.AutoSize = True
        Me.Label_Konfiguracja.BackColor = System.Drawing.Color.Transparent
        Me.Label_Konfiguracja.Location = New System.Drawing.Point(15, 199)
        Me.Label_Konfiguracja.Name = "Label_Konfiguracja"
        Me.Label_Konfiguracja.Size = New System.Drawing.Size(140, 13)
        Me.Label_Konfiguracja.TabIndex = 126
        Me.Label_Konfiguracja.Text = "Baza konfiguracyjna Optimy:"
        '
        'TextBox_Konfiguracja
        '
        Me.TextBox_Konfiguracja.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Konfiguracja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Konfiguracja.Location = New System.Drawing.Point(170, 196)
        Me.TextBox_Konfiguracja.Name = "TextBox_Konfiguracja"
        Me.TextBox_Konfiguracja.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Konfiguracja.TabIndex = 8
        '
        'Label_Baza_Akronim
        '
        Me.Label_Baza_Akronim.AutoSize = True
        Me.Label_Baza_Akronim.BackColor = System.Drawing.Color.Transparent
        Me.Label_Baza_Akronim.Location = New System.Drawing.Point(15, 225)
        Me.Label_Baza_Akronim.Name = "Label_Baza_Akronim"
        Me.Label_Baza_Akronim.Size = New System.Drawing.Size(117, 13)
        Me.Label_Baza_Akronim.TabIndex = 127
        Me.Label_Baza_Akronim.Text = "Akronim firmy w Optimie:"
        '
        'TextBox_Baza_Akronim
        '
        Me.TextBox_Baza_Akronim.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Baza_Akronim.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Baza_Akronim.Location = New System.Drawing.Point(170, 222)
        Me.TextBox_Baza_Akronim.Name = "TextBox_Baza_Akronim"
        Me.TextBox_Baza_Akronim.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Baza_Akronim.TabIndex = 9
        '
        'Label_Operator
        '
        Me.Label_Operator.AutoSize = True
        Me.Label_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Label_Operator.Location = New System.Drawing.Point(15, 251)
        Me.Label_Operator.Name = "Label_Operator"
        Me.Label_Operator.Size = New System.Drawing.Size(88, 13)
        Me.Label_Operator.TabIndex = 128
        Me.Label_Operator.Text = "Operator Optimy:"
        '
        'TextBox_Operator
        '
        Me.TextBox_Operator.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Operator.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Operator.Location = New System.Drawing.Point(170, 248)
        Me.TextBox_Operator.Name = "TextBox_Operator"
        Me.TextBox_Operator.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Operator.TabIndex = 10
        '
        'Label_Operator_Haslo
        '
        Me.Label_Operator_Haslo.AutoSize = True
        Me.Label_Operator_Haslo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Operator_Haslo.Location = New System.Drawing.Point(15, 277)
        Me.Label_Operator_Haslo.Name = "Label_Operator_Haslo"
        Me.Label_Operator_Haslo.Size = New System.Drawing.Size(88, 13)
        Me.Label_Operator_Haslo.TabIndex = 129
        Me.Label_Operator_Haslo.Text = "Hasło operatora:"
        '
        'TextBox_Operator_Haslo
        '
        Me.TextBox_Operator_Haslo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Operator_Haslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Operator_Haslo.Location = New System.Drawing.Point(170, 274)
        Me.TextBox_Operator_Haslo.Name = "TextBox_Operator_Haslo"
        Me.TextBox_Operator_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Operator_Haslo.Size = New System.Drawing.Size(175, 19)
        Me.TextBox_Operator_Haslo.TabIndex = 11
        '
        'Label_Brak_SQL
        '
        Me.Label_Brak_SQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Brak_SQL.BackColor = System.Drawing.Color.Transparent
        Me.Label_Brak_SQL.Location = New System.Drawing.Point(12, 359)
        Me.Label_Brak_SQL.Name = "Label_Brak_SQL"
        Me.Label_Brak_SQL.Size = New System.Drawing.Size(165, 40)
        Me.Label_Brak_SQL.TabIndex = 141
        Me.Label_Brak_SQL.Text = "Aplikacja nie korzysta z serwera SQL." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zatwierdź ustawienia, aby kontynuować."
        Me.Label_Brak_SQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Brak_SQL.Visible = False
        '
        'Button_Test
        '
        Me.Button_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Test.BackgroundImage = Global.JK_Bibliotekax_4.My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Test.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Test.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Test.Image = Global.JK_Bibliotekax_4.My.Resources.Resources.PIORUN
        Me.Button_Test.Location = New System.Drawing.Point(12, 359)
        Me.Button_Test.Name = "Button_Test"
        Me.Button_Test.Size = New System.Drawing.Size(140, 40)
        Me.Button_Test.TabIndex = 12
        Me.Button_Test.Text = "Test połączenia"
        Me.Button_Test.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Test.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.BackgroundImage = Global.JK_Bibliotekax_4.My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_OK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OK.Image = Global.JK_Bibliotekax_4.My.Resources.Resources.OK
        Me.Button_OK.Location = New System.Drawing.Point(183, 359)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(100, 40)
        Me.Button_OK.Text = "Zapisz"
        Me.Button_OK.TabIndex = 13
        Me.Button_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = Global.JK_Bibliotekax_4.My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zamknij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zamknij.Image = Global.JK_Bibliotekax_4.My.Resources.Resources.ZAMKNIJ
        Me.Button_Zamknij.Location = New System.Drawing.Point(289, 359)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(100, 40)
        Me.Button_Zamknij.Text = "Anuluj"
        Me.Button_Zamknij.TabIndex = 14
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'JK_Form_Log_Serwer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(395, 411)
        Me.Controls.Add(Me.Label_Group)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label_Brak_SQL)
        Me.Controls.Add(Me.Button_Test)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "JK_Form_Log_Serwer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Połączenie z serwerem SQL"
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.Button_OK, 0)
        Me.Controls.SetChildIndex(Me.Button_Test, 0)
        Me.Controls.SetChildIndex(Me.Label_Brak_SQL, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Label_Group, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Timeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label_Group As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label_Komputer As System.Windows.Forms.Label
    Friend WithEvents TextBox_Komputer As System.Windows.Forms.TextBox
    Private WithEvents Label_Instancja As System.Windows.Forms.Label
    Friend WithEvents TextBox_Instancja As System.Windows.Forms.TextBox
    Private WithEvents Label_Baza As System.Windows.Forms.Label
    Friend WithEvents TextBox_Baza As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Integrated_Security As System.Windows.Forms.CheckBox
    Private WithEvents Label_User As System.Windows.Forms.Label
    Friend WithEvents TextBox_User As System.Windows.Forms.TextBox
    Private WithEvents Label_Haslo As System.Windows.Forms.Label
    Friend WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Private WithEvents Label_Timeout As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Timeout As System.Windows.Forms.NumericUpDown
    Private WithEvents Label_Konfiguracja As System.Windows.Forms.Label
    Friend WithEvents TextBox_Konfiguracja As System.Windows.Forms.TextBox
    Private WithEvents Label_Baza_Akronim As System.Windows.Forms.Label
    Friend WithEvents TextBox_Baza_Akronim As System.Windows.Forms.TextBox
    Private WithEvents Label_Operator As System.Windows.Forms.Label
    Friend WithEvents TextBox_Operator As System.Windows.Forms.TextBox
    Private WithEvents Label_Operator_Haslo As System.Windows.Forms.Label
    Friend WithEvents TextBox_Operator_Haslo As System.Windows.Forms.TextBox
    Private WithEvents Label_Brak_SQL As System.Windows.Forms.Label
    Public WithEvents Button_Test As System.Windows.Forms.Button
    Public WithEvents Button_OK As System.Windows.Forms.Button
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
End Class
