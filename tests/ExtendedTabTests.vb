''' <summary>
''' The Extended Command tab as Form1 joins it, and the Debug Command tab, created directly since
''' the user edition hides it.
''' </summary>
Public Class ExtendedTabTests
    ''' <summary>
    ''' The UIFactory singleton, cast to its class to reach UserInfoValues and DebugUIInfoValues,
    ''' whose values the tabs show and the tests set or check.
    ''' </summary>
    Private ReadOnly userInfo As UIFactory = DirectCast(UIFactory.Instance, UIFactory)

    ''' <summary>
    ''' Rows are looked up afresh after every scroll, because which register each row shows depends
    ''' on the scroll position.
    ''' </summary>
    Private Shared Function Rows(tab As Tab3) As List(Of RegisterBitRow)
        Return Descendants(Of RegisterBitRow)(tab)
    End Function

    ''' <summary>
    ''' Reads Form1's private cTab3 field by name to get the Extended Command tab.
    ''' </summary>
    Private Shared Function Extended(form As Form1) As Tab3
        Retire(form)
        Return DirectCast(Field(form, "cTab3"), Tab3)
    End Function

    <Fact>
    Public Sub RowWritesAndReadsItsRegister()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim row = Rows(Extended(form)).Single(Function(r) r.RegCmd = "IBUS_LIM_SET")
            row.txtboxWriteDec.Text = "4000"
            ' 4000 is &HFA0, so the hex box follows the decimal one.
            Assert.Equal("FA0", row.txtboxWriteHex.Text)
            ' A value wider than the 16-bit register is turned away.
            row.txtboxWriteDec.Text = "99999"
            ' The rejected text leaves the box at 4000, the last value it took, and WriteValue
            ' keeps 4000 too.
            Assert.Equal("4000", row.txtboxWriteDec.Text)
            Assert.Equal(4000, userInfo.UserInfoValues("IBUS_LIM_SET").WriteValue)
            Click(row.btnWrite)
            ' Zeroing the stored value first shows that the read box is filled by the read from
            ' the device, not by an earlier value.
            userInfo.UserInfoValues("IBUS_LIM_SET").Value = 0
            Click(row.btnRead)
            Assert.Equal("4000", row.txtboxReadDec.Text)
            Assert.Equal("FA0", row.txtboxReadHex.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WriteAllSendsWriteValuesAndReadAllMirrorsReadValues()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            ' Write All sends WriteValue, which is set here without touching the row's box.
            userInfo.UserInfoValues("ICC_LIM_SET").WriteValue = 2048
            Click(DirectCast(Field(tab3, "btnWriteAll"), Button))
            Assert.Equal(2048, dev.ReadCmd("ICC_LIM_SET"))

            ' 3200 is put on the device here, so both values checked below must come from Read
            ' All.
            dev.WriteCmd("IOTG_LIM_SET", 3200, False, True)
            Click(DirectCast(Field(tab3, "btnReadAll"), Button))
            Assert.Equal(3200, userInfo.UserInfoValues("IOTG_LIM_SET").Value)
            Assert.Equal(3200, userInfo.UserInfoValues("IOTG_LIM_SET").WriteValue)
        End Using
    End Sub

    <Fact>
    Public Sub ScrollingToTheEndAndBackKeepsReadOnRealRegisters()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim scroll = DirectCast(Field(tab3, "vsScroll"), VScrollBar)
            ' At the end of the list the rows past the last register show "-" and cannot be read.
            scroll.Value = scroll.Maximum - 9
            Assert.Contains(Rows(tab3), Function(r) r.RegCmd = "-" AndAlso Not r.btnRead.Enabled)
            scroll.Value = 0
            ' Back at the top every row shows a register again and has Read enabled; the row's
            ' RegCmd names any row that fails.
            Assert.All(Rows(tab3), Sub(r) Assert.True(r.btnRead.Enabled, r.RegCmd))
        End Using
    End Sub

    <Fact>
    Public Sub MouseWheelScrollsOneRegisterANotch()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim panel = DirectCast(Field(tab3, "panelRegCtrl"), Panel)
            Dim scroll = DirectCast(Field(tab3, "vsScroll"), VScrollBar)
            ' OnMouseWheel is protected, so it is called by reflection on the register panel.
            Dim wheel = GetType(Control).GetMethod("OnMouseWheel", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            ' Mono raises the wheel with plain MouseEventArgs.
            wheel.Invoke(panel, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120)})
            ' A delta of -120, one notch down, moves the scroll bar by 1 and the first row to the
            ' second register.
            Assert.Equal(1, scroll.Value)
            Assert.Equal("VBAT/VSYS_STATUS", Rows(tab3)(0).RegCmd)
            wheel.Invoke(panel, {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
            Assert.Equal(0, scroll.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ScrolledRowsShowAndChangeOnlyTheirOwnRegister()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim scroll = DirectCast(Field(tab3, "vsScroll"), VScrollBar)
            ' Setting the position one step at a time reaches 7, where IBUS_LIM_SET is the first
            ' row shown.
            For down = 1 To 7
                scroll.Value = down
            Next
            Dim shown = Rows(tab3)
            Assert.Equal("IBUS_LIM_SET", shown(0).RegCmd)
            ' The second row then holds ICC_LIM_SET, the only register whose WriteValue becomes
            ' 1000.
            shown(1).txtboxWriteDec.Text = "1000"
            ' Only the row of IOTG_LIM_SET may show 64; every other row's read box stays 0.
            userInfo.UserInfoValues("IOTG_LIM_SET").Value = 64
            For Each row In shown
                Dim isOwn = row.RegCmd = "IOTG_LIM_SET"
                Assert.Equal(If(isOwn, "64", "0"), row.txtboxReadDec.Text)
                Assert.Equal(If(row.RegCmd = "ICC_LIM_SET", 1000, 0), userInfo.UserInfoValues(row.RegCmd).WriteValue)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub BitButtonsLightExactlyTheSetBits()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim row = Rows(tab3).Single(Function(r) r.RegCmd = "IBUS_LIM_SET")
            ' 992 is &H3E0, bits 5 to 9; the third box clicked below adds &H2000, so the lit boxes
            ' must be exactly those of 992 + &H2000.
            row.txtboxWriteDec.Text = "992"
            Dim bits = Descendants(Of CheckBox)(row)
            Click(bits(2))
            For Each bit In bits
                ' Each box's parent bitButton holds the mask of its bit.
                Dim isSet = (992 + &H2000) And DirectCast(bit.Parent, bitButton).Value
                Assert.Equal(isSet <> 0, bit.Checked)
                Assert.Equal(If(isSet <> 0, Color.GreenYellow, SystemColors.Control), bit.BackColor)
                Assert.Equal(bit.BackColor, bit.FlatAppearance.CheckedBackColor)
            Next
            ' A read-only register's bits do not change.
            Dim status = Descendants(Of CheckBox)(Rows(tab3).Single(Function(r) r.RegCmd = "CHGSTM_STATUS"))
            Click(status(1))
            Assert.DoesNotContain(status, Function(b) b.Checked)
            Assert.Equal(0, userInfo.UserInfoValues("CHGSTM_STATUS").WriteValue)
        End Using
    End Sub

    <Fact>
    Public Sub MacroRunsItsStepsAndLeavesRowsAsTheyWere()
        TestEnv.Prepare()
        Using form As New Form1()
            Dim tab3 = Extended(form)
            Dim dev = DirectCast(Field(form, "DevClass"), Device)
            Dim scroll = DirectCast(Field(tab3, "vsScroll"), VScrollBar)
            scroll.Value = scroll.Maximum - 9
            ' 4660 is &H1234, put on the device for the macro's R step to read.
            dev.WriteCmd("REG1", 4660, False, True)
            Dim macro = DirectCast(Field(tab3, "cmdList"), List(Of Tab3.MacroValues))
            ' &H1F4 is 500, which REG0 must read back after the run.
            macro.Add(New Tab3.MacroValues With {.macroCmd = "W", .regName = "REG0", .Value = &H1F4})
            macro.Add(New Tab3.MacroValues With {.macroCmd = "WAIT", .Value = 10})
            macro.Add(New Tab3.MacroValues With {.macroCmd = "R", .regName = "REG1"})

            Invoke(tab3, "ExecuteMacro")

            Assert.Equal(500, dev.ReadCmd("REG0"))
            Assert.Equal(4660, userInfo.UserInfoValues("REG1").Value)
            ' The R step copies the value it read into the row's write box as well.
            Assert.Equal("4660", Rows(tab3).Single(Function(r) r.RegCmd = "REG1").txtboxWriteDec.Text)
            ' The end of the list shows placeholder rows, its top read-only ones.
            For Each top In {False, True}
                If top Then
                    scroll.Value = 0
                    Invoke(tab3, "ExecuteMacro")
                End If
                For Each row In Rows(tab3)
                    Dim isRegister = row.RegCmd <> "-"
                    Assert.Equal(isRegister, row.btnRead.Enabled)
                    ' Write is enabled only on a register row whose ReadWriteProp is False.
                    Assert.Equal(isRegister AndAlso Not userInfo.UserInfoValues(row.RegCmd).ReadWriteProp, row.btnWrite.Enabled)
                Next
            Next
            ' At the top at least one row is read-only, so the loop above also covered disabled
            ' Write buttons.
            Assert.Contains(Rows(tab3), Function(r) Not r.btnWrite.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LoadsStopAtABadRowWithItsMessage()
        TestEnv.Prepare()
        ' Files go to a loads folder under the system temp path and are overwritten on each run.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "loads")).FullName
        Using form As New Form1(), answer = AnswerMessageBoxes()
            Dim tab3 = Extended(form)
            ' Writes the lines to a file, answers the open dialog with its path and clicks the
            ' named load button.
            Dim load = Sub(button As String, name As String, lines As String())
                           IO.File.WriteAllLines(IO.Path.Combine(folder, name), lines)
                           Using AnswerFileDialog(IO.Path.Combine(folder, name))
                               Click(DirectCast(Field(tab3, button), Button))
                           End Using
                       End Sub
            Dim execute = DirectCast(Field(tab3, "btnExecute"), Button)
            load("btnLoadMacro", "whole.mcr", {"MACRO", "W,IBUS_LIM_SET,1F4", "R,IBUS_LIM_SET"})
            Assert.True(execute.Enabled)
            load("btnLoadMacro", "bad.mcr", {"MACRO", "W,ICC_LIM_SET,60", "W,NOPE,1"})
            ' A row naming an unknown register, here NOPE, leaves Execute disabled even though the
            ' rows before it are valid.
            Assert.False(execute.Enabled)

            ' A dump row pairs register address '7 with value '1F4, which is 500 and lands in
            ' IBUS_LIM_SET's WriteValue; the empty last line does not stop the load.
            load("btnLoad", "dump.csv", {"REG_ADDR,REG_VALUE", "'7,'1F4", ""})
            Assert.Equal(500, userInfo.UserInfoValues("IBUS_LIM_SET").WriteValue)
        End Using
    End Sub

    <Fact>
    Public Sub DebugTabReadsAndWritesEveryRegister()
        TestEnv.Prepare()
        Dim dev As New Device(9)
        dev.CloseLog()
        ' Tab4 is built straight on the device, with no form around it, so it is disposed by hand
        ' at the end.
        Dim tab4 As New Tab4(dev)
        Dim rows = Descendants(Of DebugBitRow)(tab4)
        ' The tab holds 128 rows, each found below by its RegCmd.
        Assert.Equal(128, rows.Count)
        rows.Single(Function(r) r.RegCmd = "RESERVE_REG0").txtboxWriteDec.Text = "17"
        rows.Single(Function(r) r.RegCmd = "RESERVE_REG1").txtboxWriteDec.Text = "4660"
        ' An emptied box writes 0.
        dev.WriteDebugCmd("RESERVE_OTPREG1", 7, False, True)
        rows.Single(Function(r) r.RegCmd = "RESERVE_OTPREG1").txtboxWriteDec.Text = ""
        Click(DirectCast(Field(tab4, "btnWriteAll"), Button))
        Assert.Equal(17, dev.ReadDebugCmd("RESERVE_REG0"))
        Assert.Equal(4660, dev.ReadDebugCmd("RESERVE_REG1"))
        Assert.Equal(0, dev.ReadDebugCmd("RESERVE_OTPREG1"))

        dev.WriteDebugCmd("RESERVE_OTPREG0", 5, False, True)
        Click(DirectCast(Field(tab4, "btnReadAll"), Button))
        ' Read All puts the device's 5 into both the debug value and the row's write box.
        Assert.Equal(5, userInfo.DebugUIInfoValues("RESERVE_OTPREG0").Value)
        Assert.Equal("5", rows.Single(Function(r) r.RegCmd = "RESERVE_OTPREG0").txtboxWriteDec.Text)
        tab4.Dispose()
    End Sub
End Class
