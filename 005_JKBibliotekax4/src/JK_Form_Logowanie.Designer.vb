<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Logowanie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Form_Logowanie))
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Button_Zamknij = New System.Windows.Forms.Button
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox
        Me.Label_Operator = New System.Windows.Forms.Label
        Me.Label_Haslo = New System.Windows.Forms.Label
        Me.Label_Group = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox_Operator = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.BackgroundImage = CType(resources.GetObject("Button_OK.BackgroundImage"), System.Drawing.Image)
        Me.Button_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_OK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OK.Image = My.Resources.OK
        Me.Button_OK.Location = New System.Drawing.Point(252, 119)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(37, 37)
        Me.Button_OK.TabIndex = 2
        Me.Button_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zamknij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zamknij.Image = My.Resources.ZAMKNIJ
        Me.Button_Zamknij.Location = New System.Drawing.Point(295, 119)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 3
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Haslo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Haslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Haslo.Location = New System.Drawing.Point(72, 57)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(242, 19)
        Me.TextBox_Haslo.TabIndex = 1
        '
        'Label_Operator
        '
        Me.Label_Operator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Operator.AutoSize = True
        Me.Label_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Label_Operator.Location = New System.Drawing.Point(9, 28)
        Me.Label_Operator.Name = "Label_Operator"
        Me.Label_Operator.Size = New System.Drawing.Size(57, 13)
        Me.Label_Operator.TabIndex = 127
        Me.Label_Operator.Text = "Operator : "
        '
        'Label_Haslo
        '
        Me.Label_Haslo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Haslo.AutoSize = True
        Me.Label_Haslo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo.Location = New System.Drawing.Point(9, 59)
        Me.Label_Haslo.Name = "Label_Haslo"
        Me.Label_Haslo.Size = New System.Drawing.Size(45, 13)
        Me.Label_Haslo.TabIndex = 128
        Me.Label_Haslo.Text = "Hasło : "
        '
        'Label_Group
        '
        Me.Label_Group.AutoSize = True
        Me.Label_Group.BackColor = System.Drawing.Color.Transparent
        Me.Label_Group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Group.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Group.Location = New System.Drawing.Point(21, 8)
        Me.Label_Group.Name = "Label_Group"
        Me.Label_Group.Size = New System.Drawing.Size(68, 13)
        Me.Label_Group.TabIndex = 129
        Me.Label_Group.Text = "Logowanie"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboBox_Operator)
        Me.GroupBox1.Controls.Add(Me.Label_Haslo)
        Me.GroupBox1.Controls.Add(Me.TextBox_Haslo)
        Me.GroupBox1.Controls.Add(Me.Label_Operator)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 103)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ComboBox_Operator
        '
        Me.ComboBox_Operator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Operator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_Operator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Operator.BackColor = System.Drawing.Color.White
        Me.ComboBox_Operator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Operator.FormattingEnabled = True
        Me.ComboBox_Operator.Location = New System.Drawing.Point(72, 25)
        Me.ComboBox_Operator.Name = "ComboBox_Operator"
        Me.ComboBox_Operator.Size = New System.Drawing.Size(242, 21)
        Me.ComboBox_Operator.TabIndex = 4
        '
        'JK_Form_Logowanie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(344, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Group)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Logowanie_flat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logowanie do aplikacji"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Button_OK As System.Windows.Forms.Button
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Label_Operator As System.Windows.Forms.Label
    Friend WithEvents Label_Haslo As System.Windows.Forms.Label
    Public WithEvents Label_Group As System.Windows.Forms.Label
    Public WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents ComboBox_Operator As System.Windows.Forms.ComboBox
End Class
