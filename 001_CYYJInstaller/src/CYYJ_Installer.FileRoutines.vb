' Wraps My.Computer.FileSystem calls in existence checks so the installer can delete, rename, back
' up and disable files without failing on paths that are already absent. Paths are built by
' joining a folder and a name with a backslash, so folder arguments are expected without a
' trailing one. DisableFile and ReEnableFile form a pair that hide a file under a ".xxx" suffix
' and restore it.
Partial Public Class CYYJ_Installer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The target name is cleared first because RenameFile fails if a file with the new name
    ''' already exists in the folder.
    ''' </summary>
    Private Sub RenameFile(ByVal sFolder As String, ByVal sName_Old As String, _
  ByRef sName_New As String)

        ' delete sName_New if exist
        If My.Computer.FileSystem.FileExists(sFolder + "\" + sName_Old) Then
            DeleteFile(sFolder + "\" + sName_New)
        End If

        ' rename the file
        My.Computer.FileSystem.RenameFile(sFolder + "\" + sName_Old, sName_New)

    End Sub
    Private Sub DeleteFile(ByVal sPath As String)

        If My.Computer.FileSystem.FileExists(sPath) = True Then
            My.Computer.FileSystem.DeleteFile(sPath)
        End If

    End Sub
    Private Sub DeleteFiles(ByVal sFolder As String, ByVal sMask As String)

        Dim sPath As String

        If My.Computer.FileSystem.DirectoryExists(sFolder) = True Then
            ' An empty mask falls back to every file in the folder itself; subfolders are not
            ' searched.
            If sMask = "" Then
                sMask = "*.*"
            End If

            For Each sPath In My.Computer.FileSystem.GetFiles(sFolder, _
 FileIO.SearchOption.SearchTopLevelOnly, sMask)
                My.Computer.FileSystem.DeleteFile(sPath)
            Next

        End If

    End Sub
    ''' <summary>
    ''' Names are collected from every subfolder of sFolder_Check, but each match is deleted only
    ''' directly inside sFolder_Delete.
    ''' </summary>
    Private Sub DeleteCorrespondingFiles(ByVal sFolder_Delete As String, _
  ByVal sFolder_Check As String, _
  ByVal sMask As String)

        Dim sPath As String

        If My.Computer.FileSystem.DirectoryExists(sFolder_Check) = True Then
            If sMask = "" Then
                sMask = "*.*"
            End If

            For Each sPath In My.Computer.FileSystem.GetFiles(sFolder_Check, _
 FileIO.SearchOption.SearchAllSubDirectories, sMask)
                ' For example, "C:\Chk\sub\a.bmp" yields "\a.bmp", so with sFolder_Delete "C:\Del"
                ' the call deletes "C:\Del\a.bmp".
                DeleteFile(sFolder_Delete + sPath.Substring(sPath.LastIndexOf("\")))
            Next

        End If

    End Sub

    Private Sub DeleteFolder(ByVal sFolder As String)

        If My.Computer.FileSystem.DirectoryExists(sFolder) = True Then
            My.Computer.FileSystem.DeleteDirectory(sFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If

    End Sub

    Private Sub DisableFile(ByVal sPath As String)

        If My.Computer.FileSystem.FileExists(sPath) = True Then
            ' An older disabled copy is removed so the rename cannot collide; RenameFile takes
            ' only the new file name, hence the substring after the last backslash.
            DeleteFile(sPath + ".xxx")
            My.Computer.FileSystem.RenameFile(sPath, sPath.Substring(sPath.LastIndexOf("\") + 1) + ".xxx")
        End If

    End Sub

    Private Sub ReEnableFile(ByVal sPath As String)

        ' Restores only when the original is absent, so a newer file at sPath is never
        ' overwritten.
        If Not (My.Computer.FileSystem.FileExists(sPath)) And My.Computer.FileSystem.FileExists(sPath + ".xxx") Then
            My.Computer.FileSystem.RenameFile(sPath + ".xxx", sPath.Substring(sPath.LastIndexOf("\") + 1))
        End If


    End Sub

    Friend Function BackupFile(ByRef sPath As String) As Boolean
        Dim sPath_Backup As String

        Try
            ' An empty path or a missing file still returns True; any existing ".bak" is
            ' overwritten.
            If sPath <> "" Then
                If My.Computer.FileSystem.FileExists(sPath) Then
                    sPath_Backup = sPath + ".bak"
                    My.Computer.FileSystem.CopyFile(sPath, sPath_Backup, True)
                End If
            End If

            Return True

        Catch ex As Exception
            MsgBox("Unable to write " & sPath & vbCrLf & vbCrLf _
            & ex.Message)
            Return False
        End Try

    End Function

    Friend Function GetFileFolder(ByRef sPath As String) As String
        Dim nPos As Integer

        nPos = sPath.LastIndexOf("\")
        If nPos < 0 Then
            ' Without a backslash, the drive colon is the cut point; with neither, the result is
            ' "". For example, "C:\dir\f.txt" gives "C:\dir".
            nPos = sPath.IndexOf(":")
        End If
        If nPos >= 0 Then
            GetFileFolder = sPath.Substring(0, nPos)
        Else
            GetFileFolder = ""
        End If

    End Function

End Class
