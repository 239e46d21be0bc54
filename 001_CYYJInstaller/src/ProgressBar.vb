Partial Public Class ProgressBar


    Private nPBMax As Long = 0
    Private nPBValue As Long = 0
    Private sPBInform As String = ""
    ''' <summary>
    ''' The visible window is this separate instance; the caller only keeps the values.
    ''' </summary>
    Private frmProgressBar As ProgressBar = Nothing
    Public Sub NewProgressBar(ByVal nMax As Long, ByVal sInform As String)

        ' initialize progress bar
        nPBMax = nMax
        nPBValue = 0
        sPBInform = sInform


        ' create & show the progress bar
        If frmProgressBar Is Nothing Then
            ' Reused, so a second NewProgressBar restarts the open window instead of adding one.
            frmProgressBar = New ProgressBar
        End If
        frmProgressBar.Text = "AI Flight Planner"
        frmProgressBar.Top = CYYJ_Installer.Top + CYYJ_Installer.Size.Height \ 5
        frmProgressBar.Left = CYYJ_Installer.Left + CYYJ_Installer.Size.Width \ 5


        ' center the inform label
        CenterInform(sInform)

        ' update progress bar
        If nPBMax > Integer.MaxValue Then
            ' Maximum is an Integer; larger counts are capped so the Long converts without
            ' overflow.
            nPBMax = Integer.MaxValue
        End If

        ' update progress bar
        frmProgressBar.pbPB.Maximum = nPBMax
        frmProgressBar.pbPB.Minimum = 0
        frmProgressBar.pbPB.Value = 0

        ' show progress bar form
        frmProgressBar.Show()
        Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' -1 for nMax or nValue, or an empty sInform, leaves that part unchanged; a value above a lowered
    ''' maximum drops to it.
    ''' </summary>
    Public Sub UpdateProgressBar(ByVal nMax As Long, ByVal nValue As Long, ByVal sInform As String)

        ' update progress bar
        If nMax <> -1 Then
            nPBMax = nMax
            If nPBMax > Integer.MaxValue Then
                nPBMax = Integer.MaxValue
            End If
        End If
        If nValue <> -1 Then
            nPBValue = nValue
        End If
        ' Value must lie within Minimum..Maximum or the assignment throws.
        If nPBValue > nPBMax Then
            nPBValue = nPBMax
        End If
        If sInform <> "" Then
            sPBInform = sInform
        End If

        If Not (frmProgressBar Is Nothing) Then
            frmProgressBar.pbPB.Maximum = nPBMax
            frmProgressBar.pbPB.Value = nPBValue

            ' center the inform label
            If sInform <> "" Then
                CenterInform(sInform)
            End If

            ' redraw progress bar
            Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Steps of zero or less are ignored; 95 + 10 with a maximum of 100 stops at 100.
    ''' </summary>
    Public Sub IncProgressBar(ByVal nInc As Integer)
        If nInc > 0 Then
            If nPBValue + nInc <= nPBMax Then
                nPBValue = nPBValue + nInc
            Else
                nPBValue = nPBMax
            End If
            If Not (frmProgressBar Is Nothing) Then
                frmProgressBar.pbPB.Value = nPBValue

                ' redraw progress bar
                Windows.Forms.Application.DoEvents()

            End If
        End If
    End Sub

    Public Sub CloseProgressBar()

        If Not (frmProgressBar Is Nothing) Then
            frmProgressBar.Close()
            frmProgressBar.Dispose()
            frmProgressBar = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Text is set first so the AutoSize width matches it; a form 640 wide and a label 100 wide
    ''' give X = 270.
    ''' </summary>
    Private Sub CenterInform(ByVal sInform As String)
        Dim nWidth As Integer
        Dim p As Point

        ' center the inform label
        frmProgressBar.lblInform.Text = sInform
        p = frmProgressBar.lblInform.Location
        nWidth = frmProgressBar.lblInform.Size.Width
        p.X = (frmProgressBar.Size.Width - nWidth) \ 2
        frmProgressBar.lblInform.Location = p

    End Sub

End Class
