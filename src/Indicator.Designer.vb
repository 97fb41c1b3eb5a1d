<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Indicator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Indicator))
        Me.lblBitName = New System.Windows.Forms.Label()
        Me.icoBitStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblBitName
        '
        Me.lblBitName.AutoSize = True
        Me.lblBitName.Location = New System.Drawing.Point(27, 0)
        Me.lblBitName.Name = "lblBitName"
        Me.lblBitName.Size = New System.Drawing.Size(64, 13)
        Me.lblBitName.TabIndex = 4
        Me.lblBitName.Text = "VBUS_OVP"
        '
        'icoBitStatus
        '
        Me.icoBitStatus.Image = CType(resources.GetObject("icoBitStatus.Image"), System.Drawing.Image)
        Me.icoBitStatus.Location = New System.Drawing.Point(-2, 0)
        Me.icoBitStatus.Name = "icoBitStatus"
        Me.icoBitStatus.Size = New System.Drawing.Size(25, 13)
        Me.icoBitStatus.TabIndex = 5
        '
        'Indicator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.icoBitStatus)
        Me.Controls.Add(Me.lblBitName)
        Me.Name = "Indicator"
        Me.Size = New System.Drawing.Size(94, 13)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents icoBitStatus As System.Windows.Forms.Label
    Friend WithEvents lblBitName As System.Windows.Forms.Label

End Class
