<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Opcje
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
        Me.DGV_Opcje = New System.Windows.Forms.DataGridView()
        Me.DGV_Opcje_Grupa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Opcje_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Opcje_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Anuluj = New System.Windows.Forms.Button()
        CType(Me.DGV_Opcje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Opcje
        '
        Me.DGV_Opcje.AllowUserToAddRows = False
        Me.DGV_Opcje.AllowUserToDeleteRows = False
        Me.DGV_Opcje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Opcje.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Opcje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Opcje_Grupa, Me.DGV_Opcje_Nazwa, Me.DGV_Opcje_Wartosc})
        Me.DGV_Opcje.Location = New System.Drawing.Point(12, 12)
        Me.DGV_Opcje.Name = "DGV_Opcje"
        Me.DGV_Opcje.RowHeadersVisible = False
        Me.DGV_Opcje.Size = New System.Drawing.Size(760, 380)
        Me.DGV_Opcje.TabIndex = 0
        '
        'DGV_Opcje_Grupa
        '
        Me.DGV_Opcje_Grupa.HeaderText = "Grupa"
        Me.DGV_Opcje_Grupa.Name = "DGV_Opcje_Grupa"
        Me.DGV_Opcje_Grupa.ReadOnly = True
        Me.DGV_Opcje_Grupa.Width = 140
        '
        'DGV_Opcje_Nazwa
        '
        Me.DGV_Opcje_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Opcje_Nazwa.HeaderText = "Parametr"
        Me.DGV_Opcje_Nazwa.Name = "DGV_Opcje_Nazwa"
        Me.DGV_Opcje_Nazwa.ReadOnly = True
        '
        'DGV_Opcje_Wartosc
        '
        Me.DGV_Opcje_Wartosc.HeaderText = "Wartość"
        Me.DGV_Opcje_Wartosc.Name = "DGV_Opcje_Wartosc"
        Me.DGV_Opcje_Wartosc.Width = 200
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.Location = New System.Drawing.Point(566, 400)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(100, 30)
        Me.Button_Zapisz.TabIndex = 1
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Anuluj.Location = New System.Drawing.Point(672, 400)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(100, 30)
        Me.Button_Anuluj.TabIndex = 2
        Me.Button_Anuluj.Text = "Anuluj"
        Me.Button_Anuluj.UseVisualStyleBackColor = True
        '
        'JK_Form_Opcje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.DGV_Opcje)
        Me.Name = "JK_Form_Opcje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opcje programu"
        CType(Me.DGV_Opcje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_Opcje As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Opcje_Grupa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Opcje_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Opcje_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
