<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the window tests: captures what the device stand-in prints, runs the windows' timers,
''' and closes every window afterwards, so that each test starts with new default instances.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Private ReadOnly output As New IO.StringWriter()
    Private ReadOnly savedOut As IO.TextWriter = Console.Out

    Protected Sub New()
        Console.SetOut(output)
    End Sub

    Friend ReadOnly Property Forms As Global.P400Control.My.MyProject.MyForms
        Get
            Return Global.P400Control.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The frames the unit took, in order.</summary>
    Protected Function Frames() As String()
        Return output.ToString().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(" "c)(0)).ToArray()
    End Function

    Protected Sub ClearFrames()
        output.GetStringBuilder().Clear()
    End Sub

    Protected Sub Connect()
        Forms.FrmMain.Show()
        Forms.FrmMain.ConnectButton.PerformClick()
    End Sub

    ''' <summary>Runs the message loop until done() holds or the seconds pass.</summary>
    Protected Sub PumpUntil(ByVal done As Func(Of Boolean), ByVal seconds As Double)
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        Console.SetOut(savedOut)
    End Sub
End Class
