Public Class SplashScreen

    Private WithEvents update_image As New Timer

    Enum Battery_State As Integer
        Low = 0
        Medium_Low = 1
        Average = 2
        Medium_High = 3
        High = 4
    End Enum

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.AllowTransparency = True
        ' White pixels, including the form background and any white in the battery images, are
        ' drawn see-through, so only the picture and caption show.
        Me.TransparencyKey = Color.White
        Me.BackColor = Color.White
        update_image.Interval = 500
        picboxBatteryState.BackgroundImageLayout = ImageLayout.Stretch
        update_image.Start()
        '-------------------
        update_image_Tick(update_image, EventArgs.Empty)
    End Sub


    Private Sub update_image_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles update_image.Tick
        ' Static keeps the step between ticks.
        Static selector As Integer = Battery_State.Low
        ' Each resource read makes a new bitmap, so the one shown before is released below.
        Dim shownImage As Image = picboxBatteryState.BackgroundImage

        Select Case selector
            Case Battery_State.Low
                picboxBatteryState.BackgroundImage = My.Resources.Battery11
            Case Battery_State.Medium_Low
                picboxBatteryState.BackgroundImage = My.Resources.Battery33
            Case Battery_State.Average
                picboxBatteryState.BackgroundImage = My.Resources.Battery55
            Case Battery_State.Medium_High
                picboxBatteryState.BackgroundImage = My.Resources.Battery77
            Case Battery_State.High
                picboxBatteryState.BackgroundImage = My.Resources.Battery100
        End Select
        If shownImage IsNot Nothing Then
            shownImage.Dispose()
        End If

        selector += 1

        ' Wraps after High back to Low; five steps at 500 ms make a 2.5 second cycle.
        If selector = 5 Then
            selector = 0
        End If

    End Sub

    ''' <summary>
    ''' The timer is not one of the form's components, so it is released with the form here.
    ''' </summary>
    Private Sub SplashScreen_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        update_image.Dispose()
    End Sub

End Class
