<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Docline_Source_Converter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Docline_Source_Converter))
        Me.BT_Browse_Output = New System.Windows.Forms.Button()
        Me.BT_Convert = New System.Windows.Forms.Button()
        Me.BT_Browse_Input = New System.Windows.Forms.Button()
        Me.RTB_Input_File = New System.Windows.Forms.RichTextBox()
        Me.RTB_Output_Folder = New System.Windows.Forms.RichTextBox()
        Me.Label_Docline_File = New System.Windows.Forms.Label()
        Me.Label_Output_Folder = New System.Windows.Forms.Label()
        Me.FBD_Output_Docline = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFD_Docline_file = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'BT_Browse_Output
        '
        Me.BT_Browse_Output.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_Browse_Output.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.BT_Browse_Output.Location = New System.Drawing.Point(553, 76)
        Me.BT_Browse_Output.Name = "BT_Browse_Output"
        Me.BT_Browse_Output.Size = New System.Drawing.Size(72, 27)
        Me.BT_Browse_Output.TabIndex = 4
        Me.BT_Browse_Output.Text = "Browse"
        Me.BT_Browse_Output.UseVisualStyleBackColor = True
        '
        'BT_Convert
        '
        Me.BT_Convert.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_Convert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_Convert.Location = New System.Drawing.Point(537, 109)
        Me.BT_Convert.Name = "BT_Convert"
        Me.BT_Convert.Size = New System.Drawing.Size(88, 26)
        Me.BT_Convert.TabIndex = 5
        Me.BT_Convert.Text = "Convert"
        Me.BT_Convert.UseVisualStyleBackColor = True
        '
        'BT_Browse_Input
        '
        Me.BT_Browse_Input.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_Browse_Input.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.BT_Browse_Input.Location = New System.Drawing.Point(553, 25)
        Me.BT_Browse_Input.Name = "BT_Browse_Input"
        Me.BT_Browse_Input.Size = New System.Drawing.Size(72, 27)
        Me.BT_Browse_Input.TabIndex = 6
        Me.BT_Browse_Input.Text = "Browse"
        Me.BT_Browse_Input.UseVisualStyleBackColor = True
        '
        'RTB_Input_File
        '
        Me.RTB_Input_File.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RTB_Input_File.Location = New System.Drawing.Point(12, 27)
        Me.RTB_Input_File.Multiline = False
        Me.RTB_Input_File.Name = "RTB_Input_File"
        Me.RTB_Input_File.ReadOnly = True
        Me.RTB_Input_File.Size = New System.Drawing.Size(532, 24)
        Me.RTB_Input_File.TabIndex = 7
        Me.RTB_Input_File.Text = ""
        '
        'RTB_Output_Folder
        '
        Me.RTB_Output_Folder.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RTB_Output_Folder.Location = New System.Drawing.Point(12, 79)
        Me.RTB_Output_Folder.Multiline = False
        Me.RTB_Output_Folder.Name = "RTB_Output_Folder"
        Me.RTB_Output_Folder.ReadOnly = True
        Me.RTB_Output_Folder.Size = New System.Drawing.Size(532, 24)
        Me.RTB_Output_Folder.TabIndex = 8
        Me.RTB_Output_Folder.Text = ""
        '
        'Label_Docline_File
        '
        Me.Label_Docline_File.AutoSize = True
        Me.Label_Docline_File.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Docline_File.Location = New System.Drawing.Point(9, 7)
        Me.Label_Docline_File.Name = "Label_Docline_File"
        Me.Label_Docline_File.Size = New System.Drawing.Size(119, 15)
        Me.Label_Docline_File.TabIndex = 9
        Me.Label_Docline_File.Text = "Docline Source File:"
        '
        'Label_Output_Folder
        '
        Me.Label_Output_Folder.AutoSize = True
        Me.Label_Output_Folder.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Output_Folder.Location = New System.Drawing.Point(9, 60)
        Me.Label_Output_Folder.Name = "Label_Output_Folder"
        Me.Label_Output_Folder.Size = New System.Drawing.Size(148, 15)
        Me.Label_Output_Folder.TabIndex = 10
        Me.Label_Output_Folder.Text = "Request File Destination :"
        '
        'OFD_Docline_file
        '
        Me.OFD_Docline_file.Filter = "NewDocline Files(*.txt;*.html)|*.txt;*.html"
        '
        'Form_Docline_Source_Converter
        '
        Me.AcceptButton = Me.BT_Convert
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 146)
        Me.Controls.Add(Me.Label_Output_Folder)
        Me.Controls.Add(Me.Label_Docline_File)
        Me.Controls.Add(Me.RTB_Output_Folder)
        Me.Controls.Add(Me.RTB_Input_File)
        Me.Controls.Add(Me.BT_Browse_Input)
        Me.Controls.Add(Me.BT_Convert)
        Me.Controls.Add(Me.BT_Browse_Output)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form_Docline_Source_Converter"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Docline Source Converter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BT_Browse_Output As System.Windows.Forms.Button
    Friend WithEvents BT_Convert As System.Windows.Forms.Button
    Friend WithEvents BT_Browse_Input As System.Windows.Forms.Button
    Friend WithEvents RTB_Input_File As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB_Output_Folder As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Docline_File As System.Windows.Forms.Label
    Friend WithEvents Label_Output_Folder As System.Windows.Forms.Label
    Friend WithEvents FBD_Output_Docline As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OFD_Docline_file As System.Windows.Forms.OpenFileDialog

End Class
