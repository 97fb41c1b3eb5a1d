' Builds and runs one charger control tab: rows for editing registers, lights that show status
' bits, and a chart of the charging profile, all laid out in code inside a single user control.
' The constructor sets everything up once. After that, a one-second timer repeats the same cycle:
' BatchRead, then UpdateIndicators, then PlotChart. The last two read their values by register
' name from the shared userInfo singleton. Writes from register rows, the Write All button and the
' cell-count radio buttons all go through the Device object passed to the constructor. The chart
' has two sets of fifteen line series indexed by SERIES: fixed reference curves drawn once, and
' live curves whose points are rewritten in place. The CHG_EN checkbox chooses which set is
' visible.
Imports System.Windows.Forms                                ' For Forms

Public Class Tab1

#Region "Enumerations"
    ''' <summary>
    ''' Each value is an index into both seriesArray and idealSeriesArray. AddSeries creates the
    ''' series in the strArray order, which is VSYS, VBAT, IBAT for each phase, so the enum and that
    ''' list must keep the same order. Phases come in groups of three: TC starts at 0, PC at 3, FCC
    ''' at 6, FCV at 9 and D at 12. PlotChart, DrawIdealChart and InitializeSeries reach every curve
    ''' only through these names.
    ''' </summary>
    Public Enum SERIES              ' Order of series to be compatible with the series array
        VSYS_TC = 0
        VBAT_TC
        IBAT_TC

        VSYS_PC
        VBAT_PC
        IBAT_PC

        VSYS_FCC
        VBAT_FCC
        IBAT_FCC

        VSYS_FCV
        VBAT_FCV
        IBAT_FCV

        VSYS_D
        VBAT_D
        IBAT_D
    End Enum

    ''' <summary>
    ''' Values 0 to 3 are the numbers sendRdoBtnRegisters stores in userInfo.SelRadioIndex for 1S to
    ''' 4S. That lets setRdoBtnStatus turn a stored index straight back into a checked button. A
    ''' stored index outside 0 to 3 matches no Case and leaves the buttons unchanged.
    ''' </summary>
    Public Enum RADIO_SEL
        rdo1S = 0
        rdo2S
        rdo3S
        rdo4S
    End Enum

    'IBAT Current states
    Public Enum BAT_CURRENT_STATE
        ''' <summary>
        ''' PlotChart compares the CHGSTM_STATE value with these. PRE_CHARGE and FAST_CHARGE count
        ''' on from 1 to get 2 and 3, and DONE is set to 5 explicitly. A state of 0, 4 or anything
        ''' above 5 therefore lands in the Case Else branch, which only greys every series.
        ''' </summary>
        TRICKLE_CHARGE = 1
        PRE_CHARGE
        FAST_CHARGE
        DONE = 5
    End Enum

    ''' <summary>
    ''' Numbering starts at 0 with no gap, so the same phase name has a different number here than
    ''' in BAT_CURRENT_STATE. For example, TRICKLE_CHARGE is 0 here and 1 there, so values from the
    ''' two enums cannot be compared with each other.
    ''' </summary>
    Public Enum BATTERY_STATE
        TRICKLE_CHARGE = 0
        PRE_CHARGE
        FAST_CHARGECC
        FAST_CHARGECV
        DONE
    End Enum

    Public Enum BATTERY_VOLTAGE
        VSYS = 0
        VPRECH
        VFAST
    End Enum

    Public Enum BATTERY_CURRENT
        ITRICH = 0
        IPRECH
        ICHG
        ITERM
    End Enum

    ''' <summary>
    ''' These indicator enums count from 0 in the same order as the name lists in AddIndicator, so
    ''' each value is an index into the matching indicator array. The bit numbers inside the
    ''' register value are kept separately, in the BIT...POS arrays.
    ''' </summary>
    Public Enum BIT_VBUS_INDICATOR
        VBUS_OVP
        VBUS_CPLS
        VBUS_DET
    End Enum

    Public Enum BIT_VCC_INDICATOR
        VACP_DET
        VCC_OVP
        VCC_CLPS
        VCC_DET
    End Enum

    Public Enum BIT_VSYS_INDICATOR
        VSYS_OV
        VSYS_SCP
        VSYS_UVN
    End Enum

    Public Enum BIT_BAT_INDICATOR
        IBAT_SHORT
        VBAT_OV
        DEAD_BAT
    End Enum
#End Region

#Region "Constants and Variables"
    ' Number of series
    Private Const NUM_SERIES As Integer = 15

    ''' <summary>
    ''' seriesArray holds the live curves that PlotChart rewrites on every tick, and
    ''' idealSeriesArray holds the reference curves that DrawIdealChart fills once. Both are indexed
    ''' by SERIES, so the same index always means the same phase and quantity in either set.
    ''' </summary>
    Dim seriesArray(NUM_SERIES) As DataVisualization.Charting.Series
    Dim idealSeriesArray(NUM_SERIES) As DataVisualization.Charting.Series

    Const NUM_SYSREG As Integer = 4
    Const NUM_BATCHGREG As Integer = 7
    Const NUM_READREG As Integer = 6
    ''' <summary>
    ''' The upper bound 4 + 7 + 6 - 1 = 16 gives 17 slots, one for each RegisterControl that
    ''' AddControls creates, in creation order: indexes 0-3 are system settings, 4-9 are read
    ''' registers and 10-16 are charge profile registers. BatchWrite and UpdateWrite walk every
    ''' slot, so adding a register needs a new name in the list and a larger constant.
    ''' </summary>
    Dim regCtrl(NUM_SYSREG + NUM_BATCHGREG + NUM_READREG - 1) As RegisterControl

    ' Number of indicator LED
    Const NUM_VBUS_INDICATOR As Integer = 3
    Const NUM_VCC_INDICATOR As Integer = 4
    Const NUM_VSYS_INDICATOR As Integer = 3
    Const NUM_BAT_INDICATOR As Integer = 3

    ''' <summary>
    ''' The bounds are the constants minus one, giving exactly 3, 4, 3 and 3 lights.
    ''' UpdateIndicators addresses each index explicitly, so changing a count also means changing
    ''' that method.
    ''' </summary>
    Dim bitVBUSIndicator(NUM_VBUS_INDICATOR - 1) As Indicator
    Dim bitVCCIndicator(NUM_VCC_INDICATOR - 1) As Indicator
    Dim bitVSYSIndicator(NUM_VSYS_INDICATOR - 1) As Indicator
    Dim bitBATIndicator(NUM_BAT_INDICATOR - 1) As Indicator

    ''' <summary>
    ''' Assigned in the constructor only after every control is built. All register reads and writes
    ''' from this tab go through it, so a call made before that assignment would find it Nothing.
    ''' </summary>
    Private DevClass As Device
    ''' <summary>
    ''' A shared singleton keyed by register name. The data bindings, the indicator refresh and the
    ''' chart code all read the same entries, and ReadCommand writes successful reads back into it.
    ''' </summary>
    Private userInfo As UIFactory = UIFactory.Instance
    Private regInfo As RegisterInfoFactory = RegisterInfoFactory.Instance

    Private grpSelector As New System.Windows.Forms.GroupBox
    Private grpSysSetReg As New System.Windows.Forms.GroupBox
    Private grpReadStatReg As New System.Windows.Forms.GroupBox
    Private grpBatChgProfReg As New System.Windows.Forms.GroupBox
    Private grpFaultReg As New System.Windows.Forms.GroupBox
    Private grpVBUSVCCBITS As New System.Windows.Forms.GroupBox
    Private grpVSYSBITS As New System.Windows.Forms.GroupBox
    Private grpBATBITS As New System.Windows.Forms.GroupBox

    Private lblSlaveAddr As New System.Windows.Forms.Label
    Private lblHexUnit As New System.Windows.Forms.Label
    Private lblVBUSVCCAddr As New System.Windows.Forms.Label
    Private lblVSYSAddr As New System.Windows.Forms.Label
    Private lblBATAddr As New System.Windows.Forms.Label

    Private WithEvents txtboxSlaveAddr As New System.Windows.Forms.TextBox
    Private WithEvents btnAllRst As New System.Windows.Forms.Button
    Private WithEvents btnOtpLd As New System.Windows.Forms.Button
    Private WithEvents btnWriteAll As New System.Windows.Forms.Button
    Private WithEvents chkBoxChgEn As New CheckBox
    Friend WithEvents radiobtn1S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn2S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn3S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn4S As New System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The constructor sets its interval, but nothing here starts it. PlotChart checks Enabled and
    ''' draws nothing while the timer is off.
    ''' </summary>
    Friend WithEvents read_registersTimer As New System.Windows.Forms.Timer
#End Region

    ''' <summary>
    ''' The order of steps matters. AddControls builds the group boxes that AddIndicator fills and
    ''' whose sizes it uses for spacing. AddSeries must create the series before DrawIdealChart and
    ''' InitializeSeries add points to them. BindChartTxtBox needs the chart text boxes from
    ''' InitializeComponent. DevClass is stored last, so none of these steps may call the device.
    ''' </summary>
    Public Sub New(ByVal cDevice As Device)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddControls()
        AddIndicator()   'LED
        AddSeries()
        DrawIdealChart()
        InitializeSeries()
        BindChartTxtBox()

        DevClass = cDevice
        ' Polls every 1000 ms. Each tick runs a full batch read, an indicator refresh and a chart
        ' update.
        read_registersTimer.Interval = 1000
        ' Lets pending window messages, such as paints for the layout just built, run before the
        ' constructor returns.
        Application.DoEvents()
    End Sub
    
#Region "Custom Methods"

#Region "Add Design Controls or Series"
    ''' <summary>
    ''' Lays out every control by chaining coordinates: each group's position and size come from the
    ''' group placed before it, so the blocks below run in order of dependency. The tab is fixed at
    ''' 1540 x 800. The chart and the fault group take whatever width the two left-hand columns
    ''' leave.
    ''' </summary>
    Private Sub AddControls()
        'System settings register names
        Dim systemRegNames() As String = New String(NUM_SYSREG - 1) {"IBUS_LIM_SET", "ICC_LIM_SET", "VRECHG_SET", "VBATOVP_SET"}
        'Battery Charging Profile register names
        Dim batChgProfRegNames() As String = New String(NUM_BATCHGREG - 1) {"VSYSREG_SET", "VPRECHG_TH_SET", _
                                                                            "VFASTCHG_REG_SET1", "ITRICH_SET", _
                                                                            "IPRECH_SET", "ICHG_SET", "ITERM_SET"}
        'Read Register names
        Dim readRegNames() As String = New String(NUM_READREG - 1) {"CUR_ILIM_VAL", _
                                                                    "SEL_ILIM_VAL", "IACP_VAL", "IBATP_VAL", _
                                                                    "VBAT_VAL", "VSYS_VAL"}

        ' A running index into regCtrl shared by the three loops. System registers take slots 0-3,
        ' read registers 4-9 and profile registers 10-16. After each loop, ctrlOrder - 1 reaches
        ' the control just added, and the code uses it for placement.
        Dim ctrlOrder As Integer = 0
        Dim sizeTab As New Size(1540, 800)

        grpSysSetReg.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpSysSetReg.Text = "System Settings Registers"

        grpReadStatReg.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpReadStatReg.Text = "Read Status Registers"
        ' Anchors decide how the groups react when the tab is resized. The read and profile groups
        ' stretch vertically. The fault group stretches sideways and follows the bottom edge,
        ' which is why SetControlPos re-centres its contents afterwards.
        grpReadStatReg.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom

        grpBatChgProfReg.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpBatChgProfReg.Text = "Battery Charge Profile"
        grpBatChgProfReg.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom

        grpFaultReg.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpFaultReg.Text = "Fault Registers"
        grpFaultReg.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

        Dim cntrlPos As New Point
        cntrlPos.X = 10 : cntrlPos.Y = 20

        'Adds and Places System settings control
        For j As Integer = 0 To NUM_SYSREG - 1
            ' Every row is handed both callbacks, bound to this tab's WriteCommand and
            ' ReadCommand. As a result, all register traffic from a row ends up in DevClass.
            regCtrl(ctrlOrder) = New RegisterControl(systemRegNames(j), New RegisterControl.CmdFxn(AddressOf WriteCommand), _
                                                                        New RegisterControl.CmdFxn(AddressOf ReadCommand))
            ' Each control keeps its own size. cntrlPos.Y then moves down by its height, so the
            ' next row stacks directly underneath.
            regCtrl(ctrlOrder).SetBounds(cntrlPos.X, cntrlPos.Y, regCtrl(ctrlOrder).Width, regCtrl(ctrlOrder).Height)
            grpSysSetReg.Controls.Add(regCtrl(ctrlOrder))
            cntrlPos.Y += regCtrl(ctrlOrder).Height
            ctrlOrder += 1
        Next

        ' The ALLRST and OTPLD buttons share one row just below the last system register, starting
        ' 17 px right of its left edge. The group's height then ends 4 px below those buttons.
        btnAllRst.SetBounds(regCtrl(ctrlOrder - 1).Location.X + 17, cntrlPos.Y - 1, 70, 23)
        btnAllRst.UseVisualStyleBackColor = True
        btnAllRst.Text = "ALLRST"
        grpSysSetReg.Controls.Add(btnAllRst)

        btnOtpLd.SetBounds(btnAllRst.Location.X + btnAllRst.Width + 15, btnAllRst.Location.Y, 70, 23)
        btnOtpLd.UseVisualStyleBackColor = True
        btnOtpLd.Text = "OTPLD"
        grpSysSetReg.Controls.Add(btnOtpLd)
        grpSysSetReg.SetBounds(1, 3, regCtrl(ctrlOrder - 1).Width + 15, btnOtpLd.Location.Y + btnOtpLd.Height + 4)

        cntrlPos.X = 25 : cntrlPos.Y = 15

        'Adds and places read registers control
        For j As Integer = 0 To NUM_READREG - 1
            regCtrl(ctrlOrder) = New RegisterControl(readRegNames(j), New RegisterControl.CmdFxn(AddressOf WriteCommand), _
                                                                      New RegisterControl.CmdFxn(AddressOf ReadCommand))
            ' Read rows are drawn 27 px narrower and 26 px shorter than the control's own size.
            ' SetBounds changes Height first, so the cntrlPos.Y step that follows uses the reduced
            ' height and these rows pack tighter than in the other two groups.
            regCtrl(ctrlOrder).SetBounds(cntrlPos.X, cntrlPos.Y, regCtrl(ctrlOrder).Width - 27, regCtrl(ctrlOrder).Height - 26)
            grpReadStatReg.Controls.Add(regCtrl(ctrlOrder))
            cntrlPos.Y += regCtrl(ctrlOrder).Height
            ctrlOrder += 1
        Next
        ' Uses the same X and width as the system group and sits 3 px below it. Its height reaches
        ' 2 px past the bottom of the last read row.
        grpReadStatReg.SetBounds(grpSysSetReg.Location.X, _
                                 grpSysSetReg.Location.Y + grpSysSetReg.Height + 3, _
                                 grpSysSetReg.Width, regCtrl(ctrlOrder - 1).Location.Y + regCtrl(ctrlOrder - 1).Height _
                                + 2)

        'Resets position of control for battery charge profile controls
        cntrlPos.X = 10 : cntrlPos.Y = 20

        'Adds and places battery charge profile controls
        For j As Integer = 0 To NUM_BATCHGREG - 1
            regCtrl(ctrlOrder) = New RegisterControl(batChgProfRegNames(j), New RegisterControl.CmdFxn(AddressOf WriteCommand), _
                                                                            New RegisterControl.CmdFxn(AddressOf ReadCommand))
            regCtrl(ctrlOrder).SetBounds(cntrlPos.X, cntrlPos.Y, regCtrl(ctrlOrder).Width, regCtrl(ctrlOrder).Height)
            grpBatChgProfReg.Controls.Add(regCtrl(ctrlOrder))
            cntrlPos.Y += regCtrl(ctrlOrder).Height
            ctrlOrder += 1
        Next
        grpSelector.Text = "Selector"
        grpBatChgProfReg.Controls.Add(grpSelector)
        ' The selector goes directly under the last profile register, 4 px left of it, at a fixed
        ' 200 x 41. SetControlPos later spreads the four buttons across this width.
        grpSelector.SetBounds(regCtrl(ctrlOrder - 1).Location.X - 4, cntrlPos.Y, 200, 41)

        radiobtn1S.Text = "1S"
        radiobtn1S.AutoSize = True
        ' Mono leaves an AutoSize radio button at its default size, so it takes its preferred one.
        radiobtn1S.Size = radiobtn1S.PreferredSize
        grpSelector.Controls.Add(radiobtn1S)
        ' Each button is placed at the right edge of the one before it. This packing is replaced
        ' by even spacing once SetControlPos runs.
        radiobtn1S.SetBounds(11, 15, radiobtn1S.Width, radiobtn1S.Height)

        radiobtn2S.Text = "2S"
        ' 2S is checked at startup. This matches setRdoBtnDefault, which sets SelRadioIndex to 1
        ' for the same button.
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

        'Charge enable checkbox
        chkBoxChgEn.Text = "CHG_EN"
        chkBoxChgEn.AutoSize = True
        chkBoxChgEn.BackColor = System.Drawing.Color.IndianRed
        chkBoxChgEn.Appearance = Appearance.Button
        chkBoxChgEn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkBoxChgEn.TextAlign = ContentAlignment.MiddleCenter
        chkBoxChgEn.UseVisualStyleBackColor = False
        grpBatChgProfReg.Controls.Add(chkBoxChgEn)
        ' Placed 62 px in from the selector's left edge and 31 px below its bottom. Because it is
        ' drawn as a button, chkBoxChgEn_CheckedChanged shows its state by switching the colour
        ' between IndianRed and ForestGreen.
        chkBoxChgEn.SetBounds(grpSelector.Location.X + 62, grpSelector.Location.Y + grpSelector.Height + 31, chkBoxChgEn.Width, chkBoxChgEn.Height)


        ' Sits 1 px right of the system group. It is as tall as the system and read groups
        ' together plus the 3 px gap between them, so both left columns end at the same bottom
        ' edge.
        grpBatChgProfReg.SetBounds(grpSysSetReg.Location.X + grpSysSetReg.Width + 1, grpSysSetReg.Location.Y, regCtrl(ctrlOrder - 1).Width + 15, grpSysSetReg.Height + grpReadStatReg.Height + 3)

        'Slave Address
        lblSlaveAddr.BackColor = System.Drawing.SystemColors.ActiveCaption
        lblSlaveAddr.BorderStyle = BorderStyle.FixedSingle
        lblSlaveAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Bold)
        lblSlaveAddr.Text = "Slave Address"
        lblSlaveAddr.AutoSize = True
        lblSlaveAddr.TextAlign = ContentAlignment.MiddleCenter
        lblSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ' The slave address row sits 2 px below the read group. Its text box and unit label are
        ' placed only at the end of this method, after every control has been added to the tab.
        lblSlaveAddr.SetBounds(grpReadStatReg.Location.X + 10, grpReadStatReg.Location.Y + grpReadStatReg.Height + 2, 118, 20)
        txtboxSlaveAddr.BackColor = System.Drawing.SystemColors.Window
        ' Two hex digits. This sets only the displayed text; DevClass.SlaveAddress changes only
        ' when the LostFocus handler parses the box.
        txtboxSlaveAddr.Text = "09"
        txtboxSlaveAddr.TextAlign = HorizontalAlignment.Center
        txtboxSlaveAddr.MaxLength = 2
        txtboxSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblHexUnit.BackColor = System.Drawing.Color.LightSlateGray
        lblHexUnit.BorderStyle = BorderStyle.FixedSingle
        lblHexUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Bold)
        lblHexUnit.Text = "h"
        lblHexUnit.TextAlign = ContentAlignment.MiddleCenter
        lblHexUnit.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        'Write All Button
        btnWriteAll.BackColor = System.Drawing.SystemColors.Control
        btnWriteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, Drawing.FontStyle.Regular)
        btnWriteAll.Text = "Write All"
        btnWriteAll.TextAlign = ContentAlignment.MiddleCenter
        btnWriteAll.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

        lblVBUSVCCAddr.BackColor = System.Drawing.SystemColors.AppWorkspace
        lblVBUSVCCAddr.ForeColor = System.Drawing.Color.White
        ' The three address labels are added to the fault group itself, not to their group boxes.
        ' Their positions are therefore in fault-group coordinates and are recalculated together
        ' with the boxes in AddIndicator and SetControlPos.
        lblVBUSVCCAddr.Text = "2h"
        lblVBUSVCCAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblVBUSVCCAddr)

        grpVBUSVCCBITS.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpVBUSVCCBITS.Text = "VBUS/VCC_STATUS"
        ' AutoSize lets these boxes grow to fit the lights that AddIndicator adds later. The
        ' spacing code there reads the resulting widths.
        grpVBUSVCCBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpVBUSVCCBITS)

        lblVSYSAddr.BackColor = System.Drawing.SystemColors.AppWorkspace
        lblVSYSAddr.ForeColor = System.Drawing.Color.White
        lblVSYSAddr.Text = "1h"
        lblVSYSAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblVSYSAddr)

        grpVSYSBITS.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpVSYSBITS.Text = "VSYS_STATUS"
        grpVSYSBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpVSYSBITS)

        lblBATAddr.BackColor = System.Drawing.SystemColors.AppWorkspace
        lblBATAddr.ForeColor = System.Drawing.Color.White
        lblBATAddr.Text = "1h"
        lblBATAddr.AutoSize = True
        grpFaultReg.Controls.Add(lblBATAddr)

        grpBATBITS.BackColor = System.Drawing.SystemColors.AppWorkspace
        grpBATBITS.Text = "BAT_STATUS"
        grpBATBITS.AutoSize = True
        grpFaultReg.Controls.Add(grpBATBITS)

        ' Example: if the profile group ends at X = 600, the fault group and the chart are each
        ' 1540 - 600 - 5 = 935 px wide. The chart is 800 - 125 - 30 = 645 px tall, and the fault
        ' group is placed right under it.
        grpFaultReg.Size = New Size(sizeTab.Width - grpBatChgProfReg.Location.X - grpBatChgProfReg.Width - 5, 125)
        chartBatChg.Size = New Size(sizeTab.Width - grpBatChgProfReg.Location.X - grpBatChgProfReg.Width - 5, sizeTab.Height - grpFaultReg.Height - 30)
        chartBatChg.SetBounds(grpBatChgProfReg.Location.X + grpBatChgProfReg.Width + 1, grpBatChgProfReg.Location.Y, chartBatChg.Width, chartBatChg.Height)

        ' The fault group grows by the Write All button's height. That height is read here, before
        ' the SetBounds at the end of this method gives the button its final 26 px.
        grpFaultReg.SetBounds(chartBatChg.Location.X, chartBatChg.Location.Y + chartBatChg.Height, grpFaultReg.Width, grpFaultReg.Height + btnWriteAll.Height)

        'Add Controls to parent control
        Me.BackColor = System.Drawing.Color.LightSlateGray
        ' Setting Size can raise Resize, and the Resize handler runs SetControlPos.
        Me.Size = sizeTab
        Me.Controls.Add(grpSysSetReg)
        Me.Controls.Add(grpReadStatReg)
        Me.Controls.Add(grpBatChgProfReg)
        Me.Controls.Add(grpFaultReg)
        Me.Controls.Add(lblSlaveAddr)
        Me.Controls.Add(txtboxSlaveAddr)
        Me.Controls.Add(lblHexUnit)
        Me.Controls.Add(btnWriteAll)
        Me.Controls.Add(chartBatChg)


        ' The slave address text box is 40 px wide and starts at the label's right edge, with the
        ' unit label right after it. These use lblSlaveAddr's position and width as they stand
        ' after all controls are added. Write All goes on the same row, 5 px into the profile
        ' column and 2 px higher.
        txtboxSlaveAddr.SetBounds(lblSlaveAddr.Location.X + lblSlaveAddr.Width, lblSlaveAddr.Location.Y, 40, 20)
        lblHexUnit.SetBounds(txtboxSlaveAddr.Location.X + txtboxSlaveAddr.Width, txtboxSlaveAddr.Location.Y, 17, 20)
        btnWriteAll.SetBounds(grpBatChgProfReg.Location.X + 5, lblHexUnit.Location.Y - 2, 199, 26)
    End Sub

    ''' <summary>
    ''' Creates the four columns of lights from parallel arrays. Within each group, the name, bit
    ''' position, default value and current value at the same index belong to one light, so those
    ''' arrays must keep the same length and order. After the lights are in place, the three group
    ''' boxes are centred inside the fault group.
    ''' </summary>
    Private Sub AddIndicator()

        Dim BITVBUSNAME() As String = New String(NUM_VBUS_INDICATOR - 1) {"VBUS_OVP", "VBUS_CLPS", "VBUS_DET"}
        ' Bit numbers inside the register value that UpdateIndicators hands to each light. In
        ' every group they are listed highest first, which matches the top-to-bottom order of the
        ' lights.
        Dim BITVBUSPOS() As Byte = New Byte(NUM_VBUS_INDICATOR - 1) {3, 1, 0}
        Dim defActVBus() As Integer = New Integer(NUM_VBUS_INDICATOR - 1) {0, 0, 1}
        Dim curActVBus() As Integer = New Integer(NUM_VBUS_INDICATOR - 1) {1, 1, 1}


        Dim BITVCCNAME() As String = New String(NUM_VCC_INDICATOR - 1) {"VACP_DET", "VCC_OVP", "VCC_CLPS", "VCC_DET"}
        Dim BITVCCPOS() As Byte = New Byte(NUM_VCC_INDICATOR - 1) {12, 11, 9, 8}
        Dim defActVcc() As Integer = New Integer(NUM_VCC_INDICATOR - 1) {1, 0, 0, 1}
        Dim curActVcc() As Integer = New Integer(NUM_VCC_INDICATOR - 1) {1, 1, 1, 1}


        Dim BITVOLTAGEVSYSNAME() As String = New String(NUM_VSYS_INDICATOR - 1) _
                                             {"VSYS_OV", _
                                             "VSYS_SCP", "VSYS_UVN"}
        Dim BITVSYSPOS() As Byte = New Byte(NUM_VSYS_INDICATOR - 1) {15, 13, 12}
        Dim defActVSys() As Integer = New Integer(NUM_VSYS_INDICATOR - 1) {0, 0, 0}
        Dim curActVSys() As Integer = New Integer(NUM_VSYS_INDICATOR - 1) {1, 1, 1}

        Dim BITBATNAME() As String = New String(NUM_BAT_INDICATOR - 1) {"IBAT_SHORT", "VBAT_OV", "DEAD_BAT"}
        Dim BITVBATPOS() As Byte = New Byte(NUM_BAT_INDICATOR - 1) {6, 3, 0}
        Dim defActVBAT() As Integer = New Integer(NUM_BAT_INDICATOR - 1) {0, 0, 0}                              'Default value of indicator
        Dim curActVBAT() As Integer = New Integer(NUM_BAT_INDICATOR - 1) {1, 1, 1}


        Dim leftSpaceBits As Double = 0
        Dim horizontalSpace As Double = 0
        Dim verticalSpace As Double = 0
        Dim vertSpaceBits As Double = 0


        Dim indPos As New Point
        ' The VBUS column starts 10 px lower than the VCC column (35 against 25). Each light steps
        ' down by its own height plus 5 px.
        indPos.X = 8 : indPos.Y = 35

        For j As Integer = 0 To NUM_VBUS_INDICATOR - 1
            bitVBUSIndicator(j) = New Indicator(defActVBus(j), BITVBUSNAME(j), BITVBUSPOS(j), curActVBus(j))
            bitVBUSIndicator(j).SetBounds(indPos.X, indPos.Y, bitVBUSIndicator(j).Width, bitVBUSIndicator(j).Height)
            grpVBUSVCCBITS.Controls.Add(bitVBUSIndicator(j))
            indPos.Y = indPos.Y + (bitVBUSIndicator(j).Height + 5)
        Next

        'Vcc_OverpVoltage
        indPos.X = indPos.X + bitVBUSIndicator(0).Width : indPos.Y = 25

        ' The VCC column starts one light's width to the right of the VBUS column, inside the same
        ' group box, and restarts at Y = 25.
        For j As Integer = 0 To NUM_VCC_INDICATOR - 1
            bitVCCIndicator(j) = New Indicator(defActVcc(j), BITVCCNAME(j), BITVCCPOS(j), curActVcc(j))
            bitVCCIndicator(j).SetBounds(indPos.X, indPos.Y, bitVCCIndicator(j).Width, bitVCCIndicator(j).Height)
            grpVBUSVCCBITS.Controls.Add(bitVCCIndicator(j))
            indPos.Y = indPos.Y + (bitVCCIndicator(j).Height + 5)
        Next

        'VSYS LED
        indPos.X = 35 : indPos.Y = 25

        ' VSYS and BAT each have their own group box, so each column starts again at (35, 25) in
        ' that box's coordinates.
        For j As Integer = 0 To NUM_VSYS_INDICATOR - 1
            bitVSYSIndicator(j) = New Indicator(defActVSys(j), BITVOLTAGEVSYSNAME(j), BITVSYSPOS(j), curActVSys(j))
            bitVSYSIndicator(j).SetBounds(indPos.X, indPos.Y, bitVSYSIndicator(j).Width, bitVSYSIndicator(j).Height)
            grpVSYSBITS.Controls.Add(bitVSYSIndicator(j))
            indPos.Y = indPos.Y + (bitVSYSIndicator(j).Height + 5)
        Next

        'Vbat LED
        indPos.X = 35 : indPos.Y = 25

        For j As Integer = 0 To NUM_BAT_INDICATOR - 1
            bitBATIndicator(j) = New Indicator(defActVBAT(j), BITBATNAME(j), BITVBATPOS(j), curActVBAT(j))
            bitBATIndicator(j).SetBounds(indPos.X, indPos.Y, bitBATIndicator(j).Width, bitBATIndicator(j).Height)
            grpBATBITS.Controls.Add(bitBATIndicator(j))
            indPos.Y = indPos.Y + (bitBATIndicator(j).Height + 5)
        Next


        'duplicate codes... also exists in SetControlPos() method
        leftSpaceBits = grpFaultReg.Width - grpVBUSVCCBITS.Width - grpVSYSBITS.Width - grpBATBITS.Width
        ' The width left after the three boxes is split into four equal gaps: a left margin, two
        ' gaps between boxes and a right margin. Example: a 900 px fault group with boxes of 250,
        ' 150 and 150 leaves 350, so each gap is 87.5 px. Only the VBUS/VCC box's height is used
        ' for vertical centring, and the other two boxes share its top edge.
        horizontalSpace = leftSpaceBits / 4
        verticalSpace = grpFaultReg.Height - grpVBUSVCCBITS.Height
        vertSpaceBits = verticalSpace / 2

        grpVBUSVCCBITS.SetBounds(horizontalSpace, vertSpaceBits, grpVBUSVCCBITS.Width, grpVBUSVCCBITS.Height)
        ' Each address label is pinned to the bottom-right corner of its box. It sits 2 px in from
        ' the right edge, with its top half its own height plus 5 px above the box's bottom edge.
        lblVBUSVCCAddr.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width - lblVBUSVCCAddr.Width - 2, grpVBUSVCCBITS.Location.Y + grpVBUSVCCBITS.Height - CDbl(lblVBUSVCCAddr.Height / 2) - 5, lblVBUSVCCAddr.Width, lblVBUSVCCAddr.Height)
        grpVSYSBITS.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width + horizontalSpace, grpVBUSVCCBITS.Location.Y, grpVSYSBITS.Width, grpVSYSBITS.Height)
        lblVSYSAddr.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width - lblVSYSAddr.Width - 2, grpVSYSBITS.Location.Y + grpVSYSBITS.Height - CDbl(lblVSYSAddr.Height / 2) - 5, lblVSYSAddr.Width, lblVSYSAddr.Height)
        grpBATBITS.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width + horizontalSpace, grpVSYSBITS.Location.Y, grpBATBITS.Width, grpBATBITS.Height)
        lblBATAddr.SetBounds(grpBATBITS.Location.X + grpBATBITS.Width - lblBATAddr.Width - 2, grpBATBITS.Location.Y + grpBATBITS.Height - CDbl(lblBATAddr.Height / 2) - 5, lblBATAddr.Width, lblBATAddr.Height)
    End Sub

    ''' <summary>
    ''' Creates all 30 chart series, adding live and ideal series alternately to the chart's Series
    ''' collection. Both sets get the same styling: green, salmon and light blue for VSYS, VBAT and
    ''' IBAT in every phase.
    ''' </summary>
    Private Sub AddSeries()

        Dim counter As Integer = 0

        Dim strArray() As String = New String(NUM_SERIES - 1) {"VSYS_TC", "VBAT_TC", "IBAT_TC", _
                                                               "VSYS_PC", "VBAT_PC", "IBAT_PC", _
                                                               "VSYS_FCC", "VBAT_FCC", "IBAT_FCC", _
                                                               "VSYS_FCV", "VBAT_FCV", "IBAT_FCV", _
                                                               "VSYS_D", "VBAT_D", "IBAT_D"}


        Dim idealstrArray() As String = New String(NUM_SERIES - 1) {"iVSYS_TC", "iVBAT_TC", "iIBAT_TC", _
                                                               "iVSYS_PC", "iVBAT_PC", "iIBAT_PC", _
                                                               "iVSYS_FCC", "iVBAT_FCC", "iIBAT_FCC", _
                                                               "iVSYS_FCV", "iVBAT_FCV", "iIBAT_FCV", _
                                                               "iVSYS_D", "iVBAT_D", "iIBAT_D"}


        For counter = 0 To NUM_SERIES - 1
            ' Series.Add with a name returns the new series. It is kept in the arrays so later
            ' code never has to look a series up by name.
            seriesArray(counter) = chartBatChg.Series.Add(strArray(counter))
            idealSeriesArray(counter) = chartBatChg.Series.Add(idealstrArray(counter))

            seriesArray(counter).ChartType = DataVisualization.Charting.SeriesChartType.Line
            idealSeriesArray(counter).ChartType = DataVisualization.Charting.SeriesChartType.Line

            seriesArray(counter).BorderWidth = 2
            idealSeriesArray(counter).BorderWidth = 2
        Next

        chartBatChg.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        chartBatChg.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        chartBatChg.ChartAreas(0).AxisY2.MajorTickMark.Enabled = False

        ' These pale colours mark phases that are not active. PlotChart switches the active phase
        ' to Green, Red and Blue and resets every other phase to exactly these colours.
        seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
        seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
        seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue


        seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
        seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
        seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue


        seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
        seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
        seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue

        seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
        seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
        seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue

        seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
        seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
        seriesArray(SERIES.IBAT_D).Color = Color.LightBlue


        idealSeriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
        idealSeriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
        idealSeriesArray(SERIES.IBAT_TC).Color = Color.LightBlue

        idealSeriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
        idealSeriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
        idealSeriesArray(SERIES.IBAT_PC).Color = Color.LightBlue

        idealSeriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
        idealSeriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
        idealSeriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue

        idealSeriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
        idealSeriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
        idealSeriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue

        idealSeriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
        idealSeriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
        idealSeriesArray(SERIES.IBAT_D).Color = Color.LightBlue

        'use right Y axis to plot current
        seriesArray(SERIES.IBAT_TC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        seriesArray(SERIES.IBAT_PC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        seriesArray(SERIES.IBAT_FCC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        seriesArray(SERIES.IBAT_FCV).YAxisType = DataVisualization.Charting.AxisType.Secondary
        seriesArray(SERIES.IBAT_D).YAxisType = DataVisualization.Charting.AxisType.Secondary

        ' Current curves in both sets use AxisY2. That way PlotChart's AxisY2 maximum, taken from
        ' ICHG_SET, scales only the IBAT curves, while AxisY follows VFASTSET.
        idealSeriesArray(SERIES.IBAT_TC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        idealSeriesArray(SERIES.IBAT_PC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        idealSeriesArray(SERIES.IBAT_FCC).YAxisType = DataVisualization.Charting.AxisType.Secondary
        idealSeriesArray(SERIES.IBAT_FCV).YAxisType = DataVisualization.Charting.AxisType.Secondary
        idealSeriesArray(SERIES.IBAT_D).YAxisType = DataVisualization.Charting.AxisType.Secondary

        'Set the min and max of the X and Y axis to the battery charging profile register settings
        chartBatChg.ChartAreas(0).AxisX.Minimum = 0
        ' X runs from 0 to 8 because the phases cover 0-2, 2-3, 3-4, 4-7 and 7-8 in DrawIdealChart
        ' and InitializeSeries. Both Y axes start at -1. Their maximums stay automatic until
        ' PlotChart sets them.
        chartBatChg.ChartAreas(0).AxisX.Maximum = 8
        chartBatChg.ChartAreas(0).AxisY.Minimum = -1
        chartBatChg.ChartAreas(0).AxisY2.Minimum = -1
    End Sub

    ''' <summary>
    ''' Draws the fixed reference profile from constants built into this method, not from device
    ''' values. Each phase gets a start point and then 1000 more points. Example trace for ideal
    ''' VBAT: TC rises from 4500 to 4500 + (6500 - 250 - 4500) = 6250, PC runs from 6500 to 7500,
    ''' FCC from 7500 to 12000, and FCV and D stay at 12000.
    ''' </summary>
    Private Sub DrawIdealChart()
        Dim VBATOVP_Set As Integer
        Dim VBATEND_Set As Integer
        Dim VRECHG_Set As Integer
        Dim IBAT_PRE As Integer
        Dim ITRICHSET As Integer
        Dim PreToFastChgVoltage As Integer
        Dim delta As Double
        Dim IPRE As Integer
        Dim VSYS As Integer

        ' IBAT_PRE also sets the number of TC steps. TC therefore ends at X = 0.002 × IBAT_PRE,
        ' which is 2 with the value 1000 here, so changing it moves the end of TC away from the
        ' start of PC.
        ITRICHSET = 400 : IBAT_PRE = 1000 : VRECHG_Set = 2500 : PreToFastChgVoltage = 250
        VBATOVP_Set = 12000 : VBATEND_Set = 4500 : VSYS = 7500 : IPRE = 6500 : delta = 0.001

        '1st line: VSYS_TC, VBAT_TC, IBAT_TC (TC-PC)

        'Battery Profile Label

        chartBatChg.ChartAreas(0).AxisX.CustomLabels(0).FromPosition = 4 ' Pre-Charging label
        ' Only the positions of labels that already exist on the axes are changed: X labels 0-4,
        ' AxisY labels 0-2 and AxisY2 labels 0-3. Indexing a label that is not there throws. Each
        ' Y label position is twice its constant, so VSYS = 7500 puts AxisY label 0 at 15000.
        chartBatChg.ChartAreas(0).AxisX.CustomLabels(1).FromPosition = 6 ' Fast-Charging label
        chartBatChg.ChartAreas(0).AxisX.CustomLabels(2).FromPosition = 8 ' Fast-Charging label
        chartBatChg.ChartAreas(0).AxisX.CustomLabels(3).FromPosition = 14 ' Fast-Charging label
        chartBatChg.ChartAreas(0).AxisX.CustomLabels(4).FromPosition = 16 ' Fast-Charging label

        chartBatChg.ChartAreas(0).AxisY.CustomLabels(0).FromPosition = VSYS * 2 'label for VSYS_PRE
        chartBatChg.ChartAreas(0).AxisY.CustomLabels(1).FromPosition = IPRE * 2 'label for discretion current (IPRE)
        chartBatChg.ChartAreas(0).AxisY.CustomLabels(2).FromPosition = VBATOVP_Set * 2 ' label for VBATOVP_Set

        chartBatChg.ChartAreas(0).AxisY2.CustomLabels(0).FromPosition = ITRICHSET * 2 'label for ITRICH Register Setting
        chartBatChg.ChartAreas(0).AxisY2.CustomLabels(1).FromPosition = IBAT_PRE * 2 'label for IBAT_PRE
        chartBatChg.ChartAreas(0).AxisY2.CustomLabels(2).FromPosition = VRECHG_Set * 2 'label for VBATEND
        chartBatChg.ChartAreas(0).AxisY2.CustomLabels(3).FromPosition = PreToFastChgVoltage * 2 'label for VPRECHG_Set

        idealSeriesArray(SERIES.VSYS_TC).Points.AddXY(0, VSYS)
        idealSeriesArray(SERIES.VBAT_TC).Points.AddXY(0, VBATEND_Set)
        idealSeriesArray(SERIES.IBAT_TC).Points.AddXY(0, ITRICHSET)

        ' TC steps 0.002 in X, so 1000 steps cover 0 to 2. VBAT rises by 1.75 per step, from 4500
        ' to 6250, while VSYS and IBAT stay flat at 7500 and 400.
        For pointcounter As Integer = 1 To IBAT_PRE
            idealSeriesArray(SERIES.VSYS_TC).Points.AddXY(0 + delta * 2 * pointcounter, VSYS)
            idealSeriesArray(SERIES.VBAT_TC).Points.AddXY(0 + delta * 2 * pointcounter, VBATEND_Set + (IPRE - PreToFastChgVoltage - VBATEND_Set) * delta * pointcounter)
            idealSeriesArray(SERIES.IBAT_TC).Points.AddXY(0 + delta * 2 * pointcounter, ITRICHSET)
        Next

        'Next line
        'SERIES.VSYS_PC = 3
        'VBAT_PC
        'IBAT_PC		

        idealSeriesArray(SERIES.VSYS_PC).Points.AddXY(2, VSYS)
        idealSeriesArray(SERIES.VBAT_PC).Points.AddXY(2, IPRE)
        idealSeriesArray(SERIES.IBAT_PC).Points.AddXY(2, IBAT_PRE)

        ' PC steps 0.001 in X and covers 2 to 3. VSYS holds at 7500 for the first 700 steps, then
        ' climbs 0.66 per step, reaching 7500 + 0.66 × 300 = 7698 at step 1000. That equals the
        ' VSYS + 198 at which FCC starts.
        For pointcounter As Integer = 1 To 1000
            If pointcounter > 700 Then
                idealSeriesArray(SERIES.VSYS_PC).Points.AddXY(2 + delta * pointcounter, VSYS + 0.66 * (pointcounter - 700))
            Else
                idealSeriesArray(SERIES.VSYS_PC).Points.AddXY(2 + delta * pointcounter, VSYS)
            End If
            idealSeriesArray(SERIES.VBAT_PC).Points.AddXY(2 + delta * pointcounter, IPRE + (VSYS - IPRE) * delta * pointcounter)
            idealSeriesArray(SERIES.IBAT_PC).Points.AddXY(2 + delta * pointcounter, IBAT_PRE)
        Next


        'Next line
        'SERIES.VSYS_FCC = 6
        'VBAT_FCC
        'IBAT_FCC	

        idealSeriesArray(SERIES.VSYS_FCC).Points.AddXY(3, VSYS + 198)
        idealSeriesArray(SERIES.VBAT_FCC).Points.AddXY(3, VSYS)
        idealSeriesArray(SERIES.IBAT_FCC).Points.AddXY(3, VRECHG_Set)

        ' In FCC, VBAT climbs from 7500 to 12000, and VSYS keeps its 198 offset above it, ending
        ' at 12198, the value where FCV starts. IBAT stays flat at 2500.
        For pointcounter As Integer = 1 To 1000
            idealSeriesArray(SERIES.VSYS_FCC).Points.AddXY(3 + delta * pointcounter, VSYS + 198 + (VBATOVP_Set - VSYS) * delta * pointcounter)
            idealSeriesArray(SERIES.VBAT_FCC).Points.AddXY(3 + delta * pointcounter, VSYS + (VBATOVP_Set - VSYS) * delta * pointcounter)
            idealSeriesArray(SERIES.IBAT_FCC).Points.AddXY(3 + delta * pointcounter, VRECHG_Set)
        Next

        'Next line
        'SERIES.VSYS_FCV = 9
        'VBAT_FCV
        'IBAT_FCV	

        idealSeriesArray(SERIES.VSYS_FCV).Points.AddXY(4, VBATOVP_Set + 198)
        idealSeriesArray(SERIES.VBAT_FCV).Points.AddXY(4, VBATOVP_Set)
        idealSeriesArray(SERIES.IBAT_FCV).Points.AddXY(4, VRECHG_Set)

        ' FCV uses X steps of 0.003 and covers 4 to 7. VSYS falls from 12198 back to 12000. IBAT
        ' follows (2500 - 250)(1 - t)² + 250 with t = 0.001 × step, so it starts at 2500, is 812.5
        ' at t = 0.5 and ends at 250.
        For pointcounter As Integer = 1 To 1000
            idealSeriesArray(SERIES.VSYS_FCV).Points.AddXY(4 + delta * 3 * pointcounter, VBATOVP_Set + 198 - 198 * delta * pointcounter)
            idealSeriesArray(SERIES.VBAT_FCV).Points.AddXY(4 + delta * 3 * pointcounter, VBATOVP_Set)
            idealSeriesArray(SERIES.IBAT_FCV).Points.AddXY(4 + delta * 3 * pointcounter, (VRECHG_Set - PreToFastChgVoltage) * (1 - (delta * pointcounter)) * (1 - (delta * pointcounter)) + PreToFastChgVoltage)
        Next


        'Next line
        idealSeriesArray(SERIES.VSYS_D).Points.AddXY(7, VBATOVP_Set + 198)
        idealSeriesArray(SERIES.VBAT_D).Points.AddXY(7, VBATOVP_Set)
        idealSeriesArray(SERIES.IBAT_D).Points.AddXY(7, 0)

        ' D covers 7 to 8 with every value flat: VSYS stays at 12198, VBAT at 12000 and IBAT at
        ' zero.
        For pointcounter As Integer = 1 To 1000
            idealSeriesArray(SERIES.VSYS_D).Points.AddXY(7 + delta * pointcounter, VBATOVP_Set + 198)
            idealSeriesArray(SERIES.VBAT_D).Points.AddXY(7 + delta * pointcounter, VBATOVP_Set)
            idealSeriesArray(SERIES.IBAT_D).Points.AddXY(7 + delta * pointcounter, 0)
        Next

    End Sub

    ''' <summary>
    ''' Gives every live series 1001 points at Y = 0, using exactly the X layout of DrawIdealChart.
    ''' PlotChart only updates points 0 to 1000 by index and never adds points. This method
    ''' therefore has to run at startup and again after every Clear, before the next tick plots.
    ''' </summary>
    Private Sub InitializeSeries()

        Dim delta As Double
        Dim pointcounter As Integer
        delta = 0.001

        pointcounter = 0
        'SERIES.VSYS_TC = 0
        'VBAT_TC
        'IBAT_TC
        seriesArray(SERIES.VSYS_TC).Points.AddXY(0, 0)
        seriesArray(SERIES.VBAT_TC).Points.AddXY(0, 0)
        seriesArray(SERIES.IBAT_TC).Points.AddXY(0, 0)

        For pointcounter = 1 To 1000
            seriesArray(SERIES.VSYS_TC).Points.AddXY(0 + delta * 2 * pointcounter, 0)
            seriesArray(SERIES.VBAT_TC).Points.AddXY(0 + delta * 2 * pointcounter, 0)
            seriesArray(SERIES.IBAT_TC).Points.AddXY(0 + delta * 2 * pointcounter, 0)
        Next

        'SERIES.VSYS_PC = 3
        'VBAT_PC
        'IBAT_PC
        seriesArray(SERIES.VSYS_PC).Points.AddXY(2, 0)
        seriesArray(SERIES.VBAT_PC).Points.AddXY(2, 0)
        seriesArray(SERIES.IBAT_PC).Points.AddXY(2, 0)

        For pointcounter = 1 To 1000
            If pointcounter > 700 Then
                seriesArray(SERIES.VSYS_PC).Points.AddXY(2 + delta * pointcounter, 0)
            Else
                seriesArray(SERIES.VSYS_PC).Points.AddXY(2 + delta * pointcounter, 0)
            End If
            seriesArray(SERIES.VBAT_PC).Points.AddXY(2 + delta * pointcounter, 0)
            seriesArray(SERIES.IBAT_PC).Points.AddXY(2 + delta * pointcounter, 0)
        Next

        'SERIES.VSYS_FCC = 6
        'VBAT_FCC
        'IBAT_FCC
        seriesArray(SERIES.VSYS_FCC).Points.AddXY(3, 0)
        seriesArray(SERIES.VBAT_FCC).Points.AddXY(3, 0)
        seriesArray(SERIES.IBAT_FCC).Points.AddXY(3, 0)

        For pointcounter = 1 To 1000
            seriesArray(SERIES.VSYS_FCC).Points.AddXY(3 + delta * pointcounter, 0)
            seriesArray(SERIES.VBAT_FCC).Points.AddXY(3 + delta * pointcounter, 0)
            seriesArray(SERIES.IBAT_FCC).Points.AddXY(3 + delta * pointcounter, 0)
        Next

        'SERIES.VSYS_FCV = 9
        'VBAT_FCV
        'IBAT_FCV
        seriesArray(SERIES.VSYS_FCV).Points.AddXY(4, 0)
        seriesArray(SERIES.VBAT_FCV).Points.AddXY(4, 0)
        seriesArray(SERIES.IBAT_FCV).Points.AddXY(4, 0)

        For pointcounter = 1 To 1000
            seriesArray(SERIES.VSYS_FCV).Points.AddXY(4 + delta * 3 * pointcounter, 0)
            seriesArray(SERIES.VBAT_FCV).Points.AddXY(4 + delta * 3 * pointcounter, 0)
            seriesArray(SERIES.IBAT_FCV).Points.AddXY(4 + delta * 3 * pointcounter, 0)
        Next

        seriesArray(SERIES.VSYS_D).Points.AddXY(7, 0)
        seriesArray(SERIES.VBAT_D).Points.AddXY(7, 0)
        seriesArray(SERIES.IBAT_D).Points.AddXY(7, 0)

        For pointcounter = 1 To 1000
            seriesArray(SERIES.VSYS_D).Points.AddXY(7 + delta * pointcounter, 0)
            seriesArray(SERIES.VBAT_D).Points.AddXY(7 + delta * pointcounter, 0)
            seriesArray(SERIES.IBAT_D).Points.AddXY(7 + delta * pointcounter, 0)
        Next
    End Sub

    ''' <summary>
    ''' Update the indicator control in the graphical user interface
    ''' </summary>
    Private Sub UpdateIndicators()
        ' Each group of lights receives the whole value of one entry. The lights within a group
        ' differ only by the bit position they were given in AddIndicator. The fixed indexes below
        ' must match the array sizes set by the NUM_..._INDICATOR constants.
        Dim curActVal As Integer = userInfo.UserInfoValues("VBUS").Value
        Dim curVcc As Integer = userInfo.UserInfoValues("VCC").Value
        Dim curVsys As Integer = userInfo.UserInfoValues("VSYS").Value
        Dim curVbat As Integer = userInfo.UserInfoValues("VBAT").Value

        bitVBUSIndicator(0).CheckBitVal(curActVal)
        bitVBUSIndicator(1).CheckBitVal(curActVal)
        bitVBUSIndicator(2).CheckBitVal(curActVal)

        bitVCCIndicator(0).CheckBitVal(curVcc)
        bitVCCIndicator(1).CheckBitVal(curVcc)
        bitVCCIndicator(2).CheckBitVal(curVcc)
        bitVCCIndicator(3).CheckBitVal(curVcc)

        bitVSYSIndicator(0).CheckBitVal(curVsys)
        bitVSYSIndicator(1).CheckBitVal(curVsys)
        bitVSYSIndicator(2).CheckBitVal(curVsys)


        bitBATIndicator(0).CheckBitVal(curVbat)
        bitBATIndicator(1).CheckBitVal(curVbat)
        bitBATIndicator(2).CheckBitVal(curVbat)

    End Sub

    ''' <summary>
    ''' Places the overlay labels and text boxes around the chart's plot area, then re-centres the
    ''' fault boxes and the selector buttons. ChartArea.Position is given in percent of the chart
    ''' control, and xPortion and yPortion convert it to pixels. Example: a Position.Width of 80 on
    ''' a 1000 px chart gives an xPortion of 800.
    ''' </summary>
    Public Sub SetControlPos()
        Dim checkTrickleX As Single = 0                                                                        'temporary variable for trickle position
        Dim precheckX As Single = 0                                                                            'temporary variable for pre-charge position
        Dim yPortion As Single = 0                                                                             'portion of the chart in y direction
        Dim xPortion As Single = 0                                                                             'portion of the chart in X direction

        Dim chartWidth As Integer = chartBatChg.Width
        Dim chartHeight As Integer = chartBatChg.Height

        xPortion = chartBatChg.ChartAreas(0).Position.Width / 100 * chartWidth
        yPortion = chartBatChg.ChartAreas(0).Position.Height / 100 * chartHeight
        ' checkTrickleX is the plot area's left edge and precheckX is its top edge, a Y value
        ' despite its name. Both are in tab coordinates because the chart's Location is added to
        ' them.
        checkTrickleX = chartBatChg.Location.X + chartBatChg.ChartAreas(0).Position.X / 100 * chartWidth
        ' Each phase label's width is the fraction of xPortion matching its X range on the 0-8
        ' axis, reduced by 2% (fast by 3%). Trickle gets 2/8, pre-charge, CC and done 1/8 each, CV
        ' 3/8 and fast 1/2. The value boxes then go at fixed fractions of the plot height measured
        ' from its top. On the left are VFAST at 0.125, VSYS at 0.44 and VPRE at 0.51. On the
        ' right are ICHG at 0.15, IPRECH at 0.64, ITRICH at 0.84 and ITERM at 0.892, and the
        ' legend starts at 0.95.
        precheckX = chartBatChg.Location.Y + chartBatChg.ChartAreas(0).Position.Y / 100 * chartHeight

        'Trickle charge text box
        lblTRICKLE.SetBounds(CInt(checkTrickleX + 0.01202 * xPortion), precheckX + yPortion + yPortion * 0.05, xPortion / 4 - xPortion / 4 * 0.02, lblTRICKLE.Height)
        'Pre-charge text box
        lblPRE.SetBounds(lblTRICKLE.Location.X + lblTRICKLE.Width, precheckX + yPortion + yPortion * 0.05, xPortion / 8 - xPortion / 8 * 0.02, lblPRE.Height)
        'CC Text box
        lblCC.SetBounds(lblPRE.Location.X + lblPRE.Width, (precheckX + yPortion), xPortion / 8 - xPortion / 8 * 0.02, lblCC.Height)
        'CV Text box
        lblCV.SetBounds(lblCC.Location.X + lblCC.Width, (precheckX + yPortion), (xPortion * 3) / 8 - xPortion * 3 / 8 * 0.02, lblCV.Height)
        'Fast text box
        lblFAST.SetBounds(lblPRE.Location.X + lblPRE.Width, precheckX + yPortion + yPortion * 0.05, (xPortion / 2) - xPortion / 2 * 0.03, lblFAST.Height)
        'Done text box
        lblDONE.SetBounds(lblFAST.Location.X + lblFAST.Width, precheckX + yPortion + yPortion * 0.05, xPortion / 8 - xPortion / 8 * 0.02, lblDONE.Height)
        'Vbat Label
        lblVBAT.SetBounds(CInt(checkTrickleX - xPortion * 0.01), precheckX - (lblVBAT.Height + yPortion * 0.01), lblVBAT.Width, lblVBAT.Height)
        'Vbat TextBox
        txtboxVBAT.SetBounds(chartBatChg.Location.X, lblVBAT.Location.Y, txtboxVBAT.Width, txtboxVBAT.Height)
        'Vbat Unit Box
        lblUnitVBAT.SetBounds(chartBatChg.Location.X + txtboxVBAT.Width, lblVBAT.Location.Y, lblUnitVBAT.Width, lblUnitVBAT.Height)
        'Vfast Label
        lblVFAST.SetBounds(CInt(checkTrickleX - lblVFAST.Width + xPortion * 0.01), CInt(precheckX + yPortion * 0.125), lblVFAST.Width, lblVFAST.Height)
        'Vfast TextBox
        txtboxVFAST.SetBounds(chartBatChg.Location.X, lblVFAST.Location.Y, txtboxVFAST.Width, txtboxVFAST.Height)
        'Vfast Unit Box
        lblUnitVFAST.SetBounds(chartBatChg.Location.X + txtboxVFAST.Width, lblVFAST.Location.Y, lblUnitVFAST.Width, lblUnitVFAST.Height)
        'Vsys Label
        lblVSYS.SetBounds(CInt(checkTrickleX - lblVSYS.Width + xPortion * 0.01), CInt(precheckX + yPortion * 0.44), lblVSYS.Width, lblVSYS.Height)
        'Vsys TextBox
        txtboxVSYS.SetBounds(chartBatChg.Location.X, lblVSYS.Location.Y, txtboxVSYS.Width, txtboxVSYS.Height)
        'Vsys Unit Box
        lblUnitVSYS.SetBounds(chartBatChg.Location.X + txtboxVSYS.Width, lblVSYS.Location.Y, lblUnitVSYS.Width, lblUnitVSYS.Height)
        'Vpre Label
        lblVPRE.SetBounds(CInt(checkTrickleX - lblVPRE.Width + xPortion * 0.01), CInt(precheckX + yPortion * 0.51), lblVPRE.Width, lblVPRE.Height)
        'Vpre TextBox
        txtboxVPRE.SetBounds(chartBatChg.Location.X, lblVPRE.Location.Y, txtboxVPRE.Width, txtboxVPRE.Height)
        'Vpre Vunit Box
        lblUnitVPRE.SetBounds(chartBatChg.Location.X + txtboxVPRE.Width, lblVPRE.Location.Y, lblUnitVPRE.Width, lblUnitVPRE.Height)
        'Ibat Label
        lblIBAT.SetBounds(CInt(CDbl(checkTrickleX) + xPortion - (xPortion * 0.05)), CInt(precheckX - (lblIBAT.Height + yPortion * 0.01)), lblIBAT.Width, lblIBAT.Height)
        'Ibat Unit Box
        lblUnitIBAT.SetBounds((chartBatChg.Location.X + chartBatChg.Width) - lblUnitIBAT.Width, lblIBAT.Location.Y, lblUnitIBAT.Width, lblUnitIBAT.Height)
        'Ibat TextBox
        txtboxIBAT.SetBounds(lblUnitIBAT.Location.X - txtboxIBAT.Width, lblIBAT.Location.Y, txtboxIBAT.Width, txtboxIBAT.Height)
        'ICHG Label
        lblICHG.SetBounds(CInt(CDbl(checkTrickleX) + xPortion - (xPortion * 0.01)), (precheckX + yPortion * 0.15), lblICHG.Width, lblICHG.Height)
        'ICHG Unit Box
        lblUnitICHG.SetBounds(lblUnitIBAT.Location.X, lblICHG.Location.Y, lblUnitICHG.Width, lblUnitICHG.Height)
        'ICHG TextBox
        txtboxICHG.SetBounds(txtboxIBAT.Location.X, lblICHG.Location.Y, txtboxICHG.Width, txtboxICHG.Height)
        'IPRECH Label
        lblIPRECH.SetBounds(lblICHG.Location.X, CInt(precheckX + yPortion * 0.64), lblIPRECH.Width, lblIPRECH.Height)
        'IPRECH Unit Box
        lblUnitIPRE.SetBounds(lblUnitIBAT.Location.X, lblIPRECH.Location.Y, lblUnitIPRE.Width, lblUnitIPRE.Height)
        'IPRECH TextBox
        txtboxIPRECH.SetBounds(txtboxIBAT.Location.X, lblIPRECH.Location.Y, txtboxIPRECH.Width, txtboxIPRECH.Height)
        'ITRICH Label
        lblITRICH.SetBounds(lblICHG.Location.X, CInt(precheckX + yPortion * 0.84), lblITRICH.Width, lblITRICH.Height)
        'ITRICH Unit Box
        lblUnitITRICH.SetBounds(lblUnitIBAT.Location.X, lblITRICH.Location.Y, lblUnitITRICH.Width, lblUnitITRICH.Height)
        'ITRICH TextBox
        txtboxITRICH.SetBounds(txtboxIBAT.Location.X, lblITRICH.Location.Y, txtboxITRICH.Width, txtboxITRICH.Height)

        'ITERM Label
        lblITERM.SetBounds(lblICHG.Location.X, CInt(precheckX + yPortion * 0.892), lblITERM.Width, lblITERM.Height)
        'ITERM Unit Box
        lblUnitLegIBAT.SetBounds(lblUnitIBAT.Location.X, lblITERM.Location.Y, lblUnitLegIBAT.Width, lblUnitLegIBAT.Height)
        'ITERM TextBox
        txtboxITERM.SetBounds(txtboxIBAT.Location.X, lblITERM.Location.Y, txtboxITERM.Width, txtboxITERM.Height)

        'RED LABEL
        lblRed.SetBounds(txtboxVPRE.Location.X, CInt(precheckX + yPortion * 0.95), lblRed.Width, lblRed.Height)
        'RED LABEL TEXTBOX
        txtboxLegVBAT.SetBounds(lblRed.Location.X + lblRed.Width + 2, lblRed.Location.Y, txtboxLegVBAT.Width, txtboxLegVBAT.Height)
        'RED LABEL UNIT
        lblUnitLegVBAT.SetBounds(txtboxLegVBAT.Location.X + txtboxLegVBAT.Width, txtboxLegVBAT.Location.Y, lblUnitLegVBAT.Width, lblUnitLegVBAT.Height)

        'Green LABEL
        lblGreen.SetBounds(lblRed.Location.X, lblRed.Location.Y + lblRed.Height, lblGreen.Width, lblGreen.Height)
        'Green LBL TEXTBOX
        txtboxLegVSYS.SetBounds(txtboxLegVBAT.Location.X, lblGreen.Location.Y, txtboxLegVSYS.Width, txtboxLegVSYS.Height)
        'Green LBL UNIT
        lblUnitLegVSYS.SetBounds(txtboxLegVSYS.Location.X + txtboxLegVSYS.Width, txtboxLegVSYS.Location.Y, lblUnitLegVSYS.Width, lblUnitLegVSYS.Height)

        'Blue LABEL
        lblBlue.SetBounds(lblRed.Location.X, lblGreen.Location.Y + lblGreen.Height, lblBlue.Width, lblBlue.Height)
        'Blue LBL TEXTBOX
        txtboxLegIBAT.SetBounds(txtboxLegVBAT.Location.X, lblBlue.Location.Y, txtboxLegIBAT.Width, txtboxLegIBAT.Height)
        'Blue LBL UNIT
        lblUnitLegIBAT.SetBounds(txtboxLegIBAT.Location.X + txtboxLegIBAT.Width, txtboxLegIBAT.Location.Y, lblUnitLegIBAT.Width, lblUnitLegIBAT.Height)

        'from bit indicator initialization 
        'duplicate codes... also exists in AddIndicator() method
        Dim leftSpaceBits1 As Integer = (grpFaultReg.Width - grpVBUSVCCBITS.Width - grpVSYSBITS.Width - grpBATBITS.Width)
        ' Same four-gap layout as in AddIndicator. It is recomputed here because grpFaultReg is
        ' anchored left and right, so its width changes whenever the tab is resized.
        Dim horizontalSpace1 As Double = leftSpaceBits1 / 4
        Dim verticalSpace1 As Integer = (grpFaultReg.Height - grpVBUSVCCBITS.Height)
        Dim vertSpaceBits1 As Double = verticalSpace1 / 2

        grpVBUSVCCBITS.SetBounds(horizontalSpace1, vertSpaceBits1, grpVBUSVCCBITS.Width, grpVBUSVCCBITS.Height)
        lblVBUSVCCAddr.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width - lblVBUSVCCAddr.Width - 2, _
                                  grpVBUSVCCBITS.Location.Y + grpVBUSVCCBITS.Height - CDbl(lblVBUSVCCAddr.Height / 2) - 5, _
                                  lblVBUSVCCAddr.Width, lblVBUSVCCAddr.Height)

        grpVSYSBITS.SetBounds(grpVBUSVCCBITS.Location.X + grpVBUSVCCBITS.Width + horizontalSpace1, grpVBUSVCCBITS.Location.Y, grpVSYSBITS.Width, grpVSYSBITS.Height)
        lblVSYSAddr.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width - lblVSYSAddr.Width - 2, _
                               grpVSYSBITS.Location.Y + grpVSYSBITS.Height - CDbl(lblVSYSAddr.Height / 2) - 5, _
                               lblVSYSAddr.Width, lblVSYSAddr.Height)

        grpBATBITS.SetBounds(grpVSYSBITS.Location.X + grpVSYSBITS.Width + horizontalSpace1, grpVSYSBITS.Location.Y, grpBATBITS.Width, grpBATBITS.Height)
        lblBATAddr.SetBounds(grpBATBITS.Location.X + grpBATBITS.Width - lblBATAddr.Width - 2, _
                              grpBATBITS.Location.Y + grpBATBITS.Height - CDbl(lblBATAddr.Height / 2) - 5, _
                              lblBATAddr.Width, lblBATAddr.Height)

        Dim leftSpaceSel As Integer = (grpSelector.Width - radiobtn1S.Width - radiobtn2S.Width - radiobtn3S.Width - radiobtn4S.Width)
        ' Four buttons get five equal gaps. Example: a 200 px selector with four 35 px buttons
        ' leaves 60 px, so each gap is 12 px.
        Dim horizontalSpaceSel As Double = leftSpaceSel / (4 + 1)

        radiobtn1S.SetBounds(CInt(horizontalSpaceSel), radiobtn1S.Location.Y, radiobtn1S.Width, radiobtn1S.Height)
        radiobtn2S.SetBounds(radiobtn1S.Location.X + radiobtn1S.Width + horizontalSpaceSel, radiobtn1S.Location.Y, radiobtn2S.Width, radiobtn2S.Height)
        radiobtn3S.SetBounds(radiobtn2S.Location.X + radiobtn2S.Width + horizontalSpaceSel, radiobtn1S.Location.Y, radiobtn3S.Width, radiobtn3S.Height)
        radiobtn4S.SetBounds(radiobtn3S.Location.X + radiobtn3S.Width + horizontalSpaceSel, radiobtn1S.Location.Y, radiobtn4S.Width, radiobtn4S.Height)

    End Sub

    ''' <summary>
    ''' Binds each chart text box's Text to the Value of one userInfo entry, so the boxes show those
    ''' values through data binding rather than through code setting Text. Every key named here must
    ''' exist when the constructor calls this method.
    ''' </summary>
    Private Sub BindChartTxtBox()
        'Adds binding to Vbat textbox of chart
        txtboxVBAT.DataBindings.Add("text", userInfo.UserInfoValues("VBAT_VAL"), "Value")
        'Adds binding to Vfast textbox of chart
        txtboxVFAST.DataBindings.Add("text", userInfo.UserInfoValues("VFASTCHG_REG_SET1"), "Value")
        'Adds binding to Vsys textbox of chart
        txtboxVSYS.DataBindings.Add("text", userInfo.UserInfoValues("VSYSREG_SET"), "Value")
        'Adds binding to Vpre textbox of chart
        txtboxVPRE.DataBindings.Add("text", userInfo.UserInfoValues("VPRECHG_TH_SET"), "Value")
        'Adds binding to Ibat textbox of chart
        txtboxIBAT.DataBindings.Add("text", userInfo.UserInfoValues("IBATP_VAL"), "Value")
        'Adds binding to ICHG textbox of chart
        txtboxICHG.DataBindings.Add("text", userInfo.UserInfoValues("ICHG_SET"), "Value")
        'Adds binding to IPRECH textbox of chart
        txtboxIPRECH.DataBindings.Add("text", userInfo.UserInfoValues("IPRECH_SET"), "Value")
        'Adds binding to ITERM textbox of chart
        txtboxITERM.DataBindings.Add("text", userInfo.UserInfoValues("ITERM_SET"), "Value")
        'Adds binding to ITRICH textbox of chart
        txtboxITRICH.DataBindings.Add("text", userInfo.UserInfoValues("ITRICH_SET"), "Value")

        ' The legend boxes show the average entries. VBAT_AVE_VAL and VSYS_AVE_VAL are the same
        ' values the 1S check in sendRdoBtnRegisters compares with 5000.
        txtboxLegVBAT.DataBindings.Add("text", userInfo.UserInfoValues("VBAT_AVE_VAL"), "Value")
        txtboxLegVSYS.DataBindings.Add("text", userInfo.UserInfoValues("VSYS_AVE_VAL"), "Value")
        txtboxLegIBAT.DataBindings.Add("text", userInfo.UserInfoValues("IBATP_AVE_VAL"), "Value")
    End Sub

    ''' <summary>
    ''' Redraws only the live curve for the current charge phase, by overwriting the Y values of the
    ''' points InitializeSeries created. It highlights that phase and greys all the others. Earlier
    ''' phases keep the values they last received, so they stay drawn as the state moves on until
    ''' ClearSeriesPoints zeros them.
    ''' </summary>
    Private Sub PlotChart()

        Dim delta As Double = 0.001
        Dim charging_state As Integer
        Dim VBAT_READ As Integer
        Dim VSYS_SET As Integer
        Dim VPRECHSET As Integer
        Dim VFASTSET As Integer
        Dim pointcounter As Integer
        Dim ITRICH_SET As Integer
        Dim IPRECH_SET As Integer
        Dim ICHG_SET As Integer
        Dim ITERM_SET As Integer

        'Get the current value of read registers and register settings
        charging_state = userInfo.UserInfoValues("CHGSTM_STATE").Value
        VBAT_READ = userInfo.UserInfoValues("VBAT_VAL").Value
        VSYS_SET = userInfo.UserInfoValues("VSYSREG_SET").Value
        VPRECHSET = userInfo.UserInfoValues("VPRECHG_TH_SET").Value
        VFASTSET = userInfo.UserInfoValues("VFASTCHG_REG_SET1").Value
        ITRICH_SET = userInfo.UserInfoValues("ITRICH_SET").Value
        IPRECH_SET = userInfo.UserInfoValues("IPRECH_SET").Value
        ICHG_SET = userInfo.UserInfoValues("ICHG_SET").Value
        ITERM_SET = userInfo.UserInfoValues("ITERM_SET").Value

        'If timer is enabled, plot current read values else exit sub
        If read_registersTimer.Enabled = False Then
            Exit Sub
        End If

        'If CHG_EN is false where read values are all zero, exit sub
        If chkBoxChgEn.Checked = False Then
            Exit Sub
        End If

        'Chart re-adjustment - Vfast must be below at 10% of max Y area 
        chartBatChg.ChartAreas(0).AxisY.Maximum = (VFASTSET * 1.15) + ((VFASTSET + 1) * 1.15 * 0.2)
        chartBatChg.ChartAreas(0).AxisY2.Maximum = (ICHG_SET) + ((ICHG_SET + 1) * 0.3)
        Select Case charging_state
            Case BAT_CURRENT_STATE.TRICKLE_CHARGE
                'SERIES.VSYS_TC = 0
                'VBAT_TC
                'IBAT_TC
                seriesArray(SERIES.VSYS_TC).Color = Color.Green
                seriesArray(SERIES.VBAT_TC).Color = Color.Red
                seriesArray(SERIES.IBAT_TC).Color = Color.Blue
                seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_D).Color = Color.LightBlue

                seriesArray(SERIES.VSYS_TC).Points(0).SetValueY(VSYS_SET)
                seriesArray(SERIES.VBAT_TC).Points(0).SetValueY(VBAT_READ)
                seriesArray(SERIES.IBAT_TC).Points(0).SetValueY(ITRICH_SET)

                For pointcounter = 1 To 1000
                    seriesArray(SERIES.VSYS_TC).Points(pointcounter).SetValueY(VSYS_SET)
                    ' VBAT runs in a straight line from the measured voltage at point 0 to
                    ' VPRECHSET at point 1000. Example: VBAT_READ 2000 and VPRECHSET 3000 give
                    ' 2500 at point 500.
                    seriesArray(SERIES.VBAT_TC).Points(pointcounter).SetValueY(VBAT_READ + (VPRECHSET - VBAT_READ) * delta * pointcounter)
                    seriesArray(SERIES.IBAT_TC).Points(pointcounter).SetValueY(ITRICH_SET)
                Next

            Case BAT_CURRENT_STATE.PRE_CHARGE
                'SERIES.VSYS_PC = 3
                'VBAT_PC
                'IBAT_PC		
                seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_PC).Color = Color.Green
                seriesArray(SERIES.VBAT_PC).Color = Color.Red
                seriesArray(SERIES.IBAT_PC).Color = Color.Blue
                seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_D).Color = Color.LightBlue

                seriesArray(SERIES.VSYS_PC).Points(0).SetValueY(VSYS_SET)
                seriesArray(SERIES.VBAT_PC).Points(0).SetValueY(VPRECHSET)
                seriesArray(SERIES.IBAT_PC).Points(0).SetValueY(IPRECH_SET)

                For pointcounter = 1 To 1000
                    seriesArray(SERIES.VSYS_PC).Points(pointcounter).SetValueY(VSYS_SET)
                    ' VBAT ramps from VPRECHSET to VSYS_SET across the PC segment. VSYS and the
                    ' current stay flat at their settings.
                    seriesArray(SERIES.VBAT_PC).Points(pointcounter).SetValueY(VPRECHSET + (VSYS_SET - VPRECHSET) * delta * pointcounter)
                    seriesArray(SERIES.IBAT_PC).Points(pointcounter).SetValueY(IPRECH_SET)
                Next

            Case BAT_CURRENT_STATE.FAST_CHARGE
                'SERIES.VSYS_FCC = 6
                'VBAT_FCC
                'IBAT_FCC	
                seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue

                seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue

                seriesArray(SERIES.VSYS_FCC).Color = Color.Green
                seriesArray(SERIES.VBAT_FCC).Color = Color.Red
                seriesArray(SERIES.IBAT_FCC).Color = Color.Blue

                seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue

                seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_D).Color = Color.LightBlue

                ' VSYS is drawn 15% above VBAT. It starts at VSYS_SET × 1.15 and ramps to VFASTSET
                ' × 1.15 while VBAT ramps from VSYS_SET to VFASTSET. Example: with VSYS_SET 8000
                ' and VFASTSET 8400, VSYS goes from 9200 to 9660.
                seriesArray(SERIES.VSYS_FCC).Points(0).SetValueY(VSYS_SET * 1.15)
                seriesArray(SERIES.VBAT_FCC).Points(0).SetValueY(VSYS_SET)
                seriesArray(SERIES.IBAT_FCC).Points(0).SetValueY(ICHG_SET)

                For pointcounter = 1 To 1000
                    seriesArray(SERIES.VSYS_FCC).Points(pointcounter).SetValueY(VSYS_SET * 1.15 + (VFASTSET * 1.15 - VSYS_SET * 1.15) * delta * pointcounter)
                    seriesArray(SERIES.VBAT_FCC).Points(pointcounter).SetValueY(VSYS_SET + (VFASTSET - VSYS_SET) * delta * pointcounter)
                    seriesArray(SERIES.IBAT_FCC).Points(pointcounter).SetValueY(ICHG_SET)
                Next

            Case BAT_CURRENT_STATE.DONE
                'SERIES.VSYS_D = 12
                'VBAT_D
                'IBAT_D
                seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_D).Color = Color.Green
                seriesArray(SERIES.VBAT_D).Color = Color.Red
                seriesArray(SERIES.IBAT_D).Color = Color.Blue

                ' Only the D segment is written. It holds VFASTSET, with VSYS 15% above it and
                ' zero current.
                seriesArray(SERIES.VSYS_D).Points(0).SetValueY(VFASTSET * 1.15)
                seriesArray(SERIES.VBAT_D).Points(0).SetValueY(VFASTSET)
                seriesArray(SERIES.IBAT_D).Points(0).SetValueY(0)

                For pointcounter = 1 To 1000
                    seriesArray(SERIES.VSYS_D).Points(pointcounter).SetValueY(VFASTSET * 1.15)
                    seriesArray(SERIES.VBAT_D).Points(pointcounter).SetValueY(VFASTSET)
                    seriesArray(SERIES.IBAT_D).Points(pointcounter).SetValueY(0)
                Next

            Case Else
                ' For any state not listed, only the colours are reset. No point values change, so
                ' the curves keep their last shape.
                seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_FCV).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_FCV).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_FCV).Color = Color.LightBlue
                seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
                seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
                seriesArray(SERIES.IBAT_D).Color = Color.LightBlue

        End Select

        'Plots FCV immediately when voltage reached 99% of VFAST
        If charging_state = BAT_CURRENT_STATE.FAST_CHARGE And _
           VBAT_READ >= (0.99 * VFASTSET) Then
            ' Runs after the Select Case, so during fast charge with VBAT at or above 99% of
            ' VFASTSET (8316 for 8400) these colours replace the FCC highlight just set. The FCC
            ' points still receive their values in the same tick.
            seriesArray(SERIES.VSYS_TC).Color = Color.PaleGreen
            seriesArray(SERIES.VBAT_TC).Color = Color.DarkSalmon
            seriesArray(SERIES.IBAT_TC).Color = Color.LightBlue
            seriesArray(SERIES.VSYS_PC).Color = Color.PaleGreen
            seriesArray(SERIES.VBAT_PC).Color = Color.DarkSalmon
            seriesArray(SERIES.IBAT_PC).Color = Color.LightBlue
            seriesArray(SERIES.VSYS_FCC).Color = Color.PaleGreen
            seriesArray(SERIES.VBAT_FCC).Color = Color.DarkSalmon
            seriesArray(SERIES.IBAT_FCC).Color = Color.LightBlue
            seriesArray(SERIES.VSYS_FCV).Color = Color.Green
            seriesArray(SERIES.VBAT_FCV).Color = Color.Red
            seriesArray(SERIES.IBAT_FCV).Color = Color.Blue
            seriesArray(SERIES.VSYS_D).Color = Color.PaleGreen
            seriesArray(SERIES.VBAT_D).Color = Color.DarkSalmon
            seriesArray(SERIES.IBAT_D).Color = Color.LightBlue

            seriesArray(SERIES.VSYS_FCV).Points(0).SetValueY(VFASTSET * 1.15)
            seriesArray(SERIES.VBAT_FCV).Points(0).SetValueY(VFASTSET)
            seriesArray(SERIES.IBAT_FCV).Points(0).SetValueY(ICHG_SET)


            For pointcounter = 1 To 1000
                seriesArray(SERIES.VSYS_FCV).Points(pointcounter).SetValueY(VFASTSET * 1.15 + (VFASTSET - (VFASTSET * 1.15)) * delta * pointcounter)
                seriesArray(SERIES.VBAT_FCV).Points(pointcounter).SetValueY(VFASTSET)
                ' Current decays from ICHG_SET to ITERM_SET along (ICHG - ITERM)(1 - t)² + ITERM.
                ' Example: 2000 and 200 give 650 halfway. VSYS falls in a straight line from 1.15
                ' × VFASTSET to VFASTSET.
                seriesArray(SERIES.IBAT_FCV).Points(pointcounter).SetValueY((ICHG_SET - ITERM_SET) * (1 - (delta * pointcounter)) * (1 - (delta * pointcounter)) + ITERM_SET)
            Next
        End If
    End Sub

#End Region

#Region "Commands"
    ''' <summary>
    ''' Calls the Write Command in the device class
    ''' </summary>
    ''' <param name="command"></param>
    ''' <param name="value"></param>
    Private Sub WriteCommand(ByVal command As String, ByVal value As UShort)
        ' RegisterControl calls this through the CmdFxn delegate given in AddControls. The
        ' register name and value are passed on to the device unchanged.
        DevClass.WriteCmd(command, value, True, False)
    End Sub

    ''' <summary>
    ''' Calls the Read Command in the device class
    ''' </summary>
    ''' <param name="command"></param>
    ''' <param name="val">A place holder parameter not required by this callback fxn </param>
    Private Sub ReadCommand(ByVal command As String, Optional ByVal val As UShort = 0)
        ' A response of -1 is treated as a failed read. The stored value is then left as it was,
        ' so bound text boxes keep showing the last good reading.
        Dim response As Integer = DevClass.ReadCmd(command, 2)

        If response <> -1 Then
            ' The key is the register name that the RegisterControl passes in, so that name must
            ' match a userInfo entry.
            userInfo.UserInfoValues(command).Value = response
        End If
    End Sub

    ''' <summary>
    ''' It collects all the textbox in the gui then batch write in the device class
    ''' </summary>
    Private Sub BatchWrite()
        ' nCtr starts as Nothing, which for an Integer is 0, so the first register kept goes to
        ' index 0.
        Dim nCtr As Integer = Nothing
        Dim cmdStr() As String = Nothing
        Dim userInfoItem = Nothing
        Dim intArray() As Integer = Nothing
        Dim stepValue As Integer = 0


        ' Walks all 17 register controls and keeps only those whose ReadWriteProp is False. The
        ' two arrays grow by one for each kept register and stay index-aligned, so cmdStr(i) is
        ' written with intArray(i).
        For Each reg As RegisterControl In regCtrl
            userInfoItem = userInfo.UserInfoValues(reg.regCmd)
            If userInfoItem.ReadWriteProp = False Then
                ReDim Preserve cmdStr(nCtr)
                ReDim Preserve intArray(nCtr)

                cmdStr(nCtr) = (userInfoItem.Command)

                ' The text is converted to a number and divided by the register's StepData to get
                ' a step count. Assigning the Double to an Integer rounds to the nearest whole
                ' number, with halves going to the even number, so 100 / 8 = 12.5 gives 12. Text
                ' that is not numeric throws before WriteBatch is reached, so nothing is written.
                stepValue = reg.txtboxWrite.Text / userInfoItem.StepData
                intArray(nCtr) = stepValue

                nCtr += 1
            End If
        Next

        ' A single batch call carries every collected register, in regCtrl order.
        DevClass.WriteBatch(cmdStr, intArray, True, False)

    End Sub

    ''' <summary>
    ''' It collects all read registers codes in a byte array and sent it to device class for batch read
    ''' </summary>
    Private Sub BatchRead()

        ' The batch read runs on the UI thread from the timer tick, so queued UI messages are
        ' processed before it starts.
        Application.DoEvents()

        ' The device receives these codes in exactly this order. The second argument, 2, is the
        ' same one ReadCommand passes to ReadCmd.
        Dim readCodes() As Byte = New Byte() {7, 8, 29, 30, 17, 24, 26, 20, 21, 22, 23, 12, _
                                              0, 81, 85, 97, 5, 6, 88, 80, 84, 96, 2, 1}

        DevClass.ReadBatch(readCodes, 2)

    End Sub

    Public Sub setChkBoxStatus()
        ' The empty Catch means any exception here ends the method quietly, keeping whatever state
        ' it had reached.
        Try
            Dim strReg() As String = New String() {"CHG_EN"}
            Dim chkBox() As CheckBox = New CheckBox() {chkBoxChgEn}
            Dim n As Integer = 0
            Dim value As Integer = 0

            ' The strReg and chkBox arrays pair up by index, so adding another
            ' register-to-checkbox link means extending both at the same position.
            For n = 0 To strReg.Count - 1
                value = userInfo.UserInfoValues(strReg(n)).Value

                ' Setting Checked raises CheckedChanged only when the value actually changes. That
                ' handler then writes CHG_EN back to the device and, when unchecking, clears the
                ' live points. If the value is unchanged, only the series switch below takes
                ' effect.
                If value = 0 Then
                    chkBox(n).Checked = False
                Else
                    chkBox(n).Checked = True
                End If
            Next

            If userInfo.UserInfoValues("CHG_EN").Value = 0 Then
                'Plots ideal chart and unplots the series from the chart
                For j As Integer = 0 To NUM_SERIES - 1
                    idealSeriesArray(j).Enabled = True
                    seriesArray(j).Enabled = False
                Next
            Else
                'Prevents ideal chart from being plotted and allows series
                'to be plotted to the chart
                For j As Integer = 0 To NUM_SERIES - 1
                    idealSeriesArray(j).Enabled = False
                    seriesArray(j).Enabled = True
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the live series are cleared; the ideal ones keep their points. InitializeSeries has to
    ''' follow at once, because PlotChart updates points 0 to 1000 by index and an empty series has
    ''' none.
    ''' </summary>
    Private Sub ClearSeriesPoints()
        Dim i As Integer = 0

        'Delete plotted points from the chart
        For i = 0 To NUM_SERIES - 1
            seriesArray(i).Points.Clear()
        Next

        'Initialize series points
        InitializeSeries()
    End Sub

    'Sets radio button status
    Private Sub setRdoBtnStatus()
        ' Checking one button unchecks the others because all four share grpSelector. Assigning
        ' Checked does not raise Click, so this does not re-enter sendRdoBtnRegisters.
        Select Case userInfo.SelRadioIndex
            Case RADIO_SEL.rdo1S
                radiobtn1S.Checked = True
            Case RADIO_SEL.rdo2S
                radiobtn2S.Checked = True
            Case RADIO_SEL.rdo3S
                radiobtn3S.Checked = True
            Case RADIO_SEL.rdo4S
                radiobtn4S.Checked = True
        End Select
    End Sub

    'Sets to default radio button startup value
    Private Sub setRdoBtnDefault()
        ' Index 1 is 2S in RADIO_SEL numbering. Only the buttons and the stored index change here;
        ' nothing is written to the device.
        userInfo.SelRadioIndex = 1
        radiobtn1S.Checked = False
        radiobtn2S.Checked = True
        radiobtn3S.Checked = False
        radiobtn4S.Checked = False
    End Sub

    'sends respective selected radio button to batch write
    Private Sub sendRdoBtnRegisters()
        ' Each idata array pairs with cmdStr1S by index, so all five lists must keep ten entries
        ' in the same order. The register names are the same for every cell count; only the values
        ' differ.
        Dim cmdStr1S() As String = New String() {"ONE_CELL_MODE", _
                                                   "VSYSVAL_THL_SET", _
                                                   "VSYSVAL_THH_SET", _
                                                   "VPRECHG_TH_SET", _
                                                   "VRECHG_SET", _
                                                   "VSYSREG_SET", _
                                                   "VFASTCHG_REG_SET1", _
                                                   "VFASTCHG_REG_SET2", _
                                                   "VFASTCHG_REG_SET3", _
                                                   "VBATOVP_SET"}
        Dim idata1S() As Integer = New Integer() {2048, _
                                                     2464, _
                                                     2752, _
                                                     1024, _
                                                     4056, _
                                                     4480, _
                                                     4200, _
                                                     4200, _
                                                     4200, _
                                                     4456}
        '      2S------------------------------------------------
        Dim idata2S() As Integer = New Integer() {0, _
                                                      4928, _
                                                      5504, _
                                                      2048, _
                                                      8112, _
                                                      8960, _
                                                      8400, _
                                                      8400, _
                                                      8400, _
                                                      8912}
        '      3S--------------------------------------------
        Dim idata3S() As Integer = New Integer() {0, _
                                                        7392, _
                                                        8256, _
                                                        3072, _
                                                        12168, _
                                                        13440, _
                                                        12600, _
                                                        12600, _
                                                        12600, _
                                                        13368}
        '      4S------------------------------------------------
        Dim idata4S() As Integer = New Integer() {0, _
                                                    9856, _
                                                    11008, _
                                                    4096, _
                                                    16224, _
                                                    17920, _
                                                    16800, _
                                                    16800, _
                                                    16800, _
                                                    17824}
        '       START SET VSYSVAL
        Dim cmdStr() As String = New String() {"VSYSVAL_THL_SET", _
                                               "VSYSVAL_THH_SET"}
        'Initial register for VSYSVAL
        Dim intAddr1S() As Integer = New Integer() {2560, _
                                                    2752}
        'Register settings for VSYSVAL_THL_SET (4928) and VSYSVAL_THH_SET (5504)
        Dim intAddr2S() As Integer = New Integer() {4928, _
                                                    5504}
        'Register settings for VSYSVAL_THL_SET (4928) and VSYSVAL_THH_SET (5504)
        Dim intAddr3S() As Integer = New Integer() {4928, _
                                                    5504}
        'Register settings for VSYSVAL_THL_SET (4928) and VSYSVAL_THH_SET (5504)
        Dim intAddr4S() As Integer = New Integer() {4928, _
                                                    5504}

        ' btnCtr uses RADIO_SEL numbering. If no button is checked, the Else branch treats the
        ' selection as 4S.
        Dim btnCtr As Integer = 1

        'set button controls based on GUI radio buttons
        If radiobtn1S.Checked = True Then
            btnCtr = 0                              'you are selecting 1S
        ElseIf radiobtn2S.Checked = True Then
            btnCtr = 1                              'you are selecting 2S
        ElseIf radiobtn3S.Checked = True Then
            btnCtr = 2                              'you are selecting 3S
        Else
            btnCtr = 3                              'you are selecting 4S
        End If

        ' Nothing happens unless the checked button differs from the stored SelRadioIndex.
        ' Clicking the button that is already selected therefore writes nothing and shows no
        ' dialog.
        If userInfo.SelRadioIndex <> btnCtr Then                        'check if a radio button change occurs in GUI

            If radiobtn1S.Checked = True Then                           'evaluate if you are changing to 1S 
                MessageBox.Show("Make Sure VBAT or VSYS is less than 5000 mV", _
                                "INFORMATION MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Both averages are checked after the notice is closed. Example: a VBAT_AVE_VAL of
                ' 5200 puts the buttons back to the stored choice and exits without writing. Or
                ' evaluates both sides, so both values are read every time.
                If (userInfo.UserInfoValues("VBAT_AVE_VAL").Value >= 5000) Or _
                   (userInfo.UserInfoValues("VSYS_AVE_VAL").Value >= 5000) Then
                    setRdoBtnStatus()
                    Exit Sub
                End If
            End If

            Dim result = MessageBox.Show("Do you want to change the Battery Selection?", _
                                         "Confirmation Message", MessageBoxButtons.OKCancel, _
                                         MessageBoxIcon.Question)

            ' Each choice makes two batch writes: the full set from cmdStr1S, then the two
            ' threshold registers again, so the second write sets their final values. For 3S they
            ' end at 4928 and 5504 rather than 7392 and 8256. For 2S both writes send the same
            ' numbers. SelRadioIndex changes only after the writes, and Cancel restores the
            ' buttons without writing.
            If result = DialogResult.OK Then                                'user confirms to change radio button choice in app
                If radiobtn1S.Checked = True Then
                    ' The full 1S set goes first and the thresholds after it, as for 2S to 4S, so
                    ' VSYSVAL_THL_SET and VSYSVAL_THH_SET end at 2560 and 2752.
                    DevClass.WriteBatch(cmdStr1S, idata1S, False, True)
                    DevClass.WriteBatch(cmdStr, intAddr1S, False, True)
                    userInfo.SelRadioIndex = 0
                ElseIf radiobtn2S.Checked = True Then                       '2S
                    DevClass.WriteBatch(cmdStr1S, idata2S, False, True)
                    DevClass.WriteBatch(cmdStr, intAddr2S, False, True)
                    userInfo.SelRadioIndex = 1
                ElseIf radiobtn3S.Checked = True Then                       '3S
                    DevClass.WriteBatch(cmdStr1S, idata3S, False, True)
                    DevClass.WriteBatch(cmdStr, intAddr3S, False, True)
                    userInfo.SelRadioIndex = 2
                Else                                                        '4S
                    DevClass.WriteBatch(cmdStr1S, idata4S, False, True)
                    DevClass.WriteBatch(cmdStr, intAddr4S, False, True)
                    userInfo.SelRadioIndex = 3
                End If
            Else
                'change back radio button selection based on user confirmation
                setRdoBtnStatus()
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' A sub for updating textbox value base on thumbtrack value
    ''' </summary>
    Public Sub UpdateWrite()
        ' Asks every register control to refresh its write text box. radioButton_Changed calls
        ' this straight after sendRdoBtnRegisters, so the refresh comes after any cell-count
        ' writes.
        For Each reg As RegisterControl In regCtrl
            reg.UpdateWriteTxtBox()
        Next
    End Sub
#End Region

#Region "Control Events"
    Private Sub btnWriteAll_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnWriteAll.Click
        BatchWrite()
    End Sub

    Private Sub btnAllRst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllRst.Click
        ' ALLRST and OTPLD are sent with the value 1 and both flags False, unlike the register
        ' writes from WriteCommand, which pass True for the first flag.
        DevClass.WriteCmd("ALLRST", 1, False, False)
    End Sub

    Private Sub btnOtpLd_Click(sender As System.Object, e As System.EventArgs) Handles btnOtpLd.Click
        DevClass.WriteCmd("OTPLD", 1, False, False)

        ' After OTPLD, the buttons and SelRadioIndex go back to the 2S default. The usual
        ' selection check then runs, and it writes registers only if the checked button and the
        ' stored index differ.
        setRdoBtnDefault()
        sendRdoBtnRegisters()  'this is for update current selected radio button set
    End Sub

    Private Sub chkBoxChgEn_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxChgEn.CheckedChanged
        Dim cnt As Integer = 0

        ' Every change of state writes CHG_EN to the device, including a change made from code by
        ' setChkBoxStatus. Enabling shows the live series. Disabling clears and re-zeros them,
        ' shows the ideal set, and sets both Y axis maximums to NaN, which returns them to
        ' automatic scaling and undoes the limits PlotChart set.
        If chkBoxChgEn.CheckState = CheckState.Checked Then
            DevClass.WriteCmd("CHG_EN", 1, True, False)
            chkBoxChgEn.BackColor = Color.ForestGreen
            'Prevents ideal chart from being plotted and allow series to be plotted to chart
            For cnt = 0 To NUM_SERIES - 1
                idealSeriesArray(cnt).Enabled = False
                seriesArray(cnt).Enabled = True
            Next
        Else
            DevClass.WriteCmd("CHG_EN", 0, True, False)
            chkBoxChgEn.BackColor = Color.IndianRed

            ClearSeriesPoints()

            'Unplots series points from the chart and shows the ideal chart
            For cnt = 0 To NUM_SERIES - 1
                idealSeriesArray(cnt).Enabled = True
                seriesArray(cnt).Enabled = False
            Next

            chartBatChg.ChartAreas(0).AxisY.Maximum = Double.NaN
            chartBatChg.ChartAreas(0).AxisY2.Maximum = Double.NaN
            chartBatChg.ChartAreas(0).RecalculateAxesScale()

        End If

    End Sub

    ''' <summary>
    ''' Bound to Click, not CheckedChanged. Changes made from code by assigning Checked do not raise
    ''' Click, so setRdoBtnStatus and setRdoBtnDefault never send registers through here.
    ''' </summary>
    Private Sub radioButton_Changed(sender As System.Object, e As System.EventArgs) Handles radiobtn4S.Click, radiobtn3S.Click, radiobtn2S.Click, radiobtn1S.Click
        sendRdoBtnRegisters()   'send radio button control registers
        UpdateWrite()           'this is for update Thumbtrack value in GUI
    End Sub

    ''' <summary>
    ''' It handles the event after change the slave address
    ''' </summary>
    Private Sub txtBoxSlaveAddr_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtboxSlaveAddr.LostFocus
        ' The text is parsed as hex: "09" gives 9 and "1A" gives 26. MaxLength 2 keeps the value
        ' within a byte; empty or non-hex text keeps the current address and shows it again.
        Try
            DevClass.SlaveAddress = CByte("&H" + txtboxSlaveAddr.Text)
        Catch ex As InvalidCastException
            txtboxSlaveAddr.Text = DevClass.SlaveAddress.ToString("X2")
        End Try
        ' The register map selection is reset to page 1 after every focus loss, whether or not the
        ' new address parsed.
        DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
    End Sub

    Private Sub Tab1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Plot-area positions are percentages of the chart size, so every overlay label is
        ' recomputed from the new chart size on each resize.
        SetControlPos()
    End Sub

#End Region

#Region "Timers"
    Public Sub read_registers_timer(sender As System.Object, e As System.EventArgs) Handles read_registersTimer.Tick
        ' The steps run in a fixed order on each tick: batch read, then indicators, then chart.
        ' The two later steps therefore read userInfo only after the read has been issued.
        BatchRead()
        Application.DoEvents()
        UpdateIndicators()
        Application.DoEvents()
        PlotChart()
    End Sub
#End Region
End Class
