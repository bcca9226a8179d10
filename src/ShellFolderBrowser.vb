Namespace CP.Windows.Forms

    ''' <summary>
    ''' The folder dialog behind Browse... on step 1. It shows the system's folder dialog with Title
    ''' as its description, and gives the chosen folder with "\" between folders, as the Windows
    ''' shell does.
    ''' </summary>
    Public Class ShellFolderBrowser

        Public Title As String = ""
        ' Kept as given; the system's dialog takes no flags.
        Public BrowseFlags As Integer = 0

        Private m_FolderPath As String = ""

        Public ReadOnly Property FolderPath() As String
            Get
                Return m_FolderPath
            End Get
        End Property

        ''' <summary>
        ''' Returns True when the user chose a folder, False when they cancelled.
        ''' </summary>
        Public Function ShowDialog(ByVal owner As IWin32Window) As Boolean
            Dim dialog As New FolderBrowserDialog
            dialog.Description = Title
            If dialog.ShowDialog(owner) <> DialogResult.OK Then Return False
            m_FolderPath = dialog.SelectedPath.Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
            Return True
        End Function

    End Class

End Namespace
