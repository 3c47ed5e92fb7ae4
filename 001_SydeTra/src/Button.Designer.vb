<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Button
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
        Me.cmdButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdButton
        '
        Me.cmdButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdButton.Location = New System.Drawing.Point(0, 0)
        Me.cmdButton.Name = "cmdButton"
        Me.cmdButton.Size = New System.Drawing.Size(74, 29)
        Me.cmdButton.TabIndex = 0
        Me.cmdButton.Text = "Button1"
        Me.cmdButton.UseVisualStyleBackColor = True
        '
        'Button
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdButton)
        Me.Name = "Button"
        Me.Size = New System.Drawing.Size(74, 29)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdButton As System.Windows.Forms.Button

End Class
