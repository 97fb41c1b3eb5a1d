''' <summary>
''' Builds a register debug tab that shows one DebugBitRow per entry in the shared UIFactory debug
''' table, and connects those rows to the Device for reading and writing. The constructor lays out a
''' fixed header and a scrolling panel, stacks one row per command key in the panel, and then stores
''' the device. Each row calls back into WriteCommand and ReadCommand for single commands. The
''' bottom buttons run batch operations: WRITE ALL sends every writable row's decimal value, READ
''' ALL reads each distinct register address and then refreshes the write boxes, and DUMP reads and
''' saves read values to a CSV file.
''' </summary>
Public Class Tab4
#Region "Variables"
    ''' <summary>
    ''' Keyed by the same command keys as userInfo.DebugUIInfoValues, so a row and its UI info entry
    ''' can be looked up by one key.
    ''' </summary>
    Dim debugRow As New Dictionary(Of String, DebugBitRow) 'hold info for every debug command


    ''' <summary>
    ''' Assigned only after the rows are built, so the row callbacks must not fire during
    ''' construction.
    ''' </summary>
    Private DevClass As Device     'class that holds all the setting of the BD99954
    ''' <summary>
    ''' Shared singleton; ReadCommand writes results into it and BatchWrite and BatchRead read from
    ''' it.
    ''' </summary>
    Private userInfo As UIFactory = UIFactory.Instance() 'need access to debug DS
    Private regInfo As RegisterInfoFactory = RegisterInfoFactory.Instance()

    Private lblSlaveAddr As New Label
    Private lblHexUnit As New Label
    Private lblRegName As New Label
    Private lblRegAddr As New Label
    Private lblRegDesc As New Label
    Private lblWrite As New Label
    Private lblRead As New Label
    Private lblDecimalW As New Label
    Private lblHexW As New Label
    Private lblDecimalR As New Label
    Private lblHexR As New Label

    Private panelRegCtrl As New Panel
    Private WithEvents txtboxSlaveAddr As New TextBox
    Private WithEvents btnWriteAll As New Button
    Private WithEvents btnReadAll As New Button
    Private WithEvents btnDump As New Button
#End Region

#Region "Initialize/Form"
    Public Sub New(ByVal cDevice As Device)
        InitializeComponent()

        ' Controls are placed before the rows because AddRegister adds rows to panelRegCtrl, which
        ' AddControls sizes and positions.
        AddControls()
        AddRegister()

        DevClass = cDevice

        Application.DoEvents()
    End Sub

    Private Sub AddControls()
        Me.BackColor = Color.LightSlateGray
        Me.Size = New Size(1540, 800)

        lblRegName.BackColor = SystemColors.Control
        lblRegName.BorderStyle = BorderStyle.FixedSingle
        lblRegName.Text = "Register Name"
        lblRegName.TextAlign = ContentAlignment.MiddleCenter
        ' Each header label starts at the previous one's right edge minus 1 so neighbouring
        ' borders overlap into a single line, e.g. lblRegAddr X = 11 + 433 - 1 = 443.
        lblRegName.SetBounds(11, 9, 433, 55)
        Me.Controls.Add(lblRegName)

        lblRegAddr.BackColor = SystemColors.Control
        lblRegAddr.BorderStyle = BorderStyle.FixedSingle
        lblRegAddr.Text = "Register Address"
        lblRegAddr.TextAlign = ContentAlignment.MiddleCenter
        lblRegAddr.SetBounds(lblRegName.Location.X + lblRegName.Width - 1, lblRegName.Location.Y, 432, 55)
        Me.Controls.Add(lblRegAddr)

        lblRegDesc.BackColor = SystemColors.Control
        lblRegDesc.BorderStyle = BorderStyle.FixedSingle
        lblRegDesc.Text = "Register Description"
        lblRegDesc.TextAlign = ContentAlignment.MiddleCenter
        lblRegDesc.Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Left
        lblRegDesc.SetBounds(lblRegAddr.Location.X + lblRegAddr.Width - 1, lblRegAddr.Location.Y, 433, 55)
        Me.Controls.Add(lblRegDesc)

        lblWrite.BackColor = SystemColors.Control
        lblWrite.BorderStyle = BorderStyle.FixedSingle
        lblWrite.Text = "Write"
        lblWrite.TextAlign = ContentAlignment.MiddleCenter
        lblWrite.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ' The Write and Read headers are half height; with the sub-headers below at Y + 28 - 1,
        ' the two tiers total 28 + 28 - 1 = 55, which matches the other headers.
        lblWrite.SetBounds(lblRegDesc.Location.X + lblRegDesc.Width - 1, lblRegDesc.Location.Y, 106, 28)
        Me.Controls.Add(lblWrite)

        lblRead.BackColor = SystemColors.Control
        lblRead.BorderStyle = BorderStyle.FixedSingle
        lblRead.Text = "Read"
        lblRead.TextAlign = ContentAlignment.MiddleCenter
        lblRead.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblRead.SetBounds(lblWrite.Location.X + lblWrite.Width - 1, lblWrite.Location.Y, 106, 28)
        Me.Controls.Add(lblRead)

        lblDecimalW.BackColor = SystemColors.Control
        lblDecimalW.BorderStyle = BorderStyle.FixedSingle
        lblDecimalW.Text = "Decimal"
        lblDecimalW.TextAlign = ContentAlignment.MiddleCenter
        lblDecimalW.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ' Decimal (60) and Hex (47) overlap by 1 px, giving 60 + 47 - 1 = 106, the width of the
        ' Write header above them.
        lblDecimalW.SetBounds(lblRegDesc.Location.X + lblRegDesc.Width - 1, lblWrite.Location.Y + lblWrite.Height - 1, 60, 28)
        Me.Controls.Add(lblDecimalW)

        lblHexW.BackColor = SystemColors.Control
        lblHexW.BorderStyle = BorderStyle.FixedSingle
        lblHexW.Text = "Hex"
        lblHexW.TextAlign = ContentAlignment.MiddleCenter
        lblHexW.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblHexW.SetBounds(lblDecimalW.Location.X + lblDecimalW.Width - 1, lblWrite.Location.Y + lblWrite.Height - 1, 47, 28)
        Me.Controls.Add(lblHexW)


        lblDecimalR.BackColor = SystemColors.Control
        lblDecimalR.BorderStyle = BorderStyle.FixedSingle
        lblDecimalR.Text = "Decimal"
        lblDecimalR.TextAlign = ContentAlignment.MiddleCenter
        lblDecimalR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblDecimalR.SetBounds(lblHexW.Location.X + lblHexW.Width - 1, lblRead.Location.Y + lblRead.Height - 1, 60, 28)
        Me.Controls.Add(lblDecimalR)

        lblHexR.BackColor = SystemColors.Control
        lblHexR.BorderStyle = BorderStyle.FixedSingle
        lblHexR.Text = "Hex"
        lblHexR.TextAlign = ContentAlignment.MiddleCenter
        lblHexR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lblHexR.SetBounds(lblDecimalR.Location.X + lblDecimalR.Width - 1, lblRead.Location.Y + lblRead.Height - 1, 47, 28)
        Me.Controls.Add(lblHexR)

        panelRegCtrl.BackColor = Color.LightSlateGray
        panelRegCtrl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
        panelRegCtrl.AutoScroll = True
        ' The panel starts 1 px above the header's bottom edge so its top meets the header border,
        ' and AutoScroll lets more rows than fit be scrolled.
        panelRegCtrl.SetBounds(lblRegName.Location.X, lblRegName.Location.Y + lblRegName.Height - 1, 1527, 662)
        Me.Controls.Add(panelRegCtrl)

        lblSlaveAddr.BackColor = SystemColors.ActiveCaption
        lblSlaveAddr.BorderStyle = BorderStyle.FixedSingle
        lblSlaveAddr.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)
        lblSlaveAddr.Text = "Slave Address"
        lblSlaveAddr.AutoSize = True
        lblSlaveAddr.TextAlign = ContentAlignment.MiddleCenter
        lblSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ' The bottom controls sit 50 px below the panel and are anchored to the bottom so they
        ' stay below it when the form resizes.
        lblSlaveAddr.SetBounds(panelRegCtrl.Location.X, panelRegCtrl.Location.Y + panelRegCtrl.Height + 50, 118, 20)
        Me.Controls.Add(lblSlaveAddr)

        txtboxSlaveAddr.BackColor = SystemColors.Window
        txtboxSlaveAddr.Text = "09"
        txtboxSlaveAddr.TextAlign = HorizontalAlignment.Center
        txtboxSlaveAddr.MaxLength = 2
        txtboxSlaveAddr.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        txtboxSlaveAddr.SetBounds(lblSlaveAddr.Location.X + lblSlaveAddr.Width, lblSlaveAddr.Location.Y, 40, 20)
        Me.Controls.Add(txtboxSlaveAddr)

        lblHexUnit.BackColor = Color.LightSlateGray
        lblHexUnit.BorderStyle = BorderStyle.FixedSingle
        lblHexUnit.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)
        lblHexUnit.Text = "h"
        lblHexUnit.TextAlign = ContentAlignment.MiddleCenter
        lblHexUnit.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblHexUnit.SetBounds(txtboxSlaveAddr.Location.X + txtboxSlaveAddr.Width, txtboxSlaveAddr.Location.Y, 17, 20)
        Me.Controls.Add(lblHexUnit)

        btnWriteAll.BackColor = SystemColors.Control
        btnWriteAll.Text = "WRITE ALL"
        btnWriteAll.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btnWriteAll.SetBounds(lblHexUnit.Location.X + lblHexUnit.Width + 15, lblHexUnit.Location.Y - 2, 199, 26)
        Me.Controls.Add(btnWriteAll)

        btnReadAll.BackColor = SystemColors.Control
        btnReadAll.Text = "READ ALL"
        btnReadAll.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btnReadAll.SetBounds(btnWriteAll.Location.X + btnWriteAll.Width + 15, btnWriteAll.Location.Y, 199, 26)
        Me.Controls.Add(btnReadAll)

        btnDump.BackColor = SystemColors.Control
        btnDump.Text = "DUMP"
        btnDump.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ' The X offset uses btnDump.Width as it stands before SetBounds assigns 75, so the
        ' button's right edge lines up with the panel's right edge only if those widths agree.
        btnDump.SetBounds(panelRegCtrl.Location.X + panelRegCtrl.Width - btnDump.Width, btnReadAll.Location.Y, 75, 26)
        Me.Controls.Add(btnDump)
    End Sub

    ''' <summary>
    ''' Stacks one row per debug entry in the table's enumeration order, each directly below the
    ''' previous one; if every row were 30 px tall, they would sit at Y = 0, 30, 60 and so on.
    ''' </summary>
    Private Sub AddRegister()
        Dim currPos As New Point
        currPos.X = 0
        currPos.Y = 0

        For Each entry In userInfo.DebugUIInfoValues
            ' Each row gets its command key plus delegates to this tab's write and read handlers,
            ' so a row's own buttons go through DevClass.
            debugRow.Add(entry.Key, New DebugBitRow(entry.Key, AddressOf WriteCommand, AddressOf ReadCommand))

            debugRow(entry.Key).SetBounds(currPos.X, currPos.Y, debugRow(entry.Key).Width, debugRow(entry.Key).Height)
            debugRow(entry.Key).Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Left
            panelRegCtrl.Controls.Add(debugRow(entry.Key))

            currPos.Y += debugRow(entry.Key).Height
        Next
    End Sub
#End Region

#Region "Read Write"
    Private Sub WriteCommand(ByVal command As String, ByVal value As UShort)
        DevClass.WriteDebugCmd(command, value, True, False)
    End Sub

    ''' <summary>
    ''' The optional val argument is not used. A result of -1 leaves the stored UI value unchanged;
    ''' any other result overwrites it.
    ''' </summary>
    Private Sub ReadCommand(ByVal command As String, Optional ByVal val As UShort = 0)
        Dim data As Integer
        data = DevClass.ReadDebugCmd(command, 2)
        If data <> -1 Then
            userInfo.DebugUIInfoValues.Item(command).Value = data
        End If
    End Sub

    ''' <summary>
    ''' Collects the command and the decimal write-box value of each row whose ReadWriteProp is
    ''' False, in debugRow order, and sends them in one device call.
    ''' </summary>
    Private Sub BatchWrite()
        Dim listCmd As String() = Nothing
        Dim listVal As Integer() = Nothing
        Dim index As Integer = 0
        Dim uiInfo = Nothing

        For Each entry In debugRow
            uiInfo = userInfo.DebugUIInfoValues(entry.Value.RegCmd)

            If uiInfo.ReadWriteProp = False Then
                ' The arrays grow by one slot per qualifying row, so listCmd(i) and listVal(i)
                ' always refer to the same row. If no row qualifies, both are still Nothing when
                ' they are passed on.
                ReDim Preserve listCmd(index)
                ReDim Preserve listVal(index)

                listCmd(index) = uiInfo.Command
                ' The decimal text box holds a whole number or nothing; Val reads an empty box
                ' as 0.
                listVal(index) = Val(entry.Value.txtboxWriteDec.Text)
                index += 1
            End If
        Next

        DevClass.WriteBatchDebug(listCmd, listVal, False, True)

    End Sub

    ''' <summary>
    ''' Builds a list of distinct register addresses from the debug table and reads them all in one
    ''' device call, so several commands that share one register cause only one read of it.
    ''' </summary>
    Public Sub BatchRead()
        Application.DoEvents()
        Dim regAdx() As Byte = Nothing

        Dim index As Integer = 0
        For Each item In userInfo.DebugUIInfoValues
            ' Seeds the array with the first entry's address, because Contains cannot be called on
            ' Nothing. That address is then found by the check below, so it is not added twice;
            ' e.g. addresses 10h, 10h, 11h yield {10h, 11h}.
            If IsNothing(regAdx) Then
                ReDim Preserve regAdx(index)
                regAdx(index) = item.Value.RegisterAddress
                index += 1
            End If

            If Not regAdx.Contains(item.Value.RegisterAddress) Then
                ReDim Preserve regAdx(index)
                regAdx(index) = item.Value.RegisterAddress
                index += 1
            End If

        Next

        DevClass.ReadBatchDebug(regAdx, 2)

        Return
    End Sub

    Public Sub UpdateWrite()
        For Each entry In debugRow
            entry.Value.UpdateWriteTxtbox()
        Next
    End Sub
#End Region

#Region "Button Click"
    Private Sub textBoxSlaveAddr_LostFocus(sender As Object, e As EventArgs) Handles txtboxSlaveAddr.LostFocus
        ' The text is parsed as hex, so "09" gives 9 and "1F" gives 31; MaxLength 2 keeps it
        ' within a byte (FF = 255). Empty or non-hex text keeps the current address and shows it
        ' again. This runs on every focus loss, even when the text is unchanged.
        Try
            DevClass.SlaveAddress = CByte("&H" + txtboxSlaveAddr.Text)  'update slaveAddress
        Catch ex As InvalidCastException
            txtboxSlaveAddr.Text = DevClass.SlaveAddress.ToString("X2")
        End Try
        ' Runs after the address has been either updated or restored, so it happens on every focus
        ' loss.
        DevClass.SetMapSel(60, 2)
    End Sub

    Private Sub btnWriteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAll.Click
        BatchWrite()
    End Sub

    Private Sub btnReadAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadAll.Click
        ' Reading is refused with an error box while readStatus reports VIO, and in that case the
        ' write boxes are left as they were.
        If DevClass.readStatus = Device.ReadCtrl.VIO Then
            MessageBox.Show("Make sure BD99954 is powered up", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        BatchRead()
        ' After the batch read, each row copies into its write box through UpdateWriteTxtbox.
        UpdateWrite()
    End Sub

    Private Sub btnDump_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDump.Click
        Dim sfd As New SaveFileDialog
        ' The read happens before the save dialog opens and without the readStatus check used by
        ' READ ALL, so cancelling the dialog still leaves a completed read.
        BatchRead()
        sfd.Filter = "csv files (*.csv)|*.csv"
        sfd.FilterIndex = 1
        sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)


        If sfd.ShowDialog() = DialogResult.OK Then

            Dim file As New IO.StreamWriter(sfd.FileName)

            file.WriteLine("REG_ADDR,REG_VALUE")
            For Each entry In debugRow
                ' Each line is the row's register address and its read decimal box, both passed
                ' through Hex and each prefixed with an apostrophe.
                file.WriteLine("'" + Hex(entry.Value.RegAddress) + "," + "'" + Hex(entry.Value.txtboxReadDec.Text)) 'write each register message
            Next

            file.Close()
        End If


    End Sub
#End Region

End Class
