''' <summary>
''' Runs the Ramp window against the unit: a full sweep, refusal of bad starts, and stopping partway
''' by button or by closing the window. ShowRamp fixes the ramp time and both steps so that the
''' frame sequence is known.
''' </summary>
Public Class RampTests
    Inherits FormTest

    Private Function ShowRamp() As Global.P400Control.Ramp
        Dim ramp As Global.P400Control.Ramp = Forms.Ramp
        ramp.Show()
        ramp.RampTimeNum.Value = 0.5D
        ramp.StepUpNum.Value = 50
        ramp.StepDownNum.Value = 50
        Return ramp
    End Function

    <Fact>
    Public Sub StartSweepsUpAndDownThenSetsZero()
        Connect()
        Dim ramp = ShowRamp()
        ramp.StartButton.PerformClick()
        PumpUntil(Function() ramp.Messages.Text.StartsWith("Ramp Function Complete"), 10)
        ' Steps of 50 on the 5000 full scale move 2500 per frame, up to 5000 and back down, and a
        ' final D0000* follows.
        Assert.Equal({"D0000*", "D2500*", "D5000*", "D2500*", "D0000*", "D0000*"}, Frames())
        Assert.Equal("0", ramp.LoopsRem.Text)
    End Sub

    <Fact>
    Public Sub StartRefusesAMissingUnitAndMaxBelowMin()
        Dim ramp = ShowRamp()
        ramp.StartButton.PerformClick()
        Assert.Equal("PWMC40x unit not connected", ramp.Messages.Text)
        Connect()
        ramp.DutyMinNum.Value = 60
        ramp.DutyMaxNum.Value = 40
        ramp.StartButton.PerformClick()
        PumpUntil(Function() False, 1)
        Assert.Equal("Input data error.  Please check values", ramp.Messages.Text)
        Assert.Empty(Frames())
    End Sub

    <Fact>
    Public Sub StopOrCloseDuringARampSetsZeroAndEndsIt()
        Connect()
        Dim ramp = ShowRamp()
        ramp.StartButton.PerformClick()
        ' Waiting for two frames makes sure the ramp is under way before it is stopped; Stop and
        ' Close must each send a single D0000*.
        PumpUntil(Function() Frames().Length >= 2, 5)
        ClearFrames()
        ramp.StopButton.PerformClick()
        PumpUntil(Function() False, 1)
        Assert.Equal({"D0000*"}, Frames())
        Assert.Equal("Ramp Function Stopped", ramp.Messages.Text)

        ramp.StartButton.PerformClick()
        PumpUntil(Function() Frames().Length >= 2, 5)
        ClearFrames()
        ramp.Close()
        PumpUntil(Function() False, 1)
        Assert.Equal({"D0000*"}, Frames())
    End Sub
End Class
