Partial Public Class CYYJ_Installer
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations and GUI"

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive the controls' events.
    ''' Assigning another control to a field moves those handlers to it, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbViva_Org As System.Windows.Forms.RadioButton
    Friend WithEvents rbViva_PS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms radio buttons exclude each other only within the same parent container. Moving
    ''' one of these buttons to another container changes which options can be picked together.
    ''' </summary>
    Friend WithEvents rbVic As System.Windows.Forms.RadioButton
    Friend WithEvents rbFSX As System.Windows.Forms.RadioButton
    Friend WithEvents rbFS9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompatibility As System.Windows.Forms.Label
    Friend WithEvents btnPath_Install As System.Windows.Forms.Button
    Friend WithEvents btnPath_FS As System.Windows.Forms.Button
    Friend WithEvents tbPath_Install As System.Windows.Forms.TextBox
    Friend WithEvents tbPath_FS As System.Windows.Forms.TextBox
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents lblPath_Install As System.Windows.Forms.Label
    Friend WithEvents lblPath_FS As System.Windows.Forms.Label
    ''' <summary>
    ''' The same rule applies here: these two buttons form one exclusive choice only while they
    ''' share a parent.
    ''' </summary>
    Friend WithEvents rbUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents rbNew As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPath_AC As System.Windows.Forms.Button
    Friend WithEvents tbPath_AC As System.Windows.Forms.TextBox
    Friend WithEvents tbPath_VIVA As System.Windows.Forms.TextBox
    Friend WithEvents btnPath_VIVA As System.Windows.Forms.Button
    ''' <summary>
    ''' This label is Private, unlike the other controls, so only this class can reach it. Code
    ''' elsewhere in the assembly can reach only the Friend fields.
    ''' </summary>
    Private WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents chkStatic_Museum As System.Windows.Forms.CheckBox
    Friend WithEvents chkFence As System.Windows.Forms.CheckBox
    Friend WithEvents chkAirportVehicles As System.Windows.Forms.CheckBox
    Friend WithEvents lblAI As System.Windows.Forms.Label
    Friend WithEvents rbAI_VFC_Stock As System.Windows.Forms.RadioButton
    Friend WithEvents rbAI_VFC_HTAI As System.Windows.Forms.RadioButton
    Friend WithEvents chkAI_Military As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_TNG172 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_VFC As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_GA As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStatic_Helicopters As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_Courier As System.Windows.Forms.CheckBox
    Friend WithEvents chkAI_TNG152 As System.Windows.Forms.CheckBox
    Friend WithEvents lblAI_TNG As System.Windows.Forms.Label
    Friend WithEvents lblVivaBase As System.Windows.Forms.Label
    Friend WithEvents lblVivaBase_Version As System.Windows.Forms.Label
    Friend WithEvents chkVIVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeople As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatic_Other As System.Windows.Forms.CheckBox
    Friend WithEvents chkVehicles As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroundHandling As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelTemp As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoGates As System.Windows.Forms.CheckBox
    Friend WithEvents lblModels As System.Windows.Forms.Label
    Friend WithEvents lblCYYJ As System.Windows.Forms.Label
    Friend WithEvents chkORBX_PNW As System.Windows.Forms.CheckBox
    Friend WithEvents chkVicPlus_Comp As System.Windows.Forms.CheckBox
    Friend WithEvents chkEVIShoreline As System.Windows.Forms.CheckBox
    Friend WithEvents chkBCRoads As System.Windows.Forms.CheckBox
    Friend WithEvents chkUT As System.Windows.Forms.CheckBox
    Friend WithEvents chkSL_Backup As System.Windows.Forms.CheckBox
    Friend WithEvents lblSL_Name As System.Windows.Forms.Label
    Friend WithEvents tbSL_Name As System.Windows.Forms.TextBox
    Friend WithEvents chkInstallACs As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoJetways As System.Windows.Forms.CheckBox
    Friend WithEvents gbCompatibility As System.Windows.Forms.GroupBox
    Friend WithEvents rbCompatibility_Single As System.Windows.Forms.RadioButton
    Friend WithEvents rbCompatibility_Multiple As System.Windows.Forms.RadioButton
    Friend WithEvents lblPath_AC As System.Windows.Forms.Label
    Friend WithEvents lblLights As System.Windows.Forms.Label
    Friend WithEvents chkStatic_VFC As System.Windows.Forms.CheckBox
    Friend WithEvents gbLights As System.Windows.Forms.GroupBox
    Friend WithEvents rbLights_Custom As System.Windows.Forms.RadioButton
    Friend WithEvents rbLights_Stock As System.Windows.Forms.RadioButton
    Friend WithEvents gbCompatibility_X As System.Windows.Forms.GroupBox
    Friend WithEvents rbVicPlus_V8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefault_X As System.Windows.Forms.RadioButton
    Friend WithEvents rbUTX As System.Windows.Forms.RadioButton
    Friend WithEvents rbORBX_PNW As System.Windows.Forms.RadioButton
    Friend WithEvents gbCompatibility_9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDefault_9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbUT_CA As System.Windows.Forms.RadioButton
    Friend WithEvents rbBCR_EVI As System.Windows.Forms.RadioButton
    Friend WithEvents rbVicPlus_FS9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBCRoads As System.Windows.Forms.RadioButton
    Friend WithEvents rbEVIShoreline As System.Windows.Forms.RadioButton
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
    Friend WithEvents lblSL As System.Windows.Forms.Label
    Friend WithEvents chkSL_Update As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Stays empty until rbFS9 or rbFSX is clicked, and btnInstall_Click refuses to run while it is
    ''' empty; once set it holds "FS9" or "FSX", which is appended to source folder names such as
    ''' "CYYJ\scenery\scenery_FSX".
    ''' </summary>
    Friend sVer As String = ""
    ''' <summary>
    ''' Together with sPath_FSX, this keeps one simulator folder per version, because both versions
    ''' share the single tbPath_FS text box.
    ''' </summary>
    Friend sPath_FS9 As String = ""
    Friend sPath_FSX As String = ""
    ''' <summary>
    ''' These have no initial value and are set only in btnInstall_Click, before
    ''' InstallCompatibilityFiles, InstallVIVABase, InstallMiscFiles and InstallAI run, so those
    ''' methods can read them there.
    ''' </summary>
    Friend sFolder_Install, sFolder_bak, sFolder_Main, sFolder_Main_Scenery, sFolder_Landclass As String
    Friend sFolder_CompatibilityFiles, sFolder_OptionalScenery, sFolder_AC As String
    Friend bUpdate_VicPlus As Boolean = False

#End Region '****Variable Declarations*******

#Region "Choices"

    ''' <summary>
    ''' rbFS9 and rbFSX are checked by hand here, so the two stay exclusive whatever containers they
    ''' sit in, and HandleEnables is called directly because it does not handle these buttons'
    ''' events.
    ''' </summary>
    Private Sub rbVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFS9.Click, rbFSX.Click

        ' Checked must be set before tbPath_FS.Text below. Setting Text raises
        ' tbPath_FS_TextChanged, which stores the text under whichever version is checked. If the
        ' old version were still checked, its saved folder would be overwritten with the new
        ' version's folder.
        rbFS9.Checked = sender Is rbFS9
        rbFSX.Checked = sender Is rbFSX
        If rbFS9.Checked Then
            sVer = "FS9"
            tbPath_FS.Text = sPath_FS9
        Else
            sVer = "FSX"
            tbPath_FS.Text = sPath_FSX
        End If
        HandleEnables()

    End Sub

    Private Sub tbPath_FS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPath_FS.TextChanged

        'the FS base folder is kept for each version
        If rbFS9.Checked Then sPath_FS9 = tbPath_FS.Text
        ' Before any version is chosen, neither button is checked, so text typed into tbPath_FS is
        ' stored in neither field and is replaced on the first version click.
        If rbFSX.Checked Then sPath_FSX = tbPath_FS.Text

    End Sub

    Private Sub btnPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnPath_FS.Click, btnPath_Install.Click, btnPath_AC.Click, btnPath_VIVA.Click

        ' The text box is found by name: btnPath_AC minus its first three characters gives
        ' "Path_AC", so the lookup is "tbPath_AC". Each button therefore needs a text box of the
        ' matching name placed directly in pnlConfig. Sender is typed Object, so Name is resolved
        ' by late binding.
        Dim tbPath As TextBox = pnlConfig.Controls("tb" & sender.Name.Substring(3))
        Dim dlgFolder As New FolderBrowserDialog

        dlgFolder.SelectedPath = tbPath.Text
        ' Cancelling leaves the text as it was. For tbPath_FS, an accepted choice also passes
        ' through tbPath_FS_TextChanged into the per-version field.
        If dlgFolder.ShowDialog() = DialogResult.OK Then tbPath.Text = dlgFolder.SelectedPath

    End Sub

    ''' <summary>
    ''' This has no parameters but can still handle CheckedChanged events. Radio buttons raise that
    ''' event when they become unchecked as well as when they become checked, so this may run twice
    ''' for one click.
    ''' </summary>
    Private Sub HandleEnables() Handles rbCompatibility_Single.CheckedChanged, rbVic.CheckedChanged, _
        rbUT_CA.CheckedChanged, rbUTX.CheckedChanged, chkAI_VFC.CheckedChanged, rbAI_VFC_HTAI.CheckedChanged, _
        chkInstallACs.CheckedChanged, chkVIVA.CheckedChanged, chkSL_Update.CheckedChanged

        'the compatibility choices of the chosen version
        gbCompatibility_X.Location = gbCompatibility_9.Location
        ' Both compatibility groups occupy the same spot, and only the one for the chosen version
        ' is shown.
        gbCompatibility_X.Visible = rbFSX.Checked
        gbCompatibility_9.Visible = Not rbFSX.Checked
        ' If rbCompatibility_Multiple is chosen, or if rbVic is checked, both groups are disabled.
        gbCompatibility_9.Enabled = rbCompatibility_Single.Checked And Not rbVic.Checked
        gbCompatibility_X.Enabled = gbCompatibility_9.Enabled
        ' In VB, And binds tighter than Or, so this reads as (FS9 and UT_CA and enabled) or (FSX
        ' and UTX and enabled). A child control reports Enabled as False while its group is
        ' disabled, so this line must follow the group lines above. Example: with FSX, Multiple
        ' and rbUTX checked, gbCompatibility_X is disabled, rbUTX.Enabled is False, and chkUT
        ' becomes unchecked.
        chkUT.Checked = rbFS9.Checked And rbUT_CA.Checked And rbUT_CA.Enabled _
            Or rbFSX.Checked And rbUTX.Checked And rbUTX.Enabled

        'options of one version only
        chkAutoGates.Enabled = rbFS9.Checked
        chkAutoJetways.Enabled = rbFSX.Checked
        rbVic.Enabled = rbFSX.Checked

        'VFC AI
        GroupBox1.Enabled = chkAI_VFC.Checked
        lblModels.Enabled = chkAI_VFC.Checked
        lblAI_TNG.Enabled = chkAI_VFC.Checked
        chkAI_TNG172.Enabled = chkAI_VFC.Checked
        ' chkAI_TNG152 is offered only with the HTAI choice, while chkAI_TNG172 needs only
        ' chkAI_VFC.
        chkAI_TNG152.Enabled = chkAI_VFC.Checked And rbAI_VFC_HTAI.Checked

        'folders and the Scenery Library
        tbPath_AC.Enabled = chkInstallACs.Checked
        btnPath_AC.Enabled = chkInstallACs.Checked
        tbPath_VIVA.Enabled = chkVIVA.Checked
        btnPath_VIVA.Enabled = chkVIVA.Checked
        GroupBox3.Enabled = chkVIVA.Checked
        tbSL_Name.Enabled = chkSL_Update.Checked
        chkSL_Backup.Enabled = chkSL_Update.Checked

    End Sub

#End Region

#Region "Install"

    ''' <summary>
    ''' Checks run in order, and the first failure exits before the progress bar is opened or
    ''' anything is copied. For the simulator and aircraft folders, any message comes from
    ''' FolderExists, since none is shown here.
    ''' </summary>
    Private Sub btnInstall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstall.Click

        Dim sFSFolder As String = tbPath_FS.Text
        Dim sFolder_Option As String

        'check the choices before anything is installed
        If sVer = "" Then
            MsgBox("Please select the Flightsim version")
            Exit Sub
        ElseIf Not FolderExists(sFSFolder, True) Then
            Exit Sub
        ElseIf tbPath_Install.Text = "" Then
            MsgBox("Please select the Top Level Folder")
            Exit Sub
        ElseIf chkVIVA.Checked And tbPath_VIVA.Text = "" Then
            MsgBox("Please select the VIVA Base folder")
            Exit Sub
        ElseIf chkInstallACs.Checked AndAlso Not FolderExists(tbPath_AC.Text, True) Then
            Exit Sub
        End If

        sFolder_Install = tbPath_Install.Text
        ' For example, an install folder of "D:\Addons\YYJ" gives "D:\Addons\YYJ\CYYJ",
        ' "D:\Addons\YYJ\CYYJ\scenery" and "D:\Addons\YYJ\CYYJ Landclass". The backup folder is
        ' the sibling "D:\Addons\YYJ.bak", outside the folder being copied into it.
        sFolder_Main = sFolder_Install & "\CYYJ"
        sFolder_Main_Scenery = sFolder_Main & "\scenery"
        sFolder_Landclass = sFolder_Install & "\CYYJ Landclass"
        sFolder_CompatibilityFiles = sFolder_Install & "\Compatibility Files"
        sFolder_OptionalScenery = sFolder_Install & "\Optional Scenery"
        sFolder_bak = sFolder_Install & ".bak"
        sFolder_AC = tbPath_AC.Text
        bUpdate_VicPlus = rbVic.Checked

        ' Validation exits happen before this line, so the Finally block closes every progress bar
        ' opened here, whether the install succeeds or fails.
        ProgressBar.NewProgressBar(8, "Installing CYYJ (2011)")
        Try
            'keep the existing installation until the new one is in place
            DeleteFolder(sFolder_bak)
            If rbUpdate.Checked Or rbVic.Checked Then
                CopyFolder(sFolder_Install, sFolder_bak)
                CopyFolder(tbPath_VIVA.Text, sFolder_bak & "\VIVA Base")
            End If

            ProgressBar.UpdateProgressBar(-1, -1, "Installing scenery")
            ' These source paths are relative, so they resolve against the current working
            ' directory, and sVer picks the version-specific subfolder.
            CopyFiles("CYYJ\scenery\scenery_" & sVer, sFolder_Main_Scenery)
            CopyFolder("CYYJ\texture", sFolder_Main & "\texture")
            CopyFiles("CYYJ Landclass\scenery\scenery_" & sVer, sFolder_Landclass & "\scenery")
            CopyFolder("Compatibility Files", sFolder_CompatibilityFiles)
            CopyFolder("Optional Scenery\scenery_" & sVer, sFolder_OptionalScenery)
            ProgressBar.IncProgressBar(1)

            'each option's folder is named as its control, less the prefix
            For Each oOption As Object In New Object() {chkFence, chkPeople, chkVehicles, chkGroundHandling, _
                chkAirportVehicles, chkStatic_Museum, chkStatic_Helicopters, chkStatic_VFC, chkStatic_Other, _
                chkAutoGates, chkAutoJetways, rbLights_Custom, rbLights_Stock}
                ' The prefix is three characters for "chk" and two for "rb": chkStatic_Museum maps
                ' to "Optional Scenery\Static_Museum", and rbLights_Stock maps to "Optional
                ' Scenery\Lights_Stock". Renaming a control changes the folder it maps to, and
                ' Name, Checked and Enabled are all read by late binding on Object.
                sFolder_Option = sFolder_OptionalScenery & "\" & oOption.Name.Substring(IIf(TypeOf oOption Is CheckBox, 3, 2))
                If oOption.Checked And oOption.Enabled Then
                    CopyFiles(sFolder_Option, sFolder_Main_Scenery)
                Else
                    DeleteCorrespondingFiles(sFolder_Main_Scenery, sFolder_Option, "")
                End If
            Next
            ProgressBar.IncProgressBar(1)

            ' These run after the main copies, and they rely on the folder fields and
            ' bUpdate_VicPlus set above.
            InstallCompatibilityFiles()
            InstallVIVABase()
            InstallMiscFiles(sFSFolder)
            InstallAI()

            If chkSL_Update.Checked Then
                ProgressBar.UpdateProgressBar(-1, -1, "Updating Scenery Library")
                ' The library backup is taken before any entry is added, and only when
                ' chkSL_Update is checked.
                If chkSL_Backup.Checked Then BackupFile(FindSceneryLibrary())
                ' The three entry names come from tbSL_Name. For example, "CYYJ" gives "CYYJ
                ' Landclass", "CYYJ" and "CYYJ VIVA Base". The landclass entry is added before the
                ' main one.
                AddSceneryArea(sFolder_Landclass, tbSL_Name.Text & " Landclass")
                AddSceneryArea(sFolder_Main, tbSL_Name.Text)
                If chkVIVA.Checked Then AddSceneryArea(tbPath_VIVA.Text, tbSL_Name.Text & " VIVA Base")
            End If
            ProgressBar.IncProgressBar(1)

            ' The backup is removed only when every step above has succeeded. After any exception
            ' it is left in place while RestorePrevious runs.
            DeleteFolder(sFolder_bak)

        Catch ex As System.Exception
            MsgBox("Unable to install CYYJ (2011)." & vbCrLf & vbCrLf & ex.Message)
            RestorePrevious()
        Finally
            ProgressBar.CloseProgressBar()
        End Try

    End Sub

    ''' <summary>
    ''' A first SceneryLibrary call with False as its second argument decides the case. Only a
    ''' result of 0 leads to the second call with True, so any other result leaves the library
    ''' unchanged for that folder.
    ''' </summary>
    Private Sub AddSceneryArea(ByVal sLocal As String, ByVal sName As String)

        'adds an active Scenery Library entry where there is none
        If SceneryLibrary(sLocal, False, sName, False, True) = 0 Then SceneryLibrary(sLocal, True, sName, False, True)

    End Sub

#End Region


End Class 'CYYJ_Installer
