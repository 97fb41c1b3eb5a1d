<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tab1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel11 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel12 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel3 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel4 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel5 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel6 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel7 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel8 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel9 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel10 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.txtboxIBAT = New System.Windows.Forms.TextBox()
        Me.txtboxVBAT = New System.Windows.Forms.TextBox()
        Me.txtboxVSYS = New System.Windows.Forms.TextBox()
        Me.txtboxVPRE = New System.Windows.Forms.TextBox()
        Me.txtboxVFAST = New System.Windows.Forms.TextBox()
        Me.ToolTipSelector = New System.Windows.Forms.ToolTip(Me.components)
        Me.chartBatChg = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.txtboxITRICH = New System.Windows.Forms.TextBox()
        Me.txtboxIPRECH = New System.Windows.Forms.TextBox()
        Me.txtboxICHG = New System.Windows.Forms.TextBox()
        Me.txtboxITERM = New System.Windows.Forms.TextBox()
        Me.lblVSYS = New System.Windows.Forms.Label()
        Me.lblVPRE = New System.Windows.Forms.Label()
        Me.lblVFAST = New System.Windows.Forms.Label()
        Me.lblITRICH = New System.Windows.Forms.Label()
        Me.lblIPRECH = New System.Windows.Forms.Label()
        Me.lblICHG = New System.Windows.Forms.Label()
        Me.lblITERM = New System.Windows.Forms.Label()
        Me.lblTRICKLE = New System.Windows.Forms.Label()
        Me.lblPRE = New System.Windows.Forms.Label()
        Me.lblFAST = New System.Windows.Forms.Label()
        Me.lblDONE = New System.Windows.Forms.Label()
        Me.lblCC = New System.Windows.Forms.Label()
        Me.lblCV = New System.Windows.Forms.Label()
        Me.lblVBAT = New System.Windows.Forms.Label()
        Me.lblIBAT = New System.Windows.Forms.Label()
        Me.lblUnitVSYS = New System.Windows.Forms.Label()
        Me.lblUnitVBAT = New System.Windows.Forms.Label()
        Me.lblUnitVPRE = New System.Windows.Forms.Label()
        Me.lblUnitVFAST = New System.Windows.Forms.Label()
        Me.lblUnitIBAT = New System.Windows.Forms.Label()
        Me.lblUnitICHG = New System.Windows.Forms.Label()
        Me.lblUnitIPRE = New System.Windows.Forms.Label()
        Me.lblUnitITRICH = New System.Windows.Forms.Label()
        Me.lblUnitLegIBAT = New System.Windows.Forms.Label()
        Me.lblRed = New System.Windows.Forms.Label()
        Me.lblGreen = New System.Windows.Forms.Label()
        Me.lblBlue = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtboxLegVBAT = New System.Windows.Forms.TextBox()
        Me.txtboxLegIBAT = New System.Windows.Forms.TextBox()
        Me.txtboxLegVSYS = New System.Windows.Forms.TextBox()
        Me.lblUnitLegVSYS = New System.Windows.Forms.Label()
        Me.lblUnitLegVBAT = New System.Windows.Forms.Label()
        CType(Me.chartBatChg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtboxIBAT
        '
        Me.txtboxIBAT.BackColor = System.Drawing.Color.White
        Me.txtboxIBAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxIBAT.Location = New System.Drawing.Point(569, 52)
        Me.txtboxIBAT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxIBAT.MaxLength = 5
        Me.txtboxIBAT.Name = "txtboxIBAT"
        Me.txtboxIBAT.ReadOnly = True
        Me.txtboxIBAT.Size = New System.Drawing.Size(55, 15)
        Me.txtboxIBAT.TabIndex = 30
        Me.txtboxIBAT.Text = "00000"
        Me.txtboxIBAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxVBAT
        '
        Me.txtboxVBAT.BackColor = System.Drawing.Color.White
        Me.txtboxVBAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxVBAT.Location = New System.Drawing.Point(569, 20)
        Me.txtboxVBAT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxVBAT.MaxLength = 5
        Me.txtboxVBAT.Name = "txtboxVBAT"
        Me.txtboxVBAT.ReadOnly = True
        Me.txtboxVBAT.Size = New System.Drawing.Size(55, 15)
        Me.txtboxVBAT.TabIndex = 29
        Me.txtboxVBAT.Text = "00000"
        Me.txtboxVBAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxVSYS
        '
        Me.txtboxVSYS.BackColor = System.Drawing.Color.White
        Me.txtboxVSYS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxVSYS.Location = New System.Drawing.Point(569, 84)
        Me.txtboxVSYS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxVSYS.MaxLength = 5
        Me.txtboxVSYS.Name = "txtboxVSYS"
        Me.txtboxVSYS.ReadOnly = True
        Me.txtboxVSYS.Size = New System.Drawing.Size(55, 15)
        Me.txtboxVSYS.TabIndex = 31
        Me.txtboxVSYS.Text = "00000"
        Me.txtboxVSYS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxVPRE
        '
        Me.txtboxVPRE.BackColor = System.Drawing.Color.White
        Me.txtboxVPRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxVPRE.Location = New System.Drawing.Point(569, 116)
        Me.txtboxVPRE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxVPRE.MaxLength = 5
        Me.txtboxVPRE.Name = "txtboxVPRE"
        Me.txtboxVPRE.ReadOnly = True
        Me.txtboxVPRE.Size = New System.Drawing.Size(55, 15)
        Me.txtboxVPRE.TabIndex = 32
        Me.txtboxVPRE.Text = "00000"
        Me.txtboxVPRE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxVFAST
        '
        Me.txtboxVFAST.BackColor = System.Drawing.Color.White
        Me.txtboxVFAST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxVFAST.Location = New System.Drawing.Point(569, 148)
        Me.txtboxVFAST.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxVFAST.MaxLength = 5
        Me.txtboxVFAST.Name = "txtboxVFAST"
        Me.txtboxVFAST.ReadOnly = True
        Me.txtboxVFAST.Size = New System.Drawing.Size(55, 15)
        Me.txtboxVFAST.TabIndex = 33
        Me.txtboxVFAST.Text = "00000"
        Me.txtboxVFAST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTipSelector
        '
        Me.ToolTipSelector.AutomaticDelay = 100
        '
        'chartBatChg
        '
        Me.chartBatChg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        CustomLabel1.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel11.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel12.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel2.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel3.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel11)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel12)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel2)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel3)
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        CustomLabel4.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel5.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel6.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel4)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel5)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel6)
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        CustomLabel10.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel7.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel8.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel9.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        ChartArea1.AxisY2.CustomLabels.Add(CustomLabel10)
        ChartArea1.AxisY2.CustomLabels.Add(CustomLabel7)
        ChartArea1.AxisY2.CustomLabels.Add(CustomLabel8)
        ChartArea1.AxisY2.CustomLabels.Add(CustomLabel9)
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 80.0!
        ChartArea1.Position.Width = 56.0!
        ChartArea1.Position.X = 22.0!
        ChartArea1.Position.Y = 10.0!
        Me.chartBatChg.ChartAreas.Add(ChartArea1)
        Me.chartBatChg.Location = New System.Drawing.Point(540, 4)
        Me.chartBatChg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chartBatChg.Name = "chartBatChg"
        Me.chartBatChg.Size = New System.Drawing.Size(776, 453)
        Me.chartBatChg.TabIndex = 24
        Me.chartBatChg.Text = "Battery Charge Profile"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Title1.Text = "Battery Charging Profile"
        Me.chartBatChg.Titles.Add(Title1)
        '
        'txtboxITRICH
        '
        Me.txtboxITRICH.BackColor = System.Drawing.Color.White
        Me.txtboxITRICH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxITRICH.Location = New System.Drawing.Point(569, 180)
        Me.txtboxITRICH.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxITRICH.MaxLength = 5
        Me.txtboxITRICH.Name = "txtboxITRICH"
        Me.txtboxITRICH.ReadOnly = True
        Me.txtboxITRICH.Size = New System.Drawing.Size(55, 15)
        Me.txtboxITRICH.TabIndex = 34
        Me.txtboxITRICH.Text = "00000"
        Me.txtboxITRICH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxIPRECH
        '
        Me.txtboxIPRECH.BackColor = System.Drawing.Color.White
        Me.txtboxIPRECH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxIPRECH.Location = New System.Drawing.Point(569, 212)
        Me.txtboxIPRECH.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxIPRECH.MaxLength = 5
        Me.txtboxIPRECH.Name = "txtboxIPRECH"
        Me.txtboxIPRECH.ReadOnly = True
        Me.txtboxIPRECH.Size = New System.Drawing.Size(55, 15)
        Me.txtboxIPRECH.TabIndex = 35
        Me.txtboxIPRECH.Text = "00000"
        Me.txtboxIPRECH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxICHG
        '
        Me.txtboxICHG.BackColor = System.Drawing.Color.White
        Me.txtboxICHG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxICHG.Location = New System.Drawing.Point(569, 244)
        Me.txtboxICHG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxICHG.MaxLength = 5
        Me.txtboxICHG.Name = "txtboxICHG"
        Me.txtboxICHG.ReadOnly = True
        Me.txtboxICHG.Size = New System.Drawing.Size(55, 15)
        Me.txtboxICHG.TabIndex = 36
        Me.txtboxICHG.Text = "00000"
        Me.txtboxICHG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxITERM
        '
        Me.txtboxITERM.BackColor = System.Drawing.Color.White
        Me.txtboxITERM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxITERM.Location = New System.Drawing.Point(569, 276)
        Me.txtboxITERM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxITERM.MaxLength = 5
        Me.txtboxITERM.Name = "txtboxITERM"
        Me.txtboxITERM.ReadOnly = True
        Me.txtboxITERM.Size = New System.Drawing.Size(55, 15)
        Me.txtboxITERM.TabIndex = 37
        Me.txtboxITERM.Text = "00000"
        Me.txtboxITERM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVSYS
        '
        Me.lblVSYS.BackColor = System.Drawing.Color.White
        Me.lblVSYS.Location = New System.Drawing.Point(641, 52)
        Me.lblVSYS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVSYS.Name = "lblVSYS"
        Me.lblVSYS.Size = New System.Drawing.Size(113, 16)
        Me.lblVSYS.TabIndex = 39
        Me.lblVSYS.Text = "VSYSREG_SET"
        Me.lblVSYS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVPRE
        '
        Me.lblVPRE.BackColor = System.Drawing.Color.White
        Me.lblVPRE.Location = New System.Drawing.Point(641, 84)
        Me.lblVPRE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVPRE.Name = "lblVPRE"
        Me.lblVPRE.Size = New System.Drawing.Size(143, 16)
        Me.lblVPRE.TabIndex = 40
        Me.lblVPRE.Text = "VPRECHG_TH_SET"
        Me.lblVPRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVFAST
        '
        Me.lblVFAST.BackColor = System.Drawing.Color.White
        Me.lblVFAST.Location = New System.Drawing.Point(641, 20)
        Me.lblVFAST.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVFAST.Name = "lblVFAST"
        Me.lblVFAST.Size = New System.Drawing.Size(168, 16)
        Me.lblVFAST.TabIndex = 41
        Me.lblVFAST.Text = "VFASTCHG_REG_SET1"
        Me.lblVFAST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblITRICH
        '
        Me.lblITRICH.BackColor = System.Drawing.Color.White
        Me.lblITRICH.Location = New System.Drawing.Point(641, 116)
        Me.lblITRICH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblITRICH.Name = "lblITRICH"
        Me.lblITRICH.Size = New System.Drawing.Size(93, 16)
        Me.lblITRICH.TabIndex = 42
        Me.lblITRICH.Text = "ITRICH_SET"
        Me.lblITRICH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIPRECH
        '
        Me.lblIPRECH.BackColor = System.Drawing.Color.White
        Me.lblIPRECH.Location = New System.Drawing.Point(641, 148)
        Me.lblIPRECH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIPRECH.Name = "lblIPRECH"
        Me.lblIPRECH.Size = New System.Drawing.Size(99, 16)
        Me.lblIPRECH.TabIndex = 43
        Me.lblIPRECH.Text = "IPRECH_SET"
        Me.lblIPRECH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblICHG
        '
        Me.lblICHG.BackColor = System.Drawing.Color.White
        Me.lblICHG.Location = New System.Drawing.Point(641, 180)
        Me.lblICHG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblICHG.Name = "lblICHG"
        Me.lblICHG.Size = New System.Drawing.Size(80, 16)
        Me.lblICHG.TabIndex = 44
        Me.lblICHG.Text = "ICHG_SET"
        Me.lblICHG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblITERM
        '
        Me.lblITERM.BackColor = System.Drawing.Color.White
        Me.lblITERM.Location = New System.Drawing.Point(641, 212)
        Me.lblITERM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblITERM.Name = "lblITERM"
        Me.lblITERM.Size = New System.Drawing.Size(91, 16)
        Me.lblITERM.TabIndex = 45
        Me.lblITERM.Text = "ITERM_SET"
        Me.lblITERM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTRICKLE
        '
        Me.lblTRICKLE.BackColor = System.Drawing.Color.White
        Me.lblTRICKLE.Location = New System.Drawing.Point(565, 320)
        Me.lblTRICKLE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTRICKLE.Name = "lblTRICKLE"
        Me.lblTRICKLE.Size = New System.Drawing.Size(73, 32)
        Me.lblTRICKLE.TabIndex = 46
        Me.lblTRICKLE.Text = "TRICKLE " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CHARGE"
        Me.lblTRICKLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPRE
        '
        Me.lblPRE.BackColor = System.Drawing.Color.White
        Me.lblPRE.Location = New System.Drawing.Point(565, 370)
        Me.lblPRE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPRE.Name = "lblPRE"
        Me.lblPRE.Size = New System.Drawing.Size(69, 32)
        Me.lblPRE.TabIndex = 47
        Me.lblPRE.Text = "PRE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CHARGE"
        Me.lblPRE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFAST
        '
        Me.lblFAST.BackColor = System.Drawing.Color.White
        Me.lblFAST.Location = New System.Drawing.Point(565, 418)
        Me.lblFAST.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFAST.Name = "lblFAST"
        Me.lblFAST.Size = New System.Drawing.Size(69, 32)
        Me.lblFAST.TabIndex = 48
        Me.lblFAST.Text = "FAST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CHARGE"
        Me.lblFAST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDONE
        '
        Me.lblDONE.BackColor = System.Drawing.Color.White
        Me.lblDONE.Location = New System.Drawing.Point(573, 465)
        Me.lblDONE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDONE.Name = "lblDONE"
        Me.lblDONE.Size = New System.Drawing.Size(51, 16)
        Me.lblDONE.TabIndex = 49
        Me.lblDONE.Text = "DONE"
        Me.lblDONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCC
        '
        Me.lblCC.BackColor = System.Drawing.Color.White
        Me.lblCC.Location = New System.Drawing.Point(585, 497)
        Me.lblCC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCC.Name = "lblCC"
        Me.lblCC.Size = New System.Drawing.Size(28, 16)
        Me.lblCC.TabIndex = 50
        Me.lblCC.Text = "CC"
        Me.lblCC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCV
        '
        Me.lblCV.BackColor = System.Drawing.Color.White
        Me.lblCV.Location = New System.Drawing.Point(585, 534)
        Me.lblCV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCV.Name = "lblCV"
        Me.lblCV.Size = New System.Drawing.Size(28, 16)
        Me.lblCV.TabIndex = 51
        Me.lblCV.Text = "CV"
        Me.lblCV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVBAT
        '
        Me.lblVBAT.BackColor = System.Drawing.Color.White
        Me.lblVBAT.Location = New System.Drawing.Point(641, 244)
        Me.lblVBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVBAT.Name = "lblVBAT"
        Me.lblVBAT.Size = New System.Drawing.Size(47, 16)
        Me.lblVBAT.TabIndex = 52
        Me.lblVBAT.Text = "VBAT"
        Me.lblVBAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIBAT
        '
        Me.lblIBAT.BackColor = System.Drawing.Color.White
        Me.lblIBAT.Location = New System.Drawing.Point(641, 276)
        Me.lblIBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIBAT.Name = "lblIBAT"
        Me.lblIBAT.Size = New System.Drawing.Size(41, 16)
        Me.lblIBAT.TabIndex = 53
        Me.lblIBAT.Text = "IBAT"
        Me.lblIBAT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnitVSYS
        '
        Me.lblUnitVSYS.AutoSize = True
        Me.lblUnitVSYS.BackColor = System.Drawing.Color.White
        Me.lblUnitVSYS.Location = New System.Drawing.Point(651, 336)
        Me.lblUnitVSYS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitVSYS.Name = "lblUnitVSYS"
        Me.lblUnitVSYS.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitVSYS.TabIndex = 54
        Me.lblUnitVSYS.Text = "mV"
        '
        'lblUnitVBAT
        '
        Me.lblUnitVBAT.AutoSize = True
        Me.lblUnitVBAT.BackColor = System.Drawing.Color.White
        Me.lblUnitVBAT.Location = New System.Drawing.Point(651, 320)
        Me.lblUnitVBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitVBAT.Name = "lblUnitVBAT"
        Me.lblUnitVBAT.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitVBAT.TabIndex = 55
        Me.lblUnitVBAT.Text = "mV"
        '
        'lblUnitVPRE
        '
        Me.lblUnitVPRE.AutoSize = True
        Me.lblUnitVPRE.BackColor = System.Drawing.Color.White
        Me.lblUnitVPRE.Location = New System.Drawing.Point(651, 352)
        Me.lblUnitVPRE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitVPRE.Name = "lblUnitVPRE"
        Me.lblUnitVPRE.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitVPRE.TabIndex = 56
        Me.lblUnitVPRE.Text = "mV"
        '
        'lblUnitVFAST
        '
        Me.lblUnitVFAST.AutoSize = True
        Me.lblUnitVFAST.BackColor = System.Drawing.Color.White
        Me.lblUnitVFAST.Location = New System.Drawing.Point(651, 368)
        Me.lblUnitVFAST.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitVFAST.Name = "lblUnitVFAST"
        Me.lblUnitVFAST.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitVFAST.TabIndex = 57
        Me.lblUnitVFAST.Text = "mV"
        '
        'lblUnitIBAT
        '
        Me.lblUnitIBAT.AutoSize = True
        Me.lblUnitIBAT.BackColor = System.Drawing.Color.White
        Me.lblUnitIBAT.Location = New System.Drawing.Point(651, 386)
        Me.lblUnitIBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitIBAT.Name = "lblUnitIBAT"
        Me.lblUnitIBAT.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitIBAT.TabIndex = 58
        Me.lblUnitIBAT.Text = "mA"
        '
        'lblUnitICHG
        '
        Me.lblUnitICHG.AutoSize = True
        Me.lblUnitICHG.BackColor = System.Drawing.Color.White
        Me.lblUnitICHG.Location = New System.Drawing.Point(651, 402)
        Me.lblUnitICHG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitICHG.Name = "lblUnitICHG"
        Me.lblUnitICHG.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitICHG.TabIndex = 59
        Me.lblUnitICHG.Text = "mA"
        '
        'lblUnitIPRE
        '
        Me.lblUnitIPRE.AutoSize = True
        Me.lblUnitIPRE.BackColor = System.Drawing.Color.White
        Me.lblUnitIPRE.Location = New System.Drawing.Point(651, 418)
        Me.lblUnitIPRE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitIPRE.Name = "lblUnitIPRE"
        Me.lblUnitIPRE.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitIPRE.TabIndex = 60
        Me.lblUnitIPRE.Text = "mA"
        '
        'lblUnitITRICH
        '
        Me.lblUnitITRICH.AutoSize = True
        Me.lblUnitITRICH.BackColor = System.Drawing.Color.White
        Me.lblUnitITRICH.Location = New System.Drawing.Point(651, 434)
        Me.lblUnitITRICH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitITRICH.Name = "lblUnitITRICH"
        Me.lblUnitITRICH.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitITRICH.TabIndex = 61
        Me.lblUnitITRICH.Text = "mA"
        '
        'lblUnitLegIBAT
        '
        Me.lblUnitLegIBAT.AutoSize = True
        Me.lblUnitLegIBAT.BackColor = System.Drawing.Color.White
        Me.lblUnitLegIBAT.Location = New System.Drawing.Point(893, 534)
        Me.lblUnitLegIBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitLegIBAT.Name = "lblUnitLegIBAT"
        Me.lblUnitLegIBAT.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitLegIBAT.TabIndex = 62
        Me.lblUnitLegIBAT.Text = "mA"
        '
        'lblRed
        '
        Me.lblRed.AutoSize = True
        Me.lblRed.BackColor = System.Drawing.Color.White
        Me.lblRed.ForeColor = System.Drawing.Color.Red
        Me.lblRed.Location = New System.Drawing.Point(781, 434)
        Me.lblRed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRed.Name = "lblRed"
        Me.lblRed.Size = New System.Drawing.Size(44, 17)
        Me.lblRed.TabIndex = 65
        Me.lblRed.Text = "VBAT"
        Me.lblRed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGreen
        '
        Me.lblGreen.AutoSize = True
        Me.lblGreen.BackColor = System.Drawing.Color.White
        Me.lblGreen.ForeColor = System.Drawing.Color.Green
        Me.lblGreen.Location = New System.Drawing.Point(781, 485)
        Me.lblGreen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGreen.Name = "lblGreen"
        Me.lblGreen.Size = New System.Drawing.Size(44, 17)
        Me.lblGreen.TabIndex = 66
        Me.lblGreen.Text = "VSYS"
        Me.lblGreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBlue
        '
        Me.lblBlue.AutoSize = True
        Me.lblBlue.BackColor = System.Drawing.Color.White
        Me.lblBlue.ForeColor = System.Drawing.Color.Blue
        Me.lblBlue.Location = New System.Drawing.Point(781, 534)
        Me.lblBlue.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBlue.Name = "lblBlue"
        Me.lblBlue.Size = New System.Drawing.Size(38, 17)
        Me.lblBlue.TabIndex = 67
        Me.lblBlue.Text = "IBAT"
        Me.lblBlue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(199, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "2h"
        '
        'txtboxLegVBAT
        '
        Me.txtboxLegVBAT.BackColor = System.Drawing.Color.White
        Me.txtboxLegVBAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxLegVBAT.Location = New System.Drawing.Point(831, 434)
        Me.txtboxLegVBAT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxLegVBAT.MaxLength = 5
        Me.txtboxLegVBAT.Name = "txtboxLegVBAT"
        Me.txtboxLegVBAT.ReadOnly = True
        Me.txtboxLegVBAT.Size = New System.Drawing.Size(55, 15)
        Me.txtboxLegVBAT.TabIndex = 68
        Me.txtboxLegVBAT.Text = "00000"
        Me.txtboxLegVBAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxLegIBAT
        '
        Me.txtboxLegIBAT.BackColor = System.Drawing.Color.White
        Me.txtboxLegIBAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxLegIBAT.Location = New System.Drawing.Point(831, 534)
        Me.txtboxLegIBAT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxLegIBAT.MaxLength = 5
        Me.txtboxLegIBAT.Name = "txtboxLegIBAT"
        Me.txtboxLegIBAT.ReadOnly = True
        Me.txtboxLegIBAT.Size = New System.Drawing.Size(55, 15)
        Me.txtboxLegIBAT.TabIndex = 69
        Me.txtboxLegIBAT.Text = "00000"
        Me.txtboxLegIBAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtboxLegVSYS
        '
        Me.txtboxLegVSYS.BackColor = System.Drawing.Color.White
        Me.txtboxLegVSYS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtboxLegVSYS.Location = New System.Drawing.Point(831, 485)
        Me.txtboxLegVSYS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtboxLegVSYS.MaxLength = 5
        Me.txtboxLegVSYS.Name = "txtboxLegVSYS"
        Me.txtboxLegVSYS.ReadOnly = True
        Me.txtboxLegVSYS.Size = New System.Drawing.Size(55, 15)
        Me.txtboxLegVSYS.TabIndex = 70
        Me.txtboxLegVSYS.Text = "00000"
        Me.txtboxLegVSYS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUnitLegVSYS
        '
        Me.lblUnitLegVSYS.AutoSize = True
        Me.lblUnitLegVSYS.BackColor = System.Drawing.Color.White
        Me.lblUnitLegVSYS.Location = New System.Drawing.Point(893, 485)
        Me.lblUnitLegVSYS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitLegVSYS.Name = "lblUnitLegVSYS"
        Me.lblUnitLegVSYS.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitLegVSYS.TabIndex = 71
        Me.lblUnitLegVSYS.Text = "mV"
        '
        'lblUnitLegVBAT
        '
        Me.lblUnitLegVBAT.AutoSize = True
        Me.lblUnitLegVBAT.BackColor = System.Drawing.Color.White
        Me.lblUnitLegVBAT.Location = New System.Drawing.Point(893, 434)
        Me.lblUnitLegVBAT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnitLegVBAT.Name = "lblUnitLegVBAT"
        Me.lblUnitLegVBAT.Size = New System.Drawing.Size(28, 17)
        Me.lblUnitLegVBAT.TabIndex = 72
        Me.lblUnitLegVBAT.Text = "mV"
        '
        'Tab1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblUnitLegVBAT)
        Me.Controls.Add(Me.lblUnitLegVSYS)
        Me.Controls.Add(Me.txtboxLegVSYS)
        Me.Controls.Add(Me.txtboxLegIBAT)
        Me.Controls.Add(Me.txtboxLegVBAT)
        Me.Controls.Add(Me.lblBlue)
        Me.Controls.Add(Me.lblGreen)
        Me.Controls.Add(Me.lblRed)
        Me.Controls.Add(Me.lblUnitLegIBAT)
        Me.Controls.Add(Me.lblUnitITRICH)
        Me.Controls.Add(Me.lblUnitIPRE)
        Me.Controls.Add(Me.lblUnitICHG)
        Me.Controls.Add(Me.lblUnitIBAT)
        Me.Controls.Add(Me.lblUnitVFAST)
        Me.Controls.Add(Me.lblUnitVPRE)
        Me.Controls.Add(Me.lblUnitVBAT)
        Me.Controls.Add(Me.lblUnitVSYS)
        Me.Controls.Add(Me.lblIBAT)
        Me.Controls.Add(Me.lblVBAT)
        Me.Controls.Add(Me.lblCV)
        Me.Controls.Add(Me.lblCC)
        Me.Controls.Add(Me.lblDONE)
        Me.Controls.Add(Me.lblFAST)
        Me.Controls.Add(Me.lblPRE)
        Me.Controls.Add(Me.lblTRICKLE)
        Me.Controls.Add(Me.lblITERM)
        Me.Controls.Add(Me.lblICHG)
        Me.Controls.Add(Me.lblIPRECH)
        Me.Controls.Add(Me.lblITRICH)
        Me.Controls.Add(Me.lblVFAST)
        Me.Controls.Add(Me.lblVPRE)
        Me.Controls.Add(Me.lblVSYS)
        Me.Controls.Add(Me.txtboxITERM)
        Me.Controls.Add(Me.txtboxICHG)
        Me.Controls.Add(Me.txtboxIPRECH)
        Me.Controls.Add(Me.txtboxITRICH)
        Me.Controls.Add(Me.txtboxVFAST)
        Me.Controls.Add(Me.txtboxVPRE)
        Me.Controls.Add(Me.txtboxVSYS)
        Me.Controls.Add(Me.txtboxIBAT)
        Me.Controls.Add(Me.txtboxVBAT)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Tab1"
        Me.Size = New System.Drawing.Size(1653, 800)
        CType(Me.chartBatChg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtboxIBAT As System.Windows.Forms.TextBox
    Friend WithEvents txtboxVBAT As System.Windows.Forms.TextBox
    Friend WithEvents txtboxVSYS As System.Windows.Forms.TextBox
    Friend WithEvents txtboxVPRE As System.Windows.Forms.TextBox
    Friend WithEvents txtboxVFAST As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipSelector As System.Windows.Forms.ToolTip
    Friend WithEvents chartBatChg As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents txtboxITRICH As System.Windows.Forms.TextBox
    Friend WithEvents txtboxIPRECH As System.Windows.Forms.TextBox
    Friend WithEvents txtboxICHG As System.Windows.Forms.TextBox
    Friend WithEvents txtboxITERM As System.Windows.Forms.TextBox
    Friend WithEvents lblVSYS As System.Windows.Forms.Label
    Friend WithEvents lblVPRE As System.Windows.Forms.Label
    Friend WithEvents lblVFAST As System.Windows.Forms.Label
    Friend WithEvents lblITRICH As System.Windows.Forms.Label
    Friend WithEvents lblIPRECH As System.Windows.Forms.Label
    Friend WithEvents lblICHG As System.Windows.Forms.Label
    Friend WithEvents lblITERM As System.Windows.Forms.Label
    Friend WithEvents lblTRICKLE As System.Windows.Forms.Label
    Friend WithEvents lblPRE As System.Windows.Forms.Label
    Friend WithEvents lblFAST As System.Windows.Forms.Label
    Friend WithEvents lblDONE As System.Windows.Forms.Label
    Friend WithEvents lblCC As System.Windows.Forms.Label
    Friend WithEvents lblCV As System.Windows.Forms.Label
    Friend WithEvents lblVBAT As System.Windows.Forms.Label
    Friend WithEvents lblIBAT As System.Windows.Forms.Label
    Friend WithEvents lblUnitVSYS As System.Windows.Forms.Label
    Friend WithEvents lblUnitVBAT As System.Windows.Forms.Label
    Friend WithEvents lblUnitVPRE As System.Windows.Forms.Label
    Friend WithEvents lblUnitVFAST As System.Windows.Forms.Label
    Friend WithEvents lblUnitIBAT As System.Windows.Forms.Label
    Friend WithEvents lblUnitICHG As System.Windows.Forms.Label
    Friend WithEvents lblUnitIPRE As System.Windows.Forms.Label
    Friend WithEvents lblUnitITRICH As System.Windows.Forms.Label
    Friend WithEvents lblUnitLegIBAT As System.Windows.Forms.Label
    Friend WithEvents lblRed As System.Windows.Forms.Label
    Friend WithEvents lblGreen As System.Windows.Forms.Label
    Friend WithEvents lblBlue As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtboxLegVBAT As System.Windows.Forms.TextBox
    Friend WithEvents txtboxLegIBAT As System.Windows.Forms.TextBox
    Friend WithEvents txtboxLegVSYS As System.Windows.Forms.TextBox
    Friend WithEvents lblUnitLegVSYS As System.Windows.Forms.Label
    Friend WithEvents lblUnitLegVBAT As System.Windows.Forms.Label
End Class
