Namespace _0224ADMSample
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        SerialNumTxt = New TextBox()
        Ch2AC = New RadioButton()
        AdBaseRateSel = New ComboBox()
        AdClkSetBtn = New Button()
        SpsDisp = New TextBox()
        label5 = New Label()
        label4 = New Label()
        DivRate = New NumericUpDown()
        FilterSel2 = New RadioButton()
        FilterSel1 = New RadioButton()
        label9 = New Label()
        panel5 = New Panel()
        Ch2DC = New RadioButton()
        Ch2Gain1 = New RadioButton()
        Ch2Gain0 = New RadioButton()
        label3 = New Label()
        panel4 = New Panel()
        Ch2Gain2 = New RadioButton()
        AdInputGr2 = New GroupBox()
        label10 = New Label()
        label11 = New Label()
        panel6 = New Panel()
        Ch2Att10 = New RadioButton()
        Ch2Att1 = New RadioButton()
        AdClockGr = New GroupBox()
        ClockSyncGr = New GroupBox()
        SyncWaitSel = New RadioButton()
        SyncADClkBtn = New Button()
        SyncNormalSel = New RadioButton()
        DisConnectBtn = New Button()
        ConnectBtn = New Button()
        label1 = New Label()
        SmplTimer = New Timer(components)
        Ch1Att10 = New RadioButton()
        Ch1Att1 = New RadioButton()
        label7 = New Label()
        label6 = New Label()
        panel1 = New Panel()
        Ch1AC = New RadioButton()
        Ch1DC = New RadioButton()
        panel2 = New Panel()
        Ch1Gain2 = New RadioButton()
        Ch1Gain1 = New RadioButton()
        Ch1Gain0 = New RadioButton()
        label8 = New Label()
        panel3 = New Panel()
        AdInputGr1 = New GroupBox()
        label2 = New Label()
        label18 = New Label()
        SmplStatus2 = New TextBox()
        PreTrg = New NumericUpDown()
        label17 = New Label()
        ErrorStatus = New TextBox()
        SamplingGr = New GroupBox()
        SoftTriggerBtn = New Button()
        label16 = New Label()
        SmplStopBtn = New Button()
        SmplStartBtn = New Button()
        SmplStatus1 = New TextBox()
        DOutSetBtn = New Button()
        DOut3Chk = New CheckBox()
        DIn0Chk = New CheckBox()
        DOut2Chk = New CheckBox()
        DOut1Chk = New CheckBox()
        DOut0Chk = New CheckBox()
        DInReadBtn = New Button()
        DIn3Chk = New CheckBox()
        DIn2Chk = New CheckBox()
        DIn1Chk = New CheckBox()
        DInGr = New GroupBox()
        ADCPanel = New Panel()
        CalibDispGr = New GroupBox()
        CalibDisp2 = New Label()
        label27 = New Label()
        CalibDisp1 = New Label()
        label24 = New Label()
        VInGr = New GroupBox()
        label23 = New Label()
        label22 = New Label()
        VInTxt2 = New TextBox()
        VInTxt1 = New TextBox()
        label21 = New Label()
        label20 = New Label()
        DoutGr = New GroupBox()
        SyncModeGr = New GroupBox()
        SyncModeSetBtn = New Button()
        SyncModeSel = New ComboBox()
        TriggerGr = New GroupBox()
        label19 = New Label()
        HysLevel = New NumericUpDown()
        TrgSetBtn = New Button()
        label15 = New Label()
        label14 = New Label()
        TrgWndUnder = New NumericUpDown()
        TrgWndUpper = New NumericUpDown()
        label13 = New Label()
        TrgLevel = New NumericUpDown()
        label12 = New Label()
        TrgCh2 = New RadioButton()
        TrgCh1 = New RadioButton()
        TriggerTypeSel = New ComboBox()
        MonitorTimer = New Timer(components)
        CType(DivRate, ComponentModel.ISupportInitialize).BeginInit()
        panel5.SuspendLayout()
        panel4.SuspendLayout()
        AdInputGr2.SuspendLayout()
        panel6.SuspendLayout()
        AdClockGr.SuspendLayout()
        ClockSyncGr.SuspendLayout()
        panel1.SuspendLayout()
        panel2.SuspendLayout()
        panel3.SuspendLayout()
        AdInputGr1.SuspendLayout()
        CType(PreTrg, ComponentModel.ISupportInitialize).BeginInit()
        SamplingGr.SuspendLayout()
        DInGr.SuspendLayout()
        ADCPanel.SuspendLayout()
        CalibDispGr.SuspendLayout()
        VInGr.SuspendLayout()
        DoutGr.SuspendLayout()
        SyncModeGr.SuspendLayout()
        TriggerGr.SuspendLayout()
        CType(HysLevel, ComponentModel.ISupportInitialize).BeginInit()
        CType(TrgWndUnder, ComponentModel.ISupportInitialize).BeginInit()
        CType(TrgWndUpper, ComponentModel.ISupportInitialize).BeginInit()
        CType(TrgLevel, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' SerialNumTxt
        ' 
        SerialNumTxt.Location = New Point(93, 9)
        SerialNumTxt.Name = "SerialNumTxt"
        SerialNumTxt.Size = New Size(73, 19)
        SerialNumTxt.TabIndex = 22
        ' 
        ' Ch2AC
        ' 
        Ch2AC.AutoSize = True
        Ch2AC.Location = New Point(47, 3)
        Ch2AC.Name = "Ch2AC"
        Ch2AC.Size = New Size(39, 16)
        Ch2AC.TabIndex = 1
        Ch2AC.TabStop = True
        Ch2AC.Text = "AC"
        Ch2AC.UseVisualStyleBackColor = True
        ' 
        ' AdBaseRateSel
        ' 
        AdBaseRateSel.DropDownStyle = ComboBoxStyle.DropDownList
        AdBaseRateSel.FormattingEnabled = True
        AdBaseRateSel.Items.AddRange(New Object() {"512kSPS", "256kSPS", "128kSPS", "64kSPS", "400kSPS", "200kSPS", "100kSPS", "50kSPS", "352.865kSPS", "176.432kSPS", "88.2162kSPS", "44.1081kSPS", "384kSPS", "192kSPS", "96kSPS", "48kSPS", "外部/32", "外部/64", "外部/128", "外部/256"})
        AdBaseRateSel.Location = New Point(120, 22)
        AdBaseRateSel.Name = "AdBaseRateSel"
        AdBaseRateSel.Size = New Size(107, 20)
        AdBaseRateSel.TabIndex = 16
        ' 
        ' AdClkSetBtn
        ' 
        AdClkSetBtn.Location = New Point(325, 79)
        AdClkSetBtn.Name = "AdClkSetBtn"
        AdClkSetBtn.Size = New Size(75, 23)
        AdClkSetBtn.TabIndex = 15
        AdClkSetBtn.Text = "Set"
        AdClkSetBtn.UseVisualStyleBackColor = True
        ' 
        ' SpsDisp
        ' 
        SpsDisp.Location = New Point(120, 83)
        SpsDisp.Name = "SpsDisp"
        SpsDisp.ReadOnly = True
        SpsDisp.Size = New Size(142, 19)
        SpsDisp.TabIndex = 14
        ' 
        ' label5
        ' 
        label5.AutoSize = True
        label5.Location = New Point(16, 86)
        label5.Name = "label5"
        label5.Size = New Size(85, 12)
        label5.TabIndex = 13
        label5.Text = "サンプリングレート"
        ' 
        ' label4
        ' 
        label4.AutoSize = True
        label4.Location = New Point(16, 56)
        label4.Name = "label4"
        label4.Size = New Size(55, 12)
        label4.TabIndex = 12
        label4.Text = "分周比[n]"
        ' 
        ' DivRate
        ' 
        DivRate.Location = New Point(120, 54)
        DivRate.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        DivRate.Name = "DivRate"
        DivRate.Size = New Size(120, 19)
        DivRate.TabIndex = 11
        ' 
        ' FilterSel2
        ' 
        FilterSel2.AutoSize = True
        FilterSel2.Location = New Point(319, 40)
        FilterSel2.Name = "FilterSel2"
        FilterSel2.Size = New Size(56, 16)
        FilterSel2.TabIndex = 2
        FilterSel2.Text = "Filter2"
        FilterSel2.UseVisualStyleBackColor = True
        ' 
        ' FilterSel1
        ' 
        FilterSel1.AutoSize = True
        FilterSel1.Checked = True
        FilterSel1.Location = New Point(319, 18)
        FilterSel1.Name = "FilterSel1"
        FilterSel1.Size = New Size(56, 16)
        FilterSel1.TabIndex = 1
        FilterSel1.TabStop = True
        FilterSel1.Text = "Filter1"
        FilterSel1.UseVisualStyleBackColor = True
        ' 
        ' label9
        ' 
        label9.AutoSize = True
        label9.Location = New Point(16, 81)
        label9.Name = "label9"
        label9.Size = New Size(41, 12)
        label9.TabIndex = 4
        label9.Text = "増幅器"
        ' 
        ' panel5
        ' 
        panel5.Controls.Add(Ch2AC)
        panel5.Controls.Add(Ch2DC)
        panel5.Location = New Point(62, 48)
        panel5.Name = "panel5"
        panel5.Size = New Size(121, 24)
        panel5.TabIndex = 2
        ' 
        ' Ch2DC
        ' 
        Ch2DC.AutoSize = True
        Ch2DC.Location = New Point(3, 3)
        Ch2DC.Name = "Ch2DC"
        Ch2DC.Size = New Size(39, 16)
        Ch2DC.TabIndex = 0
        Ch2DC.TabStop = True
        Ch2DC.Text = "DC"
        Ch2DC.UseVisualStyleBackColor = True
        ' 
        ' Ch2Gain1
        ' 
        Ch2Gain1.AutoSize = True
        Ch2Gain1.Location = New Point(47, 3)
        Ch2Gain1.Name = "Ch2Gain1"
        Ch2Gain1.Size = New Size(35, 16)
        Ch2Gain1.TabIndex = 1
        Ch2Gain1.TabStop = True
        Ch2Gain1.Text = "*3"
        Ch2Gain1.UseVisualStyleBackColor = True
        ' 
        ' Ch2Gain0
        ' 
        Ch2Gain0.AutoSize = True
        Ch2Gain0.Location = New Point(3, 3)
        Ch2Gain0.Name = "Ch2Gain0"
        Ch2Gain0.Size = New Size(35, 16)
        Ch2Gain0.TabIndex = 0
        Ch2Gain0.TabStop = True
        Ch2Gain0.Text = "*1"
        Ch2Gain0.UseVisualStyleBackColor = True
        ' 
        ' label3
        ' 
        label3.AutoSize = True
        label3.Location = New Point(16, 25)
        label3.Name = "label3"
        label3.Size = New Size(61, 12)
        label3.TabIndex = 0
        label3.Text = "ベースレート"
        ' 
        ' panel4
        ' 
        panel4.Controls.Add(Ch2Gain2)
        panel4.Controls.Add(Ch2Gain1)
        panel4.Controls.Add(Ch2Gain0)
        panel4.Location = New Point(62, 78)
        panel4.Name = "panel4"
        panel4.Size = New Size(135, 24)
        panel4.TabIndex = 4
        ' 
        ' Ch2Gain2
        ' 
        Ch2Gain2.AutoSize = True
        Ch2Gain2.Location = New Point(88, 3)
        Ch2Gain2.Name = "Ch2Gain2"
        Ch2Gain2.Size = New Size(41, 16)
        Ch2Gain2.TabIndex = 2
        Ch2Gain2.TabStop = True
        Ch2Gain2.Text = "*10"
        Ch2Gain2.UseVisualStyleBackColor = True
        ' 
        ' AdInputGr2
        ' 
        AdInputGr2.Controls.Add(panel4)
        AdInputGr2.Controls.Add(label9)
        AdInputGr2.Controls.Add(panel5)
        AdInputGr2.Controls.Add(label10)
        AdInputGr2.Controls.Add(label11)
        AdInputGr2.Controls.Add(panel6)
        AdInputGr2.Location = New Point(212, 216)
        AdInputGr2.Name = "AdInputGr2"
        AdInputGr2.Size = New Size(203, 109)
        AdInputGr2.TabIndex = 12
        AdInputGr2.TabStop = False
        AdInputGr2.Text = "ADCh2入力設定"
        ' 
        ' label10
        ' 
        label10.AutoSize = True
        label10.Location = New Point(16, 52)
        label10.Name = "label10"
        label10.Size = New Size(29, 12)
        label10.TabIndex = 2
        label10.Text = "結合"
        ' 
        ' label11
        ' 
        label11.AutoSize = True
        label11.Location = New Point(16, 23)
        label11.Name = "label11"
        label11.Size = New Size(41, 12)
        label11.TabIndex = 1
        label11.Text = "減衰器"
        ' 
        ' panel6
        ' 
        panel6.Controls.Add(Ch2Att10)
        panel6.Controls.Add(Ch2Att1)
        panel6.Location = New Point(63, 18)
        panel6.Name = "panel6"
        panel6.Size = New Size(121, 24)
        panel6.TabIndex = 0
        ' 
        ' Ch2Att10
        ' 
        Ch2Att10.AutoSize = True
        Ch2Att10.Location = New Point(47, 3)
        Ch2Att10.Name = "Ch2Att10"
        Ch2Att10.Size = New Size(53, 16)
        Ch2Att10.TabIndex = 1
        Ch2Att10.TabStop = True
        Ch2Att10.Text = "*1/10"
        Ch2Att10.UseVisualStyleBackColor = True
        ' 
        ' Ch2Att1
        ' 
        Ch2Att1.AutoSize = True
        Ch2Att1.Location = New Point(3, 3)
        Ch2Att1.Name = "Ch2Att1"
        Ch2Att1.Size = New Size(35, 16)
        Ch2Att1.TabIndex = 0
        Ch2Att1.TabStop = True
        Ch2Att1.Text = "*1"
        Ch2Att1.UseVisualStyleBackColor = True
        ' 
        ' AdClockGr
        ' 
        AdClockGr.Controls.Add(AdBaseRateSel)
        AdClockGr.Controls.Add(AdClkSetBtn)
        AdClockGr.Controls.Add(SpsDisp)
        AdClockGr.Controls.Add(label5)
        AdClockGr.Controls.Add(label4)
        AdClockGr.Controls.Add(DivRate)
        AdClockGr.Controls.Add(FilterSel2)
        AdClockGr.Controls.Add(FilterSel1)
        AdClockGr.Controls.Add(label3)
        AdClockGr.Location = New Point(3, 96)
        AdClockGr.Name = "AdClockGr"
        AdClockGr.Size = New Size(412, 114)
        AdClockGr.TabIndex = 10
        AdClockGr.TabStop = False
        AdClockGr.Text = "内部ADクロック"
        ' 
        ' ClockSyncGr
        ' 
        ClockSyncGr.Controls.Add(SyncWaitSel)
        ClockSyncGr.Controls.Add(SyncADClkBtn)
        ClockSyncGr.Controls.Add(SyncNormalSel)
        ClockSyncGr.Location = New Point(3, 46)
        ClockSyncGr.Name = "ClockSyncGr"
        ClockSyncGr.Size = New Size(412, 44)
        ClockSyncGr.TabIndex = 9
        ClockSyncGr.TabStop = False
        ClockSyncGr.Text = "ADクロック同期"
        ' 
        ' SyncWaitSel
        ' 
        SyncWaitSel.AutoSize = True
        SyncWaitSel.Location = New Point(95, 18)
        SyncWaitSel.Name = "SyncWaitSel"
        SyncWaitSel.Size = New Size(71, 16)
        SyncWaitSel.TabIndex = 1
        SyncWaitSel.Text = "調整待機"
        SyncWaitSel.UseVisualStyleBackColor = True
        ' 
        ' SyncADClkBtn
        ' 
        SyncADClkBtn.Location = New Point(215, 15)
        SyncADClkBtn.Name = "SyncADClkBtn"
        SyncADClkBtn.Size = New Size(154, 23)
        SyncADClkBtn.TabIndex = 7
        SyncADClkBtn.Text = "調整実行(単独 or マスター)"
        SyncADClkBtn.UseVisualStyleBackColor = True
        ' 
        ' SyncNormalSel
        ' 
        SyncNormalSel.AutoSize = True
        SyncNormalSel.Location = New Point(18, 18)
        SyncNormalSel.Name = "SyncNormalSel"
        SyncNormalSel.Size = New Size(71, 16)
        SyncNormalSel.TabIndex = 0
        SyncNormalSel.Text = "通常動作"
        SyncNormalSel.UseVisualStyleBackColor = True
        ' 
        ' DisConnectBtn
        ' 
        DisConnectBtn.Location = New Point(339, 11)
        DisConnectBtn.Name = "DisConnectBtn"
        DisConnectBtn.Size = New Size(75, 23)
        DisConnectBtn.TabIndex = 24
        DisConnectBtn.Text = "DisConnect"
        DisConnectBtn.UseVisualStyleBackColor = True
        ' 
        ' ConnectBtn
        ' 
        ConnectBtn.Location = New Point(229, 11)
        ConnectBtn.Name = "ConnectBtn"
        ConnectBtn.Size = New Size(75, 23)
        ConnectBtn.TabIndex = 23
        ConnectBtn.Text = "Connect"
        ConnectBtn.UseVisualStyleBackColor = True
        ' 
        ' label1
        ' 
        label1.AutoSize = True
        label1.Location = New Point(12, 16)
        label1.Name = "label1"
        label1.Size = New Size(75, 12)
        label1.TabIndex = 21
        label1.Text = "Serial number"
        ' 
        ' SmplTimer
        ' 
        ' 
        ' Ch1Att10
        ' 
        Ch1Att10.AutoSize = True
        Ch1Att10.Location = New Point(47, 3)
        Ch1Att10.Name = "Ch1Att10"
        Ch1Att10.Size = New Size(53, 16)
        Ch1Att10.TabIndex = 1
        Ch1Att10.TabStop = True
        Ch1Att10.Text = "*1/10"
        Ch1Att10.UseVisualStyleBackColor = True
        ' 
        ' Ch1Att1
        ' 
        Ch1Att1.AutoSize = True
        Ch1Att1.Location = New Point(3, 3)
        Ch1Att1.Name = "Ch1Att1"
        Ch1Att1.Size = New Size(35, 16)
        Ch1Att1.TabIndex = 0
        Ch1Att1.TabStop = True
        Ch1Att1.Text = "*1"
        Ch1Att1.UseVisualStyleBackColor = True
        ' 
        ' label7
        ' 
        label7.AutoSize = True
        label7.Location = New Point(16, 52)
        label7.Name = "label7"
        label7.Size = New Size(29, 12)
        label7.TabIndex = 2
        label7.Text = "結合"
        ' 
        ' label6
        ' 
        label6.AutoSize = True
        label6.Location = New Point(16, 23)
        label6.Name = "label6"
        label6.Size = New Size(41, 12)
        label6.TabIndex = 1
        label6.Text = "減衰器"
        ' 
        ' panel1
        ' 
        panel1.Controls.Add(Ch1Att10)
        panel1.Controls.Add(Ch1Att1)
        panel1.Location = New Point(63, 18)
        panel1.Name = "panel1"
        panel1.Size = New Size(121, 24)
        panel1.TabIndex = 0
        ' 
        ' Ch1AC
        ' 
        Ch1AC.AutoSize = True
        Ch1AC.Location = New Point(47, 3)
        Ch1AC.Name = "Ch1AC"
        Ch1AC.Size = New Size(39, 16)
        Ch1AC.TabIndex = 1
        Ch1AC.TabStop = True
        Ch1AC.Text = "AC"
        Ch1AC.UseVisualStyleBackColor = True
        ' 
        ' Ch1DC
        ' 
        Ch1DC.AutoSize = True
        Ch1DC.Location = New Point(3, 3)
        Ch1DC.Name = "Ch1DC"
        Ch1DC.Size = New Size(39, 16)
        Ch1DC.TabIndex = 0
        Ch1DC.TabStop = True
        Ch1DC.Text = "DC"
        Ch1DC.UseVisualStyleBackColor = True
        ' 
        ' panel2
        ' 
        panel2.Controls.Add(Ch1AC)
        panel2.Controls.Add(Ch1DC)
        panel2.Location = New Point(62, 47)
        panel2.Name = "panel2"
        panel2.Size = New Size(121, 24)
        panel2.TabIndex = 2
        ' 
        ' Ch1Gain2
        ' 
        Ch1Gain2.AutoSize = True
        Ch1Gain2.Location = New Point(88, 3)
        Ch1Gain2.Name = "Ch1Gain2"
        Ch1Gain2.Size = New Size(41, 16)
        Ch1Gain2.TabIndex = 2
        Ch1Gain2.TabStop = True
        Ch1Gain2.Text = "*10"
        Ch1Gain2.UseVisualStyleBackColor = True
        ' 
        ' Ch1Gain1
        ' 
        Ch1Gain1.AutoSize = True
        Ch1Gain1.Location = New Point(47, 3)
        Ch1Gain1.Name = "Ch1Gain1"
        Ch1Gain1.Size = New Size(35, 16)
        Ch1Gain1.TabIndex = 1
        Ch1Gain1.TabStop = True
        Ch1Gain1.Text = "*3"
        Ch1Gain1.UseVisualStyleBackColor = True
        ' 
        ' Ch1Gain0
        ' 
        Ch1Gain0.AutoSize = True
        Ch1Gain0.Location = New Point(3, 3)
        Ch1Gain0.Name = "Ch1Gain0"
        Ch1Gain0.Size = New Size(35, 16)
        Ch1Gain0.TabIndex = 0
        Ch1Gain0.TabStop = True
        Ch1Gain0.Text = "*1"
        Ch1Gain0.UseVisualStyleBackColor = True
        ' 
        ' label8
        ' 
        label8.AutoSize = True
        label8.Location = New Point(16, 81)
        label8.Name = "label8"
        label8.Size = New Size(41, 12)
        label8.TabIndex = 4
        label8.Text = "増幅器"
        ' 
        ' panel3
        ' 
        panel3.Controls.Add(Ch1Gain2)
        panel3.Controls.Add(Ch1Gain1)
        panel3.Controls.Add(Ch1Gain0)
        panel3.Location = New Point(62, 76)
        panel3.Name = "panel3"
        panel3.Size = New Size(135, 24)
        panel3.TabIndex = 3
        ' 
        ' AdInputGr1
        ' 
        AdInputGr1.Controls.Add(label8)
        AdInputGr1.Controls.Add(panel3)
        AdInputGr1.Controls.Add(panel2)
        AdInputGr1.Controls.Add(label7)
        AdInputGr1.Controls.Add(label6)
        AdInputGr1.Controls.Add(panel1)
        AdInputGr1.Location = New Point(3, 216)
        AdInputGr1.Name = "AdInputGr1"
        AdInputGr1.Size = New Size(203, 109)
        AdInputGr1.TabIndex = 11
        AdInputGr1.TabStop = False
        AdInputGr1.Text = "ADCh1入力設定"
        ' 
        ' label2
        ' 
        label2.AutoSize = True
        label2.Location = New Point(16, 24)
        label2.Name = "label2"
        label2.Size = New Size(56, 12)
        label2.TabIndex = 0
        label2.Text = "トリガタイプ"
        ' 
        ' label18
        ' 
        label18.AutoSize = True
        label18.Location = New Point(16, 109)
        label18.Name = "label18"
        label18.Size = New Size(57, 12)
        label18.TabIndex = 20
        label18.Text = "状態(Ch2)"
        ' 
        ' SmplStatus2
        ' 
        SmplStatus2.Location = New Point(88, 106)
        SmplStatus2.Name = "SmplStatus2"
        SmplStatus2.ReadOnly = True
        SmplStatus2.Size = New Size(313, 19)
        SmplStatus2.TabIndex = 19
        ' 
        ' PreTrg
        ' 
        PreTrg.Location = New Point(87, 56)
        PreTrg.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        PreTrg.Name = "PreTrg"
        PreTrg.Size = New Size(120, 19)
        PreTrg.TabIndex = 18
        ' 
        ' label17
        ' 
        label17.AutoSize = True
        label17.Location = New Point(16, 58)
        label17.Name = "label17"
        label17.Size = New Size(48, 12)
        label17.TabIndex = 17
        label17.Text = "プレトリガ"
        ' 
        ' ErrorStatus
        ' 
        ErrorStatus.Location = New Point(226, 527)
        ErrorStatus.Name = "ErrorStatus"
        ErrorStatus.ReadOnly = True
        ErrorStatus.Size = New Size(177, 19)
        ErrorStatus.TabIndex = 19
        ' 
        ' SamplingGr
        ' 
        SamplingGr.Controls.Add(label18)
        SamplingGr.Controls.Add(SmplStatus2)
        SamplingGr.Controls.Add(PreTrg)
        SamplingGr.Controls.Add(label17)
        SamplingGr.Controls.Add(SoftTriggerBtn)
        SamplingGr.Controls.Add(label16)
        SamplingGr.Controls.Add(SmplStopBtn)
        SamplingGr.Controls.Add(SmplStartBtn)
        SamplingGr.Controls.Add(SmplStatus1)
        SamplingGr.Location = New Point(3, 472)
        SamplingGr.Name = "SamplingGr"
        SamplingGr.Size = New Size(412, 127)
        SamplingGr.TabIndex = 15
        SamplingGr.TabStop = False
        SamplingGr.Text = "サンプリング"
        ' 
        ' SoftTriggerBtn
        ' 
        SoftTriggerBtn.Location = New Point(325, 18)
        SoftTriggerBtn.Name = "SoftTriggerBtn"
        SoftTriggerBtn.Size = New Size(75, 23)
        SoftTriggerBtn.TabIndex = 2
        SoftTriggerBtn.Text = "トリガ"
        SoftTriggerBtn.UseVisualStyleBackColor = True
        ' 
        ' label16
        ' 
        label16.AutoSize = True
        label16.Location = New Point(16, 82)
        label16.Name = "label16"
        label16.Size = New Size(57, 12)
        label16.TabIndex = 16
        label16.Text = "状態(Ch1)"
        ' 
        ' SmplStopBtn
        ' 
        SmplStopBtn.Location = New Point(165, 18)
        SmplStopBtn.Name = "SmplStopBtn"
        SmplStopBtn.Size = New Size(75, 23)
        SmplStopBtn.TabIndex = 1
        SmplStopBtn.Text = "停止"
        SmplStopBtn.UseVisualStyleBackColor = True
        ' 
        ' SmplStartBtn
        ' 
        SmplStartBtn.Location = New Point(88, 18)
        SmplStartBtn.Name = "SmplStartBtn"
        SmplStartBtn.Size = New Size(75, 23)
        SmplStartBtn.TabIndex = 0
        SmplStartBtn.Text = "開始"
        SmplStartBtn.UseVisualStyleBackColor = True
        ' 
        ' SmplStatus1
        ' 
        SmplStatus1.Location = New Point(87, 81)
        SmplStatus1.Name = "SmplStatus1"
        SmplStatus1.ReadOnly = True
        SmplStatus1.Size = New Size(313, 19)
        SmplStatus1.TabIndex = 15
        ' 
        ' DOutSetBtn
        ' 
        DOutSetBtn.Location = New Point(17, 39)
        DOutSetBtn.Name = "DOutSetBtn"
        DOutSetBtn.Size = New Size(75, 23)
        DOutSetBtn.TabIndex = 4
        DOutSetBtn.Text = "Set"
        DOutSetBtn.UseVisualStyleBackColor = True
        ' 
        ' DOut3Chk
        ' 
        DOut3Chk.AutoSize = True
        DOut3Chk.Location = New Point(155, 17)
        DOut3Chk.Name = "DOut3Chk"
        DOut3Chk.Size = New Size(30, 16)
        DOut3Chk.TabIndex = 3
        DOut3Chk.Text = "3"
        DOut3Chk.UseVisualStyleBackColor = True
        ' 
        ' DIn0Chk
        ' 
        DIn0Chk.AutoSize = True
        DIn0Chk.Enabled = False
        DIn0Chk.Location = New Point(17, 17)
        DIn0Chk.Name = "DIn0Chk"
        DIn0Chk.Size = New Size(30, 16)
        DIn0Chk.TabIndex = 0
        DIn0Chk.Text = "0"
        DIn0Chk.UseVisualStyleBackColor = True
        ' 
        ' DOut2Chk
        ' 
        DOut2Chk.AutoSize = True
        DOut2Chk.Location = New Point(109, 17)
        DOut2Chk.Name = "DOut2Chk"
        DOut2Chk.Size = New Size(30, 16)
        DOut2Chk.TabIndex = 2
        DOut2Chk.Text = "2"
        DOut2Chk.UseVisualStyleBackColor = True
        ' 
        ' DOut1Chk
        ' 
        DOut1Chk.AutoSize = True
        DOut1Chk.Location = New Point(63, 17)
        DOut1Chk.Name = "DOut1Chk"
        DOut1Chk.Size = New Size(30, 16)
        DOut1Chk.TabIndex = 1
        DOut1Chk.Text = "1"
        DOut1Chk.UseVisualStyleBackColor = True
        ' 
        ' DOut0Chk
        ' 
        DOut0Chk.AutoSize = True
        DOut0Chk.Location = New Point(17, 17)
        DOut0Chk.Name = "DOut0Chk"
        DOut0Chk.Size = New Size(30, 16)
        DOut0Chk.TabIndex = 0
        DOut0Chk.Text = "0"
        DOut0Chk.UseVisualStyleBackColor = True
        ' 
        ' DInReadBtn
        ' 
        DInReadBtn.Location = New Point(17, 39)
        DInReadBtn.Name = "DInReadBtn"
        DInReadBtn.Size = New Size(75, 23)
        DInReadBtn.TabIndex = 4
        DInReadBtn.Text = "Read"
        DInReadBtn.UseVisualStyleBackColor = True
        ' 
        ' DIn3Chk
        ' 
        DIn3Chk.AutoSize = True
        DIn3Chk.Enabled = False
        DIn3Chk.Location = New Point(155, 17)
        DIn3Chk.Name = "DIn3Chk"
        DIn3Chk.Size = New Size(30, 16)
        DIn3Chk.TabIndex = 3
        DIn3Chk.Text = "3"
        DIn3Chk.UseVisualStyleBackColor = True
        ' 
        ' DIn2Chk
        ' 
        DIn2Chk.AutoSize = True
        DIn2Chk.Enabled = False
        DIn2Chk.Location = New Point(109, 17)
        DIn2Chk.Name = "DIn2Chk"
        DIn2Chk.Size = New Size(30, 16)
        DIn2Chk.TabIndex = 2
        DIn2Chk.Text = "2"
        DIn2Chk.UseVisualStyleBackColor = True
        ' 
        ' DIn1Chk
        ' 
        DIn1Chk.AutoSize = True
        DIn1Chk.Enabled = False
        DIn1Chk.Location = New Point(63, 17)
        DIn1Chk.Name = "DIn1Chk"
        DIn1Chk.Size = New Size(30, 16)
        DIn1Chk.TabIndex = 1
        DIn1Chk.Text = "1"
        DIn1Chk.UseVisualStyleBackColor = True
        ' 
        ' DInGr
        ' 
        DInGr.Controls.Add(DInReadBtn)
        DInGr.Controls.Add(DIn3Chk)
        DInGr.Controls.Add(DIn2Chk)
        DInGr.Controls.Add(DIn1Chk)
        DInGr.Controls.Add(DIn0Chk)
        DInGr.Location = New Point(421, 86)
        DInGr.Name = "DInGr"
        DInGr.Size = New Size(247, 78)
        DInGr.TabIndex = 21
        DInGr.TabStop = False
        DInGr.Text = "ディジタル入力"
        ' 
        ' ADCPanel
        ' 
        ADCPanel.Controls.Add(CalibDispGr)
        ADCPanel.Controls.Add(VInGr)
        ADCPanel.Controls.Add(DInGr)
        ADCPanel.Controls.Add(DoutGr)
        ADCPanel.Controls.Add(ErrorStatus)
        ADCPanel.Controls.Add(SamplingGr)
        ADCPanel.Controls.Add(SyncModeGr)
        ADCPanel.Controls.Add(TriggerGr)
        ADCPanel.Controls.Add(ClockSyncGr)
        ADCPanel.Controls.Add(AdClockGr)
        ADCPanel.Controls.Add(AdInputGr2)
        ADCPanel.Controls.Add(AdInputGr1)
        ADCPanel.Location = New Point(3, 40)
        ADCPanel.Name = "ADCPanel"
        ADCPanel.Size = New Size(688, 602)
        ADCPanel.TabIndex = 25
        ' 
        ' CalibDispGr
        ' 
        CalibDispGr.Controls.Add(CalibDisp2)
        CalibDispGr.Controls.Add(label27)
        CalibDispGr.Controls.Add(CalibDisp1)
        CalibDispGr.Controls.Add(label24)
        CalibDispGr.Location = New Point(421, 257)
        CalibDispGr.Name = "CalibDispGr"
        CalibDispGr.Size = New Size(247, 342)
        CalibDispGr.TabIndex = 25
        CalibDispGr.TabStop = False
        CalibDispGr.Text = "校正数値"
        ' 
        ' CalibDisp2
        ' 
        CalibDisp2.BorderStyle = BorderStyle.Fixed3D
        CalibDisp2.Font = New Font("MS UI Gothic", 6.75F)
        CalibDisp2.Location = New Point(48, 183)
        CalibDisp2.Name = "CalibDisp2"
        CalibDisp2.Size = New Size(192, 152)
        CalibDisp2.TabIndex = 4
        CalibDisp2.Text = resources.GetString("CalibDisp2.Text")
        ' 
        ' label27
        ' 
        label27.AutoSize = True
        label27.Location = New Point(6, 184)
        label27.Name = "label27"
        label27.Size = New Size(25, 12)
        label27.TabIndex = 3
        label27.Text = "Ch2"
        ' 
        ' CalibDisp1
        ' 
        CalibDisp1.BorderStyle = BorderStyle.Fixed3D
        CalibDisp1.Font = New Font("MS UI Gothic", 6.75F)
        CalibDisp1.Location = New Point(48, 25)
        CalibDisp1.Name = "CalibDisp1"
        CalibDisp1.Size = New Size(192, 152)
        CalibDisp1.TabIndex = 2
        CalibDisp1.Text = resources.GetString("CalibDisp1.Text")
        ' 
        ' label24
        ' 
        label24.AutoSize = True
        label24.Location = New Point(6, 26)
        label24.Name = "label24"
        label24.Size = New Size(25, 12)
        label24.TabIndex = 1
        label24.Text = "Ch1"
        ' 
        ' VInGr
        ' 
        VInGr.Controls.Add(label23)
        VInGr.Controls.Add(label22)
        VInGr.Controls.Add(VInTxt2)
        VInGr.Controls.Add(VInTxt1)
        VInGr.Controls.Add(label21)
        VInGr.Controls.Add(label20)
        VInGr.Location = New Point(421, 170)
        VInGr.Name = "VInGr"
        VInGr.Size = New Size(247, 81)
        VInGr.TabIndex = 24
        VInGr.TabStop = False
        VInGr.Text = "入力電圧値"
        ' 
        ' label23
        ' 
        label23.AutoSize = True
        label23.Location = New Point(153, 54)
        label23.Name = "label23"
        label23.Size = New Size(21, 12)
        label23.TabIndex = 18
        label23.Text = "[V]"
        ' 
        ' label22
        ' 
        label22.AutoSize = True
        label22.Location = New Point(153, 30)
        label22.Name = "label22"
        label22.Size = New Size(21, 12)
        label22.TabIndex = 17
        label22.Text = "[V]"
        ' 
        ' VInTxt2
        ' 
        VInTxt2.Location = New Point(48, 52)
        VInTxt2.Name = "VInTxt2"
        VInTxt2.ReadOnly = True
        VInTxt2.Size = New Size(91, 19)
        VInTxt2.TabIndex = 16
        VInTxt2.Text = " 00.00000000"
        ' 
        ' VInTxt1
        ' 
        VInTxt1.Location = New Point(48, 27)
        VInTxt1.Name = "VInTxt1"
        VInTxt1.ReadOnly = True
        VInTxt1.Size = New Size(91, 19)
        VInTxt1.TabIndex = 15
        VInTxt1.Text = " 00.00000000"
        ' 
        ' label21
        ' 
        label21.AutoSize = True
        label21.Location = New Point(17, 54)
        label21.Name = "label21"
        label21.Size = New Size(25, 12)
        label21.TabIndex = 1
        label21.Text = "Ch2"
        ' 
        ' label20
        ' 
        label20.AutoSize = True
        label20.Location = New Point(17, 30)
        label20.Name = "label20"
        label20.Size = New Size(25, 12)
        label20.TabIndex = 0
        label20.Text = "Ch1"
        ' 
        ' DoutGr
        ' 
        DoutGr.Controls.Add(DOutSetBtn)
        DoutGr.Controls.Add(DOut3Chk)
        DoutGr.Controls.Add(DOut2Chk)
        DoutGr.Controls.Add(DOut1Chk)
        DoutGr.Controls.Add(DOut0Chk)
        DoutGr.Location = New Point(421, 3)
        DoutGr.Name = "DoutGr"
        DoutGr.Size = New Size(247, 77)
        DoutGr.TabIndex = 20
        DoutGr.TabStop = False
        DoutGr.Text = "ディジタル出力"
        ' 
        ' SyncModeGr
        ' 
        SyncModeGr.Controls.Add(SyncModeSetBtn)
        SyncModeGr.Controls.Add(SyncModeSel)
        SyncModeGr.Location = New Point(3, 3)
        SyncModeGr.Name = "SyncModeGr"
        SyncModeGr.Size = New Size(412, 39)
        SyncModeGr.TabIndex = 13
        SyncModeGr.TabStop = False
        SyncModeGr.Text = "同期モード"
        ' 
        ' SyncModeSetBtn
        ' 
        SyncModeSetBtn.Location = New Point(325, 10)
        SyncModeSetBtn.Name = "SyncModeSetBtn"
        SyncModeSetBtn.Size = New Size(75, 23)
        SyncModeSetBtn.TabIndex = 6
        SyncModeSetBtn.Text = "Set"
        SyncModeSetBtn.UseVisualStyleBackColor = True
        ' 
        ' SyncModeSel
        ' 
        SyncModeSel.DropDownStyle = ComboBoxStyle.DropDownList
        SyncModeSel.FormattingEnabled = True
        SyncModeSel.Items.AddRange(New Object() {"単独動作", "同期動作(マスター)", "同期動作(スレーブ)"})
        SyncModeSel.Location = New Point(62, 13)
        SyncModeSel.Name = "SyncModeSel"
        SyncModeSel.Size = New Size(121, 20)
        SyncModeSel.TabIndex = 4
        ' 
        ' TriggerGr
        ' 
        TriggerGr.Controls.Add(label19)
        TriggerGr.Controls.Add(HysLevel)
        TriggerGr.Controls.Add(TrgSetBtn)
        TriggerGr.Controls.Add(label15)
        TriggerGr.Controls.Add(label14)
        TriggerGr.Controls.Add(TrgWndUnder)
        TriggerGr.Controls.Add(TrgWndUpper)
        TriggerGr.Controls.Add(label13)
        TriggerGr.Controls.Add(TrgLevel)
        TriggerGr.Controls.Add(label12)
        TriggerGr.Controls.Add(TrgCh2)
        TriggerGr.Controls.Add(TrgCh1)
        TriggerGr.Controls.Add(TriggerTypeSel)
        TriggerGr.Controls.Add(label2)
        TriggerGr.Location = New Point(3, 331)
        TriggerGr.Name = "TriggerGr"
        TriggerGr.Size = New Size(412, 134)
        TriggerGr.TabIndex = 14
        TriggerGr.TabStop = False
        TriggerGr.Text = "トリガ設定"
        ' 
        ' label19
        ' 
        label19.AutoSize = True
        label19.Location = New Point(213, 56)
        label19.Name = "label19"
        label19.Size = New Size(57, 12)
        label19.TabIndex = 18
        label19.Text = "ヒステリシス"
        ' 
        ' HysLevel
        ' 
        HysLevel.Location = New Point(325, 54)
        HysLevel.Maximum = New Decimal(New Integer() {8388607, 0, 0, 0})
        HysLevel.Minimum = New Decimal(New Integer() {8388608, 0, 0, Integer.MinValue})
        HysLevel.Name = "HysLevel"
        HysLevel.Size = New Size(77, 19)
        HysLevel.TabIndex = 17
        HysLevel.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        ' 
        ' TrgSetBtn
        ' 
        TrgSetBtn.Location = New Point(325, 105)
        TrgSetBtn.Name = "TrgSetBtn"
        TrgSetBtn.Size = New Size(75, 23)
        TrgSetBtn.TabIndex = 16
        TrgSetBtn.Text = "Set"
        TrgSetBtn.UseVisualStyleBackColor = True
        ' 
        ' label15
        ' 
        label15.AutoSize = True
        label15.Location = New Point(213, 81)
        label15.Name = "label15"
        label15.Size = New Size(103, 12)
        label15.TabIndex = 10
        label15.Text = "アナログトリガ範囲下"
        ' 
        ' label14
        ' 
        label14.AutoSize = True
        label14.Location = New Point(16, 81)
        label14.Name = "label14"
        label14.Size = New Size(103, 12)
        label14.TabIndex = 9
        label14.Text = "アナログトリガ範囲上"
        ' 
        ' TrgWndUnder
        ' 
        TrgWndUnder.Location = New Point(325, 79)
        TrgWndUnder.Maximum = New Decimal(New Integer() {8388607, 0, 0, 0})
        TrgWndUnder.Minimum = New Decimal(New Integer() {8388608, 0, 0, Integer.MinValue})
        TrgWndUnder.Name = "TrgWndUnder"
        TrgWndUnder.Size = New Size(77, 19)
        TrgWndUnder.TabIndex = 8
        ' 
        ' TrgWndUpper
        ' 
        TrgWndUpper.Location = New Point(128, 79)
        TrgWndUpper.Maximum = New Decimal(New Integer() {8388607, 0, 0, 0})
        TrgWndUpper.Minimum = New Decimal(New Integer() {8388608, 0, 0, Integer.MinValue})
        TrgWndUpper.Name = "TrgWndUpper"
        TrgWndUpper.Size = New Size(77, 19)
        TrgWndUpper.TabIndex = 7
        ' 
        ' label13
        ' 
        label13.AutoSize = True
        label13.Location = New Point(16, 56)
        label13.Name = "label13"
        label13.Size = New Size(96, 12)
        label13.TabIndex = 6
        label13.Text = "アナログトリガレベル"
        ' 
        ' TrgLevel
        ' 
        TrgLevel.Location = New Point(127, 54)
        TrgLevel.Maximum = New Decimal(New Integer() {8388607, 0, 0, 0})
        TrgLevel.Minimum = New Decimal(New Integer() {8388608, 0, 0, Integer.MinValue})
        TrgLevel.Name = "TrgLevel"
        TrgLevel.Size = New Size(77, 19)
        TrgLevel.TabIndex = 5
        ' 
        ' label12
        ' 
        label12.AutoSize = True
        label12.Location = New Point(207, 24)
        label12.Name = "label12"
        label12.Size = New Size(88, 12)
        label12.TabIndex = 4
        label12.Text = "アナログチャンネル"
        ' 
        ' TrgCh2
        ' 
        TrgCh2.AutoSize = True
        TrgCh2.Location = New Point(358, 22)
        TrgCh2.Name = "TrgCh2"
        TrgCh2.Size = New Size(43, 16)
        TrgCh2.TabIndex = 3
        TrgCh2.Text = "Ch2"
        TrgCh2.UseVisualStyleBackColor = True
        ' 
        ' TrgCh1
        ' 
        TrgCh1.AutoSize = True
        TrgCh1.Checked = True
        TrgCh1.Location = New Point(309, 22)
        TrgCh1.Name = "TrgCh1"
        TrgCh1.Size = New Size(43, 16)
        TrgCh1.TabIndex = 2
        TrgCh1.TabStop = True
        TrgCh1.Text = "Ch1"
        TrgCh1.UseVisualStyleBackColor = True
        ' 
        ' TriggerTypeSel
        ' 
        TriggerTypeSel.DropDownStyle = ComboBoxStyle.DropDownList
        TriggerTypeSel.FormattingEnabled = True
        TriggerTypeSel.Items.AddRange(New Object() {"アナログ立上り", "アナログ立下り", "範囲内", "範囲外", "デジタル立上り", "デジタル立下り", "ソフトウェア"})
        TriggerTypeSel.Location = New Point(76, 21)
        TriggerTypeSel.Name = "TriggerTypeSel"
        TriggerTypeSel.Size = New Size(107, 20)
        TriggerTypeSel.TabIndex = 1
        ' 
        ' MonitorTimer
        ' 
        MonitorTimer.Interval = 300
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(694, 651)
        Controls.Add(SerialNumTxt)
        Controls.Add(DisConnectBtn)
        Controls.Add(ConnectBtn)
        Controls.Add(label1)
        Controls.Add(ADCPanel)
        Name = "Form1"
        Text = "TUSB-0224ADM Sample Program"
        CType(DivRate, ComponentModel.ISupportInitialize).EndInit()
        panel5.ResumeLayout(False)
        panel5.PerformLayout()
        panel4.ResumeLayout(False)
        panel4.PerformLayout()
        AdInputGr2.ResumeLayout(False)
        AdInputGr2.PerformLayout()
        panel6.ResumeLayout(False)
        panel6.PerformLayout()
        AdClockGr.ResumeLayout(False)
        AdClockGr.PerformLayout()
        ClockSyncGr.ResumeLayout(False)
        ClockSyncGr.PerformLayout()
        panel1.ResumeLayout(False)
        panel1.PerformLayout()
        panel2.ResumeLayout(False)
        panel2.PerformLayout()
        panel3.ResumeLayout(False)
        panel3.PerformLayout()
        AdInputGr1.ResumeLayout(False)
        AdInputGr1.PerformLayout()
        CType(PreTrg, ComponentModel.ISupportInitialize).EndInit()
        SamplingGr.ResumeLayout(False)
        SamplingGr.PerformLayout()
        DInGr.ResumeLayout(False)
        DInGr.PerformLayout()
        ADCPanel.ResumeLayout(False)
        ADCPanel.PerformLayout()
        CalibDispGr.ResumeLayout(False)
        CalibDispGr.PerformLayout()
        VInGr.ResumeLayout(False)
        VInGr.PerformLayout()
        DoutGr.ResumeLayout(False)
        DoutGr.PerformLayout()
        SyncModeGr.ResumeLayout(False)
        TriggerGr.ResumeLayout(False)
        TriggerGr.PerformLayout()
        CType(HysLevel, ComponentModel.ISupportInitialize).EndInit()
        CType(TrgWndUnder, ComponentModel.ISupportInitialize).EndInit()
        CType(TrgWndUpper, ComponentModel.ISupportInitialize).EndInit()
        CType(TrgLevel, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Private WithEvents SerialNumTxt As TextBox
    Private WithEvents Ch2AC As RadioButton
    Private WithEvents AdBaseRateSel As ComboBox
    Private WithEvents AdClkSetBtn As Button
    Private WithEvents SpsDisp As TextBox
    Private WithEvents label5 As Label
    Private WithEvents label4 As Label
    Private WithEvents DivRate As NumericUpDown
    Private WithEvents FilterSel2 As RadioButton
    Private WithEvents FilterSel1 As RadioButton
    Private WithEvents label9 As Label
    Private WithEvents panel5 As Panel
    Private WithEvents Ch2DC As RadioButton
    Private WithEvents Ch2Gain1 As RadioButton
    Private WithEvents Ch2Gain0 As RadioButton
    Private WithEvents label3 As Label
    Private WithEvents panel4 As Panel
    Private WithEvents Ch2Gain2 As RadioButton
    Private WithEvents AdInputGr2 As GroupBox
    Private WithEvents label10 As Label
    Private WithEvents label11 As Label
    Private WithEvents panel6 As Panel
    Private WithEvents Ch2Att10 As RadioButton
    Private WithEvents Ch2Att1 As RadioButton
    Private WithEvents AdClockGr As GroupBox
    Private WithEvents ClockSyncGr As GroupBox
    Private WithEvents SyncWaitSel As RadioButton
    Private WithEvents SyncADClkBtn As Button
    Private WithEvents SyncNormalSel As RadioButton
    Private WithEvents DisConnectBtn As Button
    Private WithEvents ConnectBtn As Button
    Private WithEvents label1 As Label
    Private WithEvents SmplTimer As Timer
    Private WithEvents Ch1Att10 As RadioButton
    Private WithEvents Ch1Att1 As RadioButton
    Private WithEvents label7 As Label
    Private WithEvents label6 As Label
    Private WithEvents panel1 As Panel
    Private WithEvents Ch1AC As RadioButton
    Private WithEvents Ch1DC As RadioButton
    Private WithEvents panel2 As Panel
    Private WithEvents Ch1Gain2 As RadioButton
    Private WithEvents Ch1Gain1 As RadioButton
    Private WithEvents Ch1Gain0 As RadioButton
    Private WithEvents label8 As Label
    Private WithEvents panel3 As Panel
    Private WithEvents AdInputGr1 As GroupBox
    Private WithEvents label2 As Label
    Private WithEvents label18 As Label
    Private WithEvents SmplStatus2 As TextBox
    Private WithEvents PreTrg As NumericUpDown
    Private WithEvents label17 As Label
    Private WithEvents ErrorStatus As TextBox
    Private WithEvents SamplingGr As GroupBox
    Private WithEvents SoftTriggerBtn As Button
    Private WithEvents label16 As Label
    Private WithEvents SmplStopBtn As Button
    Private WithEvents SmplStartBtn As Button
    Private WithEvents SmplStatus1 As TextBox
    Private WithEvents DOutSetBtn As Button
    Private WithEvents DOut3Chk As CheckBox
    Private WithEvents DIn0Chk As CheckBox
    Private WithEvents DOut2Chk As CheckBox
    Private WithEvents DOut1Chk As CheckBox
    Private WithEvents DOut0Chk As CheckBox
    Private WithEvents DInReadBtn As Button
    Private WithEvents DIn3Chk As CheckBox
    Private WithEvents DIn2Chk As CheckBox
    Private WithEvents DIn1Chk As CheckBox
    Private WithEvents DInGr As GroupBox
    Private WithEvents ADCPanel As Panel
    Private WithEvents DoutGr As GroupBox
    Private WithEvents SyncModeGr As GroupBox
    Private WithEvents SyncModeSetBtn As Button
    Private WithEvents SyncModeSel As ComboBox
    Private WithEvents TriggerGr As GroupBox
    Private WithEvents label19 As Label
    Private WithEvents HysLevel As NumericUpDown
    Private WithEvents TrgSetBtn As Button
    Private WithEvents label15 As Label
    Private WithEvents label14 As Label
    Private WithEvents TrgWndUnder As NumericUpDown
    Private WithEvents TrgWndUpper As NumericUpDown
    Private WithEvents label13 As Label
    Private WithEvents TrgLevel As NumericUpDown
    Private WithEvents label12 As Label
    Private WithEvents TrgCh2 As RadioButton
    Private WithEvents TrgCh1 As RadioButton
    Private WithEvents TriggerTypeSel As ComboBox
    Private WithEvents CalibDispGr As GroupBox
    Private WithEvents CalibDisp2 As Label
    Private WithEvents label27 As Label
    Private WithEvents CalibDisp1 As Label
    Private WithEvents label24 As Label
    Private WithEvents VInGr As GroupBox
    Private WithEvents label23 As Label
    Private WithEvents label22 As Label
    Private WithEvents VInTxt2 As TextBox
    Private WithEvents VInTxt1 As TextBox
    Private WithEvents label21 As Label
    Private WithEvents label20 As Label
    Private WithEvents MonitorTimer As Timer
End Class
End Namespace
