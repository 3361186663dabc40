''' <summary>
''' Each job of the sample program, driven as a user would through the real Form1, shown, against
''' the stand-in unit of stubs/ (serial 1234, inputs at 1.5 V and -0.25 V).
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Const Serial As String = "1234"
    Private ReadOnly Window As New Form1()

    Shared Sub New()
        Environment.SetEnvironmentVariable("TUSB0224ADM_SERIAL", Serial)
        Environment.SetEnvironmentVariable("TUSB0224ADM_VIN", "1.5,-0.25")
    End Sub

    Public Sub New()
        Window.Show()
        Application.DoEvents()
    End Sub

    ' The stand-in unit lives as long as the process: each test leaves it as a new one is.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form comes first; then the unit is driven directly in a fixed order:
        ' connect before any setting, sampling stopped, both channel inputs, the internal clock,
        ' trigger level, sync mode and digital outputs set back to 0, and disconnect last so the
        ' next test can connect again.
        Window.Dispose()
        TUSB0224ADM.TUSB0224ADM_Connect(Serial)
        TUSB0224ADM.TUSB0224ADM_Smpl_Stop(Serial)
        TUSB0224ADM.TUSB0224ADM_Ad_Input(Serial, 0, 0, 0, 0)
        TUSB0224ADM.TUSB0224ADM_Ad_Input(Serial, 1, 0, 0, 0)
        TUSB0224ADM.TUSB0224ADM_Ad_IntClock(Serial, 0, 0, 0)
        TUSB0224ADM.TUSB0224ADM_Smpl_TrgLevel(Serial, 0, 0, 0, 0)
        TUSB0224ADM.TUSB0224ADM_SyncMode(Serial, 0)
        TUSB0224ADM.TUSB0224ADM_Dio_Out(Serial, 0)
        TUSB0224ADM.TUSB0224ADM_DisConnect(Serial)
    End Sub

    ''' <summary>
    ''' Searches the given window, or the test's own when none is given, through all nested
    ''' containers and takes the first match; an unknown name throws on the index and a control of
    ''' another type throws in CType.
    ''' </summary>
    Private Function Ctl(Of T As Control)(name As String, Optional window As Form1 = Nothing) As T
        Return CType(If(window, Me.Window).Controls.Find(name, True)(0), T)
    End Function

    ' Runs a user's action; a message box that it opens is closed, and its text returned.
    Private Function Act(action As Action) As String
        ' Stays Nothing when no message box appears, so Assert.Null on a result asserts that the
        ' action showed no message.
        Dim text As String = Nothing
        ' The timer is started before the action because a modal box blocks action() inside its
        ' own message loop, where the timer still ticks every 50 ms and can close it.
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms
                        ' The box is found by its type name and its text read from a nonpublic
                        ' instance field; if that field is not found, GetField returns Nothing and
                        ' GetValue throws.
                        If f.GetType.Name = "MessageBoxForm" Then
                            text = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                            f.Close()
                            ' Leaving the loop right after Close stops the enumeration from going
                            ' on over a form collection that the close has just changed.
                            Exit For
                        End If
                    Next
                End Sub
            closer.Start()
            action()
        End Using
        ' The timer is disposed when the action returns, so a box opened afterwards is not closed
        ' by it.
        Return text
    End Function

    Private Function Click(name As String, Optional window As Form1 = Nothing) As String
        ' PerformClick raises the button's Click as a user's click would, and only if the button
        ' is enabled.
        Return Act(Sub() Ctl(Of Button)(name, window).PerformClick())
    End Function

    Private Function Check(name As String) As String
        ' Setting Checked inside Act lets any message the form shows in reaction to the change be
        ' captured.
        Return Act(Sub() Ctl(Of RadioButton)(name).Checked = True)
    End Function

    ' Lets the form's timers run until the condition holds, five seconds at most.
    Private Function WaitFor(condition As Func(Of Boolean)) As Boolean
        ' DoEvents lets the form's timers tick on this thread while polling every 10 ms; the
        ' condition is checked once more at the end, so the result is False only if it still fails
        ' at the deadline.
        Dim limit As DateTime = DateTime.Now.AddSeconds(5)
        Do Until condition() OrElse DateTime.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    Private Sub Connect(Optional window As Form1 = Nothing)
        Ctl(Of TextBox)("SerialNumTxt", window).Text = Serial
        ' Connecting must show no message box, so every test built on it fails early if the unit
        ' cannot be reached.
        Assert.Null(Click("ConnectBtn", window))
    End Sub

    Private Function Enabled(ParamArray names As String()) As Boolean()
        ' The Enabled flags come back in the order of the names, matching the expected arrays.
        Return names.Select(Function(n) Ctl(Of Control)(n).Enabled).ToArray()
    End Function

    Private Function RawCount(ch As Integer) As Integer
        ' VB bounds are inclusive, so data(1) holds two counts, index 0 for Ch1 and 1 for Ch2, and
        ' ch must be 0 or 1.
        Dim data(1) As Integer
        TUSB0224ADM.TUSB0224ADM_Ad_Sample(Serial, data)
        Return data(ch)
    End Function

    Private Function SamplingStatus(ch As Byte) As Byte
        Dim status As Byte, length As UInt32
        ' A status call must return 0; the sample length is read but discarded.
        Assert.Equal(0UI, TUSB0224ADM.TUSB0224ADM_Smpl_Status(Serial, ch, status, length))
        Return status
    End Function

    <Fact>
    Public Sub StartShowsTheWindowWithOnlyTheSerialNumberAndConnectEnabled()
        Assert.Equal("TUSB-0224ADM Sample Program", Window.Text)
        Assert.Equal("単独動作", Ctl(Of ComboBox)("SyncModeSel").Text)
        Assert.Equal("512.000kSPS", Ctl(Of TextBox)("SpsDisp").Text)
        Assert.Equal("アナログ立上り", Ctl(Of ComboBox)("TriggerTypeSel").Text)
        Assert.Equal({True, True, False, False}, Enabled("SerialNumTxt", "ConnectBtn", "DisConnectBtn", "ADCPanel"))
        Dim calib As String() = Ctl(Of Label)("CalibDisp2").Text.Split({vbCrLf}, StringSplitOptions.None)
        ' Indices 0 and 14 are the first and last of the 15 calibration lines, shown as zeros
        ' before any unit is connected.
        Assert.Equal({"Offset[0]  000000[LSB]", "Lsbv  [5] 0.00000000E0[V/LSB]"}, {calib(0), calib(14)})
    End Sub

    <Fact>
    Public Sub ConnectFillsTheCalibrationReadsTheInputsAndStartsTheMonitor()
        Connect()
        Dim offsets(8) As Integer, lsbv(5) As Double
        TUSB0224ADM.TUSB0224ADM_Calib_Val(Serial, 1, offsets, lsbv)
        Dim calib As String() = Ctl(Of Label)("CalibDisp2").Text.Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(15, calib.Length)
        ' The format gives a sign or, for zero, a space before six digits: 42 shows as +000042 and
        ' 0 as " 000000".
        Assert.Equal("Offset[8] " & offsets(8).ToString("+000000;-000000; 000000") & "[LSB]", calib(8))
        Assert.Equal("Lsbv  [4] " & lsbv(4).ToString("0.00000000E0") & "[V/LSB]", calib(13))
        Assert.True({"Ch1Att1", "Ch1DC", "Ch1Gain0", "Ch2Att1", "Ch2DC", "Ch2Gain0"}.All(Function(n) Ctl(Of RadioButton)(n).Checked))
        Assert.Equal({False, False, True, True}, Enabled("SerialNumTxt", "ConnectBtn", "DisConnectBtn", "ADCPanel"))
        ' The monitor updates on a timer, so the test waits; 1.5 V shows signed, with two integer
        ' and six decimal digits.
        Assert.True(WaitFor(Function() Ctl(Of TextBox)("VInTxt1").Text = "+01.500000"))
        Assert.Equal("-00.250000", Ctl(Of TextBox)("VInTxt2").Text)
    End Sub

    <Fact>
    Public Sub DisconnectReleasesTheUnitAndReturnsToTheStartState()
        Connect()
        Assert.Null(Click("DisConnectBtn"))
        Assert.Equal({True, True, False, False}, Enabled("SerialNumTxt", "ConnectBtn", "DisConnectBtn", "ADCPanel"))
        ' A direct call after the disconnect returns 2 instead of 0, which shows the form let the
        ' unit go.
        Assert.Equal(2UI, TUSB0224ADM.TUSB0224ADM_Dio_Out(Serial, 0))
    End Sub

    <Fact>
    Public Sub SyncModeSetSendsTheChosenMode()
        Connect()
        Ctl(Of ComboBox)("SyncModeSel").SelectedIndex = 2
        Assert.Null(Click("SyncModeSetBtn"))
        ' Only a slave refuses the clock adjustment.
        Assert.Equal(1UI, TUSB0224ADM.TUSB0224ADM_SyncAdj(Serial, 2))
    End Sub

    <Fact>
    Public Sub ClockSyncOffersTheAdjustmentOnlyInNormalOperation()
        Connect()
        ' With waiting selected the adjustment button is disabled; back in normal operation it
        ' works, and once the unit is put in mode 2 directly, the click shows the driver's message
        ' text.
        Assert.Null(Check("SyncWaitSel"))
        Assert.False(Ctl(Of Button)("SyncADClkBtn").Enabled)
        Assert.Null(Check("SyncNormalSel"))
        Assert.Null(Click("SyncADClkBtn"))
        TUSB0224ADM.TUSB0224ADM_SyncMode(Serial, 2)
        Assert.Equal("引数が不正です", Click("SyncADClkBtn"))
    End Sub

    <Fact>
    Public Sub RateDisplayDividesTheBaseRate()
        Dim rate As ComboBox = Ctl(Of ComboBox)("AdBaseRateSel"), n As NumericUpDown = Ctl(Of NumericUpDown)("DivRate")
        ' Sets a base rate and a divisor and reads the shown rate; the three numeric cases fit a
        ' division by the divisor plus one: 128k × 4 = 512k, 2k × 32 = 64k, 172.297 × 256 ≈
        ' 44.108k.
        Dim shown = Function(index As Integer, divisor As Integer)
                        rate.SelectedIndex = index
                        n.Value = divisor
                        Return Ctl(Of TextBox)("SpsDisp").Text
                    End Function
        Assert.Equal("128.000kSPS", shown(0, 3))
        Assert.Equal("2.0000kSPS", shown(3, 31))
        Assert.Equal("172.297SPS", shown(11, 255))
        Assert.Equal("外部クロック/128", shown(17, 1))
    End Sub

    <Fact>
    Public Sub AdClockSetSendsTheClockAndAnExternalOneGivesNoSamples()
        Connect()
        Ctl(Of ComboBox)("AdBaseRateSel").SelectedIndex = 16
        Assert.Null(Click("AdClkSetBtn"))
        TUSB0224ADM.TUSB0224ADM_Smpl_Start(Serial, 0, 0)
        ' Status 3 right after the start and still 3 with length 0 after 100 ms means the chosen
        ' clock produced no samples.
        Assert.Equal(3, SamplingStatus(0))
        Threading.Thread.Sleep(100)
        Dim status As Byte, length As UInt32
        TUSB0224ADM.TUSB0224ADM_Smpl_Status(Serial, 0, status, length)
        Assert.Equal({3UI, 0UI}, {CUInt(status), length})
    End Sub

    <Fact>
    Public Sub InputSettingsReachTheUnitAndConnectReadsThemBack()
        Connect()
        For Each name In {"Ch1Att10", "Ch1AC", "Ch1Gain2", "Ch2Gain1"}
            Assert.Null(Check(name))
        Next
        Dim settings = Function(ch As Byte)
                           Dim sens, couple, gain As Byte
                           TUSB0224ADM.TUSB0224ADM_Ad_InputChk(Serial, ch, sens, couple, gain)
                           Return {sens, couple, gain}
                       End Function
        ' Ch1 reads back 10x, AC and gain 2 as 1, 1, 2; Ch2 keeps 1x and DC (0, 0) and has gain 1.
        Assert.Equal(New Byte() {1, 1, 2}, settings(0))
        Assert.Equal(New Byte() {0, 0, 1}, settings(1))
        Assert.Null(Click("DisConnectBtn"))
        ' A second form connecting to the same unit must show the settings the unit holds rather
        ' than the start-up choices.
        Using again As New Form1()
            again.Show()
            Connect(again)
            Assert.True({"Ch1Att10", "Ch1AC", "Ch1Gain2", "Ch2Att1", "Ch2DC", "Ch2Gain1"}.All(Function(n) Ctl(Of RadioButton)(n, again).Checked))
        End Using
    End Sub

    <Fact>
    Public Sub TriggerTypeEnablesItsFieldsAndSetSendsTypeChannelAndLevels()
        Connect()
        Dim type As ComboBox = Ctl(Of ComboBox)("TriggerTypeSel")
        Dim fields As String() = {"TrgCh1", "TrgLevel", "TrgWndUpper"}
        ' The default trigger type enables the channel and level fields; type 4 disables all
        ' three, and type 2 swaps the level for the window bounds.
        Assert.Equal({True, True, False}, Enabled(fields))
        type.SelectedIndex = 4
        Assert.Equal({False, False, False}, Enabled(fields))
        type.SelectedIndex = 2
        Assert.Equal({True, False, True}, Enabled(fields))
        ' A window around Ch1's count, watched on Ch2: the trigger must not hold.
        Ctl(Of RadioButton)("TrgCh2").Checked = True
        Ctl(Of NumericUpDown)("TrgWndUpper").Value = RawCount(0) + 10
        Ctl(Of NumericUpDown)("TrgWndUnder").Value = RawCount(0) - 10
        Assert.Null(Click("TrgSetBtn"))
        TUSB0224ADM.TUSB0224ADM_Smpl_Start(Serial, 0, 0)
        Threading.Thread.Sleep(50)
        Assert.Equal(2, SamplingStatus(1))
    End Sub

    <Fact>
    Public Sub SamplingWithTheSoftwareTriggerWritesBothFiles()
        Connect()
        ' Base 11 with divisor 255 is the slowest rate shown above, about 172 SPS, which keeps the
        ' written files short.
        TUSB0224ADM.TUSB0224ADM_Ad_IntClock(Serial, 11, 255, 0)
        Ctl(Of ComboBox)("TriggerTypeSel").SelectedIndex = 6
        Assert.Null(Click("TrgSetBtn"))
        ' The form writes its data files into the current directory, so that directory is moved to
        ' a fresh temporary folder and restored in Finally even if an assertion fails.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim previous As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            Assert.Null(Click("SmplStartBtn"))
            Assert.True(WaitFor(Function() Ctl(Of TextBox)("SmplStatus1").Text = "トリガ待ち Data長 = 0"))
            Assert.Null(Click("SoftTriggerBtn"))
            ' The Like pattern requires a nonzero first digit, so the length must have grown past
            ' 0.
            Assert.True(WaitFor(Function() Ctl(Of TextBox)("SmplStatus2").Text Like "サンプリング中 Data長 = [1-9]*"))
            Assert.Null(Click("SmplStopBtn"))
        Finally
            Environment.CurrentDirectory = previous
        End Try
        For ch As Integer = 0 To 1
            ' Single demands exactly one file per channel, and its line count must equal the
            ' length shown after "= ".
            Dim lines As String() = File.ReadAllLines(Directory.GetFiles(folder, "*_Ch" & (ch + 1) & ".dat").Single())
            Dim shown As String = Ctl(Of TextBox)("SmplStatus" & (ch + 1)).Text
            Assert.Equal(shown.Substring(shown.IndexOf("= ") + 2), lines.Length.ToString())
            Dim count As String = RawCount(ch).ToString()
            ' The inputs are constant, so every line must equal the count the unit reads now.
            Assert.True(lines.All(Function(l) l = count))
        Next
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub DigitalOutputSendsTheCheckedLinesAsOneByte()
        Connect()
        Ctl(Of CheckBox)("DOut0Chk").Checked = True
        Ctl(Of CheckBox)("DOut2Chk").Checked = True
        Assert.Null(Click("DOutSetBtn"))
        Dim lines As Byte
        TUSB0224ADM.TUSB0224ADM_Dio_In(Serial, lines)
        Assert.Equal(5, lines)
    End Sub

    <Fact>
    Public Sub DigitalInputShowsTheFourLines()
        Connect()
        TUSB0224ADM.TUSB0224ADM_Dio_Out(Serial, 10)
        Assert.Null(Click("DInReadBtn"))
        Assert.Equal({False, True, False, True}, {"DIn0Chk", "DIn1Chk", "DIn2Chk", "DIn3Chk"}.Select(Function(n) Ctl(Of CheckBox)(n).Checked).ToArray())
    End Sub

    <Fact>
    Public Sub MonitorShowsTheInputVoltsAfterTheAttenuatorAndGainChange()
        Connect()
        For Each name In {"Ch1Att10", "Ch1Gain2", "Ch2Gain1"}
            Assert.Null(Check(name))
        Next
        ' Clearing the box makes the wait end only on a fresh monitor update; the values must then
        ' match the input volts to five decimals whatever the attenuator and gain.
        Ctl(Of TextBox)("VInTxt1").Text = ""
        Assert.True(WaitFor(Function() Ctl(Of TextBox)("VInTxt1").Text <> ""))
        Assert.Equal(1.5, Double.Parse(Ctl(Of TextBox)("VInTxt1").Text), 5)
        Assert.Equal(-0.25, Double.Parse(Ctl(Of TextBox)("VInTxt2").Text), 5)
    End Sub

    <Fact>
    Public Sub AWrongSerialShowsTheDriversMessageAndEnablesNothing()
        Ctl(Of TextBox)("SerialNumTxt").Text = "5678"
        ' A serial the unit does not have brings up the driver's message, and the enabled state
        ' stays as at start-up.
        Assert.Equal("デバイスがみつかりません", Click("ConnectBtn"))
        Assert.Equal({True, True, False, False}, Enabled("SerialNumTxt", "ConnectBtn", "DisConnectBtn", "ADCPanel"))
    End Sub
End Class
