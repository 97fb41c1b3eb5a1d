''' <summary>
''' The Battery Charging Profile and Intermediate Registers tabs, as Form1 joins them.
''' </summary>
Public Class ProfileTabTests
    Private ReadOnly userInfo As UIFactory = DirectCast(UIFactory.Instance, UIFactory)

    ''' <summary>
    ''' Finds the one descendant of type T that matches; Single throws when none or more than one
    ''' does.
    ''' </summary>
    Private Shared Function Control(Of T As Control)(parent As Control, match As Func(Of T, Boolean)) As T
        Return Descendants(Of T)(parent).Single(match)
    End Function

    ''' <summary>
    ''' OnLostFocus is protected, so it is invoked by reflection to run a box's leave handling
    ''' without moving focus.
    ''' </summary>
    Private Shared Sub LoseFocus(box As TextBox)
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub RegisterControlWritesAndReadsBack()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim ctrl = Control(Of RegisterControl)(DirectCast(Field(form, "cTab1"), Tab1), Function(c) c.regCmd = "IBUS_LIM_SET")
            ctrl.txtboxWrite.Text = "4000"
            ctrl.WriteData()
            ' Zeroing the stored value makes the read box depend on ReadData fetching 4000 again.
            userInfo.UserInfoValues("IBUS_LIM_SET").Value = 0
            ctrl.ReadData()
            Assert.Equal("4000", DirectCast(Field(ctrl, "txtboxRead"), TextBox).Text)
        End Using
    End Sub

    <Fact>
    Public Sub RegisterControlSnapsToStepAndLimits()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim tab1 = DirectCast(Field(form, "cTab1"), Tab1)
            Dim ibus = Control(Of RegisterControl)(tab1, Function(c) c.regCmd = "IBUS_LIM_SET")
            Dim vsys = Control(Of RegisterControl)(tab1, Function(c) c.regCmd = "VSYSREG_SET")
            ' Each entry gives the text and what the box holds after losing focus: 4010 snaps to
            ' 4000 and 20000 is capped at 16352, which are 125 and 511 times 32, while VSYSREG_SET
            ' raises 100 and empty text to 2560.
            For Each entry In {Tuple.Create(ibus, "4010", "4000"), Tuple.Create(ibus, "20000", "16352"),
                               Tuple.Create(vsys, "100", "2560"), Tuple.Create(vsys, "", "2560")}
                entry.Item1.txtboxWrite.Text = entry.Item2
                LoseFocus(entry.Item1.txtboxWrite)
                Assert.Equal(entry.Item3, entry.Item1.txtboxWrite.Text)
            Next
            ' Non-numeric text is turned back at once, without any change of focus, to the last
            ' value, 16352.
            ibus.txtboxWrite.Text = "abc"
            Assert.Equal("16352", ibus.txtboxWrite.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SlaveAddressBoxesKeepTheAddressOnEmptyOrNonHexText()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            ' All four tabs set the same device's slave address, so each box is checked against
            ' dev.SlaveAddress.
            For Each page In {"cTab1", "cTab2", "cTab3", "cTab4"}
                Dim box = DirectCast(Field(Field(form, page), "txtboxSlaveAddr"), TextBox)
                ' 0A sets the address to 10, which empty or non-hex text must then leave alone.
                box.Text = "0A"
                LoseFocus(box)
                For Each bad In {"", "G"}
                    box.Text = bad
                    LoseFocus(box)
                    Assert.Equal(10, CInt(dev.SlaveAddress))
                    Assert.Equal("0A", box.Text)
                Next
                ' 09 puts the address back to 9 before the next tab's box is tried.
                box.Text = "09"
                LoseFocus(box)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PollLightsIndicatorsAndDrawsMeasuredProfileWhileCharging()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            Dim tab1 = DirectCast(Field(form, "cTab1"), Tab1)
            ' VBUS, CHGSTM_STATE and CHG_EN are set to 1 so that the polls run with charging on.
            dev.WriteCmd("VBUS", 1)
            dev.WriteCmd("CHGSTM_STATE", 1)
            dev.WriteCmd("CHG_EN", 1)
            dev.WriteCmd("VSYSREG_SET", 8960, False, True)

            tab1.read_registersTimer.Start()
            tab1.read_registers_timer(Nothing, EventArgs.Empty)
            tab1.setChkBoxStatus()
            tab1.read_registers_timer(Nothing, EventArgs.Empty)
            tab1.read_registersTimer.Stop()

            Dim det = Control(Of Indicator)(tab1, Function(i) i.lblBitName.Text = "VBUS_DET")
            ' The indicator's image is tested at pixel (0,0) for the lit green, 0,192,0.
            Assert.Equal(Color.FromArgb(0, 192, 0).ToArgb(), DirectCast(det.icoBitStatus.Image, Bitmap).GetPixel(0, 0).ToArgb())
            Dim ovp = Control(Of Indicator)(tab1, Function(i) i.lblBitName.Text = "VBUS_OVP")
            Assert.Equal(Color.FromArgb(0, 192, 0).ToArgb(), DirectCast(ovp.icoBitStatus.Image, Bitmap).GetPixel(0, 0).ToArgb())

            ' VSYS_TC holds the measured points and is shown while iVSYS_TC is hidden; point 500
            ' carries the 8960 written to VSYSREG_SET.
            Dim measured = tab1.chartBatChg.Series.Single(Function(s) s.Name = "VSYS_TC")
            Assert.True(measured.Enabled)
            Assert.False(tab1.chartBatChg.Series.Single(Function(s) s.Name = "iVSYS_TC").Enabled)
            Assert.Equal(8960, measured.Points(500).YValues(0))
            Assert.Equal(Color.Green, measured.Color)
            dev.WriteCmd("CHG_EN", 0)
        End Using
    End Sub

    <Fact>
    Public Sub OneCellSelectionSetsOneCellModeAndThresholds()
        TestEnv.Prepare()
        Using form As New Form1(), answer = AnswerMessageBoxes()
            Retire(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            Dim tab1 = DirectCast(Field(form, "cTab1"), Tab1)
            ' Both averages are set to 3700 before 1S is picked; the radio index becomes 0,
            ' ONE_CELL_MODE reads 2048, which is &H800, and the thresholds read 2560 and 2752.
            userInfo.UserInfoValues("VBAT_AVE_VAL").Value = 3700
            userInfo.UserInfoValues("VSYS_AVE_VAL").Value = 3700
            tab1.radiobtn1S.PerformClick()
            Assert.Equal(0, userInfo.SelRadioIndex)
            Assert.Equal(2048, dev.ReadCmd("ONE_CELL_MODE"))
            Assert.Equal(2560, dev.ReadCmd("VSYSVAL_THL_SET"))
            Assert.Equal(2752, dev.ReadCmd("VSYSVAL_THH_SET"))
        End Using
    End Sub

    <Fact>
    Public Sub IntermediateCheckBoxWritesItsBitAndPollUnchecksIt()
        TestEnv.Prepare()
        Using form As New Form1()
            Retire(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            Dim tab2 = DirectCast(Field(form, "cTab2"), Tab2)
            Dim boost = Control(Of CheckBox)(tab2, Function(c) c.Text = "VRBOOST_EN[1]")
            ' Checking the box writes its bit, &H2000, and the read gives that bit alone.
            boost.Checked = True
            Assert.Equal(&H2000, dev.ReadCmd("VRBOOST_EN[1]"))

            ' With VIN_CTRL_SET cleared on the device, a poll followed by setChkBoxStatus must
            ' uncheck the box and bring IBUS_LIM_SET's 1600 into its value.
            dev.WriteCmd("VIN_CTRL_SET", 0, False, True)
            dev.WriteCmd("IBUS_LIM_SET", 1600, False, True)
            tab2.read_registers_timer(Nothing, EventArgs.Empty)
            tab2.setChkBoxStatus()
            Assert.False(boost.Checked)
            Assert.Equal(1600, userInfo.UserInfoValues("IBUS_LIM_SET").Value)
        End Using
    End Sub
End Class
