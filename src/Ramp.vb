''' <summary>
''' Drives a connected PWM unit through repeated duty-cycle ramps, stepping the duty up from a
''' minimum to a maximum and back down, one step per timer tick. StartButton_Click converts the
''' percentage inputs to a 0–5000 duty scale, checks them and arms Timer1 with state 0. Timer1_Tick
''' then runs a state machine held in the state field (0 start, 1 ramping up, 2 ramping down, 3
''' idle), with LCount, DutyTemp and the step sizes carried between ticks. Each duty is sent through
''' FrmMain.SendUSBCommand as a six-byte command whose middle four bytes are the duty as zero-padded
''' ASCII digits. Pressing Stop, finishing the loops and closing a running form each send a duty of
''' zero.
''' </summary>
Public Class Ramp
    ''' <summary>
    ''' State machine position: 0 starts a run on the next tick, 1 steps up, 2 steps down and 3 is
    ''' idle; the tick forces any other value to 3.
    ''' </summary>
    Dim state As Integer
    ''' <summary>
    ''' DutyMin and DutyMax use the 0–5000 scale, which is the percentage times 50, and
    ''' StartButton_Click clamps both to that range.
    ''' </summary>
    Dim DutyMin As Integer
    Dim DutyMax As Integer
    ''' <summary>
    ''' The duty most recently sent, on the same 0–5000 scale.
    ''' </summary>
    Dim DutyTemp As Integer
    ''' <summary>
    ''' Number of completed up-and-down cycles, compared against LoopCount.
    ''' </summary>
    Dim LCount As Integer
    ''' <summary>
    ''' Seconds between ticks once a run has started.
    ''' </summary>
    Dim RampTime As Decimal
    Dim StepUp As Integer
    Dim StepDown As Integer
    Dim err As Integer
    ''' <summary>
    ''' Decimal text of DutyTemp, from which the digit bytes are taken.
    ''' </summary>
    Dim temp As String
    ''' <summary>
    ''' Nbytes and RBytes go to SendUSBCommand with every command and are always set to 6 and 1
    ''' before a send.
    ''' </summary>
    Dim Nbytes As UInt32
    Dim RBytes As UInt32

    Public Sub New()
        ' Timer1 is not started here, and StartButton_Click sets state to 0 again before enabling
        ' it.
        state = 0   ' reset state machine
        InitializeComponent()
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Close raises FormClosing, which stops a running ramp and zeroes the output.
        Me.Close()
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        err = 0

        ' validate data
        DutyMax = Convert.ToInt32(DutyMaxNum.Value * 5000 / 100)
        ' Convert.ToInt32 rounds the scaled value, so 40% gives 2000; the result is then held
        ' within 0–5000.
        If (DutyMax < 0) Then
            DutyMax = 0
        End If
        If (DutyMax > 5000) Then
            DutyMax = 5000
        End If
        DutyMin = Convert.ToInt32(DutyMinNum.Value * 5000 / 100)
        If (DutyMin < 0) Then
            DutyMin = 0
        End If
        If (DutyMin > 5000) Then
            DutyMin = 5000
        End If
        ' Shows the starting percentage before the first tick sends it.
        CurrentDuty.Text = DutyMinNum.Value
        RampTime = RampTimeNum.Value
        ' Step sizes use the same scale without clamping, so a 2% step is 100 units.
        StepUp = Convert.ToInt32(StepUpNum.Value * 5000 / 100)
        StepDown = Convert.ToInt32(StepDownNum.Value * 5000 / 100)

        ' DutyMax equal to DutyMin is accepted; only a maximum below the minimum is rejected.
        If DutyMax < DutyMin Then
            err = 1
        End If
        ' start or reset the state machine
        If (err = 0) Then
            'Testforconnection
            If (FrmMain.device_open = True) Then
                ' The first tick comes after the timer's current interval; that tick sends DutyMin
                ' and switches the interval to RampTime.
                Timer1.Enabled = True
                Timer1.Start()
                state = 0
                ' if restarting, do not reset the loop iteration count
                If (LoopCount.Text <> LoopsRem.Text) Then
                    ' LoopsRem is refreshed from LoopCount only when the two texts differ, and the
                    ' first tick resets LCount to 0 in either case.
                    LoopsRem.Text = LoopCount.Text
                End If
            Else
                Messages.Text = "PWMC40x unit not connected"
                ' With state 3 and the timer not started, nothing is sent.
                state = 3
            End If
        Else
            ' No state or timer change is made, so an earlier run keeps going if one was active.
            Messages.Text = "Input data error.  Please check values"
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Command(6) As Byte
        ' The timer is stopped on entry so that no further tick fires during the send, and it is
        ' re-enabled at the end only while state is 0, 1 or 2.
        Timer1.Stop()
        'PWMC400-Set response parameters
        RBytes = 1
        Nbytes = 6

        'Building the duty cycle command
        Command(0) = &H44                           'CMD Byte 1
        ' Only bytes 1 to 4 change between commands; bytes 0 and 5 stay fixed.
        Command(5) = &H2A                           'CMD Byte 6
        Select Case state
            Case 0
                ' reset loop count and init duty
                state = 1
                LCount = 0
                DutyTemp = DutyMin
                ' From here on each tick waits RampTime seconds, so 0.5 gives a 500 ms interval.
                Timer1.Interval = (RampTime * 1000)
                ' send start command and test to see if successful
                temp = CStr(DutyTemp)
                ' Pads the duty to four digits with &H30, the ASCII zero, so 250 becomes "0250";
                ' every branch below encodes the same way, and four digits fit because the duty
                ' never exceeds 5000.
                If DutyTemp < 10 Then
                    Command(1) = &H30
                    Command(2) = &H30
                    Command(3) = &H30
                    Command(4) = AscW(Mid(temp, 1, 1))
                ElseIf DutyTemp < 100 Then
                    Command(1) = &H30
                    Command(2) = &H30
                    Command(3) = AscW(Mid(temp, 1, 1))
                    Command(4) = AscW(Mid(temp, 2, 1))
                Else
                    If DutyTemp < 1000 Then
                        Command(1) = &H30
                        Command(2) = AscW(Mid(temp, 1, 1))
                        Command(3) = AscW(Mid(temp, 2, 1))
                        Command(4) = AscW(Mid(temp, 3, 1))
                    Else
                        Command(1) = AscW(Mid(temp, 1, 1))
                        Command(2) = AscW(Mid(temp, 2, 1))
                        Command(3) = AscW(Mid(temp, 3, 1))
                        Command(4) = AscW(Mid(temp, 4, 1))
                    End If
                End If
                FrmMain.SendUSBCommand(Command, Nbytes, RBytes)

                Messages.Text = "Performing Ramp Up Function ..." & vbCrLf
            Case 1
                ' check loop count -
                LoopsRem.Text = LoopCount.Value - LCount
                ' LoopsRem is updated before the check, so with LoopCount 3 and LCount 1 it shows
                ' 2; when LCount reaches the count, the run ends instead of stepping.
                If (LCount < Convert.ToInt32(LoopCount.Text)) Then
                    ' check if duty is at max
                    DutyTemp = DutyTemp + StepUp
                    ' For example, with DutyMin 1000, StepUp 300 and DutyMax 2000, the ticks send
                    ' 1300, 1600 and 1900, and then 2200 falls to the else branch.
                    If DutyTemp < DutyMax Then
                        ' continue increasing duty
                        temp = CStr(DutyTemp)
                        ' Converts back to a percentage for display, so 1900 shows 38.
                        CurrentDuty.Text = ((DutyTemp * 100) / 5000)
                        If DutyTemp < 10 Then
                            Command(1) = &H30
                            Command(2) = &H30
                            Command(3) = &H30
                            Command(4) = AscW(Mid(temp, 1, 1))
                        ElseIf DutyTemp < 100 Then
                            Command(1) = &H30
                            Command(2) = &H30
                            Command(3) = AscW(Mid(temp, 1, 1))
                            Command(4) = AscW(Mid(temp, 2, 1))
                        Else
                            If DutyTemp < 1000 Then
                                Command(1) = &H30
                                Command(2) = AscW(Mid(temp, 1, 1))
                                Command(3) = AscW(Mid(temp, 2, 1))
                                Command(4) = AscW(Mid(temp, 3, 1))
                            Else
                                Command(1) = AscW(Mid(temp, 1, 1))
                                Command(2) = AscW(Mid(temp, 2, 1))
                                Command(3) = AscW(Mid(temp, 3, 1))
                                Command(4) = AscW(Mid(temp, 4, 1))
                            End If
                        End If
                        FrmMain.SendUSBCommand(Command, Nbytes, RBytes)

                    Else
                        ' set duty to Max and start decreasing
                        state = 2
                        ' The overshoot is replaced by DutyMax itself, and the next tick in state
                        ' 2 steps down from there.
                        DutyTemp = DutyMax
                        CurrentDuty.Text = ((DutyTemp * 100) / 5000)
                        temp = CStr(DutyTemp)
                        If DutyTemp < 10 Then
                            Command(1) = &H30
                            Command(2) = &H30
                            Command(3) = &H30
                            Command(4) = AscW(Mid(temp, 1, 1))
                        ElseIf DutyTemp < 100 Then
                            Command(1) = &H30
                            Command(2) = &H30
                            Command(3) = AscW(Mid(temp, 1, 1))
                            Command(4) = AscW(Mid(temp, 2, 1))
                        Else
                            If DutyTemp < 1000 Then
                                Command(1) = &H30
                                Command(2) = AscW(Mid(temp, 1, 1))
                                Command(3) = AscW(Mid(temp, 2, 1))
                                Command(4) = AscW(Mid(temp, 3, 1))
                            Else
                                Command(1) = AscW(Mid(temp, 1, 1))
                                Command(2) = AscW(Mid(temp, 2, 1))
                                Command(3) = AscW(Mid(temp, 3, 1))
                                Command(4) = AscW(Mid(temp, 4, 1))
                            End If
                        End If
                        FrmMain.SendUSBCommand(Command, Nbytes, RBytes)
                    End If
                    Messages.Text = "Performing Ramp Up Function ..." & vbCrLf
                Else
                    ' loop count finished
                    state = 3
                    ' Sends duty 0000 once, then reports completion and stops the timer; state 3
                    ' also keeps the end of the tick from rearming it.
                    RBytes = 1
                    Nbytes = 6
                    Command(0) = &H44
                    Command(1) = &H30
                    Command(2) = &H30
                    Command(3) = &H30
                    Command(4) = &H30
                    Command(5) = &H2A
                    If (FrmMain.device_open) = True Then
                        FrmMain.SendUSBCommand(Command, Nbytes, RBytes)
                    End If

                    Messages.Text = "Ramp Function Complete ..." & vbCrLf
                    LoopsRem.Text = "0"
                    CurrentDuty.Text = "0"
                    Timer1.Stop()
                    Timer1.Enabled = False
                End If
            Case 2
                ' Mirrors the up phase: values above DutyMin are sent, and reaching or passing
                ' DutyMin ends the cycle.
                DutyTemp = DutyTemp - StepDown
                If DutyTemp > DutyMin Then
                    CurrentDuty.Text = ((DutyTemp * 100) / 5000)
                    temp = CStr(DutyTemp)
                    If DutyTemp < 10 Then
                        Command(1) = &H30
                        Command(2) = &H30
                        Command(3) = &H30
                        Command(4) = AscW(Mid(temp, 1, 1))
                    ElseIf DutyTemp < 100 Then
                        Command(1) = &H30
                        Command(2) = &H30
                        Command(3) = AscW(Mid(temp, 1, 1))
                        Command(4) = AscW(Mid(temp, 2, 1))
                    Else
                        If DutyTemp < 1000 Then
                            Command(1) = &H30
                            Command(2) = AscW(Mid(temp, 1, 1))
                            Command(3) = AscW(Mid(temp, 2, 1))
                            Command(4) = AscW(Mid(temp, 3, 1))
                        Else
                            Command(1) = AscW(Mid(temp, 1, 1))
                            Command(2) = AscW(Mid(temp, 2, 1))
                            Command(3) = AscW(Mid(temp, 3, 1))
                            Command(4) = AscW(Mid(temp, 4, 1))
                        End If
                    End If
                    FrmMain.SendUSBCommand(Command, Nbytes, RBytes)
                Else
                    ' reached Minimum, count the finished loop and go up again
                    LCount = LCount + 1
                    ' A cycle is counted only at the bottom, and the next tick in state 1 checks
                    ' LCount against LoopCount before stepping up again.
                    state = 1
                    ' need to reset duty
                    DutyTemp = DutyMin
                    CurrentDuty.Text = ((DutyTemp * 100) / 5000)
                    temp = CStr(DutyTemp)
                    If DutyTemp < 10 Then
                        Command(1) = &H30
                        Command(2) = &H30
                        Command(3) = &H30
                        Command(4) = AscW(Mid(temp, 1, 1))
                    ElseIf DutyTemp < 100 Then
                        Command(1) = &H30
                        Command(2) = &H30
                        Command(3) = AscW(Mid(temp, 1, 1))
                        Command(4) = AscW(Mid(temp, 2, 1))
                    Else
                        If DutyTemp < 1000 Then
                            Command(1) = &H30
                            Command(2) = AscW(Mid(temp, 1, 1))
                            Command(3) = AscW(Mid(temp, 2, 1))
                            Command(4) = AscW(Mid(temp, 3, 1))
                        Else
                            Command(1) = AscW(Mid(temp, 1, 1))
                            Command(2) = AscW(Mid(temp, 2, 1))
                            Command(3) = AscW(Mid(temp, 3, 1))
                            Command(4) = AscW(Mid(temp, 4, 1))
                        End If
                    End If
                    FrmMain.SendUSBCommand(Command, Nbytes, RBytes)
                End If
                Messages.Text = "Performing Ramp Down Function ..." & vbCrLf
            ' Idle: nothing is sent and the timer stays stopped.
            Case 3
            Case Else
                state = 3
        End Select
        ' Only active states rearm the timer, so a run ends once state becomes 3.
        If (state = 0 Or state = 1 Or state = 2) Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        ' State is left unchanged; a later Start sets it to 0 and begins again from DutyMin.
        Timer1.Stop()
        Timer1.Enabled = False
        Dim Command(6) As Byte
        'PWMC400-Set response parameters
        RBytes = 1
        Nbytes = 6

        Command(0) = &H44
        Command(1) = &H30
        Command(2) = &H30
        Command(3) = &H30
        Command(4) = &H30
        Command(5) = &H2A
        ' The zero-duty command is sent only when FrmMain reports the device as open; the messages
        ' are updated either way.
        If (FrmMain.device_open = True) Then
            FrmMain.SendUSBCommand(Command, Nbytes, RBytes)
        End If

        Messages.Text = "Ramp Function Stopped"
        CurrentDuty.Text = "0"
    End Sub

    Private Sub Ramp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim command(6) As Byte
        ' check if Function is running -- if so, stop the function by turning off the Timer
        If Timer1.Enabled Then
            RBytes = 1
            Nbytes = 6
            command(0) = &H44
            command(1) = &H30
            command(2) = &H30
            command(3) = &H30
            command(4) = &H30
            command(5) = &H2A
            If (FrmMain.device_open = True) Then
                FrmMain.SendUSBCommand(command, Nbytes, RBytes)
            End If
            Timer1.Stop()
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Opens the default instance of FrmHelp.
        FrmHelp.Show()
    End Sub
End Class
