Partial Public Class MessageBox_NonModal
    '***************************************************************************************
    '   ModulePurpose:  Provide a non-modal alternative to MsgBox
    '   Usage:  MessageBox_NonModal.MsgBox_NonModal(sMessage, nDelay, nClose, bAbortBtn)
    '***************************************************************************************
    Private Shared tmrMB As Timer     ' wait on openning msgbox pending
    ''' <summary>
    ''' At most one notice form exists at a time, because OpenBox closes any current one before
    ''' creating the next.
    ''' </summary>
    Private Shared frmMessageBox As MessageBox_NonModal = Nothing
    ''' <summary>
    ''' A single shared auto-close timer is created once. OpenBox removes and then re-adds its
    ''' handler, so repeated opens never stack handlers.
    ''' </summary>
    Private Shared tmrMessageBox As Timer = New Timer
    ''' <summary>
    ''' This field and the next two hold the pending settings. MsgBox_NonModal stores them, and
    ''' OpenMsgBox_NonModal and MessageBox_Load read them later.
    ''' </summary>
    Private Shared sMBMessage As String = ""
    Private Shared nMBCloseAfter As Integer = -1
    Private Shared bAbortButton As Boolean = False

    ''' <summary>
    ''' A close time of zero or less becomes 2500 ms, so every notice closes itself. A delay of 0
    ''' becomes 10 ms. A second call before the delay elapses disposes the pending timer, so only
    ''' the latest message opens.
    ''' </summary>
    Public Shared Sub MsgBox_NonModal(ByVal sMsg As String, ByVal nDelay As Integer, _
                                      ByVal nClose As Integer, ByVal bAbortBtn As Boolean)
        sMBMessage = sMsg
        If nClose > 0 Then
            nMBCloseAfter = nClose
        Else
            nMBCloseAfter = 2500
        End If
        bAbortButton = bAbortBtn

        'Wait before opening Message Box
        If nDelay = 0 Then nDelay = 10

        If tmrMB IsNot Nothing Then tmrMB.Dispose()
        tmrMB = New Timer
        AddHandler tmrMB.Tick, AddressOf OpenMsgBox_NonModal
        tmrMB.Interval = nDelay
        tmrMB.Start()
    End Sub
    ''' <summary>
    ''' The delay timer fires only once. It is stopped and disposed before the box opens.
    ''' </summary>
    Private Shared Sub OpenMsgBox_NonModal(ByVal sender As Object, ByVal e As System.EventArgs)
        tmrMB.Stop()
        tmrMB.Dispose()
        OpenBox(sMBMessage, nMBCloseAfter, bAbortButton)
    End Sub

    ''' <summary>
    ''' Cancels any pending open and also closes a box that is already showing.
    ''' </summary>
    Public Shared Sub CloseMsgBox()
        If tmrMB IsNot Nothing Then
            tmrMB.Stop()
            tmrMB.Dispose()
        End If
        CloseBox()
    End Sub

    Private Shared Sub OpenBox(ByVal sMsg As String, ByVal nCloseAfter As Integer, ByVal bAbortBtn As Boolean)
        ' Display a message without stopping the current function

        If frmMessageBox IsNot Nothing Then Call CloseBox()

        frmMessageBox = New MessageBox_NonModal
        '****** Set delay in closing message box ********
        If nCloseAfter > 0 Then
            ' The handler is removed first so that it is attached exactly once, however many boxes
            ' have been opened.
            RemoveHandler tmrMessageBox.Tick, AddressOf CloseMessageBox
            AddHandler tmrMessageBox.Tick, AddressOf CloseMessageBox
            tmrMessageBox.Interval = nCloseAfter
            tmrMessageBox.Start()
        End If
        frmMessageBox.Show()
    End Sub

    Private Shared Sub CloseMessageBox(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Closes a message that was opened using OpenBox
        tmrMessageBox.Stop()
        If frmMessageBox IsNot Nothing Then Call CloseBox()
    End Sub

    Private Shared Sub CloseBox()
        If frmMessageBox IsNot Nothing Then
            frmMessageBox.Close()
            frmMessageBox.Dispose()
            frmMessageBox = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs during Show in OpenBox, after frmMessageBox has been set to the new instance. The
    ''' shared fields must already hold the message and button choice.
    ''' </summary>
    Private Sub MessageBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sz As Size
        Dim pt As Point
        Dim nLoc As Integer

        frmMessageBox.Text = "AI Flight Planner"
        frmMessageBox.lblMsg.Text = sMBMessage
        frmMessageBox.btnAbort.Visible = bAbortButton

        'Center Label
        sz = Me.ClientSize
        ' Limiting the label to 50 pixels less than the client area makes long text wrap inside
        ' the form.
        sz.Width -= 50
        sz.Height -= 50
        Me.lblMsg.MaximumSize = sz

        ' For example, a 400×200 client area, a 300×40 label and no abort button place the label
        ' at (50, 80). When the button is shown, the label is centered in the space above it
        ' instead.
        pt.X = (Me.ClientSize.Width - Me.lblMsg.Size.Width) \ 2

        If btnAbort.Visible Then
            nLoc = btnAbort.Location.Y
        Else
            nLoc = Me.ClientSize.Height
        End If

        pt.Y = (nLoc - Me.lblMsg.Size.Height) \ 2
        Me.lblMsg.Location = pt
    End Sub

    ''' <summary>
    ''' Stopping the auto-close timer keeps its pending tick from firing after the user has closed
    ''' the box.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        tmrMessageBox.Stop()
        Me.Close()
    End Sub

End Class
