''' <summary>
''' Extends the standard text box with per-key input filtering, select-all on focus, theme focus
''' colours, and Enter acting as Tab. DataType chooses the filter in KeyPress. "decimal" allows
''' digits and one point, with at most DecimalPoint digits after it. "integer" allows digits only.
''' Any other value, or none, leaves the key to the punctuation filter in txtStringValidate, which
''' runs after the type filter for every key but Backspace.
''' </summary>
Public Class Dralanor_TextBox
    Inherits System.Windows.Forms.TextBox

    ' Declare variables.
#Region "Independent Varible"
    Dim strDataType, strGotFocusColor, strLostFocusColor As String
    Dim intLength, intDecimalPoint As Int16
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    <System.ComponentModel.DefaultValue("String")> _
    Public Property DataType() As String
        Get
            ' The field starts as Nothing, not the designer default "String". Nothing, like any
            ' name other than decimal or integer, skips the type filter.
            Return strDataType
        End Get
        Set(ByVal Value As String)
            strDataType = Value
        End Set
    End Property

    Public Property DecimalPoint() As Int16
        Get
            ' Defaults to 0, which in decimal mode refuses every digit after the point: with text
            ' "1." and the caret at 2, 2 - 0 - 2 = 0 >= 0.
            Return intDecimalPoint
        End Get
        Set(ByVal Value As Int16)
            intDecimalPoint = Value
        End Set
    End Property

    Private Sub Dralanor_TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.GotFocus
        ' Selecting all lets the next key replace the whole value.
        If Len(sender.Text) > 0 Then
            Me.SelectAll()
        End If
        Me.BackColor = FinmergeFocusColour
    End Sub

    Private Sub Dralanor_TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LostFocus
        If Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
            Me.BackColor = FinmergeAwayColour
        Else
            Me.BackColor = FinmergeAwayColour
        End If
    End Sub

    Private Sub Dralanor_TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Not e.KeyChar = ChrW(Keys.Back) Then ' don’t filter backspace !
            If strDataType IsNot Nothing Then
                Select Case strDataType.ToLower()
                    Case "decimal"
                        ' Refuses a second point unless the selection about to be replaced holds
                        ' the existing one.
                        If e.KeyChar = "." AndAlso Me.Text.IndexOf(".") > 0 AndAlso Me.SelectedText.IndexOf(".") < 0 Then
                            e.Handled = True : Exit Sub
                        ElseIf Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "." Then
                            ' A "." into an empty box, or one that replaces all of its text, is
                            ' swallowed and replaced by "0.", with the caret after the point.
                            If e.KeyChar = "." AndAlso Me.Text = Me.SelectedText Then
                                e.Handled = True
                                Me.Text = "0."
                                Me.SelectionStart = 2
                            End If
                            ' This caps digits after the point at DecimalPoint; selected digits,
                            ' which the key replaces, do not count. For example, with a cap of 2,
                            ' text "1.25" and the caret after the point, 4 - 0 - 2 = 2 >= 2, so
                            ' the key is refused.
                            If (Me.Text.IndexOf(".") > 0) AndAlso (Me.SelectionStart >= Me.Text.IndexOf(".") + 1) AndAlso ((Me.TextLength - Me.SelectionLength - (Me.Text.IndexOf(".") + 1)) >= intDecimalPoint) Then e.Handled = True
                        Else
                            ' Any other character, including a minus sign, is refused in decimal
                            ' mode.
                            e.Handled = True
                        End If

                    Case "integer"
                        If Not Char.IsDigit(e.KeyChar) Then
                            e.Handled = True
                        End If
                End Select
            End If
            ' This filter can only refuse a key. It never allows one that the type filter has
            ' already refused.
            txtStringValidate(e, Me.Name)
        End If
    End Sub

    Private Sub Dralanor_TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter is swallowed and a Tab is sent, so focus moves to the next control in tab
            ' order.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtStringValidate(ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal Name As String)
        If Name = "txtCompanyName" Then
            ' Refuses ! " # $ %, ( ) * +, : ; < = > ?, [ \ ] ^, ` and { | } ~. The characters & '
            ' , - . @ _ still pass, so the decimal point is unaffected. A box named txtCompanyName
            ' also refuses /.
            If (e.KeyChar >= "!" And e.KeyChar <= "%") Or (e.KeyChar >= "(" And e.KeyChar <= "+") Or (e.KeyChar >= ":" And e.KeyChar <= "?") Or (e.KeyChar >= "[" And e.KeyChar <= "^") Or (e.KeyChar >= "`" And e.KeyChar <= "`") Or (e.KeyChar >= "{" And e.KeyChar <= "~") Or e.KeyChar = "/" Then
                e.Handled = True
            End If
        Else
            ' Every other box uses the same ranges but accepts /.
            If (e.KeyChar >= "!" And e.KeyChar <= "%") Or (e.KeyChar >= "(" And e.KeyChar <= "+") Or (e.KeyChar >= ":" And e.KeyChar <= "?") Or (e.KeyChar >= "[" And e.KeyChar <= "^") Or (e.KeyChar >= "`" And e.KeyChar <= "`") Or (e.KeyChar >= "{" And e.KeyChar <= "~") Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
