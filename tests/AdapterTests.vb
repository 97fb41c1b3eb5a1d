''' <summary>
''' Drives Device and USBModule against the adapter the tests serve. A field written as 125 reads
''' back as 4000, and ReadBatch of register address 7 fills its UserInfo value; with AdapterList set
''' to "," a read returns -1 and must leave the register's other fields as they were. Transfers to
''' slave address 9 return the byte count and those to &amp;HA return 0. The log holds a header and
''' one row per transaction, with the two rows over a second apart so their times differ. Picking an
''' unserved adapter in the device list keeps the list open, and a served one is applied at once.
''' </summary>
Public Class AdapterTests
    <Fact>
    Public Sub WrittenValueReadsBackAndBatchReadFillsUserInfo()
        TestEnv.Prepare()
        Dim dev As New Device(9)
        dev.CloseLog()
        dev.WriteCmd("IBUS_LIM_SET", 125)
        Assert.Equal(4000, dev.ReadCmd("IBUS_LIM_SET"))

        DirectCast(UIFactory.Instance, UIFactory).UserInfoValues("IBUS_LIM_SET").Value = 0
        dev.ReadBatch(New Byte() {7})
        Assert.Equal(4000, DirectCast(UIFactory.Instance, UIFactory).UserInfoValues("IBUS_LIM_SET").Value)
        Assert.Equal(0, dev.readStatus)
    End Sub

    <Fact>
    Public Sub FailedReadKeepsTheOtherFieldsOfItsRegister()
        TestEnv.Prepare()
        Dim dev As New Device(9)
        dev.CloseLog()
        dev.WriteCmd("IBUS_LIM_SET", 125)
        dev.ReadCmd("IBUS_LIM_SET")
        Using answer = AnswerMessageBoxes()
            Environment.SetEnvironmentVariable(AdapterList, ",")
            Assert.Equal(-1, dev.ReadCmd("PROCHOT_EN[0]"))
            Environment.SetEnvironmentVariable(AdapterList, Nothing)
        End Using
        dev.WriteCmd("PROCHOT_EN[1]", 0)
        Assert.Equal(0, dev.ReadCmd("PROCHOT_CTRL_SET"))
    End Sub

    <Fact>
    Public Sub TransferToAnotherSlaveAddressIsNotAcknowledged()
        TestEnv.Prepare()
        Dim usbMod = DirectCast(USBModule.Instance, USBModule)
        Dim buffer(7) As Byte
        Dim reply(1) As Byte
        Assert.Equal(8, usbMod.WriteI2C(9, 7, buffer))
        Assert.Equal(0, usbMod.WriteI2C(&HA, 7, buffer))
        Assert.Equal(0, CInt(usbMod.ReadI2C(&HA, 7, reply, 2)))
        Assert.Equal(0, CInt(usbMod.ReadBatchI2C(&HA, New Byte() {7}, reply, 2)))
    End Sub

    <Fact>
    Public Sub OutputLogHasOneRowPerTransactionWithItsOwnTime()
        TestEnv.Prepare()
        Dim dev As New Device(9)
        dev.WriteCmd("ICC_LIM_SET", 3)
        Threading.Thread.Sleep(1100)
        dev.ReadCmd("ICC_LIM_SET")
        dev.CloseLog()

        Dim rows = IO.File.ReadAllLines(LogPath)
        Assert.Equal("REG_NAME,REG_ADDR,TRANSACTION,DATA,TIMESTAMP", rows(0))
        Assert.Equal(3, rows.Length)
        Assert.StartsWith("ICC_LIM_SET,'8,Write,'60,", rows(1))
        Assert.StartsWith("ICC_LIM_SET,'8,Read,'60,", rows(2))
        Assert.NotEqual(rows(1).Split(","c)(4), rows(2).Split(","c)(4))
    End Sub

    <Fact>
    Public Sub ChangeDeviceAppliesTheChosenAdapterAtOnce()
        TestEnv.Prepare()
        Environment.SetEnvironmentVariable(AdapterList, "EVB0,EVB1")
        Try
            Using form As New Form1(), answer = AnswerMessageBoxes()
                Retire(form)
                Dim chooser As New Timer With {.Interval = 200}
                AddHandler chooser.Tick,
                    Sub()
                        Dim list = Application.OpenForms.OfType(Of FormDeviceList)().FirstOrDefault()
                        If list Is Nothing OrElse Not list.Visible Then Return
                        chooser.Stop()
                        ' An adapter that is not served leaves the list open for another choice.
                        For Each name In {"EVB9", "EVB1"}
                            list.cmbDevList.Text = name
                            list.btnSelect.PerformClick()
                        Next
                    End Sub
                chooser.Start()
                form.ChangeDeviceToolStripMenuItem.PerformClick()
                Assert.Equal("EVB1", DirectCast(USBModule.Instance, USBModule).DeviceDesc)
            End Using
        Finally
            TestEnv.Prepare()
        End Try
    End Sub
End Class
