''' <summary>
''' Main window of a register tool for a USB-connected board. It builds four tab pages around user
''' controls that all share one Device object, and keeps the selected tab's register view in step
''' with the connection. A one-second timer polls the link through DLL.USB_Check and shows the
''' result in a status label on the menu bar. Each change of that label's text makes the current tab
''' call UpdateWrite. Switching tabs, picking another device or reconnecting sets the register map
''' for the current tab on DevClass. Only the first two tabs keep their own read timers running; the
''' others read once when shown.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' One Device instance is given to every tab control below, so the form's SetMapSel calls act
    ''' on the same object the tabs read and write through.
    ''' </summary>
    Dim DevClass As New Device(9)

    Public Enum EDITION
        USER_EDITION = 0
        BRANORIA_EDITION = 1
    End Enum

    'Tab Control Index
    Public Enum TAB_INDEX
        ''' <summary>
        ''' These values must match the order in which AddControls adds the pages. Removing the last
        ''' page in the user edition leaves indexes 0 to 2 unchanged.
        ''' </summary>
        Battery_Profile_Register = 0
        Intermediate_Register
        Extended_Command_Register
        Debug_Command_Register
    End Enum

    'User Controls
    Private cTab1 As New Tab1(DevClass)
    Private cTab2 As New Tab2(DevClass)

    Private cTab3 As New Tab3(DevClass)
    Private cTab4 As New Tab4(DevClass)

    'USB Module
    Dim usbMod As USBModule = USBModule.Instance
    ''' <summary>
    ''' Upper bound 256 gives 257 slots. GetDeviceList fills the array and returns the count kept in
    ''' numDevCon.
    ''' </summary>
    Dim listOfDevConn(256) As String


    Dim numDevCon As Integer
    Dim devSelected As String
    ''' <summary>
    ''' Uses the code returned by USB_Check: 1 means not connected and 0 means connected. Starting
    ''' at 1 shows the board as disconnected until a check succeeds.
    ''' </summary>
    Dim isFTDIConnected As Integer = 1
    ''' <summary>
    ''' 0 means the current tab's read timer still has to be started on the next connected tick; 1
    ''' means it already has been.
    ''' </summary>
    Dim isTimerStarted As Integer = 0

    Private xOrigin As DateTime

    Dim software_edition As Integer = EDITION.USER_EDITION
    Dim TabBatChargeProfile As New TabPage
    Dim TabIntReg As New TabPage
    Dim TabExtendedCommand As New TabPage
    Dim TabDebugCmdReg As New TabPage

    Dim picBRANORIALogo As New PictureBox
    Dim WithEvents lblDeviceConn As New Label
    Dim WithEvents updateDevStatusTimer As New Timer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
        'UI elements
        AddControls()

        ' Enumerates devices once at startup; the timer enumerates again while no device
        ' description is set.
        numDevCon = usbMod.GetDeviceList(listOfDevConn)

        devSelected = usbMod.DeviceDesc

        MenuStrip1.Renderer = New MyRenderer
        '''''''''''''''''''''''USB module'''''''''''''''''''''''''''''

        'timer for update registers on startup
        'run this in every 1 sec
        updateDevStatusTimer.Interval = 1000
        updateDevStatusTimer.Start()
        ' Runs the handler once now, so the status label and timers are set before the first
        ' one-second tick.
        updateDevStatus_Timer(updateDevStatusTimer, EventArgs.Empty)

            'Initial values for pentagon - Battery Tab
        cTab1.setChkBoxStatus()
        cTab2.setChkBoxStatus()

        If software_edition = EDITION.USER_EDITION Then
            ' The page was already added in AddControls, so it is taken out here while
            ' software_edition keeps its initial value.
            TabControl1.TabPages.Remove(TabDebugCmdReg)
        End If


    End Sub
    Private Sub AddControls()

        'Branoria Logo

        picBRANORIALogo.BackgroundImage = My.Resources.BRANORIA_Logo
        picBRANORIALogo.BackgroundImageLayout = ImageLayout.Stretch

        ' Same red the menu renderer uses for unselected items, so the label blends into the menu
        ' bar.
        lblDeviceConn.BackColor = Color.FromArgb(215, 10, 48)
        lblDeviceConn.Font = New Drawing.Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
        lblDeviceConn.ForeColor = Color.White
        lblDeviceConn.Text = "DEVICE STATUS"
        lblDeviceConn.TextAlign = ContentAlignment.MiddleCenter

        'Dock TabPage on Form
        Dim TabPageSize As New Size(1324, 750)

        cTab1.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom Or AnchorStyles.Top

        cTab2.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom Or AnchorStyles.Top

        cTab3.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom Or AnchorStyles.Top

        cTab4.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom Or AnchorStyles.Top

        TabBatChargeProfile.Text = "Battery Charging Profile"
        TabBatChargeProfile.AutoScroll = True
        ' Sizing the scroll area to the hosted control makes the page scroll when the window is
        ' smaller than the control.
        TabBatChargeProfile.AutoScrollMinSize = New Size(cTab1.Width, cTab1.Height)
        TabBatChargeProfile.Size = TabPageSize
        TabControl1.TabPages.Add(TabBatChargeProfile)

        TabIntReg.Text = "Intermediate Registers"
        TabIntReg.AutoScroll = True

        TabIntReg.AutoScrollMinSize = New Size(cTab2.Width, cTab2.Height)
        TabIntReg.Size = TabPageSize
        TabControl1.TabPages.Add(TabIntReg)

        'TabTab3
        TabExtendedCommand.Text = "Extended Command"
        TabExtendedCommand.AutoScroll = True
        TabExtendedCommand.AutoScrollMinSize = New Size(cTab3.Width, cTab3.Height)
        TabExtendedCommand.Size = TabPageSize
        TabControl1.TabPages.Add(TabExtendedCommand)

        TabDebugCmdReg.Text = "Debug Command"
        TabDebugCmdReg.AutoScroll = True
        TabDebugCmdReg.AutoScrollMinSize = New Size(cTab4.Width, cTab4.Height)
        TabDebugCmdReg.Size = TabPageSize
        TabControl1.TabPages.Add(TabDebugCmdReg)

        TabBatChargeProfile.Controls.Add(cTab1)
        TabIntReg.Controls.Add(cTab2)
        TabExtendedCommand.Controls.Add(cTab3)
        TabDebugCmdReg.Controls.Add(cTab4)

        'This is for updating pentagons - update pentagons of tab1 to tab3 states of tab2
        cTab1.radiobtn1S.DataBindings.Add("Checked", cTab2.radiobtn1S, "Checked")
        cTab1.radiobtn2S.DataBindings.Add("Checked", cTab2.radiobtn2S, "Checked")
        cTab1.radiobtn3S.DataBindings.Add("Checked", cTab2.radiobtn3S, "Checked")
        cTab1.radiobtn4S.DataBindings.Add("Checked", cTab2.radiobtn4S, "Checked")

        ' The logo and label are added to the form itself rather than a tab page; BringToFront
        ' below keeps them drawn over the designer's menu strip.
        Me.Controls.Add(Me.picBRANORIALogo)
        Me.Controls.Add(Me.lblDeviceConn)

        picBRANORIALogo.BringToFront()
        lblDeviceConn.BringToFront()

    End Sub
    Private Sub SetDeviceStatus(ByVal DevStat As Integer)

        ' Only 0 counts as connected; any other code, including the initial 1, shows the
        ' disconnected text in yellow.
        If (DevStat = 0) Then
            lblDeviceConn.Text = "BD99954 EVB CONNECTED"
            lblDeviceConn.ForeColor = Color.White
        Else
            lblDeviceConn.Text = "BD99954 EVB DISCONNECTED"
            lblDeviceConn.ForeColor = Color.Yellow
        End If
        
    End Sub

    Private Sub ChangeDeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeDeviceToolStripMenuItem.Click

        FormDeviceList.EnumerateList(numDevCon, listOfDevConn)

        ' Nothing changes unless a device was chosen in the list dialog. A new choice re-applies
        ' the current tab's register map, just as a tab switch does.
        If FormDeviceList.SelectedDevice <> "" Then
            devSelected = FormDeviceList.SelectedDevice
            usbMod.DeviceDesc = devSelected
            If (TabControl1.SelectedIndex = Tab_Index.Debug_Command_Register) Then
                'I2C and UART
                DevClass.SetMapSel(60, 2)
            Else
                'I2C only
                DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
            End If
        End If


    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.Show()
    End Sub

    Private Sub UserManualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserManualToolStripMenuItem.Click
        Dim filePath As String = ""

        If software_edition = EDITION.USER_EDITION Then
            ' The file is looked up in the current working directory, not the program's folder. If
            ' it is missing, OpenWithDesktop throws and the message below is shown.
            filePath = IO.Directory.GetCurrentDirectory() & "\BD99954 Software User Manual_V1.0_11172017.pdf"
        Else
            ' Any edition other than the user edition opens its own manual from the same
            ' directory.
            filePath = IO.Directory.GetCurrentDirectory() & "\BD99954 Software User Manual_V1.0_11172017_Branoria Edition.pdf"
        End If

        Try
            OpenWithDesktop(filePath)
        Catch ex As Exception
            MessageBox.Show("Cannot Find the User Manual", "USER MANUAL", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub DatasheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatasheetToolStripMenuItem.Click
        Dim url As String = "http://www.chipvendor.example/web/global/products/-/product/BD99954MWV"
        OpenWithDesktop(url)
    End Sub

    ' Mono cannot shell-open a document or an address on Unix, so there the desktop's opener is
    ' started with it, and a missing document throws as Process.Start does elsewhere.
    Private Sub OpenWithDesktop(target As String)
        If Environment.OSVersion.Platform <> PlatformID.Unix Then
            Process.Start(target)
        ElseIf target.Contains("://") OrElse IO.File.Exists(target) Then
            Process.Start("xdg-open", ControlChars.Quote & target.Replace("\", "/") & ControlChars.Quote)
        Else
            Throw New IO.FileNotFoundException(target)
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            Case Tab_Index.Battery_Profile_Register
                ' Lets the newly selected page paint before the register reads below block the UI
                ' thread.
                Application.DoEvents()
                 
                'I2C only
                DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)

                'Start reading registers
                cTab1.read_registersTimer.Start()
                ' Reads once at once instead of waiting for the timer's first tick. The other
                ' tab's timer is then stopped, so only one tab polls.
                cTab1.read_registers_timer(cTab1.read_registersTimer, EventArgs.Empty)
                'Initial values for pentagon -initial values for the pushbuttons

                cTab1.setChkBoxStatus()
                Call cTab1.UpdateWrite()

                cTab2.read_registersTimer.Stop()

            Case Tab_Index.Intermediate_Register
                Application.DoEvents()
                
                'I2C only
                DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
                
                'Start reading registers
                cTab2.read_registersTimer.Start()
                cTab2.read_registers_timer(cTab2.read_registersTimer, EventArgs.Empty)

                cTab2.setChkBoxStatus()
                Call cTab2.UpdateWrite()

                cTab1.read_registersTimer.Stop()

            Case Tab_Index.Extended_Command_Register
                Application.DoEvents()

                'I2C only
                DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)

                ' This tab has no polling timer; it reads all registers once on each visit.
                cTab3.BatchRead()
                Call cTab3.UpdateWrite()

                cTab1.read_registersTimer.Stop()
                cTab2.read_registersTimer.Stop()


            Case Tab_Index.Debug_Command_Register
                Application.DoEvents()
               
                'I2C and UART
                DevClass.SetMapSel(60, 2)
                ' This page uses a different map selection from the other three before its single
                ' batch read.
                cTab4.BatchRead()
                Call cTab4.UpdateWrite()

                cTab1.read_registersTimer.Stop()
                cTab2.read_registersTimer.Stop()

        End Select
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        picBRANORIALogo.Size = New Size(225, MenuStrip1.Height)
        lblDeviceConn.Size = New Size(300, MenuStrip1.Height) 

        ' Centres the logo on the form. For example, a width of 1400 gives (1400 - 225) / 2 =
        ' 587.5, which rounds to 588 when stored as Integer. The label sits 2 pixels from the
        ' right edge, at 1400 - 300 - 2 = 1098.
        picBRANORIALogo.SetBounds((Me.Width - picBRANORIALogo.Width) / 2, picBRANORIALogo.Location.Y, picBRANORIALogo.Width, picBRANORIALogo.Height)

        lblDeviceConn.SetBounds(Me.Width - lblDeviceConn.Width - 2, picBRANORIALogo.Location.Y, lblDeviceConn.Width, lblDeviceConn.Height) 
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The first page may already be selected, and then setting it raises no
        ' SelectedIndexChanged. Passing through the second page makes the handler run for both.
        ' The final switch back leaves the first tab's timer running and the second tab's timer
        ' stopped.
        TabControl1.SelectedTab = TabBatChargeProfile
        TabControl1.SelectedTab = TabIntReg
        TabControl1.SelectedTab = TabBatChargeProfile

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cTab1.read_registersTimer.Dispose()
        cTab2.read_registersTimer.Dispose()

        cTab1.read_registersTimer.Stop()
        cTab2.read_registersTimer.Stop()
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Runs after the form has closed, so the tabs have stopped using DevClass before its log
        ' is closed.
        DevClass.CloseLog()

    End Sub

    Private Sub lblDeviceConn_TextChanged(sender As Object, e As EventArgs) Handles lblDeviceConn.TextChanged

        ' Fires whenever SetDeviceStatus changes the label text, so each connect or disconnect
        ' refreshes the visible tab through UpdateWrite.
        Select Case TabControl1.SelectedIndex
            Case Tab_Index.Battery_Profile_Register
                Call cTab1.UpdateWrite()
            Case Tab_Index.Intermediate_Register
                Call cTab2.UpdateWrite()

            Case Tab_Index.Extended_Command_Register
                Call cTab3.UpdateWrite()

            Case Tab_Index.Debug_Command_Register
                Call cTab4.UpdateWrite()

        End Select
    End Sub

    'update ftdi isconnected - timer
    Private Sub updateDevStatus_Timer(sender As Object, e As EventArgs) Handles updateDevStatusTimer.Tick

        ' Static keeps its value between ticks. It becomes 1 once a disconnect has been seen, so
        ' that the map is re-applied on the next connection.
        Static started As Integer = 0

        If devSelected = Nothing Then
            numDevCon = usbMod.GetDeviceList(listOfDevConn)
            devSelected = usbMod.DeviceDesc
        End If

        'check if device is connected - update isFTDIConnected
        Try
            ' If the check throws, the previous status is kept and the label is unchanged.
            isFTDIConnected = DLL.USB_Check(devSelected)
        Catch ex As Exception

        End Try


        If isFTDIConnected = 1 Then
            '1 is not connected

            Select Case TabControl1.SelectedIndex
                Case Tab_Index.Battery_Profile_Register
                    cTab1.read_registersTimer.Stop()

                Case Tab_Index.Intermediate_Register
                    cTab2.read_registersTimer.Stop()
            End Select

            isTimerStarted = 0
            ' For example, tick 1 is disconnected and sets started to 1. Tick 2 is connected, so
            ' it re-applies the map, starts the tab's timer and clears the flags. Tick 3, still
            ' connected, does nothing here.
            started = 1
        Else
            '0 is connected
            If isTimerStarted = 0 Then
                ' On the first connection after startup started is still 0, so the map set by the
                ' tab handler is kept as it is.
                If started = 1 Then
                    If (TabControl1.SelectedIndex = Tab_Index.Debug_Command_Register) Then
                        'I2C and UART
                        DevClass.SetMapSel(60, 2)
                    Else
                        'I2C only
                        DevClass.SetMapSel(0, BD99954_GlobalDev.BDPage.Page1)
                    End If

                End If
                Select Case TabControl1.SelectedIndex
                    Case Tab_Index.Battery_Profile_Register
                        cTab1.read_registersTimer.Start()

                    Case Tab_Index.Intermediate_Register
                        cTab2.read_registersTimer.Start()

                End Select
                isTimerStarted = 1
                started = 0
            End If

        End If

        'Update labels on Form
        SetDeviceStatus(isFTDIConnected)
        ' Lets the label repaint right away, even while register reads keep the UI thread busy.
        Application.DoEvents()

    End Sub

    Public Class MyRenderer
        Inherits ToolStripProfessionalRenderer

        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
            MyBase.OnRenderMenuItemBackground(e)

            Dim rc As New Rectangle(Point.Empty, e.Item.Size)
            ' Paints over the base background for each menu item: maroon while hovered or
            ' selected, and otherwise the status label's red.
            Dim cr As Color = IIf(e.Item.Selected, Color.Maroon, Color.FromArgb(215, 10, 48))
            Using brush As New SolidBrush(cr)
                e.Graphics.FillRectangle(brush, rc)
            End Using
        End Sub

    End Class

End Class
