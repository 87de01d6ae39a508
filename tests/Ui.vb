<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts controls on a shown form and types into them as a user does; keys need Xvfb with a window
''' manager. Each test starts from a fresh theme and number formats.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected Form As New Form With {.ClientSize = New Size(600, 400)}

    Protected Sub New()
        ControlTheme = New DralaNor_Theme
        MimetiaIntegerFormat = "#,##0"
        MimetiaDecimalFormat = "#,##0.00"
    End Sub

    ''' <summary>
    ''' A theme with a gradient: White to Khaki, Navy captions and Yellow focus.
    ''' </summary>
    Protected Shared Sub UseTheme(ByVal gradient As LinearGradientMode)
        ControlTheme.Gradient = gradient
        ControlTheme.TextBackColor = Color.White
        ControlTheme.TextBackColor2 = Color.Khaki
        ControlTheme.LabelColor = Color.Navy
        ControlTheme.TextFocus = Color.Yellow
    End Sub

    Protected Sub Show(ByVal ParamArray controls As Control())
        Dim top As Integer = 5
        For Each control As Control In controls
            control.Location = New Point(5, top)
            Form.Controls.Add(control)
            top += control.Height + 5
        Next
        Form.Show()
        Form.Activate()
        Pump()
    End Sub

    Protected Shared Sub Pump()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>
    ''' The keys go through a running message loop, as in a program, where Tab moves focus on.
    ''' </summary>
    Protected Shared Sub TypeInto(ByVal control As Control, ByVal keys As String)
        control.Focus()
        Pump()
        Dim loopContext As New ApplicationContext
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub() loopContext.ExitThread()
        SendKeys.Send(keys)
        timer.Start()
        Application.Run(loopContext)
        timer.Dispose()
    End Sub

    ''' <summary>
    ''' Raises a key press on the control as the keyboard does and tells whether it was refused;
    ''' Mono's SendKeys sends no shifted punctuation.
    ''' </summary>
    Protected Shared Function Refuses(ByVal control As Control, ByVal key As Char) As Boolean
        Dim press As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {press})
        Return press.Handled
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
