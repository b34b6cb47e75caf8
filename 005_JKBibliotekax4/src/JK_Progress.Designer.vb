<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_Progress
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
        Me.Label = New System.Windows.Forms.Label()
        Me.JK_ProgressBar1 = New JK_Bibliotekax_4.JK_ProgressBar()
        Me.SuspendLayout()
        '
        'Label
        '
        Me.Label.Location = New System.Drawing.Point(12, 9)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(476, 23)
        Me.Label.TabIndex = 0
        Me.Label.Text = "Proszę czekać ..."
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JK_ProgressBar1
        '
        Me.JK_ProgressBar1.Location = New System.Drawing.Point(12, 38)
        Me.JK_ProgressBar1.Name = "JK_ProgressBar1"
        Me.JK_ProgressBar1.Size = New System.Drawing.Size(476, 30)
        Me.JK_ProgressBar1.TabIndex = 1
        '
        'JK_Progress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.JK_ProgressBar1)
        Me.Controls.Add(Me.Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "JK_Progress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents JK_ProgressBar1 As JK_Bibliotekax_4.JK_ProgressBar
End Class
