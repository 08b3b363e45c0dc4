''' <summary>
''' Checks that Connect opens the unit and that a command sent through FrmMain reaches it, and that
''' the Help menus of both Ramp and Cycle show the help window.
''' </summary>
Public Class FrmMainTests
    Inherits FormTest

    <Fact>
    Public Sub ConnectOpensTheUnitAndCommandsReachIt()
        Assert.False(Forms.FrmMain.device_open)
        Connect()
        Assert.True(Forms.FrmMain.device_open)
        Assert.Equal("PWMC400 connected", Forms.FrmMain.Status.Text)
        ' Writes six bytes, then reads one reply byte.
        Forms.FrmMain.SendUSBCommand(Text.Encoding.ASCII.GetBytes("D1234*"), 6, 1)
        Assert.Equal({"D1234*"}, Frames())
    End Sub

    <Fact>
    Public Sub HelpMenuOfRampAndCycleOpensTheHelpWindow()
        Forms.Ramp.Show()
        Forms.Ramp.HelpToolStripMenuItem.PerformClick()
        Assert.True(Forms.FrmHelp.Visible)
        Forms.FrmHelp.Close()
        Forms.Cycle.Show()
        Forms.Cycle.HelpToolStripMenuItem.PerformClick()
        Assert.True(Forms.FrmHelp.Visible)
    End Sub
End Class
