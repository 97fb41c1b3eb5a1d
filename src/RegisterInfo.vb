' Holds the fixed description of one hardware register: its command name, address, the first and
' last bit it occupies, and an initial value. All of these are set once through the constructor
' and exposed read-only, except the nested bit range, whose ends stay settable.
Option Explicit On 
Option Strict On
Public Class RegisterInfo


    Private regCmd As String
    Private regAddr As Byte
    Private regBitAssign As cAssignBit
    Private regInit As UInt16

    ''' <summary>
    ''' Gets the command for this register info.
    ''' </summary>
    Public ReadOnly Property Command() As String
        Get
            Return regCmd
        End Get
    End Property

    ''' <summary>
    ''' Gets the register address
    ''' </summary>
    Public ReadOnly Property RegisterAddress() As Byte
        Get
            Return regAddr
        End Get
    End Property

    Public ReadOnly Property AssignBit() As cAssignBit
        Get
            Return regBitAssign
        End Get

    End Property

    Public ReadOnly Property InitValue() As UInt16
        Get
            Return regInit
        End Get
    End Property

#Region "Constructor"
    ''' <summary>
    ''' bitAssign must have at least two elements, holding the first and last bit as numeric
    ''' strings. CByte throws if either is not a number from 0 to 255. init defaults to 0.
    ''' </summary>
    Public Sub New(ByVal cmd As String, ByVal addr As Byte, ByVal bitAssign() As String, Optional ByVal init As UInt16 = 0)

        regCmd = cmd
        regAddr = addr

        regBitAssign = New cAssignBit(CByte(bitAssign(0)), CByte(bitAssign(1)))

        regInit = init
    End Sub

#End Region

    ''' <summary>
    ''' Pairs the lowest and highest bit positions of a field. Unlike RegisterInfo, both ends can be
    ''' changed after construction.
    ''' </summary>
    Public Class cAssignBit
        Private bitLow As Byte
        Private bitHigh As Byte

        Public Property bitFirst() As Byte
            Get
                Return bitLow
            End Get

            Set(ByVal value As Byte)
                bitLow = value
            End Set
        End Property

        Public Property bitLast() As Byte
            Get
                Return bitHigh
            End Get

            Set(ByVal value As Byte)
                bitHigh = value
            End Set
        End Property

#Region "Constructor"

        Public Sub New(ByVal FirstBit As Byte, ByVal LastBit As Byte)

            bitLow = FirstBit
            bitHigh = LastBit

        End Sub

#End Region
    End Class 'end cAssignBit
End Class
