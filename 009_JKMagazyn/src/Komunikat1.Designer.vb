<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Komunikat1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Komunikat1))
        Me.Label_Opis = New System.Windows.Forms.Label()
        Me.Label_Nazwa_Z_EAN = New System.Windows.Forms.Label()
        Me.Label_Czas = New System.Windows.Forms.Label()
        Me.Timer_Czas = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Opis
        '
        Me.Label_Opis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Opis.BackColor = System.Drawing.Color.White
        Me.Label_Opis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Opis.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Opis.ForeColor = System.Drawing.Color.Red
        Me.Label_Opis.Location = New System.Drawing.Point(41, 79)
        Me.Label_Opis.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label_Opis.Name = "Label_Opis"
        Me.Label_Opis.Size = New System.Drawing.Size(534, 97)
        Me.Label_Opis.TabIndex = 92
        Me.Label_Opis.Text = "Towar już jest skompletowany!"
        Me.Label_Opis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Nazwa_Z_EAN
        '
        Me.Label_Nazwa_Z_EAN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Nazwa_Z_EAN.BackColor = System.Drawing.Color.White
        Me.Label_Nazwa_Z_EAN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Nazwa_Z_EAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Nazwa_Z_EAN.Location = New System.Drawing.Point(41, 18)
        Me.Label_Nazwa_Z_EAN.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Label_Nazwa_Z_EAN.Name = "Label_Nazwa_Z_EAN"
        Me.Label_Nazwa_Z_EAN.Size = New System.Drawing.Size(534, 42)
        Me.Label_Nazwa_Z_EAN.TabIndex = 91
        Me.Label_Nazwa_Z_EAN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Czas
        '
        Me.Label_Czas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Czas.BackColor = System.Drawing.Color.Transparent
        Me.Label_Czas.Location = New System.Drawing.Point(574, 205)
        Me.Label_Czas.Name = "Label_Czas"
        Me.Label_Czas.Size = New System.Drawing.Size(41, 23)
        Me.Label_Czas.TabIndex = 93
        Me.Label_Czas.Text = "5 s"
        Me.Label_Czas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Czas.Visible = False
        '
        'Timer_Czas
        '
        Me.Timer_Czas.Interval = 1000
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderSize = 0
        Me.Button_Zamknij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zamknij.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Zamknij.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Zamknij.Location = New System.Drawing.Point(41, 180)
        Me.Button_Zamknij.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(534, 40)
        Me.Button_Zamknij.TabIndex = 94
        Me.Button_Zamknij.Text = "Zamknij okno (ENTER)"
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Komunikat1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(620, 233)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.Label_Czas)
        Me.Controls.Add(Me.Label_Opis)
        Me.Controls.Add(Me.Label_Nazwa_Z_EAN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Komunikat1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Komunikat"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Nazwa_Z_EAN As System.Windows.Forms.Label
    Friend WithEvents Label_Czas As System.Windows.Forms.Label
    Friend WithEvents Timer_Czas As System.Windows.Forms.Timer
    Public WithEvents Label_Opis As System.Windows.Forms.Label
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
End Class
