' Extends DataGridView so that, after each data binding completes, columns stretch to fill the
' grid and every data-bound Decimal column gets the shared number format and right alignment.
Imports System.ComponentModel

Partial Public Class DralaNor_DataGridView
    Inherits DataGridView


#Region "Constructor"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()
        ' Adding itself to the container lets the grid be disposed along with it.
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "event"

    Private Sub DralaNor_DataGridView_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Me.DataBindingComplete

        Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Mono's grid fills its columns only when it is laid out.
        Me.PerformLayout()
        Dim intCnt As Integer


        For intCnt = 0 To Me.Columns.Count - 1

            ' AndAlso skips unbound columns before their ValueType is read; non-Decimal columns
            ' keep their existing style.
            If Me.Columns.Item(intCnt).IsDataBound = True AndAlso Me.Columns.Item(intCnt).ValueType.Equals(GetType(Decimal)) Then
                Me.Columns.Item(intCnt).DefaultCellStyle.Format = MimetiaIntegerFormat
                Me.Columns.Item(intCnt).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

        Next intCnt

    End Sub

#End Region

End Class
