Namespace BrowseForFolder

    ''' <summary>
    '''     Lets the user pick a folder, over the WinForms folder browser.
    ''' </summary>
    Public Class BrowseForFoldersDialog
        Private ReadOnly dlgFolder As New FolderBrowserDialog

        Public Property Description() As String
            Get
                Return dlgFolder.Description
            End Get
            Set(ByVal value As String)
                dlgFolder.Description = value
            End Set
        End Property

        ''' <summary>The folder that was chosen.</summary>
        Public ReadOnly Property Path() As String
            Get
                Return dlgFolder.SelectedPath
            End Get
        End Property

        Public Function ShowDialog() As DialogResult
            Return dlgFolder.ShowDialog()
        End Function
    End Class

End Namespace
