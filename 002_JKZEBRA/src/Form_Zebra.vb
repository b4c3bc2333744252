<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Zebra
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws, so the form's own resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed components
            ' must not be touched. components stays Nothing if no component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DGV_Elem_ID As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Being Public, demo can be set by the caller before the form is shown.
    ''' </summary>
    Public demo As Boolean
End Class
