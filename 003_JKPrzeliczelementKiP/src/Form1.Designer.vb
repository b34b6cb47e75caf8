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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Label_Strefa = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGV_Listy = New System.Windows.Forms.DataGridView()
        Me.DGV_Listy_check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Listy_ID_Wyplaty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Listy_NumerWyplaty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Listy_DataWyplaty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_OdswiezLP = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Dodatek = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_Listy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(132, 174)
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(402, 409)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 84
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(220, 409)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(176, 37)
        Me.Button_Zapisz.TabIndex = 83
        Me.Button_Zapisz.Text = "Rozpocznij przeliczanie"
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Label_Strefa
        '
        Me.Label_Strefa.AutoSize = True
        Me.Label_Strefa.Location = New System.Drawing.Point(7, 35)
        Me.Label_Strefa.Name = "Label_Strefa"
        Me.Label_Strefa.Size = New System.Drawing.Size(57, 13)
        Me.Label_Strefa.TabIndex = 93
        Me.Label_Strefa.Text = "Lista płac:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(9, 37)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(430, 366)
        Me.TableLayoutPanel2.TabIndex = 97
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGV_Listy)
        Me.Panel2.Controls.Add(Me.Button_OdswiezLP)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ComboBox_Dodatek)
        Me.Panel2.Controls.Add(Me.Label_Strefa)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(7, 9)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 350)
        Me.Panel2.TabIndex = 0
        '
        'DGV_Listy
        '
        Me.DGV_Listy.AccessibleName = ""
        Me.DGV_Listy.AllowUserToAddRows = False
        Me.DGV_Listy.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Listy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Listy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_Listy.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Listy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Listy.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Listy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Listy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Listy_check, Me.DGV_Listy_ID_Wyplaty, Me.DGV_Listy_NumerWyplaty, Me.DGV_Listy_DataWyplaty})
        Me.DGV_Listy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Listy.EnableHeadersVisualStyles = False
        Me.DGV_Listy.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Listy.Location = New System.Drawing.Point(3, 51)
        Me.DGV_Listy.MultiSelect = False
        Me.DGV_Listy.Name = "DGV_Listy"
        Me.DGV_Listy.RowHeadersVisible = False
        Me.DGV_Listy.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Listy.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy.RowTemplate.Height = 18
        Me.DGV_Listy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Listy.Size = New System.Drawing.Size(374, 296)
        Me.DGV_Listy.TabIndex = 100
        '
        'DGV_Listy_check
        '
        Me.DGV_Listy_check.HeaderText = ""
        Me.DGV_Listy_check.Name = "DGV_Listy_check"
        Me.DGV_Listy_check.Width = 5
        '
        'DGV_Listy_ID_Wyplaty
        '
        Me.DGV_Listy_ID_Wyplaty.DataPropertyName = "LPL_LplId"
        Me.DGV_Listy_ID_Wyplaty.HeaderText = "ID wypłaty"
        Me.DGV_Listy_ID_Wyplaty.Name = "DGV_Listy_ID_Wyplaty"
        Me.DGV_Listy_ID_Wyplaty.ReadOnly = True
        Me.DGV_Listy_ID_Wyplaty.Visible = False
        Me.DGV_Listy_ID_Wyplaty.Width = 73
        '
        'DGV_Listy_NumerWyplaty
        '
        Me.DGV_Listy_NumerWyplaty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Listy_NumerWyplaty.DataPropertyName = "LPL_NumerPelny"
        Me.DGV_Listy_NumerWyplaty.HeaderText = "Numer wypłaty"
        Me.DGV_Listy_NumerWyplaty.Name = "DGV_Listy_NumerWyplaty"
        Me.DGV_Listy_NumerWyplaty.ReadOnly = True
        Me.DGV_Listy_NumerWyplaty.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy_NumerWyplaty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV_Listy_NumerWyplaty.Width = 86
        '
        'DGV_Listy_DataWyplaty
        '
        Me.DGV_Listy_DataWyplaty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Listy_DataWyplaty.DataPropertyName = "LPL_DataDok"
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DGV_Listy_DataWyplaty.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Listy_DataWyplaty.HeaderText = "Data wypłaty"
        Me.DGV_Listy_DataWyplaty.Name = "DGV_Listy_DataWyplaty"
        Me.DGV_Listy_DataWyplaty.ReadOnly = True
        Me.DGV_Listy_DataWyplaty.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Listy_DataWyplaty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGV_Listy_DataWyplaty.Width = 78
        '
        'Button_OdswiezLP
        '
        Me.Button_OdswiezLP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OdswiezLP.BackgroundImage = CType(resources.GetObject("Button_OdswiezLP.BackgroundImage"), System.Drawing.Image)
        Me.Button_OdswiezLP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_OdswiezLP.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_OdswiezLP.Image = CType(resources.GetObject("Button_OdswiezLP.Image"), System.Drawing.Image)
        Me.Button_OdswiezLP.Location = New System.Drawing.Point(383, 51)
        Me.Button_OdswiezLP.Name = "Button_OdswiezLP"
        Me.Button_OdswiezLP.Size = New System.Drawing.Size(30, 30)
        Me.Button_OdswiezLP.TabIndex = 99
        Me.Button_OdswiezLP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OdswiezLP.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Element do przeliczenia:"
        '
        'ComboBox_Dodatek
        '
        Me.ComboBox_Dodatek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Dodatek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Dodatek.FormattingEnabled = True
        Me.ComboBox_Dodatek.Location = New System.Drawing.Point(134, 8)
        Me.ComboBox_Dodatek.Name = "ComboBox_Dodatek"
        Me.ComboBox_Dodatek.Size = New System.Drawing.Size(279, 21)
        Me.ComboBox_Dodatek.TabIndex = 94
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.Location = New System.Drawing.Point(20, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 13)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Wskaż co będzie przeliczane"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(451, 492)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Przelicz element KiP"
        Me.Controls.SetChildIndex(Me.Button_Zapisz, 0)
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV_Listy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
    Public WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Label_Strefa As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Dodatek As System.Windows.Forms.ComboBox
    Public WithEvents Button_OdswiezLP As System.Windows.Forms.Button
    Public WithEvents DGV_Listy As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Listy_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Listy_ID_Wyplaty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Listy_NumerWyplaty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Listy_DataWyplaty As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
