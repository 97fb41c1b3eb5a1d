''' <summary>
''' Starting from &amp;HFFFF, SetVal(0, 4, 7) clears bits 4 to 7 to give &amp;HFF0F and a value of 3
''' sets them to give &amp;HFF3F; with False it returns the field alone, &amp;H30, and the next flag
''' stores &amp;H1234 whole.
''' </summary>
Public Class RegisterTests
    <Fact>
    Public Sub SetValMasksTheFieldIntoTheStoredValue()
        Dim reg As New Register(&H10, &HFFFF)
        Assert.Equal(&HFF0F, CInt(reg.SetVal(0, 4, 7)))
        Assert.Equal(&HFF3F, CInt(reg.SetVal(&H3, 4, 7)))
        Assert.Equal(&H30, CInt(reg.SetVal(&H3, 4, 7, False)))
        Assert.Equal(&H1234, CInt(reg.SetVal(&H1234, 4, 7, False, True)))
        Assert.Equal(&H1234, CInt(reg.RegValue))
    End Sub
End Class
