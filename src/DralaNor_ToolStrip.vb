' Three ToolStrip-family controls that take their background colour from the theme's PanelColor.
Imports System
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Public Class DralaNor_ToolStrip
    Inherits ToolStrip
    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' The colour is read once, when the handle is created, so a later theme change shows only
    ''' after a new handle.
    ''' </summary>
    Private Sub DralaNor_ToolStrip_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        Me.BackColor = globalModule.ControlTheme.PanelColor
    End Sub
End Class


Public Class DralaNor_ToolStripButton
    Inherits ToolStripButton
    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' The colour is set on every paint, so the button follows theme changes at its next repaint.
    ''' </summary>
    Private Sub DralaNor_ToolStripButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Me.BackColor = globalModule.ControlTheme.PanelColor
    End Sub
End Class


Public Class DralaNor_ToolStripContainer
    Inherits ToolStripContainer
    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Only the top tool strip panel is themed here; the other edge panels keep their own colours.
    ''' </summary>
    Private Sub DralaNor_ToolStripContainer_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        Me.BackColor = globalModule.ControlTheme.PanelColor
        Me.TopToolStripPanel.BackColor = globalModule.ControlTheme.PanelColor
    End Sub

End Class
