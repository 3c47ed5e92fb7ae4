' Shows the standard Windows Forms open-file, folder-browse and save-file dialogs and returns the
' chosen path as a string. Each function builds its dialog, sets it up from its optional
' arguments, shows it modally and returns the path, or an empty string when the user does not
' press OK. Every dialog is disposed in a Finally block, so it is released even when an exception
' is rethrown.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class Dialog

    Function OpenFileDialog(Optional ByVal vsDialogTitle As String = "Ixletec", Optional ByVal vsFilter As String = "All files (*.*)|*.*") As String

        Dim obj As New System.Windows.Forms.OpenFileDialog

        Try
            With obj
                ' Filter is a list of description and pattern pairs split by "|", and FilterIndex
                ' is 1-based, so 1 selects the first pair.
                .Filter = vsFilter
                .FilterIndex = 1
                .Title = vsDialogTitle
            End With

            If obj.ShowDialog() = DialogResult.OK Then
                ' Assigning to the function name sets the return value, and the Finally block
                ' still runs after this.
                OpenFileDialog = obj.FileName
            Else
                OpenFileDialog = ""
            End If


        Catch ex As Exception
            Throw ex
        Finally
            obj.Dispose()
            obj = Nothing
        End Try


    End Function

    Function BrowseFolderDialog(Optional ByVal vsSelectedPath As String = "", Optional ByVal vsDialogDescription As String = "Use the tree below to select a folder:") As String

        Dim obj As New FolderBrowserDialog

        Try
            With obj
                ' An empty path lets the dialog open at its default root instead of a preset
                ' folder.
                .SelectedPath = vsSelectedPath
                .ShowNewFolderButton = True
                .Description = vsDialogDescription
            End With

            If obj.ShowDialog() = DialogResult.OK Then
                BrowseFolderDialog = obj.SelectedPath
            Else
                BrowseFolderDialog = ""
            End If


        Catch ex As Exception
            Throw ex
        Finally
            obj.Dispose()
            obj = Nothing
        End Try


    End Function

    Function SaveFileDialog(Optional ByVal vsDialogTitle As String = "Ixletec", Optional ByVal vsFilter As String = "All files (*.*)|*.*", Optional ByVal vsFileName As String = "") As String

        Dim obj As New System.Windows.Forms.SaveFileDialog

        Try
            With obj
                .Filter = vsFilter
                .FilterIndex = 1
                .Title = vsDialogTitle
            End With

            ' If the typed file does not exist, the dialog asks the user whether to create it
            ' before returning OK.
            obj.CreatePrompt = True

            ' Fills in the suggested file name before the dialog opens, and the default empty
            ' string leaves the name box blank.
            obj.FileName = vsFileName

            If obj.ShowDialog() = DialogResult.OK Then
                SaveFileDialog = obj.FileName
            Else
                SaveFileDialog = ""
            End If

        Catch ex As Exception
            Throw ex
        Finally
            obj.Dispose()
            obj = Nothing

        End Try


    End Function

End Class
