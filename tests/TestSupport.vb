Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers each message box that opens while a test acts, as a user would, pressing the named
''' button where the box has it and its only button otherwise, and keeps the messages it read. The
''' answers are given in turn; the last one answers the rest.
''' </summary>
Friend Class MsgBoxAnswerer
    Implements IDisposable

    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly sAnswers As String()
    Private ReadOnly tmrAnswer As New Timer With {.Interval = 100}
    Private ReadOnly colAnswered As New HashSet(Of Form)

    Friend Sub New(ByVal ParamArray sAnswers As String())
        Me.sAnswers = If(sAnswers.Length = 0, {"OK"}, sAnswers)
        AddHandler tmrAnswer.Tick, AddressOf Answer
        tmrAnswer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each frmBox As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If frmBox.GetType().Name = "MessageBoxForm" AndAlso colAnswered.Add(frmBox) Then
                Messages.Add(CStr(frmBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)))
                Dim colButtons = frmBox.Controls.OfType(Of Button)()
                Dim sAnswer As String = sAnswers(Math.Min(Messages.Count, sAnswers.Length) - 1)
                Dim btnAnswer = colButtons.FirstOrDefault(Function(btn) btn.Text.Replace("&", "") = sAnswer)
                If btnAnswer Is Nothing Then btnAnswer = colButtons.Single()
                btnAnswer.PerformClick()
            End If
        Next
    End Sub

    Friend Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        tmrAnswer.Dispose()
    End Sub

End Class

Friend Module TestSupport

    Friend ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(TestSupport).Assembly.CodeBase).LocalPath), "..", "..", "..", ".."))

    ''' <summary>Lets the forms run until bDone answers True; False after nSeconds.</summary>
    Friend Function WaitFor(ByVal bDone As Func(Of Boolean), Optional ByVal nSeconds As Integer = 30) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(nSeconds)
        While Not bDone()
            If Now > dtEnd Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>A new empty folder under the system's temporary folder.</summary>
    Friend Function NewFolder() As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "cyyj-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    ''' <summary>Writes each file, relative to sFolder and named with "\", holding its own name.</summary>
    Friend Sub MakeFiles(ByVal sFolder As String, ByVal ParamArray sFiles As String())
        For Each sFile As String In sFiles
            Dim sPath As String = Path.Combine(sFolder, sFile.Replace("\", "/"))
            Directory.CreateDirectory(Path.GetDirectoryName(sPath))
            File.WriteAllText(sPath, Path.GetFileName(sPath))
        Next
    End Sub

End Module
