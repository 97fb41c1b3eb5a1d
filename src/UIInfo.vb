' Holds one register setting for display and editing. Its prompt text, command code, register
' address, step, unit, range and read-only flag are fixed at construction, while Value, HexValue
' and WriteValue can change. Each setter stores the value, then raises PropertyChanged with the
' property name followed by that property's own Changed event, so bound controls refresh. Setting
' Value also sets HexValue, so every Value change notifies for both.
Imports System.ComponentModel

Public Class UIInfo
    Implements INotifyPropertyChanged

    Dim promptText As String
    Dim cmd As String
    Dim dataStep As Integer
    Dim dataUnit As String
    Dim dataValue As Integer
    Dim hexVal As Integer
    Dim writeVal As Integer
    Dim writeHexVal As Integer
    Dim dataMaxVal As Integer
    Dim dataMinVal As Integer
    Dim isReadOnly As Boolean
    Dim regAddress As Byte

    Public ReadOnly Property ToolTipText() As String
        Get
            Return promptText
        End Get
    End Property

    Public ReadOnly Property Command() As String
        Get
            Return cmd
        End Get
    End Property

    Public ReadOnly Property RegisterAddress() As Byte
        Get
            Return regAddress
        End Get
    End Property

    Public ReadOnly Property StepData() As Integer
        Get
            Return dataStep
        End Get
    End Property

    Public ReadOnly Property Unit() As String
        Get
            Return dataUnit
        End Get
    End Property

    Public Property WriteValue() As Integer
        Get
            Return writeVal
        End Get
        Set(value As Integer)
            writeVal = value
            ' No equality check is made, so assigning the same number still raises both events.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("WriteValue"))
            RaiseEvent WriteValueChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return dataValue
        End Get
        Set(val As Integer)
            dataValue = val
            ' The Integer is implicitly converted to a String here and back to an Integer in the
            ' HexValue setter. For example, 255 becomes "255", is stored as 255, and HexValue then
            ' reads "FF".
            HexValue = val
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property HexValue() As String
        Get
            ' Hex renders negative numbers in two's complement, so -1 reads "FFFFFFFF".
            Return Hex(hexVal)
        End Get
        Set(value As String)
            hexVal = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HexValue"))
            RaiseEvent HexValueChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public ReadOnly Property RegMaxVal() As Integer
        Get
            Return dataMaxVal
        End Get
    End Property

    Public ReadOnly Property RegMinVal() As Integer
        Get
            Return dataMinVal
        End Get
    End Property

    ''' <summary>
    ''' Returns True when the register is read-only.
    ''' </summary>
    Public ReadOnly Property ReadWriteProp() As Boolean
        Get
            Return isReadOnly
        End Get
    End Property

    ''' <summary>
    ''' Fields are set directly, so no change events fire here. hexVal and writeVal start at 0, so
    ''' HexValue reads "0" until Value is assigned.
    ''' </summary>
    Public Sub New(ByVal text As String, ByVal cmdCode As String, RegAddr As Byte, ByVal steps As Integer, ByVal unit As String, ByVal val As Integer, ByVal MaxVal As Integer, ByVal MinVal As Integer, Optional ByVal RegReadOnly As Boolean = False)
        promptText = text
        cmd = cmdCode
        dataStep = steps
        dataUnit = unit
        dataValue = val
        dataMaxVal = MaxVal
        dataMinVal = MinVal
        isReadOnly = RegReadOnly
        regAddress = RegAddr
    End Sub
    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Raised beside PropertyChanged for bindings that follow a property's own Changed event, as
    ''' Mono's do.
    ''' </summary>
    Public Event ValueChanged As EventHandler
    Public Event HexValueChanged As EventHandler
    Public Event WriteValueChanged As EventHandler
End Class
