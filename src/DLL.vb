' Declares platform-invoke entry points into a native USB library, with strings marshalled as ANSI
' and the last Win32 error recorded after each call. USBModule uses them in a fixed order: send a
' request buffer, read back a byte count, then fetch each returned byte by index.
Imports System.Runtime.InteropServices

Module DLL

    'SYTATEC specific functions

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_Init(ByVal desc As String) As Integer
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function download() As Integer
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_Check(ByVal desc As String) As Integer
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_Close(ByVal handle As Integer) As Integer
    End Function

    ''' <summary>
    ''' The ByRef Byte parameter lets callers pass the first element of a byte array, so the native
    ''' side receives the address of the buffer's start rather than a single value.
    ''' </summary>
    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_Send(ByVal handle As Integer, ByRef writeData As Byte, ByVal writeLen As Integer, devDesc As String, Optional RegAddrList As Byte() = Nothing) As Integer
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_Read(ByVal handle As Integer) As UShort
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function ReadData(ByVal readIndex As Byte) As Byte
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_GetDeviceDesc() As Integer
    End Function

    <DllImport("USB_data2xS.DLL", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Function USB_GetDeviceList(index As Byte) As IntPtr
    End Function

End Module
