<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Form_Licencje_Baz
    Inherits Form_Pusta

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_Form_Licencje_Baz))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGV_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Baz_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Baz_NazwaBazy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Wszystkie_Bazy = New System.Windows.Forms.Button()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.Location = New System.Drawing.Point(132, 132)
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeColumns = False
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightYellow
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DGV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Check, Me.DGV_Baz_Nazwa, Me.DGV_Baz_NazwaBazy})
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV.Location = New System.Drawing.Point(12, 35)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(563, 338)
        Me.DGV.TabIndex = 21
        '
        'DGV_Check
        '
        Me.DGV_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Check.HeaderText = "Licencja aktywna"
        Me.DGV_Check.Name = "DGV_Check"
        Me.DGV_Check.Width = 86
        '
        'DGV_Baz_Nazwa
        '
        Me.DGV_Baz_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Baz_Nazwa.DataPropertyName = "Baz_Nazwa"
        Me.DGV_Baz_Nazwa.HeaderText = "Baza"
        Me.DGV_Baz_Nazwa.Name = "DGV_Baz_Nazwa"
        '
        'DGV_Baz_NazwaBazy
        '
        Me.DGV_Baz_NazwaBazy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Baz_NazwaBazy.DataPropertyName = "Baz_NazwaBazy"
        Me.DGV_Baz_NazwaBazy.HeaderText = "Baz_NazwaBazy"
        Me.DGV_Baz_NazwaBazy.Name = "DGV_Baz_NazwaBazy"
        Me.DGV_Baz_NazwaBazy.Visible = False
        '
        'Button_Wszystkie_Bazy
        '
        Me.Button_Wszystkie_Bazy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wszystkie_Bazy.BackgroundImage = CType(resources.GetObject("Button_Wszystkie_Bazy.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wszystkie_Bazy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wszystkie_Bazy.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Wszystkie_Bazy.Image = My.Resources.Resources.LicencjeBaz_24x24
        Me.Button_Wszystkie_Bazy.Location = New System.Drawing.Point(12, 379)
        Me.Button_Wszystkie_Bazy.Name = "Button_Wszystkie_Bazy"
        Me.Button_Wszystkie_Bazy.Size = New System.Drawing.Size(563, 42)
        Me.Button_Wszystkie_Bazy.TabIndex = 80
        Me.Button_Wszystkie_Bazy.Text = "Sprawdź licencje dla wszystkich baz Klientów"
        Me.Button_Wszystkie_Bazy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Wszystkie_Bazy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wszystkie_Bazy.UseVisualStyleBackColor = True
        '
        'JK_Form_Licencje_Baz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.ClientSize = New System.Drawing.Size(587, 433)
        Me.Controls.Add(Me.Button_Wszystkie_Bazy)
        Me.Controls.Add(Me.DGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "JK_Form_Licencje_Baz"
        Me.Text = "Lista baz"
        Me.Controls.SetChildIndex(Me.DGV, 0)
        Me.Controls.SetChildIndex(Me.Button_Wszystkie_Bazy, 0)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Baz_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Baz_NazwaBazy As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Button_Wszystkie_Bazy As System.Windows.Forms.Button
End Class
