<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckForUpdate_CYYJ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTell = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblTell
        '
        Me.lblTell.AutoSize = True
        Me.lblTell.Location = New System.Drawing.Point(26, 25)
        Me.lblTell.Name = "lblTell"
        Me.lblTell.Size = New System.Drawing.Size(140, 13)
        Me.lblTell.TabIndex = 3
        Me.lblTell.Text = "Attempting to contact server"
        '
        'CheckForUpdate_CYYJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 65)
        Me.Controls.Add(Me.lblTell)
        Me.Name = "CheckForUpdate_CYYJ"
        Me.Text = "Checking for Update "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTell As System.Windows.Forms.Label

End Class
