<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_TabControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_TabControl))
        Me.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.RadioButton = New System.Windows.Forms.RadioButton()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel
        '
        Me.FlowLayoutPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel.Controls.Add(Me.RadioButton)
        Me.FlowLayoutPanel.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.FlowLayoutPanel.Name = "FlowLayoutPanel"
        Me.FlowLayoutPanel.Size = New System.Drawing.Size(807, 27)
        Me.FlowLayoutPanel.TabIndex = 0
        '
        'RadioButton
        '
        Me.RadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton.AutoSize = True
        Me.RadioButton.BackgroundImage = CType(resources.GetObject("RadioButton.BackgroundImage"), System.Drawing.Image)
        Me.RadioButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioButton.Name = "RadioButton"
        Me.RadioButton.Size = New System.Drawing.Size(84, 25)
        Me.RadioButton.TabIndex = 4
        Me.RadioButton.TabStop = True
        Me.RadioButton.Text = "RadioButton1"
        Me.RadioButton.UseVisualStyleBackColor = True
        '
        'Panel
        '
        Me.Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel.AutoScroll = True
        Me.Panel.BackColor = System.Drawing.Color.Transparent
        Me.Panel.Location = New System.Drawing.Point(3, 77)
        Me.Panel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(807, 420)
        Me.Panel.TabIndex = 1
        '
        'JK_TabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.FlowLayoutPanel)
        Me.Name = "JK_TabControl"
        Me.Size = New System.Drawing.Size(813, 503)
        Me.FlowLayoutPanel.ResumeLayout(False)
        Me.FlowLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents RadioButton As System.Windows.Forms.RadioButton
End Class
