Namespace CP.Windows.Forms

    ''' <summary>
    ''' The folder dialog behind Browse... on step 1. It shows the system's folder dialog with Title
    ''' as its description, and gives the chosen folder with "\" between folders, as the Windows
    ''' shell does.
    ''' </summary>
    Public Class ShellFolderBrowser

        Private m_Title As String = ""
        Private m_FolderPath As String = ""
        Private m_BrowseFlags As Integer = 0

        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal Value As String)
                m_Title = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as given; the system's dialog takes no flags.
        ''' </summary>
        Public Property BrowseFlags() As Integer
            Get
                Return m_BrowseFlags
            End Get
            Set(ByVal Value As Integer)
                m_BrowseFlags = Value
            End Set
        End Property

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
            dialog.Description = m_Title
            Try
                If dialog.ShowDialog(owner) = DialogResult.OK Then
                    m_FolderPath = dialog.SelectedPath.Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
                    Return True
                End If
                Return False
            Finally
                dialog.Dispose()
            End Try
        End Function

    End Class

End Namespace
