''' <summary>
''' Settings of the BD99954 shared by the tabs.
''' </summary>
Public Class BD99954_GlobalDev
    ''' <summary>
    ''' Map pages written to MAP_SET by Device.SetMapSel; page 1 is I2C only.
    ''' </summary>
    Public Enum BDPage
        Page1 = 1
    End Enum
End Class
