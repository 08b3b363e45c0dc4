Public Class FrmMain
    ''' <summary>
    ''' True once Connect has opened the PWMC400 unit, the first FTDI USB device.
    ''' </summary>
    Public device_open As Boolean
    Dim myFtdiDevice As New FTD2XX_NET.FTDI

    Private Sub ConnectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        If myFtdiDevice.OpenByIndex(0) = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            device_open = True
            Status.Text = "PWMC400 connected"
        Else
            device_open = False
            Status.Text = "PWMC400 unit not connected"
        End If
    End Sub

    ''' <summary>
    ''' Writes the first Nbytes bytes of WR to the unit, then reads RBytes reply bytes.
    ''' </summary>
    Public Sub SendUSBCommand(ByVal WR() As Byte, ByVal Nbytes As UInt32, ByVal RBytes As UInt32)
        Dim written, read As UInt32
        Dim reply(RBytes) As Byte
        myFtdiDevice.Write(WR, Nbytes, written)
        myFtdiDevice.Read(reply, RBytes, read)
    End Sub

    Private Sub RampButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RampButton.Click
        Ramp.Show()
    End Sub

    Private Sub CycleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CycleButton.Click
        Cycle.Show()
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If device_open Then
            myFtdiDevice.Close()
            device_open = False
        End If
    End Sub
End Class
