<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComboBox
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbCombo = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmbCombo
        '
        Me.cmbCombo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCombo.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!)  'Updated to assume readable non-latin characters such Japanese
        Me.cmbCombo.FormattingEnabled = True
        Me.cmbCombo.Location = New System.Drawing.Point(0, 0)
        Me.cmbCombo.Name = "cmbCombo"
        Me.cmbCombo.Size = New System.Drawing.Size(197, 23)
        Me.cmbCombo.TabIndex = 0
        '
        'ComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbCombo)
        Me.Name = "ComboBox"
        Me.Size = New System.Drawing.Size(197, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbCombo As System.Windows.Forms.ComboBox

End Class
