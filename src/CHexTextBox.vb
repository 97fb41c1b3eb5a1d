''' <summary>
''' A text box that only keeps hexadecimal digits. Each text change is checked, and a bad edit puts
''' back the last valid text and caret position. The focus, key and mouse handlers keep that caret
''' position current.
''' </summary>
Public Class CHexTextBox
    Inherits TextBox

    Private saveText As String = ""
    Private saveSelStart As Long = 0
    Private dirty As Boolean
    Private isAutopad As Boolean = True

    Private Sub CHexTextBox_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        saveText = Me.Text
        saveSelStart = Me.SelectionStart
    End Sub

    Private Sub CHexTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        saveSelStart = Me.SelectionStart
    End Sub

    Private Sub CHexTextBox_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        Dim sender1 = DirectCast(sender, TextBox)
        sender1.Text = sender1.Text.Trim.ToUpper
    End Sub

    Private Sub CHexTextBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        saveSelStart = Me.SelectionStart
    End Sub

    Private Sub CHexTextBox_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        saveSelStart = Me.SelectionStart
    End Sub

    Public Sub SetAutopad(isAuto As Boolean)
        isAutopad = isAuto
    End Sub

    Public Function CheckInput(ByVal text As String, ByVal DecValue As Boolean) As Boolean
        Dim i As Integer
        Dim text_len As Integer
        text_len = Len(text)

        ' Each character must be 0-9 or A-F, so "1F" passes and "1G" fails at "G". Empty text
        ' passes because the loop never runs.
        For i = 1 To text_len
            Select Case Mid(text, i, 1)
                Case "0" To "9"
                    'passed
                Case "A" To "F"
                    'passed
                Case Else
                    'failed
                    Return False
            End Select
        Next
        Return True
    End Function

    Private Sub CHexTextBox_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' Setting Me.Text below raises TextChanged again, and this flag stops that nested call
        ' from checking the text.
        If dirty = True Then
            Return
        End If

        'Validate the input is a hexadecimal value
        If CheckInput(Me.Text, False) Then
            'good value
            saveText = Me.Text
            saveSelStart = Me.SelectionStart
        Else
            'bad value
            dirty = True
            Me.Text = saveText
            dirty = False
            ' This puts the caret back where it was before the rejected edit.
            Me.SelectionStart = CInt(saveSelStart)
        End If

    End Sub

    Public Sub New()
        ' Upper casing turns typed a-f into A-F before CheckInput sees them.
        CharacterCasing = CharacterCasing.Upper
    End Sub


End Class
