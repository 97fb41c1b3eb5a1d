' Builds a small WinForms panel for one register, keyed by a command string, whose settings (unit,
' limits, step, address, tooltip, read/write flag) all come from the UIFactory entry for that
' command. The constructor stores the read and write delegates, binds the read box to the entry's
' Value, and then lays out the controls. The Write button scales the write box's number down by
' the step and passes it to the write delegate. The Read button calls the read delegate with no
' value, and the read box shows whatever the bound Value holds. Edits are kept numeric while
' typing, then clamped and snapped to the step when focus leaves.
Option Explicit On
Option Strict On

Partial Public Class RegisterControl
    ''' <summary>
    ''' Delegates supplied by the owner; each is called with this control's command as the first
    ''' argument.
    ''' </summary>
    Dim WriteFunc As CmdFxn
    Dim ReadFunc As CmdFxn
    Dim command As String
    ''' <summary>
    ''' Shared UIFactory instance; UserInfoValues(command) is looked up again wherever a
    ''' per-register setting is needed.
    ''' </summary>
    Dim userInfo As UIFactory = DirectCast(UIFactory.Instance, UIFactory)
    Dim regInfoFactory As RegisterInfoFactory = DirectCast(RegisterInfoFactory.Instance, RegisterInfoFactory)
    ''' <summary>
    ''' Ratio between the displayed value and the raw register value; divisions by it convert user
    ''' units to chip units.
    ''' </summary>
    Dim stepData As Integer
    ''' <summary>
    ''' Last text of the write box that was numeric or empty, used to undo a non-numeric keystroke.
    ''' </summary>
    Dim saveText As String

    ''' <summary>
    ''' Gets the command for this register control
    ''' </summary>
    ''' <value>Command String</value>
    Public ReadOnly Property regCmd() As String
        Get
            Return command
        End Get
    End Property

    'Component Controls
    Private grpRegister As New GroupBox
    Private lblRegAddr As New Label
    Private lblUnitWrite As New Label
    Private lblUnitRead As New Label
    Private txtboxRead As New TextBox
    Private WithEvents btnWrite As New Button
    Private WithEvents btnRead As New Button
    Friend WithEvents txtboxWrite As New TextBox

    ''' <summary>
    ''' The command must already exist in UserInfoValues, since the step, the binding and every
    ''' layout value are read from that entry.
    ''' </summary>
    Public Sub New(ByVal cmd As String, ByVal writefx As CmdFxn, ByVal readfx As CmdFxn)
        Me.InitializeComponent()
        command = cmd 'string value for the command that will be sent down
        stepData = userInfo.UserInfoValues(cmd).StepData
        WriteFunc = writefx 'function to write data
        ReadFunc = readfx 'function to read data
        BindData(userInfo.UserInfoValues(cmd))
        AddControls()
    End Sub
    ''' <summary>
    ''' Lays out a 180x80 group box holding two rows, each a button, a textbox and a unit label; the
    ''' label sits one pixel left so its border overlaps the textbox border.
    ''' </summary>
    Private Sub AddControls()
        Dim grpSize As Size = New Size(180, 80)
        Dim grpLoc As Point = New Point(6, 0)
        Dim btnSize As Size = New Size(65, 25)
        Dim txtboxSize As Size = New Size(55, 20)
        Dim lblUnitSize As Size = New Size(34, 20)
        Dim strUnit = ""
        Dim toolTip = ""
        Dim ReadWrite As Boolean = False
        strUnit = userInfo.UserInfoValues(command).Unit
        toolTip = userInfo.UserInfoValues(command).ToolTipText
        ReadWrite = userInfo.UserInfoValues(command).ReadWriteProp
        Me.BackColor = SystemColors.AppWorkspace

        '' Setting properties for the groupbox
        Me.Size = New Size(197, 86)
        lblRegAddr.BackColor = SystemColors.AppWorkspace
        lblRegAddr.ForeColor = Color.White
        lblRegAddr.AutoSize = True
        ' Hex gives uppercase digits, so address 26 shows as "1Ah".
        lblRegAddr.Text = Hex(userInfo.UserInfoValues(command).RegisterAddress) & "h"
        Me.Controls.Add(lblRegAddr)
        ' Anchors the address label at the group box's right edge, vertically centred on its
        ' bottom border: y = 0 + 80 - height/2 - 5.
        lblRegAddr.SetBounds(grpLoc.X + grpSize.Width - lblRegAddr.Width - 2, CInt(grpLoc.Y + grpSize.Height - (lblRegAddr.Height / 2) - 5), lblRegAddr.Width, lblRegAddr.Height)
        grpRegister.BackColor = SystemColors.AppWorkspace
        grpRegister.Text = command
        grpRegister.SetBounds(6, -1, grpSize.Width, grpSize.Height)
        Me.Controls.Add(grpRegister)
        '' Setting properties for the buttons

        btnWrite.BackColor = SystemColors.Control
        btnWrite.Text = "Write"
        btnWrite.SetBounds(6, 18, btnSize.Width, btnSize.Height)
        grpRegister.Controls.Add(btnWrite)
        btnRead.BackColor = SystemColors.Control
        btnRead.Text = "Read"
        btnRead.SetBounds(btnWrite.Location.X, btnWrite.Location.Y + btnSize.Height, btnSize.Width, btnSize.Height)
        grpRegister.Controls.Add(btnRead)

        'Setting properties for the textboxes
        txtboxWrite.BackColor = SystemColors.Window
        txtboxWrite.BorderStyle = BorderStyle.FixedSingle
        ' Setting Text here also fires TextChanged, so saveText starts as the minimum value.
        txtboxWrite.Text = CStr(userInfo.UserInfoValues(command).RegMinVal)
        txtboxWrite.TextAlign = HorizontalAlignment.Center
        txtboxWrite.SetBounds(btnWrite.Location.X + btnSize.Width + 6, btnWrite.Location.Y + 2, txtboxSize.Width, txtboxSize.Height)
        grpRegister.Controls.Add(txtboxWrite)
        txtboxRead.BackColor = SystemColors.Control
        txtboxRead.BorderStyle = BorderStyle.FixedSingle
        txtboxRead.TextAlign = HorizontalAlignment.Center
        txtboxRead.ReadOnly = True
        txtboxRead.SetBounds(btnRead.Location.X + btnSize.Width + 6, btnRead.Location.Y + 2, txtboxSize.Width, txtboxSize.Height)
        grpRegister.Controls.Add(txtboxRead)

        'Unit Labels for textboxes
        lblUnitWrite.BackColor = SystemColors.Control
        lblUnitWrite.BorderStyle = BorderStyle.FixedSingle
        lblUnitWrite.Text = strUnit
        lblUnitWrite.TextAlign = ContentAlignment.MiddleCenter
        grpRegister.Controls.Add(lblUnitWrite)
        lblUnitWrite.SetBounds(txtboxWrite.Location.X + txtboxSize.Width - 1, txtboxWrite.Location.Y, lblUnitSize.Width, txtboxWrite.Height)
        lblUnitRead.BackColor = SystemColors.Control
        lblUnitRead.BorderStyle = BorderStyle.FixedSingle
        lblUnitRead.Text = strUnit
        lblUnitRead.TextAlign = ContentAlignment.MiddleCenter
        grpRegister.Controls.Add(lblUnitRead)
        lblUnitRead.SetBounds(txtboxRead.Location.X + txtboxSize.Width - 1, txtboxRead.Location.Y, lblUnitSize.Width, txtboxRead.Height)
        'Removing write function for read only registers
        If ReadWrite = True Or command = "EXTIADP_TH_SET" Then
            txtboxWrite.Hide()
            lblUnitWrite.Hide()
            btnWrite.Hide()
            btnRead.Hide()
            grpRegister.SetBounds(6, 3, grpRegister.Width - 25, grpRegister.Height - 26)
            ' Centres the 55+34 pixel textbox-plus-label pair in the shrunk box: x = (6+155) - 89
            ' - (155-89)/2 = 39 and y = (3+54) - 20 - (54-20)/2 = 20.
            txtboxRead.SetBounds(CInt((grpRegister.Location.X + grpRegister.Width) - (txtboxSize.Width + lblUnitSize.Width) - ((grpRegister.Width - (txtboxSize.Width + lblUnitSize.Width)) / 2)), CInt(grpRegister.Location.Y + grpRegister.Height - txtboxSize.Height - ((grpRegister.Height - txtboxSize.Height) / 2)), txtboxSize.Width, txtboxSize.Height)
            lblUnitRead.SetBounds(txtboxRead.Location.X + txtboxSize.Width - 1, txtboxRead.Location.Y, lblUnitSize.Width, txtboxRead.Height)
            lblRegAddr.SetBounds(grpRegister.Location.X + grpRegister.Width - lblRegAddr.Width - 2, CInt(grpRegister.Location.Y + grpRegister.Height - (lblRegAddr.Height / 2) - 5), lblRegAddr.Width, lblRegAddr.Height)
        End If

        ToolTipRegister.SetToolTip(grpRegister, toolTip)
        ToolTipRegister.SetToolTip(txtboxWrite, toolTip)
        ToolTipRegister.SetToolTip(txtboxRead, toolTip)
    End Sub


    Public Sub ReadData()
        ReadFunc.Invoke(command, Nothing)
    End Sub
    Public Sub WriteData()
        ' CInt throws if the text is not a whole number. LostFocus normally has already snapped it
        ' to a multiple of the step.
        Dim hexValue = getHexValue(CInt(txtboxWrite.Text))
        WriteFunc.Invoke(command, hexValue)
    End Sub

    ''' <summary>
    ''' Gets the nearest value to a step. Is public so can be used externally.
    ''' Use when a user takes in a value and the value wants to be shown in the textbox.
    ''' The nearest value is the step.
    ''' </summary>
    ''' <param name="value">Value that the user entered</param>
    ''' <returns>Nearest Value</returns>
    Public Function getNearestValue(ByVal value As String) As Integer
        ' Math.Round uses banker's rounding. With step 10, "25" gives 2.5, rounds to 2, and
        ' returns 20, while "35" returns 40.
        Dim nearestValue As Integer = CInt(Math.Round(CDbl(value) / stepData, 0) * stepData)
        Return nearestValue
    End Function
    ''' <summary>
    ''' Changes the value that the user entered to a value that can be sent down. 
    ''' Divides value by step to get the value that the chip can recognize.
    ''' </summary>
    ''' <param name="value">Value that the user entered</param>
    ''' <returns>The value that the chip will recognize</returns>
    Private Function getHexValue(ByVal value As Integer) As Integer
        ' VB "/" is floating division and CInt rounds to even, so 25 with step 10 gives 2, not 3.
        Dim hexValue As Integer = CInt(value / stepData)
        Return hexValue
    End Function

    Private Sub BindData(ByVal userInstance As Object)
        ' Binds the read box's Text to the entry's Value property. Read results therefore show
        ' through the binding rather than through ReadData.
        txtboxRead.DataBindings.Add("text", userInstance, "Value")
    End Sub
    Public Sub UpdateWriteTxtBox()
        ' Copies the last read value into the write box without clamping or snapping it to the
        ' step.
        txtboxWrite.Text = txtboxRead.Text
    End Sub
    ''' <summary>
    ''' The command and the value are passed as Object. Reads pass Nothing as the value.
    ''' </summary>
    Public Delegate Sub CmdFxn(ByVal cmd As Object, ByVal val As Object)

    Private Sub btnWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnWrite.Click
        WriteData()
    End Sub

    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click
        ReadData()
    End Sub
    Private Sub txtBoxWrite_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtboxWrite.TextChanged
        ' IsNumeric decides acceptance. Assigning saveText back re-enters this handler, which then
        ' just stores the same text again.
        If IsNumeric(txtboxWrite.Text) = True Or txtboxWrite.Text = "" Then
            saveText = txtboxWrite.Text
        Else
            txtboxWrite.Text = saveText
        End If

    End Sub
    ''' <summary>
    ''' Normalises the write box: empty text, zero or a value below the minimum becomes RegMinVal,
    ''' and a value above the maximum becomes RegMaxVal. The result is then snapped to the step.
    ''' With min 10, max 100 and step 5, "47" becomes 45, "0" becomes 10 and "500" becomes 100.
    ''' </summary>
    Private Sub TextBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtboxWrite.LostFocus

        If txtboxWrite.Text = "" Then
            txtboxWrite.Text = CStr(userInfo.UserInfoValues(command).RegMinVal)
        Else
            If CDbl(txtboxWrite.Text) = 0 Or CDbl(txtboxWrite.Text) < userInfo.UserInfoValues(command).RegMinVal Then
                txtboxWrite.Text = CStr(userInfo.UserInfoValues(command).RegMinVal)
            End If
        End If
        If CDbl(txtboxWrite.Text) > userInfo.UserInfoValues(command).RegMaxVal Then
            txtboxWrite.Text = CStr(userInfo.UserInfoValues(command).RegMaxVal)
        End If

        txtboxWrite.Text = CStr(getNearestValue(txtboxWrite.Text))

    End Sub

End Class
