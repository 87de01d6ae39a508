Partial Class DralaNor_DataGridView
    Inherits DataGridView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.AlternatingRowsDefaultCellStyle.BackColor = MimetiaAlternateColor
        Me.AllowUserToResizeRows = False
        Me.AllowUserToResizeColumns = False
        Me.AllowUserToAddRows = False
        Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    End Sub

End Class
