''' <summary>
''' Drives the Cycle window through its buttons, then checks what the window shows and which frames
''' reach the unit. LoadFile writes a steps file and shows the window, then clicks Load File while a
''' timer answers the modal Open dialog. The tests then start, stop or read the window. FormTest
''' captures each frame the unit takes, so every assertion on frames also checks their order.
''' </summary>
Public Class CycleTests
    Inherits FormTest

    ''' <summary>
    ''' The first line is the loop count, then one duty,step pair per line; the third duty, 120, is
    ''' over 100, and the window is expected to list it as 0.
    ''' </summary>
    Const StepsFile As String = "2" & vbCrLf & "50,1" & vbCrLf & "33.33,0.5" & vbCrLf & "120,2" & vbCrLf

    ''' <summary>
    ''' Loads text through Load File, answering the Open dialog as a user would. The file lies in a
    ''' folder of its own, where the dialog opens: Mono's dialog can hang on closing while it still
    ''' makes thumbnails of the images in a folder.
    ''' </summary>
    Private Function LoadFile(ByVal text As String) As Global.P400Control.Cycle
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim path As String = IO.Path.Combine(folder, "steps.txt")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(path, text)
        Dim cycle As Global.P400Control.Cycle = Forms.Cycle
        cycle.Show()
        cycle.OpenFileDialog1.InitialDirectory = folder
        ' Button1.PerformClick blocks inside the modal Open dialog, so this Windows Forms timer,
        ' ticking on the same thread within the dialog's message loop, is what fills in the path
        ' and clicks Open.
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Open")
                If dialog Is Nothing Then Return
                Dim controls As List(Of Control) = AllControls(dialog)
                ' Relies on the dialog's control order: the second combo box takes the path.
                controls.OfType(Of ComboBox)().ElementAt(1).Text = path
                controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
            End Sub
        answer.Start()
        cycle.Button1.PerformClick()
        answer.Dispose()
        IO.Directory.Delete(folder, True)
        Return cycle
    End Function

    ''' <summary>
    ''' Depth-first walk that returns every descendant, each parent before its children.
    ''' </summary>
    Private Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    <Fact>
    Public Sub LoadFileFillsTheStepsOrShowsTheError()
        Dim cycle = LoadFile(StepsFile)
        Assert.Equal({"50", "33.33", "0"}, cycle.Duty.Items.Cast(Of String)())
        Assert.Equal({"1", "0.5", "2"}, cycle.StepSize.Items.Cast(Of String)())
        Assert.Equal("2", cycle.lpcnt.Text)
        Assert.Equal("PWM Cycling File Loaded", cycle.TextBox4.Text)

        ' A loop count of 600 is expected to be held to 500.
        LoadFile("600" & vbCrLf & "50,1" & vbCrLf)
        Assert.Equal("500", cycle.lpcnt.Text)

        LoadFile("many" & vbCrLf & "50,1" & vbCrLf)
        Assert.Equal(Assert.Throws(Of FormatException)(Function() Convert.ToInt16("many")).Message, cycle.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub StartPlaysTheStepsForEachLoopAndStopSetsZero()
        Dim cycle = LoadFile(StepsFile)
        cycle.Button2.PerformClick()
        Assert.Equal("PWMC400 unit not connected", cycle.TextBox4.Text)
        Connect()
        cycle.Button2.PerformClick()
        PumpUntil(Function() cycle.TextBox4.Text.Contains("Done"), 15)
        ' Two loops of three steps, then one final D0000*: 50 percent of 5000 is 2500, 33.33
        ' percent gives 1666.5, sent as 1666, and 120 is sent as 0.
        Assert.Equal({"D2500*", "D1666*", "D0000*", "D2500*", "D1666*", "D0000*", "D0000*"}, Frames())
        Assert.Equal("0", cycle.lprem.Text)

        ClearFrames()
        cycle.Button2.PerformClick()
        PumpUntil(Function() Frames().Length >= 1, 5)
        ClearFrames()
        ' Stopping after the first frame is expected to send a single D0000* and no further steps.
        cycle.Button3.PerformClick()
        PumpUntil(Function() False, 1.5)
        Assert.Equal({"D0000*"}, Frames())
        Assert.Equal("PWM Cycling Stopped", cycle.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub StartOrStopBeforeLoadingAFileEndsAtOnce()
        Connect()
        Dim cycle As Global.P400Control.Cycle = Forms.Cycle
        cycle.Show()
        cycle.Button3.PerformClick()
        cycle.Button2.PerformClick()
        PumpUntil(Function() cycle.TextBox4.Text.Contains("Done"), 5)
        Assert.Equal("PWM Cycling ..." & vbCrLf & "Done" & vbCrLf, cycle.TextBox4.Text)
        Assert.Equal({"D0000*"}, Frames())
    End Sub
End Class
