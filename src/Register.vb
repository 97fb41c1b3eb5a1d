''' <summary>
''' Holds one register's fixed address and its current 16-bit value. SetVal writes a value into a
''' bit range: MaskingBit builds an inverted field mask, and MaskData merges the new field into the
''' stored value, so each write keeps the bits set by earlier writes.
''' </summary>
Public Class Register
    Private regAddr As Byte
    Private regVal As UInt16
    Private regInfo As RegisterInfoFactory

    Public ReadOnly Property RegAddress() As Byte
        Get
            Return regAddr
        End Get

    End Property

    Public Property RegValue() As UInt16
        Get
            Return regVal
        End Get
        Set(ByVal value As UInt16)
            regVal = value
        End Set
    End Property

    Public Function SetVal(ByVal regValue As UInt16, ByVal strtBit As Byte, ByVal lstBit As Byte, Optional ByVal CheckExistVal As Boolean = True, Optional ByVal isActualVal As Boolean = False) As UInt16
        Dim BitMaskValue As UInt16
        Dim MaskedData As Integer

        If CheckExistVal Then
            ' Bits strtBit to lstBit, inclusive, are replaced; for example, with a stored value of
            ' &H1234, writing 5 into bits 4 to 7 gives &H1254.
            BitMaskValue = MaskingBit(strtBit, lstBit)

            'clear bit
            MaskedData = MaskData(regValue, strtBit, BitMaskValue)

        Else
            ' Without the merge, the shifted value replaces the whole register and the old bits
            ' are lost.
            MaskedData = regValue << strtBit
        End If

        If isActualVal Then
            ' A raw write stores regValue unshifted and takes precedence over both branches above.
            MaskedData = regValue
        End If


        regVal = CUShort(MaskedData)

        Return regVal

    End Function

    Public Sub New(ByVal addr As Byte, ByVal initValue As UInt16)
        regInfo = RegisterInfoFactory.Instance
        regAddr = addr
        regVal = initValue
    End Sub

    Private Function MaskingBit(ByVal strtBit As Byte, ByVal lstBit As Byte) As UInt16
        Dim BitLength As Byte
        Dim MaskedBit As UInt16

        BitLength = CByte(lstBit - strtBit) + 1

        MaskedBit = CUShort(2 ^ BitLength - 1)

        ' Zeros mark the field and ones the rest: bits 4 to 7 give &HF0, inverted to &HFF0F.
        MaskedBit = CUShort(MaskedBit << strtBit Xor &HFFFF)

        Return MaskedBit
    End Function

    Private Function MaskData(ByVal registerVal As UInt16, ByVal strtBit As Byte, ByVal MaskBit As UInt16) As UInt16

        Dim curRegValue As UInt16
        Dim InitValMasking As UInt16

        curRegValue = regVal

        InitValMasking = curRegValue And MaskBit

        'shift the register value, keeping only the bits of the field
        registerVal = (registerVal << (strtBit And &HF)) And (MaskBit Xor &HFFFF)


        'combine the shifted value with the current value outside the bit range
        registerVal = registerVal Or InitValMasking

        Return registerVal
    End Function

End Class
