''' <summary>
''' The list inside DralaNor_ComboBoxExt: its edit box is sized to the panel it sits on, and Enter
''' moves focus to the next control.
''' </summary>
Public Class DralaNor_ComboBox
    Inherits ComboBox

    ''' <summary>
    ''' Sizes the edit box of the given combo to the text area inside its border, so that the
    ''' selected text shows whole. Mono's managed Windows Forms keeps the edit box as a private
    ''' single-line TextBox held to the font's height, which cuts off the bottom of the text; made
    ''' multiline without wrapping, it takes any height. A combo with no such edit box is left as it is.
    ''' </summary>
    Public Sub SetComboBoxEditHeight(ByVal comboBox As ComboBox)
        Dim editBoxField As System.Reflection.FieldInfo = GetType(ComboBox).GetField("textbox_ctrl", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        If editBoxField Is Nothing Then Exit Sub
        Dim editBox As TextBox = TryCast(editBoxField.GetValue(comboBox), TextBox)
        If editBox Is Nothing Then Exit Sub
        editBox.Multiline = True
        editBox.WordWrap = False
        editBox.Height = comboBox.ClientSize.Height - 2 * editBox.Top
    End Sub

    Private Sub DralaNor_ComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
