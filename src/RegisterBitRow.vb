Imports System.ComponentModel

Public Class RegisterBitRow : Inherits UserControl : Implements INotifyPropertyChanged
#Region "Constants/Declarations"
    ' Used as the parameter for selecting a specific part of the register row, typically setting back color for read only
    ' registers. This parameter is also used in the SetBounds method inside SetSizes(). The method sets the size and location
    ' of a control.
    Public Enum ReadBitDesc
        REGNAME
        REGBIT15
        REGBIT14
        REGBIT13
        REGBIT12
        REGBIT11
        REGBIT10
        REGBIT9
        REGBIT8
        REGBIT7
        REGBIT6
        REGBIT5
        REGBIT4
        REGBIT3
        REGBIT2
        REGBIT1
        REGBIT0
    End Enum
    Delegate Sub CmdFxn(ByVal cmd As Object, ByVal val As Object) ' This delegate will contain a reference to the HandleCmd() method located in Form1.
    Private Const NUM_BITS As Integer = 16                        ' The constant defines the amount of bitButtons created. A register has 16-bits so 16 bitButtons.
    Dim bitButton(NUM_BITS - 1) As bitButton ' This bitButton array is used to reference the bitButtons created in AddBitButtons.
    Dim command As String ' Command string for a specific register
    Dim regVal As Integer = 0 ' This value contains the contents of the register for easy access.
    ''' <summary>
    ''' Holds the last accepted decimal text, starting at "0".
    ''' </summary>
    Dim saveText As String = "0" ' Save text is used as a temporary variable used to update the register value if the data type format is incorrect.
    Dim readOnlyProp As Boolean             ' Determines if the register is read only or not.
    Dim regAddr As Byte                     ' Saves the given register address for easy access.
    Dim userInfo As UIFactory = UIFactory.Instance
    Dim WriteFunc, ReadFunc As CmdFxn  ' These Read and Write function references are initialized in the constructor and are set to either a write or read function.
#End Region

#Region "Register Row Components/Designer History"
    ' ------ Register Row Components -------
    ' 1. Column Register Name
    ' 2. Register Address
    ' 3. Bits
    ' 100ms Write Argument
    ' 100ms Read Argument
    ' 4. Write Column
    '     - Write Decimal 
    '     - Write Hexadecimal
    '     - Write Button
    ' 5. Read Column
    '     - Read Decimal
    '     - Read Hexadecimal
    '     - Read Button
    Private lblRegName As Label = New Label         ' Label containing the register name.
    Private lblRegAddr As Label = New Label         ' Label containing the register address.
    Private lblBits As Label = New Label            ' Label that contains the list of bits (15-84)          
    Private lblBitPos As Label = New Label          ' Label that contains the bit's position (0,1,2,3....15)
    Private lblWrite As Label = New Label           ' Label that contains the write column
    Private lblRead As Label = New Label            ' Label that contains the read column

#End Region

#Region "Properties/Methods"
    ' INotifyPropertyChanged interface requires an event handler to be implemented.
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public ReadOnly Property ReadProp() As Boolean
        Get
            Return readOnlyProp
        End Get
    End Property
    Public ReadOnly Property RegCmd() As String
        Get
            Return command
        End Get
    End Property
    Public Property RegValue() As Integer
        Get
            Return regVal
        End Get
        Set(ByVal value As Integer)
            regVal = value
            SetBitVal(value)
            ' Any failure looking up or setting the shared entry is ignored, so regVal and the bit
            ' buttons still change even when the command has no usable entry.
            Try
                userInfo.UserInfoValues(command).WriteValue = value
            Catch ex As Exception

            End Try

        End Set
    End Property
    Public ReadOnly Property RegAddress() As Byte
        Get
            Return regAddr
        End Get
    End Property

    ' Param: A delegate is passed in a parameter and stores a reference to HandleCmd() in the main control class (Form1).
    '        HandleCmd interfaces the control with the C code and serial class.
    Public Sub New(ByVal writeFx As CmdFxn, ByVal readFx As CmdFxn)
        InitializeComponent() ' Initializes the control. This is a standard method that must be called.
        ' AddControls must come first because the bit buttons are placed inside lblBitPos, which
        ' it creates and sizes.
        AddControls() ' Adds and initially sets the sizes for all the controls.
        AddBitButtons() ' Adds the bit buttons, contains MoveBitButtons() and ChangeBitButtonSize()
        WriteFunc = writeFx ' Sets the write function refernece to a write function located in Form1. Passed in as a param.
        ReadFunc = readFx ' Sets the read function reference to a read function located in Form1. Passed in as a param.
        Me.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub
    Private Sub AddControls()
        Dim nextPosition As Point ' Follows where the next control should be placed
        nextPosition.X = 0
        nextPosition.Y = 0
        ' Each column starts one pixel left of the previous column's right edge so the single
        ' borders overlap. Name 0, address 122, bits 161, write 1295, read 1400, and 1400 + 106 =
        ' 1506, which is the row width.
        Me.Size = New Size(1506, 90)
        ' Register Name
        lblRegName.SetBounds(nextPosition.X, nextPosition.Y, 123, 91)
        If (readOnlyProp = False) Then
            lblRegName.BackColor = System.Drawing.SystemColors.Control
        Else
            lblRegName.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblRegName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblRegName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Controls.Add(lblRegName)
        ' Register Address
        lblRegAddr.SetBounds(lblRegName.Location.X + lblRegName.Width - 1, nextPosition.Y, 40, 91)
        If (readOnlyProp = False) Then
            lblRegAddr.BackColor = System.Drawing.SystemColors.Control
        Else
            lblRegAddr.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblRegAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblRegAddr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Controls.Add(lblRegAddr)
        ' Register Bits
        ' Bits
        lblBits.SetBounds(lblRegAddr.Location.X + lblRegAddr.Width - 1, nextPosition.Y, 1135, 91)
        If (readOnlyProp = False) Then
            lblBits.BackColor = System.Drawing.SystemColors.Control
        Else
            lblBits.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ' Only the bits column stretches with the row. The write and read columns are anchored
        ' right so they stay at the right edge.
        lblBits.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Controls.Add(lblBits)
        ' Bit pos
        lblBitPos.SetBounds(0, 0, lblBits.Width - 7, lblBits.Height)
        If (readOnlyProp = False) Then
            lblBitPos.BackColor = System.Drawing.SystemColors.Control
        Else
            lblBitPos.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblBits.Controls.Add(lblBitPos)

        ' --- Write Column ---
        lblWrite.SetBounds(lblBits.Location.X + lblBits.Width - 1, nextPosition.Y, 106, 91)
        If (readOnlyProp = False) Then
            lblWrite.BackColor = System.Drawing.SystemColors.Control
        Else
            lblWrite.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblWrite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblWrite.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Controls.Add(lblWrite)
        ' Write Column - TextBoxes
        ' Textbox Write (Decimal)
        txtboxWriteDec.SetBounds(10, 8, 38, 20)
        txtboxWriteDec.BackColor = System.Drawing.SystemColors.Window
        txtboxWriteDec.Text = "0"
        txtboxWriteDec.TextAlign = HorizontalAlignment.Center
        txtboxWriteDec.MaxLength = 5
        lblWrite.Controls.Add(txtboxWriteDec)
        ' Textbox Write (Hexadecimal)
        txtboxWriteHex.SetBounds(txtboxWriteDec.Location.X + txtboxWriteDec.Width + 13, txtboxWriteDec.Location.Y, 38, 20)
        txtboxWriteHex.BackColor = System.Drawing.SystemColors.Window
        txtboxWriteHex.Text = "0"
        txtboxWriteHex.TextAlign = HorizontalAlignment.Center
        txtboxWriteHex.MaxLength = 4
        lblWrite.Controls.Add(txtboxWriteHex)
        ' Write Column - Buttons
        ' Button Write 
        btnWrite.SetBounds(8, txtboxWriteDec.Location.Y + txtboxWriteDec.Height + 5, 92, 38)
        btnWrite.BackColor = System.Drawing.SystemColors.Control
        btnWrite.Text = "WRITE"
        btnWrite.TextAlign = ContentAlignment.MiddleCenter
        lblWrite.Controls.Add(btnWrite)
        ' lblRead
        lblRead.SetBounds(lblWrite.Location.X + lblWrite.Width - 1, nextPosition.Y, 106, 91)
        If (readOnlyProp = False) Then
            lblRead.BackColor = System.Drawing.SystemColors.Control
        Else
            lblRead.BackColor = System.Drawing.SystemColors.ScrollBar
        End If
        lblRead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblRead.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Controls.Add(lblRead)
        ' Read Column - Text Boxes
        ' Textbox Read (Decimal)
        txtboxReadDec.SetBounds(10, 8, 38, 20)
        txtboxReadDec.BackColor = System.Drawing.SystemColors.Control
        txtboxReadDec.Text = "0"
        txtboxReadDec.TextAlign = HorizontalAlignment.Center
        txtboxReadDec.MaxLength = 5
        txtboxReadDec.ReadOnly = True
        lblRead.Controls.Add(txtboxReadDec)
        ' Textbox Read (Hexadecimal) 
        txtboxReadHex.SetBounds(txtboxReadDec.Location.X + txtboxReadDec.Width + 13, txtboxReadDec.Location.Y, 38, 20)
        txtboxReadHex.BackColor = System.Drawing.SystemColors.Control
        txtboxReadHex.Text = "0"
        txtboxReadHex.TextAlign = HorizontalAlignment.Center
        txtboxReadHex.MaxLength = 4
        txtboxReadHex.ReadOnly = True
        lblRead.Controls.Add(txtboxReadHex)
        ' Read Column - Buttons
        ' Button Read
        btnRead.SetBounds(8, txtboxReadDec.Location.Y + txtboxReadDec.Height + 5, 92, 38)
        btnRead.BackColor = System.Drawing.SystemColors.Control
        btnRead.Text = "READ"
        btnRead.TextAlign = ContentAlignment.MiddleCenter
        lblRead.Controls.Add(btnRead)
    End Sub
    Private Sub AddBitButtons()
        Dim i As Integer = 0
        Dim bitButtonPos As Point
        bitButtonPos.X = 2
        bitButtonPos.Y = 2
        For i = 0 To NUM_BITS - 1
            ' Initializes a new bitButton[i] with a bit location from 2^15 to 2^0 and sets the reference to the AdjustRegVal() 
            Me.bitButton(i) = New bitButton(32768 >> i, New bitButton.SetFxn(AddressOf AdjustRegVal))
            ' Controls to put the bits in two rows of 8
            If (i = 8) Then
                ' From button 8 on (bits 7 to 0), the buttons go on a second row one button height
                ' plus 2 pixels lower.
                bitButtonPos.Y = bitButtonPos.Y + (bitButton(i).Height + 2)
                bitButtonPos.X = 2
            End If
            ' Sets the button's location 
            bitButton(i).SetBounds(bitButtonPos.X, bitButtonPos.Y, 140, 42)
            ' Adds the button to the form.
            lblBitPos.Controls.Add(bitButton(i))
            ' Relocates the X parameter for the next button
            bitButtonPos.X = bitButtonPos.X + (bitButton(i).Width + 1)
        Next
    End Sub
    Public Sub WriteData() ' Passes the command and txtboxWriteDec text to the write function delegate, Form1.HandleCmd().
        ' The decimal text is what gets sent, not regVal.
        WriteFunc(command, txtboxWriteDec.Text)
    End Sub
    Public Sub ReadData() ' Passes the command and NULL to the read function delegate, Form1.HandleCmd().
        ReadFunc(command, Nothing)
    End Sub
    ' Changes the row to parameters that are passed in. If there is no command assigned, it removes the command for the bits.
    Public Sub ChangeRegRow(ByVal cmd As String, ByVal BitNames() As String, ByVal BitDesc() As String)
        ' Cases where command is not defined
        If cmd = "-" Then
            command = cmd                ' If there is no command assigned to a register... changes the name of the row to "-"
            lblRegName.Text = cmd        ' Sets the register name label
            lblRegAddr.Text = cmd
            txtboxWriteDec.Enabled = False   ' Disables the text boxes
            txtboxWriteHex.Enabled = False
            btnWrite.Enabled = False    ' Disables the buttons
            btnRead.Enabled = False
            ChangeBits(BitNames, BitDesc, True)
            RemoveBind() ' Created a copy of the original binding so you can remove it.
            Return
        End If
        ' Cases where command is defined
        readOnlyProp = userInfo.UserInfoValues(cmd).ReadWriteProp
        ' If there is valid register instruction then change the name of the row
        command = cmd                         ' Setting the current command to the parameter
        lblRegName.Text = cmd
        regAddr = userInfo.UserInfoValues(cmd).RegisterAddress
        ' For example an address of 62 is shown as "3Eh".
        lblRegAddr.Text = Hex(userInfo.UserInfoValues(cmd).RegisterAddress) & "h"
        ' Every register can be read, including one shown after a "-" row disabled the button.
        btnRead.Enabled = True
        If (readOnlyProp = True) Then
            ' Disable the button and the write text boxes.
            btnWrite.Enabled = False
            txtboxWriteDec.Enabled = False
            txtboxWriteHex.Enabled = False
        Else
            ' Turn it back on.
            btnWrite.Enabled = True
            txtboxWriteDec.Enabled = True
            txtboxWriteHex.Enabled = True
        End If

        ' Remove bind
        RemoveBind()

        ' Reading Box
        BindReadData(userInfo.UserInfoValues(cmd))

        ' Bind WriteBox
        BindWriteData(userInfo.UserInfoValues(cmd))
        ' This is set after binding so the bits and the bound write value reflect the stored value
        ' of the new command.
        RegValue = userInfo.UserInfoValues(cmd).WriteValue
        ChangeBits(BitNames, BitDesc, userInfo.UserInfoValues(cmd).ReadWriteProp)
    End Sub
    ' Sets the bit description and bit names. Also sets the read only property of the bit button to color the bit name and bit description.
    Private Sub ChangeBits(ByVal BitNames() As String, ByVal BitDesc() As String, ByVal isReadOnly As Boolean)
        Dim i As Integer = 0
        For i = 0 To NUM_BITS - 1
            ' BitNames and BitDesc need at least 16 entries, and index 0 describes bit 15.
            bitButton(i).ChangeBit(BitNames(i), BitDesc(i), isReadOnly)
        Next
    End Sub
    ' Sets the register value according to a specific bit button switch pressed by the user. It has a reference to this method in all bit buttons.
    Private Sub AdjustRegVal(ByVal Value As Integer)
        ' The sum goes through the RegValue setter, so the buttons are redrawn from the new total
        ' and the stored WriteValue follows it.
        RegValue = RegValue + Value
    End Sub
    ' Sets the values of the bits according to a specific register value. This method checks every value and sets the bit status accordingly
    Private Sub SetBitVal(ByVal registerVal As Integer)
        Dim i As Integer = 0
        Dim j As Integer = 0
        ' i counts down from 15 while j counts up from 0, so bitButton(15) shows bit 0 and
        ' bitButton(0) shows bit 15, matching the weights given in AddBitButtons. For example
        ' 0x8001 sets buttons 0 and 15 only; bits above 15 are never looked at.
        For i = NUM_BITS - 1 To 0 Step -1
            If (registerVal >> j And 1) <> 0 Then
                bitButton(i).SetBitStatus(True)
            Else
                bitButton(i).SetBitStatus(False)
            End If
            j = j + 1
        Next
    End Sub
    ' Puts everything inside the read only text boxes
    Private Sub BindReadData(ByVal userInstance As Object)
        txtboxReadDec.DataBindings.Add("text", userInstance, "Value")
        txtboxReadHex.DataBindings.Add("text", userInstance, "HexValue")
    End Sub
    ' Puts everything into the write text box
    Private Sub BindWriteData(ByVal userInstance As Object)
        txtboxWriteDec.DataBindings.Add("text", userInstance, "WriteValue")
    End Sub
    ' Method is used to quickly remove data bindings, resetting the controls back to their default values.
    Private Sub RemoveBind()
        Dim readDecBinding As Binding = txtboxReadDec.DataBindings("text")
        Dim readHexBinding As Binding = txtboxReadHex.DataBindings("text")
        Dim writeDecBinding As Binding = txtboxWriteDec.DataBindings("text")
        ' All three removals share one Try, so a failure on one of them skips the removals after
        ' it. A removed binding still follows its source under Mono unless it is told not to.
        Try
            For Each oldBinding In {readDecBinding, readHexBinding, writeDecBinding}
                oldBinding.ControlUpdateMode = ControlUpdateMode.Never
                oldBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
            Next
            txtboxReadDec.DataBindings.Remove(readDecBinding)
            txtboxReadHex.DataBindings.Remove(readHexBinding)
            txtboxWriteDec.DataBindings.Remove(writeDecBinding)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Events"
    Private Sub UpdateWriteTxtbox()
        ' Setting this text runs txtboxWriteDec_TextChanged, so the hex box and the bits follow.
        ' Whether it picks up the new value depends on ReadFunc having updated the bound Value
        ' before it returns.
        txtboxWriteDec.Text = txtboxReadDec.Text
    End Sub
    ' Designer Events:
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        WriteData()
    End Sub
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ReadData()
        UpdateWriteTxtbox()
    End Sub
    Private Sub txtboxWriteDec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtboxWriteDec.TextChanged
        ' TextChanged already fires inside AddControls when the text is set to "0", before
        ' AddBitButtons has filled the array. This guard keeps those early events from reaching
        ' the bit buttons and the command lookup.
        If (IsNothing(Me.bitButton(0))) Then
            Return
        End If
        ' If there isn't anything inside the textbox...default to zero.
        If (txtboxWriteDec.Text = "") Then
            txtboxWriteDec.Text = "0"
        End If
        ' If the value being input is not a whole number from 0 to 65535, the register's range, don't save it!
        If (UShort.TryParse(txtboxWriteDec.Text, Globalization.NumberStyles.None, Nothing, Nothing)) Then
            saveText = txtboxWriteDec.Text
            ' This statement sets the register value, instead of using the RegisterValue property.
            ' It was done to stop a recursive loop from occurring. (Hex, Dec, Hex, Dec, Hex, Dec...)
            userInfo.UserInfoValues(command).WriteValue = CInt(txtboxWriteDec.Text)
            txtboxWriteHex.Text = Hex(txtboxWriteDec.Text)
        Else
            ' Rejected text is replaced by the last accepted text, which raises TextChanged once
            ' more with a value that passes the check.
            txtboxWriteDec.Text = saveText
        End If
    End Sub
    Private Sub txtboxWriteHex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtboxWriteHex.TextChanged
        If (IsNothing(Me.bitButton(0))) Then
            Return
        End If
        ' If there isn't anything inside the textbox then set it to zero
        If (txtboxWriteHex.Text = "") Then
            txtboxWriteHex.Text = "0"
        End If
        ' Sets the value according to the hex input.
        RegValue = CInt("&H" & txtboxWriteHex.Text)
    End Sub
    ' Code Events:
    Private Sub RegisterBitRow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' This centres the fixed-width bit panel inside the stretched bits label. For example a
        ' width of 1335 with a panel of 1128 gives 103.5, which CInt rounds to 104.
        lblBitPos.SetBounds(CInt((lblBits.Width - lblBitPos.Width) / 2), lblBits.Location.Y, lblBitPos.Width, lblBitPos.Height)
    End Sub
#End Region


End Class
