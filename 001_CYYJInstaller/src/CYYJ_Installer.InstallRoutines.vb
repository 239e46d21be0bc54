' Carries out the file and scenery-library work of the CYYJ (2011) installer form. It places
' compatibility, VIVA, AI and miscellaneous files according to the option controls, restores a
' backup, clears temporary folders on close, and adds or removes scenery.cfg entries. Each install
' step sets a progress caption, works through the file helpers at the end of the class, and then
' advances the shared ProgressBar. The routines read shared form fields such as sVer,
' sFolder_Install and sFolder_Main_Scenery, so these must be set before any step runs. Source
' paths are relative to the working directory. The copy helpers skip missing sources and overwrite
' existing targets, so a later copy replaces an earlier file of the same name.
Imports System.Text

Partial Public Class CYYJ_Installer
    Inherits System.Windows.Forms.Form

#Region "Install additional programs"

    ''' <summary>
    ''' Picks exactly one base compatibility set from the radio buttons, checked in priority order,
    ''' and copies its scenery files. Nothing is copied unless the single-compatibility option is
    ''' chosen and bUpdate_VicPlus is False.
    ''' </summary>
    Private Sub InstallCompatibilityFiles()

        ProgressBar.UpdateProgressBar(-1, -1, "Installing compatibility files")

        ' A radio button counts only when it is both checked and enabled, so a disabled but
        ' checked option falls through to the next choice.
        If rbCompatibility_Single.Checked And Not bUpdate_VicPlus Then
            If sVer = "FS9" Then
                If rbUT_CA.Checked And rbUT_CA.Enabled Then
                    InstallCompFiles("UT_Can_Aka")
                ElseIf rbVicPlus_FS9.Checked And rbVicPlus_FS9.Enabled Then
                    InstallCompFiles("VicPlus_FS9")
                Else
                    ' The default FS9 set goes in first, and the road and shoreline sets are
                    ' layered on top of it, overwriting any files of the same name.
                    InstallCompFiles("Default_FS9")

                    ' BC_ROADS, EVI_Shoreline
                    If rbBCRoads.Checked And rbBCRoads.Enabled Or rbBCR_EVI.Checked And rbBCR_EVI.Enabled Then _
                        InstallCompFiles("BC_Roads")
                    If rbEVIShoreline.Checked And rbEVIShoreline.Enabled Or rbBCR_EVI.Checked And rbBCR_EVI.Enabled Then _
                        InstallCompFiles("EVI_Shorelines")
                End If
            Else
                If rbORBX_PNW.Checked And rbORBX_PNW.Enabled Then
                    InstallCompFiles("ORBX_FTX_PNW")
                ElseIf rbUTX.Checked And rbUTX.Enabled Then
                    InstallCompFiles("UTX_Canada")
                ElseIf rbVicPlus_V8.Checked And rbVicPlus_V8.Enabled Then
                    InstallCompFiles("VicPlus_FSX_wo_CYYJ")
                Else
                    InstallCompFiles("Default_FSX")
                End If
            End If
        End If
        ' The progress step advances even when the compatibility option was not taken.
        ProgressBar.IncProgressBar(1)
    End Sub

    ''' <summary>
    ''' Builds the source path as "&lt;compatibility folder&gt;\Enable for &lt;sName&gt;\scenery".
    ''' For example, "UTX_Canada" reads from "...\Enable for UTX_Canada\scenery". Only the top-level
    ''' files of that folder are copied into the main scenery folder.
    ''' </summary>
    Private Sub InstallCompFiles(ByRef sName As String)

        Dim sFolder_Source As String

        'This sub installs the required files to enable the compatibility file options

        sFolder_Source = sFolder_CompatibilityFiles & "\Enable for " & sName
        CopyFiles(sFolder_Source & "\scenery", sFolder_Main_Scenery)

    End Sub

    ''' <summary>
    ''' Replaces CYYJ's VIVA files in the user's VIVA scenery folder with the set for the current
    ''' simulator, taken from "VIVA Base\scenery\scenery_&lt;sVer&gt;". A chosen variant is then
    ''' copied over the common files.
    ''' </summary>
    Private Sub InstallVIVABase()

        Dim sFolder_VIVA_Dest As String
        Dim sFolder_VIVA_Source As String
        Dim sUT As String

        'This sub installs the VIVA Base data
        ProgressBar.UpdateProgressBar(-1, -1, "Installing VIVA Base")
        If chkVIVA.Checked Then

            sFolder_VIVA_Dest = tbPath_VIVA.Text & "\scenery"
            sFolder_VIVA_Source = "VIVA Base\scenery\scenery_" & sVer

            'delete the VIVA CYYJ files if the VIVA target folder exists
            'Otherwise create the VIVA fold scenery folder if it doesn't exist
            If My.Computer.FileSystem.DirectoryExists(sFolder_VIVA_Dest) Then
                DeleteFiles(sFolder_VIVA_Dest, "AF2_*.bgl")
                DeleteFiles(sFolder_VIVA_Dest, "ADE_CYYJ*.bgl")
                DeleteFiles(sFolder_VIVA_Dest, "0_CYYJ-Viva*.bgl")
                DeleteFiles(sFolder_VIVA_Dest, "CYYJ-Viva*.bgl")
                DeleteFiles(sFolder_VIVA_Dest, "CVX_CYYJ-Viva*.bgl")
            Else
                My.Computer.FileSystem.CreateDirectory(sFolder_VIVA_Dest)
            End If

            'install Viva .bgls
            CopyFiles(sFolder_VIVA_Source, sFolder_VIVA_Dest)

            'if installing the default (Vic Viva) .bgls, install specific files depending on whether UT is selected
            If rbViva_Org.Checked Then
                ' For the Original variant, the UT or Default subfolder is copied first. The
                ' Original folder's own top-level files are then copied by the shared call below,
                ' and they overwrite any same-named file from the subfolder.
                sFolder_VIVA_Source = sFolder_VIVA_Source & "\Original"
                If chkUT.Checked And chkUT.Enabled Then : sUT = "\UT"
                Else : sUT = "\Default"
                End If
                CopyFiles(sFolder_VIVA_Source & sUT, sFolder_VIVA_Dest)
            Else
                'else install the alternative Vic Viva .bgl
                sFolder_VIVA_Source = sFolder_VIVA_Source & "\Tom&Ray"
            End If
            ' Runs for both branches, copying from either "...\Original" or "...\Tom&Ray",
            ' depending on which path was built above.
            CopyFiles(sFolder_VIVA_Source, sFolder_VIVA_Dest)
        End If
        ProgressBar.IncProgressBar(1)
    End Sub

    ''' <summary>
    ''' Copies the effects into the simulator folder given by sFSFolder. The manual, halo image,
    ''' EULA and the two utility folders go into the install folder. CopyFile skips any source file
    ''' that is absent.
    ''' </summary>
    Private Sub InstallMiscFiles(ByRef sFSFolder As String)

        'This sub installs various miscellaneous files and copies files to folders as necessary

        ProgressBar.UpdateProgressBar(-1, -1, "Installing miscellaneous files")

        CopyFiles("Common\Effects", sFSFolder & "\Effects")
        CopyFile("CYYJ (2011) User Manual.pdf", sFolder_Install)
        CopyFile("halo.bmp", sFolder_Install)
        CopyFile("EULA.txt", sFolder_Install)

        CopyFiles("Update Checker", sFolder_Install & "\Update Checker", "*.*")
        CopyFiles("Mipmap Manager", sFolder_Install & "\Mipmap Manager", "*.*")
        ProgressBar.IncProgressBar(1)
    End Sub

#Region "Install AI"

    ''' <summary>
    ''' Installs the traffic files once, then the aircraft and traffic .bgl for each selected AI
    ''' category. The VFC choice counts only while its checkbox is enabled, because And binds
    ''' tighter than Or in the condition.
    ''' </summary>
    Private Sub InstallAI()

        Dim sFolder_Dest As String

        'This Private Subroutine handles the AI components

        If chkAI_Courier.Checked Or chkAI_GA.Checked Or chkAI_Military.Checked Or chkAI_VFC.Enabled And chkAI_VFC.Checked Then
            ProgressBar.UpdateProgressBar(-1, -1, "Installing AI")

            sFolder_Dest = sFolder_Install & "\AI"
            ' AndAlso means the prompt is shown only when the AI folder already exists. Answering
            ' No skips the traffic folder copy, but the per-category SaveAI calls below still run.
            If My.Computer.FileSystem.DirectoryExists(sFolder_Dest) AndAlso MsgBox("The folder """ & sFolder_Dest & """ already exists.  Please confirm it is to be overwritten with CYYJ (2011)'s AI flight plans and traffic files.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                MsgBox("The selected CYYJ (2011) AI traffic file(s) have not been installed")
            Else
                ' The old AI folder is removed before copying, so that files from an earlier
                ' install do not mix with the new traffic files.
                DeleteFolder(sFolder_Dest)
                CopyFolder("AI\" & sVer & " Traffic Files", sFolder_Dest & "\Traffic Files")
            End If
            ProgressBar.IncProgressBar(1)

            If chkAI_GA.Checked Then SaveAI("GA")
            If chkAI_Military.Checked Then SaveAI("Military")
            If chkAI_Courier.Checked Then SaveAI("Courier")

            If chkAI_VFC.Enabled And chkAI_VFC.Checked Then
                ' The HTAI choice installs both the C152 and the C172 categories, each with its
                ' own training checkbox. The freeware choice installs only the C172.
                If rbAI_VFC_HTAI.Checked Then
                    SaveAI("VFC-HTAI-C152", chkAI_TNG152.Checked)
                    SaveAI("VFC-HTAI-C172", chkAI_TNG172.Checked)
                Else
                    SaveAI("VFC-Freeware-C172", chkAI_TNG172.Checked)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies each aircraft folder under "AI\Aircraft\&lt;sCategory&gt;" into the aircraft folder,
    ''' but only when aircraft installation is enabled and checked. It then copies the category's
    ''' traffic .bgl into the main scenery folder and overwrites any existing copy.
    ''' </summary>
    Private Sub SaveAI(ByVal sCategory As String, Optional ByVal bTNG As Boolean = False)

        Dim sFolder_Source, sFolder_Dest, sFolder As String
        Dim sFile, sType, sProp, sLivery As String

        sFolder_Source = "AI\Aircraft\" & sCategory
        For Each sFolder In My.Computer.FileSystem.GetDirectories(sFolder_Source)
            If chkInstallACs.Enabled And chkInstallACs.Checked Then
                ' The last-element substring keeps its leading backslash, so it joins directly
                ' onto sFolder_AC.
                sFolder_Dest = sFolder_AC & sFolder.Substring(sFolder.LastIndexOf("\"))
                CopyFolder(sFolder, sFolder_Dest)
                If sVer = "FSX" Then
                    ' The FSX propeller bitmaps are searched in the category folder, not in the
                    ' aircraft folder being copied, so every aircraft in the category sees the
                    ' same set.
                    For Each sFile In My.Computer.FileSystem.GetFiles(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly, "prop*_FSX.bmp")
                        sProp = sFile.Substring(sFile.LastIndexOf("\"))
                        ' Dropping the last 8 characters removes "_FSX.bmp". For example,
                        ' "\prop_ab_FSX.bmp" becomes "\prop_ab.bmp", which is the name that gets
                        ' replaced.
                        sLivery = sProp.Substring(0, sProp.Length - 8) & ".bmp"
                        For Each sType In My.Computer.FileSystem.GetDirectories(sFolder_Dest)
                            ' Only subfolders whose name part passes the "Texture" prefix test,
                            ' and that already hold the plain bitmap, get the FSX bitmap. The FSX
                            ' bitmap keeps its own name there, and the plain one is deleted.
                            If sType.Substring(("\" & sType).LastIndexOf("\")).StartsWith("Texture", StringComparison.OrdinalIgnoreCase) Then
                                If My.Computer.FileSystem.FileExists(sType & sLivery) Then
                                    CopyFile(sFile, sType)
                                    DeleteFile(sType & sLivery)
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            ' Ticks once per aircraft folder, whether or not anything was copied.
            ProgressBar.IncProgressBar(1)
        Next

        If bTNG Then : sFile = "tng_"
        Else : sFile = ""
        End If
        ' Builds names such as "\traffic_CYYJ (GA)_FSX.bgl", or "\traffic_CYYJ
        ' (VFC-HTAI-C152)_tng_FS9.bgl" when bTNG is set. The leading backslash lets the same
        ' string join onto both the source folder and the destination folder.
        sFile = "\traffic_CYYJ (" & sCategory & ")_" & sFile & sVer & ".bgl"
        My.Computer.FileSystem.CopyFile("AI\" & sVer & " Traffic Files" & sFile, sFolder_Main_Scenery & sFile, True)
    End Sub

#End Region

#End Region

#Region "Form handlers"

    ''' <summary>
    ''' Runs only when a backup folder exists. It removes every location the installer writes to,
    ''' then copies the backup back.
    ''' </summary>
    Private Sub RestorePrevious()
        'deletes the current install and restores the previous

        If FolderExists(sFolder_bak, False) Then
            ProgressBar.UpdateProgressBar(-1, -1, "Restoring installation")

            'Delete the current installation
            DeleteFolder(sFolder_Main)
            DeleteFolder(sFolder_Landclass)
            DeleteFolder(sFolder_CompatibilityFiles)
            DeleteFolder(sFolder_OptionalScenery)
            DeleteFolder(tbPath_VIVA.Text)
            DeleteFile(sFolder_Install & "\CYYJ (2011) User Manual.pdf")
            DeleteFile(sFolder_Install & "\halo.bmp")
            DeleteFile(sFolder_Install & "\EULA.txt")
            DeleteFolder(sFolder_Install & "\Update Checker")
            DeleteFolder(sFolder_Install & "\Mipmap Manager")
            DeleteFolder(sFolder_Install & "\AI")

            'copy the .bak files back to the normal directory
            CopyFolder(sFolder_bak & "\VIVA Base", tbPath_VIVA.Text)
            DeleteFolder(sFolder_bak & "\VIVA Base")
            CopyFolder(sFolder_bak, sFolder_Install)

            ProgressBar.IncProgressBar(1)
        End If

    End Sub

    Private Sub Form_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Passes focus on to the form itself whenever it receives focus.
        Me.Focus()
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Re-evaluates the enabled state of the controls on every activation. Paths or files may
        ' have changed while the user was in another window.
        HandleEnables()
    End Sub

    ''' <summary>
    ''' When chkDelTemp is checked, this reads folders.txt and deletes the first path segment of
    ''' each listed path relative to the working directory, then removes the loose setup files. The
    ''' handler always ends the application.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim sLine As String
        Const sSourceFile As String = "folders.txt"
        Dim srTextFile As System.IO.StreamReader = Nothing

        'remove temp files
        If chkDelTemp.Checked Then
            Try
                srTextFile = My.Computer.FileSystem.OpenTextFileReader(sSourceFile, Encoding.ASCII)
                While srTextFile.EndOfStream = False
                    sLine = srTextFile.ReadLine().Trim
                    ' Appending "\" ensures IndexOf finds a separator. "AI\Aircraft\GA" yields
                    ' "AI", and a bare "Common" yields "Common". Blank lines are skipped.
                    If Not sLine = "" Then DeleteFolder(sLine.Substring(0, (sLine & "\").IndexOf("\")))
                End While
                srTextFile.Close()
                srTextFile.Dispose()
                DeleteFile("CYYJ (2011) User Manual.pdf")
                DeleteFile("Folders.txt")
                DeleteFile("Readme (Quick Start).txt")
                DeleteFile("EULA.txt")
            Catch ex As System.Exception
                MsgBox("Unable to read """ & sSourceFile & """ or to clear one or more temporary files." & vbCrLf & vbCrLf & ex.Message)
                ' The reader may still be Nothing if opening folders.txt failed, so it is closed
                ' only when it was actually created.
                If Not srTextFile Is Nothing Then
                    srTextFile.Close()
                    srTextFile.Dispose()
                End If
            End Try
        End If
        End
    End Sub

#End Region


#Region "Manage Scenery Library"

    ''' <summary>
    ''' For FS9, returns "&lt;FS9 path&gt;\scenery.cfg". For FSX, it tries candidate
    ''' application-data roots in turn until "Microsoft\FSX\scenery.cfg" exists beneath one of them.
    ''' If the simulator is not selected or its path is blank, the result stays "".
    ''' </summary>
    Private Function FindSceneryLibrary() As String

        Dim iCount, iLen As Integer
        Dim sAppDataPath, sSceneryLibrary As String

        'This Private Function searches for the scenery.cfg file and returns its path.  If no simulator path is set, it returns
        'an empty string.

        FindSceneryLibrary = ""

        If rbFS9.Checked And Not sPath_FS9 = "" Then
            FindSceneryLibrary = sPath_FS9 & "\scenery.cfg"
            sSceneryLibrary = sPath_FS9

        ElseIf rbFSX.Checked And Not sPath_FSX = "" Then
            sSceneryLibrary = sPath_FSX
            sAppDataPath = "C:\ProgramData\"
            ' iLen starts at 0 so that the fixed first candidate, "C:\ProgramData\", is tested as
            ' is, without being cut.
            iLen = 0
            iCount = 0
            While True
                If iCount >= 1 Then
                    Select Case iCount
                        Case 1
                            sAppDataPath = Application.UserAppDataPath.ToUpper
                        Case 2
                            sAppDataPath = Application.CommonAppDataPath
                        Case 3
                            sAppDataPath = Application.LocalUserAppDataPath.ToUpper
                        Case Is > 3
                            Return (0)
                    End Select
                    ' Cuts the path back to just after the data-root marker, keeping the marker's
                    ' trailing backslash. It uses 9 characters for "\Roaming\" and "\AppData\",
                    ' and 18 for "\APPLICATION DATA\". For example,
                    ' "C:\Users\X\AppData\Roaming\Co\App\1.0" becomes
                    ' "C:\Users\X\AppData\Roaming\".
                    iLen = sAppDataPath.LastIndexOf("\Roaming\", StringComparison.InvariantCultureIgnoreCase)
                    If iLen >= 0 Then
                        sAppDataPath = (sAppDataPath & " ").Substring(0, iLen + 9).Trim
                    Else
                        iLen = sAppDataPath.LastIndexOf("\AppData\", StringComparison.InvariantCultureIgnoreCase)
                        If iLen >= 0 Then
                            sAppDataPath = (sAppDataPath & " ").Substring(0, iLen + 9).Trim
                        Else
                            iLen = sAppDataPath.LastIndexOf("\APPLICATION DATA\", StringComparison.InvariantCultureIgnoreCase)
                            If iLen >= 0 Then sAppDataPath = (sAppDataPath & " ").Substring(0, iLen + 18).Trim
                        End If
                    End If
                End If
                ' When no marker was found, iLen is -1 and this candidate is skipped without a
                ' file test.
                If iLen >= 0 Then
                    sAppDataPath = sAppDataPath & "Microsoft\FSX\scenery.cfg"
                    If My.Computer.FileSystem.FileExists(sAppDataPath) Then Exit While
                End If
                iCount = iCount + 1
            End While
            FindSceneryLibrary = sAppDataPath
        End If

    End Function

    ''' <summary>
    ''' Scans scenery.cfg for [Area.] sections whose Local path starts with sLocal. It either
    ''' confirms an exact match, blanks matching sections after asking the user, or appends a new
    ''' section. The result is -1 when there is no cfg file, sLocal is empty, or a read or write
    ''' fails; 1 when a match is found without bCreate, or the file is written; and 0 otherwise.
    ''' </summary>
    Private Function SceneryLibrary(ByVal sLocal As String, ByVal bCreate As Boolean, ByVal sName As String, ByVal bDelete As Boolean, ByVal bEnable As Boolean) As Integer

        Dim iCount, iBottom, iLayer, iStart, iStop, iNext As Integer
        Dim sNew, sScenery, sLine, sLocalLine As String
        Dim sFolder As String = Nothing
        Dim saScenery As String() = Nothing

        'Creates a Scenery Library entry as necessary

        sScenery = FindSceneryLibrary()
        If sScenery = "" Then
            'no need to delete an entry if there's no scenery.cfg file
            Return (-1)
        ElseIf sLocal = "" Then
            Return (-1)
        ElseIf Not ReadTextFile_Line(sScenery, saScenery) Then
            Return (-1)
        End If
        ' A Local value may be relative to the simulator folder, so it is compared both on its own
        ' and with the simulator folder prefixed.
        If rbFS9.Checked Then sFolder = sPath_FS9 Else sFolder = sPath_FSX

        iBottom = 0
        iLayer = 0
        iStart = -1
        iCount = 0
        iStop = -1
        While iCount < saScenery.Length
            sLine = saScenery(iCount).Trim
            If sLine.TrimStart.StartsWith("[Area.", StringComparison.OrdinalIgnoreCase) Then
                iStart = iCount
                ' Val reads the leading digits after "[Area.", so "[Area.123]" gives 123. iBottom
                ' ends as the highest area number, and iStart marks the section being read.
                iBottom = Math.Max(iBottom, CInt(Val(sLine.Substring(6))))
            ElseIf sLine.TrimStart.StartsWith("Local", StringComparison.OrdinalIgnoreCase) Then
                sLocalLine = GetStringValue(sLine)
                If sLocalLine.StartsWith(sLocal, StringComparison.OrdinalIgnoreCase) _
                    OrElse (sFolder & "\" & sLocalLine).StartsWith(sLocal, StringComparison.OrdinalIgnoreCase) Then
                    If bDelete And iStart >= 0 Then
                        ' The section is offered for deletion only when the line right after its
                        ' header is a Title line. The user confirms each one, using the title in
                        ' the prompt.
                        iNext = iStart + 1
                        While iNext < saScenery.Length
                            If saScenery(iNext).TrimStart.StartsWith("[Area.", StringComparison.OrdinalIgnoreCase) Then
                                Exit While
                            ElseIf Not saScenery(iNext).TrimStart.StartsWith("Title", StringComparison.OrdinalIgnoreCase) Then
                                Exit While
                            Else
                                If MsgBox("Scenery Library item for """ & GetStringValue(saScenery(iNext).Trim) & """ to be deleted. OK?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' iStop keeps the earliest confirmed section's Title line, and
                                    ' compaction later starts there. The Do loop blanks from the
                                    ' header up to, but not including, the next header.
                                    If iStop = -1 Then iStop = iNext
                                    iNext = iStart
                                    Do
                                        saScenery(iNext) = ""
                                        iNext += 1
                                    Loop While iNext < saScenery.Length AndAlso Not saScenery(iNext).TrimStart.StartsWith("[Area.", StringComparison.OrdinalIgnoreCase)
                                End If
                            End If
                            iNext += 1
                            Exit While
                        End While
                        ' Goes on after this Local line, or at the next header once the section is blanked.
                        iCount = Math.Max(iCount, iNext - 2)
                    ElseIf sLocal.Equals(sLocalLine, StringComparison.OrdinalIgnoreCase) _
                        OrElse sLocal.Equals(sFolder & "\" & sLocalLine, StringComparison.OrdinalIgnoreCase) Then
                        ' An exact match returns 1 only when not creating. With bCreate set, the
                        ' scan carries on and a new section is still appended.
                        If Not bCreate Then
                            Return (1)
                        End If
                    End If
                End If
            ElseIf bCreate Then
                If sLine.TrimStart.StartsWith("Layer", StringComparison.OrdinalIgnoreCase) Then
                    ' Tracks the highest Layer value in the file so that a new entry can sit one
                    ' layer above all existing ones.
                    iLayer = Math.Max(iLayer, CInt(GetNumericValue(sLine)))
                End If
            End If
            iCount += 1
        End While

        If bCreate Then
            'if creating a Scenery Library entry, append it to the scenery.cfg file
            If sLocal.StartsWith(sFolder) Then sLocal = sLocal.Substring(sFolder.Length + 1).TrimEnd

            ' The new section number is one past the highest found, zero-padded to three digits: 7
            ' gives "[Area.008]" and 123 gives "[Area.124]". The Layer is likewise one past the
            ' maximum.
            sLine = _
                vbCrLf & _
                "[Area." & Format(iBottom + 1, "#000") & "]" & vbCrLf & _
                "Title=" & sName & vbCrLf & _
                "Local=" & sLocal & vbCrLf & _
                "Active=" & IIf(bEnable, "TRUE", "FALSE") & vbCrLf & _
                "Required=FALSE" & vbCrLf & _
                "Layer=" & CStr(iLayer + 1) & vbCrLf
            If WriteTextFile(sScenery, sLine, True) Then : Return (1)
            Else : Return (-1)
            End If

        ElseIf bDelete And iStop >= 0 Then
            'Delete any entries that have been blanked
            iCount = iStop
            ' Compacts in place from iStop. A line is kept if it is non-blank or follows a
            ' non-blank line. A run of blanks therefore shrinks to a single blank line, and the
            ' cleared sections disappear.
            For iNext = iStop To saScenery.Length - 1
                If iNext = 0 Or saScenery(iNext).Trim <> "" Or saScenery(iNext - 1).Trim <> "" Then
                    saScenery(iCount) = saScenery(iNext)
                    iCount += 1
                End If
            Next
            ReDim Preserve saScenery(iCount - 1)

            ' The old file is deleted and the compacted lines are rewritten in full, joined with
            ' CRLF.
            DeleteFile(sScenery)
            sNew = Join(saScenery, vbCrLf)
            If WriteTextFile(sScenery, sNew, False) Then
                Return (1)
            Else
                Return (-1)
            End If

        Else
            Return (0)
        End If

    End Function

#End Region

#Region "Generic routines"

    ''' <summary>
    ''' Returns "" when there is no "=". With bQuoted, it also returns "" when the value does not
    ''' start with a quote or has no closing quote. Examples: "Title=CYYJ" gives "CYYJ", and 'x= "a
    ''' b" c' gives "a b" when quoted.
    ''' </summary>
    Friend Function GetStringValue(ByVal sLine As String, Optional ByVal bQuoted As Boolean = False) As String

        Dim iLow, iHigh As Integer

        'This Private Function finds the first "=" character, then retrieves the text between = and:
        '   -if bQuoted, the the next set of Quotations
        '   -otherwise, the rest of the line

        iLow = sLine.IndexOf("=")
        If iLow >= 0 Then
            sLine = sLine.Substring(iLow + 1).Trim
            iLow = 0
            If bQuoted Then
                If sLine.StartsWith("""") Then
                    iLow = 1
                    iHigh = sLine.Substring(1).IndexOf("""") + 1
                End If
            Else
                iHigh = sLine.Length
            End If
        End If
        If iLow >= 0 And iHigh > iLow Then
            Return sLine.Substring(iLow, iHigh - iLow).Trim
        Else
            Return ""
        End If

    End Function

    Friend Function GetNumericValue(ByRef sLine As String, Optional ByVal bQuoted As Boolean = False) As Double

        ' Val parses only leading numeric text, so "Layer=12" gives 12 and a missing or
        ' non-numeric value gives 0.
        Return Val(GetStringValue(sLine, bQuoted))

    End Function

    Friend Function GetLastPathElement(ByRef sPath As String) As String

        Dim iIndex As Integer

        ' Falls back to the drive colon when there is no backslash. "C:\a\b" gives "b", "C:" gives
        ' "", and "abc" is returned whole because both searches return -1.
        iIndex = sPath.LastIndexOf("\")
        If iIndex < 0 Then iIndex = sPath.IndexOf(":")

        Return sPath.Substring(iIndex + 1)
    End Function

    Friend Function ReadTextFile_Line(ByVal sPath As String, ByRef sFile As String()) As Boolean

        If My.Computer.FileSystem.FileExists(sPath) Then
            Try
                ' Splits on CRLF only, so a file with bare LF line ends comes back as a single
                ' element.
                sFile = Split(My.Computer.FileSystem.ReadAllText(sPath, Encoding.ASCII), vbCrLf)
                Return (True)
            Catch ex As System.Exception
                MsgBox("Unable to read " & sPath & vbCrLf & vbCrLf & ex.Message)
            End Try
        End If
        Return (False)

    End Function

    ''' <summary>
    ''' Writes with ASCII encoding, appending or overwriting according to bAppend. Any exception is
    ''' shown to the user and reported as False.
    ''' </summary>
    Friend Function WriteTextFile(ByVal sPath As String, ByRef sFile As String, ByRef bAppend As Boolean) As Boolean

        Try
            My.Computer.FileSystem.WriteAllText(sPath, sFile, bAppend, Encoding.ASCII)
            Return (True)
        Catch ex As System.Exception
            MsgBox("Unable to write " & sPath & vbCrLf & vbCrLf & ex.Message)
        End Try
        Return (False)
    End Function

    ''' <summary>
    ''' Any exception raised while checking counts as not found. The message is shown only when bMsg
    ''' is True.
    ''' </summary>
    Friend Function FileExists(ByRef sPath As String, ByVal bMsg As Boolean) As Boolean

        'This Private Function determines whether a specified path exists, eeturning True if so, False if not and, optionally
        'displaying a Message

        Try
            If Not My.Computer.FileSystem.FileExists(sPath) Then
                If bMsg Then MsgBox("Can't find file """ & sPath & """")
                Return False
            Else
                Return True
            End If
        Catch ex As System.Exception
            If bMsg Then MsgBox("Unable to access file." & vbCrLf & vbCrLf & ex.Message)
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' Like FileExists, but for folders: an access failure also counts as absent.
    ''' </summary>
    Friend Function FolderExists(ByRef sFolder As String, ByVal bMsg As Boolean) As Boolean

        'This Private Function determines whether a specified folder exists, eeturning True if so, False if not and, optionally
        'displaying a Message

        Try
            If Not My.Computer.FileSystem.DirectoryExists(sFolder) Then
                If bMsg Then MsgBox("Can't find folder """ & sFolder & """")
                Return False
            Else
                Return True
            End If
        Catch ex As System.Exception
            If bMsg Then MsgBox("Unable to access folder." & vbCrLf & vbCrLf & ex.Message)
            Return (False)
        End Try

    End Function

    Private Sub CopyFile(ByVal sPath As String, ByVal sFolder_Dest As String)

        'This Private Subroutine copies the specified file, if it exists, to the target folder

        If My.Computer.FileSystem.FileExists(sPath) Then
            ' Prepending "\" shifts the search so that a bare name such as "halo.bmp" gives index
            ' 0 and is kept whole. An existing target is overwritten.
            My.Computer.FileSystem.CopyFile(sPath, sFolder_Dest & "\" & sPath.Substring(("\" & sPath).LastIndexOf("\")), True)
        End If

    End Sub

    ''' <summary>
    ''' An empty mask means every file. Only the top level is copied; subfolders are not.
    ''' </summary>
    Private Sub CopyFiles(ByVal sFolder_Source As String, ByVal sFolder_Dest As String, Optional ByVal sMask As String = "")

        'This Private Subroutine copies all files in the source folder that match the mask to the target folder

        If My.Computer.FileSystem.DirectoryExists(sFolder_Source) Then
            If sMask = "" Then sMask = "*.*"
            For Each sFile As String In My.Computer.FileSystem.GetFiles(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly, sMask)
                CopyFile(sFile, sFolder_Dest)
            Next
        End If

    End Sub

    Private Sub MoveFile(ByVal sPath As String, ByVal sFolder_Dest As String)
        'This Private Subroutine moves the specified file, if it exists, to the target folder

        If My.Computer.FileSystem.FileExists(sPath) Then
            ' Uses the same name extraction as CopyFile and replaces any existing target file.
            My.Computer.FileSystem.MoveFile(sPath, sFolder_Dest & "\" & sPath.Substring(("\" & sPath).LastIndexOf("\")), True)
        End If

    End Sub

    Private Sub MoveFiles(ByVal sFolder_Source As String, ByVal sFolder_Dest As String, Optional ByVal sMask As String = "")

        'This Private Subroutine moves all files in the source folder that match the mask to the target folder

        If My.Computer.FileSystem.DirectoryExists(sFolder_Source) Then
            If sMask = "" Then sMask = "*.*"
            For Each sFile As String In My.Computer.FileSystem.GetFiles(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly, sMask)
                MoveFile(sFile, sFolder_Dest)
            Next
        End If

    End Sub

    Friend Sub CopyFolder(ByRef sFolder_Source As String, ByVal sFolder_Dest As String)

        'This Private Subroutine copies the specified folder to the specified destination

        If FolderExists(sFolder_Source, False) Then
            ' Passing True to CopyDirectory merges into an existing destination and overwrites
            ' files of the same name.
            My.Computer.FileSystem.CopyDirectory(sFolder_Source, sFolder_Dest, True)
        End If

    End Sub

    ''' <summary>
    ''' Each subfolder matching the mask (default "*") is copied to a folder of the same name under
    ''' the destination. With bPB set, the progress bar advances once per folder.
    ''' </summary>
    Friend Sub CopyFolders(ByVal sFolder_Source As String, ByVal sFolder_Dest As String, ByVal sMask As String, ByVal bPB As Boolean)

        'This Private Subroutine copies all subfolders in the source folder that match the mask to the target folder

        If FolderExists(sFolder_Source, False) Then
            If sMask = "" Then sMask = "*"
            For Each sFolder As String In My.Computer.FileSystem.GetDirectories(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly, sMask)
                CopyFolder(sFolder, sFolder_Dest & "\" & GetLastPathElement(sFolder))
                If bPB Then ProgressBar.IncProgressBar(1)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves the subfolders and top-level files into the destination, merging with and overwriting
    ''' what is there. The emptied source folder itself is left in place.
    ''' </summary>
    Friend Sub MoveFolder(ByRef sFolder_Source As String, ByVal sFolder_Dest As String)

        Dim sFolder_Name, sSub As String
        'This Private Subroutine moves the specified folder to the specified destination

        If FolderExists(sFolder_Source, False) Then
            sFolder_Name = GetLastPathElement(sFolder_Source)
            For Each sSub In My.Computer.FileSystem.GetDirectories(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly)
                My.Computer.FileSystem.MoveDirectory(sSub, sFolder_Dest & "\" & GetLastPathElement(sSub), True)
            Next
            For Each sSub In My.Computer.FileSystem.GetFiles(sFolder_Source, FileIO.SearchOption.SearchTopLevelOnly)
                MoveFile(sSub, sFolder_Dest)
            Next
        End If

    End Sub

#End Region

End Class
