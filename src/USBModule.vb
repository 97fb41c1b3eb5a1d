' Turns the native calls into I2C register writes and reads on one selected device, using a
' six-byte request header: an opcode, three length or zero bytes, a slave address, and a register
' or register count. Instance creates one shared object on first use. GetDeviceList picks the
' first device as the target that all four transfer methods send to. Native exceptions are caught,
' so failures show up as a zero or unchanged return value.
Imports System.Runtime.InteropServices
Public Class USBModule


    Const HANDLE As Integer = 0

    'SYTATEC
    Private Const OPCODE_WRITE As Byte = &HF0
    Private Const OPCODE_READ As Byte = &HFE
    Private Const OPCODE_BATCHREAD As Byte = &HFD
    Private Const OPCODE_BATCHWRITE As Byte = &HFC
    Private Const Freq_400k As Byte = &H1
    Private Const Freq_100k As Byte = &H0

    Private Shared FInstance As USBModule = Nothing

    Dim SelectedDevice As String
    Dim numDevConnected As Integer = 0

    Public Shared ReadOnly Property Instance() As Object
        Get
            If FInstance Is Nothing Then
                FInstance = New USBModule
            End If
            Return FInstance
        End Get
    End Property

    Public Property DeviceDesc() As String
        Get
            Return SelectedDevice
        End Get
        Set(ByVal value As String)
            SelectedDevice = value
        End Set
    End Property


    ''' <summary>
    ''' Callers must leave indices 0 to 5 free for the header and place writeLen payload bytes from
    ''' index 6. Six is added to cover the header, so the default of 2 sends 8 bytes.
    ''' </summary>
    Public Function WriteI2C(Slave_Addr As Byte, Reg_Addr As Byte, ByRef writeData() As Byte, Optional ByVal writeLen As Integer = 2) As Integer
        Dim lLength As Integer = 0
        Dim lStartAddress As Byte = 0

        ' Shifts the 7-bit address into the upper bits and clears bit 0, so slave &H50 becomes
        ' &HA0.
        lStartAddress = (Slave_Addr << 1) And &HFE

        writeData(0) = OPCODE_WRITE
        writeData(1) = 0
        writeData(2) = 0
        writeData(3) = 0
        writeData(4) = lStartAddress
        writeData(5) = Reg_Addr
        writeLen = writeLen + 6

        Try
            lLength = DLL.USB_Send(HANDLE, writeData(0), writeLen, SelectedDevice)
        Catch ex As Exception

        End Try
        Return lLength
    End Function

    Public Function ReadI2C(Slave_Addr As Byte, Reg_Addr As Byte, ByRef DataRead() As Byte, readLen As Integer) As UShort
        Dim rLength As UShort = 0
        Dim i As Integer = 0
        ' Only the six header bytes are filled. readLen goes into byte 2, so it must fit in 0 to
        ' 255.
        Dim readData(256) As Byte

        readData(0) = OPCODE_READ
        readData(1) = 0
        readData(2) = readLen
        readData(3) = 0
        readData(4) = Slave_Addr
        readData(5) = Reg_Addr


        Try
            ' Only the header is sent, and its return is ignored; the reply count comes from
            ' USB_Read.
            DLL.USB_Send(HANDLE, readData(0), 6, SelectedDevice)
            rLength = DLL.USB_Read(HANDLE)

            ' A zero count skips the loop. A reply longer than DataRead, or a failed call, returns
            ' 0, so no caller takes unfilled entries for data.
            For i = 0 To rLength - 1
                DataRead(i) = DLL.ReadData(i)
            Next


        Catch ex As Exception
            rLength = 0
        End Try

        Return rLength
    End Function

    Public Function WriteBatchI2C(RegAddr() As Byte, dataArr() As Byte) As Integer
        Dim lLength As Integer = 0

        dataArr(0) = OPCODE_BATCHWRITE
        dataArr(1) = 0
        dataArr(2) = 0
        dataArr(3) = 0
        ' On entry dataArr(4) holds the 7-bit slave address, which is replaced by its shifted form
        ' as in WriteI2C.
        dataArr(4) = (dataArr(4) << 1) And &HFE 'Starting I2C address
        dataArr(5) = RegAddr.Count


        Try
            ' Length 0 is passed, and the registers travel as the separate array argument, with
            ' their count in byte 5.
            lLength = DLL.USB_Send(HANDLE, dataArr(0), 0, SelectedDevice, RegAddr)
        Catch ex As Exception

        End Try

        Return lLength
    End Function

    Public Function ReadBatchI2C(Slave_Addr As Byte, RegAddr() As Byte, ByRef DataRead() As Byte, readLen As Integer) As UShort
        Dim rLength As UShort = 0
        Dim i As Integer = 0
        Dim readData(256) As Byte

        readData(0) = OPCODE_BATCHREAD
        readData(1) = 0
        readData(2) = readLen
        readData(3) = 0
        readData(4) = Slave_Addr
        readData(5) = RegAddr.Count

        Try
            DLL.USB_Send(HANDLE, readData(0), 0, SelectedDevice, RegAddr)
            rLength = DLL.USB_Read(HANDLE)

            For i = 0 To rLength - 1
                DataRead(i) = DLL.ReadData(i)
            Next

        Catch ex As Exception
            rLength = 0
        End Try

        Return rLength
    End Function
    Public Function GetDeviceList(ByRef listOfDevice() As String) As Integer
        Dim i As Integer = 0

        Try
            numDevConnected = DLL.USB_GetDeviceDesc()
            For i = 0 To numDevConnected - 1
                listOfDevice(i) = Marshal.PtrToStringAnsi(DLL.USB_GetDeviceList(i))
            Next

            ' The first name becomes the target for later transfers. If this line or a native call
            ' throws, the exception is swallowed and the last stored count is returned.
            DeviceDesc = listOfDevice(0) 'Default initialisation
        Catch ex As Exception

        End Try

        Return numDevConnected
    End Function
End Class
