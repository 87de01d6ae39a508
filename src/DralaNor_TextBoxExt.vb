Imports System.ComponentModel
''' <summary>
''' Hosts an Dralanor_TextBox inside an DralaNor_Panel; most properties read and write the inner text
''' box directly.
''' </summary>
Public Class DralaNor_TextBoxExt

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
        ' Runs on every paint, so the panel colour returns to the theme's TextBackColor2, and a
        ' colour set elsewhere, such as the white below, lasts only until the next repaint.
        ExtDralaNor_Panel.BackColor = globalModule.ControlTheme.TextBackColor2
    End Sub


    <Description("Set the control to run in single line or multiple line."), Category("DralaNor_Custom")> _
    Public Property Multiline() As Boolean

        Get

            ' Scroll bars are set when this getter is read, not in the setter, so they follow a
            ' new Multiline value only after something reads the property.
            If ExtDralanor_TextBox.Multiline = True Then

                'For making the textbox multi-lined.When the textbox is in multiline mode,
                'the vertical scrollbar will appear as required and allowing the enter key
                'to act on textbox..
                ExtDralanor_TextBox.ScrollBars = ScrollBars.Both

            Else

                'When the textbox is a normal Textbox, there will be no more scrollbar or enter
                'key available on the textbox..
                ExtDralanor_TextBox.ScrollBars = ScrollBars.None
            End If

            Return ExtDralanor_TextBox.Multiline
        End Get

        Set(ByVal Value As Boolean)
            'Setting the TextBox multilined property value.
            ExtDralanor_TextBox.Multiline = Value
        End Set

    End Property

    <Category("DralaNor_Custom"), Description("Set the control maxlength.")> _
    Public Property MaxLength() As Integer
        Get
            Return ExtDralanor_TextBox.MaxLength()
        End Get

        Set(ByVal Value As Integer)
            ExtDralanor_TextBox.MaxLength = Value
        End Set
    End Property

    <Description("Set the control text value."), Category("DralaNor_Custom")> _
    Public Overloads Property Text() As String

        Get
            Return ExtDralanor_TextBox.Text
        End Get

        Set(ByVal Value As String)


            'This code will initialize the text value for the textbox.
            ExtDralanor_TextBox.Text = Value
        End Set
    End Property

    <Category("DralaNor_Custom"), Description("Set the control Name value.")> _
    Public Overloads Property Name() As String

        Get
            Return ExtDralanor_TextBox.Name
        End Get

        Set(ByVal Value As String)

            'This code will set the control .net recognizable name.
            ExtDralanor_TextBox.Name = Value
            MyBase.Name = Value
        End Set
    End Property


    <Description("Set the control password char value."), Category("DralaNor_Custom")> _
    Public Property PasswordChar() As String

        Get
            'This code will return the desired password character to be used as reference.
            Return ExtDralanor_TextBox.PasswordChar
        End Get

        Set(ByVal Value As String)

            ExtDralanor_TextBox.PasswordChar = Value
        End Set
    End Property


#Region "Borderstyle"

    ''' <summary>
    ''' Stored as the panel's BorderStyle, so 0 is None, 1 FixedSingle and 2 Fixed3D.
    ''' </summary>
    <Description("Set the border style."), Category("DralaNor_Custom")> _
    Public Property Borderstyle() As Integer


        Get
            Return Me.ExtDralaNor_Panel.BorderStyle


        End Get
        Set(ByVal Value As Integer)

            If Value = Windows.Forms.BorderStyle.Fixed3D Then
                ' The docking and 3D border set here are taken away again by any other value.
                Me.NonGradientResize()
            Else
                Me.ExtDralanor_TextBox.Dock = DockStyle.None
                Me.ExtDralanor_TextBox.BorderStyle = Windows.Forms.BorderStyle.None
                Me.ExtDralanor_TextBox.Location = New System.Drawing.Point(8, 4)
                ExtDralaNor_Panel.BackColor = Color.White
                Me.Refresh()
            End If
            Me.ExtDralaNor_Panel.BorderStyle = Value

        End Set
    End Property
#End Region

#Region " Resize Event - DralaNor_TextboxExt_Resize() "

    Private Sub DralaNor_TextboxExt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'This event will handle the whole textboxt resizing issue.



        If Me.ExtDralanor_TextBox.Multiline = True Then
            Me.ExtDralaNor_Panel.Curvature = 20
            Me.ExtDralanor_TextBox.Width = Me.ExtDralaNor_Panel.Width - 20
            Me.ExtDralanor_TextBox.Height = Me.ExtDralaNor_Panel.Height - 18
            Me.ExtDralanor_TextBox.Location = New System.Drawing.Point(Me.ExtDralaNor_Panel.DisplayRectangle.X + 15, Me.ExtDralaNor_Panel.DisplayRectangle.Y + 10)
        Else
            ' A 204 wide panel gives a 174 wide box; in single-line mode the location stays where
            ' the designer put it.
            Me.ExtDralanor_TextBox.Width = Me.ExtDralaNor_Panel.Width - 10 - 20
            Me.ExtDralanor_TextBox.Height = Me.ExtDralaNor_Panel.Height - 50
        End If

    End Sub

    Private Sub NonGradientResize()


        Me.ExtDralanor_TextBox.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        Me.ExtDralanor_TextBox.Dock = DockStyle.Fill

    End Sub
#End Region


End Class
