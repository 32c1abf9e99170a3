' Stand-in for the PLC device (the real one is hardware): a console program that answers the
' program's requests on its standard input and output, which socat joins to a pseudo-terminal that
' stands for the serial port (see the README). Requests and answers are frames of STX, command,
' length, data and checksum (the low byte of the sum of command, length and data):
'   SCAN_TIME (&H10)       the longest cycle of its own running loop since the last reset, in 0.1 ms
'   RESET_SCAN_TIME (&H11) clears it
'   DEVICE_INFO (&H12)     its settings below, in the order clsDeviceInfo.SetDeviceInfoValues reads
'   FIRMWARE (&H13)        a piece: 4-byte offset and bytes, written into the file named by its
'                          argument (firmware.bin by default), anew at offset 0
' A request with a wrong checksum is answered with NAK (&H15).
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO

Module PlcDevice
    Private Const STX As Byte = 2
    Private Const NAK As Byte = &H15
    ''' <summary>
    ''' The device's settings: slave ID, module ID, boot/run compatibility, boot code revision,
    ''' base boot/extension boot compatibility, run code revision, base run/extension run
    ''' compatibility, ladder compatibility.
    ''' </summary>
    Private ReadOnly objmSettings() As Object = {CByte(1), CUShort(&H120), CByte(2), CUShort(103), CByte(3), CUShort(215), CByte(4), CUShort(7)}
    Private usmMaxScanTime As UShort
    Private strmFirmwarePath As String
    Private ReadOnly stmmIn As Stream = Console.OpenStandardInput()
    Private ReadOnly stmmOut As Stream = Console.OpenStandardOutput()
    Private ReadOnly lmRequests As New BlockingCollection(Of Byte())

    ''' <summary>
    ''' The running loop: each cycle answers the requests that came in and is timed.
    ''' </summary>
    Sub Main(ByVal args() As String)
        strmFirmwarePath = If(args.Length > 0, args(0), "firmware.bin")
        Dim thrReader As New Threading.Thread(AddressOf ReadRequests)
        thrReader.IsBackground = True
        thrReader.Start()
        Dim swCycle As New Stopwatch
        Do
            swCycle.Restart()
            Dim abtRequest() As Byte = Nothing
            If lmRequests.TryTake(abtRequest, 1) Then Answer(abtRequest)
            usmMaxScanTime = CUShort(Math.Min(UShort.MaxValue, Math.Max(usmMaxScanTime, swCycle.Elapsed.TotalMilliseconds * 10)))
        Loop Until lmRequests.IsCompleted
    End Sub

    ''' <summary>
    ''' Collects the frames that come in: command, length, data and checksum, after STX.
    ''' </summary>
    Private Sub ReadRequests()
        Dim ilByte As Integer = stmmIn.ReadByte()
        Do While ilByte >= 0
            If ilByte = STX Then
                Dim lbFrame As New List(Of Byte) From {CByte(stmmIn.ReadByte()), CByte(stmmIn.ReadByte())}
                For ilData As Integer = 0 To lbFrame(1)
                    lbFrame.Add(CByte(stmmIn.ReadByte()))
                Next
                lmRequests.Add(lbFrame.ToArray())
            End If
            ilByte = stmmIn.ReadByte()
        Loop
        lmRequests.CompleteAdding()
    End Sub

    Private Function Checksum(ByVal btvCommand As Byte, ByVal lbvData As List(Of Byte)) As Byte
        Dim ilSum As Integer = btvCommand + lbvData.Count
        For Each btData As Byte In lbvData
            ilSum += btData
        Next
        Return CByte(ilSum And 255)
    End Function

    Private Sub Answer(ByVal abtvRequest() As Byte)
        Dim btCommand As Byte = abtvRequest(0)
        Dim lbData As New List(Of Byte)(abtvRequest.Skip(2).Take(abtvRequest(1)))
        Dim lbAnswer As New List(Of Byte)
        If abtvRequest.Last() <> Checksum(btCommand, lbData) Then
            Send(NAK, lbAnswer)
            Exit Sub
        End If
        Select Case btCommand
            Case &H10
                lbAnswer.AddRange(BitConverter.GetBytes(usmMaxScanTime))
            Case &H11
                usmMaxScanTime = 0
            Case &H12
                For Each objSetting As Object In objmSettings
                    If TypeOf objSetting Is Byte Then lbAnswer.Add(CByte(objSetting)) Else lbAnswer.AddRange(BitConverter.GetBytes(CUShort(objSetting)))
                Next
            Case &H13
                Using fsFirmware As New FileStream(strmFirmwarePath, FileMode.OpenOrCreate)
                    fsFirmware.Position = BitConverter.ToInt32(lbData.ToArray(), 0)
                    If fsFirmware.Position = 0 Then fsFirmware.SetLength(0)
                    fsFirmware.Write(lbData.ToArray(), 4, lbData.Count - 4)
                End Using
        End Select
        Send(btCommand, lbAnswer)
    End Sub

    Private Sub Send(ByVal btvCommand As Byte, ByVal lbvData As List(Of Byte))
        Dim lbFrame As New List(Of Byte) From {STX, btvCommand, CByte(lbvData.Count)}
        lbFrame.AddRange(lbvData)
        lbFrame.Add(Checksum(btvCommand, lbvData))
        stmmOut.Write(lbFrame.ToArray(), 0, lbFrame.Count)
        stmmOut.Flush()
    End Sub
End Module
