<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Komunikat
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Form_Komunikat))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.NO_Button = New System.Windows.Forms.Button
        Me.Inne_Button = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBox_NiePokazujWiecej = New System.Windows.Forms.CheckBox
        Me.Timer_Czas_Do_zamkniecia_Okna = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Odswiez = New System.Windows.Forms.Timer(Me.components)
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(66, 66)
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(58, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.FlowLayoutPanel1.Controls.Add(Me.NO_Button)
        Me.FlowLayoutPanel1.Controls.Add(Me.Inne_Button)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 151)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(387, 46)
        Me.FlowLayoutPanel1.TabIndex = 6
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.AutoSize = True
        Me.OK_Button.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.OK_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OK_Button.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Location = New System.Drawing.Point(347, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(37, 37)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "OK"
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'NO_Button
        '
        Me.NO_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NO_Button.AutoSize = True
        Me.NO_Button.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.NO_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NO_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.NO_Button.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NO_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NO_Button.Location = New System.Drawing.Point(304, 3)
        Me.NO_Button.Name = "NO_Button"
        Me.NO_Button.Size = New System.Drawing.Size(37, 37)
        Me.NO_Button.TabIndex = 2
        Me.NO_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Inne_Button
        '
        Me.Inne_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Inne_Button.AutoSize = True
        Me.Inne_Button.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Inne_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Inne_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Inne_Button.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Inne_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Inne_Button.Location = New System.Drawing.Point(261, 3)
        Me.Inne_Button.Name = "Inne_Button"
        Me.Inne_Button.Size = New System.Drawing.Size(37, 37)
        Me.Inne_Button.TabIndex = 3
        Me.Inne_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Inne_Button.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(12, 33)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(53, 33)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(335, 115)
        Me.TextBox1.TabIndex = 16
        '
        'CheckBox_NiePokazujWiecej
        '
        Me.CheckBox_NiePokazujWiecej.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_NiePokazujWiecej.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CheckBox_NiePokazujWiecej.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_NiePokazujWiecej.Location = New System.Drawing.Point(4, 75)
        Me.CheckBox_NiePokazujWiecej.Name = "CheckBox_NiePokazujWiecej"
        Me.CheckBox_NiePokazujWiecej.Size = New System.Drawing.Size(48, 58)
        Me.CheckBox_NiePokazujWiecej.TabIndex = 21
        Me.CheckBox_NiePokazujWiecej.Text = "Nie pokazuj"
        Me.CheckBox_NiePokazujWiecej.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_NiePokazujWiecej.UseVisualStyleBackColor = False
        Me.CheckBox_NiePokazujWiecej.Visible = False
        '
        'Timer_Czas_Do_zamkniecia_Okna
        '
        Me.Timer_Czas_Do_zamkniecia_Okna.Interval = 1000
        '
        'Timer_Odswiez
        '
        Me.Timer_Odswiez.Interval = 1000
        '
        'JK_Form_Komunikat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Szary
        Me.ClientSize = New System.Drawing.Size(394, 200)
        Me.Controls.Add(Me.CheckBox_NiePokazujWiecej)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JK_Form_Komunikat"
        Me.ShowInTaskbar = False
        Me.Text = "Komunikat"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.Controls.SetChildIndex(Me.FlowLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_NiePokazujWiecej, 0)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents NO_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_NiePokazujWiecej As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_Czas_Do_zamkniecia_Okna As System.Windows.Forms.Timer
    Friend WithEvents Timer_Odswiez As System.Windows.Forms.Timer
    Friend WithEvents Inne_Button As System.Windows.Forms.Button

End Class
