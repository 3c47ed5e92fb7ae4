<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadioButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rdradioButton = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'rdradioButton
        '
        Me.rdradioButton.AutoSize = True
        Me.rdradioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdradioButton.Location = New System.Drawing.Point(0, 0)
        Me.rdradioButton.Name = "rdradioButton"
        Me.rdradioButton.Size = New System.Drawing.Size(95, 38)
        Me.rdradioButton.TabIndex = 0
        Me.rdradioButton.TabStop = True
        Me.rdradioButton.Text = "RadioButton1"
        Me.rdradioButton.UseVisualStyleBackColor = True
        '
        'RadioButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rdradioButton)
        Me.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!)
        Me.Name = "RadioButton"
        Me.Size = New System.Drawing.Size(95, 38)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdradioButton As System.Windows.Forms.RadioButton

End Class
