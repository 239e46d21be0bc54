Imports System.Net

Partial Public Class CheckForUpdate_CYYJ

    ''' <summary>
    ''' The download is tried up to MAX_RETRYS + 1 times. With 2, nReTrys goes 2 → 1 → 0 → -1 over
    ''' three attempts, and the final message reports that count.
    ''' </summary>
    Private Const MAX_RETRYS As Integer = 2

    Private Const APP_NAME As String = "CYYJ"

    ''' <summary>
    ''' This client fetches the control file and makes the first zip download. DownloadComplete
    ''' replaces it with a new client for each retry.
    ''' </summary>
    Private wc As WebClient = Nothing

    Private sProblem As String = "There was a problem running the update check. " & _
        "Please try again later.  If the problem persists, please " & _
        "report it to mailto:support@updates.example ." & vbCrLf & vbCrLf & _
        "Description of problem: " & vbCrLf & vbCrLf
    ''' <summary>
    ''' Holds the control file's "|"-separated fields: data(0) is the remote version, data(1) is the
    ''' zip path under sRemotePath, and data(2) onward is text for the offer message.
    ''' </summary>
    Private data As String() = {"", "", ""}
    Private sZipName As String
    Private sZipSave As String
    Private urlUpdate As Uri
    ''' <summary>
    ''' The control file and the update zip are both fetched relative to this base.
    ''' </summary>
    Private sRemotePath As String = "http://updates.example/downloads"
    Private sURL As String

    Private sMsg_NoConnection As String = "Unable to establish a connection to the CYYJ server."

    Private bNoConnect As Boolean = False
    ''' <summary>
    ''' Counts the download attempts left. It stays -1 until GetControlFile sets it to MAX_RETRYS.
    ''' </summary>
    Private nReTrys As Integer = -1

    ''' <summary>
    ''' The form is minimized so that only the non-modal notice shows. GetControlFile only starts an
    ''' asynchronous request, so Load returns at once and the result arrives in
    ''' CheckUpdateControlFile.
    ''' </summary>
    Private Sub CheckUpdates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Minimized
        ' A delay of 0 becomes 10 ms in MsgBox_NonModal, and a close time of -1 becomes the 2500
        ' ms default.
        Call MessageBox_NonModal.MsgBox_NonModal("Attempting to contact CYYJ server.", 0, -1, False)
        Call GetControlFile()
    End Sub

    Private Sub GetControlFile()

        Dim versionSettingsFilePath As String = ""

        ' Only a WebException raised while starting the request is caught here. Errors during the
        ' transfer reach CheckUpdateControlFile through e.Error.
        Try
            bNoConnect = False
            nReTrys = MAX_RETRYS

            wc = New WebClient
            ' NoCacheNoStore makes every check read the server's current control file and never a
            ' cached copy.
            wc.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)

            versionSettingsFilePath = "Update_CYYJ.dat"

            ' The handler is attached before the request starts, so the completion cannot be
            ' missed.
            AddHandler wc.DownloadStringCompleted, AddressOf Me.CheckUpdateControlFile
            wc.DownloadStringAsync(New Uri(sRemotePath & "/" & versionSettingsFilePath))

        Catch exWeb1 As System.Net.WebException

            If exWeb1.Status = WebExceptionStatus.ConnectFailure Then
                bNoConnect = True
                ' NoConnection is passed Nothing here. This works only because bNoConnect is True,
                ' so the branch that reads e.Error is never taken.
                Call NoConnection(Nothing, Nothing)
            Else
                MsgBox(sMsg_NoConnection & vbCrLf & vbCrLf & _
                    exWeb1.Message, MsgBoxStyle.Critical)
                Me.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' When bNoConnect is False, this reads e.Error, so it needs real completion arguments. Both
    ''' branches close the form.
    ''' </summary>
    Private Sub NoConnection(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        If bNoConnect Then
            MsgBox("Your computer system does not currently have Internet access " & _
                "or otherwise is unable to access the CYYJ: server.")
        Else
            MsgBox(sMsg_NoConnection & vbCrLf & vbCrLf & _
                e.Error.ToString() & vbCrLf & vbCrLf & "  Please try again later.")
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every failure path sets sMessage. The Finally block then shows it, deletes any partial zip
    ''' and closes the form. Paths that handle themselves (cancel, declining, up to date, download
    ''' started) leave sMessage empty.
    ''' </summary>
    Private Sub CheckUpdateControlFile(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        Dim nIndex As Integer
        Dim aryVer As String() = {""}
        Dim sMsg As String
        Dim sMessage As String = ""

        Try
            If e.Cancelled Then
                Me.Close()
            Else

                If e.Error Is Nothing Then

                    MessageBox_NonModal.CloseMsgBox()

                    ' For example, "2.1|cyyj_2.1.zip|Bug fixes." gives data(0) "2.1", data(1)
                    ' "cyyj_2.1.zip" and data(2) "Bug fixes.".
                    data = Split(e.Result, "|")

                    ' At least two fields are needed, and the version and the zip path must both
                    ' be non-blank. Otherwise the file is reported as corrupt.
                    If data.GetUpperBound(0) >= 1 AndAlso data(0).Trim <> "" AndAlso data(1).Trim <> "" Then

                        ' The installed version is the first line of Version_CYYJ.txt, read into
                        ' aryVer(0).
                        Call Utilities.ReadTextFile("Version_CYYJ.txt", aryVer)
                        ' Only a strictly newer remote version offers a download. For example,
                        ' remote "2011.10" against local "2011.9" gives 1, while an equal version
                        ' falls to the "most recent" message.
                        If CompareVersions(data(0), aryVer(0)) > 0 Then

                            '****** Get Remote file Name ***********************
                            sURL = data(1).Trim
                            ' The local file name is built from data(0), so the version must hold
                            ' no characters that are invalid in a file name. This keeps sZipSave
                            ' directly inside the startup folder. The remote path itself only has
                            ' to end in ".zip".
                            If sURL.EndsWith(".zip") AndAlso IsPlainFileName("cyyj_" & data(0) & ".zip") Then
                                nIndex = sURL.LastIndexOf("/")
                                sZipName = "cyyj_" & data(0) & ".zip"
                                sZipSave = Application.StartupPath & "\" & sZipName
                                urlUpdate = New Uri(sRemotePath & "/" & sURL)
                                Beep()

                                sMsg = "CYYJ Version " & data(0) & " is available. "
                                ' The fields from index 2 onward are joined with no separator. A
                                ' "|" inside the description therefore disappears from the text
                                ' shown.
                                For nIndex = 2 To data.GetUpperBound(0)
                                    sMsg &= data(nIndex)
                                Next

                                If MsgBox(sMsg & vbNewLine & vbNewLine & _
                                   "Do you wish to download it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    Call MessageBox_NonModal.MsgBox_NonModal("Downloading " & sZipName, 0, -1, False)
                                    ' The control-file download has already completed, so the same
                                    ' client can start the file download.
                                    AddHandler wc.DownloadFileCompleted, AddressOf Me.DownloadComplete
                                    wc.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                                    wc.DownloadFileAsync(urlUpdate, sZipSave)

                                Else
                                    Me.Close()
                                End If

                            Else
                                sMessage = "The update control file appears to be corrupt."
                            End If

                        Else
                            MsgBox("The most recent release of CYYJ is installed")
                            Me.Close()
                        End If

                    Else
                        sMessage = "The update control file appears to be corrupt."
                    End If

                Else
                    sMessage = sProblem & e.Error.Message

                End If

            End If

        Catch exWeb1 As System.Net.WebException
            sMessage = exWeb1.Message

        Finally
            ' An empty sMessage means the outcome was already handled and the form's lifetime is
            ' managed elsewhere.
            If sMessage <> "" Then
                MsgBox(sMessage, MsgBoxStyle.Critical)
                Call Utilities.DeleteFile(sZipSave)
                Me.Close()
            End If
        End Try

    End Sub

    ''' <summary>Compares versions part by part as numbers, so 2011.10 is newer than 2011.9; as text where one is no version.</summary>
    Private Shared Function CompareVersions(ByVal sVer1 As String, ByVal sVer2 As String) As Integer
        Dim ver1, ver2 As Version
        ' Both strings must parse as a Version. Otherwise, such as "2.1" against "2.1b", they are
        ' compared as text, ignoring case.
        If Version.TryParse(sVer1.Trim, ver1) AndAlso Version.TryParse(sVer2.Trim, ver2) Then Return ver1.CompareTo(ver2)
        Return String.Compare(sVer1, sVer2, StringComparison.InvariantCultureIgnoreCase)
    End Function

    Private Shared Function IsPlainFileName(ByVal sName As String) As Boolean
        Return sName.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) < 0
    End Function

    ''' <summary>
    ''' Runs after each zip download attempt. It either finishes the application, retries with a
    ''' fresh client, or gives up and closes.
    ''' </summary>
    Private Sub DownloadComplete(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        Call MessageBox_NonModal.CloseMsgBox()

        If e.Cancelled Then
            MsgBox("Download cancelled")
            Me.Close()

        Else
            ' The count drops before anything else is checked. The error messages below appear
            ' only once it falls below zero, which happens on the last attempt.
            nReTrys -= 1
            If e.Error Is Nothing Then
                If Not Utilities.IsZip(sZipSave, True, False) Then
                    If nReTrys < 0 Then MsgBox("CYYJ is having difficulty downloading the update.  " & _
                "It has made " & (MAX_RETRYS + 1).ToString & " unsuccessful attempts.  Please try again " & _
                "later or download manually from """ & urlUpdate.ToString & """.")
                    ' A file that fails the zip check is deleted so that the next attempt starts
                    ' clean.
                    Call Utilities.DeleteFile(sZipSave)
                Else
                    ' On success, End terminates the whole application right after this message.
                    nReTrys = -1
                    MsgBox("The file """ & sZipName & """ " & _
                        "has been placed in your " & Application.StartupPath & " folder.  To install, unzip it to " & _
                        "a temporary folder and follow the direction in Install.txt.")
                    End
                End If
            Else
                If nReTrys < 0 Then MsgBox(sProblem & vbCrLf & vbCrLf & e.Error.ToString, MsgBoxStyle.Critical)
                Call Utilities.DeleteFile(sZipSave)
            End If

            ' Each retry uses a new WebClient with its own handler, and downloads the same URL to
            ' the same path.
            If nReTrys >= 0 Then
                wc = New WebClient
                AddHandler wc.DownloadFileCompleted, AddressOf Me.DownloadComplete
                wc.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
                wc.DownloadFileAsync(urlUpdate, sZipSave)
            Else
                Me.Close()
            End If
        End If
    End Sub

End Class
