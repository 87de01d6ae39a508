' A text box that holds a number, reformats it whenever it is written, and filters keystrokes so
' that only a valid number can be typed. Text is formatted on the way in with MimetiaIntegerFormat
' or MimetiaDecimalFormat, chosen by DataType. HandleCreated, the Text setter and Validated all
' route through that formatting. KeyPress applies three checks in turn: general numeric validity,
' rules for the data type, then a length limit. Enter is turned into Tab, and focus changes swap
' the background colour.
Imports System.ComponentModel

Partial Public Class DralaNor_NumberBox : Inherits TextBox

#Region "Private Variables"
    ''' <summary>
    ''' Formatting code compares this to "integer" exactly, while KeyPress lowercases it, so
    ''' "Integer" gets integer keystroke rules but decimal formatting.
    ''' </summary>
    Private strDataType As String
    Private strGotFocusColor As String
    Private strLostFocusColor As String

    ''' <summary>
    ''' Holds the value returned by the Text getter; being a String, numeric results are converted
    ''' back to text.
    ''' </summary>
    Private textValue As String
    Private intLength As Short
    ''' <summary>
    ''' This is the maximum number of digits allowed after the point in decimal mode. As a Short it
    ''' starts at 0.
    ''' </summary>
    Private intDecimalPoint As Short
#End Region

    ''' <summary>
    ''' Runs once the window exists, so the design-time Text is replaced by a formatted number and
    ''' right-aligned.
    ''' </summary>
    Private Sub DralaNor_NumberBox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated


        If Text = "" Then
            ' The Integer 0 passes through the overridden setter, which already formats it.
            Text = 0
        End If

        If DataType = "integer" Then
            Me.Text = Format(CDbl(Me.Text), MimetiaIntegerFormat)
        Else
            Me.Text = Format(CDbl(Me.Text), MimetiaDecimalFormat)
        End If

        TextAlign = HorizontalAlignment.Right

    End Sub

#Region "Properties"
    <DefaultValue("string")> _
    Public Property DataType() As String
        ' Variable data type returned is String.
        Get
            DataType = strDataType
        End Get
        ' Variable data type assigned is String.
        Set(ByVal Value As String)
            strDataType = Value
        End Set
    End Property
    Public Property DecimalPoint() As Short
        Get
            DecimalPoint = intDecimalPoint
        End Get
        Set(ByVal Value As Short)
            intDecimalPoint = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading gives the plain number rather than the displayed text. For example, integer "007"
    ''' reads as "7", and "-" alone reads as "0". In decimal mode, text containing a point is
    ''' returned unchanged, so "1.50" keeps its trailing zero. Unparsable text is returned as it
    ''' stands.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Try
                If (MyBase.Text <> "") And (MyBase.Text <> "-") Then
                    If DataType = "integer" Then
                        textValue = CDbl(MyBase.Text)
                    Else
                        If InStr(MyBase.Text, ".", CompareMethod.Text) > 0 Then
                            textValue = MyBase.Text
                        Else
                            textValue = CDbl(MyBase.Text)
                        End If
                    End If

                    Return textValue
                ElseIf MyBase.Text = "-" Then
                    textValue = 0
                    Return textValue
                Else
                    Return MyBase.Text
                End If
            Catch ex As Exception
                Return MyBase.Text
            End Try
        End Get

        Set(ByVal Value As String)
            Try
                ' A non-empty value is parsed with CDbl and formatted. Empty or unparsable input
                ' stores "0", so the box is never left blank through this setter.
                If Value <> "" Then
                    If DataType = "integer" Then
                        Value = Format(CDbl(Value), MimetiaIntegerFormat)
                    Else
                        Value = Format(CDbl(Value), MimetiaDecimalFormat)
                    End If
                    MyBase.Text = Value
                Else
                    If Value = "-" Then
                        MyBase.Text = "0"
                    Else
                        MyBase.Text = "0"
                    End If
                End If
            Catch ex As Exception
                MyBase.Text = "0"
            End Try


        End Set
    End Property
#End Region

    ''' <summary>
    ''' Selecting everything on entry means the first typed key replaces the current value.
    ''' </summary>
    Private Sub Dralanor_Numberbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        If Len(sender.Text) > 0 Then
            Me.SelectAll()
        End If

        BackColor = MimetiaFocusColour

    End Sub
    Private Sub Dralanor_Numberbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

        BackColor = MimetiaAwayColour


    End Sub
    Private Sub Dralanor_Numberbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' A digit is accepted only if the text with the digit appended is still numeric. The
        ' append is at the end, whatever the caret position.
        If IsNumeric(e.KeyChar) = True And CStr(e.KeyChar) <> "-" Then
            e.Handled = IIf(IsNumeric(Me.Text & CStr(e.KeyChar)), False, True)
        ElseIf CStr(e.KeyChar) = "." Then
            ' A second point is refused. A first point is kept only if the text plus "." is still
            ' numeric.
            If InStr(Me.Text, CStr(e.KeyChar), CompareMethod.Text) > 0 Then
                e.Handled = True
            End If
            If Me.Text = "." Or IsNumeric(Me.Text & CStr(e.KeyChar)) Then
            Else
                e.Handled = True
            End If
        ElseIf CStr(e.KeyChar) = "-" Then
            ' A minus sign is allowed only at caret position 0 and only when the text does not
            ' already start with one.
            If Me.SelectionStart <> 0 Or Strings.Left(Me.Text, 1) = "-" Then
                e.Handled = True
            End If
        Else
            ' Control characters such as Backspace pass this stage.
            If Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If

        ' Backspace is exempt from the data-type rules, so deleting always works.
        If e.KeyChar <> ChrW(Keys.Back) Then
            If Not strDataType Is Nothing Then
                If strDataType.ToLower = "decimal" Then
                    If CStr(e.KeyChar) = "." Then
                        If (Me.Text.IndexOf(".") > 0) Then
                            e.Handled = True
                            Exit Sub
                        End If
                    End If
                    If ((Char.IsDigit(e.KeyChar) Or (CStr(e.KeyChar) = ".") Or (CStr(e.KeyChar) = "-"))) Then
                        If CStr(e.KeyChar) = "." Then
                            ' A point typed into an empty box is consumed. The box becomes "0."
                            ' with the caret after the point.
                            If Me.Text = "" Then
                                e.Handled = True
                                MyBase.Text = "0."
                                Me.SelectionStart = 2
                            End If
                        End If

                        ' This limits the number of decimal places, and it applies only when the
                        ' caret is after the point; selected digits, which the key replaces, do
                        ' not count. For example, with "12.34" and DecimalPoint 2, 5 - 0 - 3 = 2
                        ' >= 2, so the digit is rejected. Digits typed before the point are still
                        ' accepted.
                        If (Me.Text.IndexOf(".") > 0) Then
                            If (Me.SelectionStart >= (Me.Text.IndexOf(".") + 1)) Then
                                If (Me.TextLength - Me.SelectionLength - (Me.Text.IndexOf(".") + 1)) >= intDecimalPoint Then
                                    e.Handled = True
                                End If
                            End If
                        End If
                    Else
                        e.Handled = True
                    End If
                ElseIf strDataType.ToLower = "numeric" Then

                ElseIf strDataType.ToLower = "integer" Then
                    ' Integer mode allows digits plus a single leading minus sign. Everything
                    ' else, including ".", is refused.
                    If Not (Char.IsDigit(e.KeyChar)) Then
                        If CStr(e.KeyChar) = "-" Then
                            If Me.SelectionStart <> 0 Or Strings.Left(Me.Text, 1) = "-" Then
                                e.Handled = True
                            End If
                        Else
                            e.Handled = True
                        End If

                    End If

                End If
            End If
        End If


        ''Checking for Leading zeros and checking for max Length value
        If Asc(e.KeyChar) <> Keys.Back Then
            ' The length check runs only for keys that the earlier stages kept.
            If e.Handled = False Then
                If Not Me.Text = Nothing Then
                    Dim strText As String
                    strText = Trim(Me.Text)
                    Select Case strText(0)
                        ' Text starting with a comma is reset to "0".
                        Case ","
                            Text = "0"
                        Case Else
                            Dim strTmp As String
                            ' If the parsed number's string form is longer than 12 characters, the
                            ' whole value resets to 0 and the key is refused. For example,
                            ' 1234567890123 has 13 characters. A lone "." or "-" counts as 0.
                            strTmp = If(IsNumeric(Me.Text), CDbl(Me.Text), 0)
                            If strTmp.Length > 12 Then
                                Text = "0"
                                e.Handled = True
                            End If
                    End Select
                Else
                    ' An empty box becomes 0, selected so that the key replaces it.
                    Text = "0"
                    Me.SelectAll()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter is swallowed and replaced by Tab, so pressing it moves focus to the next control.
    ''' </summary>
    Private Sub Dralanor_Numberbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' After validation the value is reformatted. An empty box or a parse failure leaves "0".
    ''' </summary>
    Private Sub DralaNor_NumberBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated

        Try
            Dim ValueHolder As Double
            If Len(sender.Text) > 0 Then
                Me.SelectAll()

                If Me.Text = "-" Then
                    Me.Text = "0"
                End If

                If DataType = "integer" Then

                    ' The value is rounded through the integer format, then written back as a
                    ' Double. The setter formats it again on assignment.
                    ValueHolder = CDbl(Format(CDbl(Me.Text), MimetiaIntegerFormat))
                    Me.Text = 0
                    Me.Text = ValueHolder
                Else
                    ' In decimal mode, formatting here drops any raw text such as "1." left by
                    ' typing.
                    Me.Text = Format(CDbl(Me.Text), MimetiaDecimalFormat)
                End If
            Else
                Me.Text = "0"
            End If
        Catch ex As Exception
            Me.Text = "0"
        End Try

    End Sub
End Class
