' Keeps a cached copy of a chip's 16-bit registers, reads and writes their bit fields over I2C
' through the shared USB module, and logs transfers as CSV rows. The constructor seeds two caches,
' one from the extended register table and one from the debug table, and opens the log. Each
' public read or write then looks a command name up in the matching table to get its register
' address and bit range. Writes merge the field into the cached register and send the whole 16-bit
' word, low byte first. Reads store the full word in the cache and return only the field's bits,
' left in place. CloseLog belongs at the end, since every log write after it is silently dropped.
Imports System.IO

Public Class Device
    ''' <summary>
    ''' Index in an outgoing buffer where register data begins; the batch writers put the slave
    ''' address at index 4, before it.
    ''' </summary>
    Const dataStart As Integer = 6
    Private slaveAddr As Byte
    Private DeviceLogSW As StreamWriter
    ''' <summary>
    ''' The log goes to the user's documents folder, and New StreamWriter replaces any earlier file
    ''' of this name each time a Device is built.
    ''' </summary>
    Private filePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\OutputLog.csv"
    Private regInfo As RegisterInfoFactory = RegisterInfoFactory.Instance
    Private usbMod As USBModule = USBModule.Instance
    Private userinfo As UIFactory = UIFactory.Instance
    ''' <summary>
    ''' The time of the transaction being logged, so each log row carries its own.
    ''' </summary>
    Private ReadOnly Property dateNow As Date
        Get
            Return Now
        End Get
    End Property
    ''' <summary>
    ''' Receive buffer shared by ReadCmd and ReadDebugCmd; only its first two bytes are decoded,
    ''' with the low byte at index 0.
    ''' </summary>
    Private DataRead(512) As Byte
    ''' <summary>
    ''' Send buffer reused by WriteCmd, WriteDebugCmd and SetMapSel, which all place their two data
    ''' bytes at dataStart and dataStart + 1.
    ''' </summary>
    Private i2cData(256) As Byte
    ''' <summary>
    ''' Cache of full 16-bit register words, keyed by address, for the extended table; several
    ''' command names share one entry when they own different bits of the same register.
    ''' </summary>
    Private registerValues As New Dictionary(Of Byte, Register)
    ''' <summary>
    ''' The same kind of cache for the debug table, kept in its own dictionary so its addresses are
    ''' separate from the extended table's.
    ''' </summary>
    Private debugregValues As New Dictionary(Of Byte, Register)
    ''' <summary>
    ''' Set to 1 after a failed batch read and to 0 after a successful one, so the error box is not
    ''' shown again on every failing poll.
    ''' </summary>
    Private readFailed As Integer = 0

    ''' <summary>
    ''' Values of readStatus. VIO is the state after a failed batch read.
    ''' </summary>
    Public Enum ReadCtrl
        VIO = 1
    End Enum

#Region "Read Write Methods"

    ''' <summary>
    ''' Builds both caches before any transfer. The first field found at an address creates its
    ''' Register with InitValue shifted into its bit position, and later fields at that address are
    ''' merged in through SetVal; for example InitValue 3 at bitFirst 2 starts the register at 0x0C.
    ''' </summary>
    Public Sub New(ByVal slave As Byte)
        slaveAddr = slave
        Dim regAddr As Integer = 0
        Dim regValues As Integer = 0
        Dim lstBit As Byte = 0
        Dim frstBit As Byte = 0

        For Each regitem In regInfo.regInfoExtValues
            ' Each entry is looked up again by its own Command, so the table's key and its Command
            ' are expected to match.
            regAddr = regInfo.regInfoExtValues(regitem.Value.Command).RegisterAddress
            regValues = regInfo.regInfoExtValues(regitem.Value.Command).InitValue
            frstBit = regInfo.regInfoExtValues(regitem.Value.Command).AssignBit.bitFirst
            lstBit = regInfo.regInfoExtValues(regitem.Value.Command).AssignBit.bitLast
            If registerValues.ContainsKey(regAddr) Then
                registerValues(regAddr).SetVal(regValues, frstBit, lstBit)
            Else
                registerValues.Add(regAddr, New Register(regAddr, regValues << frstBit))
            End If
        Next

        For Each regitem In regInfo.regInfoDebugVal
            regAddr = regInfo.regInfoDebugVal(regitem.Value.Command).RegisterAddress
            regValues = regInfo.regInfoDebugVal(regitem.Value.Command).InitValue
            frstBit = regInfo.regInfoDebugVal(regitem.Value.Command).AssignBit.bitFirst
            lstBit = regInfo.regInfoDebugVal(regitem.Value.Command).AssignBit.bitLast
            If debugregValues.ContainsKey(regAddr) Then
                debugregValues(regAddr).SetVal(regValues, frstBit, lstBit)
            Else
                debugregValues.Add(regAddr, New Register(regAddr, regValues << frstBit))
            End If
        Next

        ' If the log cannot be opened, the writer stays Nothing and the error is ignored; every
        ' later log write then fails inside its own Try and is skipped.
        Try
            DeviceLogSW = New StreamWriter(filePath)
            DeviceLogSW.WriteLine("REG_NAME,REG_ADDR,TRANSACTION,DATA,TIMESTAMP")

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Looks up the field, lets the cached Register merge regValue into its bit range, and sends
    ''' the resulting whole word, so bits owned by other fields go out with their cached values.
    ''' CheckExistVal and isActualVal are only passed through to SetVal.
    ''' </summary>
    Public Sub WriteCmd(ByVal Command As String, ByVal regValue As UInt16, Optional ByVal CheckExistVal As Boolean = True, Optional ByVal isActualVal As Boolean = False)
        Dim dataExist As Integer = 0
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr As Byte

        regAddr = regInfo.regInfoExtValues(Command).RegisterAddress
        frstBit = regInfo.regInfoExtValues(Command).AssignBit.bitFirst
        lstBit = regInfo.regInfoExtValues(Command).AssignBit.bitLast

        ' From here regValue holds the full register word returned by SetVal, not the caller's
        ' field value; that word is what gets sent and logged.
        regValue = registerValues(regAddr).SetVal(regValue, frstBit, lstBit, CheckExistVal, isActualVal)


        ' Low byte first: 0x01A5 puts 0xA5 at index 6 and 0x01 at index 7.
        i2cData(dataStart) = regValue And &HFF
        i2cData((dataStart + 1)) = regValue >> 8 And &HFF


        ' A zero return is treated as failure: an error box is shown and nothing is logged, but
        ' SetVal above has already updated the cache.
        dataExist = usbMod.WriteI2C(slaveAddr, regAddr, i2cData, 2)
        If dataExist = 0 Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' Row order matches the header: name, address, direction, data, time, with address
                ' and data written as hex text after an apostrophe.
                DeviceLogSW.WriteLine(Command + ",'" + Hex(regAddr) + ",Write,'" + Hex(regValue) + "," + dateNow.ToString)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same steps as WriteCmd but over the debug table and the debug cache, so command names must
    ''' come from the debug table.
    ''' </summary>
    Public Sub WriteDebugCmd(ByVal Command As String, ByVal regValue As UInt16, Optional ByVal CheckExistVal As Boolean = True, Optional ByVal isActualVal As Boolean = False)
        Dim dataExist As Integer = 0
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr As Byte

        regAddr = regInfo.regInfoDebugVal(Command).RegisterAddress
        frstBit = regInfo.regInfoDebugVal(Command).AssignBit.bitFirst
        lstBit = regInfo.regInfoDebugVal(Command).AssignBit.bitLast

        regValue = debugregValues(regAddr).SetVal(regValue, frstBit, lstBit, CheckExistVal, isActualVal)


        i2cData(dataStart) = regValue And &HFF
        i2cData((dataStart + 1)) = regValue >> 8 And &HFF


        dataExist = usbMod.WriteI2C(slaveAddr, regAddr, i2cData, 2)
        If dataExist = 0 Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                DeviceLogSW.WriteLine(Command + ",'" + Hex(regAddr) + ",Write,'" + Hex(regValue) + "," + dateNow.ToString)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the field's bits masked but not shifted down, or -1 when the read returns a byte
    ''' count other than readLen. Only the first two bytes are decoded, whatever readLen is.
    ''' </summary>
    Public Function ReadCmd(ByVal Command As String, Optional readLen As Integer = 2) As Integer
        Dim lRegValue As UInt16

        Dim dataExist As UInt16 = 0
        Dim readStart As Integer = 0
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr As Byte

        regAddr = regInfo.regInfoExtValues(Command).RegisterAddress
        frstBit = regInfo.regInfoExtValues(Command).AssignBit.bitFirst
        lstBit = regInfo.regInfoExtValues(Command).AssignBit.bitLast

        dataExist = usbMod.ReadI2C(slaveAddr, regAddr, DataRead, readLen)
        ' Bytes 0x34 then 0x12 give the word 0x1234.
        lRegValue = JoinByte(DataRead(readStart + 1), DataRead(readStart))
        ' A short read leaves DataRead holding an earlier reply, so the cache keeps its value.
        If dataExist = readLen Then
            registerValues(regAddr).RegValue = lRegValue
        End If
        ' For a field at bits 4 to 7 and the word 0x1234 this gives 0x30, not 3.
        Dim ActValue As UShort = setRegBitValues(lRegValue, frstBit, lstBit)

        If dataExist <> readLen Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        Else
            Try
                DeviceLogSW.WriteLine(Command + ",'" + Hex(regAddr) + ",Read,'" + Hex(ActValue) + "," + dateNow.ToString)
            Catch ex As Exception

            End Try
            Return ActValue
        End If
    End Function

    ''' <summary>
    ''' Debug-table twin of ReadCmd; on a full read the cache it updates is debugregValues.
    ''' </summary>
    Public Function ReadDebugCmd(ByVal Command As String, Optional readLen As Integer = 2) As Integer
        Dim lRegValue As UInt16

        Dim dataExist As UInt16 = 0
        Dim readStart As Integer = 0
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr As Byte

        regAddr = regInfo.regInfoDebugVal(Command).RegisterAddress
        frstBit = regInfo.regInfoDebugVal(Command).AssignBit.bitFirst
        lstBit = regInfo.regInfoDebugVal(Command).AssignBit.bitLast

        dataExist = usbMod.ReadI2C(slaveAddr, regAddr, DataRead, readLen)
        lRegValue = JoinByte(DataRead(readStart + 1), DataRead(readStart))
        ' A short read leaves DataRead holding an earlier reply, so the cache keeps its value.
        If dataExist = readLen Then
            debugregValues(regAddr).RegValue = lRegValue
        End If
        Dim ActValue As UShort = setRegBitValues(lRegValue, frstBit, lstBit)

        If dataExist <> readLen Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        Else
            Try
                DeviceLogSW.WriteLine(Command + ",'" + Hex(regAddr) + ",Read,'" + Hex(ActValue) + "," + dateNow.ToString)
            Catch ex As Exception

            End Try
            Return ActValue
        End If
    End Function

    ''' <summary>
    ''' Merges each command's value into its cached register and sends all of them in one batch
    ''' transfer. data(j) belongs to Command(j), so data needs at least as many entries as Command.
    ''' Each register takes two bytes from dataStart, so three commands fill indices 6 to 11 of a
    ''' 12-byte buffer.
    ''' </summary>
    Public Sub WriteBatch(ByVal Command() As String, ByVal data() As Integer, Optional ByVal CheckExistVal As Boolean = True, Optional ByVal isActualVal As Boolean = False)
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr() As Byte = New Byte(Command.Count - 1) {}
        Dim regVal() As Integer = New Integer(Command.Count - 1) {}
        Dim i2cTempdata() As Byte = New Byte(((data.Count * 2) + dataStart) - 1) {}
        Dim j As Integer = 0
        Dim dataExist As Integer = 0

        ' The slave address travels inside the buffer because WriteBatchI2C is given no separate
        ' address.
        i2cTempdata(4) = slaveAddr

        For Each cmd As String In Command
            regAddr(j) = regInfo.regInfoExtValues(cmd).RegisterAddress
            frstBit = regInfo.regInfoExtValues(cmd).AssignBit.bitFirst
            lstBit = regInfo.regInfoExtValues(cmd).AssignBit.bitLast

            regVal(j) = registerValues(regAddr(j)).SetVal(data(j), frstBit, lstBit, CheckExistVal, isActualVal)

            i2cTempdata(dataStart + (j * 2)) = regVal(j) And &HFF 'LSB
            i2cTempdata(dataStart + (j * 2) + 1) = regVal(j) >> 8 And &HFF 'MSB
            j = j + 1
        Next
        ' On a zero return nothing is logged, although SetVal has already changed every touched
        ' cache entry.
        dataExist = usbMod.WriteBatchI2C(regAddr, i2cTempdata)
        If dataExist = 0 Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For i As Integer = 0 To regAddr.Count - 1
                Try
                    DeviceLogSW.WriteLine(Command(i) + ",'" + Hex(regAddr(i)) + ",Write,'" + Hex(regVal(i)) + "," + dateNow.ToString)
                Catch ex As Exception

                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' Works like WriteBatch over the debug table, but with a fixed 513-byte buffer. The high byte
    ''' of command j sits at 7 + 2j, which must stay within index 512, so at most 253 commands fit.
    ''' </summary>
    Public Sub WriteBatchDebug(ByVal Command() As String, ByVal data() As Integer, Optional ByVal CheckExistVal As Boolean = True, Optional ByVal isActualVal As Boolean = False)
        Dim lstBit As Byte
        Dim frstBit As Byte
        Dim regAddr() As Byte = New Byte(Command.Count - 1) {}
        Dim regVal() As Integer = New Integer(Command.Count - 1) {}
        Dim i2cTempdata() As Byte = New Byte(512) {}
        Dim j As Integer = 0
        Dim dataExist As Integer = 0

        i2cTempdata(4) = slaveAddr

        For Each cmd As String In Command
            regAddr(j) = regInfo.regInfoDebugVal(cmd).RegisterAddress
            frstBit = regInfo.regInfoDebugVal(cmd).AssignBit.bitFirst
            lstBit = regInfo.regInfoDebugVal(cmd).AssignBit.bitLast

            regVal(j) = debugregValues(regAddr(j)).SetVal(data(j), frstBit, lstBit, CheckExistVal, isActualVal)

            i2cTempdata(dataStart + (j * 2)) = regVal(j) And &HFF 'LSB
            i2cTempdata(dataStart + (j * 2) + 1) = regVal(j) >> 8 And &HFF 'MSB
            j = j + 1
        Next
        dataExist = usbMod.WriteBatchI2C(regAddr, i2cTempdata)
        If dataExist = 0 Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            For i As Integer = 0 To regAddr.Count - 1
                Try
                    DeviceLogSW.WriteLine(Command(i) + ",'" + Hex(regAddr(i)) + ",Write,'" + Hex(regVal(i)) + "," + dateNow.ToString)
                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads all listed registers in one transfer, refreshes their cache entries, then updates and
    ''' logs every UserInfoValues entry whose register was in the list. Success requires exactly
    ''' RegAddrList.Count * readLen bytes; on any other count nothing is cached or updated.
    ''' </summary>
    Public Sub ReadBatch(ByVal RegAddrList() As Byte, Optional ByVal readLen As Integer = 2)
        Dim dataExist As UInt16 = 0
        Dim i As Integer = 0
        Dim i2cTempdata() As Byte = New Byte(512) {}
        Dim settempVal As UInt16
        Dim tempVal() As UInt16 = New UInt16(256) {}

        dataExist = usbMod.ReadBatchI2C(slaveAddr, RegAddrList, i2cTempdata, readLen)

        If dataExist <> RegAddrList.Count * readLen Then
            ' Only the first failure in a row shows the box; readFailed stays 1 until a batch read
            ' succeeds and resets it.
            If readFailed = 0 Then
                readFailed = 1
                MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            ' Decoding assumes two bytes per register, so the pairs line up with RegAddrList only
            ' when readLen is 2. For example, three registers give 6 bytes and loop indices 0 to
            ' 2.
            Dim tempcal As Double = (dataExist / 2) - 1

            For i = 0 To tempcal
                'this loop is done to get the individual 16 bit values read from the registers
                tempVal(i) = JoinByte(i2cTempdata((i * 2) + 1), i2cTempdata(i * 2))
                registerValues(RegAddrList(i)).RegValue = tempVal(i)
            Next

            For Each keyitm In userinfo.UserInfoValues
                If RegAddrList.Contains(keyitm.Value.RegisterAddress) Then
                    ' IndexOf returns the first match, so a repeated address reuses the first
                    ' value read for it.
                    i = Array.IndexOf(RegAddrList, keyitm.Value.RegisterAddress)
                    ' The same key must exist in regInfoExtValues to supply the bit range, and the
                    ' stored value keeps its bits in place, as in ReadCmd.
                    settempVal = setRegBitValues(tempVal(i), regInfo.regInfoExtValues(keyitm.Key).AssignBit.bitFirst, regInfo.regInfoExtValues(keyitm.Key).AssignBit.bitLast)
                    userinfo.UserInfoValues(keyitm.Key).Value = settempVal

                    Try
                        DeviceLogSW.WriteLine(keyitm.Key + ",'" + Hex(keyitm.Value.RegisterAddress) + ",Read,'" + Hex(settempVal) + "," + dateNow.ToString)
                    Catch ex As Exception

                    End Try
                End If
            Next
            readFailed = 0
        End If
    End Sub

    ''' <summary>
    ''' Debug-table twin of ReadBatch, updating debugregValues and DebugUIInfoValues. It shares
    ''' readFailed with ReadBatch, so a failure in one suppresses the error box for the other until
    ''' either succeeds.
    ''' </summary>
    Public Sub ReadBatchDebug(ByVal RegAddrList() As Byte, Optional ByVal readLen As Integer = 2)
        Dim dataExist As UInt16 = 0
        Dim i As Integer = 0
        Dim i2cTempdata() As Byte = New Byte(512) {}
        Dim settempVal As UInt16
        Dim tempVal() As UInt16 = New UInt16(256) {}

        dataExist = usbMod.ReadBatchI2C(slaveAddr, RegAddrList, i2cTempdata, readLen)

        If dataExist <> RegAddrList.Count * readLen Then
            If readFailed = 0 Then
                readFailed = 1
                MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Else
            Dim tempcal As Double = (dataExist / 2) - 1

            For i = 0 To tempcal
                'this loop is done to get the individual 16 bit values read from the registers
                tempVal(i) = JoinByte(i2cTempdata((i * 2) + 1), i2cTempdata(i * 2))
                debugregValues(RegAddrList(i)).RegValue = tempVal(i)
            Next

            For Each keyitm In userinfo.DebugUIInfoValues
                If RegAddrList.Contains(keyitm.Value.RegisterAddress) Then
                    i = Array.IndexOf(RegAddrList, keyitm.Value.RegisterAddress)
                    settempVal = setRegBitValues(tempVal(i), regInfo.regInfoDebugVal(keyitm.Key).AssignBit.bitFirst, regInfo.regInfoDebugVal(keyitm.Key).AssignBit.bitLast)
                    userinfo.DebugUIInfoValues(keyitm.Key).Value = settempVal

                    Try
                        DeviceLogSW.WriteLine(keyitm.Key + ",'" + Hex(keyitm.Value.RegisterAddress) + ",Read,'" + Hex(settempVal) + "," + dateNow.ToString)
                    Catch ex As Exception

                    End Try
                End If
            Next
            readFailed = 0
        End If
    End Sub


    ''' <summary>
    ''' Declared without a return type, so it returns Object, which callers convert to UShort. It
    ''' expects lstBit at or above strtBit.
    ''' </summary>
    Private Function setRegBitValues(ByVal regVal As UInt16, ByVal strtBit As Byte, ByVal lstBit As Byte)
        Dim masknum As UInt16
        Dim difbit As UInt16 = (lstBit - strtBit) + CByte(1)
        ' A 4-bit field gives 2^4 - 1 = 15, and a full 16-bit field gives 65535, the largest value
        ' CUShort accepts.
        masknum = CUShort((2 ^ difbit) - 1)
        ' Shifting by strtBit places the mask over the field: a start bit of 4 turns 15 into 0xF0.
        masknum = masknum << (strtBit And &HF)
        regVal = regVal And masknum
        Return (regVal)
    End Function

#End Region

#Region "Util Methods"

    ''' <summary>
    ''' HiByte 0x12 and LoByte 0x34 give 0x1234; both are UInt16, so the shift keeps the high byte.
    ''' </summary>
    Private Function JoinByte(ByVal HiByte As UInt16, ByVal LoByte As UInt16) As UInt16
        Dim retVal As UInt16
        retVal = (HiByte << 8) Or LoByte

        Return retVal
    End Function

    ''' <summary>
    ''' Writes ProtectSet to register 0x3E and then MapSet to 0x3F, logging each only when its
    ''' transfer returns nonzero; neither cache is touched. An exception at any step, logging
    ''' included, ends the method and skips the remaining steps.
    ''' </summary>
    Public Sub SetMapSel(ByVal ProtectSet As Integer, ByVal MapSet As Integer)
        Try
            i2cData(dataStart) = ProtectSet And &HFF
            i2cData(dataStart + 1) = ProtectSet >> 8 And &HFF
            If usbMod.WriteI2C(slaveAddr, &H3E, i2cData, 2) <> 0 Then
                DeviceLogSW.WriteLine("PROTECT_SET,'3E,Write,'" + Hex(ProtectSet) + "," + dateNow.ToString)
            End If

            'this function write two bytes even though the data is byte only

            i2cData(dataStart) = MapSet And &HFF
            i2cData(dataStart + 1) = MapSet >> 8 And &HFF
            If usbMod.WriteI2C(slaveAddr, &H3F, i2cData, 2) <> 0 Then
                DeviceLogSW.WriteLine("MAP_SET,'3F,Write,'" + Hex(MapSet) + "," + dateNow.ToString)
            End If
            'this function write two bytes even though the data is byte only
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After closing, every later log write throws inside its Try and is dropped, so this call
    ''' belongs at the end of the Device's use.
    ''' </summary>
    Public Sub CloseLog()
        Try
            DeviceLogSW.Close()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Property Methods"

    ''' <summary>
    ''' Changing this redirects every later transfer, including the address the batch writers copy
    ''' into their buffers.
    ''' </summary>
    Public Property SlaveAddress() As Byte
        Get
            Return slaveAddr
        End Get

        Set(ByVal value As Byte)
            slaveAddr = value
        End Set
    End Property

    ''' <summary>
    ''' A value of 1 matches ReadCtrl.VIO.
    ''' </summary>
    Public ReadOnly Property readStatus() As Integer
        Get
            Return readFailed
        End Get
    End Property

#End Region

End Class
