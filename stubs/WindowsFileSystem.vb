' STAND-IN, not part of the product: the installer names its files and folders with "\" as on
' Windows. Compiled in only when the build is not on Windows, it puts this class in the place of
' My.Computer.FileSystem. Each member hands on to Microsoft.VisualBasic.FileIO.FileSystem, turning
' "\" into "/" in the paths it is given and "/" into "\" in the paths it returns.
Imports VBFileSystem = Microsoft.VisualBasic.FileIO.FileSystem

Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly m_WindowsFileSystem As New WindowsFileSystem

        Public Shadows ReadOnly Property FileSystem() As WindowsFileSystem
            Get
                Return m_WindowsFileSystem
            End Get
        End Property
    End Class

    Friend Class WindowsFileSystem

        Private Shared Function ToUnixPath(ByVal sPath As String) As String
            Return sPath.Replace("\", "/")
        End Function

        Private Shared Function ToWindowsPaths(ByVal colPaths As IEnumerable(Of String)) As String()
            Return colPaths.Select(Function(sPath) sPath.Replace("/", "\")).ToArray()
        End Function

        Public Function FileExists(ByVal sPath As String) As Boolean
            Return VBFileSystem.FileExists(ToUnixPath(sPath))
        End Function

        Public Function DirectoryExists(ByVal sFolder As String) As Boolean
            Return VBFileSystem.DirectoryExists(ToUnixPath(sFolder))
        End Function

        ''' <summary>
        ''' Returns a String array, where My.Computer.FileSystem.GetFiles and GetDirectories return
        ''' a ReadOnlyCollection(Of String).
        ''' </summary>
        Public Function GetFiles(ByVal sFolder As String, ByVal searchType As FileIO.SearchOption, ByVal ParamArray sMasks As String()) As String()
            Return ToWindowsPaths(VBFileSystem.GetFiles(ToUnixPath(sFolder), searchType, sMasks))
        End Function

        Public Function GetDirectories(ByVal sFolder As String) As String()
            Return ToWindowsPaths(VBFileSystem.GetDirectories(ToUnixPath(sFolder)))
        End Function

        Public Function GetDirectories(ByVal sFolder As String, ByVal searchType As FileIO.SearchOption, ByVal ParamArray sMasks As String()) As String()
            Return ToWindowsPaths(VBFileSystem.GetDirectories(ToUnixPath(sFolder), searchType, sMasks))
        End Function

        Public Sub CopyFile(ByVal sSource As String, ByVal sDest As String, ByVal bOverwrite As Boolean)
            VBFileSystem.CopyFile(ToUnixPath(sSource), ToUnixPath(sDest), bOverwrite)
        End Sub

        Public Sub CopyDirectory(ByVal sSource As String, ByVal sDest As String, ByVal bOverwrite As Boolean)
            VBFileSystem.CopyDirectory(ToUnixPath(sSource), ToUnixPath(sDest), bOverwrite)
        End Sub

        Public Sub MoveFile(ByVal sSource As String, ByVal sDest As String, ByVal bOverwrite As Boolean)
            VBFileSystem.MoveFile(ToUnixPath(sSource), ToUnixPath(sDest), bOverwrite)
        End Sub

        Public Sub MoveDirectory(ByVal sSource As String, ByVal sDest As String, ByVal bOverwrite As Boolean)
            VBFileSystem.MoveDirectory(ToUnixPath(sSource), ToUnixPath(sDest), bOverwrite)
        End Sub

        Public Sub RenameFile(ByVal sPath As String, ByVal sNewName As String)
            VBFileSystem.RenameFile(ToUnixPath(sPath), sNewName)
        End Sub

        Public Sub DeleteFile(ByVal sPath As String)
            VBFileSystem.DeleteFile(ToUnixPath(sPath))
        End Sub

        Public Sub DeleteDirectory(ByVal sFolder As String, ByVal onDirectoryNotEmpty As FileIO.DeleteDirectoryOption)
            VBFileSystem.DeleteDirectory(ToUnixPath(sFolder), onDirectoryNotEmpty)
        End Sub

        Public Sub CreateDirectory(ByVal sFolder As String)
            VBFileSystem.CreateDirectory(ToUnixPath(sFolder))
        End Sub

        Public Function OpenTextFileReader(ByVal sPath As String, ByVal encoding As System.Text.Encoding) As System.IO.StreamReader
            Return VBFileSystem.OpenTextFileReader(ToUnixPath(sPath), encoding)
        End Function

        Public Function ReadAllText(ByVal sPath As String, ByVal encoding As System.Text.Encoding) As String
            Return VBFileSystem.ReadAllText(ToUnixPath(sPath), encoding)
        End Function

        Public Sub WriteAllText(ByVal sPath As String, ByVal sText As String, ByVal bAppend As Boolean, ByVal encoding As System.Text.Encoding)
            VBFileSystem.WriteAllText(ToUnixPath(sPath), sText, bAppend, encoding)
        End Sub

    End Class

End Namespace
