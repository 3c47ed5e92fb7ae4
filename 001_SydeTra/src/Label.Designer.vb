<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Label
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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLabel
        '
        Me.lblLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLabel.Location = New System.Drawing.Point(0, 0)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(90, 25)
        Me.lblLabel.TabIndex = 0
        Me.lblLabel.Text = "Label1"
        Me.lblLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLabel)
        Me.Name = "Label"
        Me.Size = New System.Drawing.Size(90, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLabel As System.Windows.Forms.Label

End Class
