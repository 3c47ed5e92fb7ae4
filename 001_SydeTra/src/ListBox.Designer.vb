<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListBox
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
        Me.lstListBox = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstListBox
        '
        Me.lstListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstListBox.FormattingEnabled = True
        Me.lstListBox.ItemHeight = 15
        Me.lstListBox.Location = New System.Drawing.Point(0, 0)
        Me.lstListBox.Name = "lstListBox"
        Me.lstListBox.Size = New System.Drawing.Size(205, 244)
        Me.lstListBox.TabIndex = 0
        '
        'ListBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lstListBox)
        Me.Name = "ListBox"
        Me.Size = New System.Drawing.Size(205, 248)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstListBox As System.Windows.Forms.ListBox

End Class
