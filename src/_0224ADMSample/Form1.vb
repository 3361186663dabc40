' Drives one data-acquisition unit through the TUSB0224ADM call wrapper, using the serial-number
' text box as the device key. Every call returns a status, and GetErrMessage turns any nonzero
' status into text. Connecting loads per-channel calibration into CalibOffset and CalibLsbv,
' copies the device's input settings into the radio buttons, and starts MonitorTimer. MonitorTimer
' converts each raw two-channel reading into volts using the calibration entry that the current
' radio buttons select. Starting sampling opens two timestamped files that SmplTimer appends to on
' each tick until stop closes them, and ControlEn keeps the controls in step with the idle (0),
' connected (1) and sampling (2) phases.
Namespace _0224ADMSample
Public Class Form1

    ''' <summary>
    ''' Starts True so that the channel CheckedChanged handlers ignore events raised while the form
    ''' is built and while InputCheck sets the radio buttons; InputCheck clears it once both
    ''' channels are read back.
    ''' </summary>
    Dim PreInputInitialize As Boolean = True            '入力設定が含む項目をLoad時初期化させない為のFlag
    ''' <summary>
    ''' Index 0 is the Ch1 file and index 1 the Ch2 file. SmplStartBtn_Click creates both and
    ''' SmplStopBtn_Click closes both, so SmplTimer_Tick relies on both being open whenever it runs.
    ''' </summary>
    Dim FileCh(1) As System.IO.StreamWriter             '書き込みファイルストリーム
    ''' <summary>
    ''' Reset to zero at each sampling start. It counts only samples that were read successfully and
    ''' written, per channel index.
    ''' </summary>
    Dim DataCnt(1) As Integer                           '取得データ数累計
    ''' <summary>
    ''' Filled by Get_Calib_Val from nine driver values per channel. Both entries under second index
    ''' 1 get the same three values, so there the third index makes no difference. GetCOffset picks
    ''' the second index from the attenuator (0 = *1) and the third from coupling (0 = DC).
    ''' </summary>
    Dim CalibOffset(1, 1, 1, 2) As Integer              'キャリブレーションオフセット値'[CH(0-1)][0-1][0-1][増幅器(0-2)]
    ''' <summary>
    ''' Volts per LSB, indexed [channel, attenuator index, gain index]. It has no coupling index, so
    ''' GetLsbv ignores the DC/AC selection.
    ''' </summary>
    Dim CalibLsbv(1, 1, 2) As Double                    '単位に対する変化量
    '起動時のコントロール有効状態設定
    '引数 :Integer型 整数
    '          No 0：初期時 1：Connect時 2：サンプリング中
    '戻り値：無し
    '機能 ：状態に応じてコントロールの有効状態を設定する
    Private Sub ControlEn(st As Integer)
        ' State 1 allows the settings groups and the start button. State 2 locks them and leaves
        ' only stop usable. Any other value of st changes nothing.
        Select Case st
            Case 0
                ConnectBtn.Enabled = True
                DisConnectBtn.Enabled = False
                ADCPanel.Enabled = False
                SerialNumTxt.Enabled = True
            Case 1
                ConnectBtn.Enabled = False
                DisConnectBtn.Enabled = True
                ADCPanel.Enabled = True
                SerialNumTxt.Enabled = False
                SyncModeGr.Enabled = True
                ClockSyncGr.Enabled = True
                AdClockGr.Enabled = True
                AdInputGr1.Enabled = True
                AdInputGr2.Enabled = True
                TriggerGr.Enabled = True
                SmplStartBtn.Enabled = True
                SmplStopBtn.Enabled = False
                DisConnectBtn.Enabled = True
                SoftTriggerBtn.Enabled = False
            Case 2
                ConnectBtn.Enabled = False
                DisConnectBtn.Enabled = True
                ADCPanel.Enabled = True
                SerialNumTxt.Enabled = False
                SyncModeGr.Enabled = False
                ClockSyncGr.Enabled = False
                AdClockGr.Enabled = False
                AdInputGr1.Enabled = False
                AdInputGr2.Enabled = False
                TriggerGr.Enabled = False
                SmplStartBtn.Enabled = False
                SmplStopBtn.Enabled = True
                DisConnectBtn.Enabled = False
                ' The soft-trigger button is usable only while sampling with trigger type index 6
                ' selected; state 1 always disables it.
                If TriggerTypeSel.SelectedIndex = 6 Then SoftTriggerBtn.Enabled = True Else SoftTriggerBtn.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Reads the device's current input settings for both channels and mirrors them into the radio
    ''' buttons. If the query for one channel fails, that channel's buttons stay as they were and
    ''' the other channel is still read.
    ''' </summary>
    Private Sub InputCheck()
        Dim sens, couple, gain As Byte
        Dim st As UInt32
        ' Raising the flag first stops Ch1InputChange and Ch2InputChange from sending each
        ' programmatic check change back to the device.
        PreInputInitialize = True
        st = TUSB0224ADM.TUSB0224ADM_Ad_InputChk(SerialNumTxt.Text, 0, sens, couple, gain) '入力設定確認Ch1
        If (st <> 0) Then
            MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        Else
            If sens = 0 Then Ch1Att1.Checked = True Else Ch1Att10.Checked = True
            If couple = 0 Then Ch1DC.Checked = True Else Ch1AC.Checked = True
            ' Any gain value other than 0 or 1 selects the third gain button.
            If gain = 0 Then Ch1Gain0.Checked = True Else If gain = 1 Then Ch1Gain1.Checked = True Else Ch1Gain2.Checked = True
        End If
        st = TUSB0224ADM.TUSB0224ADM_Ad_InputChk(SerialNumTxt.Text, 1, sens, couple, gain) '入力設定確認Ch2
        If (st <> 0) Then
            MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        Else
            If sens = 0 Then Ch2Att1.Checked = True Else Ch2Att10.Checked = True
            If couple = 0 Then Ch2DC.Checked = True Else Ch2AC.Checked = True
            If gain = 0 Then Ch2Gain0.Checked = True Else If gain = 1 Then Ch2Gain1.Checked = True Else Ch2Gain2.Checked = True
        End If
        ' From here on, user clicks on the channel radio buttons are sent to the device.
        PreInputInitialize = False
    End Sub

    ''' <summary>
    ''' Setting these indexes raises their SelectedIndexChanged handlers when the index changes, so
    ''' CalcSPS and TriggerTypeSel_SelectedIndexChanged fill in the rate text and trigger control
    ''' states before any device is connected.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SyncModeSel.SelectedIndex = 0            '同期動作モード
        AdBaseRateSel.SelectedIndex = 0          'AD内部クロック
        TriggerTypeSel.SelectedIndex = 0         'トリガ
        ControlEn(0)
    End Sub

    ''' <summary>
    ''' Fetches nine offsets and six LSB sizes per channel and spreads them into the calibration
    ''' tables. It then shows channel 1's values in CalibDisp1 and channel 2's in CalibDisp2.
    ''' </summary>
    Private Sub Get_Calib_Val()
        Dim Offset(8) As Integer                'CAL_DATAオフセット(Offset[0 - 8])
        Dim Lsbv(5) As Double                   'CalibLsbv(Lsbv[0 - 5])
        Dim st As UInt32
        ' If a channel query fails, that channel keeps its previous values.
        For ch As Integer = 0 To 1 Step 1
            st = TUSB0224ADM.TUSB0224ADM_Calib_Val(SerialNumTxt.Text, ch, Offset, Lsbv)
            If (st <> 0) Then
                MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
                Continue For
            End If
            ' Offsets 0-2 fill attenuator index 0 with coupling index 0, and offsets 3-5 fill it
            ' with coupling index 1, each in gain order 0, 1, 2.
            CalibOffset(ch, 0, 0, 0) = Offset(0)    'オフセット(x1 AC)
            CalibOffset(ch, 0, 0, 1) = Offset(1)    'オフセット(x3 AC)
            CalibOffset(ch, 0, 0, 2) = Offset(2)    'オフセット(x10 AC)
            CalibOffset(ch, 0, 1, 0) = Offset(3)    'オフセット(x1 DC)
            CalibOffset(ch, 0, 1, 1) = Offset(4)    'オフセット(x3 DC)
            CalibOffset(ch, 0, 1, 2) = Offset(5)    'オフセット(x10 DC)
            CalibOffset(ch, 1, 0, 0) = Offset(6)    'オフセット(x1/10 AC)
            CalibOffset(ch, 1, 0, 1) = Offset(7)    'オフセット(x1/10 AC)
            CalibOffset(ch, 1, 0, 2) = Offset(8)    'オフセット(x1/10 AC)
            CalibOffset(ch, 1, 1, 0) = Offset(6)    'オフセット(x1/10 DC)
            CalibOffset(ch, 1, 1, 1) = Offset(7)    'オフセット(x1/10 DC)
            CalibOffset(ch, 1, 1, 2) = Offset(8)    'オフセット(x1/10 DC)
            ' Lsbv 0-2 go to attenuator index 0 and Lsbv 3-5 to attenuator index 1, in gain order.
            CalibLsbv(ch, 0, 0) = Lsbv(0)           '  変化量(x1)
            CalibLsbv(ch, 0, 1) = Lsbv(1)           '  変化量(x3)
            CalibLsbv(ch, 0, 2) = Lsbv(2)           '  変化量(x10)
            CalibLsbv(ch, 1, 0) = Lsbv(3)           '  変化量(x1/10)
            CalibLsbv(ch, 1, 1) = Lsbv(4)           '  変化量(x1/10)
            CalibLsbv(ch, 1, 2) = Lsbv(5)           '  変化量(x1/10)
        Next
        ' The format has positive, negative and zero sections, so 12 shows as +000012, -5 as
        ' -000005 and 0 with a leading space. Offset[6] to Offset[8] read coupling index 0 only,
        ' because both coupling entries there hold the same values.
        CalibDisp1.Text = "Offset[0] " & CalibOffset(0, 0, 0, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[1] " & CalibOffset(0, 0, 0, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[2] " & CalibOffset(0, 0, 0, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[3] " & CalibOffset(0, 0, 1, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[4] " & CalibOffset(0, 0, 1, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[5] " & CalibOffset(0, 0, 1, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[6] " & CalibOffset(0, 1, 0, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[7] " & CalibOffset(0, 1, 0, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[8] " & CalibOffset(0, 1, 0, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Lsbv  [0] " & CalibLsbv(0, 0, 0).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [1] " & CalibLsbv(0, 0, 1).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [2] " & CalibLsbv(0, 0, 2).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [3] " & CalibLsbv(0, 1, 0).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [4] " & CalibLsbv(0, 1, 1).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [5] " & CalibLsbv(0, 1, 2).ToString("0.00000000E0") & "[V/LSB]"
        CalibDisp2.Text = "Offset[0] " & CalibOffset(1, 0, 0, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[1] " & CalibOffset(1, 0, 0, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[2] " & CalibOffset(1, 0, 0, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[3] " & CalibOffset(1, 0, 1, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[4] " & CalibOffset(1, 0, 1, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[5] " & CalibOffset(1, 0, 1, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[6] " & CalibOffset(1, 1, 0, 0).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[7] " & CalibOffset(1, 1, 0, 1).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Offset[8] " & CalibOffset(1, 1, 0, 2).ToString("+000000;-000000; 000000") & "[LSB]" & vbCrLf & _
                          "Lsbv  [0] " & CalibLsbv(1, 0, 0).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [1] " & CalibLsbv(1, 0, 1).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [2] " & CalibLsbv(1, 0, 2).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [3] " & CalibLsbv(1, 1, 0).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [4] " & CalibLsbv(1, 1, 1).ToString("0.00000000E0") & "[V/LSB]" & vbCrLf & _
                          "Lsbv  [5] " & CalibLsbv(1, 1, 2).ToString("0.00000000E0") & "[V/LSB]"
    End Sub

    '******************************************************************************************************************
    Private Sub ConnectBtn_Click(sender As Object, e As EventArgs) Handles ConnectBtn.Click
        Dim st As UInt32
        Try
            ' Any exception, such as the driver library failing to load, is caught below and
            ' reported in two message boxes.
            st = TUSB0224ADM.TUSB0224ADM_Connect(SerialNumTxt.Text)                         'Connect
            If (st <> 0) Then
                MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
            Else
                ' Calibration and the radio-button readback must both finish before the timer
                ' starts. MonitorTimer_Tick reads the tables on every tick and uses the buttons to
                ' choose the table entry.
                Get_Calib_Val()
                InputCheck()         '入力設定確認
                ControlEn(1)
                MonitorTimer.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ErrorMessage")
            MessageBox.Show("ドライバが見つかりません。ドライバが正しくインストールされているか確認してください。", "接続時エラー")
        End Try
    End Sub

    Private Sub DisConnectBtn_Click(sender As Object, e As EventArgs) Handles DisConnectBtn.Click
        Dim st As UInt32
        ' The monitor timer is stopped before the disconnect call so that no tick queries the
        ' device while it is being released.
        MonitorTimer.Enabled = False
        st = TUSB0224ADM.TUSB0224ADM_DisConnect(SerialNumTxt.Text)                            'DisConnect
        If (st <> 0) Then
            MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        End If
        ' The controls return to the idle state even if the disconnect call reported an error.
        ControlEn(0)
    End Sub

    '******************************************************************************************************************
    Private Sub SyncModeSetBtn_Click(sender As Object, e As EventArgs) Handles SyncModeSetBtn.Click
        Dim st As UInt32
        ' The combo box index is passed directly as the mode value, so the item order must match
        ' the numbering the driver expects.
        st = TUSB0224ADM.TUSB0224ADM_SyncMode(SerialNumTxt.Text, SyncModeSel.SelectedIndex)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
    End Sub

    Private Sub SyncNormalSel_CheckedChanged(sender As Object, e As EventArgs) Handles SyncNormalSel.CheckedChanged
        Dim st As UInt32
        ' Sends adjustment value 0 and enables the clock-sync button. SyncWaitSel sends 1 and
        ' disables the button, and SyncADClkBtn sends 2.
        st = TUSB0224ADM.TUSB0224ADM_SyncAdj(SerialNumTxt.Text, 0)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        SyncADClkBtn.Enabled = True
    End Sub

    Private Sub SyncWaitSel_CheckedChanged(sender As Object, e As EventArgs) Handles SyncWaitSel.CheckedChanged
        Dim st As UInt32
        st = TUSB0224ADM.TUSB0224ADM_SyncAdj(SerialNumTxt.Text, 1)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        SyncADClkBtn.Enabled = False
    End Sub

    Private Sub SyncADClkBtn_Click(sender As Object, e As EventArgs) Handles SyncADClkBtn.Click
        Dim st As UInt32
        st = TUSB0224ADM.TUSB0224ADM_SyncAdj(SerialNumTxt.Text, 2)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
    End Sub

    ''' <summary>
    ''' Recomputes the displayed sampling rate whenever the base-rate selection, divider or filter
    ''' choice changes. The filter buttons only trigger a refresh and play no part in the
    ''' calculation.
    ''' </summary>
    Private Sub CalcSPS(sender As Object, e As EventArgs) Handles AdBaseRateSel.SelectedIndexChanged, DivRate.ValueChanged, FilterSel1.CheckedChanged, FilterSel2.CheckedChanged
        Dim BaseRate As Double = 0
        ' Indexes 0-15 map to fixed internal base rates in samples per second.
        Select Case AdBaseRateSel.SelectedIndex
            Case 0
                BaseRate = 512000
            Case 1
                BaseRate = 256000
            Case 2
                BaseRate = 128000
            Case 3
                BaseRate = 64000
            Case 4
                BaseRate = 400000
            Case 5
                BaseRate = 200000
            Case 6
                BaseRate = 100000
            Case 7
                BaseRate = 50000
            Case 8
                BaseRate = 352864.875
            Case 9
                BaseRate = 176432.4375
            Case 10
                BaseRate = 88216.21875
            Case 11
                BaseRate = 44108.109375
            Case 12
                BaseRate = 384000
            Case 13
                BaseRate = 192000
            Case 14
                BaseRate = 96000
            Case 15
                BaseRate = 48000
            ' For indexes 16-19 the rate depends on an external clock, so the text shows the total
            ' division instead: with DivRate 3, index 16 gives 32*(3+1) = 128.
            Case 16             '外部
                SpsDisp.Text = "外部クロック/" & (32 * (DivRate.Value + 1)).ToString
                Exit Sub
            Case 17             '外部
                SpsDisp.Text = "外部クロック/" & (64 * (DivRate.Value + 1)).ToString
                Exit Sub
            Case 18             '外部
                SpsDisp.Text = "外部クロック/" & (128 * (DivRate.Value + 1)).ToString
                Exit Sub
            Case 19             '外部
                SpsDisp.Text = "外部クロック/" & (256 * (DivRate.Value + 1)).ToString
                Exit Sub
        End Select
        Dim n As Double = DivRate.Value
        ' A divider value n divides by n+1, so 0 means no division: index 0 with n = 3 gives
        ' 512000/4 = 128000, shown as 128.000kSPS.
        BaseRate = BaseRate / (n + 1)                  'サンプルレート（Samples Per Second)
        ' Rates of 1000 and above are shown in kSPS, with four decimals below 10000. Smaller rates
        ' are shown in SPS; for example, index 7 with n = 99 gives 50000/100 = 500, shown as
        ' 500.000SPS.
        If BaseRate >= 100000 Then
            SpsDisp.Text = (BaseRate / 1000).ToString("0.000") & "kSPS"
        ElseIf BaseRate >= 10000 Then
            SpsDisp.Text = (BaseRate / 1000).ToString("0.000") & "kSPS"
        ElseIf BaseRate >= 1000 Then
            SpsDisp.Text = (BaseRate / 1000).ToString("0.0000") & "kSPS"
        Else
            SpsDisp.Text = BaseRate.ToString("0.000") & "SPS"
        End If
    End Sub

    Private Sub AdClkSetBtn_Click(sender As Object, e As EventArgs) Handles AdClkSetBtn.Click
        Dim st As UInt32
        ' The raw combo index and divider value are sent, not the rate that CalcSPS computes. The
        ' filter byte is 0 when FilterSel1 is checked and 1 otherwise.
        Dim adc As Byte = AdBaseRateSel.SelectedIndex
        Dim adr As UInt32 = DivRate.Value
        Dim fs As Byte = IIf(FilterSel1.Checked, 0, 1)
        st = TUSB0224ADM.TUSB0224ADM_Ad_IntClock(SerialNumTxt.Text, adc, adr, fs)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
    End Sub

    ''' <summary>
    ''' Sends the full channel 1 input setting (attenuator, coupling and gain) whenever one of its
    ''' radio buttons becomes checked. Each byte is 0 for the first choice of its group.
    ''' </summary>
    Private Sub Ch1InputChange(sender As Object, e As EventArgs) Handles Ch1Att1.CheckedChanged, Ch1Att10.CheckedChanged, Ch1DC.CheckedChanged, Ch1AC.CheckedChanged, Ch1Gain0.CheckedChanged, Ch1Gain1.CheckedChanged, Ch1Gain2.CheckedChanged
        Dim sens, couple, gain As Byte
        Dim st As UInt32
        ' Skips events raised while the form is built or while InputCheck sets the buttons.
        If PreInputInitialize Then Exit Sub
        ' Only a RadioButton sender goes on, since the cast below needs one.
        If sender.GetType.Name <> "RadioButton" Then Exit Sub
        If CType(sender, RadioButton).Checked Then      'RadioButtonのOn/Off両方で発生する為、On時のみ処理
            sens = IIf(Ch1Att1.Checked, 0, 1)
            couple = IIf(Ch1DC.Checked, 0, 1)
            ' Gain is 0, 1 or 2; when neither of the first two buttons is checked it falls through
            ' to 2.
            gain = IIf(Ch1Gain0.Checked, 0, IIf(Ch1Gain1.Checked, 1, 2))
            st = TUSB0224ADM.TUSB0224ADM_Ad_Input(SerialNumTxt.Text, 0, sens, couple, gain)
            If (st <> 0) Then
                MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like Ch1InputChange, but for the channel 2 buttons and channel index 1.
    ''' </summary>
    Private Sub Ch2InputChange(sender As Object, e As EventArgs) Handles Ch2Att1.CheckedChanged, Ch2Att10.CheckedChanged, Ch2DC.CheckedChanged, Ch2AC.CheckedChanged, Ch2Gain0.CheckedChanged, Ch2Gain1.CheckedChanged, Ch2Gain2.CheckedChanged
        Dim sens, couple, gain As Byte
        Dim st As UInt32
        If PreInputInitialize Then Exit Sub
        If sender.GetType.Name <> "RadioButton" Then Exit Sub
        If CType(sender, RadioButton).Checked Then      'RadioButtonのOn/Off両方で発生する為、On時のみ処理
            sens = IIf(Ch2Att1.Checked, 0, 1)
            couple = IIf(Ch2DC.Checked, 0, 1)
            gain = IIf(Ch2Gain0.Checked, 0, IIf(Ch2Gain1.Checked, 1, 2))
            st = TUSB0224ADM.TUSB0224ADM_Ad_Input(SerialNumTxt.Text, 1, sens, couple, gain)
            If (st <> 0) Then
                MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables only the inputs the selected trigger type uses. Indexes 0-1 use channel, level and
    ''' hysteresis; 2-3 use channel and window limits; 4-6 use none of them.
    ''' </summary>
    Private Sub TriggerTypeSel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TriggerTypeSel.SelectedIndexChanged
        Select Case TriggerTypeSel.SelectedIndex
            Case 0 To 1
                TrgCh1.Enabled = True
                TrgCh2.Enabled = True
                TrgLevel.Enabled = True
                HysLevel.Enabled = True
                TrgWndUpper.Enabled = False
                TrgWndUnder.Enabled = False
            Case 2 To 3
                TrgCh1.Enabled = True
                TrgCh2.Enabled = True
                TrgLevel.Enabled = False
                HysLevel.Enabled = False
                TrgWndUpper.Enabled = True
                TrgWndUnder.Enabled = True
            Case 4 To 5
                TrgCh1.Enabled = False
                TrgCh2.Enabled = False
                TrgLevel.Enabled = False
                HysLevel.Enabled = False
                TrgWndUpper.Enabled = False
                TrgWndUnder.Enabled = False
            Case 6
                TrgCh1.Enabled = False
                TrgCh2.Enabled = False
                TrgLevel.Enabled = False
                HysLevel.Enabled = False
                TrgWndUpper.Enabled = False
                TrgWndUnder.Enabled = False
        End Select
    End Sub

    Private Sub TrgSetBtn_Click(sender As Object, e As EventArgs) Handles TrgSetBtn.Click
        Dim TriggerType As Byte = TriggerTypeSel.SelectedIndex
        ' Channel 0 if TrgCh1 is checked, otherwise 1.
        Dim TargetCh As Byte = IIf(TrgCh1.Checked, 0, 1)
        Dim TrgV1, TrgV2 As Integer
        Dim st As UInt32
        ' The two values are chosen with the same index grouping as
        ' TriggerTypeSel_SelectedIndexChanged. For types 4 and above both values are 0, and the
        ' channel choice is still sent.
        Select Case TriggerType
            Case 0 To 1
                TrgV1 = TrgLevel.Value
                TrgV2 = HysLevel.Value
            Case 2 To 3
                TrgV1 = TrgWndUpper.Value
                TrgV2 = TrgWndUnder.Value
            Case Else
                TrgV1 = 0
                TrgV2 = 0
        End Select
        st = TUSB0224ADM.TUSB0224ADM_Smpl_TrgLevel(SerialNumTxt.Text, TriggerType, TargetCh, TrgV1, TrgV2)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
    End Sub

    Private Sub SmplStartBtn_Click(sender As Object, e As EventArgs) Handles SmplStartBtn.Click
        Dim st As UInt32
        Dim PreLen As UInt32
        PreLen = PreTrg.Value
        ' PreTrg supplies the pre-trigger length, and the third argument is fixed at 0.
        st = TUSB0224ADM.TUSB0224ADM_Smpl_Start(SerialNumTxt.Text, PreLen, 0)
        If (st <> 0) Then
            MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
            Exit Sub
        End If

        ' Files are opened only after the driver accepts the start, so a failed start creates no
        ' files and leaves the controls unchanged. Both names share one yyyyMMdd_HHmmss timestamp,
        ' so two starts within the same second reuse the same names and overwrite the earlier
        ' files.
        Dim fdt As String = System.DateTime.Now.ToString("yyyyMMdd_HHmmss")        '現在日時
        FileCh(0) = New System.IO.StreamWriter(fdt & "_Ch1.dat")      'サンプルデータの書き込みファイル名
        FileCh(1) = New System.IO.StreamWriter(fdt & "_Ch2.dat")      'サンプルデータの書き込みファイル名
        DataCnt(0) = 0
        DataCnt(1) = 0
        ControlEn(2)
        ' SmplTimer is enabled last, after both files exist and the counters are reset, because
        ' its tick writes to both.
        SmplTimer.Enabled = True
    End Sub

    Private Sub SmplStopBtn_Click(sender As Object, e As EventArgs) Handles SmplStopBtn.Click
        Dim st As UInt32
        ' The timer stops first so that no tick writes to the files after they are closed.
        SmplTimer.Enabled = False
        st = TUSB0224ADM.TUSB0224ADM_Smpl_Stop(SerialNumTxt.Text)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
        ' The files are closed even if the stop call failed.
        FileCh(0).Close()
        FileCh(1).Close()
        ControlEn(1)
    End Sub

    Private Sub SoftTriggerBtn_Click(sender As Object, e As EventArgs) Handles SoftTriggerBtn.Click
        Dim st As UInt32
        st = TUSB0224ADM.TUSB0224ADM_Smpl_SoftTrigger(SerialNumTxt.Text)
        If (st <> 0) Then MessageBox.Show(TUSB0224ADM.GetErrMessage(st))
    End Sub

    '出力設定
    Private Sub DOutSetBtn_Click(sender As Object, e As EventArgs) Handles DOutSetBtn.Click
        Dim st As UInt32
        Dim dOut As Byte
        ' The four checkboxes form a bit mask, from bit 0 (DOut0Chk) to bit 3 (DOut3Chk); DOut0
        ' and DOut2 checked give 1+4 = 5. Errors here go to ErrorStatus rather than a message box.
        dOut = IIf(DOut0Chk.Checked, 1, 0)                '出力設定
        dOut += IIf(DOut1Chk.Checked, 2, 0)
        dOut += IIf(DOut2Chk.Checked, 4, 0)
        dOut += IIf(DOut3Chk.Checked, 8, 0)
        st = TUSB0224ADM.TUSB0224ADM_Dio_Out(SerialNumTxt.Text, dOut)
        If (st <> 0) Then ErrorStatus.Text = TUSB0224ADM.GetErrMessage(st)
    End Sub
    '入力読込
    Private Sub DInReadBtn_Click(sender As Object, e As EventArgs) Handles DInReadBtn.Click
        Dim st As UInt32
        Dim dIn As Byte
        st = TUSB0224ADM.TUSB0224ADM_Dio_In(SerialNumTxt.Text, dIn)
        If (st <> 0) Then
            ErrorStatus.Text = TUSB0224ADM.GetErrMessage(st)
        Else
            ' Each input bit sets one checkbox: dIn = 10 (binary 1010) checks DIn1 and DIn3.
            DIn0Chk.Checked = (dIn And 1) = 1
            DIn1Chk.Checked = (dIn And 2) = 2
            DIn2Chk.Checked = (dIn And 4) = 4
            DIn3Chk.Checked = (dIn And 8) = 8
        End If
    End Sub

    ''' <summary>
    ''' Polls both channels on each tick. For each channel it reads the state and the count of
    ''' waiting samples, pulls that many samples, appends them one per line to the channel's file,
    ''' and updates the status label.
    ''' </summary>
    Private Sub SmplTimer_Tick(sender As Object, e As EventArgs) Handles SmplTimer.Tick
        Dim st As UInt32                'エラー値
        Dim ChLng(1) As UInt32          '各chのデータ長
        Dim sst(1) As Byte              '各Chの状態
        ' The state byte returned by the driver indexes this table.
        Dim StatusText(4) As String
        StatusText(0) = "停止中"
        StatusText(1) = "プレトリガ長待機"
        StatusText(2) = "トリガ待ち"
        StatusText(3) = "サンプリング中"
        StatusText(4) = "データオーバフロー"
        For ch As Integer = 0 To 1 Step 1
            '   サンプリング状態取得
            st = TUSB0224ADM.TUSB0224ADM_Smpl_Status(SerialNumTxt.Text, ch, sst(ch), ChLng(ch))          '各chのState
            ' A status error is shown, but the loop still goes on with whatever length the call
            ' left in ChLng.
            If (st <> 0) Then ErrorStatus.Text = TUSB0224ADM.GetErrMessage(st)
            '   サンプルデータ受信
            If ChLng(ch) > 0 Then
                ' The buffer is sized to exactly the reported count: 256 waiting samples allocate
                ' indexes 0-255.
                Dim smplData(ChLng(ch) - 1) As Integer
                st = TUSB0224ADM.TUSB0224ADM_Smpl_Data(SerialNumTxt.Text, ch, smplData, ChLng(ch))           '各chのデータ受信
                If (st <> 0) Then
                    ErrorStatus.Text = TUSB0224ADM.GetErrMessage(st)
                Else
                    For i As Long = 0 To ChLng(ch) - 1 Step 1
                        FileCh(ch).WriteLine(smplData(i))
                    Next i
                    ' The count grows only after a successful read, so it matches the number of
                    ' lines written.
                    DataCnt(ch) += CInt(ChLng(ch))                                 'データ長累計
                End If
            End If

            If ch = 0 Then
                SmplStatus1.Text = StatusText(sst(ch)) & " Data長 = " & DataCnt(ch).ToString
            Else
                SmplStatus2.Text = StatusText(sst(ch)) & " Data長 = " & DataCnt(ch).ToString
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads the radio buttons, not the device, so the offset matches the hardware only after
    ''' InputCheck or the input handlers have synced the buttons.
    ''' </summary>
    Private Function GetCOffset(ch As Integer) As Integer
        Dim G As Integer
        If ch = 0 Then
            G = IIf(Ch1Gain0.Checked, 0, IIf(Ch1Gain1.Checked, 1, 2))
            Dim SP As Integer = IIf(Ch1Att1.Checked, 0, 1)
            Dim AC As Integer = IIf(Ch1DC.Checked, 0, 1)
            GetCOffset = CalibOffset(0, SP, AC, G)
        Else
            G = IIf(Ch2Gain0.Checked, 0, IIf(Ch2Gain1.Checked, 1, 2))
            Dim SP As Integer = IIf(Ch2Att1.Checked, 0, 1)
            Dim AC As Integer = IIf(Ch2DC.Checked, 0, 1)
            GetCOffset = CalibOffset(1, SP, AC, G)
        End If
    End Function
    ''' <summary>
    ''' Makes the same selection as GetCOffset but without coupling, since CalibLsbv has no coupling
    ''' index.
    ''' </summary>
    Private Function GetLsbv(ch As Integer) As Double
        Dim G As Integer
        If ch = 0 Then
            G = IIf(Ch1Gain0.Checked, 0, IIf(Ch1Gain1.Checked, 1, 2))
            Dim SP As Integer = IIf(Ch1Att1.Checked, 0, 1)
            GetLsbv = CalibLsbv(0, SP, G)
        Else
            G = IIf(Ch2Gain0.Checked, 0, IIf(Ch2Gain1.Checked, 1, 2))
            Dim SP As Integer = IIf(Ch2Att1.Checked, 0, 1)
            GetLsbv = CalibLsbv(1, SP, G)
        End If
    End Function
    ''' <summary>
    ''' Reads one raw value per channel and converts it to volts as (raw - offset) * volts per LSB.
    ''' </summary>
    Private Sub MonitorTimer_Tick(sender As Object, e As EventArgs) Handles MonitorTimer.Tick
        Dim st As UInt32                            '関数戻り値
        Dim din(1) As Integer                       '1Step電圧(Ch1,2)
        st = TUSB0224ADM.TUSB0224ADM_Ad_Sample(SerialNumTxt.Text, din)
        If st = 0 Then      'タイマOFF時に呼び出されるとデータが無い時エラーになるため
            Dim Vin(1) As Double                                    '電圧値(V)
            For ch As Integer = 0 To 1 Step 1
                ' For example, raw 1200 with offset 200 and 1.0E-5 V/LSB gives (1200-200)*1.0E-5 =
                ' 0.01 V.
                Vin(ch) = (din(ch) - GetCOffset(ch)) * GetLsbv(ch)
            Next
            ' Shown with a sign and six decimals: 0.01 becomes +00.010000, and zero gets a leading
            ' space instead of a sign.
            VInTxt1.Text = Vin(0).ToString("+00.000000;-00.000000; 00.000000")
            VInTxt2.Text = Vin(1).ToString("+00.000000;-00.000000; 00.000000")
        End If
    End Sub

End Class
End Namespace
