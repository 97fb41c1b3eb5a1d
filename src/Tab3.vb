' Shows a device's registers as rows of named bits, eleven rows at a time, and moves their values
' between the screen, the device and files. At construction two CSV files are parsed into
' dictionaries of bit names and bit descriptions keyed by register name. The layout and a fixed
' set of row controls are then built, and the rows are filled starting from the first register.
' Per-register values live in UIFactory's UserInfoValues, which row callbacks, batch read and
' write, CSV dump and load, and macro steps all read or update. A macro is parsed from a .mcr file
' into cmdList, and EXECUTE is enabled only after every row of the file has been accepted.
Option Explicit On
Imports System.IO

Public Class Tab3
#Region " Enumerators "
    ''' <summary>
    ''' The values match the field positions btnLoadMacro reads: command at 0, register name at 1,
    ''' value at 2. A WAIT line is split on spaces and carries its delay at 1, so waitTime shares 1
    ''' with regName.
    ''' </summary>
    Public Enum Macro As Integer
        command = 0
        regName = 1
        regValue = 2
        waitTime = 1
    End Enum

    ''' <summary>
    ''' Column positions in a bit-name or bit-description CSV row: the register name at 0, then D15
    ''' at 1 down to D0 at 16. That makes 17 columns, which is TOTAL_ELEMENTS.
    ''' </summary>
    Public Enum FileRead As Integer
        REGNAME = 0
        REGBIT15 = 1
        REGBIT14 = 2
        REGBIT13 = 3
        REGBIT12 = 4
        REGBIT11 = 5
        REGBIT10 = 6
        REGBIT9 = 7
        REGBIT8 = 8
        REGBIT7 = 9
        REGBIT6 = 10
        REGBIT5 = 11
        REGBIT4 = 12
        REGBIT3 = 13
        REGBIT2 = 14
        REGBIT1 = 15
        REGBIT0 = 16
    End Enum

    ''' <summary>
    ''' Device.readStatus as seen from this tab: 1 after a failed batch read.
    ''' </summary>
    Public Enum ReadError As Integer
        DeviceDisconnected = 1
    End Enum
#End Region

#Region " Constants "
    ''' <summary>
    ''' 17 CSV fields per valid row, 16 bit names per register, and 11 register rows visible at
    ''' once.
    ''' </summary>
    Const TOTAL_ELEMENTS As Integer = 17
    Const NUM_BITS As Integer = 16
    Const ROW_COUNT As Integer = 11
#End Region

#Region " Class Variables "
    Private DevClass As Device
    ''' <summary>
    ''' Built from the working directory at the moment the tab is created, not from the executable's
    ''' folder. If either file is missing, the StreamReader in the parser throws out of the
    ''' constructor.
    ''' </summary>
    Private bitInfoFilePath As String = Directory.GetCurrentDirectory() & "\bitRowInfo.csv"
    Private bitDescFilePath As String = Directory.GetCurrentDirectory() & "\bitDesc.csv"
    Private userInfo As UIFactory = UIFactory.Instance
    Private regInfo As RegisterInfoFactory = RegisterInfoFactory.Instance
    ''' <summary>
    ''' Filled by btnLoadMacro_Click and run in order by ExecuteMacro.
    ''' </summary>
    Private cmdList As New List(Of MacroValues)
    ''' <summary>
    ''' Keys "reg0" to "reg10" are display slots, not registers; scrolling changes what each slot
    ''' shows.
    ''' </summary>
    Private regBitRow As New Dictionary(Of String, RegisterBitRow)
    ''' <summary>
    ''' Register name to its 16 bit names, D15 first. Its keys decide which registers BatchWrite,
    ''' btnDump and btnLoad cover.
    ''' </summary>
    Private bitName As New Dictionary(Of String, String())
    Private bitDesc As New Dictionary(Of String, String())
    ''' <summary>
    ''' Register names in bit-name file order, with index = data row minus 1. There are 257 slots (0
    ''' to 256). SetBitInfo reads it by scroll position, and unused slots hold Nothing.
    ''' </summary>
    Private regbitName(256) As String

    Private lblSlaveAddr As New Label
    Private lblHexUnit As New Label
    Private lblRegName As New Label
    Private lblRegAddr As New Label
    Private lblRegBits As New Label
    Private lblWrite As New Label
    Private lblRead As New Label
    Private lblDecimalW As New Label
    Private lblHexW As New Label
    Private lblDecimalR As New Label
    Private lblHexR As New Label
    Private WithEvents panelRegCtrl As New Panel
    Private WithEvents vsScroll As New VScrollBar
    Private WithEvents txtboxSlaveAddr As New TextBox
    Private WithEvents btnReadAll As New Button
    Private WithEvents btnDump As New Button
    Private WithEvents btnLoad As New Button
    Private WithEvents btnWriteAll As New Button
    Private WithEvents btnExecute As New Button
    Private WithEvents btnLoadMacro As New Button
#End Region

#Region " Structures "
    ''' <summary>
    ''' One macro step. macroCmd is "W", "R" or "WAIT". Value holds the hex-parsed write value for
    ''' W, 0 for R, and the delay in milliseconds for WAIT.
    ''' </summary>
    Public Structure MacroValues
        Dim macroCmd As String
        Dim regName As String
        Dim Value As Integer
    End Structure

#End Region

#Region " Class Constructor "
    ''' <summary>
    ''' Both files are parsed before AddControls, because the scroll bar's Maximum is computed from
    ''' bitName.Count. AddRegister must create the row controls before SetBitInfo fills them.
    ''' </summary>
    Sub New(ByVal cDevice As Device)

        Dim start As Integer
        start = 0
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ParseBitName()
        ParseBitDesc()
        AddControls()
        AddRegister()
        SetBitInfo(start)
        DevClass = cDevice
        ' Processes pending window messages before the constructor returns.
        Application.DoEvents()
    End Sub
#End Region

#Region " Class Functions "

#Region " Parsing Functions"
    ''' <summary>
    ''' Skips the header line, then splits each data line on commas. A line with exactly 17 fields
    ''' maps its first field to the next 16. Any other line is reported by its file line number,
    ''' which is rowCount + 1 to count the header: the third data line is reported as row 4. All bad
    ''' rows are collected and shown in one message.
    ''' </summary>
    Private Sub ParseBitName()

        Dim stringStream As New System.IO.StreamReader(bitInfoFilePath)
        Dim fileLine As String
        Dim errorRows As String
        Dim parsedString() As String
        Dim strName(NUM_BITS - 1) As String
        Dim rowCount As Integer
        Dim bitCount As Integer
        Dim errorMsg As String

        errorRows = ""
        parsedString = Nothing
        rowCount = 1
        bitCount = 0

        Try
            stringStream.ReadLine()

            While Not stringStream.EndOfStream

                fileLine = stringStream.ReadLine()
                parsedString = fileLine.Split(",")


                If parsedString.Count = TOTAL_ELEMENTS Then
                    For bitCount = 0 To NUM_BITS - 1
                        ' ReDim Preserve always allocates a new array and copies into it. At
                        ' bitCount 0 each row therefore starts a fresh array that grows to 16
                        ' elements, and the array already stored under the previous register is
                        ' left alone. Without this line every key would share one array holding
                        ' the last row's names.
                        ReDim Preserve strName(bitCount)
                        strName(bitCount) = parsedString(bitCount + 1)
                    Next
                    bitName.Add(parsedString(0), strName)
                Else
                    errorRows = errorRows & (rowCount + 1).ToString + ","
                End If
                ' The first field is recorded even for a rejected row, so that row still takes a
                ' display slot. SetBitInfo then fails the dictionary lookup for it and shows "-".
                regbitName(rowCount - 1) = parsedString(0)
                rowCount += 1
            End While
        Finally
            ' A repeated register name or more than 257 data rows throws above; the file is closed
            ' all the same.
            stringStream.Close()
        End Try
        ' Drops the trailing separator: "4,7," becomes "4,7".
        errorRows = errorRows.Trim(",")

        If errorRows <> "" Then
            errorMsg = String.Format("Row/s {0} of BitNames is/are invalid, please check the values", errorRows)
            MessageBox.Show(errorMsg, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Parses the description file with the same 17-field rule and row numbering as ParseBitName.
    ''' It fills only bitDesc, because row order comes from the bit-name file. A register with names
    ''' but no descriptions shows as "-" in SetBitInfo.
    ''' </summary>
    Private Sub ParseBitDesc()


        Dim stringStream As New System.IO.StreamReader(bitDescFilePath)
        Dim fileLine As String
        Dim errorRows As String
        Dim parsedString() As String
        Dim strDesc(NUM_BITS - 1) As String
        Dim rowCount As Integer
        Dim bitCount As Integer
        Dim errorMsg As String

        errorRows = ""
        parsedString = Nothing
        rowCount = 1

        stringStream.ReadLine()

        While Not stringStream.EndOfStream

            fileLine = stringStream.ReadLine()
            parsedString = fileLine.Split(",")
            If parsedString.Count = TOTAL_ELEMENTS Then
                For bitCount = 0 To NUM_BITS - 1
                    ' As in ParseBitName, the reallocation gives each register its own description
                    ' array.
                    ReDim Preserve strDesc(bitCount)
                    strDesc(bitCount) = parsedString(bitCount + 1)
                Next
                bitDesc.Add(parsedString(0), strDesc)
            Else
                errorRows = errorRows & (rowCount + 1).ToString + ","
            End If
            rowCount += 1
        End While
        errorRows = errorRows.Trim(",")

        If errorRows <> "" Then
            errorMsg = String.Format("Row/s {0} of BitDesc is/are invalid, please check the values", errorRows)
            MessageBox.Show(errorMsg, "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        stringStream.Close()

    End Sub
#End Region

#Region " Class Panel Functions "

    ''' <summary>
    ''' Lays out the header labels, the row panel, the scroll bar and the bottom controls, each
    ''' placed from the previous control's position and size. Headers placed side by side overlap by
    ''' one pixel so their borders merge. The anchors keep the Write/Read columns and the EXECUTE
    ''' and LOAD MACRO buttons on the right edge when the tab is resized.
    ''' </summary>
    Private Sub AddControls()

        Me.BackColor = Color.LightSlateGray
        Me.Size = New Size(1540, 800)

        With lblRegName
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Register Name"
            .TextAlign = ContentAlignment.MiddleCenter
            .SetBounds(11, 9, 123, 55)
        End With
        Me.Controls.Add(lblRegName)
        With lblRegAddr
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Addr"
            .TextAlign = ContentAlignment.MiddleCenter
            ' X is the previous label's X plus its width minus 1: 11 + 123 - 1 gives 133.
            .SetBounds(lblRegName.Location.X + lblRegName.Width - 1, lblRegName.Location.Y, 40, 55)
        End With
        Me.Controls.Add(lblRegAddr)
        With lblRegBits
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Register Bits"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            .SetBounds(lblRegAddr.Location.X + lblRegAddr.Width - 1, lblRegAddr.Location.Y, 1135, 55)
        End With
        Me.Controls.Add(lblRegBits)
        With lblWrite
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Write"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            .SetBounds(lblRegBits.Location.X + lblRegBits.Width - 1, lblRegBits.Location.Y, 106, 28)
        End With
        Me.Controls.Add(lblWrite)
        With lblRead
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Read"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            .SetBounds(lblWrite.Location.X + lblWrite.Width - 1, lblWrite.Location.Y, 106, 28)
        End With
        Me.Controls.Add(lblRead)
        With lblDecimalW
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Decimal"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            ' Sits under the Write header: Y is 9 + 28 - 1 = 36.
            .SetBounds(lblRegBits.Location.X + lblRegBits.Width - 1, lblWrite.Location.Y + lblWrite.Height - 1, 60, 28)
        End With
        Me.Controls.Add(lblDecimalW)
        With lblHexW
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Hex"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            .SetBounds(lblDecimalW.Location.X + lblDecimalW.Width - 1, lblWrite.Location.Y + lblWrite.Height - 1, 47, 28)
        End With
        Me.Controls.Add(lblHexW)
        With lblDecimalR
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Decimal"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            .SetBounds(lblHexW.Location.X + lblHexW.Width - 1, lblRead.Location.Y + lblRead.Height - 1, 60, 28)
        End With
        Me.Controls.Add(lblDecimalR)
        With lblHexR
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .BorderStyle = BorderStyle.FixedSingle
            .Text = "Hex"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Right Or AnchorStyles.Top
            .SetBounds(lblDecimalR.Location.X + lblDecimalR.Width - 1, lblRead.Location.Y + lblRead.Height - 1, 47, 28)
        End With
        Me.Controls.Add(lblHexR)

        With panelRegCtrl
            .BackColor = Color.LightSlateGray
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            ' Starts just under the 55-pixel headers, at Y = 9 + 55 - 1 = 63.
            .SetBounds(lblRegName.Location.X, lblRegName.Location.Y + lblRegName.Height - 1, 1507, 632)
        End With
        Me.Controls.Add(panelRegCtrl)

        With vsScroll
            .Size = New Size(20, panelRegCtrl.Height)
        End With
        vsScroll.Value = 0
        ' Rounds bitName.Count down to a multiple of 7 and adds 7. With 20 registers that is 20 -
        ' 6 + 7 = 21; with 14 it is 14 - 0 + 7 = 21. Top positions past the last register show "-"
        ' rows.
        vsScroll.Maximum = bitName.Count - (bitName.Count Mod 7) + 7
        vsScroll.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        vsScroll.SetBounds(panelRegCtrl.Location.X + panelRegCtrl.Width, panelRegCtrl.Location.Y - 10, vsScroll.Width, vsScroll.Height)
        Me.Controls.Add(vsScroll)

        With lblSlaveAddr
            .BackColor = Color.FromKnownColor(KnownColor.ActiveCaption)
            .BorderStyle = BorderStyle.FixedSingle
            .Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
            .Text = "Slave Address"
            .AutoSize = True
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .SetBounds(panelRegCtrl.Location.X, panelRegCtrl.Location.Y + panelRegCtrl.Height + 80, 118, 20)
        End With
        Me.Controls.Add(lblSlaveAddr)

        With txtboxSlaveAddr
            .BackColor = Color.FromKnownColor(KnownColor.Window)
            ' Read as hex. The text reaches DevClass only when the box loses focus.
            .Text = "09"
            .TextAlign = HorizontalAlignment.Center
            .MaxLength = 2
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .SetBounds(lblSlaveAddr.Location.X + lblSlaveAddr.Width, lblSlaveAddr.Location.Y, 40, 20)
        End With
        Me.Controls.Add(txtboxSlaveAddr)

        With lblHexUnit
            .BackColor = Color.LightSlateGray
            .BorderStyle = BorderStyle.FixedSingle
            .Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Bold)
            .Text = "h"
            .TextAlign = ContentAlignment.MiddleCenter
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .SetBounds(txtboxSlaveAddr.Location.X + txtboxSlaveAddr.Width, txtboxSlaveAddr.Location.Y, 17, 20)
        End With
        Me.Controls.Add(lblHexUnit)

        With btnReadAll
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "READ ALL"
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .SetBounds(lblHexUnit.Location.X + lblHexUnit.Width + 15, lblHexUnit.Location.Y - 2, 199, 26)
        End With
        Me.Controls.Add(btnReadAll)

        With btnDump
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "DUMP"
            .Anchor = AnchorStyles.Bottom
            .SetBounds(btnReadAll.Location.X + btnReadAll.Width + 90, btnReadAll.Location.Y, 75, 26)
        End With
        Me.Controls.Add(btnDump)

        With btnLoad
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "LOAD"
            .Anchor = AnchorStyles.Bottom
            .SetBounds(btnDump.Location.X + btnDump.Width + 30, btnDump.Location.Y, 75, 26)
        End With
        Me.Controls.Add(btnLoad)

        With btnWriteAll
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "WRITE ALL"
            .Anchor = AnchorStyles.Bottom
            .SetBounds(btnLoad.Location.X + btnLoad.Width + 30, btnLoad.Location.Y, 199, 26)
        End With
        Me.Controls.Add(btnWriteAll)

        With btnExecute
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "EXECUTE"
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Enabled = False
            ' btnExecute.Width is read before SetBounds gives it 90, so X is computed from the
            ' button's earlier width. The button stays disabled until a macro file parses
            ' completely.
            .SetBounds(panelRegCtrl.Location.X + panelRegCtrl.Width - btnExecute.Width, btnWriteAll.Location.Y, 90, 26)
        End With
        Me.Controls.Add(btnExecute)

        With btnLoadMacro
            .BackColor = Color.FromKnownColor(KnownColor.Control)
            .Text = "LOAD MACRO"
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .SetBounds(btnExecute.Location.X - btnLoadMacro.Width - 20, btnExecute.Location.Y, 93, 26)
        End With
        Me.Controls.Add(btnLoadMacro)
    End Sub
#End Region

#Region " Register Function "
    ''' <summary>
    ''' Creates the eleven row controls once and stacks them, with Y growing by each row's height.
    ''' Every row receives WriteCommand and ReadCommand as its write and read callbacks. Scrolling
    ''' later refills these same rows instead of moving or recreating them.
    ''' </summary>
    Private Sub AddRegister()

        Dim regCount As Integer = 0
        Dim reg As Point

        reg.X = 0
        reg.Y = 0


        For regCount = 0 To ROW_COUNT - 1
            regBitRow.Add("reg" + regCount.ToString, New RegisterBitRow(AddressOf WriteCommand, AddressOf ReadCommand))
            regBitRow("reg" + regCount.ToString).SetBounds(reg.X, reg.Y, regBitRow("reg" + regCount.ToString).Width, regBitRow("reg" + regCount.ToString).Height)
            regBitRow("reg" + regCount.ToString).Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            panelRegCtrl.Controls.Add(regBitRow("reg" + regCount.ToString))
            reg.Y = reg.Y + regBitRow("reg" + regCount.ToString).Height
        Next
    End Sub

    ''' <summary>
    ''' Fills slot i with the register at regbitName(start + i). With start 3, reg0 shows index 3
    ''' and reg10 shows index 13. A Nothing name, a name missing from either dictionary, or an index
    ''' past 256 throws. The catch then shows "-" with D15 to D0 as both names and descriptions.
    ''' </summary>
    Private Sub SetBitInfo(ByVal start As Integer)
        Dim regCount As Integer = start
        Dim len As Integer
        Dim regCounter As Integer = 0
        Dim regBit() As String

        regBit = New String() {"D15", "D14", "D13", "D12", "D11", "D10", "D9", "D8", "D7", "D6", "D5", "D4", "D3", "D2", "D1", "D0"}

        len = start + ROW_COUNT

        For regCount = start To len - 1
            Try
                regBitRow("reg" + regCounter.ToString).ChangeRegRow(regbitName(regCount), bitName(regbitName(regCount)), bitDesc(regbitName(regCount)))
            Catch ex As Exception
                regBitRow("reg" + regCounter.ToString).ChangeRegRow("-", regBit, regBit)
            End Try
            regCounter += 1
        Next

    End Sub

#End Region

#Region " Read/Write Functions "
    ''' <summary>
    ''' Row write callback; it uses the same WriteCmd flags as macro W steps.
    ''' </summary>
    Private Sub WriteCommand(ByVal command As String, ByVal value As UInt16)
        DevClass.WriteCmd(command, value, False, True)
    End Sub

    ''' <summary>
    ''' Row read callback. ReadCmd returns -1 on failure, and then the stored value is left
    ''' unchanged. val is not used.
    ''' </summary>
    Private Sub ReadCommand(ByVal command As String, Optional ByVal val As UInt16 = 0)
        Dim readval As Integer
        readval = DevClass.ReadCmd(command, 2)
        If readval = -1 Then
            Exit Sub
        Else
            userInfo.UserInfoValues(command).Value = readval
        End If
    End Sub

    ''' <summary>
    ''' Gathers, in bitName order, every register whose ReadWriteProp is False, together with its
    ''' WriteValue, and sends them in one WriteBatch. If no register qualifies, both arrays stay
    ''' Nothing and are passed as such.
    ''' </summary>
    Private Sub BatchWrite()
        Dim command() As String = Nothing
        Dim value() As Integer = Nothing
        ' Declared Object, so Command, WriteValue and ReadWriteProp are resolved late, at run
        ' time.
        Dim cmdValues As Object = Nothing
        Dim arraylen As Integer = 0
        For Each kvp As KeyValuePair(Of String, String()) In bitName
            cmdValues = userInfo.UserInfoValues(kvp.Key)
            If cmdValues.ReadWriteProp = False Then
                ReDim Preserve command(arraylen)
                ReDim Preserve value(arraylen)
                command(arraylen) = cmdValues.Command
                value(arraylen) = cmdValues.WriteValue
                arraylen = arraylen + 1
            End If
        Next
        DevClass.WriteBatch(command, value, False, True)

    End Sub

    ''' <summary>
    ''' Collects each distinct RegisterAddress from all UserInfoValues entries, not only those in
    ''' bitName, and reads them in one ReadBatch. The first entry is added while devAddr is still
    ''' Nothing, and the Contains check then skips it. Addresses 3, 3, 5 become {3, 5}.
    ''' </summary>
    Public Sub BatchRead()
        Dim devAddr() As Byte = Nothing
        Dim cnt As Integer = 0

        Application.DoEvents()
        For Each kvp As KeyValuePair(Of String, UIInfo) In userInfo.UserInfoValues
            If IsNothing(devAddr) = True Then
                ReDim Preserve devAddr(cnt)
                devAddr(cnt) = kvp.Value.RegisterAddress
                cnt += 1
            End If
            If devAddr.Contains(kvp.Value.RegisterAddress) = False Then
                ReDim Preserve devAddr(cnt)
                devAddr(cnt) = kvp.Value.RegisterAddress
                cnt += 1
            End If
        Next
        DevClass.ReadBatch(devAddr, 2)
    End Sub

    ''' <summary>
    ''' Disables every row's read and write buttons, then runs the loaded steps in order on the
    ''' calling thread. W writes the value and records it as WriteValue. R reads, and a failure ends
    ''' the run. WAIT sleeps.
    ''' </summary>
    Private Sub ExecuteMacro()
        Dim command As MacroValues
        Dim readValue As Integer

        For Each kvp As KeyValuePair(Of String, RegisterBitRow) In regBitRow
            kvp.Value.btnWrite.Enabled = False
            kvp.Value.btnRead.Enabled = False
        Next

        For Each command In cmdList
            Select Case command.macroCmd
                Case "W"
                    ' btnLoadMacro rejects values above 65535, so the conversion to UInt16 fits.
                    DevClass.WriteCmd(command.regName, CUShort(command.Value), False, True)
                    userInfo.UserInfoValues(command.regName).WriteValue = command.Value
                Case "R"
                    ' A failed read stops the remaining steps; the rows still get their buttons
                    ' back below.
                    readValue = DevClass.ReadCmd(command.regName, 2)
                    If readValue = -1 Then
                        Exit For
                    End If
                    ' Keeps the read value as the register's read and write value after an R step.
                    userInfo.UserInfoValues(command.regName).Value = readValue
                    userInfo.UserInfoValues(command.regName).WriteValue = readValue
                Case "WAIT"
                    ' Blocks the calling thread for Value milliseconds.
                    System.Threading.Thread.Sleep(command.Value)
            End Select
        Next command

        ' Each row gets back the buttons that ChangeRegRow gives it.
        SetBitInfo(vsScroll.Value)
    End Sub

    ''' <summary>
    ''' Copies each register's last read value into its write value, so a following WRITE ALL sends
    ''' back what was read.
    ''' </summary>
    Public Sub UpdateWrite()

        For Each kvp As KeyValuePair(Of String, UIInfo) In userInfo.UserInfoValues
            kvp.Value.WriteValue = kvp.Value.Value
        Next
    End Sub
#End Region

#Region " Panel Control Events"
    Private Sub textBoxSlaveAddr_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtboxSlaveAddr.LostFocus
        ' Text is read as hex. MaxLength 2 keeps it within 00 to FF, so it fits a Byte; empty or
        ' non-hex text keeps the current address and shows it again.
        Try
            DevClass.SlaveAddress = CByte("&H" + txtboxSlaveAddr.Text)
        Catch ex As InvalidCastException
            txtboxSlaveAddr.Text = DevClass.SlaveAddress.ToString("X2")
        End Try
        ' Called on every focus loss, even when the text was rejected and the old address
        ' restored.
        DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
    End Sub
    ''' <summary>
    ''' Reads all registers first, even if the dialog is then cancelled. It writes one line per
    ''' register in bitName: the address and value in hex, each prefixed with an apostrophe. Address
    ''' 0x3A with value 0x1F becomes "'3A,'1F". btnLoad trims the apostrophes, so a dump loads back.
    ''' </summary>
    Private Sub btnDump_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDump.Click
        Dim filestream As System.IO.StreamWriter
        Dim tmpString As String
        Dim result As DialogResult
        Dim saveFileloc As New SaveFileDialog()

        BatchRead()
        saveFileloc.Filter = "csv files (*.csv)|*.csv"
        saveFileloc.FilterIndex = 1
        saveFileloc.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        result = saveFileloc.ShowDialog()

        If result = DialogResult.OK Then
            filestream = New System.IO.StreamWriter(saveFileloc.FileName)
            filestream.WriteLine("REG_ADDR,REG_VALUE")
            For Each kvp As KeyValuePair(Of String, String()) In bitName
                tmpString = "'" + Hex(userInfo.UserInfoValues(kvp.Key).RegisterAddress) + ",'" + Hex(userInfo.UserInfoValues(kvp.Key).Value)
                filestream.WriteLine(tmpString)
            Next
            filestream.Close()
        End If
    End Sub
    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoad.Click
        Dim filestream As System.IO.StreamReader
        Dim parsedString() As String
        Dim fileLine As String
        Dim valueCol As Integer
        Dim addrCol As Integer
        Dim result As DialogResult
        Dim openFileloc As New OpenFileDialog()
        Dim tempVar As Integer

        valueCol = 1
        addrCol = 0
        tempVar = 0
        openFileloc.Filter = "csv files (*.csv)|*.csv"
        openFileloc.FilterIndex = 1
        openFileloc.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        result = openFileloc.ShowDialog()

        If result = DialogResult.OK Then
            filestream = New StreamReader(openFileloc.FileName)
            Try
                ' The first line is a header and is discarded.
                fileLine = filestream.ReadLine

                While Not filestream.EndOfStream
                    fileLine = filestream.ReadLine
                    parsedString = fileLine.Split(",")
                    ' Each line is matched by address against every register from the bit-name CSV,
                    ' and every match gets the value. Only WriteValue changes; nothing reaches the
                    ' device until WRITE ALL. A line with fewer than two fields, or with non-hex text,
                    ' stops the load with a message; the lines before it have been taken.
                    For Each kvp As KeyValuePair(Of String, String()) In bitName
                        ' Trimming again on each pass changes nothing after the first, so the
                        ' field stays the same for every register compared.
                        parsedString(addrCol) = parsedString(addrCol).Trim("'")
                        tempVar = userInfo.UserInfoValues(kvp.Key).RegisterAddress
                        ' Int on "&H3A" converts the hex text to 58 for the comparison with the
                        ' stored address.
                        If tempVar = Int("&H" + parsedString(addrCol)) Then
                            parsedString(valueCol) = parsedString(valueCol).Trim("'")
                            userInfo.UserInfoValues(kvp.Key).WriteValue = CInt(Int("&H" + parsedString(valueCol)))
                        End If
                    Next
                End While
            Catch ex As Exception
                MessageBox.Show("The file has an invalid row, please check the values", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                filestream.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Unlike READ ALL, this does not check readStatus before sending.
    ''' </summary>
    Private Sub btnWriteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteAll.Click
        BatchWrite()
    End Sub

    Private Sub btnReadAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadAll.Click
        ' A status of 1 left by an earlier failed batch read blocks this click with a message, and
        ' nothing is read.
        If DevClass.readStatus = ReadError.DeviceDisconnected Then
            Dim errorMsg As String
            errorMsg = "Make sure BD99954 is powered up"
            MessageBox.Show(errorMsg, "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            BatchRead()
            ' Runs after the read so the write columns take the values just read.
            UpdateWrite()
        End If
    End Sub

    ''' <summary>
    ''' The first line is skipped as a header. Each later line must be "W,register,hexvalue",
    ''' "R,register" or "WAIT milliseconds". Every line is upper-cased first, so lower-case commands
    ''' are accepted and register names are looked up in upper case. The first invalid row closes
    ''' the file and stops with a message naming that row.
    ''' </summary>
    Private Sub btnLoadMacro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadMacro.Click
        Dim filestream As StreamReader
        Dim parsedString() As String
        Dim fileLine As String
        Dim errorMsg As String
        Dim result As DialogResult
        Dim openFileloc As New OpenFileDialog
        Dim macroCmd As MacroValues
        Dim i As Integer

        errorMsg = ""
        ' Counts data rows from 1, so the line after the header is reported as Row 1.
        i = 1
        macroCmd = Nothing

        openFileloc.Filter = "macro files (*.mcr)|*.mcr"
        openFileloc.FilterIndex = 1
        openFileloc.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        result = openFileloc.ShowDialog()

        If result = DialogResult.OK Then
            ' Cleared before parsing, and Execute stays off until every row has been taken, so a
            ' rejected row leaves no part of the macro to run.
            cmdList.Clear()
            btnExecute.Enabled = False
            filestream = New StreamReader(openFileloc.FileName)
            fileLine = filestream.ReadLine.ToUpper

            While Not filestream.EndOfStream
                fileLine = filestream.ReadLine.ToUpper
                If fileLine.Contains(",") Then
                    parsedString = fileLine.Split(",")

                    If parsedString.Count <> 3 And parsedString.Count <> 2 Then
                        errorMsg = String.Format("Row {0} has an invalid format", i)
                        MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        filestream.Close()
                        Return
                    End If

                    ' The register check runs before the command letter is checked, so "X,badname"
                    ' is reported as a bad register name.
                    If Not userInfo.UserInfoValues.ContainsKey(parsedString(1)) Then
                        errorMsg = String.Format("Row {0} has an invalid register Name", i)
                        MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        filestream.Close()
                        Return
                    End If

                    If parsedString.Count = 3 Then
                        If parsedString(0) <> "W" Then
                            errorMsg = String.Format("Row {0} has an invalid format", i)
                            MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            filestream.Close()
                            Return
                        End If

                        ' The "&H" prefix makes IsNumeric accept hex text such as "FF" or "1A2B".
                        If Not IsNumeric("&H" + parsedString(2)) Then
                            errorMsg = String.Format("Row {0} has an invalid register Value", i)
                            MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            filestream.Close()
                            Return
                        End If

                        ' "FFFF" (65535) passes; "10000" (65536) is rejected.
                        If CDbl("&H" + parsedString(2)) > 65535 Then
                            errorMsg = String.Format("Row {0} has a register value that exceeds the maximum value of a register", i)
                            MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            filestream.Close()
                            Return
                        End If

                        macroCmd.macroCmd = parsedString(0)
                        macroCmd.regName = parsedString(1)
                        macroCmd.Value = CInt("&H" + parsedString(2))
                        cmdList.Add(macroCmd)

                    End If
                    If parsedString.Count = 2 Then
                        If parsedString(0) <> "R" Then
                            errorMsg = String.Format("Row {0} has an invalid format", i)
                            MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            filestream.Close()
                            Return
                        End If

                        macroCmd.macroCmd = parsedString(0)
                        macroCmd.regName = parsedString(1)
                        macroCmd.Value = 0
                        cmdList.Add(macroCmd)
                    End If
                ElseIf fileLine.Contains("WAIT") Then
                    ' Split on single spaces, so "WAIT 100" gives a 100 ms step. Two spaces
                    ' produce an extra empty field and the row is rejected.
                    parsedString = fileLine.Split(" ")

                    If parsedString.Count <> 2 Then
                        errorMsg = String.Format("Row {0} has an invalid format", i)
                        MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        filestream.Close()
                        Return
                    End If

                    If parsedString(0) <> "WAIT" Then
                        errorMsg = String.Format("Row {0} has an invalid command", i)
                        MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        filestream.Close()
                        Return
                    Else
                        ' The delay is parsed as decimal, unlike W values.
                        If Not IsNumeric(parsedString(1)) Then
                            errorMsg = String.Format("Row {0} has an invalid Delay", i)
                            MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            filestream.Close()
                            Return
                        End If

                        macroCmd.macroCmd = parsedString(0)
                        macroCmd.regName = vbNullString
                        macroCmd.Value = CInt(parsedString(1))
                        cmdList.Add(macroCmd)
                    End If
                Else
                    errorMsg = String.Format("Row {0} has an invalid format", i)
                    MessageBox.Show(errorMsg, "Macro File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    filestream.Close()
                    Return
                End If
                i = i + 1
            End While
            filestream.Close()
            btnExecute.Enabled = True
        End If
        ' A cancelled dialog leaves the list and Execute as they were.
    End Sub

    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExecute.Click
        ExecuteMacro()
    End Sub

    ''' <summary>
    ''' The scroll value is the regbitName index shown in the top row.
    ''' </summary>
    Private Sub vsScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vsScroll.ValueChanged
        SetBitInfo(vsScroll.Value)
    End Sub

    ''' <summary>
    ''' Each wheel event moves the view by one register. Up stops at 0, and down stops at Maximum -
    ''' 9. With Maximum 21 the wheel reaches 12, where the rows show indices 12 to 22.
    ''' </summary>
    Private Sub panelRegCtrl_MouseWheel(sender As Object, e As MouseEventArgs) Handles panelRegCtrl.MouseWheel

        ' WinForms raises MouseWheel with HandledMouseEventArgs; setting Handled to True keeps the
        ' wheel from reaching the parent. Mono raises it with plain MouseEventArgs, which carry no
        ' Handled.
        Dim ce = If(TryCast(e, HandledMouseEventArgs), New HandledMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta))
        ' Stays False when the view is already at a limit, so the wheel event then passes on to
        ' the parent.
        ce.Handled = False

        If e.Delta > 0 Then
            If vsScroll.Value <> 0 Then
                ce.Handled = True
                vsScroll.Value -= 1
            End If

        Else

            If vsScroll.Value < vsScroll.Maximum - 9 Then
                ce.Handled = True
                vsScroll.Value += 1
            End If


        End If

    End Sub

#End Region
#End Region
End Class
