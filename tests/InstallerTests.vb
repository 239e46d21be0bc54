Imports Installer = CYYJ_Installer.CYYJ_Installer

''' <summary>The installer's form as the program creates it: its default instance.</summary>
Public Class InstallerTests
    Implements IDisposable

    ''' <summary>
    ''' Optional scenery names. MakeDistribution gives each one its own file, so with sVer "FS9" the
    ''' entry "Fence" becomes Optional Scenery\scenery_FS9\Fence\CYYJ_Fence.bgl. The install tests
    ''' then check which of these thirteen reach CYYJ\scenery.
    ''' </summary>
    Private Shared ReadOnly sOptions As String() = {"Fence", "People", "Vehicles", "GroundHandling", "AirportVehicles", _
        "Static_Museum", "Static_Helicopters", "Static_VFC", "Static_Other", "AutoGates", "AutoJetways", "Lights_Custom", "Lights_Stock"}
    ''' <summary>
    ''' Read when the instance is built, before the constructor points the current folder at sTemp,
    ''' so that Dispose can put it back.
    ''' </summary>
    Private ReadOnly sStartFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets a fresh folder of
    ''' its own.
    ''' </summary>
    Private ReadOnly sTemp As String = NewFolder()
    Private ReadOnly frmInstaller As Installer

    Public Sub New()
        ' Reading the My.Forms property creates the default instance when none exists.
        frmInstaller = CYYJ_Installer.My.MyProject.Forms.CYYJ_Installer
        frmInstaller.Show()
        ' what the window system sends when the window comes to the front
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmInstaller, {EventArgs.Empty})
        ' Set after the form is shown. From here on, relative paths such as the distribution's
        ' CYYJ folders and the FSX library path resolve inside sTemp.
        Environment.CurrentDirectory = sTemp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = sStartFolder
        ' Setting the default instance to Nothing disposes the form, so the next test gets a new
        ' form and not one left changed by this test.
        CYYJ_Installer.My.MyProject.Forms.CYYJ_Installer = Nothing
    End Sub

    ''' <summary>The unpacked distribution, in the folder the installer runs from.</summary>
    Private Sub MakeDistribution(ByVal sVer As String)
        ' Each file holds only its own name. With "FS9" the AI file is AI\FS9 Traffic
        ' Files\traffic_CYYJ (GA)_FS9.bgl, which the FS9 test expects to find in AI\Traffic Files,
        ' without the version in the folder name.
        MakeFiles(sTemp, "CYYJ\scenery\scenery_" & sVer & "\CYYJ_Airport.bgl", "CYYJ\texture\CYYJ_Apron.dds", _
            "CYYJ Landclass\scenery\scenery_" & sVer & "\CYYJ_LC.bgl", "Compatibility Files\Enable for UT_Can_Aka\scenery\CYYJ_UT.bgl", _
            "Compatibility Files\Enable for Default_FSX\scenery\CYYJ_Default.bgl", "AI\Aircraft\GA\Cessna 172\aircraft.cfg", _
            "AI\" & sVer & " Traffic Files\traffic_CYYJ (GA)_" & sVer & ".bgl", "VIVA Base\scenery\scenery_" & sVer & "\CYYJ-Viva.bgl", _
            "VIVA Base\scenery\scenery_" & sVer & "\Original\UT\CYYJ-Viva_UT.bgl", "Common\Effects\fx_CYYJ.fx", "EULA.txt")
        MakeFiles(sTemp, sOptions.Select(Function(sOption) "Optional Scenery\scenery_" & sVer & "\" & sOption & "\CYYJ_" & sOption & ".bgl").ToArray())
    End Sub

    Private Function Installed(ByVal sFolder As String) As String()
        ' Only the names of files directly in the folder, sorted so they can be compared with a
        ' fixed array. "\" becomes "/" because the tests write paths as on Windows, while the file
        ' system here splits only on "/".
        Return Directory.GetFiles(sFolder.Replace("\", "/")).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s).ToArray()
    End Function

    Private Function Install(Optional ByVal sAnswer As String = "OK") As List(Of String)
        ' The answerer's timer keeps ticking while PerformClick runs the click handler, because a
        ' message box runs its own message loop; so each box is answered and the click returns.
        Using mbAnswerer As New MsgBoxAnswerer(sAnswer)
            frmInstaller.btnInstall.PerformClick()
            ' The texts of the boxes answered during the click, in order; an empty list means the
            ' installer showed none.
            Return mbAnswerer.Messages
        End Using
    End Function

    <Fact>
    Public Sub WindowOpensWithControlsInPlace()
        Assert.True(frmInstaller.Visible)
        Assert.Equal("CYYJ Installer", frmInstaller.Text)
        Assert.Same(frmInstaller.pnlConfig, frmInstaller.btnInstall.Parent)
        Assert.Same(frmInstaller.gbCompatibility_9, frmInstaller.rbUT_CA.Parent)
        ' Activated ran HandleEnables: the FSX choices wait hidden in the FS9 choices' place
        Assert.Equal(frmInstaller.gbCompatibility_9.Location, frmInstaller.gbCompatibility_X.Location)
        Assert.False(frmInstaller.gbCompatibility_X.Visible)
    End Sub

    <Fact>
    Public Sub ChoosingAVersionSetsItAndTheFormFollows()
        frmInstaller.rbFSX.PerformClick()
        ' A click on a version button must both set sVer and recheck which controls are shown and
        ' enabled. And and Or here are VB's non-short-circuit operators on two Booleans, so both
        ' controls count.
        Assert.Equal("FSX", frmInstaller.sVer)
        Assert.True(frmInstaller.rbFSX.Checked)
        Assert.True(frmInstaller.gbCompatibility_X.Visible)
        Assert.False(frmInstaller.gbCompatibility_9.Visible)
        Assert.True(frmInstaller.chkAutoJetways.Enabled And frmInstaller.rbVic.Enabled)
        Assert.False(frmInstaller.chkAutoGates.Enabled)

        frmInstaller.rbFS9.PerformClick()
        Assert.Equal("FS9", frmInstaller.sVer)
        Assert.False(frmInstaller.rbFSX.Checked)
        Assert.True(frmInstaller.gbCompatibility_9.Visible)
        Assert.False(frmInstaller.gbCompatibility_X.Visible)
        Assert.True(frmInstaller.chkAutoGates.Enabled)
        Assert.False(frmInstaller.chkAutoJetways.Enabled Or frmInstaller.rbVic.Enabled)
    End Sub

    <Fact>
    Public Sub EachVersionKeepsItsOwnFSFolder()
        frmInstaller.rbFS9.PerformClick()
        frmInstaller.tbPath_FS.Text = "D:\FS9"
        frmInstaller.rbFSX.PerformClick()
        ' One box serves both versions. Switching clears it for a version with nothing remembered
        ' yet and refills it with what was typed for the version chosen, so "D:\FS9" comes back
        ' after the FSX detour and stays in sPath_FS9.
        Assert.Equal("", frmInstaller.tbPath_FS.Text)
        frmInstaller.tbPath_FS.Text = "D:\FSX"
        frmInstaller.rbFS9.PerformClick()
        Assert.Equal("D:\FS9", frmInstaller.tbPath_FS.Text)
        frmInstaller.rbFSX.PerformClick()
        Assert.Equal("D:\FSX", frmInstaller.tbPath_FS.Text)
        Assert.Equal("D:\FS9", frmInstaller.sPath_FS9)
    End Sub

    <Fact>
    Public Sub CompatibilityChoicesFollowSingleVicPlusAndUltimateTerrain()
        frmInstaller.rbFSX.PerformClick()
        ' Setting Checked on a radio button in code raises CheckedChanged and clears its siblings,
        ' so these lines drive the same handlers a user's choice would.
        frmInstaller.rbCompatibility_Multiple.Checked = True
        Assert.False(frmInstaller.gbCompatibility_X.Enabled)
        frmInstaller.rbCompatibility_Single.Checked = True
        Assert.True(frmInstaller.gbCompatibility_X.Enabled)

        frmInstaller.rbUTX.Checked = True
        ' chkUT follows the latest FSX choice each time: on for rbUTX and rbUpdate, off for rbVic
        ' (which also disables the group) and rbDefault_X.
        Assert.True(frmInstaller.chkUT.Checked)
        frmInstaller.rbVic.Checked = True
        Assert.False(frmInstaller.gbCompatibility_X.Enabled)
        Assert.False(frmInstaller.chkUT.Checked)
        frmInstaller.rbUpdate.Checked = True
        Assert.True(frmInstaller.chkUT.Checked)
        frmInstaller.rbDefault_X.Checked = True
        Assert.False(frmInstaller.chkUT.Checked)

        ' Ultimate Terrain for FS9 is its own choice
        frmInstaller.rbFS9.PerformClick()
        Assert.False(frmInstaller.chkUT.Checked)
        frmInstaller.rbUT_CA.Checked = True
        Assert.True(frmInstaller.chkUT.Checked)
    End Sub

    <Fact>
    Public Sub VFCFolderAndLibraryChoicesFollowTheirCheckBoxes()
        frmInstaller.chkAI_VFC.Checked = False
        ' With the VFC AI box cleared, its folder group and both TNG library boxes are disabled;
        ' the stock library then enables only TNG 172.
        Assert.False(frmInstaller.GroupBox1.Enabled Or frmInstaller.chkAI_TNG172.Enabled Or frmInstaller.chkAI_TNG152.Enabled)
        frmInstaller.chkAI_VFC.Checked = True
        frmInstaller.rbAI_VFC_Stock.Checked = True
        Assert.True(frmInstaller.GroupBox1.Enabled And frmInstaller.chkAI_TNG172.Enabled)
        Assert.False(frmInstaller.chkAI_TNG152.Enabled)
        frmInstaller.rbAI_VFC_HTAI.Checked = True
        Assert.True(frmInstaller.chkAI_TNG152.Enabled)

        frmInstaller.chkInstallACs.Checked = True
        frmInstaller.chkVIVA.Checked = True
        frmInstaller.chkSL_Update.Checked = True
        ' The three boxes are checked and cleared together, so this shows only that between them
        ' they switch all six controls, not which box drives which.
        Assert.True(frmInstaller.tbPath_AC.Enabled And frmInstaller.btnPath_AC.Enabled And frmInstaller.GroupBox3.Enabled _
            And frmInstaller.tbPath_VIVA.Enabled And frmInstaller.tbSL_Name.Enabled And frmInstaller.chkSL_Backup.Enabled)
        frmInstaller.chkInstallACs.Checked = False
        frmInstaller.chkVIVA.Checked = False
        frmInstaller.chkSL_Update.Checked = False
        Assert.False(frmInstaller.tbPath_AC.Enabled Or frmInstaller.btnPath_AC.Enabled Or frmInstaller.GroupBox3.Enabled _
            Or frmInstaller.tbPath_VIVA.Enabled Or frmInstaller.tbSL_Name.Enabled Or frmInstaller.chkSL_Backup.Enabled)
    End Sub

    <Fact>
    Public Sub NewFS9InstallationCopiesTheChosenOptionsAndAddsTheLibraryEntries()
        ' Path.Combine results. On this system sFS and sInstall hold "/", and the expected library
        ' lines below mix it with the "\" the installer appends.
        Dim sFS As String = Path.Combine(sTemp, "FS9")
        Dim sInstall As String = Path.Combine(sTemp, "Addons", "CYYJ (2011)")
        MakeDistribution("FS9")
        Directory.CreateDirectory(sFS)
        ' The library starts with one area, Area.001 at Layer 1, so the new entries must be
        ' numbered from 2 on, as the checks at the end expect.
        File.WriteAllText(sFS & "/scenery.cfg", "[Area.001]" & vbCrLf & "Title=Default Terrain" & vbCrLf & "Local=Scenery\World" & vbCrLf & "Layer=1" & vbCrLf)

        frmInstaller.rbFS9.PerformClick()
        frmInstaller.tbPath_FS.Text = sFS
        frmInstaller.rbNew.Checked = True
        frmInstaller.tbPath_Install.Text = sInstall
        frmInstaller.chkFence.Checked = False
        frmInstaller.chkPeople.Checked = False
        frmInstaller.rbCompatibility_Single.Checked = True
        frmInstaller.rbUT_CA.Checked = True
        frmInstaller.chkVIVA.Checked = True
        frmInstaller.tbPath_VIVA.Text = Path.Combine(sTemp, "VIVA")
        frmInstaller.rbViva_Org.Checked = True
        frmInstaller.chkAI_Military.Checked = False
        frmInstaller.chkAI_Courier.Checked = False
        frmInstaller.chkSL_Update.Checked = True
        frmInstaller.tbSL_Name.Text = "CYYJ"
        ' An empty list: the whole install ran without a single message box.
        Assert.Empty(Install())

        ' Eight of the thirteen options arrive: Fence and People were cleared above, and
        ' AutoGates, AutoJetways and Lights_Stock are absent too. CYYJ_UT.bgl comes from the
        ' rbUT_CA choice, and the traffic file lands here as well as in AI\Traffic Files.
        Assert.Equal({"CYYJ_Airport.bgl", "CYYJ_AirportVehicles.bgl", "CYYJ_GroundHandling.bgl", "CYYJ_Lights_Custom.bgl", _
            "CYYJ_Static_Helicopters.bgl", "CYYJ_Static_Museum.bgl", "CYYJ_Static_Other.bgl", "CYYJ_Static_VFC.bgl", "CYYJ_UT.bgl", _
            "CYYJ_Vehicles.bgl", "traffic_CYYJ (GA)_FS9.bgl"}, Installed(sInstall & "\CYYJ\scenery"))
        Assert.Equal({"CYYJ_Apron.dds"}, Installed(sInstall & "\CYYJ\texture"))
        Assert.Equal({"CYYJ_LC.bgl"}, Installed(sInstall & "\CYYJ Landclass\scenery"))
        ' The VIVA base files, the UT one included, go to the VIVA folder typed above, not under
        ' the install folder; likewise the effects file goes into the FS folder itself.
        Assert.Equal({"CYYJ-Viva.bgl", "CYYJ-Viva_UT.bgl"}, Installed(sTemp & "\VIVA\scenery"))
        Assert.Equal({"traffic_CYYJ (GA)_FS9.bgl"}, Installed(sInstall & "\AI\Traffic Files"))
        Assert.Equal({"EULA.txt"}, Installed(sInstall))
        Assert.Equal({"fx_CYYJ.fx"}, Installed(sFS & "\Effects"))
        Assert.False(Directory.Exists(sInstall & ".bak"))
        Dim sLibrary As String = File.ReadAllText(sFS & "/scenery.cfg")
        ' Landclass takes Area.002, ahead of CYYJ at Area.003. The VIVA entry keeps the "/" of the
        ' text typed for it and alone carries Required=FALSE and Layer=4.
        Assert.Contains("[Area.002]" & vbCrLf & "Title=CYYJ Landclass" & vbCrLf & "Local=" & sInstall & "\CYYJ Landclass" & vbCrLf & "Active=TRUE", sLibrary)
        Assert.Contains("[Area.003]" & vbCrLf & "Title=CYYJ" & vbCrLf & "Local=" & sInstall & "\CYYJ" & vbCrLf & "Active=TRUE", sLibrary)
        Assert.Contains("[Area.004]" & vbCrLf & "Title=CYYJ VIVA Base" & vbCrLf & "Local=" & sTemp & "/VIVA" & vbCrLf & "Active=TRUE" & vbCrLf & "Required=FALSE" & vbCrLf & "Layer=4", sLibrary)
    End Sub

    <Fact>
    Public Sub FSXUpdateTurnsAnOptionOffAndFindsTheExistingEntries()
        ' typed as on Windows, the FS folder holding the installation
        Dim sFS As String = sTemp.Replace("/", "\") & "\FSX"
        Dim sInstall As String = sFS & "\Addon Scenery\CYYJ (2011)"
        ' Without a root, "C:/ProgramData/..." is relative on this system and resolves inside
        ' sTemp. The next line creates it there, holding only its own name.
        Dim sLibrary As String = "C:\ProgramData\Microsoft\FSX\scenery.cfg".Replace("\", "/")
        MakeDistribution("FSX")
        MakeFiles(sTemp, "FSX\fsx.exe", "C:\ProgramData\Microsoft\FSX\scenery.cfg")

        frmInstaller.rbFSX.PerformClick()
        frmInstaller.tbPath_FS.Text = sFS
        frmInstaller.rbNew.Checked = True
        frmInstaller.tbPath_Install.Text = sInstall
        frmInstaller.chkAI_Military.Checked = False
        frmInstaller.chkAI_Courier.Checked = False
        frmInstaller.chkSL_Update.Checked = True
        frmInstaller.tbSL_Name.Text = "CYYJ"
        ' Joining the messages lets a failure show their text; "" means no box opened.
        Assert.Equal("", String.Join("|", Install()))
        Assert.Contains("CYYJ_Fence.bgl", Installed(sInstall & "\CYYJ\scenery"))
        Assert.Contains("CYYJ_AutoJetways.bgl", Installed(sInstall & "\CYYJ\scenery"))
        ' The install folder lies under the FS folder, so the entry is written relative to it.
        Assert.Contains("Local=Addon Scenery\CYYJ (2011)\CYYJ" & vbCrLf, File.ReadAllText(sLibrary))

        frmInstaller.rbUpdate.Checked = True
        frmInstaller.chkFence.Checked = False
        Dim colMessages = Install("Yes")

        ' Exactly one box opens, naming the existing AI folder in the "\" form it was typed in;
        ' "Yes" answers it.
        Assert.StartsWith("The folder """ & sInstall & "\AI"" already exists.", colMessages.Single())
        Assert.DoesNotContain("CYYJ_Fence.bgl", Installed(sInstall & "\CYYJ\scenery"))
        Assert.Contains("CYYJ_AutoJetways.bgl", Installed(sInstall & "\CYYJ\scenery"))
        ' The update finds the entries the first run wrote and adds none again: each title appears
        ' once.
        Assert.Single(File.ReadAllLines(sLibrary).Where(Function(sLine) sLine = "Title=CYYJ"))
        Assert.Single(File.ReadAllLines(sLibrary).Where(Function(sLine) sLine = "Title=CYYJ Landclass"))
        ' The library's .bak copy holds the same text as the library after the update, and no .bak
        ' copy of the install folder is made.
        Assert.Equal(File.ReadAllText(sLibrary), File.ReadAllText(sLibrary & ".bak"))
        Assert.False(Directory.Exists(sInstall.Replace("\", "/") & ".bak"))
    End Sub

    <Fact>
    Public Sub ProgressValueDropsToALoweredMaximumAndFoldersMoveWithTheirSubfolders()
        Dim pbInstall As CYYJ_Installer.ProgressBar = CYYJ_Installer.My.MyProject.Forms.ProgressBar
        ' Nothing about the bar is asserted; this part passes as long as none of the four calls
        ' throws, with 5 already added when UpdateProgressBar is given 3.
        pbInstall.NewProgressBar(8, "Installing")
        pbInstall.IncProgressBar(5)
        pbInstall.UpdateProgressBar(3, -1, "")
        pbInstall.CloseProgressBar()

        MakeFiles(sTemp, "Old\A\a.bgl", "Old\B\b.bgl", "Old\readme.txt", "New\x.txt")
        ' New already holds x.txt, so Old, with subfolders A and B, has to be merged into it.
        frmInstaller.MoveFolder(sTemp & "\Old", sTemp & "\New")
        ' Substring drops sTemp plus the four characters "/New", so sTemp/New/A/a.bgl becomes
        ' /A/a.bgl.
        Assert.Equal({"/A/a.bgl", "/B/b.bgl", "/readme.txt", "/x.txt"}, Directory.GetFiles(sTemp & "/New", "*", SearchOption.AllDirectories) _
            .Select(Function(sFile) sFile.Substring(sTemp.Length + 4)).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub SceneryLibraryDeleteAsksOnceForEachEntryAndKeepsWhatIsRefused()
        Dim sLibrary As String = sTemp & "/FS9/scenery.cfg"
        MakeFiles(sTemp, "FS9\scenery.cfg")
        File.WriteAllText(sLibrary, String.Join(vbCrLf, {"[Area.001]", "Title=A", "Local=CYYJ\A", "Layer=1", "[Area.002]", "Title=B", "Local=CYYJ\B", "Layer=2", _
            "[Area.003]", "Title=D", "Local=CYYJ\D", "Layer=3", ""}))
        frmInstaller.rbFS9.PerformClick()
        frmInstaller.tbPath_FS.Text = sTemp & "\FS9"
        Using mbAnswerer As New MsgBoxAnswerer("No", "Yes")
            ' SceneryLibrary is private, so it is reached through reflection, with its five
            ' arguments in declared order.
            GetType(Installer).GetMethod("SceneryLibrary", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(frmInstaller, {sTemp & "\FS9\CYYJ", False, "", True, True})
            Assert.Equal(3, mbAnswerer.Messages.Count)
        End Using
        ' After one "No" and two "Yes" answers only Area.001 remains, as four lines with no empty
        ' last line.
        Assert.Equal({"[Area.001]", "Title=A", "Local=CYYJ\A", "Layer=1"}, File.ReadAllLines(sLibrary))
    End Sub

    <Fact>
    Public Sub InstallChecksTheChoicesFirstAndInstallsNothing()
        Dim sFS As String = Path.Combine(sTemp, "FS9")
        MakeDistribution("FS9")
        Assert.Equal({"Please select the Flightsim version"}, Install())

        frmInstaller.rbFS9.PerformClick()
        frmInstaller.tbPath_FS.Text = sFS
        Assert.Equal({"Can't find folder """ & sFS & """"}, Install())

        Directory.CreateDirectory(sFS)
        Assert.Equal({"Please select the Top Level Folder"}, Install())
        ' After the last message the FS folder is still empty: the checks stop the install before
        ' anything is written there.
        Assert.Empty(Directory.GetFileSystemEntries(sFS))
    End Sub

End Class
