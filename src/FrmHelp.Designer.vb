<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHelp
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
        Me.HelpText = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'HelpText
        '
        Me.HelpText.Location = New System.Drawing.Point(12, 12)
        Me.HelpText.Multiline = True
        Me.HelpText.Name = "HelpText"
        Me.HelpText.ReadOnly = True
        Me.HelpText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HelpText.Size = New System.Drawing.Size(460, 300)
        Me.HelpText.TabIndex = 0
        Me.HelpText.Text = "Press Connect on the main window first. Until then Start in the Ramp and Cycle windows says the unit is not connected." & vbCrLf & vbCrLf & _
            "Ramp: Time is the seconds per step (0.5 to 30000). Duty Min and Duty Max are in percent, and Duty Max may not be below Duty Min. Duty Step Up and Duty Step Down are the percent added or taken away at each step. Loop Count is 1 to 500. Start runs the ramp; Stop sets the output to 0." & vbCrLf & vbCrLf & _
            "Cycle: Load File reads a text file. Its first line is the loop count (capped at 500), then comes one ""duty,time"" line per step: duty 0 to 100 percent (else 0), time 0.5 to 30000 seconds (else 1). Lines end in CR LF or LF. Start plays the steps for that many loops; Stop sets the output to 0."
        '
        'FrmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 324)
        Me.Controls.Add(Me.HelpText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmHelp"
        Me.Text = "Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpText As System.Windows.Forms.TextBox
End Class
