<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tab2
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
        Me.ToolTipSelector1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Tab2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "Tab2"
        Me.Size = New System.Drawing.Size(93, 82)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTipSelector1 As System.Windows.Forms.ToolTip
    Private WithEvents txtboxSlaveAddr As New System.Windows.Forms.TextBox
    Private WithEvents btnAllRst As New System.Windows.Forms.Button
    Private WithEvents btnOtpLd As New System.Windows.Forms.Button
    Private WithEvents btnWriteAll As New System.Windows.Forms.Button
    Private WithEvents chkBoxChgEn As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxEXTIADPEN As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxOTGBOTHEN As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxVRBOOSTEN1 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxVRBOOSTEN0 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxVRBOOSTTRIG As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxPROCHOTEN4 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxPROCHOTEN3 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxPROCHOTEN2 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxPROCHOTEN1 As New System.Windows.Forms.CheckBox
    Private WithEvents chkBoxPROCHOTEN0 As New System.Windows.Forms.CheckBox
    Private WithEvents txtboxVBUSUCDSTAT As New System.Windows.Forms.TextBox
    Private WithEvents txtboxVCCUCDSTAT As New System.Windows.Forms.TextBox
    Friend WithEvents radiobtn1S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn2S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn3S As New System.Windows.Forms.RadioButton
    Friend WithEvents radiobtn4S As New System.Windows.Forms.RadioButton
    Friend WithEvents read_registersTimer As New System.Windows.Forms.Timer

End Class
