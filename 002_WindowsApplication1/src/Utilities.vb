Module Utilities
    '***************************************************************************************
    '   ModulePurpose:  File routines for the update check
    '***************************************************************************************

    Public Function ReadTextFile(ByVal sPath As String, ByRef aryLines As String()) As Boolean
        ' Fills aryLines with the file's lines; a missing file leaves it as it was
        If Not System.IO.File.Exists(sPath) Then Return False
        aryLines = System.IO.File.ReadAllLines(sPath)
        Return True
    End Function

    Public Sub DeleteFile(ByVal sPath As String)
        If sPath <> "" AndAlso System.IO.File.Exists(sPath) Then System.IO.File.Delete(sPath)
    End Sub

    Public Function IsZip(ByVal sPath As String, ByVal bReadEntries As Boolean, ByVal bMsg As Boolean) As Boolean
        ' True when the file opens as a zip archive and, with bReadEntries, every entry reads through
        Try
            Using zaZip As System.IO.Compression.ZipArchive = System.IO.Compression.ZipFile.OpenRead(sPath)
                If bReadEntries Then
                    For Each zeEntry As System.IO.Compression.ZipArchiveEntry In zaZip.Entries
                        Using stEntry As System.IO.Stream = zeEntry.Open()
                            stEntry.CopyTo(System.IO.Stream.Null)
                        End Using
                    Next
                End If
            End Using
            Return True
        Catch ex As System.Exception
            If bMsg Then MsgBox("""" & sPath & """ is not a readable zip file." & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Module
