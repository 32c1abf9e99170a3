''' <summary>
''' The device commands over the serial link, against the PLC stand-in joined by socat to a
''' pseudo-terminal, and a second pseudo-terminal with no device behind it.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class DeviceTests

    ''' <summary>
    ''' The folder is named after the test process's id, so the pseudo-terminal links and firmware
    ''' files of separate runs do not mix.
    ''' </summary>
    Private strmFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "MainTests-" & Process.GetCurrentProcess().Id)
    ''' <summary>
    ''' The socat processes are kept in start order; index 0 is the one that runs the device
    ''' program.
    ''' </summary>
    Private lmSocat As New List(Of Process)

    Private Function Port(ByVal strvName As String) As String
        Return IO.Path.Combine(strmFolder, strvName)
    End Function

    ''' <summary>
    ''' socat makes its link file only after it starts, so this polls every 50 ms for up to 10 s;
    ''' after that it returns without raising anything.
    ''' </summary>
    Private Sub StartSocat(ByVal strvArguments As String, ByVal strvLink As String)
        lmSocat.Add(Process.Start("socat", strvArguments))
        Dim swWait As Stopwatch = Stopwatch.StartNew()
        Do Until IO.File.Exists(strvLink) Or swWait.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' The stand-in on the port "plc".
    ''' </summary>
    Private Sub StartPlc()
        Dim strDevice As String = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "PlcDevice.exe")
        ' The device program runs under mono with the test folder's firmware.bin as its argument,
        ' so FIRMWARE requests write there; the inner quotes keep the EXEC address together as one
        ' socat argument.
        StartSocat("pty,raw,echo=0,link=" & Port("plc") & " ""EXEC:mono " & strDevice & " " & Port("firmware.bin") & """", Port("plc"))
    End Sub

    <OneTimeSetUp()>
    Public Sub StartDevice()
        IO.Directory.CreateDirectory(strmFolder)
        StartPlc()
        ' Joins two pseudo-terminals to each other, so a request sent on "silent" is answered only
        ' when Answer writes frames to "nothing".
        StartSocat("pty,raw,echo=0,link=" & Port("silent") & " pty,raw,echo=0,link=" & Port("nothing"), Port("silent"))
    End Sub

    <OneTimeTearDown()>
    Public Sub StopDevice()
        For Each prcSocat As Process In lmSocat
            If Not prcSocat.HasExited Then prcSocat.Kill()
        Next
        ' Puts back the ComPort setting that the tests change, since the port clsPlcLink opens is
        ' taken from it.
        Main.My.MySettings.Default.ComPort = "COM1"
    End Sub

    ''' <summary>
    ''' Returns the descriptions of the information window's entries of one category.
    ''' </summary>
    Private Function Lines(ByVal usvCategory As clsErrorOrWarning.enmCategory) As List(Of String)
        Return Main.My.MyProject.Forms.frmInfoWindow.lmEntries.FindAll(Function(ovEntry) ovEntry.usmCategory = usvCategory).ConvertAll(Function(ovEntry) ovEntry.strpDescription)
    End Function

    <Test()>
    Public Sub DeviceInfoScanTimeAndFirmwareGoThroughTheLink()
        Main.My.MySettings.Default.ComPort = Port("plc")
        mnuDebugDeviceInfoClick()
        ' Module ID 288 is the device's setting &H120 in decimal; each field is printed with CStr
        ' after its resource name.
        Assert.That(Lines(clsErrorOrWarning.enmCategory.INFORMATION), [Is].EqualTo(New String() {"Slave ID: 1", "Module ID: 288", "Boot Run Compatibility: 2", _
            "Boot Code Revision: 103", "Base Boot Extension Boot Compatibility: 3", "Run Code Revision: 215", "Base Run Extension Run Compatibility: 4", "Ladder Compatibility: 7"}))

        mnuDebugScanTimeClick()
        ' The device reports tenths of a ms, which are divided by 10 before formatting; the
        ' pattern accepts either decimal separator.
        Assert.That(Lines(clsErrorOrWarning.enmCategory.INFORMATION).Single(), Does.Match("^Scan time: [0-9.,]+ ms$"))
        ' The device times its own cycles from the start, so its longest cycle is above 0.
        Assert.That(New clsPlcLink().ReadScanTime(), [Is].GreaterThan(0))
        mnuDebugResetScanTimeClick()
        Assert.That(Lines(clsErrorOrWarning.enmCategory.INFORMATION).Single(), [Is].EqualTo(ResrcF.GetString("msgScanTimeReset")))
        mnuDebugScanTimeClick()
        Assert.That(Lines(clsErrorOrWarning.enmCategory.ERRORS), [Is].Empty)

        ' The array has bound 1000, which gives a file of 1001 bytes that the device must rebuild
        ' exactly in firmware.bin.
        Dim abtFirmware(1000) As Byte
        Call New Random(7).NextBytes(abtFirmware)
        IO.File.WriteAllBytes(Port("update.bin"), abtFirmware)
        UpdateFirmware(Port("update.bin"))
        Assert.That(Lines(clsErrorOrWarning.enmCategory.ERRORS), [Is].Empty)
        Assert.That(IO.File.ReadAllBytes(Port("firmware.bin")), [Is].EqualTo(abtFirmware))
        ' The progress bar in the status bar must stand at 16 once the firmware is sent.
        Assert.That(Main.My.MyProject.Forms.frmMain.staMenuTransferPrg.Value, [Is].EqualTo(16))
    End Sub

    ''' <summary>
    ''' The answers written by the device behind the port "silent".
    ''' </summary>
    Private Sub Answer(ByVal ParamArray abtvAnswers()() As Byte)
        ' Writing to the "nothing" end makes the bytes arrive on "silent", as if a device had
        ' answered there.
        Using fsDevice As New IO.FileStream(Port("nothing"), IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            For Each abtAnswer As Byte() In abtvAnswers
                fsDevice.Write(abtAnswer, 0, abtAnswer.Length)
            Next
        End Using
    End Sub

    <Test()>
    Public Sub LinkPassesOverLateAnswersAndOpensAfreshForADeviceStartedAgain()
        Main.My.MySettings.Default.ComPort = Port("silent")
        ' No device answers, so this request times out; the frames written next arrive late.
        mnuDebugScanTimeClick()
        Answer(clsPlcLink.MakeFrame(clsPlcLink.enmCommand.SCAN_TIME, BitConverter.GetBytes(999US)), _
               clsPlcLink.MakeFrame(clsPlcLink.enmCommand.DEVICE_INFO, New Byte() {1, &H20, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0}))
        ' The DEVICE_INFO data 1, &H20, 1, … gives the slave ID 1 and the module ID &H0120 = 288
        ' (low byte first); the late SCAN_TIME frame in front of it must be skipped.
        Assert.That(New clsPlcLink().ReadDeviceInfo().uspModuleID, [Is].EqualTo(288), "the late scan time is passed over")
        mnuDebugScanTimeClick()
        Answer(clsPlcLink.MakeFrame(clsPlcLink.enmCommand.SCAN_TIME, BitConverter.GetBytes(999US)), _
               clsPlcLink.MakeFrame(clsPlcLink.enmCommand.SCAN_TIME, BitConverter.GetBytes(50000US)))
        ' The frame with 999 answers the request that timed out, so the link must return 50000,
        ' the answer that follows it.
        Assert.That(New clsPlcLink().ReadScanTime(), [Is].EqualTo(50000), "the late answer to the same command is passed over")

        Main.My.MySettings.Default.ComPort = Port("plc")
        mnuDebugScanTimeClick()
        ' The device is killed and its link deleted, so StartPlc waits for the new link; the next
        ' request then succeeds only if the port is opened afresh.
        lmSocat(0).Kill()
        lmSocat(0).WaitForExit()
        IO.File.Delete(Port("plc"))
        StartPlc()
        mnuDebugScanTimeClick()
        Assert.That(Lines(clsErrorOrWarning.enmCategory.ERRORS), [Is].Empty)
        Assert.That(Lines(clsErrorOrWarning.enmCategory.INFORMATION).Single(), Does.StartWith("Scan time: "))
    End Sub

    <Test()>
    Public Sub WrongChecksumAndSilentDeviceGiveTheirMessages()
        Main.My.MySettings.Default.ComPort = Port("plc")
        Dim abtFrame() As Byte = clsPlcLink.MakeFrame(clsPlcLink.enmCommand.SCAN_TIME, New Byte() {})
        ' The checksum of SCAN_TIME (&H10) with length 0 is 16; raising it to 17 makes the device
        ' answer NAK, which Exchange must raise as errDeviceRefused.
        abtFrame(abtFrame.Length - 1) += CByte(1)
        Dim exRefused As Exception = Assert.Catch(Sub() Call New clsPlcLink().Exchange(abtFrame))
        Assert.That(exRefused.Message, [Is].EqualTo(ResrcF.GetString("errDeviceRefused")))

        Main.My.MySettings.Default.ComPort = Port("silent")
        mnuDebugScanTimeClick()
        ' With no answer on "silent", the only error must be the timeout message, formatted with
        ' the port's path.
        Assert.That(Lines(clsErrorOrWarning.enmCategory.ERRORS).Single(), [Is].EqualTo(String.Format(ResrcF.GetString("errDeviceTimeout"), Port("silent"))))
    End Sub

End Class
