' Builds at run time a tab for reading and writing a charger device's registers: AddControls
' creates and places the register controls, enable check boxes and status groups, and AddIndicator
' adds bit indicators to the fault and OTG groups. Each register control gets WriteCommand and
' ReadCommand as callbacks; ReadCommand stores results in the shared UIFactory table keyed by
' register name. The indicators, the check-box sync, the cell-count guard and the batch write all
' read from that table. A timer tick runs BatchRead and then UpdateIndicators. Check boxes and
' buttons write single commands, and the cell-count radio buttons write per-cell tables after a
' confirmation. SetControlPos re-centres the layout on resize.
Partial Public Class Tab2

#Region "Enumerator Variables"
    ''' <summary>
    ''' Members run 0 to 3 in the same order as the SelRadioIndex values that setRdoBtnStatus maps
    ''' to the 1S to 4S buttons.
    ''' </summary>
    Public Enum RADIO_SEL
        rdo1s
        rdo2S
        rdo3S
        rdo4S
    End Enum

    ''' <summary>
    ''' Values 20 to 28 equal the regCtrl slots that AddControls gives the nine read-status
    ''' controls, in the same order as lblValue, so a member's value is also that control's index in
    ''' regCtrl.
    ''' </summary>
    Public Enum READ_REG
        CUR_ILIM_VAL = 20
        SEL_ILIM_VAL = 21
        IACP_VAL = 22
        IBATP_VAL = 23
        IBATP_AVE_VAL = 24
        VBAT_VAL = 25
        VBAT_AVE_VAL = 26
        VSYS_VAL = 27
        VSYS_AVE_VAL = 28
    End Enum

    ''' <summary>
    ''' Each BIT_* enum is used as an index into the matching indicator array, so its member order
    ''' must stay the same as the name order of the parallel arrays built in AddIndicator;
    ''' UpdateIndicators depends on this.
    ''' </summary>
    Public Enum BIT_OTG_INDICATOR
        OTG
    End Enum

    ''' <summary>
    ''' Order is VACP_DET 0, VCC_OVP 1, VCC_CLPS 2, VCC_DET 3, matching VCCkRegInfo, so
    ''' bitVCCIndicator(VCC_CLPS) is the indicator built from the VCCbit entry 9.
    ''' </summary>
    Public Enum BIT_VCC_INDICATOR
        VACP_DET
        VCC_OVP
        VCC_CLPS
        VCC_DET
    End Enum

    ''' <summary>
    ''' VBUS_CPLS is slot 1, the indicator built under the name VBUS_CLPS from the VBUSbit entry 1.
    ''' </summary>
    Public Enum BIT_VBUS_INDICATOR
        VBUS_OVP
        VBUS_CPLS
        VBUS_DET
    End Enum

    ''' <summary>
    ''' Slots 0 to 2 hold the indicators built from the VSYSbit entries 15, 13 and 12.
    ''' </summary>
    Public Enum BIT_VSYS_INDICATOR
        VSYS_OV
        VSYS_SCP
        VSYS_UVN
    End Enum

    ''' <summary>
    ''' Slots 0 to 2 hold the indicators built from the BATbit entries 6, 3 and 0.
    ''' </summary>
    Public Enum BIT_BAT_INDICATOR
        IBAT_SHORT
        VBAT_OV
        DEAD_BAT
    End Enum
#End Region

#Region "Other Variables"
    'Control arrays
    Dim regCtrl(28) As RegisterControl
    ''' <summary>
    ''' Each array's upper bound is its NUM_*_INDICATOR count minus one, because a Visual Basic
    ''' array bound is the last index; regCtrl likewise has 29 slots, 0 to 28, matching 4 + 3 + 7 +
    ''' 2 + 4 + 9 registers.
    ''' </summary>
    Dim bitVBUSIndicator(2) As Indicator
    Dim bitVCCIndicator(3) As Indicator
    Dim bitVSYSIndicator(2) As Indicator
    Dim bitBATIndicator(2) As Indicator
    Dim bitOTGIndicator(0) As Indicator
    ''' <summary>
    ''' Set only in the constructor, after every control is built; all device reads and writes on
    ''' the tab go through it.
    ''' </summary>
    Dim DevClass As Device
    ''' <summary>
    ''' Singleton value table: ReadCommand writes register values into UserInfoValues by name, and
    ''' UpdateIndicators, setChkBoxStatus, sendRdoBtnRegisters and BatchWrite read from it; its
    ''' SelRadioIndex holds the last confirmed cell-count selection.
    ''' </summary>
    Dim userInfo As UIFactory = UIFactory.Instance
    Dim regInfo As RegisterInfoFactory = RegisterInfoFactory.Instance

    'Group Controls
    Dim grpSelector As GroupBox = New GroupBox
    ''' <summary>
    ''' Sits inside the reverse buck-boost group and holds the single OTG indicator.
    ''' </summary>
    Dim grpOTGBITS As GroupBox = New GroupBox
    ''' <summary>
    ''' These two groups each hold one text box that UpdateIndicators fills with the decoded
    ''' charger-port value.
    ''' </summary>
    Dim grpVBUSUCDSTAT As GroupBox = New GroupBox
    Dim grpVCCUCDSTAT As GroupBox = New GroupBox
    Dim grpSysSetReg As GroupBox = New GroupBox
    Dim grpEXTIADPReg As GroupBox = New GroupBox
    Dim grpBatChgProfReg As GroupBox = New GroupBox
    Dim grpRevBuckBoostReg As GroupBox = New GroupBox
    Dim grpPROCHOTReg As GroupBox = New GroupBox
    Dim grpReadStatReg As GroupBox = New GroupBox
    ''' <summary>
    ''' Spans the lower right of the tab and contains the three indicator groups below, which
    ''' AddIndicator and SetControlPos space evenly across its width.
    ''' </summary>
    Dim grpFaultReg As GroupBox = New GroupBox

    ''' <summary>
    ''' These groups are AutoSize, so their sizes come from the indicators AddIndicator puts in
    ''' them; the fault-group spacing can only be computed after that.
    ''' </summary>
    Dim grpVBUSVCCBITS As GroupBox = New GroupBox   'Indicator Group
    Dim grpVSYSBITS As GroupBox = New GroupBox      'Indicator Group
    Dim grpBATBITS As GroupBox = New GroupBox       'Indicator Group

    'Labels
    Dim lblSlaveAddr As Label = New Label
    Dim lblHexUnit As Label = New Label
    ''' <summary>
    ''' Address captions drawn across the lower border of each fault sub-group; they are positioned
    ''' after the group they label.
    ''' </summary>
    Dim lblVBUSVCCAddr As Label = New Label
    Dim lblVSYSAddr As Label = New Label
    Dim lblBATAddr As Label = New Label

    'Counters for Control Arrays
    Const NUM_SYSREG As Integer = 4
    ''' <summary>
    ''' These counts drive the loops in AddControls and AddIndicator and must match both the name
    ''' arrays there and the array bounds above.
    ''' </summary>
    Const NUM_BATCHGREG As Integer = 7
    ''' <summary>
    ''' Split across two columns: the first loop runs 0 to NUM_READREG - 4, six controls, and the
    ''' second starts at a fixed 6, so the split only works out while the first loop ends at 5.
    ''' </summary>
    Const NUM_READREG As Integer = 9
    Const NUM_EXTIADPREG As Integer = 3
    Const NUM_REVBUCKBOOSTREG As Integer = 2
    Const NUM_PROCHOTREG As Integer = 4
    Const NUM_VBUS_INDICATOR As Integer = 3
    Const NUM_VCC_INDICATOR As Integer = 4
    Const NUM_VSYS_INDICATOR As Integer = 3
    Const NUM_BAT_INDICATOR As Integer = 3
    Const NUM_OTG_INDICATOR As Integer = 1

#End Region
    '----------------------------------Form Controls-----------------------------------------------------
    Sub New(ByVal cDevice As Device)

        ' This call is required by the designer.
        InitializeComponent()

        'Creating the controls, creating the indicators, attaching the device 
        AddControls()
        ' Runs after AddControls because it lays out against the width and height of grpFaultReg,
        ' which AddControls sets.
        AddIndicator()
        ' Neither builder touches the device, but the handlers, the register controls' callbacks
        ' and the timer tick all use DevClass, so it has to be set before any of them runs.
        DevClass = cDevice
        ' One second between BatchRead and UpdateIndicators passes; only the interval is set here,
        ' the timer is not started.
        read_registersTimer.Interval = 1000
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Creates the 29 register controls in a fixed order and places every group at absolute pixel
    ''' positions derived from earlier bounds, so step order matters: a group's size comes from its
    ''' last control, later groups are placed relative to earlier ones, and centred check boxes are
    ''' placed only once their group's width is final.
    ''' </summary>
    Private Sub AddControls()
        Dim tabSize As System.Drawing.Size
        Dim regPt As System.Drawing.Point
        ' Next free regCtrl slot across all groups: system settings 0-3, EXTIADP 4-6, charge
        ' profile 7-13, reverse buck-boost 14-15, PROCHOT 16-19, read status 20-28. Later code
        ' uses slots 15, 19 and 20-28 by number, so inserting a register shifts them.
        Dim indxTrcker As Integer
        Dim xformWidth As Integer
        Dim xformAdd As Double
        Dim i As Integer

        ' Entry i feeds pass i of the matching loop, so each name array's length must equal its
        ' NUM_* count.
        Dim SysSetRegInfo() As String = {"IBUS_LIM_SET", "ICC_LIM_SET", _
                                         "VRECHG_SET", "VBATOVP_SET"}

        Dim BatChgProfRegLbl() As String = {"VSYSREG_SET", "VPRECHG_TH_SET", "VFASTCHG_REG_SET1", _
                                         "ITRICH_SET", "IPRECH_SET", "ICHG_SET", _
                                         "ITERM_SET"}
        ' Same order as READ_REG, which is why regCtrl(20 + i) holds the control for lblValue(i).
        Dim lblValue() As String = {"CUR_ILIM_VAL", "SEL_ILIM_VAL", "IACP_VAL", "IBATP_VAL", "IBATP_AVE_VAL", _
                                    "VBAT_VAL", "VBAT_AVE_VAL", "VSYS_VAL", "VSYS_AVE_VAL"}
        Dim extiadpRegInfo() As String = {"EXTIADP_VAL", "EXTIADP_AVE_VAL", "EXTIADP_TH_SET"}
        Dim revBuckBoostRegInfo() As String = {"IOTG_LIM_SET", "VRBOOST_SET"}
        Dim PROCHOTRegInfo() As String = {"PROCHOT_VSYS_SET", "PROCHOT_IDCHG_SET", _
                                         "PROCHOT_INORM_SET", "PROCHOT_ICRIT_SET"}
        'counter which is only one for the register
        indxTrcker = 0
        'Set Screen Parameters
        tabSize = New Size(1540, 800)

        'System Settings Registers
        grpSysSetReg.BackColor = SystemColors.AppWorkspace
        grpSysSetReg.Text = "System Settings Registers"

        'EXTIADP Group Control
        grpEXTIADPReg.BackColor = SystemColors.AppWorkspace
        grpEXTIADPReg.Text = "EXTIADP Registers"
        grpEXTIADPReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top

        'Battery Setting Current Profile Group Control
        grpBatChgProfReg.BackColor = SystemColors.AppWorkspace
        grpBatChgProfReg.Text = "Battery Charge Profile"
        grpBatChgProfReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top

        'Reverse Buck Boost Settings Group Control
        grpRevBuckBoostReg.BackColor = SystemColors.AppWorkspace
        grpRevBuckBoostReg.Text = "Reverse Buck Boost Registers"
        grpRevBuckBoostReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top

        'PROCHOT Reg Group Control 
        grpPROCHOTReg.BackColor = SystemColors.AppWorkspace
        grpPROCHOTReg.Text = "PROCHOT Registers"
        grpPROCHOTReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top

        'Read Registers
        grpReadStatReg.BackColor = SystemColors.AppWorkspace
        grpReadStatReg.Text = "Read Status Registers"
        ' Anchored on all four sides, unlike the other groups, so it takes up any change in both
        ' width and height; SetControlPos then re-centres its columns.
        grpReadStatReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Right


        'Fault Reg Group Control
        grpFaultReg.BackColor = SystemColors.AppWorkspace
        grpFaultReg.Text = "Fault Registers"
        ' Anchored left, right and bottom, so it keeps its distance from the bottom edge and
        ' stretches in width; SetControlPos then respaces its sub-groups.
        grpFaultReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

        'Location of the group control
        regPt.X = 10
        regPt.Y = 20

        'group sizing
        For i = 0 To NUM_SYSREG - 1 'Ibus_Lim_Set, Icc_Lim_Set, Vrechg_set, Vbatovp_set
            ' The two callbacks let the control write and read its own register through DevClass.
            regCtrl(indxTrcker) = New RegisterControl(SysSetRegInfo(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width, regCtrl(indxTrcker).Height)
            grpSysSetReg.Controls.Add(regCtrl(indxTrcker))
            ' Controls are stacked with no gap: each next Y is the previous Y plus the control's
            ' Height.
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height
            indxTrcker = indxTrcker + 1
        Next
        ' Uses the last system control's X plus 17 and the running Y just past the stack, so
        ' ALLRST and then OTPLD sit directly below the four registers.
        btnAllRst.SetBounds(regCtrl(indxTrcker - 1).Location.X + 17, regPt.Y - 1, 70, 23)
        btnAllRst.UseVisualStyleBackColor = True
        btnAllRst.Text = "ALLRST"
        grpSysSetReg.Controls.Add(btnAllRst)

        btnOtpLd.SetBounds(btnAllRst.Location.X + btnAllRst.Width + 15, btnAllRst.Location.Y, 70, 23)
        btnOtpLd.UseVisualStyleBackColor = True
        btnOtpLd.Text = "OTPLD"
        grpSysSetReg.Controls.Add(btnOtpLd)

        ' Sized from its contents: width is one control width plus 15, and height reaches 4 pixels
        ' past the bottom of OTPLD.
        grpSysSetReg.SetBounds(1, 3, regCtrl(indxTrcker - 1).Width + 15, btnOtpLd.Location.Y + btnOtpLd.Height + 4)
        'End System Settings Registers


        'Location of the group control - EXTIADP
        regPt.X = 25
        regPt.Y = 20

        For i = 0 To NUM_EXTIADPREG - 1
            regCtrl(indxTrcker) = New RegisterControl(extiadpRegInfo(i), AddressOf WriteCommand, AddressOf ReadCommand)
            ' EXTIADP controls are drawn 27 pixels narrower and 26 shorter than their natural
            ' size, and the Y step below uses that reduced Height plus 10.
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width - 27, regCtrl(indxTrcker).Height - 26)
            grpEXTIADPReg.Controls.Add(regCtrl(indxTrcker))
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height + 10
            indxTrcker = indxTrcker + 1
        Next

        ' Placed 39 right of the last EXTIADP control and 20 below the running Y.
        chkBoxEXTIADPEN.SetBounds(regCtrl(indxTrcker - 1).Location.X + 39, regPt.Y + 20, chkBoxEXTIADPEN.Width, chkBoxEXTIADPEN.Height)
        chkBoxEXTIADPEN.Text = "EXTIADPEN"
        ' IndianRed marks the unchecked state; the CheckedChanged handlers switch to ForestGreen
        ' when checked and back when cleared.
        chkBoxEXTIADPEN.BackColor = Color.IndianRed
        chkBoxEXTIADPEN.Appearance = Appearance.Button
        chkBoxEXTIADPEN.FlatStyle = FlatStyle.Flat
        chkBoxEXTIADPEN.TextAlign = ContentAlignment.MiddleCenter
        chkBoxEXTIADPEN.UseVisualStyleBackColor = False
        chkBoxEXTIADPEN.AutoSize = True
        grpEXTIADPReg.Controls.Add(chkBoxEXTIADPEN)

        ' Directly under the system group, 3 pixels apart, with the same X and width and a fixed
        ' height of 377.
        grpEXTIADPReg.SetBounds(grpSysSetReg.Location.X, grpSysSetReg.Location.Y + grpSysSetReg.Height + 3, grpSysSetReg.Width, 377)
        'End of EXTIADP Group Control

        'Location of the group control - BattChg
        regPt.X = 10
        regPt.Y = 20

        For i = 0 To NUM_BATCHGREG - 1
            regCtrl(indxTrcker) = New RegisterControl(BatChgProfRegLbl(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width, regCtrl(indxTrcker).Height)
            grpBatChgProfReg.Controls.Add(regCtrl(indxTrcker))
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height
            indxTrcker = indxTrcker + 1
        Next

        grpSelector.Text = "Selector"
        grpBatChgProfReg.Controls.Add(grpSelector)
        ' Placed at the last charge-profile control's X minus 4, immediately below the stack, with
        ' a fixed 200 by 41 size.
        grpSelector.SetBounds(regCtrl(indxTrcker - 1).Location.X - 4, regPt.Y, 200, 41)
        'radio buttons
        radiobtn1S.Text = "1S"
        radiobtn1S.AutoSize = True
        ' Mono leaves an AutoSize radio button at its default size, so it takes its preferred one.
        radiobtn1S.Size = radiobtn1S.PreferredSize
        grpSelector.Controls.Add(radiobtn1S)
        ' Buttons start packed side by side from X 11; SetControlPos spreads them evenly across
        ' the selector when the tab is resized.
        radiobtn1S.SetBounds(11, 15, radiobtn1S.Width, radiobtn1S.Height)

        radiobtn2S.Text = "2S"
        ' 2S starts checked, the same default that setRdoBtnDefault restores; setting Checked in
        ' code raises no Click, so nothing is sent to the device.
        radiobtn2S.Checked = True
        radiobtn2S.AutoSize = True
        radiobtn2S.Size = radiobtn2S.PreferredSize
        grpSelector.Controls.Add(radiobtn2S)
        radiobtn2S.SetBounds(radiobtn1S.Location.X + radiobtn1S.Width, 15, radiobtn2S.Width, radiobtn2S.Height)

        radiobtn3S.Text = "3S"
        radiobtn3S.AutoSize = True
        radiobtn3S.Size = radiobtn3S.PreferredSize
        grpSelector.Controls.Add(radiobtn3S)
        radiobtn3S.SetBounds(radiobtn2S.Location.X + radiobtn2S.Width, 15, radiobtn3S.Width, radiobtn3S.Height)

        radiobtn4S.Text = "4S"
        radiobtn4S.AutoSize = True
        radiobtn4S.Size = radiobtn4S.PreferredSize
        grpSelector.Controls.Add(radiobtn4S)
        radiobtn4S.SetBounds(radiobtn3S.Location.X + radiobtn3S.Width, 15, radiobtn4S.Width, radiobtn4S.Height)

        chkBoxChgEn.Text = "CHG_EN"
        chkBoxChgEn.AutoSize = True
        chkBoxChgEn.BackColor = Color.IndianRed
        chkBoxChgEn.Appearance = Appearance.Button
        chkBoxChgEn.FlatStyle = FlatStyle.Flat
        chkBoxChgEn.TextAlign = ContentAlignment.MiddleCenter
        chkBoxChgEn.UseVisualStyleBackColor = False
        grpBatChgProfReg.Controls.Add(chkBoxChgEn)
        ' Placed 62 right of the selector and 31 below it, using the size AutoSize gave it.
        chkBoxChgEn.SetBounds(grpSelector.Location.X + 62, grpSelector.Location.Y + grpSelector.Height + 31, chkBoxChgEn.Width, chkBoxChgEn.Height)

        ' Starts one pixel right of the system group at the same top, and its height is system
        ' height + 3 + EXTIADP height, so its bottom lines up with the EXTIADP group's bottom.
        grpBatChgProfReg.SetBounds(grpSysSetReg.Location.X + grpSysSetReg.Width + 1, grpSysSetReg.Location.Y, regCtrl(indxTrcker - 1).Width + 15, grpSysSetReg.Height + grpEXTIADPReg.Height + 3)
        'End of BatchChg 

        'Location of the group control - Rev Buck Boost
        regPt.X = 50
        regPt.Y = 40

        For i = 0 To NUM_REVBUCKBOOSTREG - 1
            regCtrl(indxTrcker) = New RegisterControl(revBuckBoostRegInfo(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width, regCtrl(indxTrcker).Height)
            grpRevBuckBoostReg.Controls.Add(regCtrl(indxTrcker))
            ' Twenty-pixel gaps between the two controls; regCtrl(15), the second, is the anchor
            ' the check boxes are placed under later.
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height + 20
            indxTrcker = indxTrcker + 1
        Next

        'initializing the checkbox, button style color and textalign
        chkBoxOTGBOTHEN.Text = "OTG_BOTH_EN"
        chkBoxOTGBOTHEN.AutoSize = True
        chkBoxOTGBOTHEN.BackColor = Color.IndianRed
        chkBoxOTGBOTHEN.Appearance = Appearance.Button
        chkBoxOTGBOTHEN.FlatStyle = FlatStyle.Flat
        chkBoxOTGBOTHEN.TextAlign = ContentAlignment.MiddleCenter
        chkBoxOTGBOTHEN.UseVisualStyleBackColor = False
        ' Added without a position; these boxes are centred only after the group gets its final
        ' width further down.
        grpRevBuckBoostReg.Controls.Add(chkBoxOTGBOTHEN)

        'initializing the checkbox, button style color and textalign
        chkBoxVRBOOSTEN1.Text = "VRBOOST_EN[1]"
        chkBoxVRBOOSTEN1.AutoSize = True
        chkBoxVRBOOSTEN1.BackColor = Color.IndianRed
        chkBoxVRBOOSTEN1.Appearance = Appearance.Button
        chkBoxVRBOOSTEN1.FlatStyle = FlatStyle.Flat
        chkBoxVRBOOSTEN1.TextAlign = ContentAlignment.MiddleCenter
        chkBoxVRBOOSTEN1.UseVisualStyleBackColor = False
        grpRevBuckBoostReg.Controls.Add(chkBoxVRBOOSTEN1)

        'initializing the checkbox, button style color and textalign
        chkBoxVRBOOSTEN0.Text = "VRBOOST_EN[0]"
        chkBoxVRBOOSTEN0.AutoSize = True
        chkBoxVRBOOSTEN0.BackColor = Color.IndianRed
        chkBoxVRBOOSTEN0.Appearance = Appearance.Button
        chkBoxVRBOOSTEN0.FlatStyle = FlatStyle.Flat
        chkBoxVRBOOSTEN0.TextAlign = ContentAlignment.MiddleCenter
        chkBoxVRBOOSTEN0.UseVisualStyleBackColor = False
        grpRevBuckBoostReg.Controls.Add(chkBoxVRBOOSTEN0)

        'initializing the checkbox, button style color and textalign
        chkBoxVRBOOSTTRIG.Text = "VRBOOST_TRIG"
        chkBoxVRBOOSTTRIG.AutoSize = True
        chkBoxVRBOOSTTRIG.BackColor = Color.IndianRed
        chkBoxVRBOOSTTRIG.Appearance = Appearance.Button
        chkBoxVRBOOSTTRIG.FlatStyle = FlatStyle.Flat
        chkBoxVRBOOSTTRIG.TextAlign = ContentAlignment.MiddleCenter
        chkBoxVRBOOSTTRIG.UseVisualStyleBackColor = False
        grpRevBuckBoostReg.Controls.Add(chkBoxVRBOOSTTRIG)

        grpOTGBITS.Text = "OTG_STATUS"
        ' AutoSize here, but its bounds are set explicitly later, below the VRBOOST_TRIG box.
        grpOTGBITS.AutoSize = True

        grpRevBuckBoostReg.Controls.Add(grpOTGBITS)
        'End of RevBuckBoost Group Control 

        'Location of the group control - PROCHOT
        regPt.X = 50
        regPt.Y = 25

        For i = 0 To NUM_PROCHOTREG - 1
            regCtrl(indxTrcker) = New RegisterControl(PROCHOTRegInfo(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width, regCtrl(indxTrcker).Height)
            grpPROCHOTReg.Controls.Add(regCtrl(indxTrcker))
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height
            indxTrcker = indxTrcker + 1
        Next

        'initializing the checkbox, button style color and textalign
        chkBoxPROCHOTEN4.Text = "PROCHOT_EN[4] - VSYS"
        chkBoxPROCHOTEN4.AutoSize = True
        chkBoxPROCHOTEN4.BackColor = Color.IndianRed
        chkBoxPROCHOTEN4.Appearance = Appearance.Button
        chkBoxPROCHOTEN4.FlatStyle = FlatStyle.Flat
        chkBoxPROCHOTEN4.TextAlign = ContentAlignment.MiddleCenter
        chkBoxPROCHOTEN4.UseVisualStyleBackColor = False
        ' The PROCHOT boxes, like the buck-boost ones, get no position until the group width is
        ' known.
        grpPROCHOTReg.Controls.Add(chkBoxPROCHOTEN4)

        'initializing the checkbox, button style color and textalign
        chkBoxPROCHOTEN3.Text = "PROCHOT_EN[3] - IDCHG"
        chkBoxPROCHOTEN3.AutoSize = True
        chkBoxPROCHOTEN3.BackColor = Color.IndianRed
        chkBoxPROCHOTEN3.Appearance = Appearance.Button
        chkBoxPROCHOTEN3.FlatStyle = FlatStyle.Flat
        chkBoxPROCHOTEN3.TextAlign = ContentAlignment.MiddleCenter
        chkBoxPROCHOTEN3.UseVisualStyleBackColor = False
        grpPROCHOTReg.Controls.Add(chkBoxPROCHOTEN3)

        'initializing the checkbox, button style color and textalign
        chkBoxPROCHOTEN2.Text = "PROCHOT_EN[2] - INORM"
        chkBoxPROCHOTEN2.AutoSize = True
        chkBoxPROCHOTEN2.BackColor = Color.IndianRed
        chkBoxPROCHOTEN2.Appearance = Appearance.Button
        chkBoxPROCHOTEN2.FlatStyle = FlatStyle.Flat
        chkBoxPROCHOTEN2.TextAlign = ContentAlignment.MiddleCenter
        chkBoxPROCHOTEN2.UseVisualStyleBackColor = False
        grpPROCHOTReg.Controls.Add(chkBoxPROCHOTEN2)

        'initializing the checkbox, button style color and textalign
        chkBoxPROCHOTEN1.Text = "PROCHOT_EN[1] - ICRIT"
        chkBoxPROCHOTEN1.AutoSize = True
        chkBoxPROCHOTEN1.BackColor = Color.IndianRed
        chkBoxPROCHOTEN1.Appearance = Appearance.Button
        chkBoxPROCHOTEN1.FlatStyle = FlatStyle.Flat
        chkBoxPROCHOTEN1.TextAlign = ContentAlignment.MiddleCenter
        chkBoxPROCHOTEN1.UseVisualStyleBackColor = False
        grpPROCHOTReg.Controls.Add(chkBoxPROCHOTEN1)

        'initializing the checkbox, button style color and textalign
        chkBoxPROCHOTEN0.Text = "PROCHOT_EN[0]"
        chkBoxPROCHOTEN0.AutoSize = True
        chkBoxPROCHOTEN0.BackColor = Color.IndianRed
        chkBoxPROCHOTEN0.Appearance = Appearance.Button
        chkBoxPROCHOTEN0.FlatStyle = FlatStyle.Flat
        chkBoxPROCHOTEN0.TextAlign = ContentAlignment.MiddleCenter
        chkBoxPROCHOTEN0.UseVisualStyleBackColor = False
        grpPROCHOTReg.Controls.Add(chkBoxPROCHOTEN0)
        'End of PROCHOT Group Control

        'Location of the group control - Read Registers
        regPt.X = 65
        regPt.Y = 30
        ' Runs i = 0 to 5, six controls into slots 20 to 25 of the first column.
        For i = 0 To NUM_READREG - 4
            regCtrl(indxTrcker) = New RegisterControl(lblValue(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width - 27, regCtrl(indxTrcker).Height - 26)
            grpReadStatReg.Controls.Add(regCtrl(indxTrcker))
            ' The Y step uses the reduced Height plus 30.
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height + 30
            indxTrcker = indxTrcker + 1
        Next
        ' The second column starts 50 pixels past the first column's reduced width; its three
        ' controls take slots 26 to 28.
        regPt.X = regPt.X + regCtrl(indxTrcker - 1).Width + 50
        regPt.Y = 30
        For i = 6 To NUM_READREG - 1
            regCtrl(indxTrcker) = New RegisterControl(lblValue(i), AddressOf WriteCommand, AddressOf ReadCommand)
            regCtrl(indxTrcker).SetBounds(regPt.X, regPt.Y, regCtrl(indxTrcker).Width - 27, regCtrl(indxTrcker).Height - 26)
            grpReadStatReg.Controls.Add(regCtrl(indxTrcker))
            regPt.Y = regPt.Y + regCtrl(indxTrcker).Height + 30
            indxTrcker = indxTrcker + 1
        Next

        grpVBUSUCDSTAT.Text = "VBUS_UCD_STATUS"
        grpReadStatReg.Controls.Add(grpVBUSUCDSTAT)
        ' Shows "-" until UpdateIndicators sees one of the four known charger-port values.
        txtboxVBUSUCDSTAT.Text = "-"
        txtboxVBUSUCDSTAT.TextAlign = HorizontalAlignment.Center
        grpVBUSUCDSTAT.Controls.Add(txtboxVBUSUCDSTAT)

        grpVCCUCDSTAT.Text = "VCC_UCD_STATUS"
        grpReadStatReg.Controls.Add(grpVCCUCDSTAT)
        txtboxVCCUCDSTAT.Text = "-"
        txtboxVCCUCDSTAT.TextAlign = HorizontalAlignment.Center
        grpVCCUCDSTAT.Controls.Add(txtboxVCCUCDSTAT)

        '----------------------------------- Slave Address and Write All Button-----------------------------------
        'Slave Address Control
        lblSlaveAddr.BackColor = SystemColors.ActiveCaption
        lblSlaveAddr.BorderStyle = BorderStyle.FixedSingle
        lblSlaveAddr.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
        lblSlaveAddr.Text = "Slave Address"
        lblSlaveAddr.AutoSize = True
        lblSlaveAddr.TextAlign = ContentAlignment.MiddleCenter
        lblSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        txtboxSlaveAddr.BackColor = SystemColors.Window
        ' Initial text only; the device's address is changed from this box when it loses focus.
        txtboxSlaveAddr.Text = "09"
        txtboxSlaveAddr.TextAlign = HorizontalAlignment.Center
        ' Two characters keep the typed hex value at most FF, within the Byte range that CByte
        ' needs in the LostFocus handler.
        txtboxSlaveAddr.MaxLength = 2
        txtboxSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        lblHexUnit.BackColor = Color.LightSlateGray
        lblHexUnit.BorderStyle = BorderStyle.FixedSingle
        lblHexUnit.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
        lblHexUnit.Text = "h"
        lblHexUnit.TextAlign = ContentAlignment.MiddleCenter
        lblHexUnit.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        'Write All Button Control
        btnWriteAll.BackColor = SystemColors.Control
        btnWriteAll.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
        btnWriteAll.Text = "Write All"
        btnWriteAll.TextAlign = ContentAlignment.MiddleCenter
        btnWriteAll.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        '-----------------------------------End of Slave Address and Write All Button----------------------------

        '----------------------------------- Fault Group Control Sub-Groups -------------------------------------
        'VBUS/VCC Registers Control
        lblVBUSVCCAddr.BackColor = SystemColors.AppWorkspace
        lblVBUSVCCAddr.ForeColor = Color.White
        lblVBUSVCCAddr.Text = "2h"
        lblVBUSVCCAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblVBUSVCCAddr)

        grpVBUSVCCBITS.BackColor = SystemColors.AppWorkspace
        grpVBUSVCCBITS.Text = "VBUS/VCC_STATUS"
        grpVBUSVCCBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpVBUSVCCBITS)

        'VSYS Registers Control
        lblVSYSAddr.BackColor = SystemColors.AppWorkspace
        lblVSYSAddr.ForeColor = Color.White
        lblVSYSAddr.Text = "1h"
        lblVSYSAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblVSYSAddr)

        grpVSYSBITS.BackColor = SystemColors.AppWorkspace
        grpVSYSBITS.Text = "VSYS_STATUS"
        grpVSYSBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpVSYSBITS)

        'BAT Registers Control
        lblBATAddr.BackColor = SystemColors.AppWorkspace
        lblBATAddr.ForeColor = Color.White
        lblBATAddr.Text = "1h"
        lblBATAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblBATAddr)

        grpBATBITS.BackColor = SystemColors.AppWorkspace
        grpBATBITS.Text = "BAT_STATUS"
        grpBATBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpBATBITS)

        ' Width fills the space from the charge-profile group's right edge to 5 pixels short of
        ' the 1540-pixel tab width; height starts at 125.
        grpFaultReg.Size = New Size(tabSize.Width - grpBatChgProfReg.Location.X - grpBatChgProfReg.Width - 5, 125)
        ' Top at 648, which is the 3-pixel top of the side-by-side groups plus their 645-pixel
        ' height, so it starts just under them; its height grows by the Write All button's height.
        grpFaultReg.SetBounds(grpBatChgProfReg.Location.X + grpBatChgProfReg.Width + 1, 648, grpFaultReg.Width, grpFaultReg.Height + btnWriteAll.Height)

        'Adding the Groups to the Tab
        Me.BackColor = Color.LightSlateGray
        ' The tab is sized to 1540 by 800 here, and the widths computed from tabSize below assume
        ' this size, not the current Width.
        Me.Size = tabSize
        Me.Controls.Add(grpSysSetReg)
        Me.Controls.Add(grpEXTIADPReg)
        Me.Controls.Add(grpBatChgProfReg)
        Me.Controls.Add(grpRevBuckBoostReg)
        Me.Controls.Add(grpPROCHOTReg)
        Me.Controls.Add(grpReadStatReg)
        Me.Controls.Add(grpFaultReg)

        Me.Controls.Add(lblSlaveAddr)
        Me.Controls.Add(txtboxSlaveAddr)
        Me.Controls.Add(lblHexUnit)
        Me.Controls.Add(btnWriteAll)

        ' Placed only now, after every register exists, so regCtrl(indxTrcker - 1) is slot 28, the
        ' last read-status control: the group width is that control's reduced width plus 124, and
        ' its 645 height is reused for the PROCHOT and read groups.
        grpRevBuckBoostReg.SetBounds(grpBatChgProfReg.Location.X + grpBatChgProfReg.Width + 2, grpBatChgProfReg.Location.Y, regCtrl(indxTrcker - 1).Width + 124, 645)

        'CheckBoxes Indicator Group 
        chkBoxOTGBOTHEN.SetBounds(grpRevBuckBoostReg.Width - chkBoxOTGBOTHEN.Width - ((grpRevBuckBoostReg.Width - chkBoxOTGBOTHEN.Width) / 2), regCtrl(15).Location.Y + regCtrl(15).Height + 30, chkBoxOTGBOTHEN.Width, chkBoxOTGBOTHEN.Height)
        ' Each box's X is W - w - (W - w) / 2, which equals (W - w) / 2 and centres it; for a
        ' 300-wide group and a 100-wide box that is 100. The boxes follow each other 30 pixels
        ' apart, starting below regCtrl(15).
        chkBoxVRBOOSTEN1.SetBounds(grpRevBuckBoostReg.Width - chkBoxVRBOOSTEN1.Width - ((grpRevBuckBoostReg.Width - chkBoxVRBOOSTEN1.Width) / 2), chkBoxOTGBOTHEN.Location.Y + chkBoxOTGBOTHEN.Height + 30, chkBoxVRBOOSTEN1.Width, chkBoxVRBOOSTEN1.Height)
        chkBoxVRBOOSTEN0.SetBounds(grpRevBuckBoostReg.Width - chkBoxVRBOOSTEN0.Width - ((grpRevBuckBoostReg.Width - chkBoxVRBOOSTEN0.Width) / 2), chkBoxVRBOOSTEN1.Location.Y + chkBoxVRBOOSTEN1.Height + 30, chkBoxVRBOOSTEN0.Width, chkBoxVRBOOSTEN0.Height)
        chkBoxVRBOOSTTRIG.SetBounds(grpRevBuckBoostReg.Width - chkBoxVRBOOSTTRIG.Width - ((grpRevBuckBoostReg.Width - chkBoxVRBOOSTTRIG.Width) / 2), chkBoxVRBOOSTEN0.Location.Y + chkBoxVRBOOSTEN0.Height + 30, chkBoxVRBOOSTTRIG.Width, chkBoxVRBOOSTTRIG.Height)

        'OTG Bit StatusGroup
        grpOTGBITS.SetBounds(regCtrl(15).Location.X + 31, chkBoxVRBOOSTTRIG.Location.Y + chkBoxVRBOOSTTRIG.Height + 30, 129, 82)

        ' Takes the reverse buck-boost group's width and height and sits 2 pixels to its right.
        grpPROCHOTReg.SetBounds(grpRevBuckBoostReg.Location.X + grpRevBuckBoostReg.Width + 2, grpRevBuckBoostReg.Location.Y, grpRevBuckBoostReg.Width, grpRevBuckBoostReg.Height)

        ' Same centring formula, with 20-pixel steps starting below regCtrl(19), the last PROCHOT
        ' control.
        chkBoxPROCHOTEN4.SetBounds(grpPROCHOTReg.Width - chkBoxPROCHOTEN4.Width - ((grpPROCHOTReg.Width - chkBoxPROCHOTEN4.Width) / 2), regCtrl(19).Location.Y + regCtrl(19).Height + 20, chkBoxPROCHOTEN4.Width, chkBoxPROCHOTEN4.Height)
        chkBoxPROCHOTEN3.SetBounds(grpPROCHOTReg.Width - chkBoxPROCHOTEN3.Width - ((grpPROCHOTReg.Width - chkBoxPROCHOTEN3.Width) / 2), chkBoxPROCHOTEN4.Location.Y + chkBoxPROCHOTEN4.Height + 20, chkBoxPROCHOTEN3.Width, chkBoxPROCHOTEN3.Height)
        chkBoxPROCHOTEN2.SetBounds(grpPROCHOTReg.Width - chkBoxPROCHOTEN2.Width - ((grpPROCHOTReg.Width - chkBoxPROCHOTEN2.Width) / 2), chkBoxPROCHOTEN3.Location.Y + chkBoxPROCHOTEN3.Height + 20, chkBoxPROCHOTEN2.Width, chkBoxPROCHOTEN2.Height)
        chkBoxPROCHOTEN1.SetBounds(grpPROCHOTReg.Width - chkBoxPROCHOTEN1.Width - ((grpPROCHOTReg.Width - chkBoxPROCHOTEN1.Width) / 2), chkBoxPROCHOTEN2.Location.Y + chkBoxPROCHOTEN2.Height + 20, chkBoxPROCHOTEN1.Width, chkBoxPROCHOTEN1.Height)
        chkBoxPROCHOTEN0.SetBounds(grpPROCHOTReg.Width - chkBoxPROCHOTEN0.Width - ((grpPROCHOTReg.Width - chkBoxPROCHOTEN0.Width) / 2), chkBoxPROCHOTEN1.Location.Y + chkBoxPROCHOTEN1.Height + 20, chkBoxPROCHOTEN0.Width, chkBoxPROCHOTEN0.Height)

        ' Fills the remaining width to 5 pixels short of the 1540 tab width and matches the 645
        ' height.
        grpReadStatReg.SetBounds(grpPROCHOTReg.Location.X + grpPROCHOTReg.Width + 2, grpPROCHOTReg.Location.Y, tabSize.Width - grpPROCHOTReg.Location.X - grpPROCHOTReg.Width - 5, grpRevBuckBoostReg.Height)

        'Slave Address location
        lblSlaveAddr.SetBounds(grpEXTIADPReg.Location.X + 10, grpEXTIADPReg.Location.Y + grpEXTIADPReg.Height + 2, 118, 20)

        ' Placed under regCtrl(28) in the right column, 30 pixels down; indxTrcker - 1 is also 28
        ' at this point.
        grpVBUSUCDSTAT.SetBounds(regCtrl(28).Location.X, regCtrl(28).Location.Y + regCtrl(indxTrcker - 1).Height + 30, regCtrl(28).Width, regCtrl(28).Height)
        ' Widened by 5, then centred inside its group with the same (W - w) / 2 rule applied to
        ' both X and Y.
        txtboxVBUSUCDSTAT.Size = New Size(txtboxVBUSUCDSTAT.Width + 5, txtboxVBUSUCDSTAT.Height)
        txtboxVBUSUCDSTAT.SetBounds(grpVBUSUCDSTAT.Width - txtboxVBUSUCDSTAT.Width - ((grpVBUSUCDSTAT.Width - txtboxVBUSUCDSTAT.Width) / 2), grpVBUSUCDSTAT.Height - txtboxVBUSUCDSTAT.Height - ((grpVBUSUCDSTAT.Height - txtboxVBUSUCDSTAT.Height) / 2), txtboxVBUSUCDSTAT.Width, txtboxVBUSUCDSTAT.Height)

        grpVCCUCDSTAT.SetBounds(grpVBUSUCDSTAT.Location.X, grpVBUSUCDSTAT.Location.Y + grpVBUSUCDSTAT.Height + 30, grpVBUSUCDSTAT.Width, grpVBUSUCDSTAT.Height)
        ' The VCC box reuses the VBUS box's position and size, which fits because both groups were
        ' given the same size.
        txtboxVCCUCDSTAT.SetBounds(txtboxVBUSUCDSTAT.Location.X, txtboxVBUSUCDSTAT.Location.Y, txtboxVBUSUCDSTAT.Width, txtboxVBUSUCDSTAT.Height)

        txtboxSlaveAddr.SetBounds(lblSlaveAddr.Location.X + lblSlaveAddr.Width, lblSlaveAddr.Location.Y, 40, 20)
        lblHexUnit.SetBounds(txtboxSlaveAddr.Location.X + txtboxSlaveAddr.Width, txtboxSlaveAddr.Location.Y, 17, 20)
        ' Write All sits under the charge-profile group, 2 pixels above the slave-address row.
        btnWriteAll.SetBounds(grpBatChgProfReg.Location.X + 5, lblHexUnit.Location.Y - 2, 199, 26)

        'for readstatus register 
        xformWidth = grpReadStatReg.Width - (regCtrl(20).Width * 2)
        ' Spare width after two control widths, split into three equal gaps at the left edge,
        ' between the columns and at the right edge; a 600-wide group with 200-wide controls gives
        ' 66.67, placing the left column at 67 and the right at 334 after rounding to whole
        ' pixels.
        xformAdd = xformWidth / 3

        ' Rows pair up as 20 with 26, 21 with 27 and 22 with 28, and each right control is placed
        ' from its left partner's new X.
        regCtrl(20).SetBounds(xformAdd, regCtrl(20).Location.Y, regCtrl(20).Width, regCtrl(20).Height)
        regCtrl(26).SetBounds(regCtrl(20).Location.X + regCtrl(20).Width + xformAdd, regCtrl(26).Location.Y, regCtrl(26).Width, regCtrl(26).Height)
        regCtrl(21).SetBounds(xformAdd, regCtrl(21).Location.Y, regCtrl(21).Width, regCtrl(21).Height)
        regCtrl(27).SetBounds(regCtrl(21).Location.X + regCtrl(21).Width + xformAdd, regCtrl(27).Location.Y, regCtrl(27).Width, regCtrl(27).Height)
        regCtrl(22).SetBounds(xformAdd, regCtrl(22).Location.Y, regCtrl(22).Width, regCtrl(22).Height)
        regCtrl(28).SetBounds(regCtrl(22).Location.X + regCtrl(22).Width + xformAdd, regCtrl(28).Location.Y, regCtrl(28).Width, regCtrl(28).Height)
        ' The charger-port groups follow regCtrl(28) to its new X and keep their Y.
        grpVBUSUCDSTAT.SetBounds(regCtrl(28).Location.X, grpVBUSUCDSTAT.Location.Y, grpVBUSUCDSTAT.Width, grpVBUSUCDSTAT.Height)
        grpVCCUCDSTAT.SetBounds(grpVBUSUCDSTAT.Location.X, grpVCCUCDSTAT.Location.Y, grpVCCUCDSTAT.Width, grpVCCUCDSTAT.Height)

        ' Slots 23 to 25 have no partner and only move to the left column's X.
        regCtrl(23).SetBounds(xformAdd, regCtrl(23).Location.Y, regCtrl(23).Width, regCtrl(23).Height)
        regCtrl(24).SetBounds(xformAdd, regCtrl(24).Location.Y, regCtrl(24).Width, regCtrl(24).Height)
        regCtrl(25).SetBounds(xformAdd, regCtrl(25).Location.Y, regCtrl(25).Width, regCtrl(25).Height)
    End Sub

    ''' <summary>
    ''' Builds every bit indicator from parallel arrays, one entry per indicator, and stacks them in
    ''' their groups. The groups are AutoSize, so only after this can the three fault sub-groups be
    ''' spaced across grpFaultReg.
    ''' </summary>
    Private Sub AddIndicator()
        'Arrays 
        'indicators related to register bits

        'rows x format - count, register info, register bit, register default value
        Dim OTGbitVal() As Integer = {8}
        Dim OTGbit() As Byte = {0}
        Dim OTGRegInfo() As String = {"OTG"}
        ' OTG is the only indicator given a default of 255; all the others pass 1.
        Dim OTGtdefaultVal() As Integer = {255}

        ' Entry i of each of these four arrays goes to indicator i, in the order the
        ' BIT_VBUS_INDICATOR members use to index them.
        Dim VBUSbitVal() As Integer = {0, 0, 1}
        Dim VBUSbit() As Byte = {3, 1, 0}
        Dim VBUSkRegInfo() As String = {"VBUS_OVP", "VBUS_CLPS", "VBUS_DET"}
        Dim VBUSdefaultVal() As Integer = {1, 1, 1}

        'rows x format - count, register info, register bit, register default value
        Dim VCCbitVal() As Integer = {1, 0, 0, 1}
        Dim VCCbit() As Byte = {12, 11, 9, 8}
        Dim VCCkRegInfo() As String = {"VACP_DET", "VCC_OVP", "VCC_CLPS", "VCC_DET"}
        Dim VCCdefaultVal() As Integer = {1, 1, 1, 1}

        'rows x format - count, register info, register bit, register default value
        Dim VSYSbitVal() As Integer = {0, 0, 0}
        Dim VSYSbit() As Byte = {15, 13, 12}
        Dim VSYSkRegInfo() As String = {"VSYS_OV", "VSYS_SCP", "VSYS_UVN"}
        Dim VSYSdefaultVal() As Integer = {1, 1, 1}

        'rows x format - count, register info, register bit, register default value
        Dim BATbitVal() As Integer = {0, 0, 0}
        Dim BATbit() As Byte = {6, 3, 0}
        Dim BATRegInfo() As String = {"IBAT_SHORT", "VBAT_OV", "DEAD_BAT"}
        Dim BATdefaultVal() As Integer = {1, 1, 1}


        'Counters And indicator related
        Dim i As Integer = 0
        Dim xformWidth As Double = 0
        Dim xformHeight As Double = 0
        Dim xformAdd As Double = 0
        Dim xformAdd1 As Double = 0
        Dim regPt As System.Drawing.Point

        'Indicator location
        regPt.X = 8
        regPt.Y = 35

        For i = 0 To NUM_VBUS_INDICATOR - 1
            bitVBUSIndicator(i) = New Indicator(VBUSbitVal(i), VBUSkRegInfo(i), VBUSbit(i), VBUSdefaultVal(i))
            bitVBUSIndicator(i).SetBounds(regPt.X, regPt.Y, bitVBUSIndicator(i).Width, bitVBUSIndicator(i).Height)
            grpVBUSVCCBITS.Controls.Add(bitVBUSIndicator(i))
            ' Indicators are stacked with 5-pixel gaps.
            regPt.Y = regPt.Y + bitVBUSIndicator(i).Height + 5
        Next

        ' VCC indicators form a second column just right of the first VBUS indicator and start 10
        ' pixels higher, at Y 25 instead of 35.
        regPt.X = regPt.X + bitVBUSIndicator(0).Width
        regPt.Y = 25

        For i = 0 To NUM_VCC_INDICATOR - 1
            bitVCCIndicator(i) = New Indicator(VCCbitVal(i), VCCkRegInfo(i), VCCbit(i), VCCdefaultVal(i))
            bitVCCIndicator(i).SetBounds(regPt.X, regPt.Y, bitVCCIndicator(i).Width, bitVCCIndicator(i).Height)
            grpVBUSVCCBITS.Controls.Add(bitVCCIndicator(i))
            regPt.Y = regPt.Y + bitVCCIndicator(i).Height + 5
        Next

        regPt.X = 35
        regPt.Y = 25

        For i = 0 To NUM_VSYS_INDICATOR - 1
            bitVSYSIndicator(i) = New Indicator(VSYSbitVal(i), VSYSkRegInfo(i), VSYSbit(i), VSYSdefaultVal(i))
            bitVSYSIndicator(i).SetBounds(regPt.X, regPt.Y, bitVSYSIndicator(i).Width, bitVSYSIndicator(i).Height)
            grpVSYSBITS.Controls.Add(bitVSYSIndicator(i))
            regPt.Y = regPt.Y + bitVSYSIndicator(i).Height + 5
        Next

        regPt.X = 35
        regPt.Y = 25

        For i = 0 To NUM_BAT_INDICATOR - 1
            bitBATIndicator(i) = New Indicator(BATbitVal(i), BATRegInfo(i), BATbit(i), BATdefaultVal(i))
            bitBATIndicator(i).SetBounds(regPt.X, regPt.Y, bitBATIndicator(i).Width, bitBATIndicator(i).Height)
            grpBATBITS.Controls.Add(bitBATIndicator(i))
            regPt.Y = regPt.Y + bitBATIndicator(i).Height + 5
        Next

        'for the OTG_BITS
        regPt.X = 35
        regPt.Y = 35

        For i = 0 To NUM_OTG_INDICATOR - 1
            bitOTGIndicator(i) = New Indicator(OTGbitVal(i), OTGRegInfo(i), OTGbit(i), OTGtdefaultVal(i))
            bitOTGIndicator(i).SetBounds(regPt.X, regPt.Y, bitOTGIndicator(i).Width, bitOTGIndicator(i).Height)
            grpOTGBITS.Controls.Add(bitOTGIndicator(i))
            regPt.Y = regPt.Y + bitOTGIndicator(i).Height + 5
        Next

        ' Spare fault-group width after the three sub-group widths is split into four equal gaps,
        ' one at each edge and one between each pair; with 900 wide and groups of 300, 150 and
        ' 150, each gap is 75 and the groups start at 75, 450 and 675.
        xformWidth = grpFaultReg.Width - grpVBUSVCCBITS.Width - grpVSYSBITS.Width - grpBATBITS.Width
        xformAdd = xformWidth / 4
        ' The vertical space left by the VBUS/VCC group is halved to centre it, and the other two
        ' groups take the same Y rather than being centred on their own height.
        xformHeight = grpFaultReg.Height - grpVBUSVCCBITS.Height
        xformAdd1 = xformHeight / 2
        grpVBUSVCCBITS.SetBounds(xformAdd, xformAdd1, grpVBUSVCCBITS.Width, grpVBUSVCCBITS.Height)
        ' The label ends 2 pixels inside the group's right edge, and its Y is half its height
        ' above the group's bottom minus 5, so the caption straddles the lower border.
        lblVBUSVCCAddr.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width - lblVBUSVCCAddr.Width - 2, grpVBUSVCCBITS.Location.Y + grpVBUSVCCBITS.Height - (lblVBUSVCCAddr.Height / 2) - 5, lblVBUSVCCAddr.Width, lblVBUSVCCAddr.Height)
        grpVSYSBITS.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width + xformAdd, grpVBUSVCCBITS.Location.Y, grpVSYSBITS.Width, grpVSYSBITS.Height)
        lblVSYSAddr.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width - lblVSYSAddr.Width - 2, grpVSYSBITS.Location.Y + grpVSYSBITS.Height - (lblVSYSAddr.Height / 2) - 5, lblVSYSAddr.Width, lblVSYSAddr.Height)
        grpBATBITS.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width + xformAdd, grpVSYSBITS.Location.Y, grpBATBITS.Width, grpBATBITS.Height)
        lblBATAddr.SetBounds(grpBATBITS.Location.X + grpBATBITS.Width - lblBATAddr.Width - 2, grpBATBITS.Location.Y + grpBATBITS.Height - (lblBATAddr.Height / 2) - 5, lblBATAddr.Width, lblBATAddr.Height)
    End Sub

    ''' <summary>
    ''' Takes the latest stored values from the UIFactory table, lets each indicator test them
    ''' through CheckBitVal, and turns the two charger-port values into text. It reads only what the
    ''' table holds, so it shows whatever the last reads left there; the timer tick calls BatchRead
    ''' right before it.
    ''' </summary>
    Private Sub UpdateIndicators()
        Dim VBUSVal As Integer = userInfo.UserInfoValues("VBUS").Value
        Dim VCCVal As Integer = userInfo.UserInfoValues("VCC").Value
        Dim VSYSVal As Integer = userInfo.UserInfoValues("VSYS").Value
        Dim VBATVal As Integer = userInfo.UserInfoValues("VBAT").Value
        ' The OTG indicator is checked against the CHGSTM_STATE value.
        Dim OTGVal As Integer = userInfo.UserInfoValues("CHGSTM_STATE").Value
        Dim VBUSCHRGPBITVal As Integer = userInfo.UserInfoValues("VBUS_CHGPORT").Value
        Dim VCCCHRGPBITVal As Integer = userInfo.UserInfoValues("VCC_CHGPORT").Value

        ' Each indicator receives the whole register value; picking out its bit is left to
        ' CheckBitVal.
        bitVBUSIndicator(BIT_VBUS_INDICATOR.VBUS_OVP).CheckBitVal(VBUSVal)
        bitVBUSIndicator(BIT_VBUS_INDICATOR.VBUS_CPLS).CheckBitVal(VBUSVal)
        bitVBUSIndicator(BIT_VBUS_INDICATOR.VBUS_DET).CheckBitVal(VBUSVal)

        bitVCCIndicator(BIT_VCC_INDICATOR.VACP_DET).CheckBitVal(VCCVal)
        bitVCCIndicator(BIT_VCC_INDICATOR.VCC_CLPS).CheckBitVal(VCCVal)
        bitVCCIndicator(BIT_VCC_INDICATOR.VCC_OVP).CheckBitVal(VCCVal)
        bitVCCIndicator(BIT_VCC_INDICATOR.VCC_DET).CheckBitVal(VCCVal)

        bitVSYSIndicator(BIT_VSYS_INDICATOR.VSYS_OV).CheckBitVal(VSYSVal)
        bitVSYSIndicator(BIT_VSYS_INDICATOR.VSYS_SCP).CheckBitVal(VSYSVal)
        bitVSYSIndicator(BIT_VSYS_INDICATOR.VSYS_UVN).CheckBitVal(VSYSVal)

        bitBATIndicator(BIT_BAT_INDICATOR.IBAT_SHORT).CheckBitVal(VBATVal)
        bitBATIndicator(BIT_BAT_INDICATOR.VBAT_OV).CheckBitVal(VBATVal)
        bitBATIndicator(BIT_BAT_INDICATOR.DEAD_BAT).CheckBitVal(VBATVal)

        bitOTGIndicator(BIT_OTG_INDICATOR.OTG).CheckBitVal(OTGVal)

        ' Values are matched whole: 0, 4096, 8192 and 12288 are steps of 4096, and any other
        ' value, including one with further bits set, leaves the box showing its previous text.
        Select Case VBUSCHRGPBITVal
            Case 0
                txtboxVBUSUCDSTAT.Text = "No Charger Port"
            Case 4096
                txtboxVBUSUCDSTAT.Text = "SDP"
            Case 8192
                txtboxVBUSUCDSTAT.Text = "CDP"
            Case 12288
                txtboxVBUSUCDSTAT.Text = "DCP"
        End Select

        Select Case VCCCHRGPBITVal
            Case 0
                txtboxVCCUCDSTAT.Text = "No Charger Port"
            Case 4096
                txtboxVCCUCDSTAT.Text = "SDP"
            Case 8192
                txtboxVCCUCDSTAT.Text = "CDP"
            Case 12288
                txtboxVCCUCDSTAT.Text = "DCP"
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every Resize and redoes the evenly spaced layouts that depend on current widths:
    ''' fault sub-groups, read-status columns and the four radio buttons. It repeats the formulas
    ''' used in AddIndicator and at the end of AddControls, so a change to one copy must be made in
    ''' both.
    ''' </summary>
    Private Sub SetControlPos()
        Dim val As Integer
        Dim xformWidth As Integer
        Dim xformAdd As Double
        Dim xformHeight As Integer
        Dim xformAdd1 As Double

        ' Same four-gap spacing and label placement as in AddIndicator.
        xformWidth = grpFaultReg.Width - grpVBUSVCCBITS.Width - grpVSYSBITS.Width - grpBATBITS.Width
        xformAdd = xformWidth / 4
        xformHeight = grpFaultReg.Height - grpVBUSVCCBITS.Height
        xformAdd1 = xformHeight / 2
        grpVBUSVCCBITS.SetBounds(xformAdd, xformAdd1, grpVBUSVCCBITS.Width, grpVBUSVCCBITS.Height)
        lblVBUSVCCAddr.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width - lblVBUSVCCAddr.Width - 2, grpVBUSVCCBITS.Location.Y + grpVBUSVCCBITS.Height - (lblVBUSVCCAddr.Height / 2) - 5, lblVBUSVCCAddr.Width, lblVBUSVCCAddr.Height)
        grpVSYSBITS.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width + xformAdd, grpVBUSVCCBITS.Location.Y, grpVSYSBITS.Width, grpVSYSBITS.Height)
        lblVSYSAddr.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width - lblVSYSAddr.Width - 2, grpVSYSBITS.Location.Y + grpVSYSBITS.Height - (lblVSYSAddr.Height / 2) - 5, lblVSYSAddr.Width, lblVSYSAddr.Height)
        grpBATBITS.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width + xformAdd, grpVSYSBITS.Location.Y, grpBATBITS.Width, grpBATBITS.Height)
        lblBATAddr.SetBounds(grpBATBITS.Location.X + grpBATBITS.Width - lblBATAddr.Width - 2, grpBATBITS.Location.Y + grpBATBITS.Height - (lblBATAddr.Height / 2) - 5, lblBATAddr.Width, lblBATAddr.Height)

        ' Any exception while repositioning the read-status controls is swallowed, and the
        ' radio-button spacing below still runs.
        Try
            'for readstatus register 
            val = grpReadStatReg.Width - (regCtrl(20).Width * 2)
            ' Integer spare width divided by 3; 200 gives 66.67, rounded only when passed to
            ' SetBounds.
            xformAdd = val / 3

            regCtrl(20).SetBounds(xformAdd, regCtrl(20).Location.Y, regCtrl(20).Width, regCtrl(20).Height)
            regCtrl(26).SetBounds(regCtrl(20).Location.X + regCtrl(20).Width + xformAdd, regCtrl(26).Location.Y, regCtrl(26).Width, regCtrl(26).Height)
            regCtrl(21).SetBounds(xformAdd, regCtrl(21).Location.Y, regCtrl(21).Width, regCtrl(21).Height)
            regCtrl(27).SetBounds(regCtrl(21).Location.X + regCtrl(21).Width + xformAdd, regCtrl(27).Location.Y, regCtrl(27).Width, regCtrl(27).Height)
            regCtrl(22).SetBounds(xformAdd, regCtrl(22).Location.Y, regCtrl(22).Width, regCtrl(22).Height)
            regCtrl(28).SetBounds(regCtrl(22).Location.X + regCtrl(22).Width + xformAdd, regCtrl(28).Location.Y, regCtrl(28).Width, regCtrl(28).Height)
            grpVBUSUCDSTAT.SetBounds(regCtrl(28).Location.X, grpVBUSUCDSTAT.Location.Y, grpVBUSUCDSTAT.Width, grpVBUSUCDSTAT.Height)
            grpVCCUCDSTAT.SetBounds(grpVBUSUCDSTAT.Location.X, grpVCCUCDSTAT.Location.Y, grpVCCUCDSTAT.Width, grpVCCUCDSTAT.Height)


            regCtrl(23).SetBounds(xformAdd, regCtrl(23).Location.Y, regCtrl(23).Width, regCtrl(23).Height)
            regCtrl(24).SetBounds(xformAdd, regCtrl(24).Location.Y, regCtrl(24).Width, regCtrl(24).Height)
            regCtrl(25).SetBounds(xformAdd, regCtrl(25).Location.Y, regCtrl(25).Width, regCtrl(25).Height)
        Catch ex As Exception
        End Try

        'for radio buttons
        Dim xf As Double
        ' Five equal gaps share the selector's spare width: a 200-wide selector with four 35-wide
        ' buttons leaves 60, so xf is 12 and the buttons start at 12, 59, 106 and 153.
        val = grpSelector.Width - radiobtn1S.Width - radiobtn2S.Width - radiobtn3S.Width - radiobtn4S.Width
        xf = val / 5
        radiobtn1S.SetBounds(xf, radiobtn1S.Location.Y, radiobtn1S.Width, radiobtn1S.Height)
        radiobtn2S.SetBounds(radiobtn1S.Location.X + radiobtn1S.Width + xf, radiobtn1S.Location.Y, radiobtn2S.Width, radiobtn2S.Height)
        ' All buttons take the Y of 1S so they stay on one row.
        radiobtn3S.SetBounds(radiobtn2S.Location.X + radiobtn2S.Width + xf, radiobtn1S.Location.Y, radiobtn3S.Width, radiobtn3S.Height)
        radiobtn4S.SetBounds(radiobtn3S.Location.X + radiobtn3S.Width + xf, radiobtn1S.Location.Y, radiobtn4S.Width, radiobtn4S.Height)

    End Sub
#Region "Device Related"
    ''' <summary>
    ''' Write a register 
    ''' </summary>
    ''' <remarks>called by the the register opbjects when setting their values based on user inputs. 
    ''' updates the device</remarks>
    Private Sub WriteCommand(ByVal command As String, ByVal value As UInt16)
        Dim bd As Device = DevClass
        ' Given to every RegisterControl; passes the register name and raw value with the flags
        ' True, False, the same pair the check-box handlers use.
        bd.WriteCmd(command, value, True, False)
    End Sub
    ''' <summary>
    ''' reads a register information
    ''' </summary>
    Private Sub ReadCommand(ByVal command As String, Optional ByVal val As UInt16 = 0)
        Dim retval As Integer
        Dim reg As Device = DevClass
        ' Reads with a size argument of 2.
        retval = reg.ReadCmd(command, 2)
        ' A return of -1 is treated as failure and leaves the stored value as it was; any other
        ' value, including 0, replaces the entry under the same register name.
        If retval <> -1 Then
            userInfo.UserInfoValues(command).Value = retval
        End If
    End Sub

    ''' <summary>
    ''' Collects every register whose table entry has ReadWriteProp False, turns each control's
    ''' write-box text into steps, and sends them in one WriteBatch call. lstCmd and WrVals grow
    ''' together by ReDim Preserve, so they stay parallel; if no register qualifies, both stay
    ''' Nothing and are passed as they are.
    ''' </summary>
    Private Sub BatchWrite()
        Dim lstCmd() As String = Nothing
        Dim WrVal As Integer
        Dim WrVals() As Integer = Nothing
        Dim idx As Integer
        Dim RegObj As Object

        idx = 0
        RegObj = Nothing
        For Each itm In regCtrl
            ' RegObj is an Object, so ReadWriteProp, Command and StepData are resolved by late
            ' binding at run time.
            RegObj = userInfo.UserInfoValues(itm.regCmd)
            If RegObj.ReadWriteProp = False Then
                ReDim Preserve lstCmd(idx)
                ReDim Preserve WrVals(idx)
                lstCmd(idx) = RegObj.Command
                ' The text is converted to a number, divided by StepData and rounded to the
                ' nearest Integer on assignment; text 1000 with StepData 64 gives 15.625, stored
                ' as 16. Non-numeric text throws here, nothing catches it, and no batch is sent.
                WrVal = itm.txtboxWrite.Text / RegObj.StepData
                WrVals(idx) = WrVal
                idx = idx + 1
            End If
        Next

        ' Sent with the flags True, False, unlike the cell-table writes in sendRdoBtnRegisters,
        ' which pass False, True.
        DevClass.WriteBatch(lstCmd, WrVals, True, False)
    End Sub

    ''' <summary>
    ''' Reads a fixed list of command codes in one ReadBatch call with a size argument of 2,
    ''' choosing the list by the EXTIADPEN box. The lists differ only in three extra codes, 98, 99
    ''' and 79, right after 64, giving 38 codes instead of 35.
    ''' </summary>
    Private Sub BatchRead()
        ' Lets queued window messages run before the read starts.
        Application.DoEvents()
        Dim lstCmd() As Byte = Nothing
        If chkBoxEXTIADPEN.Checked Then
            Dim nwlst() As Byte = {7, 8, 29, 30, 64, 98, 99, 79, 17, 24, 26, 20, 21, 22, 23, 12, 10, 9, 41, 25, 0, 32, 36, 35, 34, 33, 5, 6, 88, 80, 81, 84, 85, 96, 97, 49, 2, 1}
            lstCmd = nwlst
        Else
            Dim nwlst() As Byte = {7, 8, 29, 30, 64, 17, 24, 26, 20, 21, 22, 23, 12, 10, 9, 41, 25, 0, 32, 36, 35, 34, 33, 5, 6, 88, 80, 81, 84, 85, 96, 97, 49, 2, 1}
            lstCmd = nwlst
        End If

        DevClass.ReadBatch(lstCmd, 2)
    End Sub

    ''' <summary>
    ''' Public; sets the ten enable check boxes from the stored values. Entry i of sortedListCmd
    ''' names the value for chkbox(i), so the two arrays must keep the same order; VRBOOST_TRIG has
    ''' no entry here.
    ''' </summary>
    Public Sub setChkBoxStatus()
        'limiter
        Dim cnt As Integer
        'get its value
        Dim ValueCnt As Integer
        Dim sortedListCmd As String()
        Dim chkbox As CheckBox()
        ' Any exception stops the loop at that box and is swallowed, leaving the later boxes as
        ' they were.
        Try

            sortedListCmd = New String() {"CHG_EN", "EXTIADPEN", "OTG_BOTH_EN", _
                                          "VRBOOST_EN[1]", "VRBOOST_EN[0]", "PROCHOT_EN[4]", _
                                          "PROCHOT_EN[3]", "PROCHOT_EN[2]", "PROCHOT_EN[1]", _
                                          "PROCHOT_EN[0]"}
            chkbox = New CheckBox() {chkBoxChgEn, chkBoxEXTIADPEN, chkBoxOTGBOTHEN, _
                                          chkBoxVRBOOSTEN1, chkBoxVRBOOSTEN0, chkBoxPROCHOTEN4, _
                                          chkBoxPROCHOTEN3, chkBoxPROCHOTEN2, chkBoxPROCHOTEN1, _
                                          chkBoxPROCHOTEN0}

            cnt = 0
            ValueCnt = 0
            'storing all register read to userInfoVals
            For cnt = 0 To (sortedListCmd.Count() - 1)
                ' Any non-zero value checks the box and only 0 clears it. Changing Checked raises
                ' CheckedChanged, whose handler writes 1 or 0 back to the device and recolours the
                ' box, so a sync that flips a box also causes that write.
                ValueCnt = userInfo.UserInfoValues(sortedListCmd(cnt)).Value
                If ValueCnt = 0 Then
                    chkbox(cnt).Checked = False
                Else
                    chkbox(cnt).Checked = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the buttons to the last confirmed selection in SelRadioIndex after a refused or
    ''' cancelled change; values outside 0 to 3 change nothing. Setting Checked in code raises no
    ''' Click, so sendRdoBtnRegisters is not called again.
    ''' </summary>
    Private Sub setRdoBtnStatus()
        Select Case userInfo.SelRadioIndex
            Case 0
                radiobtn1S.Checked = True
            Case 1
                radiobtn2S.Checked = True
            Case 2
                radiobtn3S.Checked = True
            Case 3
                radiobtn4S.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Marks 2S as both the stored and the shown selection without writing anything to the device.
    ''' </summary>
    Private Sub setRdoBtnDefault()
        userInfo.SelRadioIndex = 1
        radiobtn1S.Checked = False
        radiobtn2S.Checked = True
        radiobtn3S.Checked = False
        radiobtn4S.Checked = False
    End Sub

    ''' <summary>
    ''' Compares the clicked selection with SelRadioIndex, the last one written. When they differ,
    ''' it refuses 1S while either average voltage is 5000 or more, otherwise asks for confirmation,
    ''' writes that cell count's table and threshold pair, and stores the new index; a refusal or
    ''' Cancel restores the old buttons. When they match, nothing is written.
    ''' </summary>
    Private Sub sendRdoBtnRegisters()
        'function for handling select bat. button
        Dim sysreg As String()          'vsysval registers, vsysreg, vfastchg register, vbat ovp register
        ' Each row follows sysreg column by column, so a column added to sysreg needs a value in
        ' all four rows. The multi-cell rows are the 1S voltages times the cell count (VFASTCHG
        ' 4200, 8400, 12600, 16800), and ONE_CELL_MODE (bit 11, 2048 in place) is set only in the
        ' 1S row.
        Dim cellval1S As Integer()      'vsysval_th_l value, vsysval_th_h value, vsysreg, vfastchg, vbatovp value
        Dim cellval2S As Integer()
        Dim cellval3S As Integer()
        Dim cellval4S As Integer()

        Dim sysreg2 As String()
        Dim cellreg1S As Integer()
        Dim cellreg2S As Integer()
        Dim cellreg3S As Integer()
        Dim cellreg4S As Integer()

        ' Always overwritten below; when no button is checked, the final Else picks 3, so the 4S
        ' values would be written.
        Dim idx As Integer = 1 'initializes to 2S

        'Register Arrays
        sysreg = New String() {"ONE_CELL_MODE", "VSYSVAL_THL_SET", "VSYSVAL_THH_SET", "VPRECHG_TH_SET", _
                               "VRECHG_SET", "VSYSREG_SET", "VFASTCHG_REG_SET1", "VFASTCHG_REG_SET2", _
                               "VFASTCHG_REG_SET3", "VBATOVP_SET"}
        'Reg for Cell 1S
        cellval1S = New Integer() {2048, 2464, 2752, 1024, 4056, 4480, 4200, 4200, 4200, 4456}
        'Reg for Cell 2S
        cellval2S = New Integer() {0, 4928, 5504, 2048, 8112, 8960, 8400, 8400, 8400, 8912}
        'Reg for Cell 3S
        cellval3S = New Integer() {0, 7392, 8256, 3072, 12168, 13440, 12600, 12600, 12600, 13368}
        'Reg for Cell 4S
        cellval4S = New Integer() {0, 9856, 11008, 4096, 16224, 17920, 16800, 16800, 16800, 17824}

        ' Only the two threshold registers, in the same order as the cellreg arrays.
        sysreg2 = New String() {"VSYSVAL_THL_SET", "VSYSVAL_THH_SET"}

        'Initializing arrays for sending of writing t/vsysset registers 1 - 4s
        cellreg1S = New Integer() {2560, 2752}
        cellreg2S = New Integer() {4928, 5504}
        cellreg3S = New Integer() {4928, 5504}
        cellreg4S = New Integer() {4928, 5504}


        'Get the Currently Selected Radio Button 
        If radiobtn1S.Checked Then
            idx = 0
        ElseIf radiobtn2S.Checked Then
            idx = 1
        ElseIf radiobtn3S.Checked Then
            idx = 2
        Else
            idx = 3
        End If

        'Depending on the change do cell specific registers
        If userInfo.SelRadioIndex <> idx Then
            'check current battery voltage if below 5vm
            If (radiobtn1S.Checked AndAlso (userInfo.UserInfoValues("VBAT_AVE_VAL").Value >= 5000 Or userInfo.UserInfoValues("VSYS_AVE_VAL").Value >= 5000)) Then
                ' Checked only for a switch to 1S: with VBAT_AVE_VAL at 7400 or VSYS_AVE_VAL at
                ' 5000 the selection is refused and setRdoBtnStatus puts the buttons back. Or
                ' evaluates both lookups every time.
                MessageBox.Show("VBAT or VSYS is not less than 5000 mV", "Invalid Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
                setRdoBtnStatus()
            Else
                'pop up message
                If MessageBox.Show("Do you want to change the Battery Selection?", "Confirmation Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                    'Write to Device the equivalent value maps
                    If radiobtn1S.Checked Then
                        ' The table goes first and the pair is written last, so the final
                        ' thresholds are 2560 and 2752 for 1S, and 4928 and 5504 for 2S, 3S and
                        ' 4S, whatever the table held.
                        DevClass.WriteBatch(sysreg, cellval1S, False, True)
                        DevClass.WriteBatch(sysreg2, cellreg1S, False, True)
                        ' SelRadioIndex is updated only after both writes, so it names the cell
                        ' count whose values were just sent.
                        userInfo.SelRadioIndex = 0
                        Exit Sub
                    ElseIf radiobtn2S.Checked Then
                        DevClass.WriteBatch(sysreg, cellval2S, False, True)
                        DevClass.WriteBatch(sysreg2, cellreg2S, False, True)
                        userInfo.SelRadioIndex = 1
                        Exit Sub
                    ElseIf radiobtn3S.Checked Then
                        DevClass.WriteBatch(sysreg, cellval3S, False, True)
                        DevClass.WriteBatch(sysreg2, cellreg3S, False, True)
                        userInfo.SelRadioIndex = 2
                        Exit Sub
                    Else
                        DevClass.WriteBatch(sysreg, cellval4S, False, True)
                        DevClass.WriteBatch(sysreg2, cellreg4S, False, True)
                        userInfo.SelRadioIndex = 3
                        Exit Sub
                    End If

                Else
                    ' Cancel leaves the device untouched and reverts the buttons to the stored
                    ' index.
                    setRdoBtnStatus()
                End If
            End If 'Else for the If gt 5000
        End If 'Else for the If equals radio selector
    End Sub

    ''' <summary>
    ''' Public; calls UpdateWriteTxtBox on all 29 register controls, which radioButton_Click does
    ''' right after a cell-count change.
    ''' </summary>
    Public Sub UpdateWrite()
        For Each reg In regCtrl
            reg.UpdateWriteTxtBox()
        Next
    End Sub

#End Region

#Region "Event Handlers"
    Private Sub btnWriteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAll.Click
        ' Writes every register that qualifies in BatchWrite from its write box in a single batch.
        Me.BatchWrite()
    End Sub

    Private Sub btnAllRst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllRst.Click
        ' Writes 1 to ALLRST with the flags False, False; no stored value or control is refreshed
        ' here.
        DevClass.WriteCmd("ALLRST", 1, False, False)
    End Sub

    Private Sub btnOtpLd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtpLd.Click
        DevClass.WriteCmd("OTPLD", 1, False, False)
        setRdoBtnDefault()
        ' setRdoBtnDefault has just set both SelRadioIndex and the 2S button to index 1, so this
        ' call finds no change and writes no cell table.
        sendRdoBtnRegisters()
    End Sub

    Private Sub chkBoxChgEn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxChgEn.CheckedChanged
        ' Checked writes 1 and turns the button green, unchecked writes 0 and turns it red; every
        ' enable box below follows this pattern with its own register name. It also fires when
        ' code changes Checked, as setChkBoxStatus does.
        If chkBoxChgEn.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("CHG_EN", 1, True, False)
            chkBoxChgEn.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("CHG_EN", 0, True, False)
            chkBoxChgEn.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxExtAdPen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxEXTIADPEN.CheckedChanged
        If chkBoxEXTIADPEN.CheckState = CheckState.Checked Then
            ' The state of this box also decides which code list BatchRead uses on the next tick.
            DevClass.WriteCmd("EXTIADPEN", 1, True, False)
            chkBoxEXTIADPEN.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("EXTIADPEN", 0, True, False)
            chkBoxEXTIADPEN.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxOtgBothEn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxOTGBOTHEN.CheckedChanged
        If chkBoxOTGBOTHEN.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("OTG_BOTH_EN", 1, True, False)
            chkBoxOTGBOTHEN.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("OTG_BOTH_EN", 0, True, False)
            chkBoxOTGBOTHEN.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxVrBoostEn1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxVRBOOSTEN1.CheckedChanged
        If chkBoxVRBOOSTEN1.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("VRBOOST_EN[1]", 1, True, False)
            chkBoxVRBOOSTEN1.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("VRBOOST_EN[1]", 0, True, False)
            chkBoxVRBOOSTEN1.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxVrBoostEn0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxVRBOOSTEN0.CheckedChanged
        If chkBoxVRBOOSTEN0.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("VRBOOST_EN[0]", 1, True, False)
            chkBoxVRBOOSTEN0.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("VRBOOST_EN[0]", 0, True, False)
            chkBoxVRBOOSTEN0.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxVRBOOSTTRIG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxVRBOOSTTRIG.CheckedChanged
        If chkBoxVRBOOSTTRIG.CheckState = CheckState.Checked Then
            ' setChkBoxStatus does not include this box, so it shows only what was last clicked,
            ' not a stored value.
            DevClass.WriteCmd("VRBOOST_TRIG", 1, True, False)
            chkBoxVRBOOSTTRIG.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("VRBOOST_TRIG", 0, True, False)
            chkBoxVRBOOSTTRIG.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxProChotEn4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPROCHOTEN4.CheckedChanged
        If chkBoxPROCHOTEN4.CheckState = CheckState.Checked Then
            ' The four PROCHOT_EN bits each have their own box and are written one at a time,
            ' never together.
            DevClass.WriteCmd("PROCHOT_EN[4]", 1, True, False)
            chkBoxPROCHOTEN4.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("PROCHOT_EN[4]", 0, True, False)
            chkBoxPROCHOTEN4.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxProChotEn3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPROCHOTEN3.CheckedChanged
        If chkBoxPROCHOTEN3.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("PROCHOT_EN[3]", 1, True, False)
            chkBoxPROCHOTEN3.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("PROCHOT_EN[3]", 0, True, False)
            chkBoxPROCHOTEN3.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxProChotEn2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPROCHOTEN2.CheckedChanged
        If chkBoxPROCHOTEN2.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("PROCHOT_EN[2]", 1, True, False)
            chkBoxPROCHOTEN2.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("PROCHOT_EN[2]", 0, True, False)
            chkBoxPROCHOTEN2.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxProChotEn1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPROCHOTEN1.CheckedChanged
        If chkBoxPROCHOTEN1.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("PROCHOT_EN[1]", 1, True, False)
            chkBoxPROCHOTEN1.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("PROCHOT_EN[1]", 0, True, False)
            chkBoxPROCHOTEN1.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub chkBoxProChotEn0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBoxPROCHOTEN0.CheckedChanged
        If chkBoxPROCHOTEN0.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("PROCHOT_EN[0]", 1, True, False)
            chkBoxPROCHOTEN0.BackColor = Color.ForestGreen
        Else
            DevClass.WriteCmd("PROCHOT_EN[0]", 0, True, False)
            chkBoxPROCHOTEN0.BackColor = Color.IndianRed
        End If
    End Sub

    'Radio Button Click Event Handler
    Private Sub radioButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radiobtn1S.Click, radiobtn2S.Click, radiobtn3S.Click, radiobtn4S.Click
        ' Click is handled, not CheckedChanged, so only user clicks start a cell-count change;
        ' code that sets Checked does not.
        sendRdoBtnRegisters()
        ' Runs even when sendRdoBtnRegisters wrote nothing or the change was refused.
        UpdateWrite()
    End Sub

    'Slave Address
    Private Sub txtBoxSlaveAddr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtboxSlaveAddr.LostFocus
        ' "&H" makes CByte read the text as hex. Empty or non-hex text keeps the current address
        ' and shows it again.
        Try
            DevClass.SlaveAddress = CByte("&H" & txtboxSlaveAddr.Text)
        Catch ex As InvalidCastException
            ' X2 pads to two digits, so address 9 is shown as 09.
            txtboxSlaveAddr.Text = DevClass.SlaveAddress.ToString("X2")
        End Try
        ' Runs after either outcome, so it follows every focus loss, including one that leaves the
        ' address unchanged.
        DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
    End Sub

    Private Sub Tab2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Recomputes the width-dependent spacings each time the tab's size changes, including
        ' growth driven by anchors.
        SetControlPos()

    End Sub
#End Region
    ''' <summary>
    ''' timer iterval for the read status registers
    ''' </summary>
    Sub read_registers_timer(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles read_registersTimer.Tick

        ' Reads first and updates the indicators second, once per 1000 ms tick; the DoEvents calls
        ' let queued window messages run between the two steps and after them.
        BatchRead()
        Application.DoEvents()
        UpdateIndicators()
        Application.DoEvents()
    End Sub

End Class
