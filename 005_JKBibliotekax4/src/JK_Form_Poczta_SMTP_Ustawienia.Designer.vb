<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Poczta_SMTP_Ustawienia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Form_Poczta_SMTP_Ustawienia))
        Me.Label_Group = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_SPN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_SSL = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Uwierzytelnienia_Klienta = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ProstaWysylka = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Login = New System.Windows.Forms.TextBox()
        Me.TextBox_eMail = New System.Windows.Forms.TextBox()
        Me.Label_Haslo = New System.Windows.Forms.Label()
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox()
        Me.TextBox_Host = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Operator = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label_Group.Size = New System.Drawing.Size(171, 13)
        Me.Label_Group.TabIndex = 140
        Me.Label_Group.Text = "Dane konta eMail do wysyłki"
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 288.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(371, 289)
        Me.TableLayoutPanel1.TabIndex = 139
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBox_SPN)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.CheckBox_SSL)
        Me.Panel1.Controls.Add(Me.CheckBox_Uwierzytelnienia_Klienta)
        Me.Panel1.Controls.Add(Me.CheckBox_ProstaWysylka)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBox_Login)
        Me.Panel1.Controls.Add(Me.TextBox_eMail)
        Me.Panel1.Controls.Add(Me.Label_Haslo)
        Me.Panel1.Controls.Add(Me.TextBox_Haslo)
        Me.Panel1.Controls.Add(Me.TextBox_Host)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label_Operator)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 7)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(363, 278)
        Me.Panel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(15, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(298, 13)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "Service Provider Name (SPN) (przykład: SMTPSVC/poczta.example):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TextBox_SPN
        '
        Me.TextBox_SPN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_SPN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_SPN.Location = New System.Drawing.Point(76, 169)
        Me.TextBox_SPN.Name = "TextBox_SPN"
        Me.TextBox_SPN.Size = New System.Drawing.Size(269, 19)
        Me.TextBox_SPN.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 137
        Me.Label3.Text = "Port:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(50, 241)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(61, 22)
        Me.NumericUpDown1.TabIndex = 9
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBox_SSL
        '
        Me.CheckBox_SSL.AutoSize = True
        Me.CheckBox_SSL.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CheckBox_SSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_SSL.Location = New System.Drawing.Point(18, 195)
        Me.CheckBox_SSL.Name = "CheckBox_SSL"
        Me.CheckBox_SSL.Size = New System.Drawing.Size(66, 17)
        Me.CheckBox_SSL.TabIndex = 7
        Me.CheckBox_SSL.Text = "Użyj SSL"
        Me.CheckBox_SSL.UseVisualStyleBackColor = True
        '
        'CheckBox_Uwierzytelnienia_Klienta
        '
        Me.CheckBox_Uwierzytelnienia_Klienta.AutoSize = True
        Me.CheckBox_Uwierzytelnienia_Klienta.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CheckBox_Uwierzytelnienia_Klienta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Uwierzytelnienia_Klienta.Location = New System.Drawing.Point(18, 218)
        Me.CheckBox_Uwierzytelnienia_Klienta.Name = "CheckBox_Uwierzytelnienia_Klienta"
        Me.CheckBox_Uwierzytelnienia_Klienta.Size = New System.Drawing.Size(154, 17)
        Me.CheckBox_Uwierzytelnienia_Klienta.TabIndex = 8
        Me.CheckBox_Uwierzytelnienia_Klienta.Text = "Użyj uwierzytelnienia klienta"
        Me.CheckBox_Uwierzytelnienia_Klienta.UseVisualStyleBackColor = True
        '
        'CheckBox_ProstaWysylka
        '
        Me.CheckBox_ProstaWysylka.AutoSize = True
        Me.CheckBox_ProstaWysylka.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ProstaWysylka.Location = New System.Drawing.Point(18, 12)
        Me.CheckBox_ProstaWysylka.Name = "CheckBox_ProstaWysylka"
        Me.CheckBox_ProstaWysylka.Size = New System.Drawing.Size(290, 17)
        Me.CheckBox_ProstaWysylka.TabIndex = 1
        Me.CheckBox_ProstaWysylka.Text = "Nie używaj SMTP (wywołaj domyślny program pocztowy)"
        Me.CheckBox_ProstaWysylka.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "eMail:"
        '
        'TextBox_Login
        '
        Me.TextBox_Login.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Login.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Login.Location = New System.Drawing.Point(76, 72)
        Me.TextBox_Login.Name = "TextBox_Login"
        Me.TextBox_Login.Size = New System.Drawing.Size(269, 19)
        Me.TextBox_Login.TabIndex = 3
        '
        'TextBox_eMail
        '
        Me.TextBox_eMail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_eMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_eMail.Location = New System.Drawing.Point(76, 46)
        Me.TextBox_eMail.Name = "TextBox_eMail"
        Me.TextBox_eMail.Size = New System.Drawing.Size(269, 19)
        Me.TextBox_eMail.TabIndex = 2
        '
        'Label_Haslo
        '
        Me.Label_Haslo.AutoSize = True
        Me.Label_Haslo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo.Location = New System.Drawing.Point(15, 101)
        Me.Label_Haslo.Name = "Label_Haslo"
        Me.Label_Haslo.Size = New System.Drawing.Size(39, 13)
        Me.Label_Haslo.TabIndex = 128
        Me.Label_Haslo.Text = "Hasło:"
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Haslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Haslo.Location = New System.Drawing.Point(76, 98)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(269, 19)
        Me.TextBox_Haslo.TabIndex = 4
        '
        'TextBox_Host
        '
        Me.TextBox_Host.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Host.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Host.Location = New System.Drawing.Point(76, 124)
        Me.TextBox_Host.Name = "TextBox_Host"
        Me.TextBox_Host.Size = New System.Drawing.Size(269, 19)
        Me.TextBox_Host.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Host: "
        '
        'Label_Operator
        '
        Me.Label_Operator.AutoSize = True
        Me.Label_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Label_Operator.Location = New System.Drawing.Point(15, 75)
        Me.Label_Operator.Name = "Label_Operator"
        Me.Label_Operator.Size = New System.Drawing.Size(36, 13)
        Me.Label_Operator.TabIndex = 127
        Me.Label_Operator.Text = "Login:"
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.BackgroundImage = CType(resources.GetObject("Button_OK.BackgroundImage"), System.Drawing.Image)
        Me.Button_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_OK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OK.Image = Global.JK_Bibliotekax_4.My.Resources.Resources.OK
        Me.Button_OK.Location = New System.Drawing.Point(341, 332)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(42, 40)
        Me.Button_OK.TabIndex = 137
        Me.Button_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'JK_Form_Poczta_SMTP_Ustawienia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.JK_Bibliotekax_4.My.Resources.Resources.Grad_niebieski_Jasny31
        Me.ClientSize = New System.Drawing.Size(395, 384)
        Me.Controls.Add(Me.Label_Group)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "JK_Form_Poczta_SMTP_Ustawienia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ustawienia poczty SMTP"
        Me.Controls.SetChildIndex(Me.Button_OK, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Label_Group, 0)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        CType(Me.NumericUpDown1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Label_Group As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents TextBox_SPN As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_SSL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Uwierzytelnienia_Klienta As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ProstaWysylka As System.Windows.Forms.CheckBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents TextBox_Login As System.Windows.Forms.TextBox
    Private WithEvents TextBox_eMail As System.Windows.Forms.TextBox
    Private WithEvents Label_Haslo As System.Windows.Forms.Label
    Private WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Private WithEvents TextBox_Host As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label_Operator As System.Windows.Forms.Label
    Public WithEvents Button_OK As System.Windows.Forms.Button
End Class
