''' <summary>
''' Panel with rounded corners, filled with a BackColor to BackColor2 gradient and outlined in
''' BorderColor. Outside the rounded shape the parent shows through.
''' </summary>
Public Class DralaNor_Panel
    Inherits Panel

#Region "Private Variables"
    Private mBackColor2 As Color
    Private mBorderColor As Color = Color.Black
    Private mBorderStyle As System.Windows.Forms.BorderStyle = System.Windows.Forms.BorderStyle.None
    Private mCurvature As Integer
    Private mCurveMode As CornerCurveMode = CornerCurveMode.All
    Private mGradientMode As LinearGradientMode = LinearGradientMode.None
#End Region

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

#Region "Properties"
    Public Property BackColor2() As Color
        Get
            Return mBackColor2
        End Get
        Set(ByVal Value As Color)
            mBackColor2 = Value
            Invalidate()
        End Set
    End Property

    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal Value As Color)
            mBorderColor = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Only FixedSingle draws an outline, in BorderColor along the rounded shape; the base panel
    ''' draws no border of its own.
    ''' </summary>
    Public Shadows Property BorderStyle() As System.Windows.Forms.BorderStyle
        Get
            Return mBorderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.BorderStyle)
            mBorderStyle = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The size of the rounded corners; 0 gives square corners.
    ''' </summary>
    Public Property Curvature() As Integer
        Get
            Return mCurvature
        End Get
        Set(ByVal Value As Integer)
            mCurvature = Value
            Invalidate()
        End Set
    End Property

    Public Property CurveMode() As CornerCurveMode
        Get
            Return mCurveMode
        End Get
        Set(ByVal Value As CornerCurveMode)
            mCurveMode = Value
            Invalidate()
        End Set
    End Property

    Public Property GradientMode() As LinearGradientMode
        Get
            Return mGradientMode
        End Get
        Set(ByVal Value As LinearGradientMode)
            mGradientMode = Value
            Invalidate()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The client area with the corners named by CurveMode rounded; an arc is at most as large as
    ''' the shorter side.
    ''' </summary>
    Private Function GetShape() As Drawing2D.GraphicsPath
        Dim rect As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        Dim size As Integer = Math.Min(mCurvature, Math.Min(rect.Width, rect.Height))
        Dim shape As New Drawing2D.GraphicsPath
        If size <= 0 Then
            shape.AddRectangle(rect)
            Return shape
        End If
        ' Clockwise from the top left; a corner left square is a line of no length.
        If (mCurveMode And CornerCurveMode.TopLeft) <> 0 Then shape.AddArc(rect.X, rect.Y, size, size, 180, 90) Else shape.AddLine(rect.X, rect.Y, rect.X, rect.Y)
        If (mCurveMode And CornerCurveMode.TopRight) <> 0 Then shape.AddArc(rect.Right - size, rect.Y, size, size, 270, 90) Else shape.AddLine(rect.Right, rect.Y, rect.Right, rect.Y)
        If (mCurveMode And CornerCurveMode.BottomRight) <> 0 Then shape.AddArc(rect.Right - size, rect.Bottom - size, size, size, 0, 90) Else shape.AddLine(rect.Right, rect.Bottom, rect.Right, rect.Bottom)
        If (mCurveMode And CornerCurveMode.BottomLeft) <> 0 Then shape.AddArc(rect.X, rect.Bottom - size, size, size, 90, 90) Else shape.AddLine(rect.X, rect.Bottom, rect.X, rect.Bottom)
        shape.CloseFigure()
        Return shape
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' The parent paints the whole area first, so it shows outside the shape.
        If Parent IsNot Nothing Then
            Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
            e.Graphics.TranslateTransform(-Left, -Top)
            Dim parentArgs As New PaintEventArgs(e.Graphics, Bounds)
            InvokePaintBackground(Parent, parentArgs)
            InvokePaint(Parent, parentArgs)
            e.Graphics.Restore(state)
        End If

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using shape As Drawing2D.GraphicsPath = GetShape()
            ' Horizontal to BackwardDiagonal have the values of Drawing2D's own modes.
            Dim fill As Brush
            If mGradientMode = LinearGradientMode.None Then
                fill = New SolidBrush(BackColor)
            Else
                fill = New Drawing2D.LinearGradientBrush(ClientRectangle, BackColor, mBackColor2, CType(mGradientMode, System.Drawing.Drawing2D.LinearGradientMode))
            End If
            e.Graphics.FillPath(fill, shape)
            fill.Dispose()
            If mBorderStyle = System.Windows.Forms.BorderStyle.FixedSingle Then
                Using outline As New Pen(mBorderColor)
                    e.Graphics.DrawPath(outline, shape)
                End Using
            End If
        End Using
    End Sub
End Class
