''' <summary>
''' Shows a named status light for one bit field of a value: CheckBitVal shifts the value right by
''' the bit position, masks it, and shows green only when the result equals the expected value,
''' otherwise red.
''' </summary>
Public Class Indicator

    Private BitGoodVal As Integer
    Private BitName As String
    Private BitPosition As Byte
    Private BitMask As Integer

    Public Sub New(ByVal GoodValue As Integer, ByVal Name As String, ByVal bitPos As Byte, ByVal mask As Integer)

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        lblBitName.Text = Name
        BitGoodVal = GoodValue
        BitName = Name
        BitPosition = bitPos
        BitMask = mask

    End Sub

    Public Sub CheckBitVal(ByVal value As Integer)


        value = value >> BitPosition And BitMask


        If value = BitGoodVal Then
            icoBitStatus.Image = My.Resources.green
        Else
            icoBitStatus.Image = My.Resources.red
        End If
    End Sub
End Class
