Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's classes as its start does: from the output folder, where the CSV files and
''' the adapter stand-in lie, with the stand-in's default adapter EVB0 selected.
''' </summary>
Public Module TestEnv
    Public Const AdapterList As String = "USB_DATA2XS_DEVICES"

    Public Sub Prepare()
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Environment.SetEnvironmentVariable(AdapterList, Nothing)
        DirectCast(USBModule.Instance, USBModule).DeviceDesc = "EVB0"
    End Sub

    ''' <summary>
    ''' The transaction log that every Device writes.
    ''' </summary>
    Public ReadOnly Property LogPath As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\OutputLog.csv"
        End Get
    End Property

    Public Function Field(owner As Object, name As String) As Object
        Return owner.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    ''' <summary>
    ''' Closes the form's transaction log, as closing the window does, so the next Device can open it.
    ''' </summary>
    Public Sub CloseLog(form As Form1)
        DirectCast(Field(form, "DevClass"), Device).CloseLog()
    End Sub

    Public Function Descendants(Of T As Control)(parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(Descendants(Of T)(child))
        Next
        Return found
    End Function
End Module
