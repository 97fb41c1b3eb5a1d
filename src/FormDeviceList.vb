Public Class FormDeviceList
    Private _SelectedDevice As String

    Public Property SelectedDevice() As String
        Get
            Return _SelectedDevice
        End Get
        Set(ByVal value As String)
            _SelectedDevice = value
        End Set
    End Property

    Public Sub EnumerateList(ByVal numDevConnected As Integer, ByVal listOfDevice As String())
        Dim i As Integer = 0

        cmbDevList.Items.Clear()

        For i = 0 To numDevConnected - 1
            cmbDevList.Items.Add(listOfDevice(i))
        Next
        ' The first entry is preselected, so the list must hold at least one device.
        cmbDevList.SelectedItem = listOfDevice(0)

        ' Shown as a dialog, so the caller reads SelectedDevice after the user has chosen.
        Me.ShowDialog()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            ' A nonzero result leaves the form open and SelectedDevice unchanged.
            If DLL.USB_Check(cmbDevList.Text) <> 0 Then
                MessageBox.Show("Unable to Open Device, Please Check the Device", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.SelectedDevice = cmbDevList.Text

            ' Ends the dialog; SELECT itself has no DialogResult, so an error above keeps it open.
            Me.DialogResult = DialogResult.OK
            Me.Hide()
        Catch ex As Exception
            MessageBox.Show("Unable to Open Device, Please Check the Device", "ERROR MESSAGE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FormDeviceList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A dialog is only hidden when it closes, so the same instance and its SelectedDevice stay
        ' usable. Cancelling the close would leave the main window disabled under Mono.
        Hide()
    End Sub
End Class
