Imports System.ComponentModel

Partial Public Class DralaNor_NumberBoxExt : Inherits UserControl


#Region "Properties"
    <Category("DralaNor_Custom"), _
    Description("Set the control to run in single line or multiple line.")> _
    Public Property Multiline() As Boolean
        Get
            ' Code to return the value.
            If ExtDralaNor_NumberBox.Multiline = True Then
                ExtDralaNor_NumberBox.ScrollBars = ScrollBars.Both
            Else
                ExtDralaNor_NumberBox.ScrollBars = ScrollBars.None
            End If
            Return ExtDralaNor_NumberBox.Multiline
        End Get
        Set(ByVal Value As Boolean)
            ' Code to assign the passed value.
            ExtDralaNor_NumberBox.Multiline = Value
        End Set
    End Property
    <Category("DralaNor_Custom"), _
    Description("Set the control maxlength.")> _
    Public Property MaxLength() As Integer
        Get
            Return Me.ExtDralaNor_NumberBox.MaxLength
        End Get
        Set(ByVal Value As Integer)
            Me.ExtDralaNor_NumberBox.MaxLength = Value
        End Set
    End Property
    ''' <summary>
    ''' Overloads hides UserControl.Text. Reads and writes go to the inner box, so its parsing and
    ''' formatting rules apply.
    ''' </summary>
    <Category("DralaNor_Custom"), _
    Description("Set the control text value.")> _
    Public Overloads Property Text() As String

        Get
            Return Me.ExtDralaNor_NumberBox.Text
        End Get

        Set(ByVal Value As String)
            Me.ExtDralaNor_NumberBox.Text = Value
        End Set

    End Property

    <Category("DralaNor_Custom"), _
      Description("Set the control data type.")> _
    Public Property DataType() As String
        Get
            Return Me.ExtDralaNor_NumberBox.DataType
        End Get
        Set(ByVal Value As String)
            Me.ExtDralaNor_NumberBox.DataType = Value
        End Set
    End Property

    ''' <summary>
    ''' The style value is stored on the panel. Fixed3D gives the inner box its own 3D border and
    ''' docks it to fill the panel; any other style takes both away again.
    ''' </summary>
    <Category("DralaNor_Custom"), _
     Description("Set the border style.")> _
    Public Property Borderstyle() As BorderStyle
        Get
            Return Me.ExtDralaNor_Panel.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)

            If Value = System.Windows.Forms.BorderStyle.Fixed3D Then
                Call NonGradientResize()
            Else
                Me.ExtDralaNor_NumberBox.Dock = DockStyle.None
                Me.ExtDralaNor_NumberBox.BorderStyle = System.Windows.Forms.BorderStyle.None
                Call DralaNor_NumberBoxExt_Resize(Nothing, Nothing)
                ExtDralaNor_Panel.BackColor = Color.White
                Me.Refresh()
            End If

            Me.ExtDralaNor_Panel.BorderStyle = Value

        End Set
    End Property

    ''' <summary>
    ''' The inner box is placed inside the panel, 10 px in from the left and 4 px down. It is 20 px
    ''' narrower and 8 px lower than the panel, so a panel 158 wide gives a box 138 wide. The panel
    ''' is white behind it, and clear behind a Fixed3D box, which fills it.
    ''' </summary>
    Private Sub DralaNor_NumberBoxExt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.ExtDralaNor_NumberBox.Location = New Point(Me.ExtDralaNor_Panel.DisplayRectangle.X + 10, Me.ExtDralaNor_Panel.DisplayRectangle.Y + 4)
        Me.ExtDralaNor_NumberBox.Width = Me.ExtDralaNor_Panel.Width - 20
        Me.ExtDralaNor_NumberBox.Height = Me.ExtDralaNor_Panel.Height - 8

        If Borderstyle <> System.Windows.Forms.BorderStyle.Fixed3D Then
            ExtDralaNor_Panel.BackColor = Color.White
        Else
            ExtDralaNor_Panel.BackColor = Color.Transparent
        End If

    End Sub


    Private Sub NonGradientResize()

        Me.ExtDralaNor_NumberBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ExtDralaNor_NumberBox.Dock = DockStyle.Fill
        Me.ExtDralaNor_Panel.BackColor = Color.Transparent

        Me.Refresh()

    End Sub

#End Region

    ''' <summary>
    ''' Only the base painting runs here. The panel draws the border.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

    End Sub
End Class
