''' <summary>
''' Name lookup table for the chip's registers, held in two dictionaries filled once in the
''' constructor: regInfoExtValues and regInfoDebugVal.
''' </summary>
Public Class RegisterInfoFactory

    ''' <summary>
    ''' Builds the table on the first read and hands back the same object on every later read.
    ''' </summary>
    Public Shared ReadOnly Property Instance()
        Get
            ' FInstance is set only after the constructor returns. If an Add throws, it stays
            ' Nothing and every later read runs the constructor again and throws again.
            If FInstance Is Nothing Then
                ' The private constructor runs here, so this is the one place an object is
                ' created, and both dictionaries are fully filled before FInstance is given the
                ' reference.
                FInstance = New RegisterInfoFactory()
            End If
            ' The property has no As clause, so it is typed Object, and callers reach the two
            ' dictionaries by late binding or after a cast to RegisterInfoFactory. Every caller
            ' gets the same object, so an Add or Remove made through one caller shows up in every
            ' later read.
            Return FInstance
        End Get
    End Property

    ''' <summary>
    ''' Keyed by the same string passed as the RegisterInfo name, so the two must be kept equal.
    ''' Keys are compared case-sensitively, and a repeated key makes Add throw ArgumentException,
    ''' which stops the whole table from being built.
    ''' </summary>
    Public regInfoExtValues As New Dictionary(Of String, RegisterInfo)
    ''' <summary>
    ''' Holds one entry per address from 0x00 to 0x7F, 128 in all, each covering bits 0 to 15. It is
    ''' a separate dictionary, so names already used in regInfoExtValues can appear here again
    ''' without clashing.
    ''' </summary>
    Public regInfoDebugVal As New Dictionary(Of String, RegisterInfo)

    ''' <summary>
    ''' Stays Nothing until the first read of Instance.
    ''' </summary>
    Private Shared FInstance As RegisterInfoFactory = Nothing

    ''' <summary>
    ''' Private, so this file's Instance property is the only way to get an object. The field
    ''' initializers above run before this body, so both dictionaries exist when the Add calls
    ''' start.
    ''' </summary>
    Private Sub New()

        ' The string pair is the lowest and highest bit number. In this table the first is
        ' never above the second, and an equal pair such as {"7", "7"} names one bit.
        regInfoExtValues.Add( _
            "CHGSTM_STATUS", _
            New RegisterInfo("CHGSTM_STATUS", &H0, New String() {"0", "14"}, &H0) _
          )
        ' CHGSTM_STATE is bits 0 to 6, seven bits inside the bits 0 to 14 of CHGSTM_STATUS. Both
        ' keys name address 0 with overlapping bit ranges.
        regInfoExtValues.Add( _
            "CHGSTM_STATE", _
            New RegisterInfo("CHGSTM_STATE", &H0, New String() {"0", "6"}, &H0) _
          )
        ' Whole-register entry at address 1. VBAT (bits 0 to 6) and VSYS (bits 12 to 15) below are
        ' fields inside it at the same address. Bits 7 to 11 belong to neither field.
        regInfoExtValues.Add( _
            "VBAT/VSYS_STATUS", _
            New RegisterInfo("VBAT/VSYS_STATUS", &H1, New String() {"0", "15"}, &H0) _
          )
        ' VBAT is seven bits wide: 6 - 0 + 1 = 7. It starts on the same bit as the whole-register
        ' entry above.
        regInfoExtValues.Add( _
            "VBAT", _
            New RegisterInfo("VBAT", &H1, New String() {"0", "6"}, &H0) _
          )
        ' Bit 15 is also the top of the whole-register entry, so VSYS ends on the same bit as
        ' VBAT/VSYS_STATUS, just as VBAT starts on the same bit.
        regInfoExtValues.Add( _
            "VSYS", _
            New RegisterInfo("VSYS", &H1, New String() {"12", "15"}, &H0) _
          )
        ' Whole-register entry at address 2. VBUS covers bits 0 to 3 and VCC covers bits 8 to 12,
        ' which leaves bits 4 to 7 unnamed.
        regInfoExtValues.Add( _
            "VBUS/VCC_STATUS", _
            New RegisterInfo("VBUS/VCC_STATUS", &H2, New String() {"0", "12"}, &H0) _
          )
        ' VBUS is four bits, 0 to 3, and starts on bit 0 like its whole-register entry.
        regInfoExtValues.Add( _
            "VBUS", _
            New RegisterInfo("VBUS", &H2, New String() {"0", "3"}, &H0) _
          )
        ' Unlike address 1, the whole-register entry here stops at bit 12, the same top bit as
        ' VCC, so bits 13 to 15 of address 2 have no entry in this table.
        regInfoExtValues.Add( _
            "VCC", _
            New RegisterInfo("VCC", &H2, New String() {"8", "12"}, &H0) _
          )
        ' Eleven bits, 0 to 10. No narrower field shares address 3 in this table.
        regInfoExtValues.Add( _
            "CHGOP_STATUS", _
            New RegisterInfo("CHGOP_STATUS", &H3, New String() {"0", "10"}, &H0) _
          )
        ' Address 4 also appears in regInfoDebugVal as ANALOG_TRIM04, so an address alone does not
        ' pick an entry; the caller must also know which dictionary it searched.
        regInfoExtValues.Add( _
            "WDT_STATUS", _
            New RegisterInfo("WDT_STATUS", &H4, New String() {"0", "15"}, &H0) _
          )
        ' Fourteen bits, 0 to 13, the same range as SEL_ILIM_VAL at the next address.
        regInfoExtValues.Add( _
            "CUR_ILIM_VAL", _
            New RegisterInfo("CUR_ILIM_VAL", &H5, New String() {"0", "13"}, &H0) _
          )
        ' Same fourteen-bit range as CUR_ILIM_VAL. The two entries differ only in key and address,
        ' &H5 against &H6.
        regInfoExtValues.Add( _
            "SEL_ILIM_VAL", _
            New RegisterInfo("SEL_ILIM_VAL", &H6, New String() {"0", "13"}, &H0) _
          )
        ' Bits 5 to 13 are nine bits that start above bit 0, so bits 0 to 4 of address 7 are
        ' outside this entry. ICC_LIM_SET and IOTG_LIM_SET use the same range.
        regInfoExtValues.Add( _
            "IBUS_LIM_SET", _
            New RegisterInfo("IBUS_LIM_SET", &H7, New String() {"5", "13"}, &H0) _
          )

        ' Same nine-bit range as IBUS_LIM_SET, one address higher at &H8.
        regInfoExtValues.Add( _
            "ICC_LIM_SET", _
            New RegisterInfo("ICC_LIM_SET", &H8, New String() {"5", "13"}, &H0) _
          )

        ' Last of the three nine-bit limit entries at &H7, &H8 and &H9.
        regInfoExtValues.Add( _
            "IOTG_LIM_SET", _
            New RegisterInfo("IOTG_LIM_SET", &H9, New String() {"5", "13"}, &H0) _
          )

        ' The four single-bit entries that follow share this address and use bits 12, 13, 14 and
        ' 15.
        regInfoExtValues.Add( _
            "VIN_CTRL_SET", _
            New RegisterInfo("VIN_CTRL_SET", &HA, New String() {"0", "15"}, &H0) _
          )
        ' The bracketed index is part of the key string, so a lookup must spell "VRBOOST_EN[0]"
        ' exactly.
        regInfoExtValues.Add( _
            "VRBOOST_EN[0]", _
            New RegisterInfo("VRBOOST_EN[0]", &HA, New String() {"12", "12"}, &H0) _
          )
        ' Index [1] is bit 13, one above VRBOOST_EN[0]. The number in brackets is not the bit
        ' number, because [0] already sits at bit 12.
        regInfoExtValues.Add( _
            "VRBOOST_EN[1]", _
            New RegisterInfo("VRBOOST_EN[1]", &HA, New String() {"13", "13"}, &H0) _
          )
        ' A single bit, 14, with no bracketed index in its key.
        regInfoExtValues.Add( _
            "VRBOOST_TRIG", _
            New RegisterInfo("VRBOOST_TRIG", &HA, New String() {"14", "14"}, &H0) _
          )
        ' Bit 15 is the top of the VIN_CTRL_SET range. With the three entries above, bits 12 to 15
        ' of &HA all have single-bit names, while bits 0 to 11 have none.
        regInfoExtValues.Add( _
            "OTG_BOTH_EN", _
            New RegisterInfo("OTG_BOTH_EN", &HA, New String() {"15", "15"}, &H0) _
          )

        ' Thirteen bits, 3 to 15. No entry in this table names bits 0 to 2 of &HB.
        regInfoExtValues.Add( _
            "CHGOP_SET1", _
            New RegisterInfo("CHGOP_SET1", &HB, New String() {"3", "15"}, &H0) _
          )

        ' Bit 15 of &HC lies outside this range and outside every other entry at this address.
        regInfoExtValues.Add( _
            "CHGOP_SET2", _
            New RegisterInfo("CHGOP_SET2", &HC, New String() {"0", "14"}, &H0) _
          )

        ' Bit 7 inside CHGOP_SET2, which spans bits 0 to 14 at the same address 12 (0x0C).
        regInfoExtValues.Add( _
            "CHG_EN", _
            New RegisterInfo("CHG_EN", &HC, New String() {"7", "7"}, &H0) _
          )

        ' Eight bits, 7 to 14. VCCCLPS_TH_SET at &HE and VACPCLPS_TH_SET at &H64 use the same
        ' range.
        regInfoExtValues.Add( _
            "VBUSCLPS_TH_SET", _
            New RegisterInfo("VBUSCLPS_TH_SET", &HD, New String() {"7", "14"}, &H0) _
          )

        ' Same eight-bit range as VBUSCLPS_TH_SET, one address higher.
        regInfoExtValues.Add( _
            "VCCCLPS_TH_SET", _
            New RegisterInfo("VCCCLPS_TH_SET", &HE, New String() {"7", "14"}, &H0) _
          )

        ' Full sixteen-bit entry, with no field entries inside it.
        regInfoExtValues.Add( _
            "CHGWDT_SET", _
            New RegisterInfo("CHGWDT_SET", &HF, New String() {"0", "15"}, &H0) _
          )

        ' Full width, like CHGWDT_SET at the address just below.
        regInfoExtValues.Add( _
            "BATTWDT_SET", _
            New RegisterInfo("BATTWDT_SET", &H10, New String() {"0", "15"}, &H0) _
          )

        ' Nine bits, 6 to 14. The two VSYSVAL entries at &H12 and &H13 repeat this range.
        regInfoExtValues.Add( _
            "VSYSREG_SET", _
            New RegisterInfo("VSYSREG_SET", &H11, New String() {"6", "14"}, &H0) _
          )

        ' Same bits 6 to 14 as VSYSREG_SET.
        regInfoExtValues.Add( _
            "VSYSVAL_THH_SET", _
            New RegisterInfo("VSYSVAL_THH_SET", &H12, New String() {"6", "14"}, &H0) _
          )

        ' Same range as VSYSVAL_THH_SET. The two keys differ in a single letter, so a misspelled
        ' lookup can land on the other entry without any error.
        regInfoExtValues.Add( _
            "VSYSVAL_THL_SET", _
            New RegisterInfo("VSYSVAL_THL_SET", &H13, New String() {"6", "14"}, &H0) _
          )

        ' Five bits, 6 to 10. IPRECH_SET and ITERM_SET use the same range.
        regInfoExtValues.Add( _
            "ITRICH_SET", _
            New RegisterInfo("ITRICH_SET", &H14, New String() {"6", "10"}, &H0) _
          )

        ' Same five-bit range as ITRICH_SET, at &H15.
        regInfoExtValues.Add( _
            "IPRECH_SET", _
            New RegisterInfo("IPRECH_SET", &H15, New String() {"6", "10"}, &H0) _
          )

        ' Eight bits, 6 to 13, wider than the five-bit entries on either side.
        regInfoExtValues.Add( _
            "ICHG_SET", _
            New RegisterInfo("ICHG_SET", &H16, New String() {"6", "13"}, &H0) _
          )

        ' Back to the five-bit range 6 to 10, at &H17.
        regInfoExtValues.Add( _
            "ITERM_SET", _
            New RegisterInfo("ITERM_SET", &H17, New String() {"6", "10"}, &H0) _
          )

        ' Nine bits, 6 to 14, like VRBOOST_SET at the next address.
        regInfoExtValues.Add( _
            "VPRECHG_TH_SET", _
            New RegisterInfo("VPRECHG_TH_SET", &H18, New String() {"6", "14"}, &H0) _
          )

        ' Same range as VPRECHG_TH_SET. VRBOOST_EN and VRBOOST_TRIG at &HA are separate keys at a
        ' different address.
        regInfoExtValues.Add( _
            "VRBOOST_SET", _
            New RegisterInfo("VRBOOST_SET", &H19, New String() {"6", "14"}, &H0) _
          )

        ' Eleven bits, 4 to 14. All five entries from &H1A to &H1E use this range.
        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET1", _
            New RegisterInfo("VFASTCHG_REG_SET1", &H1A, New String() {"4", "14"}, &H0) _
          )

        ' Same bits 4 to 14, at &H1B.
        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET2", _
            New RegisterInfo("VFASTCHG_REG_SET2", &H1B, New String() {"4", "14"}, &H0) _
          )

        ' The number is part of the key, so each of SET1 to SET3 must be looked up by its full
        ' name.
        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET3", _
            New RegisterInfo("VFASTCHG_REG_SET3", &H1C, New String() {"4", "14"}, &H0) _
          )

        ' Same bits 4 to 14, at &H1D.
        regInfoExtValues.Add( _
            "VRECHG_SET", _
            New RegisterInfo("VRECHG_SET", &H1D, New String() {"4", "14"}, &H0) _
          )

        ' Last entry with the bits 4 to 14 range.
        regInfoExtValues.Add( _
            "VBATOVP_SET", _
            New RegisterInfo("VBATOVP_SET", &H1E, New String() {"4", "14"}, &H0) _
          )

        ' Fifteen bits, 0 to 14. This ends the run from &H11 in which no entry reaches bit 15.
        regInfoExtValues.Add( _
            "IBATSHORT_SET", _
            New RegisterInfo("IBATSHORT_SET", &H1F, New String() {"0", "14"}, &H0) _
          )

        ' The five PROCHOT_EN entries below are bits 0 to 4 of this same register.
        regInfoExtValues.Add( _
            "PROCHOT_CTRL_SET", _
            New RegisterInfo("PROCHOT_CTRL_SET", &H20, New String() {"0", "15"}, &H0) _
          )

        ' Here the bracketed index matches the bit number: [0] is bit 0 and [4] below is bit 4,
        ' unlike VRBOOST_EN where [0] is bit 12.
        regInfoExtValues.Add( _
            "PROCHOT_EN[0]", _
            New RegisterInfo("PROCHOT_EN[0]", &H20, New String() {"0", "0"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[1]", _
            New RegisterInfo("PROCHOT_EN[1]", &H20, New String() {"1", "1"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[2]", _
            New RegisterInfo("PROCHOT_EN[2]", &H20, New String() {"2", "2"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[3]", _
            New RegisterInfo("PROCHOT_EN[3]", &H20, New String() {"3", "3"}, &H0) _
          )

        ' Bits 5 to 15 of &H20 are covered only by the whole-register entry.
        regInfoExtValues.Add( _
            "PROCHOT_EN[4]", _
            New RegisterInfo("PROCHOT_EN[4]", &H20, New String() {"4", "4"}, &H0) _
          )

        ' Fifteen bits, 0 to 14. The four PROCHOT_*_SET entries from &H21 to &H24 share this
        ' range.
        regInfoExtValues.Add( _
            "PROCHOT_ICRIT_SET", _
            New RegisterInfo("PROCHOT_ICRIT_SET", &H21, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_INORM_SET", _
            New RegisterInfo("PROCHOT_INORM_SET", &H22, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_IDCHG_SET", _
            New RegisterInfo("PROCHOT_IDCHG_SET", &H23, New String() {"0", "14"}, &H0) _
          )

        ' Last of the four fifteen-bit entries.
        regInfoExtValues.Add( _
            "PROCHOT_VSYS_SET", _
            New RegisterInfo("PROCHOT_VSYS_SET", &H24, New String() {"0", "14"}, &H0) _
          )

        ' Ten bits, 0 to 9, the same as PMON_DACIN_VAL at &H26.
        regInfoExtValues.Add( _
            "PMON_IOUT_CTRL_SET", _
            New RegisterInfo("PMON_IOUT_CTRL_SET", &H25, New String() {"0", "9"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PMON_DACIN_VAL", _
            New RegisterInfo("PMON_DACIN_VAL", &H26, New String() {"0", "9"}, &H0) _
          )

        ' Twelve bits, 0 to 11.
        regInfoExtValues.Add( _
            "IOUT_DACIN_VAL", _
            New RegisterInfo("IOUT_DACIN_VAL", &H27, New String() {"0", "11"}, &H0) _
          )

        ' VCC block at &H28 to &H2C. No entry in this table uses &H2D to &H2F.
        regInfoExtValues.Add( _
            "VCC_UCD_SET", _
            New RegisterInfo("VCC_UCD_SET", &H28, New String() {"0", "12"}, &H0) _
          )

        ' Thirteen bits, 3 to 15. No entry in this table covers bits 0 to 2 of &H29.
        regInfoExtValues.Add( _
            "VCC_UCD_STATUS", _
            New RegisterInfo("VCC_UCD_STATUS", &H29, New String() {"3", "15"}, &H0) _
          )

        ' Bit 3 is the lowest bit of VCC_UCD_STATUS (bits 3 to 15). VCC_CHGPORT below is bits 12
        ' and 13 of the same register.
        regInfoExtValues.Add( _
            "VCC_OTGDET", _
            New RegisterInfo("VCC_OTGDET", &H29, New String() {"3", "3"}, &H0) _
          )

        ' Two bits: 13 - 12 + 1 = 2. With VCC_OTGDET, this leaves bits 4 to 11, 14 and 15 of the
        ' status entry without a field name.
        regInfoExtValues.Add( _
            "VCC_CHGPORT", _
            New RegisterInfo("VCC_CHGPORT", &H29, New String() {"12", "13"}, &H0) _
          )

        ' Seven bits, 0 to 6.
        regInfoExtValues.Add( _
            "VCC_IDD_STATUS", _
            New RegisterInfo("VCC_IDD_STATUS", &H2A, New String() {"0", "6"}, &H0) _
          )

        ' Eleven bits, 0 to 10.
        regInfoExtValues.Add( _
            "VCC_UCD_FCTRL_SET", _
            New RegisterInfo("VCC_UCD_FCTRL_SET", &H2B, New String() {"0", "10"}, &H0) _
          )

        ' Full sixteen bits at &H2C, the top of the VCC block.
        regInfoExtValues.Add( _
            "VCC_UCD_FCTRL_EN", _
            New RegisterInfo("VCC_UCD_FCTRL_EN", &H2C, New String() {"0", "15"}, &H0) _
          )

        ' VBUS block at &H30 to &H34. Each entry sits eight addresses above its VCC counterpart
        ' and has the same bit range.
        regInfoExtValues.Add( _
            "VBUS_UCD_SET", _
            New RegisterInfo("VBUS_UCD_SET", &H30, New String() {"0", "12"}, &H0) _
          )

        ' &H31 is &H29 + 8, and the range 3 to 15 copies VCC_UCD_STATUS.
        regInfoExtValues.Add( _
            "VBUS_UCD_STATUS", _
            New RegisterInfo("VBUS_UCD_STATUS", &H31, New String() {"3", "15"}, &H0) _
          )

        ' Bit 3 of &H31, matching VCC_OTGDET at bit 3 of &H29.
        regInfoExtValues.Add( _
            "VBUS_OTGDET", _
            New RegisterInfo("VBUS_OTGDET", &H31, New String() {"3", "3"}, &H0) _
          )

        ' Bits 12 and 13, as in VCC_CHGPORT.
        regInfoExtValues.Add( _
            "VBUS_CHGPORT", _
            New RegisterInfo("VBUS_CHGPORT", &H31, New String() {"12", "13"}, &H0) _
          )

        ' Seven bits at &H32, eight addresses above VCC_IDD_STATUS at &H2A.
        regInfoExtValues.Add( _
            "VBUS_IDD_STATUS", _
            New RegisterInfo("VBUS_IDD_STATUS", &H32, New String() {"0", "6"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_UCD_FCTRL_SET", _
            New RegisterInfo("VBUS_UCD_FCTRL_SET", &H33, New String() {"0", "10"}, &H0) _
          )

        ' Full width at &H34, the top of the VBUS block.
        regInfoExtValues.Add( _
            "VBUS_UCD_FCTRL_EN", _
            New RegisterInfo("VBUS_UCD_FCTRL_EN", &H34, New String() {"0", "15"}, &H0) _
          )

        ' No entry in this table uses &H35 to &H37.
        regInfoExtValues.Add( _
            "CHIP_ID", _
            New RegisterInfo("CHIP_ID", &H38, New String() {"0", "15"}, &H0) _
          )

        ' Full sixteen bits, like CHIP_ID one address below.
        regInfoExtValues.Add( _
            "CHIP_REV", _
            New RegisterInfo("CHIP_REV", &H39, New String() {"0", "15"}, &H0) _
          )

        ' Twelve bits, 0 to 11.
        regInfoExtValues.Add( _
            "IC_SET1", _
            New RegisterInfo("IC_SET1", &H3A, New String() {"0", "11"}, &H0) _
          )

        ' Bit 11 is the top bit of IC_SET1's range, 0 to 11.
        regInfoExtValues.Add( _
            "ONE_CELL_MODE", _
            New RegisterInfo("ONE_CELL_MODE", &H3A, New String() {"11", "11"}, &H0) _
          )

        ' Nine bits, 0 to 8.
        regInfoExtValues.Add( _
            "IC_SET2", _
            New RegisterInfo("IC_SET2", &H3B, New String() {"0", "8"}, &H0) _
          )

        ' Seven bits, 0 to 6, the same range as SYSTEM_CTRL_SET at &H3D.
        regInfoExtValues.Add( _
            "SYSTEM_STATUS", _
            New RegisterInfo("SYSTEM_STATUS", &H3C, New String() {"0", "6"}, &H0) _
          )

        ' Seven bits, 0 to 6. Its two single-bit fields follow.
        regInfoExtValues.Add( _
            "SYSTEM_CTRL_SET", _
            New RegisterInfo("SYSTEM_CTRL_SET", &H3D, New String() {"0", "6"}, &H0) _
          )

        ' ALLRST (bit 0) and OTPLD (bit 1) are fields of SYSTEM_CTRL_SET, all at &H3D.
        regInfoExtValues.Add( _
            "ALLRST", _
            New RegisterInfo("ALLRST", &H3D, New String() {"0", "0"}, &H0) _
          )

        ' Bits 2 to 6 of SYSTEM_CTRL_SET have no field entry.
        regInfoExtValues.Add( _
            "OTPLD", _
            New RegisterInfo("OTPLD", &H3D, New String() {"1", "1"}, &H0) _
          )

        ' regInfoDebugVal has entries with these same names at these same addresses.
        regInfoExtValues.Add( _
            "PROTECT_SET", _
            New RegisterInfo("PROTECT_SET", &H3E, New String() {"0", "15"}, &H0) _
          )

        ' Full width at &H3F.
        regInfoExtValues.Add( _
            "MAP_SET", _
            New RegisterInfo("MAP_SET", &H3F, New String() {"0", "15"}, &H0) _
          )

        ' Full sixteen bits. EXTIADPEN below is its only field in this table.
        regInfoExtValues.Add( _
            "VM_CTRL_SET", _
            New RegisterInfo("VM_CTRL_SET", &H40, New String() {"0", "15"}, &H0) _
          )

        ' Bit 9 inside VM_CTRL_SET, at the same address 0x40.
        regInfoExtValues.Add( _
            "EXTIADPEN", _
            New RegisterInfo("EXTIADPEN", &H40, New String() {"9", "9"}, &H0) _
          )

        ' Five full-width entries take &H41 to &H45. In regInfoDebugVal the same addresses belong
        ' to OTP_WDATA2/3, OTP_WDATA4/5, OTP_AREA, OTP_CTRL1 and OTP_CTRL2.
        regInfoExtValues.Add( _
            "THERM_WINDOW_SET1", _
            New RegisterInfo("THERM_WINDOW_SET1", &H41, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register
        regInfoExtValues.Add( _
            "THERM_WINDOW_SET2", _
            New RegisterInfo("THERM_WINDOW_SET2", &H42, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET3", _
            New RegisterInfo("THERM_WINDOW_SET3", &H43, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET4", _
            New RegisterInfo("THERM_WINDOW_SET4", &H44, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET5", _
            New RegisterInfo("THERM_WINDOW_SET5", &H45, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register
        ' Each threshold entry from &H46 to &H4F has a measured counterpart from &H50 upward with
        ' the same bit range. For example, IBATP_TH_SET here and IBATP_VAL at &H50 are both bits 0
        ' to 14.
        regInfoExtValues.Add( _
            "IBATP_TH_SET", _
            New RegisterInfo("IBATP_TH_SET", &H46, New String() {"0", "14"}, &H0) _
          )
        ' Pairs with IBATM_VAL at &H52.
        regInfoExtValues.Add( _
            "IBATM_TH_SET", _
            New RegisterInfo("IBATM_TH_SET", &H47, New String() {"0", "14"}, &H0) _
          )

        ' Pairs with VBAT_VAL at &H54.
        regInfoExtValues.Add( _
            "VBAT_TH_SET", _
            New RegisterInfo("VBAT_TH_SET", &H48, New String() {"0", "14"}, &H0) _
          )

        ' Eight bits, 0 to 7, the same narrow range as THERM_VAL at &H56.
        regInfoExtValues.Add( _
            "THERM_TH_SET", _
            New RegisterInfo("THERM_TH_SET", &H49, New String() {"0", "7"}, &H0) _
          )

        ' Pairs with IACP_VAL at &H58.
        regInfoExtValues.Add( _
            "IACP_TH_SET", _
            New RegisterInfo("IACP_TH_SET", &H4A, New String() {"0", "14"}, &H0) _
          )

        ' Pairs with VACP_VAL at &H5A.
        regInfoExtValues.Add( _
            "VACP_TH_SET", _
            New RegisterInfo("VACP_TH_SET", &H4B, New String() {"0", "14"}, &H0) _
          )

        ' Pairs with VBUS_VAL at &H5C. It is a different key from VBUS at &H2.
        regInfoExtValues.Add( _
            "VBUS_TH_SET", _
            New RegisterInfo("VBUS_TH_SET", &H4C, New String() {"0", "14"}, &H0) _
          )

        ' Pairs with VCC_VAL at &H5E.
        regInfoExtValues.Add( _
            "VCC_TH_SET", _
            New RegisterInfo("VCC_TH_SET", &H4D, New String() {"0", "14"}, &H0) _
          )

        ' Pairs with VSYS_VAL at &H60.
        regInfoExtValues.Add( _
            "VSYS_TH_SET", _
            New RegisterInfo("VSYS_TH_SET", &H4E, New String() {"0", "14"}, &H0) _
          )

        ' Twelve bits, 0 to 11, matching EXTIADP_VAL and EXTIADP_AVE_VAL.
        regInfoExtValues.Add( _
            "EXTIADP_TH_SET", _
            New RegisterInfo("EXTIADP_TH_SET", &H4F, New String() {"0", "11"}, &H0) _
          )

        ' The measured values run from here through &H63.
        regInfoExtValues.Add( _
            "IBATP_VAL", _
            New RegisterInfo("IBATP_VAL", &H50, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' Each *_VAL entry is followed by its *_AVE_VAL at the next address with the same range,
        ' here &H50 and &H51. THERM_VAL and VTH_VAL have no AVE partner.
        regInfoExtValues.Add( _
            "IBATP_AVE_VAL", _
            New RegisterInfo("IBATP_AVE_VAL", &H51, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' Bits 0 to 14 at &H52.
        regInfoExtValues.Add( _
            "IBATM_VAL", _
            New RegisterInfo("IBATM_VAL", &H52, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' AVE partner of IBATM_VAL, one address above it.
        regInfoExtValues.Add( _
            "IBATM_AVE_VAL", _
            New RegisterInfo("IBATM_AVE_VAL", &H53, New String() {"0", "14"}, &H0) _
          )

        ' &H54, the counterpart of VBAT_TH_SET at &H48.
        regInfoExtValues.Add( _
            "VBAT_VAL", _
            New RegisterInfo("VBAT_VAL", &H54, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VBAT_AVE_VAL", _
            New RegisterInfo("VBAT_AVE_VAL", &H55, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' Eight bits, 0 to 7. No AVE entry follows, so the next address holds VTH_VAL.
        regInfoExtValues.Add( _
            "THERM_VAL", _
            New RegisterInfo("THERM_VAL", &H56, New String() {"0", "7"}, &H0) _
          ) 'Real Time Register

        ' Twelve bits, 0 to 11, with no threshold or AVE entry of its own.
        regInfoExtValues.Add( _
            "VTH_VAL", _
            New RegisterInfo("VTH_VAL", &H57, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IACP_VAL", _
            New RegisterInfo("IACP_VAL", &H58, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IACP_AVE_VAL", _
            New RegisterInfo("IACP_AVE_VAL", &H59, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VACP_VAL", _
            New RegisterInfo("VACP_VAL", &H5A, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VACP_AVE_VAL", _
            New RegisterInfo("VACP_AVE_VAL", &H5B, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' VBUS_VAL and VBUS_AVE_VAL take &H5C and &H5D.
        regInfoExtValues.Add( _
            "VBUS_VAL", _
            New RegisterInfo("VBUS_VAL", &H5C, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VBUS_AVE_VAL", _
            New RegisterInfo("VBUS_AVE_VAL", &H5D, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VCC_VAL", _
            New RegisterInfo("VCC_VAL", &H5E, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VCC_AVE_VAL", _
            New RegisterInfo("VCC_AVE_VAL", &H5F, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' Bits 0 to 14 at &H60.
        regInfoExtValues.Add( _
            "VSYS_VAL", _
            New RegisterInfo("VSYS_VAL", &H60, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VSYS_AVE_VAL", _
            New RegisterInfo("VSYS_AVE_VAL", &H61, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        ' Twelve bits. In this run it is the only VAL/AVE pair narrower than fifteen bits.
        regInfoExtValues.Add( _
            "EXTIADP_VAL", _
            New RegisterInfo("EXTIADP_VAL", &H62, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        ' Last measured value, at &H63. The next key in this table is at &H64.
        regInfoExtValues.Add( _
            "EXTIADP_AVE_VAL", _
            New RegisterInfo("EXTIADP_AVE_VAL", &H63, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        ' Nothing in this table uses &H65 to &H67.
        regInfoExtValues.Add( _
            "VACPCLPS_TH_SET", _
            New RegisterInfo("VACPCLPS_TH_SET", &H64, New String() {"7", "14"}, &H0) _
          )

        ' INT0_SET to INT7_SET take &H68 to &H6F.
        regInfoExtValues.Add( _
            "INT0_SET", _
            New RegisterInfo("INT0_SET", &H68, New String() {"0", "7"}, &H0) _
          ) 'Interruption Function Registers

        ' Full sixteen bits, wider than the eight bits of INT0_SET.
        regInfoExtValues.Add( _
            "INT1_SET", _
            New RegisterInfo("INT1_SET", &H69, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        regInfoExtValues.Add( _
            "INT2_SET", _
            New RegisterInfo("INT2_SET", &H6A, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        ' Fourteen bits, 2 to 15, so bits 0 and 1 of &H6B are in no entry.
        regInfoExtValues.Add( _
            "INT3_SET", _
            New RegisterInfo("INT3_SET", &H6B, New String() {"2", "15"}, &H0) _
          ) 'Interruption Function Registers
        ' Ten bits, 0 to 9.
        regInfoExtValues.Add( _
            "INT4_SET", _
            New RegisterInfo("INT4_SET", &H6C, New String() {"0", "9"}, &H0) _
          ) 'Interruption Function Registers
        ' Fourteen bits, 0 to 13, as in INT6_SET.
        regInfoExtValues.Add( _
            "INT5_SET", _
            New RegisterInfo("INT5_SET", &H6D, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT6_SET", _
            New RegisterInfo("INT6_SET", &H6E, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        ' Full width at &H6F, the last INTn_SET.
        regInfoExtValues.Add( _
            "INT7_SET", _
            New RegisterInfo("INT7_SET", &H6F, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        ' Each INTn_STATUS sits eight addresses above its INTn_SET, at 0x70 to 0x77, and has the
        ' same bit range. INT3 is bits 2 to 15 in both.
        regInfoExtValues.Add( _
            "INT0_STATUS", _
            New RegisterInfo("INT0_STATUS", &H70, New String() {"0", "7"}, &H0) _
          ) 'Interruption Function Registers
        ' &H71 is &H69 + 8, with the same full-width range as INT1_SET.
        regInfoExtValues.Add( _
            "INT1_STATUS", _
            New RegisterInfo("INT1_STATUS", &H71, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT2_STATUS", _
            New RegisterInfo("INT2_STATUS", &H72, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT3_STATUS", _
            New RegisterInfo("INT3_STATUS", &H73, New String() {"2", "15"}, &H0) _
          ) 'Interruption Function Registers
        ' Ten bits, matching INT4_SET.
        regInfoExtValues.Add( _
            "INT4_STATUS", _
            New RegisterInfo("INT4_STATUS", &H74, New String() {"0", "9"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT5_STATUS", _
            New RegisterInfo("INT5_STATUS", &H75, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT6_STATUS", _
            New RegisterInfo("INT6_STATUS", &H76, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        ' Last INTn_STATUS, at &H77. From the next address on, the two tables use different keys.
        regInfoExtValues.Add( _
            "INT7_STATUS", _
            New RegisterInfo("INT7_STATUS", &H77, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        ' regInfoDebugVal keys &H78 to &H7C under different names, RESERVE_REG0 and so on, so the
        ' key for an address depends on which table is used.
        regInfoExtValues.Add( _
            "REG0", _
            New RegisterInfo("REG0", &H78, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        ' &H79, which is RESERVE_REG1 in the other table.
        regInfoExtValues.Add( _
            "REG1", _
            New RegisterInfo("REG1", &H79, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        regInfoExtValues.Add( _
            "OTPREG0", _
            New RegisterInfo("OTPREG0", &H7A, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        ' &H7B, which is RESERVE_OTPREG1 in the other table.
        regInfoExtValues.Add( _
            "OTPREG1", _
            New RegisterInfo("OTPREG1", &H7B, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        ' At &H7C the other table's key is RESERVE_SMBREG0, which ends in a 0 that this key lacks.
        regInfoExtValues.Add( _
            "SMBREG", _
            New RegisterInfo("SMBREG", &H7C, New String() {"0", "15"}, &H0) _
          ) 'Common Register

        ' &H7F is the highest address in either table. This table has no entry at &H7D or &H7E.
        regInfoExtValues.Add( _
            "DEBUG_MODE_SET", _
            New RegisterInfo("DEBUG_MODE_SET", &H7F, New String() {"0", "15"}, &H0) _
          )


        ' Debug values

        regInfoDebugVal.Add( _
              "ANALOG_TRIM00", _
              New RegisterInfo("ANALOG_TRIM00", &H0, New String() {"0", "15"}, &H0) _
            )
        ' Address 1 here is ANALOG_TRIM01, while regInfoExtValues has three keys at that address,
        ' so counting entries per address gives different answers for the two tables.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM01", _
              New RegisterInfo("ANALOG_TRIM01", &H1, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM02", _
              New RegisterInfo("ANALOG_TRIM02", &H2, New String() {"0", "15"}, &H0) _
            )
        ' Trim names always use two digits, so "ANALOG_TRIM3" is not a key and the leading zero
        ' must be typed.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM03", _
              New RegisterInfo("ANALOG_TRIM03", &H3, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM04", _
              New RegisterInfo("ANALOG_TRIM04", &H4, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM05", _
              New RegisterInfo("ANALOG_TRIM05", &H5, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM06", _
              New RegisterInfo("ANALOG_TRIM06", &H6, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM07", _
              New RegisterInfo("ANALOG_TRIM07", &H7, New String() {"0", "15"}, &H0) _
            )
        ' The trim number is the decimal address: ANALOG_TRIM08 sits at &H8, ANALOG_TRIM10 at &HA.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM08", _
              New RegisterInfo("ANALOG_TRIM08", &H8, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM09", _
              New RegisterInfo("ANALOG_TRIM09", &H9, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM10", _
              New RegisterInfo("ANALOG_TRIM10", &HA, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM11", _
              New RegisterInfo("ANALOG_TRIM11", &HB, New String() {"0", "15"}, &H0) _
            )
        ' &HC is 12 decimal, hence ANALOG_TRIM12.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM12", _
              New RegisterInfo("ANALOG_TRIM12", &HC, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM13", _
              New RegisterInfo("ANALOG_TRIM13", &HD, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM14", _
              New RegisterInfo("ANALOG_TRIM14", &HE, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM15", _
              New RegisterInfo("ANALOG_TRIM15", &HF, New String() {"0", "15"}, &H0) _
            )
        ' &H10 is 16 decimal, so the name is ANALOG_TRIM16, not ANALOG_TRIM10.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM16", _
              New RegisterInfo("ANALOG_TRIM16", &H10, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM17", _
              New RegisterInfo("ANALOG_TRIM17", &H11, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM18", _
              New RegisterInfo("ANALOG_TRIM18", &H12, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM19", _
              New RegisterInfo("ANALOG_TRIM19", &H13, New String() {"0", "15"}, &H0) _
            )
        ' &H14 is 20 decimal.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM20", _
              New RegisterInfo("ANALOG_TRIM20", &H14, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM21", _
              New RegisterInfo("ANALOG_TRIM21", &H15, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM22", _
              New RegisterInfo("ANALOG_TRIM22", &H16, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM23", _
              New RegisterInfo("ANALOG_TRIM23", &H17, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM24", _
              New RegisterInfo("ANALOG_TRIM24", &H18, New String() {"0", "15"}, &H0) _
            )
        ' &H19 is 25 decimal.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM25", _
              New RegisterInfo("ANALOG_TRIM25", &H19, New String() {"0", "15"}, &H0) _
            )

        ' &H1A is 26 decimal. This is the last trim before reserved names start alternating with
        ' trims.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM26", _
              New RegisterInfo("ANALOG_TRIM26", &H1A, New String() {"0", "15"}, &H0) _
            )

        ' The reserved names give the address in hex. A mismatch here raises no error, because
        ' the key is still unique.
        regInfoDebugVal.Add( _
              "1Bh-RESERVED", _
              New RegisterInfo("1Bh-RESERVED", &H1B, New String() {"0", "15"}, &H0) _
            )

        ' &H1C is 28 decimal. ANALOG_TRIM27, 29, 31 and 33 are not keys, because the odd addresses
        ' &H1B, &H1D, &H1F and &H21 carry reserved names instead.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM28", _
              New RegisterInfo("ANALOG_TRIM28", &H1C, New String() {"0", "15"}, &H0) _
            )

        ' These names write the hex digits in upper case followed by a lowercase h, and a lookup
        ' must match that case.
        regInfoDebugVal.Add( _
              "1Dh-RESERVED", _
              New RegisterInfo("1Dh-RESERVED", &H1D, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "ANALOG_TRIM30", _
              New RegisterInfo("ANALOG_TRIM30", &H1E, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "1Fh-RESERVED", _
              New RegisterInfo("1Fh-RESERVED", &H1F, New String() {"0", "15"}, &H0) _
            )
        ' &H20 is 32 decimal.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM32", _
              New RegisterInfo("ANALOG_TRIM32", &H20, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "21h-RESERVED", _
              New RegisterInfo("21h-RESERVED", &H21, New String() {"0", "15"}, &H0) _
            )
        ' &H22 is 34 decimal and is the last trim name. &H23 to &H25 are all reserved.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM34", _
              New RegisterInfo("ANALOG_TRIM34", &H22, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "23h-RESERVED", _
              New RegisterInfo("23h-RESERVED", &H23, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "24h-RESERVED", _
              New RegisterInfo("24h-RESERVED", &H24, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "25h-RESERVED", _
              New RegisterInfo("25h-RESERVED", &H25, New String() {"0", "15"}, &H0) _
            )
        ' A name's COEF and OFFSET entries are not a fixed distance apart. VMT_VBUS_COEF is at
        ' &H28 and VMT_VBUS_OFFSET at &H30, while VMT_VCC_COEF at &H29 has its OFFSET at &H26, so
        ' find these by key, not by address arithmetic.
        regInfoDebugVal.Add( _
              "VMT_VCC_OFFSET", _
              New RegisterInfo("VMT_VCC_OFFSET", &H26, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBAT_OFFSET", _
              New RegisterInfo("VMT_VBAT_OFFSET", &H27, New String() {"0", "15"}, &H0) _
            )
        ' The eight COEF entries run from &H28 to &H2F.
        regInfoDebugVal.Add( _
              "VMT_VBUS_COEF", _
              New RegisterInfo("VMT_VBUS_COEF", &H28, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VCC_COEF", _
              New RegisterInfo("VMT_VCC_COEF", &H29, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VACP_COEF", _
              New RegisterInfo("VMT_VACP_COEF", &H2A, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IACP_COEF", _
              New RegisterInfo("VMT_IACP_COEF", &H2B, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATP_COEF", _
              New RegisterInfo("VMT_IBATP_COEF", &H2C, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATM_COEF", _
              New RegisterInfo("VMT_IBATM_COEF", &H2D, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VSYS_COEF", _
              New RegisterInfo("VMT_VSYS_COEF", &H2E, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBAT_COEF", _
              New RegisterInfo("VMT_VBAT_COEF", &H2F, New String() {"0", "15"}, &H0) _
            )
        ' The six OFFSET entries from &H30 to &H35 follow. VMT_VCC_OFFSET and VMT_VBAT_OFFSET sit
        ' apart from them, at &H26 and &H27.
        regInfoDebugVal.Add( _
              "VMT_VBUS_OFFSET", _
              New RegisterInfo("VMT_VBUS_OFFSET", &H30, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VACP_OFFSET", _
              New RegisterInfo("VMT_VACP_OFFSET", &H31, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IACP_OFFSET", _
              New RegisterInfo("VMT_IACP_OFFSET", &H32, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATP_OFFSET", _
              New RegisterInfo("VMT_IBATP_OFFSET", &H33, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATM_OFFSET", _
              New RegisterInfo("VMT_IBATM_OFFSET", &H34, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VSYS_OFFSET", _
              New RegisterInfo("VMT_VSYS_OFFSET", &H35, New String() {"0", "15"}, &H0) _
            )
        ' &H36 ends the unbroken VMT run that began at &H26. Further VMT keys come at &H3A to
        ' &H3C.
        regInfoDebugVal.Add( _
              "VMT_SARADC_COEF", _
              New RegisterInfo("VMT_SARADC_COEF", &H36, New String() {"0", "15"}, &H0) _
            )
        ' &H37. The trim entries below &H26 use ANALOG_TRIM names, but this one does not.
        regInfoDebugVal.Add( _
              "ITRI_PRE_TRIM", _
              New RegisterInfo("ITRI_PRE_TRIM", &H37, New String() {"0", "15"}, &H0) _
            )
        ' &H38 is CHIP_ID in regInfoExtValues.
        regInfoDebugVal.Add( _
              "ISDP_LIM_SET", _
              New RegisterInfo("ISDP_LIM_SET", &H38, New String() {"0", "15"}, &H0) _
            )
        ' &H39 is CHIP_REV in regInfoExtValues.
        regInfoDebugVal.Add( _
              "IDCP_LIM_SET", _
              New RegisterInfo("IDCP_LIM_SET", &H39, New String() {"0", "15"}, &H0) _
            )
        ' VMT_TMP_COEF and VMT_TMP_OFFSET are adjacent, at &H3A and &H3B.
        regInfoDebugVal.Add( _
              "VMT_TMP_COEF", _
              New RegisterInfo("VMT_TMP_COEF", &H3A, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_TMP_OFFSET", _
              New RegisterInfo("VMT_TMP_OFFSET", &H3B, New String() {"0", "15"}, &H0) _
            )
        ' The slash is part of the key, so lookups must use the whole string.
        regInfoDebugVal.Add( _
              "VMT_EXTICHG_OFFSET/TSENSE_OFFSET", _
              New RegisterInfo("VMT_EXTICHG_OFFSET/TSENSE_OFFSET", &H3C, New String() {"0", "15"}, &H0) _
            )
        ' &H3D holds three keys in regInfoExtValues: SYSTEM_CTRL_SET, ALLRST and OTPLD.
        regInfoDebugVal.Add( _
              "VACP_UVLO_TH_SET", _
              New RegisterInfo("VACP_UVLO_TH_SET", &H3D, New String() {"0", "15"}, &H0) _
            )
        ' Same name and address (&H3E) as in regInfoExtValues. The dictionaries are
        ' separate, so this Add does not hit a duplicate key.
        regInfoDebugVal.Add( _
              "PROTECT_SET", _
              New RegisterInfo("PROTECT_SET", &H3E, New String() {"0", "15"}, &H0) _
            )
        ' Exactly three names appear in both tables, PROTECT_SET, MAP_SET and DEBUG_MODE_SET, each
        ' at the same address in both. Every other name belongs to one table only.
        regInfoDebugVal.Add( _
              "MAP_SET", _
              New RegisterInfo("MAP_SET", &H3F, New String() {"0", "15"}, &H0) _
            )
        ' The digit pair around the slash rises by two per address: 0/1 at &H40, 2/3 at &H41, 4/5
        ' at &H42. &H40 is VM_CTRL_SET in the other table.
        regInfoDebugVal.Add( _
              "OTP_WDATA0/1", _
              New RegisterInfo("OTP_WDATA0/1", &H40, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_WDATA2/3", _
              New RegisterInfo("OTP_WDATA2/3", &H41, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_WDATA4/5", _
              New RegisterInfo("OTP_WDATA4/5", &H42, New String() {"0", "15"}, &H0) _
            )
        ' OTP_AREA, OTP_CTRL1 and OTP_CTRL2 take &H43 to &H45.
        regInfoDebugVal.Add( _
              "OTP_AREA", _
              New RegisterInfo("OTP_AREA", &H43, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_CTRL1", _
              New RegisterInfo("OTP_CTRL1", &H44, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_CTRL2", _
              New RegisterInfo("OTP_CTRL2", &H45, New String() {"0", "15"}, &H0) _
            )
        ' Two reserved addresses follow, &H46 and &H47.
        regInfoDebugVal.Add( _
              "46h-RESERVED", _
              New RegisterInfo("46h-RESERVED", &H46, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "47h-RESERVED", _
              New RegisterInfo("47h-RESERVED", &H47, New String() {"0", "15"}, &H0) _
            )
        ' ANALOG_DBG1 and ANALOG_DBG2 sit at &H48 and &H49. Their digits count from 1, unlike
        ' ANALOG_TRIM, which counts from 00.
        regInfoDebugVal.Add( _
              "ANALOG_DBG1", _
              New RegisterInfo("ANALOG_DBG1", &H48, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_DBG2", _
              New RegisterInfo("ANALOG_DBG2", &H49, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Ah-RESERVED", _
              New RegisterInfo("4Ah-RESERVED", &H4A, New String() {"0", "15"}, &H0) _
            )
        ' &H4B, between the reserved addresses &H4A and &H4C.
        regInfoDebugVal.Add( _
              "CHARGER_DBG", _
              New RegisterInfo("CHARGER_DBG", &H4B, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Ch-RESERVED", _
              New RegisterInfo("4Ch-RESERVED", &H4C, New String() {"0", "15"}, &H0) _
            )
        ' &H4D, followed by two reserved addresses.
        regInfoDebugVal.Add( _
              "OVP_DBG", _
              New RegisterInfo("OVP_DBG", &H4D, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Eh-RESERVED", _
              New RegisterInfo("4Eh-RESERVED", &H4E, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Fh-RESERVED", _
              New RegisterInfo("4Fh-RESERVED", &H4F, New String() {"0", "15"}, &H0) _
            )
        ' UCD1_DBG1 to UCD1_DBG8 take &H50 to &H57. Each UCD2_DBGn sits eight addresses higher, so
        ' UCD1_DBG3 at &H52 pairs with UCD2_DBG3 at &H5A.
        regInfoDebugVal.Add( _
              "UCD1_DBG1", _
              New RegisterInfo("UCD1_DBG1", &H50, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG2", _
              New RegisterInfo("UCD1_DBG2", &H51, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG3", _
              New RegisterInfo("UCD1_DBG3", &H52, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG4", _
              New RegisterInfo("UCD1_DBG4", &H53, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG5", _
              New RegisterInfo("UCD1_DBG5", &H54, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG6", _
              New RegisterInfo("UCD1_DBG6", &H55, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG7", _
              New RegisterInfo("UCD1_DBG7", &H56, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG8", _
              New RegisterInfo("UCD1_DBG8", &H57, New String() {"0", "15"}, &H0) _
            )
        ' First of the UCD2 run: &H58 = &H50 + 8.
        regInfoDebugVal.Add( _
              "UCD2_DBG1", _
              New RegisterInfo("UCD2_DBG1", &H58, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG2", _
              New RegisterInfo("UCD2_DBG2", &H59, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG3", _
              New RegisterInfo("UCD2_DBG3", &H5A, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG4", _
              New RegisterInfo("UCD2_DBG4", &H5B, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG5", _
              New RegisterInfo("UCD2_DBG5", &H5C, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG6", _
              New RegisterInfo("UCD2_DBG6", &H5D, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG7", _
              New RegisterInfo("UCD2_DBG7", &H5E, New String() {"0", "15"}, &H0) _
            )
        ' &H5F ends the UCD2 run.
        regInfoDebugVal.Add( _
              "UCD2_DBG8", _
              New RegisterInfo("UCD2_DBG8", &H5F, New String() {"0", "15"}, &H0) _
            )
        ' TEST_MONITOR and TEST_CTRL sit at &H60 and &H61.
        regInfoDebugVal.Add( _
              "TEST_MONITOR", _
              New RegisterInfo("TEST_MONITOR", &H60, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "TEST_CTRL", _
              New RegisterInfo("TEST_CTRL", &H61, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "62h-RESERVED", _
              New RegisterInfo("62h-RESERVED", &H62, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "63h-RESERVED", _
              New RegisterInfo("63h-RESERVED", &H63, New String() {"0", "15"}, &H0) _
            )
        ' SAR_ADC_TEST1 to SAR_ADC_TEST3 sit at &H64 to &H66, numbered from 1.
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST1", _
              New RegisterInfo("SAR_ADC_TEST1", &H64, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST2", _
              New RegisterInfo("SAR_ADC_TEST2", &H65, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST3", _
              New RegisterInfo("SAR_ADC_TEST3", &H66, New String() {"0", "15"}, &H0) _
            )
        ' Seventeen reserved keys follow, &H67 through &H77, since &H77 - &H67 + 1 = 17, and each
        ' name is built from its own address.
        regInfoDebugVal.Add( _
              "67h-RESERVED", _
              New RegisterInfo("67h-RESERVED", &H67, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "68h-RESERVED", _
              New RegisterInfo("68h-RESERVED", &H68, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "69h-RESERVED", _
              New RegisterInfo("69h-RESERVED", &H69, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Ah-RESERVED", _
              New RegisterInfo("6Ah-RESERVED", &H6A, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Bh-RESERVED", _
              New RegisterInfo("6Bh-RESERVED", &H6B, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Ch-RESERVED", _
              New RegisterInfo("6Ch-RESERVED", &H6C, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Dh-RESERVED", _
              New RegisterInfo("6Dh-RESERVED", &H6D, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Eh-RESERVED", _
              New RegisterInfo("6Eh-RESERVED", &H6E, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Fh-RESERVED", _
              New RegisterInfo("6Fh-RESERVED", &H6F, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "70h-RESERVED", _
              New RegisterInfo("70h-RESERVED", &H70, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "71h-RESERVED", _
              New RegisterInfo("71h-RESERVED", &H71, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "72h-RESERVED", _
              New RegisterInfo("72h-RESERVED", &H72, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "73h-RESERVED", _
              New RegisterInfo("73h-RESERVED", &H73, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "74h-RESERVED", _
              New RegisterInfo("74h-RESERVED", &H74, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "75h-RESERVED", _
              New RegisterInfo("75h-RESERVED", &H75, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "76h-RESERVED", _
              New RegisterInfo("76h-RESERVED", &H76, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "77h-RESERVED", _
              New RegisterInfo("77h-RESERVED", &H77, New String() {"0", "15"}, &H0) _
            )
        ' At each address the key is the other table's name with RESERVE_ added in front. At &H7C
        ' a trailing 0 is added as well.
        regInfoDebugVal.Add( _
              "RESERVE_REG0", _
              New RegisterInfo("RESERVE_REG0", &H78, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_REG1", _
              New RegisterInfo("RESERVE_REG1", &H79, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_OTPREG0", _
              New RegisterInfo("RESERVE_OTPREG0", &H7A, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_OTPREG1", _
              New RegisterInfo("RESERVE_OTPREG1", &H7B, New String() {"0", "15"}, &H0) _
            )
        ' The key ends in 0, although no RESERVE_SMBREG1 key exists in this table.
        regInfoDebugVal.Add( _
              "RESERVE_SMBREG0", _
              New RegisterInfo("RESERVE_SMBREG0", &H7C, New String() {"0", "15"}, &H0) _
            )
        ' Last reserved key. The two remaining addresses, &H7E and &H7F, get descriptive names.
        regInfoDebugVal.Add( _
              "7Dh-RESERVED", _
              New RegisterInfo("7Dh-RESERVED", &H7D, New String() {"0", "15"}, &H0) _
            )
        ' &H7E is an address that regInfoExtValues does not use.
        regInfoDebugVal.Add( _
              "DEFAULT_SLAVE", _
              New RegisterInfo("DEFAULT_SLAVE", &H7E, New String() {"0", "15"}, &H0) _
            ) 'Default Slave address
        ' Final entry at 0x7F. It completes one entry for every address from 0x00 upward, and it
        ' matches the DEBUG_MODE_SET entry in regInfoExtValues.
        regInfoDebugVal.Add( _
              "DEBUG_MODE_SET", _
              New RegisterInfo("DEBUG_MODE_SET", &H7F, New String() {"0", "15"}, &H0) _
            )

    End Sub


End Class
