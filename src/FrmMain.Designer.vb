<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.RampButton = New System.Windows.Forms.Button()
        Me.CycleButton = New System.Windows.Forms.Button()
        Me.Status = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(24, 24)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(75, 23)
        Me.ConnectButton.TabIndex = 0
        Me.ConnectButton.Text = "Connect"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'RampButton
        '
        Me.RampButton.Location = New System.Drawing.Point(24, 100)
        Me.RampButton.Name = "RampButton"
        Me.RampButton.Size = New System.Drawing.Size(75, 23)
        Me.RampButton.TabIndex = 2
        Me.RampButton.Text = "Ramp"
        Me.RampButton.UseVisualStyleBackColor = True
        '
        'CycleButton
        '
        Me.CycleButton.Location = New System.Drawing.Point(120, 100)
        Me.CycleButton.Name = "CycleButton"
        Me.CycleButton.Size = New System.Drawing.Size(75, 23)
        Me.CycleButton.TabIndex = 3
        Me.CycleButton.Text = "Cycle"
        Me.CycleButton.UseVisualStyleBackColor = True
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(24, 60)
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Size = New System.Drawing.Size(171, 20)
        Me.Status.TabIndex = 1
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(222, 147)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.CycleButton)
        Me.Controls.Add(Me.RampButton)
        Me.Controls.Add(Me.ConnectButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmMain"
        Me.Text = "PWMC400 Control"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents RampButton As System.Windows.Forms.Button
    Friend WithEvents CycleButton As System.Windows.Forms.Button
    Friend WithEvents Status As System.Windows.Forms.TextBox
End Class
