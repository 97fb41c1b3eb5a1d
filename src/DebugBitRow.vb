''' <summary>
''' Builds one row of a register debug panel for a single command key: name, hex address and
''' description labels, a write panel with linked decimal and hex boxes, and a read panel whose
''' boxes are bound to that command's info object. The constructor looks the key up in the shared
''' UIFactory instance's DebugUIInfoValues, sets the read/write flag, lays out the controls, fills
''' the labels and binds the read boxes. Writing and reading go through the two CmdFxn callbacks
''' passed in, each called with the command key. When the item's ReadWriteProp is True, the row is
''' drawn in the ScrollBar colour and its write controls are disabled.
''' </summary>
Public Class DebugBitRow

    Private WriteFunc As CmdFxn
    Private ReadFunc As CmdFxn
    Private command As String
    Private regVal As Integer = 0
    ''' <summary>
    ''' Last decimal text that parsed as a UShort, restored when the user types something that does
    ''' not; it starts as "0".
    ''' </summary>
    Private saveText As String = 0
    ''' <summary>
    ''' Holds the item's ReadWriteProp; True greys the row and disables the write box and button.
    ''' </summary>
    Private readOnlyProp As Boolean
    Private regAddr As Byte
    Private stepData As Integer
    ''' <summary>
    ''' Shared UIFactory instance whose DebugUIInfoValues supplies the name, address, description,
    ''' flag and bound object for the command.
    ''' </summary>
    Private UserInfo As UIFactory = UIFactory.Instance
    Private lblRegName As New Label
    Private lblRegAddr As New Label
    Private lblRegDesc As New Label
    Private lblWrite As New Label
    Private lblRead As New Label


    'Define the cmd fxn
    Public Delegate Sub CmdFxn(ByVal cmd As Object, ByVal val As Object)


    ''' <summary>
    ''' Exposes the same flag that AddControls used to disable writing.
    ''' </summary>
    Public ReadOnly Property ReadProp As Boolean
        Get
            Return readOnlyProp
        End Get
    End Property

    Public ReadOnly Property RegCmd As String
        Get
            Return command
        End Get
    End Property

    Public ReadOnly Property RegAddress As Byte
        Get
            Return regAddr
        End Get
    End Property

    Public Sub New(ByVal cmd As String, ByVal writeFx As CmdFxn, ByVal readFx As CmdFxn)

        InitializeComponent()

        '''''''''''''''''''''''''''''' DATA ''''''''''''''''''''''''''''''''''

        'Initialize the region controls
        readOnlyProp = UserInfo.DebugUIInfoValues.Item(cmd).ReadWriteProp
        ' readOnlyProp must be set before this call, because AddControls reads it for every colour
        ' and Enabled choice.
        AddControls()

        command = cmd
        lblRegName.Text = UserInfo.DebugUIInfoValues.Item(cmd).Command
        ' Replaces the "0" placeholder from AddControls with the address in hex, for example 26
        ' becomes "1A"; the next lines likewise replace the description placeholder with the
        ' tooltip text.
        lblRegAddr.Text = Hex(UserInfo.DebugUIInfoValues.Item(cmd).RegisterAddress)
        regAddr = UserInfo.DebugUIInfoValues.Item(cmd).RegisterAddress
        lblRegDesc.Text = UserInfo.DebugUIInfoValues.Item(cmd).ToolTipText

        WriteFunc = writeFx
        ReadFunc = readFx

        ' Bound last, once the controls exist, so the read boxes show the item's current values
        ' right away.
        BindData(UserInfo.DebugUIInfoValues.Item(cmd))
    End Sub

    ''' <summary>
    ''' Each label starts at the previous label's X plus its width minus 1, so neighbouring borders
    ''' overlap by one pixel: 0, 432, 863, 1312 and 1417, ending at 1523 inside the 1526-wide
    ''' control.
    ''' </summary>
    Private Sub AddControls()
        'Define the size and location of the region display window
        Dim regSpotLoc As Point
        regSpotLoc.X = 0 : regSpotLoc.Y = 0

        'Define the size and location of the region display
        Me.Size = New Size(1526, 75)

        'Add the reg name label
        lblRegName.SetBounds(regSpotLoc.X, regSpotLoc.Y, 433, 76)
        If Not readOnlyProp Then
            lblRegName.BackColor = SystemColors.Control
        Else
            lblRegName.BackColor = SystemColors.ScrollBar
        End If
        lblRegName.BorderStyle = BorderStyle.FixedSingle
        lblRegName.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(lblRegName)

        'Add the reg addr
        lblRegAddr.SetBounds(lblRegName.Location.X + lblRegName.Width - 1, lblRegName.Location.Y, 432, 76)
        If Not readOnlyProp Then
            lblRegAddr.BackColor = SystemColors.Control
        Else
            lblRegAddr.BackColor = SystemColors.ScrollBar
        End If
        lblRegAddr.BorderStyle = BorderStyle.FixedSingle
        lblRegAddr.TextAlign = ContentAlignment.MiddleCenter
        lblRegAddr.Text = 0
        Me.Controls.Add(lblRegAddr)

        'Add reg desc
        lblRegDesc.SetBounds(lblRegAddr.Location.X + lblRegAddr.Width - 1, lblRegAddr.Location.Y, 450, 76)
        If Not readOnlyProp Then
            lblRegDesc.BackColor = SystemColors.Control
        Else
            lblRegDesc.BackColor = SystemColors.ScrollBar
        End If
        lblRegDesc.BorderStyle = BorderStyle.FixedSingle
        lblRegDesc.TextAlign = ContentAlignment.MiddleCenter
        lblRegDesc.Text = "Register Description"
        ' Left and right anchors stretch the description with the row, while the Write and Read
        ' labels, anchored right, keep to the right edge.
        lblRegDesc.Anchor = AnchorStyles.Right Or AnchorStyles.Left Or AnchorStyles.Top
        Me.Controls.Add(lblRegDesc)

        'Add write 
        lblWrite.SetBounds(lblRegDesc.Location.X + lblRegDesc.Width - 1, lblRegDesc.Location.Y, 106, 76)
        If Not readOnlyProp Then
            lblWrite.BackColor = SystemColors.Control
        Else
            lblWrite.BackColor = SystemColors.ScrollBar
        End If
        lblWrite.BorderStyle = BorderStyle.FixedSingle
        lblWrite.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        Me.Controls.Add(lblWrite)

        '''''''''''''''''''''''''''''''''''''''''''''''''''' WRITE CONTROLS ADDED HERE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Add txtbox write in decs
        txtboxWriteDec.SetBounds(10, 8, 38, 20)
        txtboxWriteDec.BackColor = SystemColors.Window
        txtboxWriteDec.TextAlign = HorizontalAlignment.Center
        ' Five digits hold 65535 and four hex digits hold FFFF, the range the decimal handler
        ' accepts.
        txtboxWriteDec.MaxLength = 5
        txtboxWriteDec.Text = 0
        If readOnlyProp Then
            txtboxWriteDec.Enabled = False
        End If
        ' Nested inside the Write label, so its bounds are relative to that label rather than to
        ' the row.
        lblWrite.Controls.Add(txtboxWriteDec)

        'Add txtbox write in hex
        txtboxWriteHex.SetBounds(txtboxWriteDec.Location.X + txtboxWriteDec.Width + 13, txtboxWriteDec.Location.Y, 38, 20)
        txtboxWriteHex.BackColor = SystemColors.Window
        txtboxWriteHex.TextAlign = HorizontalAlignment.Center
        txtboxWriteHex.MaxLength = 4
        txtboxWriteHex.Text = 0
        If readOnlyProp Then
            txtboxWriteHex.Enabled = False
        End If
        lblWrite.Controls.Add(txtboxWriteHex)

        'Add write btns
        btnWrite.SetBounds(8, txtboxWriteDec.Location.Y + txtboxWriteDec.Height + 5, 92, 38)
        btnWrite.BackColor = SystemColors.Control
        btnWrite.Text = "WRITE"
        btnWrite.TextAlign = ContentAlignment.MiddleCenter
        If readOnlyProp Then
            btnWrite.Enabled = False
        End If
        lblWrite.Controls.Add(btnWrite)

        '''''''''''''''''''''''''''''''''''''''''''''''''''' READ CONTROLS ADDED HERE ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Add read
        lblRead.SetBounds(lblWrite.Location.X + lblWrite.Width - 1, lblWrite.Location.Y, 106, 76)
        If Not readOnlyProp Then
            lblRead.BackColor = SystemColors.Control
        Else
            lblRead.BackColor = SystemColors.ScrollBar
        End If
        lblRead.BorderStyle = BorderStyle.FixedSingle
        lblRead.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        Me.Controls.Add(lblRead)

        'Add txtbox read in decs
        txtboxReadDec.SetBounds(10, 8, 38, 20)
        txtboxReadDec.BackColor = SystemColors.Control
        txtboxReadDec.TextAlign = HorizontalAlignment.Center
        txtboxReadDec.MaxLength = 5
        ' Read boxes take their text only from the data bindings, so the user cannot edit them.
        txtboxReadDec.ReadOnly = True
        txtboxReadDec.Text = 0
        lblRead.Controls.Add(txtboxReadDec)

        'Add txtbox read in hex
        txtboxReadHex.SetBounds(txtboxReadDec.Location.X + txtboxReadDec.Width + 13, txtboxReadDec.Location.Y, 38, 20)
        txtboxReadHex.BackColor = SystemColors.Control
        txtboxReadHex.TextAlign = HorizontalAlignment.Center
        txtboxReadHex.MaxLength = 4
        txtboxReadHex.ReadOnly = True
        txtboxReadHex.Text = 0
        lblRead.Controls.Add(txtboxReadHex)

        'Add read btns
        btnRead.SetBounds(8, txtboxReadDec.Location.Y + txtboxReadDec.Height + 5, 92, 38)
        btnRead.BackColor = SystemColors.Control
        btnRead.Text = "READ"
        btnRead.TextAlign = ContentAlignment.MiddleCenter
        lblRead.Controls.Add(btnRead)

    End Sub

    Public Sub WriteData()
        ' The written value is the decimal box text, an empty box as 0; regVal is not used here.
        WriteFunc.Invoke(command, Val(txtboxWriteDec.Text))
    End Sub

    Public Sub ReadData()
        ' No value is passed for a read; the read boxes change only through their bindings to the
        ' item.
        ReadFunc.Invoke(command, Nothing)
    End Sub

    Private Sub BindData(ByVal userInstance As Object)
        ' Text follows the item's Value and HexValue properties, so a change to those can refresh
        ' both boxes.
        txtboxReadDec.DataBindings.Add("text", userInstance, "Value")
        txtboxReadHex.DataBindings.Add("text", userInstance, "HexValue")
    End Sub

    Public Sub UpdateWriteTxtbox()
        ' Assigning here raises the decimal TextChanged handler, which validates the text and
        ' refreshes the hex box.
        txtboxWriteDec.Text = txtboxReadDec.Text
    End Sub

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        WriteData()
    End Sub

    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click
        ReadData()
        ' Runs after the read call returns, so the write box copies whatever the read decimal box
        ' shows by then.
        UpdateWriteTxtbox()
    End Sub

    Private Sub txtboxWriteDec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtboxWriteDec.TextChanged

        'Convert the number in dec to hex; only a whole number from 0 to 65535 is taken
        If txtboxWriteDec.Text = "" Then
            txtboxWriteHex.Text = ""
        ElseIf UShort.TryParse(txtboxWriteDec.Text, Globalization.NumberStyles.None, Nothing, Nothing) Then
            saveText = txtboxWriteDec.Text
            regVal = txtboxWriteDec.Text
            ' Setting the hex text raises the hex handler, which writes the decimal back; "0255"
            ' becomes "FF" and then "255", and the loop stops once neither text changes.
            txtboxWriteHex.Text = Hex(txtboxWriteDec.Text)
        Else 'If not a numeric character then change txtbox state to previous value
            ' Restoring raises this handler again with the saved text, which parses and rebuilds
            ' the hex box.
            txtboxWriteDec.Text = saveText
        End If
    End Sub

    Private Sub txtboxWriteHex_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtboxWriteHex.TextChanged
        'If the hex value is empty then the dec value is empty
        If txtboxWriteHex.Text = "" Then
            ' Clearing the decimal box runs its handler's empty branch, which leaves the hex box
            ' empty, so the two clears end there.
            txtboxWriteDec.Text = ""
        Else
            regVal = "&H" & txtboxWriteHex.Text
            ' Lowercase input is normalised: "ff" gives 255, and the decimal handler then sets the
            ' hex box to "FF".
            txtboxWriteDec.Text = Int("&H" & txtboxWriteHex.Text)
        End If
    End Sub

End Class
