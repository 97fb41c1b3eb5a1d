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
        ' The shared register values and cell selection as the program starts with them.
        Dim userInfo = DirectCast(UIFactory.Instance, UIFactory)
        userInfo.SelRadioIndex = 1
        For Each info In userInfo.UserInfoValues.Values
            info.Value = 0
            info.WriteValue = 0
        Next
    End Sub

    ''' <summary>
    ''' The transaction log that every Device writes.
    ''' </summary>
    Public ReadOnly Property LogPath As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\OutputLog.csv"
        End Get
    End Property

    ''' <summary>
    ''' A private field of the program's class, or the property VB makes of a WithEvents field.
    ''' </summary>
    Public Function Field(owner As Object, name As String) As Object
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim prop = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return prop.GetValue(owner)
        Return owner.GetType().GetField(name, flags).GetValue(owner)
    End Function

    ''' <summary>
    ''' Clicks a button of a window that the test does not show, where PerformClick does nothing.
    ''' </summary>
    Public Sub Click(button As ButtonBase)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Public Sub Invoke(owner As Object, name As String)
        owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(owner, Nothing)
    End Sub

    ''' <summary>
    ''' Closes the form's log and stops its polling, which the program ends only with the process.
    ''' </summary>
    Public Sub Retire(form As Form1)
        DirectCast(Field(form, "DevClass"), Device).CloseLog()
        DirectCast(Field(form, "updateDevStatusTimer"), Timer).Stop()
        DirectCast(Field(form, "cTab1"), Tab1).read_registersTimer.Stop()
        DirectCast(Field(form, "cTab2"), Tab2).read_registersTimer.Stop()
    End Sub

    ''' <summary>
    ''' Answers OK to every message box that Mono opens until the returned timer is disposed.
    ''' </summary>
    Public Function AnswerMessageBoxes() As Timer
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    box.DialogResult = DialogResult.OK
                Next
            End Sub
        answer.Start()
        Return answer
    End Function

    ''' <summary>
    ''' Chooses a file in the next file dialog that Mono opens, as a user types its path and clicks
    ''' Open.
    ''' </summary>
    Public Function AnswerFileDialog(path As String) As Timer
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                If dialog Is Nothing Then Return
                answer.Stop()
                Descendants(Of ComboBox)(dialog).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                Descendants(Of Button)(dialog).First(Function(b) b.Text = "Open").PerformClick()
            End Sub
        answer.Start()
        Return answer
    End Function

    Public Function Descendants(Of T As Control)(parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(Descendants(Of T)(child))
        Next
        Return found
    End Function
End Module
