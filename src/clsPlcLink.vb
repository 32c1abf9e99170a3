Imports System.IO.Ports

''' <summary>
''' The serial link to the PLC, on the port named by My.Settings.ComPort at My.Settings.BaudRate.
''' A request and its answer are frames of STX, a command byte, the data's length, the data and a
''' checksum (the low byte of the sum of command, length and data). The device answers a frame
''' with a wrong checksum with NAK; an answer that does not come within the time-out, or that is
''' not a valid frame, ends the command with its message. The port stays open between requests.
''' </summary>
Public Class clsPlcLink
    Public Const STX As Byte = 2
    Public Const NAK As Byte = &H15
    Private Const TIME_OUT As Integer = 1000

    Public Enum enmCommand As Byte
        SCAN_TIME = &H10
        RESET_SCAN_TIME = &H11
        DEVICE_INFO = &H12
        FIRMWARE = &H13
    End Enum

    ''' <summary>
    ''' The bytes of firmware one FIRMWARE frame carries after its 4-byte offset.
    ''' </summary>
    Public Const FIRMWARE_PIECE As Integer = 64

    Public Shared Function Checksum(ByVal btvCommand As Byte, ByVal abtvData() As Byte) As Byte
        Dim ilSum As Integer = btvCommand + abtvData.Length
        For Each btData As Byte In abtvData
            ilSum += btData
        Next
        Return CByte(ilSum And 255)
    End Function

    Public Shared Function MakeFrame(ByVal btvCommand As Byte, ByVal abtvData() As Byte) As Byte()
        Dim lbFrame As New List(Of Byte) From {STX, btvCommand, CByte(abtvData.Length)}
        lbFrame.AddRange(abtvData)
        lbFrame.Add(Checksum(btvCommand, abtvData))
        Return lbFrame.ToArray()
    End Function

    ''' <summary>
    ''' The open port (written to through stmmPort, read through stmmPortIn), the name it was
    ''' opened under, and the read of one byte that is under way.
    ''' </summary>
    Private Shared stmmPort As IO.Stream
    Private Shared stmmPortIn As IO.Stream
    Private Shared strmPortName As String
    Private Shared tskmRead As Task(Of Integer)
    ''' <summary>
    ''' The requests sent on the open port whose answers have not been read, as those that ran out
    ''' of time; the device answers each frame in turn.
    ''' </summary>
    Private Shared ilmUnanswered As Integer
    Private Shared ReadOnly abtmByte(0) As Byte

    ''' <summary>
    ''' Opens the port named by the settings, if it is not open yet. A pseudo-terminal, which has
    ''' no modem lines for SerialPort to set, is opened as a file, once to write and once to read.
    ''' </summary>
    Private Shared Sub OpenPort()
        If stmmPort IsNot Nothing AndAlso strmPortName = My.Settings.ComPort Then Exit Sub
        If stmmPort IsNot Nothing Then
            Try
                stmmPort.Dispose()
            Catch ex As IO.IOException
                ' A port that broke still holds the frame it could not send; it is closed all the same.
            End Try
            stmmPortIn.Dispose()
        End If
        stmmPort = Nothing
        strmPortName = Nothing
        tskmRead = Nothing
        ilmUnanswered = 0
        Dim spPort As New SerialPort(My.Settings.ComPort, My.Settings.BaudRate)
        Try
            spPort.Open()
            stmmPort = spPort.BaseStream
            stmmPortIn = stmmPort
        Catch ex As IO.IOException When IO.File.Exists(My.Settings.ComPort)
            stmmPortIn = New IO.FileStream(My.Settings.ComPort, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            stmmPort = New IO.FileStream(My.Settings.ComPort, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        End Try
        strmPortName = My.Settings.ComPort
    End Sub

    ''' <summary>
    ''' The next byte from the device, within the time-out; a read that ran out of time goes on and
    ''' gives the next call its byte.
    ''' </summary>
    Private Shared Function ReadByte() As Byte
        If tskmRead Is Nothing Then tskmRead = stmmPortIn.ReadAsync(abtmByte, 0, 1)
        If Not tskmRead.Wait(TIME_OUT) Then Throw New TimeoutException(String.Format(ResrcF.GetString("errDeviceTimeout"), strmPortName))
        Dim ilCount As Integer = tskmRead.Result
        tskmRead = Nothing
        If ilCount = 0 Then Throw New IO.EndOfStreamException(String.Format(ResrcF.GetString("errDeviceTimeout"), strmPortName))
        Return abtmByte(0)
    End Function

    ''' <summary>
    ''' Sends a frame as it is and returns the data of the device's answer to it; the late answers
    ''' to requests that ran out of time, and an answer to another command, are passed over. A
    ''' port that broke since it was opened, as when the device went away, is opened afresh.
    ''' </summary>
    Public Function Exchange(ByVal abtvFrame() As Byte) As List(Of Byte)
        OpenPort()
        Try
            stmmPort.Write(abtvFrame, 0, abtvFrame.Length)
            stmmPort.Flush()
        Catch ex As IO.IOException
            strmPortName = Nothing
            OpenPort()
            stmmPort.Write(abtvFrame, 0, abtvFrame.Length)
            stmmPort.Flush()
        End Try
        ilmUnanswered += 1
        Dim btCommand As Byte
        Dim abtData() As Byte
        Do
            Do
            Loop Until ReadByte() = STX
            btCommand = ReadByte()
            ReDim abtData(ReadByte() - 1)
            For ilByte As Integer = 0 To abtData.Length - 1
                abtData(ilByte) = ReadByte()
            Next
            ilmUnanswered -= 1
            If ReadByte() <> Checksum(btCommand, abtData) Then Throw New IO.InvalidDataException(ResrcF.GetString("errDeviceChecksum"))
        Loop Until ilmUnanswered <= 0 And (btCommand = abtvFrame(1) Or btCommand = NAK)
        ilmUnanswered = 0
        If btCommand = NAK Then Throw New IO.InvalidDataException(ResrcF.GetString("errDeviceRefused"))
        Return New List(Of Byte)(abtData)
    End Function

    Public Function Request(ByVal btvCommand As enmCommand, ByVal abtvData() As Byte) As List(Of Byte)
        Return Exchange(MakeFrame(btvCommand, abtvData))
    End Function

    ''' <summary>
    ''' The device's scan time, in 0.1 ms.
    ''' </summary>
    Public Function ReadScanTime() As UShort
        Dim lbAnswer As List(Of Byte) = Request(enmCommand.SCAN_TIME, New Byte() {})
        Dim usScanTime As UShort
        ConvertBytesToData(lbAnswer, usScanTime)
        Return usScanTime
    End Function

    Public Sub ResetScanTime()
        Request(enmCommand.RESET_SCAN_TIME, New Byte() {})
    End Sub

    Public Function ReadDeviceInfo() As clsDeviceInfo
        Dim ovDeviceInfo As New clsDeviceInfo
        ovDeviceInfo.SetDeviceInfoValues(Request(enmCommand.DEVICE_INFO, New Byte() {}))
        Return ovDeviceInfo
    End Function

    ''' <summary>
    ''' Sends a firmware file in pieces, each after the device acknowledged the one before;
    ''' reports each piece sent to the progress bar given.
    ''' </summary>
    Public Sub SendFirmware(ByVal strvPath As String, ByVal pbvProgress As ToolStripProgressBar)
        Dim abtFirmware() As Byte = IO.File.ReadAllBytes(strvPath)
        pbvProgress.Maximum = (abtFirmware.Length + FIRMWARE_PIECE - 1) \ FIRMWARE_PIECE
        For ilOffset As Integer = 0 To abtFirmware.Length - 1 Step FIRMWARE_PIECE
            Dim lbPiece As New List(Of Byte)(BitConverter.GetBytes(ilOffset))
            lbPiece.AddRange(abtFirmware.Skip(ilOffset).Take(FIRMWARE_PIECE))
            Request(enmCommand.FIRMWARE, lbPiece.ToArray())
            pbvProgress.Value = ilOffset \ FIRMWARE_PIECE + 1
        Next
    End Sub
End Class
