<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBar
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
        Me.lblInform = New System.Windows.Forms.Label
        Me.pbPB = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lblInform
        '
        Me.lblInform.AutoSize = True
        Me.lblInform.Location = New System.Drawing.Point(286, 87)
        Me.lblInform.Name = "lblInform"
        Me.lblInform.Size = New System.Drawing.Size(46, 13)
        Me.lblInform.TabIndex = 3
        Me.lblInform.Text = "lblInform"
        '
        'pbPB
        '
        Me.pbPB.Location = New System.Drawing.Point(63, 27)
        Me.pbPB.Name = "pbPB"
        Me.pbPB.Size = New System.Drawing.Size(489, 28)
        Me.pbPB.TabIndex = 2
        '
        'ProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 127)
        Me.Controls.Add(Me.lblInform)
        Me.Controls.Add(Me.pbPB)
        Me.Name = "ProgressBar2"
        Me.Text = "ProgressBar2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInform As System.Windows.Forms.Label
    Friend WithEvents pbPB As System.Windows.Forms.ProgressBar

End Class
