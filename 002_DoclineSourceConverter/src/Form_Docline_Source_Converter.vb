''' <summary>
''' Windows form that takes a source file path and an output folder, by dialog or drag-and-drop, and
''' hands them to a shared Docline_Converter that parses the file, writes XML and backs up the
''' source. Button and drag handlers forward to the Custom_Controls module, which reaches the
''' controls and the converter through the form's default instance. Conversion runs as a fixed
''' chain: set the source, set the folder, parse, generate, back up, stopping when the error flag or
''' a failed status appears.
''' </summary>
Public Class Form_Docline_Source_Converter
    ''' <summary>
    ''' One converter lives for the form's lifetime, so the module's calls share its settings, flags
    ''' and statuses.
    ''' </summary>
    Public Docline_obj As New Docline_Converter

    Private Sub Form_Docline_Source_Converter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BT_Browse_Input.Select()
        Docline_obj.Enable_Logging = True
        Docline_obj.Enable_User_Prompts = True
        Custom_Controls.Populate_Desination_Folder()
    End Sub

    Private Sub BT_Select_Input_Click(sender As Object, e As EventArgs) Handles BT_Browse_Input.Click
        Custom_Controls.Select_Docline_File()
    End Sub

    Private Sub BT_Select_Output_Click(sender As Object, e As EventArgs) Handles BT_Browse_Output.Click
        Custom_Controls.Set_Desination_Folder()
    End Sub

    Private Sub BT_Convert_Click(sender As Object, e As EventArgs) Handles BT_Convert.Click
        Custom_Controls.Convert_2_XML()
    End Sub

    Private Sub Form_Docline_Source_Converter_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Custom_Controls.Form_DragDrop(e)
    End Sub

    Private Sub Form_Docline_Source_Converter_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        Custom_Controls.Form_DragEnter(e)
    End Sub

End Class

Module Custom_Controls
    ''' <summary>
    ''' Fills the output box only when the converter's preset output folder exists; otherwise the
    ''' box keeps its designer text.
    ''' </summary>
    Public Sub Populate_Desination_Folder()
        If (Form_Docline_Source_Converter.Docline_obj.Folder_Docline_XML_Output.Exists) Then
            Form_Docline_Source_Converter.RTB_Output_Folder.Text = Form_Docline_Source_Converter.Docline_obj.Folder_Docline_XML_Output.FullName
        End If
    End Sub

    Public Sub Select_Docline_File()
        If (Form_Docline_Source_Converter.OFD_Docline_file.ShowDialog = DialogResult.OK) Then
            Form_Docline_Source_Converter.RTB_Input_File.Text = Form_Docline_Source_Converter.OFD_Docline_file.FileName
        End If
    End Sub

    Public Sub Set_Desination_Folder()
        If (Form_Docline_Source_Converter.FBD_Output_Docline.ShowDialog = DialogResult.OK) Then
            Form_Docline_Source_Converter.RTB_Output_Folder.Text = Form_Docline_Source_Converter.FBD_Output_Docline.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Each setter is checked through On_Error before the next step, so a bad path stops the chain
    ''' and focus returns to the browse button for that field.
    ''' </summary>
    Public Sub Convert_2_XML()
        Form_Docline_Source_Converter.Docline_obj.Set_Docline_Source_file(Form_Docline_Source_Converter.RTB_Input_File.Text)
        If (Form_Docline_Source_Converter.Docline_obj.On_Error) Then
            Form_Docline_Source_Converter.BT_Browse_Input.Select()
            Exit Sub
        End If

        Form_Docline_Source_Converter.Docline_obj.Set_Docline_XML_Output_Folder(Form_Docline_Source_Converter.RTB_Output_Folder.Text)
        If (Form_Docline_Source_Converter.Docline_obj.On_Error) Then
            Form_Docline_Source_Converter.BT_Browse_Output.Select()
            Exit Sub
        End If
        Form_Docline_Source_Converter.Docline_obj.Parse_Docline_File()
        ' XML is generated only after a successful parse, and the source is backed up only after
        ' the XML succeeds.
        If (Form_Docline_Source_Converter.Docline_obj.Status_Docline_Parse = Docline_Converter.Process_Status.Success) Then
            Form_Docline_Source_Converter.Docline_obj.Gerenate_xml_Output()
            If (Form_Docline_Source_Converter.Docline_obj.Status_XML_Creation = Docline_Converter.Process_Status.Success) Then
                Form_Docline_Source_Converter.Docline_obj.Backup_Docline_Source_File()
            End If
            ' Any error raised during generation or backup sends focus back to the input browse
            ' button.
            If (Form_Docline_Source_Converter.Docline_obj.On_Error) Then
                Form_Docline_Source_Converter.BT_Browse_Input.Select()
            End If
        End If

    End Sub
    Public Sub Form_DragEnter(e As System.Windows.Forms.DragEventArgs)
        ' For data other than dropped files the effect is left unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Public Sub Form_DragDrop(e As System.Windows.Forms.DragEventArgs)
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' Only a drop of exactly one item is taken, and File.Exists is false for folders, so a
        ' dropped directory leaves the input box unchanged.
        If (files.Count = 1) Then
            For Each File As String In files
                If System.IO.File.Exists(File) Then Form_Docline_Source_Converter.RTB_Input_File.Text = File
            Next
        End If
    End Sub
End Module
