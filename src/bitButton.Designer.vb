<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bitButton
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
        Me.chkboxBit = New System.Windows.Forms.CheckBox()
        Me.ToolTipBitDesc = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'chkboxBit
        '
        Me.chkboxBit.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkboxBit.BackColor = System.Drawing.SystemColors.Control
        Me.chkboxBit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkboxBit.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkboxBit.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkboxBit.FlatAppearance.CheckedBackColor = System.Drawing.Color.GreenYellow
        Me.chkboxBit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkboxBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkboxBit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkboxBit.Location = New System.Drawing.Point(0, 0)
        Me.chkboxBit.Name = "chkboxBit"
        Me.chkboxBit.Size = New System.Drawing.Size(104, 34)
        Me.chkboxBit.TabIndex = 5
        Me.chkboxBit.Text = "-"
        Me.chkboxBit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkboxBit.UseVisualStyleBackColor = False
        '
        'bitButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkboxBit)
        Me.Name = "bitButton"
        Me.Size = New System.Drawing.Size(105, 34)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkboxBit As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipBitDesc As System.Windows.Forms.ToolTip

End Class
