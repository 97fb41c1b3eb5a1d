Public Class bitButton
    ''' <summary>
    ''' A positive Value sets the bit and the negated Value clears it.
    ''' </summary>
    Public Delegate Sub SetFxn(ByVal Value As Integer)

    Private setRegVal As SetFxn

    Private command As String
    Private bitValue As Integer
    Private readProp As Boolean

    Public ReadOnly Property Value As Integer
        Get
            Return bitValue
        End Get
    End Property

    ''' <summary>
    ''' bitVal must be nonzero, because its sign is what tells setting from clearing.
    ''' </summary>
    Public Sub New(ByVal bitVal As Integer, ByVal setFunc As SetFxn)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        chkboxBit.Size = New Size(113 + 26, 34 + 8)

        bitValue = bitVal
        setRegVal = setFunc

    End Sub

    Public Sub SetBitStatus(ByVal CheckStatus As Boolean)
        chkboxBit.Checked = CheckStatus
    End Sub

    Public Sub ChangeBit(ByVal cmd As String, ByVal bitDesc As String, ByVal isReadOnly As Boolean)
        chkboxBit.Text = cmd
        readProp = isReadOnly
        ' A click on a read-only bit leaves it as it is.
        chkboxBit.AutoCheck = Not isReadOnly
        ToolTipBitDesc.SetToolTip(chkboxBit, bitDesc)

        If (isReadOnly) Then
            chkboxBit.BackColor = SystemColors.ScrollBar
            chkboxBit.ForeColor = Color.Black
        Else
            chkboxBit.BackColor = SystemColors.Control
            chkboxBit.ForeColor = SystemColors.ControlText
        End If
        ShowBitStatus(chkboxBit, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Mono draws a checked box in its BackColor and paints CheckedBackColor on the focused box
    ''' whether it is checked or not, so both take the colour of the bit's state.
    ''' </summary>
    Private Sub ShowBitStatus(sender As Object, e As EventArgs) Handles chkboxBit.CheckedChanged
        Dim statusColor = If(chkboxBit.Checked, Color.GreenYellow, If(readProp, SystemColors.ScrollBar, SystemColors.Control))
        chkboxBit.BackColor = statusColor
        chkboxBit.FlatAppearance.CheckedBackColor = statusColor
    End Sub

    ''' <summary>
    ''' This handles Click, not CheckedChanged, so SetBitStatus never calls setRegVal. A read-only
    ''' bit never calls it.
    ''' </summary>
    Private Sub chkboxBit_CheckedChanged(sender As Object, e As EventArgs) Handles chkboxBit.Click
        If (readProp) Then
            Return
        End If
        If (chkboxBit.Checked) Then
            setRegVal.Invoke(bitValue)
        Else
            setRegVal.Invoke(-bitValue)
        End If

    End Sub
End Class
