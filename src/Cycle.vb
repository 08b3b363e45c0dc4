''' <summary>
''' Plays a PWM cycling program loaded from a text file: a loop count on the first line, then pairs
''' of duty percent and step seconds, shown in the Duty and StepSize lists. Start arms Timer1 with
''' state 0. Each tick then sends one step's duty over USB through FrmMain.SendUSBCommand and sets
''' the next interval to that step's time, so each duty holds for its step. The list repeats until
''' the loop count is reached, then zero duty is sent and state 2 stops the timer. Stop and closing
''' the form send the same six-byte zero-duty frame, and only when FrmMain.device_open is True;
''' Start arms the timer only then too.
''' </summary>
Public Class Cycle
    ''' <summary>
    ''' Timer state: 0 starts a run on the next tick, 1 plays steps, 2 is finished and stops the
    ''' timer. Start sets 3 when no unit is connected, and a tick turns that into 2.
    ''' </summary>
    Dim state As Integer = 0
    ''' <summary>
    ''' stepindex is the list row the next tick sends, maxsteps is the row count taken when a run
    ''' starts, and loopcnt is the 1-based pass through the list.
    ''' </summary>
    Dim stepindex, maxsteps, loopcnt As Integer
    Dim i, j As Integer
    Dim line As String
    Dim numloops As String
    Dim dutytemp As Integer
    Dim temp As String
    ''' <summary>
    ''' Byte counts passed to SendUSBCommand: six to write, one to read back.
    ''' </summary>
    Dim Nbytes, RBytes As UInt32

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        FrmHelp.Show()
    End Sub

    ''' <summary>
    ''' Loads a cycling file. A cancelled dialog leaves fname empty, so opening it throws and the
    ''' outer Catch drops the error silently. Read or parse errors land in the inner Catch, which
    ''' shows the message in TextBox4, while Finally closes the reader.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fname As String = ""

        OpenFileDialog1.ShowDialog()
        fname = OpenFileDialog1.FileName
        Try
            Dim ins As IO.StreamReader = _
            My.Computer.FileSystem.OpenTextFileReader(fname)
            Try
                Dim linein As String = ins.ReadLine()               'Grab first line containing the number of loops
                Dim message As Array                                'This variable will hold the data once we parse it
                linein.Replace("\r\n", "")
                ' The first line must parse as a 16-bit integer or the load stops here with the
                ' error shown; a count of 500 or more is capped at 500.
                If Convert.ToInt16(linein) < 500 Then
                    lpcnt.Text = linein
                    numloops = linein
                Else
                    lpcnt.Text = "500"
                    numloops = "500"
                End If
                lprem.Text = lpcnt.Text
                linein = ins.ReadToEnd()                            'Grab all other lines
                ' CRLF, bare LF and commas all become ';', so "50,2" on one line and "30,1.5" on
                ' the next split into 50;2;30;1.5, read as duty/seconds pairs.
                linein = linein.Replace(vbCrLf, ";")
                linein = linein.Replace(vbLf, ";")
                linein = linein.Replace(",", ";")
                message = linein.Split(";")
                i = message.Length
                ' Split always returns at least one element, so both lists are cleared on every
                ' load that gets this far.
                If i <> 0 Then
                    Duty.Items.Clear()
                    StepSize.Items.Clear()
                End If
                ' Walks the flat array two at a time: index k is a duty percent and k+1 its step
                ' time in seconds. An empty duty entry, such as the one a trailing newline leaves,
                ' skips its pair.
                For k As Integer = 0 To i - 1 Step 2
                    If message(k) <> "" Then
                        Dim temp As String = message(k).ToString
                        ' A duty outside 0–100 is replaced with 0 rather than rejected.
                        If Convert.ToDecimal(temp) > 100 Or Convert.ToDecimal(temp) < 0 Then
                            message(k) = "0"
                        End If
                        temp = message(k + 1).ToString
                        ' A step time outside 0.5–30000 seconds becomes 1 second; the low bound
                        ' keeps the timer interval at 500 ms or more.
                        If Convert.ToDecimal(temp) > 30000 Or Convert.ToDecimal(temp) < 0.50 Then
                            message(k + 1) = "1"
                        End If
                        Duty.Items.Add(message(k))
                        StepSize.Items.Add(message(k + 1))
                    End If
                Next k
                TextBox4.Text = "PWM Cycling File Loaded"
            Catch ex As Exception
                TextBox4.Text = ex.Message
            Finally
                ins.Close()
            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Drives the output to zero duty before the form goes away, then stops the timer.
    ''' </summary>
    Private Sub Cycle_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' WR(6) gives seven bytes, but Nbytes limits the send to the first six: 'D', four ASCII
        ' digits, '*'.
        Dim WR(6) As Byte                                   ' array of bytes to write
        RBytes = 1      '# bytes to be read
        Nbytes = 6      '# bytes to be written
        WR(0) = AscW("D")
        WR(5) = AscW("*")
        If FrmMain.device_open = True Then                '***Make sure P400 connected first
            dutytemp = 0
            temp = CStr(dutytemp)
            ' Zero-pads dutytemp to four digits with ASCII 48 ('0'): 0 gives "0000", 365 gives
            ' "0365", 2500 gives "2500". Loaded duties are at most 100%, so dutytemp tops out at
            ' 5000 and fits the four digits.
            If dutytemp < 10 Then
                WR(1) = 48
                WR(2) = 48
                WR(3) = 48
                WR(4) = AscW(Mid(temp, 1, 1))
            ElseIf (dutytemp < 100) Then
                WR(1) = 48
                WR(2) = 48
                WR(3) = AscW(Mid(temp, 1, 1))
                WR(4) = AscW(Mid(temp, 2, 1))
            ElseIf (dutytemp < 1000) Then
                WR(1) = 48
                WR(2) = AscW(Mid(temp, 1, 1))
                WR(3) = AscW(Mid(temp, 2, 1))
                WR(4) = AscW(Mid(temp, 3, 1))
            Else
                WR(1) = AscW(Mid(temp, 1, 1))
                WR(2) = AscW(Mid(temp, 2, 1))
                WR(3) = AscW(Mid(temp, 3, 1))
                WR(4) = AscW(Mid(temp, 4, 1))
            End If
            FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
        End If
        Timer1.Stop()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Starts a run. Setting state to 0 makes the first tick reset the counters, and lprem is
    ''' refilled from lpcnt so a rerun counts down from the full loop count.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If FrmMain.device_open = True Then                '***Make sure P400 connected first
            Timer1.Enabled = True
            Timer1.Start()
            state = 0
            If lpcnt.Text <> lprem.Text Then
                lprem.Text = lpcnt.Text
            End If

        Else
            TextBox4.Text = ("PWMC400 unit not connected")
            state = 3
        End If

    End Sub

    ''' <summary>
    ''' Halts playback at once, sends zero duty and rewinds both list selections to the first row.
    ''' State is left as it is, so only Start resets it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Timer1.Stop()
        Timer1.Enabled = False
        Dim WR(6) As Byte                                   ' array of bytes to write
        RBytes = 1      '# bytes to be read
        Nbytes = 6      '# bytes to be written
        WR(0) = AscW("D")
        WR(5) = AscW("*")
        If FrmMain.device_open = True Then                '***Make sure P400 connected first
            dutytemp = 0
            temp = CStr(dutytemp)
            If dutytemp < 10 Then
                WR(1) = 48
                WR(2) = 48
                WR(3) = 48
                WR(4) = AscW(Mid(temp, 1, 1))
            ElseIf (dutytemp < 100) Then
                WR(1) = 48
                WR(2) = 48
                WR(3) = AscW(Mid(temp, 1, 1))
                WR(4) = AscW(Mid(temp, 2, 1))
            ElseIf (dutytemp < 1000) Then
                WR(1) = 48
                WR(2) = AscW(Mid(temp, 1, 1))
                WR(3) = AscW(Mid(temp, 2, 1))
                WR(4) = AscW(Mid(temp, 3, 1))
            Else
                WR(1) = AscW(Mid(temp, 1, 1))
                WR(2) = AscW(Mid(temp, 2, 1))
                WR(3) = AscW(Mid(temp, 3, 1))
                WR(4) = AscW(Mid(temp, 4, 1))
            End If
            FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
            If Duty.Items.Count > 0 Then
                Duty.SelectedIndex = 0
                StepSize.SelectedIndex = 0
            End If
            ' Puts the interval back to 500 ms, the same value the final zero-duty tick uses.
            Timer1.Interval = 500
            TextBox4.Text = "PWM Cycling Stopped"
        End If
    End Sub

    ''' <summary>
    ''' Runs one step of the state machine per tick. The timer is stopped on entry and re-enabled at
    ''' the end only for states 0 and 1, so state 2 leaves it off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim WR(6) As Byte                                   ' array of bytes to write
        Timer1.Stop()
        RBytes = 1      '# bytes to be read
        Nbytes = 6      '# bytes to be written
        WR(0) = AscW("D")
        WR(5) = AscW("*")
        ' Trace with a loop count of 2 and three rows: init; rows 0, 1, 2; stepindex 3 starts pass
        ' 2 (lprem 2 to 1) and sends row 0; rows 1, 2; stepindex 3 on the last pass sends zero,
        ' lprem drops to 0 and state becomes 2; one more tick stops the timer.
        Select Case state
            Case 0
                state = 1
                stepindex = 0
                loopcnt = 1
                ' maxsteps is taken once per run, so list edits during playback do not move where
                ' a pass ends.
                maxsteps = StepSize.Items.Count
                TextBox4.Text = "PWM Cycling ..." & vbCrLf
            Case 1
                ' Val reads the displayed loop count on every tick, so editing lpcnt mid-run
                ' changes how many passes remain; text with no leading number reads as 0.
                If loopcnt < Val(lpcnt.Text) Then
                    ' Past the last row: begin the next pass and send row 0 on this same tick
                    ' rather than spending a tick on the wrap.
                    If stepindex > (maxsteps - 1) Then                  'this is when we need to move to the next loop
                        loopcnt += 1
                        lprem.Text = Convert.ToString(Convert.ToInt32(lprem.Text) - 1)
                        stepindex = 0
                        Duty.SelectedIndex = stepindex
                        StepSize.SelectedIndex = stepindex
                        ' Step time is in seconds and the timer wants milliseconds, so 1.5 becomes
                        ' 1500; this duty stays on the output until the next tick.
                        Timer1.Interval = Convert.ToInt32(Convert.ToDecimal(StepSize.SelectedItem.ToString) * 1000)
                        ' Scales percent to the 0–5000 device value: 50 gives 2500 and 12.5 gives
                        ' 625; CInt rounds any fraction left over.
                        dutytemp = CInt((Duty.SelectedItem * 5000) / 100)    '*** Now send the corresponding PWM
                        temp = CStr(dutytemp)
                        If dutytemp < 10 Then
                            WR(1) = 48
                            WR(2) = 48
                            WR(3) = 48
                            WR(4) = AscW(Mid(temp, 1, 1))
                        ElseIf (dutytemp < 100) Then
                            WR(1) = 48
                            WR(2) = 48
                            WR(3) = AscW(Mid(temp, 1, 1))
                            WR(4) = AscW(Mid(temp, 2, 1))
                        ElseIf (dutytemp < 1000) Then
                            WR(1) = 48
                            WR(2) = AscW(Mid(temp, 1, 1))
                            WR(3) = AscW(Mid(temp, 2, 1))
                            WR(4) = AscW(Mid(temp, 3, 1))
                        Else
                            WR(1) = AscW(Mid(temp, 1, 1))
                            WR(2) = AscW(Mid(temp, 2, 1))
                            WR(3) = AscW(Mid(temp, 3, 1))
                            WR(4) = AscW(Mid(temp, 4, 1))
                        End If
                        FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
                        stepindex += 1
                    Else
                        Duty.SelectedIndex = stepindex
                        StepSize.SelectedIndex = stepindex
                        Timer1.Interval = Convert.ToInt32(Convert.ToDecimal(StepSize.SelectedItem.ToString) * 1000)
                        dutytemp = CInt((Duty.SelectedItem * 5000) / 100)    '*** Now send the corresponding PWM
                        temp = CStr(dutytemp)
                        If dutytemp < 10 Then
                            WR(1) = 48
                            WR(2) = 48
                            WR(3) = 48
                            WR(4) = AscW(Mid(temp, 1, 1))
                        ElseIf (dutytemp < 100) Then
                            WR(1) = 48
                            WR(2) = 48
                            WR(3) = AscW(Mid(temp, 1, 1))
                            WR(4) = AscW(Mid(temp, 2, 1))
                        ElseIf (dutytemp < 1000) Then
                            WR(1) = 48
                            WR(2) = AscW(Mid(temp, 1, 1))
                            WR(3) = AscW(Mid(temp, 2, 1))
                            WR(4) = AscW(Mid(temp, 3, 1))
                        Else
                            WR(1) = AscW(Mid(temp, 1, 1))
                            WR(2) = AscW(Mid(temp, 2, 1))
                            WR(3) = AscW(Mid(temp, 3, 1))
                            WR(4) = AscW(Mid(temp, 4, 1))
                        End If
                        FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
                        stepindex += 1
                    End If
                Else
                    If loopcnt = Val(lpcnt.Text) Then
                        ' Final pass finished: count the pass off, switch to done and send zero
                        ' duty, so the output is off after the last step.
                        If stepindex > (maxsteps - 1) Then      'Last loop set the duty cycle to 0 and end
                            lprem.Text = Convert.ToString(Convert.ToInt32(lprem.Text) - 1)
                            state = 2                   'Done
                            TextBox4.AppendText("Done" & vbCrLf)
                            dutytemp = 0
                            temp = CStr(dutytemp)
                            If dutytemp < 10 Then
                                WR(1) = 48
                                WR(2) = 48
                                WR(3) = 48
                                WR(4) = AscW(Mid(temp, 1, 1))
                            ElseIf (dutytemp < 100) Then
                                WR(1) = 48
                                WR(2) = 48
                                WR(3) = AscW(Mid(temp, 1, 1))
                                WR(4) = AscW(Mid(temp, 2, 1))
                            ElseIf (dutytemp < 1000) Then
                                WR(1) = 48
                                WR(2) = AscW(Mid(temp, 1, 1))
                                WR(3) = AscW(Mid(temp, 2, 1))
                                WR(4) = AscW(Mid(temp, 3, 1))
                            Else
                                WR(1) = AscW(Mid(temp, 1, 1))
                                WR(2) = AscW(Mid(temp, 2, 1))
                                WR(3) = AscW(Mid(temp, 3, 1))
                                WR(4) = AscW(Mid(temp, 4, 1))
                            End If
                            FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
                            Timer1.Interval = 500
                            loopcnt += 1
                        Else                                    'Last loop normal cycle
                            Duty.SelectedIndex = stepindex
                            StepSize.SelectedIndex = stepindex
                            Timer1.Interval = Convert.ToInt32(Convert.ToDecimal(StepSize.SelectedItem.ToString) * 1000)
                            dutytemp = CInt((Duty.SelectedItem * 5000) / 100)    '*** Now send the corresponding PWM
                            temp = CStr(dutytemp)
                            If dutytemp < 10 Then
                                WR(1) = 48
                                WR(2) = 48
                                WR(3) = 48
                                WR(4) = AscW(Mid(temp, 1, 1))
                            ElseIf (dutytemp < 100) Then
                                WR(1) = 48
                                WR(2) = 48
                                WR(3) = AscW(Mid(temp, 1, 1))
                                WR(4) = AscW(Mid(temp, 2, 1))
                            ElseIf (dutytemp < 1000) Then
                                WR(1) = 48
                                WR(2) = AscW(Mid(temp, 1, 1))
                                WR(3) = AscW(Mid(temp, 2, 1))
                                WR(4) = AscW(Mid(temp, 3, 1))
                            Else
                                WR(1) = AscW(Mid(temp, 1, 1))
                                WR(2) = AscW(Mid(temp, 2, 1))
                                WR(3) = AscW(Mid(temp, 3, 1))
                                WR(4) = AscW(Mid(temp, 4, 1))
                            End If
                            FrmMain.SendUSBCommand(WR, Nbytes, RBytes)
                            stepindex += 1
                        End If
                    Else
                        ' A loop count under 1, or none before a file is loaded, plays nothing.
                        state = 2
                        TextBox4.AppendText("Done" & vbCrLf)
                    End If
                End If
            ' Reached one tick after the final zero-duty send; the timer stays off until Start is
            ' pressed again.
            Case 2
                Timer1.Stop()
                Timer1.Enabled = False

            ' Any other state, such as 3 from a Start with no unit connected, is folded into 2.
            Case Else
                state = 2

        End Select
        If state = 0 Or state = 1 Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing runs Cycle_FormClosing, which sends zero duty when the unit is connected.
        Me.Close()
    End Sub

End Class
