Imports System.Net
Imports WindowsApplication1

''' <summary>The stand-in update server, started once on a free port, serving a folder of its own.</summary>
Public Class UpdateServer
    Implements IDisposable

    ''' <summary>
    ''' The folder the python3 server serves; Offer writes into it, and the first download test
    ''' copies the prepared updates into it.
    ''' </summary>
    Friend ReadOnly Folder As String = NewFolder()
    Friend ReadOnly Proxy As String
    Private ReadOnly prServer As Process

    Public Sub New()
        ' Port 0 lets the system pick a free port. The listener is stopped at once so the server
        ' can bind that port itself.
        Dim tlFree As New Sockets.TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Proxy = "http://127.0.0.1:" & CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()
        prServer = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(RepoRoot, "stubs", "update_server.py") & """ " & _
            New Uri(Proxy).Port & " """ & Folder & """") With {.UseShellExecute = False})
        ' Up to 10 seconds for the server to accept a connection; a SocketException means it is
        ' not listening yet.
        Assert.True(WaitFor(Function()
                                Try
                                    Using tcServer As New Sockets.TcpClient("127.0.0.1", New Uri(Proxy).Port)
                                        Return True
                                    End Using
                                Catch ex As Sockets.SocketException
                                    Return False
                                End Try
                            End Function, 10))
        ' Processes started afterwards inherit this variable, the checker in the first test
        ' included.
        Environment.SetEnvironmentVariable("http_proxy", Proxy)
    End Sub

    ''' <summary>What the server offers: the control file and the files beside it.</summary>
    Friend Sub Offer(ByVal sControl As String, ByVal ParamArray sFiles As String())
        File.WriteAllText(Path.Combine(Folder, "Update_CYYJ.dat"), sControl)
        ' Each extra file holds only its own name, so a .zip offered this way is plain text.
        MakeFiles(Folder, sFiles)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        prServer.Kill()
    End Sub

End Class

''' <summary>
''' xUnit builds one UpdateServer for all tests of this class and passes it to each constructor
''' call; its Dispose kills the server after the last test.
''' </summary>
Public Class UpdateCheckerTests
    Implements IClassFixture(Of UpdateServer), IDisposable

    Private ReadOnly usServer As UpdateServer
    Private ReadOnly sStartFolder As String = Environment.CurrentDirectory
    Private ReadOnly sTemp As String = NewFolder()

    Public Sub New(ByVal usServer As UpdateServer)
        Me.usServer = usServer
        Environment.CurrentDirectory = sTemp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = sStartFolder
    End Sub

    ''' <summary>Starts the checker's form as the program does and answers its messages.</summary>
    Private Function Check(ByVal sInstalled As String, ByVal sAnswer As String, ByVal nMessages As Integer) As List(Of String)
        File.WriteAllText("Version_CYYJ.txt", sInstalled & vbCrLf)
        Using mbAnswerer As New MsgBoxAnswerer(sAnswer)
            Dim frmCheck As CheckForUpdate_CYYJ = WindowsApplication1.My.MyProject.Forms.CheckForUpdate_CYYJ
            frmCheck.Show()
            ' Done once nMessages boxes were answered and none is still open. WaitFor gives up
            ' after its default 30 seconds, and the assert then fails.
            Assert.True(WaitFor(Function() mbAnswerer.Messages.Count >= nMessages AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(frm) frm.GetType().Name = "MessageBoxForm")))
            ' Closed here only if the checker has not already disposed of itself.
            If Not frmCheck.IsDisposed Then frmCheck.Close()
            Return mbAnswerer.Messages
        End Using
    End Function

    <Fact>
    Public Sub NewerVersionIsDownloadedCheckedAndPlacedInTheStartupFolder()
        For Each sFile As String In Directory.GetFiles(Path.Combine(RepoRoot, "stubs", "updates"))
            File.Copy(sFile, Path.Combine(usServer.Folder, Path.GetFileName(sFile)), True)
        Next
        ' the update ends the program with End, so the program runs in a process of its own
        File.Copy(New Uri(GetType(CheckForUpdate_CYYJ).Assembly.CodeBase).LocalPath, Path.Combine(sTemp, "WindowsApplication1.exe"))
        File.WriteAllText("Version_CYYJ.txt", "2011.1")
        Dim psiChecker As New ProcessStartInfo("mono", "WindowsApplication1.exe") With {.UseShellExecute = False, .WorkingDirectory = sTemp}
        ' MONO_IOMAP=all makes Mono ignore case and take "\" as a separator in the program's
        ' paths.
        psiChecker.EnvironmentVariables("MONO_IOMAP") = "all"
        Using prChecker As Process = Process.Start(psiChecker)
            ' a user pressing Enter: Yes to the download, then OK
            While Not prChecker.WaitForExit(1500) AndAlso Now < prChecker.StartTime.AddSeconds(60)
                Process.Start("xdotool", "key Return").WaitForExit()
            End While
            Assert.True(prChecker.HasExited)
        End Using
        ' The zip must arrive byte for byte in sTemp, the folder the copied program started from.
        Assert.Equal(File.ReadAllBytes(Path.Combine(usServer.Folder, "cyyj_2011.2.zip")), File.ReadAllBytes(Path.Combine(sTemp, "cyyj_2011.2.zip")))
    End Sub

    <Fact>
    Public Sub InstalledVersionIsComparedPartByPartWithTheOfferedOne()
        usServer.Offer("2011.2|cyyj_2011.2.zip| Adds the new apron lighting.")
        Assert.Equal({"The most recent release of CYYJ is installed"}, Check("2011.2", "OK", 1))
        usServer.Offer("2011.10|cyyj_2011.10.zip| Tenth.")
        ' Compared part by part, 2011.10 is newer than 2011.9 since 10 > 9, though as text
        ' "2011.10" sorts before "2011.9". "No" declines the download.
        Assert.StartsWith("CYYJ Version 2011.10 is available.  Tenth.", Check("2011.9", "No", 1).Single())
    End Sub

    <Fact>
    Public Sub NonModalMessageAskedForTwiceOpensOnceAndClosesItself()
        MessageBox_NonModal.MsgBox_NonModal("first", 50, 200, False)
        MessageBox_NonModal.MsgBox_NonModal("second", 50, 200, False)
        Dim colOpened As New HashSet(Of Form)
        ' The function always returns False, so WaitFor runs the forms for the full second, and
        ' every non-modal box seen in that time is collected.
        WaitFor(Function()
                    colOpened.UnionWith(Application.OpenForms.OfType(Of MessageBox_NonModal)())
                    Return False
                End Function, 1)
        Assert.Single(colOpened)
        Assert.Empty(Application.OpenForms.OfType(Of MessageBox_NonModal)())
    End Sub

    <Fact>
    Public Sub DownloadThatIsNeverAZipIsTriedThreeTimesAndRemoved()
        usServer.Offer("2011.3|cyyj_2011.3.zip| Not a zip.", "cyyj_2011.3.zip")
        Dim colMessages = Check("2011.1", "Yes", 2)
        Assert.StartsWith("CYYJ Version 2011.3 is available.  Not a zip.", colMessages(0))
        Assert.StartsWith("CYYJ is having difficulty downloading the update.  It has made 3 unsuccessful attempts.", colMessages(1))
        ' Application.StartupPath is the test process's own folder here; the failed download must
        ' not remain there.
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "cyyj_2011.3.zip")))
    End Sub

    <Fact>
    Public Sub UtilitiesReadLinesDeleteFilesAndKnowAZip()
        Dim aryLines As String() = {"unchanged"}
        ' A missing file gives False and leaves the array as it was.
        Assert.False(Utilities.ReadTextFile("missing.txt", aryLines))
        Assert.Equal({"unchanged"}, aryLines)
        File.WriteAllText("lines.txt", "2011.1" & vbCrLf & "second")
        Assert.True(Utilities.ReadTextFile("lines.txt", aryLines))
        Assert.Equal({"2011.1", "second"}, aryLines)

        Assert.True(Utilities.IsZip(Path.Combine(RepoRoot, "stubs", "updates", "cyyj_2011.2.zip"), True, False))
        Assert.False(Utilities.IsZip("lines.txt", True, False))
        Assert.False(Utilities.IsZip("missing.zip", True, False))

        ' Neither Nothing nor a missing file may throw.
        Utilities.DeleteFile(Nothing)
        Utilities.DeleteFile("missing.txt")
        Utilities.DeleteFile("lines.txt")
        Assert.False(File.Exists("lines.txt"))
    End Sub

End Class
