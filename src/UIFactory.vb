''' <summary>
''' Catalogue of the chip's registers and bit fields, keyed by name. Each UIInfo gets, in order:
''' description text, name, register address, the weight of the field's lowest bit (1 &lt;&lt; n),
''' unit text, a value passed as &amp;H0 in every entry here, an upper value, a value that matches
''' the lower end of any RANGE text, and the read-only flag.
''' </summary>
Public Class UIFactory
    ''' <summary>
    ''' Backing field for Instance. It stays Nothing until Instance is first read, then holds the
    ''' one object whose constructor filled both dictionaries. Nothing else in this class assigns
    ''' it.
    ''' </summary>
    Private Shared FInstance As UIFactory = Nothing
    ''' <summary>
    ''' This starts at 1 until a caller sets it. The setter stores any value without checking its
    ''' range.
    ''' </summary>
    Private selIndex As Integer = 1

    ''' <summary>
    ''' Nothing else in this class reads or writes selIndex, so this property is the only way the
    ''' value changes. It has no link to either dictionary.
    ''' </summary>
    Public Property SelRadioIndex As Integer
        Set(ByVal value As Integer)
            ' Only this field changes here. Setting the property has no effect on UserInfoValues
            ' or DebugUIInfoValues.
            selIndex = value
        End Set
        Get
            ' Returns 1 until a caller has written the property, and after that the last value
            ' written.
            Return selIndex
        End Get
    End Property

    ''' <summary>
    ''' Lookups with the indexer throw KeyNotFoundException for an unknown name. Keys are compared
    ''' case-sensitively and must match exactly, including "/", "[n]" and "h-RESERVED" parts.
    ''' </summary>
    Public UserInfoValues As New Dictionary(Of String, UIInfo)
    ''' <summary>
    ''' Debug registers live in a separate table. That lets the same key, such as PROTECT_SET,
    ''' MAP_SET or DEBUG_MODE_SET, appear in both without clashing on Add.
    ''' </summary>
    Public DebugUIInfoValues As New Dictionary(Of String, UIInfo)
    ''' <summary>
    ''' Dictionary.Add throws ArgumentException on a repeated key, so each key must be unique within
    ''' its own dictionary. Otherwise construction fails, and with it the first call to Instance.
    ''' </summary>
    Public Sub New()
        ' The upper value &H7F7F covers the &H7F of CHGSTM_STATE below, at the same address 0.
        UserInfoValues.Add("CHGSTM_STATUS", New UIInfo("Charger State Machine Status", "CHGSTM_STATUS", 0, 1, "", &H0, &H7F7F, 0, True))
        ' Both entries at address 0 have weight 1, so this field starts at bit 0. Its upper value
        ' &H7F = 127 spans the low seven bits, bits 0 to 6, which CHGSTM_STATUS's &H7F7F also
        ' contains.
        UserInfoValues.Add("CHGSTM_STATE", New UIInfo("Current State of the Charger state-machine", "CHGSTM_STATE", 0, 1, "", &H0, &H7F, 0, True))
        ' The whole-register mask is the union of its two fields: &HF000 Or &H49 = &HF049.
        UserInfoValues.Add("VBAT/VSYS_STATUS", New UIInfo("VBAT and VSYS Status", "VBAT/VSYS_STATUS", 1, 1, "", &H0, &HF049, 0, True))
        ' 1 << 12 = &H1000 is the lowest set bit of the &HF000 upper value, so this field covers
        ' bits 12 to 15.
        UserInfoValues.Add("VSYS", New UIInfo("VSYS Status", "VSYS", 1, 1 << 12, "", &H0, &HF000, 0, True))
        ' &H49 = 0100 1001 in binary sets bits 6, 3 and 0. So unlike VSYS, VBAT's upper value is
        ' not a run of adjacent bits, and its weight of 1 marks bit 0 as the lowest.
        UserInfoValues.Add("VBAT", New UIInfo("VBAT Status", "VBAT", 1, 1, "", &H0, &H49, 0, True))
        ' 1 << &H0 is just 1, the same weight as the plain 1 used on neighbouring lines. The mask
        ' &H1F0F = VBUS &HF Or VCC &H1F00.
        UserInfoValues.Add("VBUS/VCC_STATUS", New UIInfo("VBUS and VCC Status", "VBUS/VCC_STATUS", 2, 1 << &H0, "", &H0, &H1F0F, 0, True))
        ' VBUS takes the low nibble &HF = 15, bits 0 to 3, with weight 1. It does not overlap
        ' VCC's &H1F00 at the same address 2.
        UserInfoValues.Add("VBUS", New UIInfo("VBUS Status", "VBUS", 2, 1, "", &H0, &HF, 0, True))
        ' 1 << 8 = 256 is the lowest set bit of &H1F00, so VCC spans bits 8 to 12. For a register
        ' value &H0305, masking with &H1F00 leaves &H0300, which is 3 steps of the 256 weight. The
        ' &H05 left over belongs to VBUS.
        UserInfoValues.Add("VCC", New UIInfo("VCC Status", "VCC", 2, 1 << 8, "", &H0, &H1F00, 0, True))
        ' &H743 = &H700 + &H43 sets bits 0, 1, 6, 8, 9 and 10. This whole-register entry is
        ' read-only, and no field entries follow it at address &H3.
        UserInfoValues.Add("CHGOP_STATUS", New UIInfo("Charger Operation Status", "CHGOP_STATUS", &H3, 1 << &H0, "", &H0, &H743, 0, True))
        ' &HFFFF = 65,535 covers all 16 bits. With weight 1, the register is treated as one value,
        ' and no field entries share address &H4.
        UserInfoValues.Add("WDT_STATUS", New UIInfo("Charger WDT and Battery Temperature WDT Status", "WDT_STATUS", &H4, 1 << &H0, "", &H0, &HFFFF, 0, True))
        ' The upper value &H3FFF = 16,383 equals the RANGE top, and with weight 1 each count is
        ' one mA. The True flag makes this a read-only reading, while the limit settings at &H7 to
        ' &H9 are writable.
        UserInfoValues.Add("CUR_ILIM_VAL", New UIInfo("Current Input Current Limit Value. RANGE: 0 to 16,383 mA", "CUR_ILIM_VAL", &H5, 1 << &H0, "mA", &H0, &H3FFF, 0, True))
        ' This has the same bounds and unit as CUR_ILIM_VAL one address below. Both are read-only,
        ' and neither uses the 32 mA weight of the writable limits that follow.
        UserInfoValues.Add("SEL_ILIM_VAL", New UIInfo("Selected Input Current Limit Setting. RANGE: 0 to 16,383 mA", "SEL_ILIM_VAL", &H6, 1 << &H0, "mA", &H0, &H3FFF, 0, True))
        ' The bounds equal the RANGE text. The upper value &H3FE0 = 16,352 = 511 × 32, a multiple
        ' of the weight 1 << &H5 = 32.
        UserInfoValues.Add("IBUS_LIM_SET", New UIInfo("VBUS input current limitation. RANGE: 0 to 16,352 mA", "IBUS_LIM_SET", &H7, 1 << &H5, "mA", &H0, &H3FE0, 0, False))
        ' This has the same weight of 32 and the same bounds as IBUS_LIM_SET. A request of 1,000
        ' mA is 31.25 steps, so only multiples of 32 such as 992 = 31 × 32 or 1,024 = 32 × 32
        ' match the weight.
        UserInfoValues.Add("ICC_LIM_SET", New UIInfo("VCC Input Current Limitation (When VCC_EN = 1). VACP Input Current Limitation (When VCC_EN_BUS = 1). RANGE: 0 to 16,352 mA", "ICC_LIM_SET", &H8, 1 << &H5, "mA", &H0, &H3FE0, 0, False))
        ' In &H3FE0 the low byte &HE0 = 1110 0000 leaves bits 0 to 4 clear. The field therefore
        ' starts at bit 5, matching the weight 1 << &H5 = 32.
        UserInfoValues.Add("IOTG_LIM_SET", New UIInfo("VBUS/VCC output current limit when OTG. RANGE: 0 to 16,352 mA", "IOTG_LIM_SET", &H9, 1 << &H5, "mA", &H0, &H3FE0, 0, False))
        ' &HF8FF contains all four one-bit fields that follow at address &HA: &H8000 + &H4000 +
        ' &H2000 + &H1000 = &HF000.
        UserInfoValues.Add("VIN_CTRL_SET", New UIInfo("VBUS and VCC Control Setting", "VIN_CTRL_SET", &HA, 1 << &H0, "", &H0, &HF8FF, 0, False))
        ' For a one-bit field the weight and the upper value are the same: 1 << &HF = &H8000.
        UserInfoValues.Add("OTG_BOTH_EN", New UIInfo("Enabling OTG reverse buck boost output to VBUS and VCC both.1: Enable, 0: Disable. When OTG_BOTH_EN=1 and VBUS_EN=VCC_EN=1, OTG reverse buck boost output same voltage at VBUS and VCC, VBUS=VCC=VRBOOST_SEL[14:6].", "OTG_BOTH_EN", &HA, 1 << &HF, "", &H0, &H8000, 0, False))
        ' Bit 14: the weight and upper value are both &H4000 = 16,384, so the field holds only 0
        ' or 1 step of that weight.
        UserInfoValues.Add("VRBOOST_TRIG", New UIInfo("Reverse buck Boost operation Trigger. 1: Trigger, 0: No Trigger", "VRBOOST_TRIG", &HA, 1 << &HE, "", &H0, &H4000, 0, False))
        ' VRBOOST_EN[1] is bit 13, one bit above VRBOOST_EN[0] at bit 12. The bracket index
        ' follows the bit order within address &HA.
        UserInfoValues.Add("VRBOOST_EN[1]", New UIInfo("Enabling VCC Reverse Buck Boost Operation. 1: Enable, 0: Disable", "VRBOOST_EN[1]", &HA, 1 << &HD, "", &H0, &H2000, 0, False))
        ' Worked case: a register value of &H3000 has both VRBOOST_EN bits set and OTG_BOTH_EN
        ' (&H8000) and VRBOOST_TRIG (&H4000) clear.
        UserInfoValues.Add("VRBOOST_EN[0]", New UIInfo("Enabling VBUS Reverse Buck Boost Operation. 1: Enable, 0: Disable", "VRBOOST_EN[0]", &HA, 1 << &HC, "", &H0, &H1000, 0, False))
        ' 1 << &H3 = 8 is the lowest set bit of &HEF68, whose low byte is 0110 1000.
        UserInfoValues.Add("CHGOP_SET1", New UIInfo("Charger Operation Control Setting 1", "CHGOP_SET1", &HB, 1 << &H3, "", &H0, &HEF68, 0, False))
        ' &H75FF = &H7000 + &H500 + &HFF sets bits 0 to 8, bit 10 and bits 12 to 14, so bits 9, 11
        ' and 15 fall outside the register mask.
        UserInfoValues.Add("CHGOP_SET2", New UIInfo("Charger Operation Control Setting 2", "CHGOP_SET2", &HC, 1 << &H0, "", &H0, &H75FF, 0, False))
        ' &H80 lies inside the CHGOP_SET2 mask &H75FF at the same address &HC.
        UserInfoValues.Add("CHG_EN", New UIInfo("Enabling Charger Operation. 1: Enable, 0: Disable", "CHG_EN", &HC, 1 << &H7, "", &H0, &H80, 0, False))
        ' The eighth argument &HF00 = 3,840 is the lower end of the RANGE, and &H7F80 = 32,640 is
        ' the top. Both are multiples of 1 << 7 = 128: 30 × 128 and 255 × 128.
        UserInfoValues.Add("VBUSCLPS_TH_SET", New UIInfo("VBUS Anti-collapse entry voltage threshold. RANGE: 3,840 to 32,640 mV", "VBUSCLPS_TH_SET", &HD, 1 << &H7, "mV", &H0, &H7F80, &HF00, False))
        ' This uses the same weight of 128 and the same bounds as the VBUS threshold at &HD. For
        ' example, 5,120 mV = 40 × 128 lies on a step inside 3,840 to 32,640.
        UserInfoValues.Add("VCCCLPS_TH_SET", New UIInfo("VCC Anti-collapse entry voltage threshold. RANGE: 3,840 to 32,640 mV", "VCCCLPS_TH_SET", &HE, 1 << &H7, "mV", &H0, &H7F80, &HF00, False))
        ' This covers the whole 16-bit register with weight 1 and is writable. Its counterpart
        ' WDT_STATUS at &H4 is read-only.
        UserInfoValues.Add("CHGWDT_SET", New UIInfo("Charger WDT Setting", "CHGWDT_SET", &HF, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' This has the same full &HFFFF mask and weight 1 as CHGWDT_SET, one address higher at
        ' &H10 = 16.
        UserInfoValues.Add("BATTWDT_SET", New UIInfo("Battery Temperature and Battery short current WDT Setting", "BATTWDT_SET", &H10, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' With a weight of 64, the bounds are &HA00 = 2,560 = 40 × 64 and &H4B00 = 19,200 = 300 ×
        ' 64, matching the RANGE text.
        UserInfoValues.Add("VSYSREG_SET", New UIInfo("VSYS regulation voltage setting and threshold voltage from Pre-charging to Fast-charging. RANGE: 2,560 to 19,200 mV", "VSYSREG_SET", &H11, 1 << &H6, "mV", &H0, &H4B00, &HA00, False))
        ' With weight 64, 5,000 mV is 78.125 steps and is not on the grid. The nearest steps are
        ' 4,992 = 78 × 64 and 5,056 = 79 × 64.
        UserInfoValues.Add("VSYSVAL_THH_SET", New UIInfo("VSYS Voltage rising detection with hysteresis. RANGE: 2,560 to 19,200 mV", "VSYSVAL_THH_SET", &H12, 1 << &H6, "mV", &H0, &H4B00, &HA00, False))
        ' The falling threshold at &H13 has bounds identical to the rising one at &H12: &HA00 =
        ' 2,560 up to &H4B00 = 19,200, in 64 mV steps.
        UserInfoValues.Add("VSYSVAL_THL_SET", New UIInfo("VSYS voltage falling detection threshold with hysteresis. RANGE: 2,560 to 19,200 mV", "VSYSVAL_THL_SET", &H13, 1 << &H6, "mV", &H0, &H4B00, &HA00, False))
        ' &H400 = 1,024 = 16 × 64. The lower bound is 0, as in the RANGE text.
        UserInfoValues.Add("ITRICH_SET", New UIInfo("Trickle-charging current setting. RANGE: 0 to 1,024 mA", "ITRICH_SET", &H14, 1 << &H6, "mA", &H0, &H400, 0, False))
        ' From 0 to &H400 in steps of 64 there are 17 settings: 0, 64, 128 and so on up to 1,024.
        UserInfoValues.Add("IPRECH_SET", New UIInfo("Pre-charging current setting. RANGE: 0 to 1,024 mA", "IPRECH_SET", &H15, 1 << &H6, "mA", &H0, &H400, 0, False))
        ' &H3FC0 = 16,320 = 255 × 64.
        UserInfoValues.Add("ICHG_SET", New UIInfo("Fast-charging current setting. RANGE: 0 to 16,320 mA", "ICHG_SET", &H16, 1 << &H6, "mA", &H0, &H3FC0, 0, False))
        ' This uses the same weight, unit and 0 to 1,024 bounds as ITRICH_SET and IPRECH_SET.
        UserInfoValues.Add("ITERM_SET", New UIInfo("Charging Termination Current. RANGE: 0 to 1,024 mA", "ITERM_SET", &H17, 1 << &H6, "mA", &H0, &H400, 0, False))
        ' This lower bound differs from its neighbours: &H800 = 2,048 = 32 × 64.
        UserInfoValues.Add("VPRECHG_TH_SET", New UIInfo("Threshold voltage from Trickle-charging to Pre-charging. RANGE: 2,048 to 19,200 mV", "VPRECHG_TH_SET", &H18, 1 << &H6, "mV", &H0, &H4B00, &H800, False))
        ' &HFC0 = 4,032 = 63 × 64 and &H5600 = 22,016 = 344 × 64.
        UserInfoValues.Add("VRBOOST_SET", New UIInfo("Reverse buck boost voltage setting. RANGE: 4,032 to 22,016 mV", "VRBOOST_SET", &H19, 1 << &H6, "mV", &H0, &H5600, &HFC0, False))
        ' The weight here is 1 << &H4 = 16, so 19,200 = 1,200 × 16 and 2,560 = 160 × 16.
        UserInfoValues.Add("VFASTCHG_REG_SET1", New UIInfo("Fast Charging Regulation Voltage. RANGE: 2,560 to 19,200 mV", "VFASTCHG_REG_SET1", &H1A, 1 << &H4, "mV", &H0, &H4B00, &HA00, False))
        ' With weight 16, 4,200 mV is 262.5 steps. The nearest steps are 4,192 = 262 × 16 and
        ' 4,208 = 263 × 16.
        UserInfoValues.Add("VFASTCHG_REG_SET2", New UIInfo("Fast Charging Regulation Voltage for the JEITA temperature range T3-T5. RANGE: 2,560 to 19,200 mV", "VFASTCHG_REG_SET2", &H1B, 1 << &H4, "mV", &H0, &H4B00, &HA00, False))
        ' The three VFASTCHG_REG_SET entries at &H1A, &H1B and &H1C share every numeric argument.
        ' Only the address and the description tell them apart.
        UserInfoValues.Add("VFASTCHG_REG_SET3", New UIInfo("Fast Charging Regulation Voltage for the JEITA temperature range T5-T4 and T1-T2. RANGE: 2,560 to 19,200 mV", "VFASTCHG_REG_SET3", &H1C, 1 << &H4, "mV", &H0, &H4B00, &HA00, False))
        ' The ordering in the NOTE, VRECHG_SET < VFASTCHG_REG_SET1 < VBATOVP_SET, exists only as
        ' text. All three entries get the same bounds &HA00 to &H4B00, so those bounds cannot hold
        ' the order.
        UserInfoValues.Add("VRECHG_SET", New UIInfo("Re-charge Battery Voltage. NOTE: should be LESS than VFASTCHG_REG_SET1(REG 1Ah) RANGE: 2,560 to 19,200 mV", "VRECHG_SET", &H1D, 1 << &H4, "mV", &H0, &H4B00, &HA00, False))
        ' This has the same 16 mV weight and the same 2,560 to 19,200 bounds as VFASTCHG_REG_SET1
        ' and VRECHG_SET.
        UserInfoValues.Add("VBATOVP_SET", New UIInfo("Battery over-voltage detection threshold. NOTE: should be GREATER than VFASTCHG_REG_SET1(REG 1Ah) RANGE: 2,560 to 19,200 mV", "VBATOVP_SET", &H1E, 1 << &H4, "mV", &H0, &H4B00, &HA00, False))
        ' &H61A8 = 25,000. The weight is 1, so the upper value is a plain number, not a bit mask.
        UserInfoValues.Add("IBATSHORT_SET", New UIInfo("Battery Short Current Protection Threshold. RANGE: 0 to 25,000 mA", "IBATSHORT_SET", &H1F, 1 << &H0, "mA", &H0, &H61A8, 0, False))
        ' &HCF1F includes &H1F, which is the sum of the five PROCHOT_EN bits that follow: 16 + 8 +
        ' 4 + 2 + 1.
        UserInfoValues.Add("PROCHOT_CTRL_SET", New UIInfo("PROCHOT# pin Control Setting", "PROCHOT_CTRL_SET", &H20, 1 << &H0, "", &H0, &HCF1F, 0, False))
        ' Bit 4: the weight and upper value are both &H10 = 16.
        UserInfoValues.Add("PROCHOT_EN[4]", New UIInfo("PROCHOT# 2nd Level Enable (VSYS)", "PROCHOT_EN[4]", &H20, 1 << &H4, "", &H0, &H10, 0, False))
        ' Bit 3: the weight and upper value are both &H8.
        UserInfoValues.Add("PROCHOT_EN[3]", New UIInfo("PROCHOT# 2nd Level Enable (IDCHG)", "PROCHOT_EN[3]", &H20, 1 << &H3, "", &H0, &H8, 0, False))
        ' Bit 2: the weight and upper value are both &H4.
        UserInfoValues.Add("PROCHOT_EN[2]", New UIInfo("PROCHOT# 2nd Level Enable (INORM)", "PROCHOT_EN[2]", &H20, 1 << &H2, "", &H0, &H4, 0, False))
        ' Bit 1: the weight and upper value are both &H2.
        UserInfoValues.Add("PROCHOT_EN[1]", New UIInfo("PROCHOT# 2nd Level Enable (ICRIT)", "PROCHOT_EN[1]", &H20, 1 << &H1, "", &H0, &H2, 0, False))
        ' Bit 0. Worked case: a register value of &H11 sets PROCHOT_EN[4] and PROCHOT_EN[0] and
        ' leaves the other three clear.
        UserInfoValues.Add("PROCHOT_EN[0]", New UIInfo("PROCHOT# 1st Level Enable", "PROCHOT_EN[0]", &H20, 1 << &H0, "", &H0, &H1, 0, False))
        ' &H3FFF = 16,383, the top of the RANGE text.
        UserInfoValues.Add("PROCHOT_ICRIT_SET", New UIInfo("Peak Input Current Threshold for PROCHOT#. RANGE: 0 to 16,383 mA", "PROCHOT_ICRIT_SET", &H21, 1 << &H0, "mA", &H0, &H3FFF, 0, False))
        ' This has the same bounds as PROCHOT_ICRIT_SET: 0 to &H3FFF with weight 1 and unit mA.
        UserInfoValues.Add("PROCHOT_INORM_SET", New UIInfo("Average Input Current Threshold for PROCHOT#. RANGE: 0 to 16,383 mA", "PROCHOT_INORM_SET", &H22, 1 << &H0, "mA", &H0, &H3FFF, 0, False))
        ' The top &H61A8 = 25,000 is not a run of set bits, so here the upper value acts as a
        ' numeric limit and not as a bit mask.
        UserInfoValues.Add("PROCHOT_IDCHG_SET", New UIInfo("Dis-charge Current Threshold for PROCHOT#. RANGE: 0 to 25,000 mA", "PROCHOT_IDCHG_SET", &H23, 1 << &H0, "mA", &H0, &H61A8, 0, False))
        ' &H4B00 = 19,200. This threshold has no lower bound, unlike VSYSREG_SET.
        UserInfoValues.Add("PROCHOT_VSYS_SET", New UIInfo("VSYS Voltage Threshold for PROCHOT#. RANGE: 0 to 19,200 mV", "PROCHOT_VSYS_SET", &H24, 1 << &H0, "mV", &H0, &H4B00, 0, False))
        ' &H3FF = 1,023 covers bits 0 to 9 of this writable control register.
        UserInfoValues.Add("PMON_IOUT_CTRL_SET", New UIInfo("PMON and IOUT Output Control Setting", "PMON_IOUT_CTRL_SET", &H25, 1 << &H0, "", &H0, &H3FF, 0, False))
        ' This is a read-only 10-bit value, 0 to &H3FF = 1,023.
        UserInfoValues.Add("PMON_DACIN_VAL", New UIInfo("PMON DAC Input Value", "PMON_DACIN_VAL", &H26, 1 << &H0, "", &H0, &H3FF, 0, True))
        ' &HFFF = 4,095 makes this a 12-bit value, two bits wider than PMON_DACIN_VAL at &H26.
        UserInfoValues.Add("IOUT_DACIN_VAL", New UIInfo("IOUT DAC Input Value", "IOUT_DACIN_VAL", &H27, 1 << &H0, "", &H0, &HFFF, 0, True))
        ' &H11FB = &H1000 + &H100 + &HFB sets bits 0 to 1, bits 3 to 8, and bit 12. VBUS_UCD_SET
        ' at &H30 has the same mask.
        UserInfoValues.Add("VCC_UCD_SET", New UIInfo("BC1.2 Charger Detector on the VCC side Setting", "VCC_UCD_SET", &H28, 1 << &H0, "", &H0, &H11FB, 0, False))
        ' 1 << &H3 = 8 is the lowest set bit of &HB8C8. That mask contains both VCC_CHGPORT &H3000
        ' and VCC_OTGDET bit 3 at the same address &H29.
        UserInfoValues.Add("VCC_UCD_STATUS", New UIInfo("BC1.2 Charger Detect Status on the VCC side ", "VCC_UCD_STATUS", &H29, 1 << &H3, "", &H0, &HB8C8, 0, True))
        ' This covers bits 12 and 13, with weight 1 << &HC = 4,096, so it holds 0 to 3. For
        ' example, a register value of &H2000 gives 2.
        UserInfoValues.Add("VCC_CHGPORT", New UIInfo("USB Charger Port Detection Result", "VCC_CHGPORT", &H29, 1 << &HC, "", &H0, &H3000, 0, True))
        ' The upper value is written as 1 << &H3 = 8, equal to the weight, so this is a one-bit
        ' field.
        UserInfoValues.Add("VCC_OTGDET", New UIInfo("USB OTG Device Detection Status. 1: Detected, 0: Not Detected", "VCC_OTGDET", &H29, 1 << &H3, "", &H0, 1 << &H3, 0, True))
        ' &H7F covers bits 0 to 6, the same mask as VBUS_IDD_STATUS at &H32.
        UserInfoValues.Add("VCC_IDD_STATUS", New UIInfo("ID Detect Status on the VCC side", "VCC_IDD_STATUS", &H2A, 1 << &H0, "", &H0, &H7F, 0, True))
        ' &H7FF = 2,047 covers bits 0 to 10 and is writable.
        UserInfoValues.Add("VCC_UCD_FCTRL_SET", New UIInfo("BC1.2 Charger Detector on the VCC side Manual Control Setting. NOTE: In normal operation, please don’t set these registers.", "VCC_UCD_FCTRL_SET", &H2B, 1 << &H0, "", &H0, &H7FF, 0, False))
        ' &HC7FF adds bits 14 and 15 to the &H7FF of the setting register one address below.
        UserInfoValues.Add("VCC_UCD_FCTRL_EN", New UIInfo("BC1.2 Charger Detector on the VCC side Manual Control Enable. NOTE: In normal operation, please don’t set these registers.", "VCC_UCD_FCTRL_EN", &H2C, 1 << &H0, "", &H0, &HC7FF, 0, False))
        ' Each VBUS-side BC1.2 entry sits 8 addresses above its VCC-side twin: &H28 to &H30, &H29
        ' to &H31, &H2A to &H32, &H2B to &H33 and &H2C to &H34.
        UserInfoValues.Add("VBUS_UCD_SET", New UIInfo("BC1.2 Charger Detector on the VBUS side Setting", "VBUS_UCD_SET", &H30, 1 << &H0, "", &H0, &H11FB, 0, False))
        ' This has the same layout as the VCC side at &H29: weight 1 << &H3, mask &HB8C8, CHGPORT
        ' &H3000 and OTGDET bit 3.
        UserInfoValues.Add("VBUS_UCD_STATUS", New UIInfo("BC1.2 Charger Detect Status on the VBUS side", "VBUS_UCD_STATUS", &H31, 1 << &H3, "", &H0, &HB8C8, 0, True))
        ' Like VCC_CHGPORT, this covers bits 12 to 13 with weight 4,096, giving a field value of 0
        ' to 3.
        UserInfoValues.Add("VBUS_CHGPORT", New UIInfo("USB Charger Port Detection Result", "VBUS_CHGPORT", &H31, 1 << &HC, "", &H0, &H3000, 0, True))
        ' Bit 3 only. The weight and upper value are both 8 and sit inside &HB8C8 of
        ' VBUS_UCD_STATUS.
        UserInfoValues.Add("VBUS_OTGDET", New UIInfo("USB OTG Device Detection Status. 1: Detected, 0: Not Detected", "VBUS_OTGDET", &H31, 1 << &H3, "", &H0, 1 << &H3, 0, True))
        ' This has the same &H7F mask as VCC_IDD_STATUS.
        UserInfoValues.Add("VBUS_IDD_STATUS", New UIInfo("ID Detect Status on the VBUS side", "VBUS_IDD_STATUS", &H32, 1 << &H0, "", &H0, &H7F, 0, True))
        ' This mirrors VCC_UCD_FCTRL_SET: &H7FF, bits 0 to 10, writable.
        UserInfoValues.Add("VBUS_UCD_FCTRL_SET", New UIInfo("BC1.2 Charger Detector on the VBUS side Manual Control Setting. NOTE: In normal operation, please don’t set these registers.", "VBUS_UCD_FCTRL_SET", &H33, 1 << &H0, "", &H0, &H7FF, 0, False))
        ' This mirrors VCC_UCD_FCTRL_EN: &HC7FF.
        UserInfoValues.Add("VBUS_UCD_FCTRL_EN", New UIInfo("BC1.2 Charger Detector on the VBUS side Manual Control Enable. NOTE: In normal operation, please don’t set these registers.", "VBUS_UCD_FCTRL_EN", &H34, 1 << &H0, "", &H0, &HC7FF, 0, False))
        ' Read-only, full 16 bits with weight 1.
        UserInfoValues.Add("CHIP_ID", New UIInfo("Chip ID", "CHIP_ID", &H38, 1 << &H0, "", &H0, &HFFFF, 0, True))
        ' Read-only, full 16 bits with weight 1, at the address just after CHIP_ID.
        UserInfoValues.Add("CHIP_REV", New UIInfo("Chip Revision", "CHIP_REV", &H39, 1 << &H0, "", &H0, &HFFFF, 0, True))
        ' &HB03 = &HB00 + 3 sets bits 0, 1, 8, 9 and 11.
        UserInfoValues.Add("IC_SET1", New UIInfo("ACP discharge control and ACOK control setting.", "IC_SET1", &H3A, 1 << &H0, "", &H0, &HB03, 0, False))
        ' 2048 is 1 << 11 = &H800, a one-bit field inside the IC_SET1 mask &HB03.
        UserInfoValues.Add("ONE_CELL_MODE", New UIInfo("1 cell battery mode. 1: 1 cell battery mode/ 0: 2-4 cells battery mode. 1:VFASTCHG_REG_SET1, 2, 3 set less than 4.6V and VSYSREG_SET set less than 5.0V. 0:VSYSREG_SET set more than 5.0V .", "ONE_CELL_MODE", &H3A, 2048, "", &H0, &H800, 0, False))
        ' &H1F1 = 1 1111 0001 sets bits 0 and 4 to 8.
        UserInfoValues.Add("IC_SET2", New UIInfo("Debug Setting Register (for debug and production test)", "IC_SET2", &H3B, 1 << &H0, "", &H0, &H1F1, 0, False))
        ' &H73 = 0111 0011 sets bits 0, 1, 4, 5 and 6. SYSTEM_CTRL_SET at &H3D has the same mask
        ' but is writable.
        UserInfoValues.Add("SYSTEM_STATUS", New UIInfo("System Power-on Status", "SYSTEM_STATUS", &H3C, 1 << &H0, "", &H0, &H73, 0, True))
        ' &H73 covers OTPLD &H2 and ALLRST &H1, both at address &H3D.
        UserInfoValues.Add("SYSTEM_CTRL_SET", New UIInfo("Software reset and reload OTP", "SYSTEM_CTRL_SET", &H3D, 1 << &H0, "", &H0, &H73, 0, False))
        ' Bit 1: the weight and upper value are both &H2, a one-bit field.
        UserInfoValues.Add("OTPLD", New UIInfo("Writing 1 starts to load the OTPROM data into the internal registers. OTPROM data is loaded automatically for power-on sequence. But if necessary, user is able to reload the OTPROM data by writing this bit 1.", "OTPLD", &H3D, 1 << &H1, "", &H0, &H2, 0, False))
        ' Bit 0: the weight and upper value are both 1, a one-bit field.
        UserInfoValues.Add("ALLRST", New UIInfo("Writing 1 resets Voltage Meter block, Interrupt block, Battery Charger block and USB Detector blocks and the status registers. But the setting registers are not initialized. Writing 0 release reset operation.", "ALLRST", &H3D, 1 << &H0, "", &H0, &H1, 0, False))
        ' This shares address &H3E with the debug-table PROTECT_SET. Only the dictionary, not the
        ' address, tells the two entries apart.
        UserInfoValues.Add("PROTECT_SET", New UIInfo("Access Un-protect Setting for the debug command map", "PROTECT_SET", &H3E, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' The debug table holds the same key at the same address &H3F with a different
        ' description. Which dictionary is consulted decides which UIInfo, and so which text,
        ' comes back.
        UserInfoValues.Add("MAP_SET", New UIInfo("Change Command Code Map", "MAP_SET", &H3F, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' This covers the full 16 bits with weight 1. EXTIADPEN below is a single bit of this
        ' register.
        UserInfoValues.Add("VM_CTRL_SET", New UIInfo("SAR-ADC Measurement Control Setting", "VM_CTRL_SET", &H40, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' &H200 is bit 9, which lies inside VM_CTRL_SET's &HFFFF at address &H40.
        UserInfoValues.Add("EXTIADPEN", New UIInfo("IADP (Input current Limit setting pin) Voltage Measurement. 1: Enable, 0: Disable", "EXTIADPEN", &H40, 1 << &H9, "", &H0, &H200, 0, False))
        ' The five THERM_WINDOW_SET entries take consecutive addresses &H41 to &H45, each with the
        ' full &HFFFF mask and weight 1.
        UserInfoValues.Add("THERM_WINDOW_SET1", New UIInfo("JEITA Battery Temperature Window Setting 1", "THERM_WINDOW_SET1", &H41, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("THERM_WINDOW_SET2", New UIInfo("JEITA Battery Temperature Window Setting 2", "THERM_WINDOW_SET2", &H42, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("THERM_WINDOW_SET3", New UIInfo("JEITA Battery Temperature Window Setting 3", "THERM_WINDOW_SET3", &H43, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("THERM_WINDOW_SET4", New UIInfo("JEITA Battery Temperature Window Setting 4", "THERM_WINDOW_SET4", &H44, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("THERM_WINDOW_SET5", New UIInfo("JEITA Battery Temperature Window Setting 5", "THERM_WINDOW_SET5", &H45, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' The upper value &H61A8 = 25,000 with weight 1 gives one mA per count, matching the RANGE
        ' top.
        UserInfoValues.Add("IBATP_TH_SET", New UIInfo("Battery Current (Charge) Interrupt Threshold. RANGE: 0 to 25,000 mA", "IBATP_TH_SET", &H46, 1 << &H0, "mA", &H0, &H61A8, 0, False))
        ' This uses the same bounds and unit as IBATP_TH_SET, one address higher.
        UserInfoValues.Add("IBATM_TH_SET", New UIInfo("Battery Current (Dis-charge) Interrupt Threshold. RANGE: 0 to 25,000m A", "IBATM_TH_SET", &H47, 1 << &H0, "mA", &H0, &H61A8, 0, False))
        ' &H4B00 = 19,200 with weight 1 matches the RANGE top. The lower value is 0.
        UserInfoValues.Add("VBAT_TH_SET", New UIInfo("Battery Voltage Interrupt Threshold. RANGE: 0 to 19,200 mV", "VBAT_TH_SET", &H48, 1 << &H0, "mV", &H0, &H4B00, 0, False))
        ' The raw value maps to degrees as 200 minus raw. Raw 0 gives 200 deg-C and raw &HFF = 255
        ' gives -55 deg-C. The bounds stay raw, 0 to &HFF, and the unit is empty.
        UserInfoValues.Add("THERM_TH_SET", New UIInfo("Battery Temperature Interrupt Threshold Setting (200-THERM_TH_SET[7:0]) deg-C. -55 to 200 deg-C range", "THERM_TH_SET", &H49, 1 << &H0, "", &H0, &HFF, 0, False))
        ' &H3FFF = 16,383, the same top as the input-limit thresholds at &H21 and &H22.
        UserInfoValues.Add("IACP_TH_SET", New UIInfo("Input Current (between ACP-ACN) Interrupt Threshold. RANGE: 0 to 16,383 mA", "IACP_TH_SET", &H4A, 1 << &H0, "mA", &H0, &H3FFF, 0, False))
        ' &H6400 = 25,600, the top of the RANGE text.
        UserInfoValues.Add("VACP_TH_SET", New UIInfo("Input Voltage (ACP) Interrupt Threshold. RANGE: 0 to 25,600 mV", "VACP_TH_SET", &H4B, 1 << &H0, "mV", &H0, &H6400, 0, False))
        ' This has the same 0 to &H6400 = 25,600 mV bounds as VACP_TH_SET.
        UserInfoValues.Add("VBUS_TH_SET", New UIInfo("VBUS Voltage Interrupt Threshold. RANGE: 0 to 25,600 mV", "VBUS_TH_SET", &H4C, 1 << &H0, "mV", &H0, &H6400, 0, False))
        UserInfoValues.Add("VCC_TH_SET", New UIInfo("VCC Voltage Interrupt Threshold. RANGE: 0 to 25,600 mV", "VCC_TH_SET", &H4D, 1 << &H0, "mV", &H0, &H6400, 0, False))
        ' This has the 19,200 mV top of the VSYS entries and not the 25,600 of the VBUS and VCC
        ' thresholds above it.
        UserInfoValues.Add("VSYS_TH_SET", New UIInfo("VSYS Voltage Interrupt. RANGE: 0 to 19,200 mV", "VSYS_TH_SET", &H4E, 1 << &H0, "mV", &H0, &H4B00, 0, False))
        ' The unit text is empty and the upper value is &HFFF = 4,095, a 12-bit raw count with no
        ' RANGE text.
        UserInfoValues.Add("EXTIADP_TH_SET", New UIInfo("IADP (Input current Limit setting pin) voltage Interrupt", "EXTIADP_TH_SET", &H4F, 1 << &H0, "", &H0, &HFFF, 0, False))
        ' The measured values from &H50 to &H63 are all read-only and use weight 1. Each one's
        ' upper value matches its threshold setting at &H46 to &H4F.
        UserInfoValues.Add("IBATP_VAL", New UIInfo("Battery Current (Charge) Measurement Value. RANGE: 0 to 25,000 mA", "IBATP_VAL", &H50, 1 << &H0, "mA", &H0, &H61A8, 0, True))
        ' This has the same bounds as IBATP_VAL. Value and average-value entries alternate at
        ' adjacent addresses.
        UserInfoValues.Add("IBATP_AVE_VAL", New UIInfo("Battery Current (Charge) Measurement Average Value. RANGE: 0 to 25,000 mA", "IBATP_AVE_VAL", &H51, 1 << &H0, "mA", &H0, &H61A8, 0, True))
        UserInfoValues.Add("IBATM_VAL", New UIInfo("Battery Current (Dis-charge) Measurement Value. RANGE: 0 to 25,000 mA", "IBATM_VAL", &H52, 1 << &H0, "mA", &H0, &H61A8, 0, True))
        UserInfoValues.Add("IBATM_AVE_VAL", New UIInfo("Battery Current (Dis-charge) Measurement Average Value. RANGE 0 to 25,000 mA", "IBATM_AVE_VAL", &H53, 1 << &H0, "mA", &H0, &H61A8, 0, True))
        ' &H4B00 = 19,200 mV, the same top as VBAT_TH_SET at &H48.
        UserInfoValues.Add("VBAT_VAL", New UIInfo("Battery Voltage Measurement Value. RANGE: 0 to 19,200 mV", "VBAT_VAL", &H54, 1 << &H0, "mV", &H0, &H4B00, 0, True))
        UserInfoValues.Add("VBAT_AVE_VAL", New UIInfo("Battery Voltage Measurement Average Value. RANGE: 0 to 19,200 mV", "VBAT_AVE_VAL", &H55, 1 << &H0, "mV", &H0, &H4B00, 0, True))
        ' This uses the same raw-to-degree rule as THERM_TH_SET: raw 10 reads as 190 deg-C.
        UserInfoValues.Add("THERM_VAL", New UIInfo("Temperature Measurement Value (200-THERM_VAL[7:0]) deg-C. RANGE: -55 to 200 deg-C", "THERM_VAL", &H56, 1 << &H0, "", &H0, &HFF, 0, True))
        ' This is a 12-bit raw value, 0 to &HFFF, with an empty unit.
        UserInfoValues.Add("VTH_VAL", New UIInfo("Thermistor Measurement Voltage Value", "VTH_VAL", &H57, 1 << &H0, "", &H0, &HFFF, 0, True))
        ' &H4000 = 16,384, one more than the &H3FFF top used by the input-limit settings.
        UserInfoValues.Add("IACP_VAL", New UIInfo("Input Current (between ACP-ACN) Measurement Value. RANGE: 0 to 16,384 mA", "IACP_VAL", &H58, 1 << &H0, "mA", &H0, &H4000, 0, True))
        UserInfoValues.Add("IACP_AVE_VAL", New UIInfo("Input Current (between ACP-ACN) Measurement Average Value. RANGE: 0 to 16,384 mA", "IACP_AVE_VAL", &H59, 1 << &H0, "mA", &H0, &H4000, 0, True))
        ' &H6400 = 25,600 mV, the same top as VACP_TH_SET.
        UserInfoValues.Add("VACP_VAL", New UIInfo("Input Voltage (ACP) Measurement Value. RANGE: 0 to 25,600 mV", "VACP_VAL", &H5A, 1 << &H0, "mV", &H0, &H6400, 0, True))
        UserInfoValues.Add("VACP_AVE_VAL", New UIInfo("Input Voltage (ACP) Measurement Average Value. RANGE: 0 to 25,600 mV", "VACP_AVE_VAL", &H5B, 1 << &H0, "mV", &H0, &H6400, 0, True))
        UserInfoValues.Add("VBUS_VAL", New UIInfo("VBUS Voltage Measurement Value. RANGE: 0 to 25,600 mV", "VBUS_VAL", &H5C, 1 << &H0, "mV", &H0, &H6400, 0, True))
        UserInfoValues.Add("VBUS_AVE_VAL", New UIInfo("VBUS Voltage Measurement Average Value. RANGE 0 to 25,600 mV", "VBUS_AVE_VAL", &H5D, 1 << &H0, "mV", &H0, &H6400, 0, True))
        UserInfoValues.Add("VCC_VAL", New UIInfo("VCC Voltage Measurement Value. RANGE: 0 to 25,600 mV", "VCC_VAL", &H5E, 1 << &H0, "mV", &H0, &H6400, 0, True))
        UserInfoValues.Add("VCC_AVE_VAL", New UIInfo("VCC Voltage Measurement Average Value. RANGE 0 to 25,600 mV", "VCC_AVE_VAL", &H5F, 1 << &H0, "mV", &H0, &H6400, 0, True))
        ' &H4B00 = 19,200 mV, the same top as VSYS_TH_SET.
        UserInfoValues.Add("VSYS_VAL", New UIInfo("VSYS Voltage Measurement Value. RANGE: 0 to 19,200 mV", "VSYS_VAL", &H60, 1 << &H0, "mV", &H0, &H4B00, 0, True))
        UserInfoValues.Add("VSYS_AVE_VAL", New UIInfo("VSYS Voltage Measurement Average Value. RANGE: 0 to 19,200 mV", "VSYS_AVE_VAL", &H61, 1 << &H0, "mV", &H0, &H4B00, 0, True))
        ' This has the same &HFFF raw bounds and empty unit as EXTIADP_TH_SET.
        UserInfoValues.Add("EXTIADP_VAL", New UIInfo("IADP (Input current Limit setting pin) voltage Measurement Value", "EXTIADP_VAL", &H62, 1 << &H0, "", &H0, &HFFF, 0, True))
        UserInfoValues.Add("EXTIADP_AVE_VAL", New UIInfo("IADP (Input current Limit setting pin) voltage Measurement Average Value", "EXTIADP_AVE_VAL", &H63, 1 << &H0, "", &H0, &HFFF, 0, True))
        ' &H6200 = 25,088 = 196 × 128, with a lower bound of &HF00 = 3,840 = 30 × 128.
        UserInfoValues.Add("VACPCLPS_TH_SET", New UIInfo("VACP Anti-collapse entry voltage threshold. RANGE: 3,840 to 25,088 mV", "VACPCLPS_TH_SET", &H64, 1 << &H7, "mV", &H0, &H6200, &HF00, False))
        ' Each INTn_SET at &H68 + n has the same mask as INTn_STATUS at &H70 + n: for example,
        ' &HC37F for both INT1 entries.
        UserInfoValues.Add("INT0_SET", New UIInfo("1st Level Interrupt Setting", "INT0_SET", &H68, 1 << &H0, "", &H0, &HFF, 0, False))
        ' &HC37F = &HC000 + &H300 + &H7F sets bits 0 to 6, 8 to 9 and 14 to 15. INT2_SET has the
        ' same mask.
        UserInfoValues.Add("INT1_SET", New UIInfo("2nd Level Interrupt Setting 1 (VBUS)", "INT1_SET", &H69, 1 << &H0, "", &H0, &HC37F, 0, False))
        UserInfoValues.Add("INT2_SET", New UIInfo("2nd Level Interrupt Setting 2 (VCC)", "INT2_SET", &H6A, 1 << &H0, "", &H0, &HC37F, 0, False))
        ' &HCFFC sets bits 2 to 11 and 14 to 15, leaving bits 0 and 1 out.
        UserInfoValues.Add("INT3_SET", New UIInfo("2nd Level Interrupt Setting 3 (Battery)", "INT3_SET", &H6B, 1 << &H0, "", &H0, &HCFFC, 0, False))
        ' &H33F sets bits 0 to 5 and 8 to 9.
        UserInfoValues.Add("INT4_SET", New UIInfo("2nd Level Interrupt Setting 4 (VSYS)", "INT4_SET", &H6C, 1 << &H0, "", &H0, &H33F, 0, False))
        ' &H3BFF sets bits 0 to 9, 11 and 12 to 13.
        UserInfoValues.Add("INT5_SET", New UIInfo("2nd Level Interrupt Setting 5 (Charger)", "INT5_SET", &H6D, 1 << &H0, "", &H0, &H3BFF, 0, False))
        ' &H3D3D repeats the byte &H3D = 0011 1101, bits 0 and 2 to 5, in both halves.
        UserInfoValues.Add("INT6_SET", New UIInfo("2nd Level Interrupt Setting 6 (Charger)", "INT6_SET", &H6E, 1 << &H0, "", &H0, &H3D3D, 0, False))
        ' &HCFFF sets bits 0 to 11 and 14 to 15.
        UserInfoValues.Add("INT7_SET", New UIInfo("2nd Level Interrupt Setting 7 (SAR-ADC)", "INT7_SET", &H6F, 1 << &H0, "", &H0, &HCFFF, 0, False))
        ' The status entries at &H70 to &H77 are created with read-only False, the same flag as
        ' the setting entries at &H68 to &H6F.
        UserInfoValues.Add("INT0_STATUS", New UIInfo("1st Level Interrupt Status", "INT0_STATUS", &H70, 1 << &H0, "", &H0, &HFF, 0, False))
        UserInfoValues.Add("INT1_STATUS", New UIInfo("2nd Level Interrupt Status 1 (VBUS)", "INT1_STATUS", &H71, 1 << &H0, "", &H0, &HC37F, 0, False))
        UserInfoValues.Add("INT2_STATUS", New UIInfo("2nd Level Interrupt Status 2 (VCC)", "INT2_STATUS", &H72, 1 << &H0, "", &H0, &HC37F, 0, False))
        UserInfoValues.Add("INT3_STATUS", New UIInfo("2nd Level Interrupt Status 3 (Battery)", "INT3_STATUS", &H73, 1 << &H0, "", &H0, &HCFFC, 0, False))
        UserInfoValues.Add("INT4_STATUS", New UIInfo("2nd Level Interrupt Status 4 (VSYS)", "INT4_STATUS", &H74, 1 << &H0, "", &H0, &H33F, 0, False))
        UserInfoValues.Add("INT5_STATUS", New UIInfo("2nd Level Interrupt Status 5 (Charger)", "INT5_STATUS", &H75, 1 << &H0, "", &H0, &H3BFF, 0, False))
        UserInfoValues.Add("INT6_STATUS", New UIInfo("2nd Level Interrupt Status 6 (Charger)", "INT6_STATUS", &H76, 1 << &H0, "", &H0, &H3D3D, 0, False))
        UserInfoValues.Add("INT7_STATUS", New UIInfo("2nd Level Interrupt Status 7 (SAR-ADC)", "INT7_STATUS", &H77, 1 << &H0, "", &H0, &HCFFF, 0, False))
        ' REG0 through DEBUG_MODE_SET reuse addresses &H78 to &H7F under other keys in the debug
        ' table.
        UserInfoValues.Add("REG0", New UIInfo("Reserved Register 0 (for future use)", "REG0", &H78, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' The user-side keys REG1, OTPREG0, OTPREG1 and SMBREG at &H79 to &H7C match the
        ' debug-side RESERVE_ keys at the same addresses.
        UserInfoValues.Add("REG1", New UIInfo("Reserved Register 1 (for future use)", "REG1", &H79, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("OTPREG0", New UIInfo("Input current limit degradation setting.", "OTPREG0", &H7A, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("OTPREG1", New UIInfo("Reserved OTP-loaded Register 1 (for future use)", "OTPREG1", &H7B, 1 << &H0, "", &H0, &HFFFF, 0, False))
        UserInfoValues.Add("SMBREG", New UIInfo("Power Save Mode Setting.", "SMBREG", &H7C, 1 << &H0, "", &H0, &HFFFF, 0, False))
        ' The same key is added again in the debug table, which works only because it goes into
        ' the other dictionary.
        UserInfoValues.Add("DEBUG_MODE_SET", New UIInfo("Debug Mode Setting", "DEBUG_MODE_SET", &H7F, 1 << &H0, "", &H0, &HFFFF, 0, False))

        ' Every debug entry has weight 1, bounds 0 to &HFFFF and an empty unit. Addresses run &H00
        ' to &H7F, reusing the same numbers as the user table.
        DebugUIInfoValues.Add("ANALOG_TRIM00", New UIInfo("Analog Trimming", "ANALOG_TRIM00", &H0, 1, "", &H0, &HFFFF, 0, False))
        ' Each ANALOG_TRIM entry from 00 to 26 sits at the address equal to its number: 01 at &H1,
        ' 10 at &HA, 26 at &H1A.
        DebugUIInfoValues.Add("ANALOG_TRIM01", New UIInfo("Analog Trimming", "ANALOG_TRIM01", &H1, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM02", New UIInfo("Analog Trimming", "ANALOG_TRIM02", &H2, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM03", New UIInfo("Analog Trimming", "ANALOG_TRIM03", &H3, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM04", New UIInfo("Analog Trimming", "ANALOG_TRIM04", &H4, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM05", New UIInfo("Analog Trimming", "ANALOG_TRIM05", &H5, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM06", New UIInfo("Analog Trimming", "ANALOG_TRIM06", &H6, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM07", New UIInfo("Analog Trimming", "ANALOG_TRIM07", &H7, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM08", New UIInfo("Analog Trimming", "ANALOG_TRIM08", &H8, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM09", New UIInfo("Analog Trimming", "ANALOG_TRIM09", &H9, 1, "", &H0, &HFFFF, 0, False))
        ' 10 decimal = &HA. Key numbers are decimal while addresses are written in hex.
        DebugUIInfoValues.Add("ANALOG_TRIM10", New UIInfo("Analog Trimming", "ANALOG_TRIM10", &HA, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM11", New UIInfo("Analog Trimming", "ANALOG_TRIM11", &HB, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM12", New UIInfo("Analog Trimming", "ANALOG_TRIM12", &HC, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM13", New UIInfo("Analog Trimming", "ANALOG_TRIM13", &HD, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM14", New UIInfo("Analog Trimming", "ANALOG_TRIM14", &HE, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM15", New UIInfo("Analog Trimming", "ANALOG_TRIM15", &HF, 1, "", &H0, &HFFFF, 0, False))
        ' 16 decimal = &H10.
        DebugUIInfoValues.Add("ANALOG_TRIM16", New UIInfo("Analog Trimming", "ANALOG_TRIM16", &H10, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM17", New UIInfo("Analog Trimming", "ANALOG_TRIM17", &H11, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM18", New UIInfo("Analog Trimming", "ANALOG_TRIM18", &H12, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM19", New UIInfo("Analog Trimming", "ANALOG_TRIM19", &H13, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM20", New UIInfo("Analog Trimming", "ANALOG_TRIM20", &H14, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM21", New UIInfo("Analog Trimming", "ANALOG_TRIM21", &H15, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM22", New UIInfo("Analog Trimming", "ANALOG_TRIM22", &H16, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM23", New UIInfo("Analog Trimming", "ANALOG_TRIM23", &H17, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM24", New UIInfo("Analog Trimming", "ANALOG_TRIM24", &H18, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_TRIM25", New UIInfo("Analog Trimming", "ANALOG_TRIM25", &H19, 1, "", &H0, &HFFFF, 0, False))
        ' 26 decimal = &H1A. The next address &H1B breaks the TRIM naming.
        DebugUIInfoValues.Add("ANALOG_TRIM26", New UIInfo("Analog Trimming", "ANALOG_TRIM26", &H1A, 1, "", &H0, &HFFFF, 0, False))
        ' The number in ANALOG_TRIMnn is the address in decimal: &H1C is 28 and &H1E is 30.
        ' Address &H1B (27) is keyed "1Bh-RESERVED" instead and is read-only.
        DebugUIInfoValues.Add("1Bh-RESERVED", New UIInfo("RESERVED", "1Bh-RESERVED", &H1B, 1, "", &H0, &HFFFF, 0, True))
        ' The description is RESERVED, yet read-only is False, unlike the read-only nnh-RESERVED
        ' keys around it.
        DebugUIInfoValues.Add("ANALOG_TRIM28", New UIInfo("RESERVED", "ANALOG_TRIM28", &H1C, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("1Dh-RESERVED", New UIInfo("RESERVED", "1Dh-RESERVED", &H1D, 1, "", &H0, &HFFFF, 0, True))
        ' 30 decimal = &H1E.
        DebugUIInfoValues.Add("ANALOG_TRIM30", New UIInfo("Analog Trimming", "ANALOG_TRIM30", &H1E, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("1Fh-RESERVED", New UIInfo("RESERVED", "1Fh-RESERVED", &H1F, 1, "", &H0, &HFFFF, 0, True))
        ' 32 decimal = &H20.
        DebugUIInfoValues.Add("ANALOG_TRIM32", New UIInfo("Analog Trimming", "ANALOG_TRIM32", &H20, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("21h-RESERVED", New UIInfo("RESERVED", "21h-RESERVED", &H21, 1, "", &H0, &HFFFF, 0, True))
        ' 34 decimal = &H22. From &H23 to &H25 only reserved keys follow.
        DebugUIInfoValues.Add("ANALOG_TRIM34", New UIInfo("Analog Trimming", "ANALOG_TRIM34", &H22, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("23h-RESERVED", New UIInfo("RESERVED", "23h-RESERVED", &H23, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("24h-RESERVED", New UIInfo("RESERVED", "24h-RESERVED", &H24, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("25h-RESERVED", New UIInfo("RESERVED", "25h-RESERVED", &H25, 1, "", &H0, &HFFFF, 0, True))
        ' The VMT entries from &H26 to &H36 are writable with full 16-bit bounds. Their names pair
        ' an OFFSET or COEF kind with a measured quantity.
        DebugUIInfoValues.Add("VMT_VCC_OFFSET", New UIInfo("Digital Trimming (VCC Offset correction voltage measurements)", "VMT_VCC_OFFSET", &H26, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VBAT_OFFSET", New UIInfo("Digital Trimming (VBAT Offset correction voltage measurements)", "VMT_VBAT_OFFSET", &H27, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VBUS_COEF", New UIInfo("Digital Trimming (VBUS Slope Correction voltage measurements)", "VMT_VBUS_COEF", &H28, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VCC_COEF", New UIInfo("Digital Trimming (VCC Slope Correction voltage measurements)", "VMT_VCC_COEF", &H29, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VACP_COEF", New UIInfo("Digital Trimming (VACPSlope Correction voltage measurements)", "VMT_VACP_COEF", &H2A, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IACP_COEF", New UIInfo("Digital Trimming (VACP Slope Correction voltage measurements)", "VMT_IACP_COEF", &H2B, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IBATP_COEF", New UIInfo("Digital Trimming (VBAT Slope Correction charge current measurements)", "VMT_IBATP_COEF", &H2C, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IBATM_COEF", New UIInfo("Digital Trimming (VBAT Slope Correction discharge current measurements)", "VMT_IBATM_COEF", &H2D, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VSYS_COEF", New UIInfo("Digital Trimming (VSYS Slope Correction voltage measurements)", "VMT_VSYS_COEF", &H2E, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VBAT_COEF", New UIInfo("Digital Trimming (VBAT Slope Correction voltage measurements)", "VMT_VBAT_COEF", &H2F, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VBUS_OFFSET", New UIInfo("Digital Trimming (VBUS Offset correction voltage measurement)", "VMT_VBUS_OFFSET", &H30, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VACP_OFFSET", New UIInfo("Digital Trimming (VACP Offset correction voltage measurement)", "VMT_VACP_OFFSET", &H31, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IACP_OFFSET", New UIInfo("Digital Trimming (VAPC Offset correction of the current measurements)", "VMT_IACP_OFFSET", &H32, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IBATP_OFFSET", New UIInfo("Digital Trimming (VBAT Offset correction of the charge current measurements)", "VMT_IBATP_OFFSET", &H33, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_IBATM_OFFSET", New UIInfo("Digital Trimming (VBAT Offset correction of the discharge current measurements)", "VMT_IBATM_OFFSET", &H34, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_VSYS_OFFSET", New UIInfo("Digital Trimming (VSYS Offset correction voltage measurements)", "VMT_VSYS_OFFSET", &H35, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("VMT_SARADC_COEF", New UIInfo("Digital Trimming (SAR-ADC Slope correction of the measured values)", "VMT_SARADC_COEF", &H36, 1, "", &H0, &HFFFF, 0, False))
        ' This is the last analog trim at &H37, before the current-limit trims at &H38 and &H39.
        DebugUIInfoValues.Add("ITRI_PRE_TRIM", New UIInfo("Analog Trimming", "ITRI_PRE_TRIM", &H37, 1, "", &H0, &HFFFF, 0, False))
        ' The description text contains full-width punctuation, so the display must handle
        ' non-ASCII characters.
        DebugUIInfoValues.Add("ISDP_LIM_SET", New UIInfo("Digital Trimming (SDP At the time of detecting the input current limit setting、SDP_500_SEL=1time)", "ISDP_LIM_SET", &H38, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("IDCP_LIM_SET", New UIInfo("Digital Trimming (DCP Input current limit at the time of detection、DCP_2500_SEL=1time)", "IDCP_LIM_SET", &H39, 1, "", &H0, &HFFFF, 0, False))
        ' The three thermistor and terminal offset trims at &H3A to &H3C are read-only, unlike the
        ' other VMT entries.
        DebugUIInfoValues.Add("VMT_TMP_COEF", New UIInfo("Digital Trimming (Thermistor slope correction)", "VMT_TMP_COEF", &H3A, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("VMT_TMP_OFFSET", New UIInfo("Digital Trimming (Thermistor offset correction)", "VMT_TMP_OFFSET", &H3B, 1, "", &H0, &HFFFF, 0, True))
        ' The key contains "/", and lookups need that exact text.
        DebugUIInfoValues.Add("VMT_EXTICHG_OFFSET/TSENSE_OFFSET", New UIInfo("Digital Trimming (IADP terminal、TSENSE Correction of terminal offset)", "VMT_EXTICHG_OFFSET/TSENSE_OFFSET", &H3C, 1, "", &H0, &HFFFF, 0, True))
        ' This is writable at &H3D, the same address as SYSTEM_CTRL_SET in the user table.
        DebugUIInfoValues.Add("VACP_UVLO_TH_SET", New UIInfo("VACP UVLO Threshold Setting", "VACP_UVLO_TH_SET", &H3D, 1, "", &H0, &HFFFF, 0, False))
        ' This has the same key and address as the user-table PROTECT_SET but different
        ' description text.
        DebugUIInfoValues.Add("PROTECT_SET", New UIInfo("Access Un-protect Setting for Address FCh and FEh", "PROTECT_SET", &H3E, 1, "", &H0, &HFFFF, 0, False))
        ' This has the same key and address &H3F as the user MAP_SET. The description differs.
        DebugUIInfoValues.Add("MAP_SET", New UIInfo("Change Command Code Map to Debug Command Code Map", "MAP_SET", &H3F, 1, "", &H0, &HFFFF, 0, False))
        ' The key contains "/", so lookups must pass the exact string "OTP_WDATA0/1".
        DebugUIInfoValues.Add("OTP_WDATA0/1", New UIInfo("OTP Store Data 1/0", "OTP_WDATA0/1", &H40, 1, "", &H0, &HFFFF, 0, False))
        ' OTP_WDATA2/3 at &H41 and OTP_WDATA4/5 at &H42 follow OTP_WDATA0/1 at &H40, one register
        ' per pair of data words named in the key.
        DebugUIInfoValues.Add("OTP_WDATA2/3", New UIInfo("OTP Store Data 3/2", "OTP_WDATA2/3", &H41, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("OTP_WDATA4/5", New UIInfo("OTP Store Data 5/4", "OTP_WDATA4/5", &H42, 1, "", &H0, &HFFFF, 0, False))
        ' The OTP area and the two control registers take &H43 to &H45, all writable.
        DebugUIInfoValues.Add("OTP_AREA", New UIInfo("OTP Area Setting", "OTP_AREA", &H43, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("OTP_CTRL1", New UIInfo("OTP Control 1", "OTP_CTRL1", &H44, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("OTP_CTRL2", New UIInfo("OTP Control 2", "OTP_CTRL2", &H45, 1, "", &H0, &HFFFF, 0, False))
        ' &H46 and &H47 are read-only reserved entries keyed by their hex address.
        DebugUIInfoValues.Add("46h-RESERVED", New UIInfo("RESERVED", "46h-RESERVED", &H46, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("47h-RESERVED", New UIInfo("RESERVED", "47h-RESERVED", &H47, 1, "", &H0, &HFFFF, 0, True))
        ' The test-control entries from &H48 to &H61 are writable and use the same full 16-bit
        ' bounds as all other debug entries.
        DebugUIInfoValues.Add("ANALOG_DBG1", New UIInfo("Analog Test Control/ Monitor", "ANALOG_DBG1", &H48, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("ANALOG_DBG2", New UIInfo("Analog Test Control/ Monitor", "ANALOG_DBG2", &H49, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("4Ah-RESERVED", New UIInfo("RESERVED", "4Ah-RESERVED", &H4A, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("CHARGER_DBG", New UIInfo("Analog Test Control/ Monitor", "CHARGER_DBG", &H4B, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("4Ch-RESERVED", New UIInfo("RESERVED", "4Ch-RESERVED", &H4C, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("OVP_DBG", New UIInfo("Analog Test Control/ Monitor", "OVP_DBG", &H4D, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("4Eh-RESERVED", New UIInfo("RESERVED", "4Eh-RESERVED", &H4E, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("4Fh-RESERVED", New UIInfo("RESERVED", "4Fh-RESERVED", &H4F, 1, "", &H0, &HFFFF, 0, True))
        ' UCD1 entries at &H50 to &H57 describe the VCC side, and UCD2 at &H58 to &H5F the VBUS
        ' side, eight registers each.
        DebugUIInfoValues.Add("UCD1_DBG1", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG1", &H50, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG2", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG2", &H51, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG3", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG3", &H52, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG4", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG4", &H53, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG5", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG5", &H54, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG6", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG6", &H55, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG7", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG7", &H56, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD1_DBG8", New UIInfo("VCC UCD Test Control/ Monitor", "UCD1_DBG8", &H57, 1, "", &H0, &HFFFF, 0, False))
        ' UCD2_DBGn sits 8 addresses above UCD1_DBGn: &H50 to &H58.
        DebugUIInfoValues.Add("UCD2_DBG1", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG1", &H58, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG2", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG2", &H59, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG3", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG3", &H5A, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG4", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG4", &H5B, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG5", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG5", &H5C, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG6", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG6", &H5D, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG7", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG7", &H5E, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("UCD2_DBG8", New UIInfo("VBUS UCD Test Control/ Monitor", "UCD2_DBG8", &H5F, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("TEST_MONITOR", New UIInfo("Analog Test Control/ Monitor", "TEST_MONITOR", &H60, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("TEST_CTRL", New UIInfo("Analog Test Control/ Monitor", "TEST_CTRL", &H61, 1, "", &H0, &HFFFF, 0, False))
        ' Runs of reserved addresses get one read-only entry each, keyed by address, so every key
        ' stays distinct.
        DebugUIInfoValues.Add("62h-RESERVED", New UIInfo("RESERVED", "62h-RESERVED", &H62, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("63h-RESERVED", New UIInfo("RESERVED", "63h-RESERVED", &H63, 1, "", &H0, &HFFFF, 0, True))
        ' Among the three SAR_ADC_TEST entries, only SAR_ADC_TEST2 at &H65 is read-only.
        DebugUIInfoValues.Add("SAR_ADC_TEST1", New UIInfo("SAR-ADC Test Control/Monitor", "SAR_ADC_TEST1", &H64, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("SAR_ADC_TEST2", New UIInfo("SAR-ADC Test Control/Monitor", "SAR_ADC_TEST2", &H65, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("SAR_ADC_TEST3", New UIInfo("SAR-ADC Test Control/Monitor", "SAR_ADC_TEST3", &H66, 1, "", &H0, &HFFFF, 0, False))
        ' &H67 to &H77 are all read-only reserved keys, one per address.
        DebugUIInfoValues.Add("67h-RESERVED", New UIInfo("RESERVED", "67h-RESERVED", &H67, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("68h-RESERVED", New UIInfo("RESERVED", "68h-RESERVED", &H68, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("69h-RESERVED", New UIInfo("RESERVED", "69h-RESERVED", &H69, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Ah-RESERVED", New UIInfo("RESERVED", "6Ah-RESERVED", &H6A, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Bh-RESERVED", New UIInfo("RESERVED", "6Bh-RESERVED", &H6B, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Ch-RESERVED", New UIInfo("RESERVED", "6Ch-RESERVED", &H6C, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Dh-RESERVED", New UIInfo("RESERVED", "6Dh-RESERVED", &H6D, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Eh-RESERVED", New UIInfo("RESERVED", "6Eh-RESERVED", &H6E, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("6Fh-RESERVED", New UIInfo("RESERVED", "6Fh-RESERVED", &H6F, 1, "", &H0, &HFFFF, 0, True))
        ' This key still says RESERVED, but its description text differs from its neighbours.
        DebugUIInfoValues.Add("70h-RESERVED", New UIInfo("OTP Production Test Data", "70h-RESERVED", &H70, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("71h-RESERVED", New UIInfo("RESERVED", "71h-RESERVED", &H71, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("72h-RESERVED", New UIInfo("RESERVED", "72h-RESERVED", &H72, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("73h-RESERVED", New UIInfo("RESERVED", "73h-RESERVED", &H73, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("74h-RESERVED", New UIInfo("RESERVED", "74h-RESERVED", &H74, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("75h-RESERVED", New UIInfo("RESERVED", "75h-RESERVED", &H75, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("76h-RESERVED", New UIInfo("RESERVED", "76h-RESERVED", &H76, 1, "", &H0, &HFFFF, 0, True))
        DebugUIInfoValues.Add("77h-RESERVED", New UIInfo("RESERVED", "77h-RESERVED", &H77, 1, "", &H0, &HFFFF, 0, True))
        ' These keys carry a "RESERVE_" prefix so they do not repeat the user-table names at the
        ' same addresses &H78 to &H7C.
        DebugUIInfoValues.Add("RESERVE_REG0", New UIInfo("Reserved Register 0 (for future use)", "RESERVE_REG0", &H78, 1, "", &H0, &HFFFF, 0, False))
        ' Same address &H79 as user REG1, kept apart by the RESERVE_ prefix.
        DebugUIInfoValues.Add("RESERVE_REG1", New UIInfo("Reserved Register 1 (for future use)", "RESERVE_REG1", &H79, 1, "", &H0, &HFFFF, 0, False))
        ' Same address &H7A as user OTPREG0, with a longer description.
        DebugUIInfoValues.Add("RESERVE_OTPREG0", New UIInfo("Input current limit degradation setting when anti-collapse occurs", "RESERVE_OTPREG0", &H7A, 1, "", &H0, &HFFFF, 0, False))
        DebugUIInfoValues.Add("RESERVE_OTPREG1", New UIInfo("Reserved OTP-loaded Register 1 (for future use)", "RESERVE_OTPREG1", &H7B, 1, "", &H0, &HFFFF, 0, False))
        ' The key ends in SMBREG0 while the user table uses SMBREG. Both are at &H7C.
        DebugUIInfoValues.Add("RESERVE_SMBREG0", New UIInfo("Power save mode", "RESERVE_SMBREG0", &H7C, 1, "", &H0, &HFFFF, 0, False))
        ' &H7D has no user-table entry. Only this read-only key names it.
        DebugUIInfoValues.Add("7Dh-RESERVED", New UIInfo("RESERVED", "7Dh-RESERVED", &H7D, 1, "", &H0, &HFFFF, 0, True))
        ' This is read-only at &H7E. The description refers to addresses above &H7F, which neither
        ' table lists.
        DebugUIInfoValues.Add("DEFAULT_SLAVE", New UIInfo("Default Slave Response when I2C access to 80h~FFh address.", "DEFAULT_SLAVE", &H7E, 1, "", &H0, &HFFFF, 0, True))
        ' This is the final Add. If any earlier Add throws, the constructor never reaches this
        ' line and no instance is stored.
        DebugUIInfoValues.Add("DEBUG_MODE_SET", New UIInfo("Debug Mode Setting", "DEBUG_MODE_SET", &H7F, 1, "", &H0, &HFFFF, 0, False))
    End Sub

    ''' <summary>
    ''' This is declared without a type, so it returns Object and callers must cast or use late
    ''' binding.
    ''' </summary>
    Public Shared ReadOnly Property Instance()
        Get
            ' The tables are built on the first access only. Later calls return the same object
            ' and share the same dictionaries. New is Public, so other separate instances can
            ' still be made.
            If (FInstance Is Nothing) Then
                ' If the constructor throws, for example on a repeated key, FInstance stays
                ' Nothing and the next read of Instance tries to build it again.
                FInstance = New UIFactory()
            End If
            ' The object comes back typed as Object, and every read after the first returns this
            ' same reference with the same two dictionaries.
            Return FInstance
        End Get
    End Property
End Class
