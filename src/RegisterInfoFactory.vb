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
                FInstance = New RegisterInfoFactory()
            End If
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

        ' Addresses are written as octal literals (&O), so the digits do not read as decimal or
        ' hex. The string pair is the lowest and highest bit number. In this table the first is
        ' never above the second, and an equal pair such as {"7", "7"} names one bit.
        regInfoExtValues.Add( _
            "CHGSTM_STATUS", _
            New RegisterInfo("CHGSTM_STATUS", &O0, New String() {"0", "14"}, &H0) _
          )
        regInfoExtValues.Add( _
            "CHGSTM_STATE", _
            New RegisterInfo("CHGSTM_STATE", &O0, New String() {"0", "6"}, &H0) _
          )
        ' Whole-register entry at address 1. VBAT (bits 0 to 6) and VSYS (bits 12 to 15) below are
        ' fields inside it at the same address. Bits 7 to 11 belong to neither field.
        regInfoExtValues.Add( _
            "VBAT/VSYS_STATUS", _
            New RegisterInfo("VBAT/VSYS_STATUS", &O1, New String() {"0", "15"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VBAT", _
            New RegisterInfo("VBAT", &O1, New String() {"0", "6"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VSYS", _
            New RegisterInfo("VSYS", &O1, New String() {"12", "15"}, &H0) _
          )
        ' Whole-register entry at address 2. VBUS covers bits 0 to 3 and VCC covers bits 8 to 12,
        ' which leaves bits 4 to 7 unnamed.
        regInfoExtValues.Add( _
            "VBUS/VCC_STATUS", _
            New RegisterInfo("VBUS/VCC_STATUS", &O2, New String() {"0", "12"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VBUS", _
            New RegisterInfo("VBUS", &O2, New String() {"0", "3"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VCC", _
            New RegisterInfo("VCC", &O2, New String() {"8", "12"}, &H0) _
          )
        regInfoExtValues.Add( _
            "CHGOP_STATUS", _
            New RegisterInfo("CHGOP_STATUS", &O3, New String() {"0", "10"}, &H0) _
          )
        regInfoExtValues.Add( _
            "WDT_STATUS", _
            New RegisterInfo("WDT_STATUS", &O4, New String() {"0", "15"}, &H0) _
          )
        regInfoExtValues.Add( _
            "CUR_ILIM_VAL", _
            New RegisterInfo("CUR_ILIM_VAL", &O5, New String() {"0", "13"}, &H0) _
          )
        regInfoExtValues.Add( _
            "SEL_ILIM_VAL", _
            New RegisterInfo("SEL_ILIM_VAL", &O6, New String() {"0", "13"}, &H0) _
          )
        regInfoExtValues.Add( _
            "IBUS_LIM_SET", _
            New RegisterInfo("IBUS_LIM_SET", &O7, New String() {"5", "13"}, &H0) _
          )

        ' &O10 is octal, so this is address 8, right after IBUS_LIM_SET at 7. It is not address
        ' 10.
        regInfoExtValues.Add( _
            "ICC_LIM_SET", _
            New RegisterInfo("ICC_LIM_SET", &O10, New String() {"5", "13"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IOTG_LIM_SET", _
            New RegisterInfo("IOTG_LIM_SET", &O11, New String() {"5", "13"}, &H0) _
          )

        ' &O12 is address 10 (0x0A). The four single-bit entries that follow share this address
        ' and use bits 12, 13, 14 and 15.
        regInfoExtValues.Add( _
            "VIN_CTRL_SET", _
            New RegisterInfo("VIN_CTRL_SET", &O12, New String() {"0", "15"}, &H0) _
          )
        ' The bracketed index is part of the key string, so a lookup must spell "VRBOOST_EN[0]"
        ' exactly.
        regInfoExtValues.Add( _
            "VRBOOST_EN[0]", _
            New RegisterInfo("VRBOOST_EN[0]", &O12, New String() {"12", "12"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VRBOOST_EN[1]", _
            New RegisterInfo("VRBOOST_EN[1]", &O12, New String() {"13", "13"}, &H0) _
          )
        regInfoExtValues.Add( _
            "VRBOOST_TRIG", _
            New RegisterInfo("VRBOOST_TRIG", &O12, New String() {"14", "14"}, &H0) _
          )
        regInfoExtValues.Add( _
            "OTG_BOTH_EN", _
            New RegisterInfo("OTG_BOTH_EN", &O12, New String() {"15", "15"}, &H0) _
          )

        ' &O13 is address 11 (0x0B).
        regInfoExtValues.Add( _
            "CHGOP_SET1", _
            New RegisterInfo("CHGOP_SET1", &O13, New String() {"3", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "CHGOP_SET2", _
            New RegisterInfo("CHGOP_SET2", &O14, New String() {"0", "14"}, &H0) _
          )

        ' Bit 7 inside CHGOP_SET2, which spans bits 0 to 14 at the same address 12 (0x0C).
        regInfoExtValues.Add( _
            "CHG_EN", _
            New RegisterInfo("CHG_EN", &O14, New String() {"7", "7"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUSCLPS_TH_SET", _
            New RegisterInfo("VBUSCLPS_TH_SET", &O15, New String() {"7", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCCCLPS_TH_SET", _
            New RegisterInfo("VCCCLPS_TH_SET", &O16, New String() {"7", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "CHGWDT_SET", _
            New RegisterInfo("CHGWDT_SET", &O17, New String() {"0", "15"}, &H0) _
          )

        ' &O20 is address 16 (0x10). The next octal digit after &O17 rolls over, just as &O7 is
        ' followed by &O10.
        regInfoExtValues.Add( _
            "BATTWDT_SET", _
            New RegisterInfo("BATTWDT_SET", &O20, New String() {"0", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VSYSREG_SET", _
            New RegisterInfo("VSYSREG_SET", &O21, New String() {"6", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VSYSVAL_THH_SET", _
            New RegisterInfo("VSYSVAL_THH_SET", &O22, New String() {"6", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VSYSVAL_THL_SET", _
            New RegisterInfo("VSYSVAL_THL_SET", &O23, New String() {"6", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "ITRICH_SET", _
            New RegisterInfo("ITRICH_SET", &O24, New String() {"6", "10"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IPRECH_SET", _
            New RegisterInfo("IPRECH_SET", &O25, New String() {"6", "10"}, &H0) _
          )

        regInfoExtValues.Add( _
            "ICHG_SET", _
            New RegisterInfo("ICHG_SET", &O26, New String() {"6", "13"}, &H0) _
          )

        regInfoExtValues.Add( _
            "ITERM_SET", _
            New RegisterInfo("ITERM_SET", &O27, New String() {"6", "10"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VPRECHG_TH_SET", _
            New RegisterInfo("VPRECHG_TH_SET", &O30, New String() {"6", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VRBOOST_SET", _
            New RegisterInfo("VRBOOST_SET", &O31, New String() {"6", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET1", _
            New RegisterInfo("VFASTCHG_REG_SET1", &O32, New String() {"4", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET2", _
            New RegisterInfo("VFASTCHG_REG_SET2", &O33, New String() {"4", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VFASTCHG_REG_SET3", _
            New RegisterInfo("VFASTCHG_REG_SET3", &O34, New String() {"4", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VRECHG_SET", _
            New RegisterInfo("VRECHG_SET", &O35, New String() {"4", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBATOVP_SET", _
            New RegisterInfo("VBATOVP_SET", &O36, New String() {"4", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IBATSHORT_SET", _
            New RegisterInfo("IBATSHORT_SET", &O37, New String() {"0", "14"}, &H0) _
          )

        ' &O40 is address 32 (0x20). The five PROCHOT_EN entries below are bits 0 to 4 of this
        ' same register.
        regInfoExtValues.Add( _
            "PROCHOT_CTRL_SET", _
            New RegisterInfo("PROCHOT_CTRL_SET", &O40, New String() {"0", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[0]", _
            New RegisterInfo("PROCHOT_EN[0]", &O40, New String() {"0", "0"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[1]", _
            New RegisterInfo("PROCHOT_EN[1]", &O40, New String() {"1", "1"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[2]", _
            New RegisterInfo("PROCHOT_EN[2]", &O40, New String() {"2", "2"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[3]", _
            New RegisterInfo("PROCHOT_EN[3]", &O40, New String() {"3", "3"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_EN[4]", _
            New RegisterInfo("PROCHOT_EN[4]", &O40, New String() {"4", "4"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_ICRIT_SET", _
            New RegisterInfo("PROCHOT_ICRIT_SET", &O41, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_INORM_SET", _
            New RegisterInfo("PROCHOT_INORM_SET", &O42, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_IDCHG_SET", _
            New RegisterInfo("PROCHOT_IDCHG_SET", &O43, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PROCHOT_VSYS_SET", _
            New RegisterInfo("PROCHOT_VSYS_SET", &O44, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PMON_IOUT_CTRL_SET", _
            New RegisterInfo("PMON_IOUT_CTRL_SET", &O45, New String() {"0", "9"}, &H0) _
          )

        regInfoExtValues.Add( _
            "PMON_DACIN_VAL", _
            New RegisterInfo("PMON_DACIN_VAL", &O46, New String() {"0", "9"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IOUT_DACIN_VAL", _
            New RegisterInfo("IOUT_DACIN_VAL", &O47, New String() {"0", "11"}, &H0) _
          )

        ' VCC block at &O50 to &O54, which is 0x28 to 0x2C. No entry in this table uses 0x2D to
        ' 0x2F.
        regInfoExtValues.Add( _
            "VCC_UCD_SET", _
            New RegisterInfo("VCC_UCD_SET", &O50, New String() {"0", "12"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_UCD_STATUS", _
            New RegisterInfo("VCC_UCD_STATUS", &O51, New String() {"3", "15"}, &H0) _
          )

        ' Bit 3 is the lowest bit of VCC_UCD_STATUS (bits 3 to 15). VCC_CHGPORT below is bits 12
        ' and 13 of the same register.
        regInfoExtValues.Add( _
            "VCC_OTGDET", _
            New RegisterInfo("VCC_OTGDET", &O51, New String() {"3", "3"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_CHGPORT", _
            New RegisterInfo("VCC_CHGPORT", &O51, New String() {"12", "13"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_IDD_STATUS", _
            New RegisterInfo("VCC_IDD_STATUS", &O52, New String() {"0", "6"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_UCD_FCTRL_SET", _
            New RegisterInfo("VCC_UCD_FCTRL_SET", &O53, New String() {"0", "10"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_UCD_FCTRL_EN", _
            New RegisterInfo("VCC_UCD_FCTRL_EN", &O54, New String() {"0", "15"}, &H0) _
          )

        ' VBUS block at &O60 to &O64 (0x30 to 0x34). Each entry sits eight addresses above its VCC
        ' counterpart and has the same bit range.
        regInfoExtValues.Add( _
            "VBUS_UCD_SET", _
            New RegisterInfo("VBUS_UCD_SET", &O60, New String() {"0", "12"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_UCD_STATUS", _
            New RegisterInfo("VBUS_UCD_STATUS", &O61, New String() {"3", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_OTGDET", _
            New RegisterInfo("VBUS_OTGDET", &O61, New String() {"3", "3"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_CHGPORT", _
            New RegisterInfo("VBUS_CHGPORT", &O61, New String() {"12", "13"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_IDD_STATUS", _
            New RegisterInfo("VBUS_IDD_STATUS", &O62, New String() {"0", "6"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_UCD_FCTRL_SET", _
            New RegisterInfo("VBUS_UCD_FCTRL_SET", &O63, New String() {"0", "10"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_UCD_FCTRL_EN", _
            New RegisterInfo("VBUS_UCD_FCTRL_EN", &O64, New String() {"0", "15"}, &H0) _
          )

        ' &O70 is address 56 (0x38). No entry in this table uses 0x35 to 0x37.
        regInfoExtValues.Add( _
            "CHIP_ID", _
            New RegisterInfo("CHIP_ID", &O70, New String() {"0", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "CHIP_REV", _
            New RegisterInfo("CHIP_REV", &O71, New String() {"0", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IC_SET1", _
            New RegisterInfo("IC_SET1", &O72, New String() {"0", "11"}, &H0) _
          )

        ' Bit 11 is the top bit of IC_SET1's range, 0 to 11.
        regInfoExtValues.Add( _
            "ONE_CELL_MODE", _
            New RegisterInfo("ONE_CELL_MODE", &O72, New String() {"11", "11"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IC_SET2", _
            New RegisterInfo("IC_SET2", &O73, New String() {"0", "8"}, &H0) _
          )

        regInfoExtValues.Add( _
            "SYSTEM_STATUS", _
            New RegisterInfo("SYSTEM_STATUS", &O74, New String() {"0", "6"}, &H0) _
          )

        regInfoExtValues.Add( _
            "SYSTEM_CTRL_SET", _
            New RegisterInfo("SYSTEM_CTRL_SET", &O75, New String() {"0", "6"}, &H0) _
          )

        ' ALLRST (bit 0) and OTPLD (bit 1) are fields of SYSTEM_CTRL_SET, all at &O75, which is
        ' address 61 (0x3D).
        regInfoExtValues.Add( _
            "ALLRST", _
            New RegisterInfo("ALLRST", &O75, New String() {"0", "0"}, &H0) _
          )

        regInfoExtValues.Add( _
            "OTPLD", _
            New RegisterInfo("OTPLD", &O75, New String() {"1", "1"}, &H0) _
          )

        ' &O76 is 0x3E and &O77 below is 0x3F. regInfoDebugVal has entries with these same names
        ' at these same addresses.
        regInfoExtValues.Add( _
            "PROTECT_SET", _
            New RegisterInfo("PROTECT_SET", &O76, New String() {"0", "15"}, &H0) _
          )

        regInfoExtValues.Add( _
            "MAP_SET", _
            New RegisterInfo("MAP_SET", &O77, New String() {"0", "15"}, &H0) _
          )

        ' &O100 is address 64 (0x40), the address right after &O77, which is 63.
        regInfoExtValues.Add( _
            "VM_CTRL_SET", _
            New RegisterInfo("VM_CTRL_SET", &O100, New String() {"0", "15"}, &H0) _
          )

        ' Bit 9 inside VM_CTRL_SET, at the same address 0x40.
        regInfoExtValues.Add( _
            "EXTIADPEN", _
            New RegisterInfo("EXTIADPEN", &O100, New String() {"9", "9"}, &H0) _
          )

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET1", _
            New RegisterInfo("THERM_WINDOW_SET1", &O101, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register
        regInfoExtValues.Add( _
            "THERM_WINDOW_SET2", _
            New RegisterInfo("THERM_WINDOW_SET2", &O102, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET3", _
            New RegisterInfo("THERM_WINDOW_SET3", &O103, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET4", _
            New RegisterInfo("THERM_WINDOW_SET4", &O104, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register

        regInfoExtValues.Add( _
            "THERM_WINDOW_SET5", _
            New RegisterInfo("THERM_WINDOW_SET5", &O105, New String() {"0", "15"}, &H0) _
          ) 'Thermistor Window Register
        regInfoExtValues.Add( _
            "IBATP_TH_SET", _
            New RegisterInfo("IBATP_TH_SET", &O106, New String() {"0", "14"}, &H0) _
          )
        regInfoExtValues.Add( _
            "IBATM_TH_SET", _
            New RegisterInfo("IBATM_TH_SET", &O107, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBAT_TH_SET", _
            New RegisterInfo("VBAT_TH_SET", &O110, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "THERM_TH_SET", _
            New RegisterInfo("THERM_TH_SET", &O111, New String() {"0", "7"}, &H0) _
          )

        regInfoExtValues.Add( _
            "IACP_TH_SET", _
            New RegisterInfo("IACP_TH_SET", &O112, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VACP_TH_SET", _
            New RegisterInfo("VACP_TH_SET", &O113, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBUS_TH_SET", _
            New RegisterInfo("VBUS_TH_SET", &O114, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VCC_TH_SET", _
            New RegisterInfo("VCC_TH_SET", &O115, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VSYS_TH_SET", _
            New RegisterInfo("VSYS_TH_SET", &O116, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "EXTIADP_TH_SET", _
            New RegisterInfo("EXTIADP_TH_SET", &O117, New String() {"0", "11"}, &H0) _
          )

        ' &O120 is address 80 (0x50). The measured values run from here through &O143 (0x63).
        regInfoExtValues.Add( _
            "IBATP_VAL", _
            New RegisterInfo("IBATP_VAL", &O120, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IBATP_AVE_VAL", _
            New RegisterInfo("IBATP_AVE_VAL", &O121, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IBATM_VAL", _
            New RegisterInfo("IBATM_VAL", &O122, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IBATM_AVE_VAL", _
            New RegisterInfo("IBATM_AVE_VAL", &O123, New String() {"0", "14"}, &H0) _
          )

        regInfoExtValues.Add( _
            "VBAT_VAL", _
            New RegisterInfo("VBAT_VAL", &O124, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VBAT_AVE_VAL", _
            New RegisterInfo("VBAT_AVE_VAL", &O125, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "THERM_VAL", _
            New RegisterInfo("THERM_VAL", &O126, New String() {"0", "7"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VTH_VAL", _
            New RegisterInfo("VTH_VAL", &O127, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IACP_VAL", _
            New RegisterInfo("IACP_VAL", &O130, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "IACP_AVE_VAL", _
            New RegisterInfo("IACP_AVE_VAL", &O131, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VACP_VAL", _
            New RegisterInfo("VACP_VAL", &O132, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VACP_AVE_VAL", _
            New RegisterInfo("VACP_AVE_VAL", &O133, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VBUS_VAL", _
            New RegisterInfo("VBUS_VAL", &O134, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VBUS_AVE_VAL", _
            New RegisterInfo("VBUS_AVE_VAL", &O135, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VCC_VAL", _
            New RegisterInfo("VCC_VAL", &O136, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VCC_AVE_VAL", _
            New RegisterInfo("VCC_AVE_VAL", &O137, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VSYS_VAL", _
            New RegisterInfo("VSYS_VAL", &O140, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "VSYS_AVE_VAL", _
            New RegisterInfo("VSYS_AVE_VAL", &O141, New String() {"0", "14"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "EXTIADP_VAL", _
            New RegisterInfo("EXTIADP_VAL", &O142, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        regInfoExtValues.Add( _
            "EXTIADP_AVE_VAL", _
            New RegisterInfo("EXTIADP_AVE_VAL", &O143, New String() {"0", "11"}, &H0) _
          ) 'Real Time Register

        ' &O144 is address 100 (0x64). The next entry is at &O150 (0x68), so nothing in this table
        ' uses 0x65 to 0x67.
        regInfoExtValues.Add( _
            "VACPCLPS_TH_SET", _
            New RegisterInfo("VACPCLPS_TH_SET", &O144, New String() {"7", "14"}, &H0) _
          )

        ' INT0_SET to INT7_SET take &O150 to &O157, which is 0x68 to 0x6F.
        regInfoExtValues.Add( _
            "INT0_SET", _
            New RegisterInfo("INT0_SET", &O150, New String() {"0", "7"}, &H0) _
          ) 'Interruption Function Registers

        regInfoExtValues.Add( _
            "INT1_SET", _
            New RegisterInfo("INT1_SET", &O151, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        regInfoExtValues.Add( _
            "INT2_SET", _
            New RegisterInfo("INT2_SET", &O152, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        regInfoExtValues.Add( _
            "INT3_SET", _
            New RegisterInfo("INT3_SET", &O153, New String() {"2", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT4_SET", _
            New RegisterInfo("INT4_SET", &O154, New String() {"0", "9"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT5_SET", _
            New RegisterInfo("INT5_SET", &O155, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT6_SET", _
            New RegisterInfo("INT6_SET", &O156, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT7_SET", _
            New RegisterInfo("INT7_SET", &O157, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers

        ' Each INTn_STATUS sits eight addresses above its INTn_SET, at 0x70 to 0x77, and has the
        ' same bit range. INT3 is bits 2 to 15 in both.
        regInfoExtValues.Add( _
            "INT0_STATUS", _
            New RegisterInfo("INT0_STATUS", &O160, New String() {"0", "7"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT1_STATUS", _
            New RegisterInfo("INT1_STATUS", &O161, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT2_STATUS", _
            New RegisterInfo("INT2_STATUS", &O162, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT3_STATUS", _
            New RegisterInfo("INT3_STATUS", &O163, New String() {"2", "15"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT4_STATUS", _
            New RegisterInfo("INT4_STATUS", &O164, New String() {"0", "9"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT5_STATUS", _
            New RegisterInfo("INT5_STATUS", &O165, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT6_STATUS", _
            New RegisterInfo("INT6_STATUS", &O166, New String() {"0", "13"}, &H0) _
          ) 'Interruption Function Registers
        regInfoExtValues.Add( _
            "INT7_STATUS", _
            New RegisterInfo("INT7_STATUS", &O167, New String() {"0", "15"}, &H0) _
          ) 'Interruption Function Registers
        ' &O170 is 0x78. regInfoDebugVal keys 0x78 to 0x7C under different names, RESERVE_REG0 and
        ' so on, so the key for an address depends on which table is used.
        regInfoExtValues.Add( _
            "REG0", _
            New RegisterInfo("REG0", &O170, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        regInfoExtValues.Add( _
            "REG1", _
            New RegisterInfo("REG1", &O171, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        regInfoExtValues.Add( _
            "OTPREG0", _
            New RegisterInfo("OTPREG0", &O172, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        regInfoExtValues.Add( _
            "OTPREG1", _
            New RegisterInfo("OTPREG1", &O173, New String() {"0", "15"}, &H0) _
          ) 'Common Register
        regInfoExtValues.Add( _
            "SMBREG", _
            New RegisterInfo("SMBREG", &O174, New String() {"0", "15"}, &H0) _
          ) 'Common Register

        ' &O177 is address 127 (0x7F), the highest address in either table. This table has no
        ' entry at 0x7D or 0x7E.
        regInfoExtValues.Add( _
            "DEBUG_MODE_SET", _
            New RegisterInfo("DEBUG_MODE_SET", &O177, New String() {"0", "15"}, &H0) _
          )


        ' Debug values

        regInfoDebugVal.Add( _
              "ANALOG_TRIM00", _
              New RegisterInfo("ANALOG_TRIM00", &O00, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM01", _
              New RegisterInfo("ANALOG_TRIM01", &O01, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM02", _
              New RegisterInfo("ANALOG_TRIM02", &O02, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM03", _
              New RegisterInfo("ANALOG_TRIM03", &O03, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM04", _
              New RegisterInfo("ANALOG_TRIM04", &O04, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM05", _
              New RegisterInfo("ANALOG_TRIM05", &O05, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM06", _
              New RegisterInfo("ANALOG_TRIM06", &O06, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM07", _
              New RegisterInfo("ANALOG_TRIM07", &O07, New String() {"0", "15"}, &H0) _
            )
        ' The trim number is the decimal address. &O10 is 8, so ANALOG_TRIM08 sits at 8, not at
        ' 10.
        regInfoDebugVal.Add( _
              "ANALOG_TRIM08", _
              New RegisterInfo("ANALOG_TRIM08", &O10, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM09", _
              New RegisterInfo("ANALOG_TRIM09", &O11, New String() {"0", "15"}, &H0) _
            )
        ' ANALOG_TRIM10 is at &O12, which is decimal 10 (0x0A).
        regInfoDebugVal.Add( _
              "ANALOG_TRIM10", _
              New RegisterInfo("ANALOG_TRIM10", &O12, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM11", _
              New RegisterInfo("ANALOG_TRIM11", &O13, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM12", _
              New RegisterInfo("ANALOG_TRIM12", &O14, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM13", _
              New RegisterInfo("ANALOG_TRIM13", &O15, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM14", _
              New RegisterInfo("ANALOG_TRIM14", &O16, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM15", _
              New RegisterInfo("ANALOG_TRIM15", &O17, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM16", _
              New RegisterInfo("ANALOG_TRIM16", &O20, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM17", _
              New RegisterInfo("ANALOG_TRIM17", &O21, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM18", _
              New RegisterInfo("ANALOG_TRIM18", &O22, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM19", _
              New RegisterInfo("ANALOG_TRIM19", &O23, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM20", _
              New RegisterInfo("ANALOG_TRIM20", &O24, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM21", _
              New RegisterInfo("ANALOG_TRIM21", &O25, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM22", _
              New RegisterInfo("ANALOG_TRIM22", &O26, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM23", _
              New RegisterInfo("ANALOG_TRIM23", &O27, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM24", _
              New RegisterInfo("ANALOG_TRIM24", &O30, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM25", _
              New RegisterInfo("ANALOG_TRIM25", &O31, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "ANALOG_TRIM26", _
              New RegisterInfo("ANALOG_TRIM26", &O32, New String() {"0", "15"}, &H0) _
            )

        ' The reserved names give the address in hex, while the literal is octal. 0x1B is 27, and
        ' 27 is &O33. A mismatch here raises no error, because the key is still unique.
        regInfoDebugVal.Add( _
              "1Bh-RESERVED", _
              New RegisterInfo("1Bh-RESERVED", &O33, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "ANALOG_TRIM28", _
              New RegisterInfo("ANALOG_TRIM28", &O34, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "1Dh-RESERVED", _
              New RegisterInfo("1Dh-RESERVED", &O35, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "ANALOG_TRIM30", _
              New RegisterInfo("ANALOG_TRIM30", &O36, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "1Fh-RESERVED", _
              New RegisterInfo("1Fh-RESERVED", &O37, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM32", _
              New RegisterInfo("ANALOG_TRIM32", &O40, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "21h-RESERVED", _
              New RegisterInfo("21h-RESERVED", &O41, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_TRIM34", _
              New RegisterInfo("ANALOG_TRIM34", &O42, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "23h-RESERVED", _
              New RegisterInfo("23h-RESERVED", &O43, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "24h-RESERVED", _
              New RegisterInfo("24h-RESERVED", &O44, New String() {"0", "15"}, &H0) _
            )

        regInfoDebugVal.Add( _
              "25h-RESERVED", _
              New RegisterInfo("25h-RESERVED", &O45, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VCC_OFFSET", _
              New RegisterInfo("VMT_VCC_OFFSET", &O46, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBAT_OFFSET", _
              New RegisterInfo("VMT_VBAT_OFFSET", &O47, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBUS_COEF", _
              New RegisterInfo("VMT_VBUS_COEF", &O50, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VCC_COEF", _
              New RegisterInfo("VMT_VCC_COEF", &O51, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VACP_COEF", _
              New RegisterInfo("VMT_VACP_COEF", &O52, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IACP_COEF", _
              New RegisterInfo("VMT_IACP_COEF", &O53, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATP_COEF", _
              New RegisterInfo("VMT_IBATP_COEF", &O54, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATM_COEF", _
              New RegisterInfo("VMT_IBATM_COEF", &O55, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VSYS_COEF", _
              New RegisterInfo("VMT_VSYS_COEF", &O56, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBAT_COEF", _
              New RegisterInfo("VMT_VBAT_COEF", &O57, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VBUS_OFFSET", _
              New RegisterInfo("VMT_VBUS_OFFSET", &O60, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VACP_OFFSET", _
              New RegisterInfo("VMT_VACP_OFFSET", &O61, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IACP_OFFSET", _
              New RegisterInfo("VMT_IACP_OFFSET", &O62, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATP_OFFSET", _
              New RegisterInfo("VMT_IBATP_OFFSET", &O63, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_IBATM_OFFSET", _
              New RegisterInfo("VMT_IBATM_OFFSET", &O64, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_VSYS_OFFSET", _
              New RegisterInfo("VMT_VSYS_OFFSET", &O65, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_SARADC_COEF", _
              New RegisterInfo("VMT_SARADC_COEF", &O66, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ITRI_PRE_TRIM", _
              New RegisterInfo("ITRI_PRE_TRIM", &O67, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ISDP_LIM_SET", _
              New RegisterInfo("ISDP_LIM_SET", &O70, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "IDCP_LIM_SET", _
              New RegisterInfo("IDCP_LIM_SET", &O71, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_TMP_COEF", _
              New RegisterInfo("VMT_TMP_COEF", &O72, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VMT_TMP_OFFSET", _
              New RegisterInfo("VMT_TMP_OFFSET", &O73, New String() {"0", "15"}, &H0) _
            )
        ' The slash is part of the key, so lookups must use the whole string.
        regInfoDebugVal.Add( _
              "VMT_EXTICHG_OFFSET/TSENSE_OFFSET", _
              New RegisterInfo("VMT_EXTICHG_OFFSET/TSENSE_OFFSET", &O74, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "VACP_UVLO_TH_SET", _
              New RegisterInfo("VACP_UVLO_TH_SET", &O75, New String() {"0", "15"}, &H0) _
            )
        ' Same name and address (&O76, 0x3E) as in regInfoExtValues. The dictionaries are
        ' separate, so this Add does not hit a duplicate key.
        regInfoDebugVal.Add( _
              "PROTECT_SET", _
              New RegisterInfo("PROTECT_SET", &O76, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "MAP_SET", _
              New RegisterInfo("MAP_SET", &O77, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_WDATA0/1", _
              New RegisterInfo("OTP_WDATA0/1", &O100, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_WDATA2/3", _
              New RegisterInfo("OTP_WDATA2/3", &O101, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_WDATA4/5", _
              New RegisterInfo("OTP_WDATA4/5", &O102, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_AREA", _
              New RegisterInfo("OTP_AREA", &O103, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_CTRL1", _
              New RegisterInfo("OTP_CTRL1", &O104, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OTP_CTRL2", _
              New RegisterInfo("OTP_CTRL2", &O105, New String() {"0", "15"}, &H0) _
            )
        ' 0x46 is 70, which is &O106.
        regInfoDebugVal.Add( _
              "46h-RESERVED", _
              New RegisterInfo("46h-RESERVED", &O106, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "47h-RESERVED", _
              New RegisterInfo("47h-RESERVED", &O107, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_DBG1", _
              New RegisterInfo("ANALOG_DBG1", &O110, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "ANALOG_DBG2", _
              New RegisterInfo("ANALOG_DBG2", &O111, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Ah-RESERVED", _
              New RegisterInfo("4Ah-RESERVED", &O112, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "CHARGER_DBG", _
              New RegisterInfo("CHARGER_DBG", &O113, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Ch-RESERVED", _
              New RegisterInfo("4Ch-RESERVED", &O114, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "OVP_DBG", _
              New RegisterInfo("OVP_DBG", &O115, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Eh-RESERVED", _
              New RegisterInfo("4Eh-RESERVED", &O116, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "4Fh-RESERVED", _
              New RegisterInfo("4Fh-RESERVED", &O117, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG1", _
              New RegisterInfo("UCD1_DBG1", &O120, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG2", _
              New RegisterInfo("UCD1_DBG2", &O121, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG3", _
              New RegisterInfo("UCD1_DBG3", &O122, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG4", _
              New RegisterInfo("UCD1_DBG4", &O123, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG5", _
              New RegisterInfo("UCD1_DBG5", &O124, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG6", _
              New RegisterInfo("UCD1_DBG6", &O125, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG7", _
              New RegisterInfo("UCD1_DBG7", &O126, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD1_DBG8", _
              New RegisterInfo("UCD1_DBG8", &O127, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG1", _
              New RegisterInfo("UCD2_DBG1", &O130, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG2", _
              New RegisterInfo("UCD2_DBG2", &O131, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG3", _
              New RegisterInfo("UCD2_DBG3", &O132, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG4", _
              New RegisterInfo("UCD2_DBG4", &O133, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG5", _
              New RegisterInfo("UCD2_DBG5", &O134, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG6", _
              New RegisterInfo("UCD2_DBG6", &O135, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG7", _
              New RegisterInfo("UCD2_DBG7", &O136, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "UCD2_DBG8", _
              New RegisterInfo("UCD2_DBG8", &O137, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "TEST_MONITOR", _
              New RegisterInfo("TEST_MONITOR", &O140, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "TEST_CTRL", _
              New RegisterInfo("TEST_CTRL", &O141, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "62h-RESERVED", _
              New RegisterInfo("62h-RESERVED", &O142, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "63h-RESERVED", _
              New RegisterInfo("63h-RESERVED", &O143, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST1", _
              New RegisterInfo("SAR_ADC_TEST1", &O144, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST2", _
              New RegisterInfo("SAR_ADC_TEST2", &O145, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "SAR_ADC_TEST3", _
              New RegisterInfo("SAR_ADC_TEST3", &O146, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "67h-RESERVED", _
              New RegisterInfo("67h-RESERVED", &O147, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "68h-RESERVED", _
              New RegisterInfo("68h-RESERVED", &O150, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "69h-RESERVED", _
              New RegisterInfo("69h-RESERVED", &O151, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Ah-RESERVED", _
              New RegisterInfo("6Ah-RESERVED", &O152, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Bh-RESERVED", _
              New RegisterInfo("6Bh-RESERVED", &O153, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Ch-RESERVED", _
              New RegisterInfo("6Ch-RESERVED", &O154, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Dh-RESERVED", _
              New RegisterInfo("6Dh-RESERVED", &O155, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Eh-RESERVED", _
              New RegisterInfo("6Eh-RESERVED", &O156, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "6Fh-RESERVED", _
              New RegisterInfo("6Fh-RESERVED", &O157, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "70h-RESERVED", _
              New RegisterInfo("70h-RESERVED", &O160, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "71h-RESERVED", _
              New RegisterInfo("71h-RESERVED", &O161, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "72h-RESERVED", _
              New RegisterInfo("72h-RESERVED", &O162, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "73h-RESERVED", _
              New RegisterInfo("73h-RESERVED", &O163, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "74h-RESERVED", _
              New RegisterInfo("74h-RESERVED", &O164, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "75h-RESERVED", _
              New RegisterInfo("75h-RESERVED", &O165, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "76h-RESERVED", _
              New RegisterInfo("76h-RESERVED", &O166, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "77h-RESERVED", _
              New RegisterInfo("77h-RESERVED", &O167, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_REG0", _
              New RegisterInfo("RESERVE_REG0", &O170, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_REG1", _
              New RegisterInfo("RESERVE_REG1", &O171, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_OTPREG0", _
              New RegisterInfo("RESERVE_OTPREG0", &O172, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_OTPREG1", _
              New RegisterInfo("RESERVE_OTPREG1", &O173, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "RESERVE_SMBREG0", _
              New RegisterInfo("RESERVE_SMBREG0", &O174, New String() {"0", "15"}, &H0) _
            )
        regInfoDebugVal.Add( _
              "7Dh-RESERVED", _
              New RegisterInfo("7Dh-RESERVED", &O175, New String() {"0", "15"}, &H0) _
            )
        ' &O176 is 0x7E, an address that regInfoExtValues does not use.
        regInfoDebugVal.Add( _
              "DEFAULT_SLAVE", _
              New RegisterInfo("DEFAULT_SLAVE", &O176, New String() {"0", "15"}, &H0) _
            ) 'Default Slave address
        ' Final entry at 0x7F. It completes one entry for every address from 0x00 upward, and it
        ' matches the DEBUG_MODE_SET entry in regInfoExtValues.
        regInfoDebugVal.Add( _
              "DEBUG_MODE_SET", _
              New RegisterInfo("DEBUG_MODE_SET", &O177, New String() {"0", "15"}, &H0) _
            )

    End Sub


End Class
