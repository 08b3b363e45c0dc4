' Stand-in for FTDI's D2XX .NET wrapper (FTD2XX_NET.dll) with one PWMC400 unit at index 0. It has
' only the members FrmMain calls. Each frame "D####*" (0000 to 5000) it takes sets the unit's duty,
' prints the frame and that duty on standard output and queues the reply "A"; any other frame leaves
' the duty as it was and queues "N". On a PC with FTDI's driver the real FTD2XX_NET.dll replaces it.
Public Class FTDI
    Public Enum FT_STATUS
        FT_OK = 0
        FT_DEVICE_NOT_FOUND = 2
        FT_DEVICE_NOT_OPENED = 3
    End Enum

    Dim opened As Boolean
    Dim duty As Integer
    Dim replies As New Queue(Of Byte)

    Public Function OpenByIndex(ByVal index As UInt32) As FT_STATUS
        If index <> 0 Then
            Return FT_STATUS.FT_DEVICE_NOT_FOUND
        End If
        opened = True
        Return FT_STATUS.FT_OK
    End Function

    Public Function Write(ByVal dataBuffer() As Byte, ByVal numBytesToWrite As UInt32, ByRef numBytesWritten As UInt32) As FT_STATUS
        If Not opened Then
            Return FT_STATUS.FT_DEVICE_NOT_OPENED
        End If
        Dim frame As String = Text.Encoding.ASCII.GetString(dataBuffer, 0, CInt(numBytesToWrite))
        Dim value As Integer
        If frame Like "D####[*]" AndAlso Integer.TryParse(frame.Substring(1, 4), value) AndAlso value <= 5000 Then
            duty = value
            Console.WriteLine(frame & " duty " & duty)
            replies.Enqueue(AscW("A"))
        Else
            replies.Enqueue(AscW("N"))
        End If
        numBytesWritten = numBytesToWrite
        Return FT_STATUS.FT_OK
    End Function

    Public Function Read(ByVal dataBuffer() As Byte, ByVal numBytesToRead As UInt32, ByRef numBytesRead As UInt32) As FT_STATUS
        If Not opened Then
            Return FT_STATUS.FT_DEVICE_NOT_OPENED
        End If
        numBytesRead = 0
        While numBytesRead < numBytesToRead AndAlso replies.Count > 0
            dataBuffer(CInt(numBytesRead)) = replies.Dequeue()
            numBytesRead += 1UI
        End While
        Return FT_STATUS.FT_OK
    End Function

    Public Function Close() As FT_STATUS
        opened = False
        Return FT_STATUS.FT_OK
    End Function
End Class
