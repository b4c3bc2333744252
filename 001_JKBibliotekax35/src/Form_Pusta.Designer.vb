<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.JK_Status_Bar = New System.Windows.Forms.Panel()
        Me.TS_Lewy = New System.Windows.Forms.ToolStrip()
        Me.TSB_Konfiguracja = New System.Windows.Forms.ToolStripButton()
        Me.TSL_Status = New System.Windows.Forms.ToolStripLabel()
        Me._Form_Opcje = New System.Windows.Forms.Panel()
        Me.JK_Status_Bar.SuspendLayout()
        Me.TS_Lewy.SuspendLayout()
        Me.SuspendLayout()
        '
        'JK_Status_Bar
        '
        Me.JK_Status_Bar.Controls.Add(Me.TS_Lewy)
        Me.JK_Status_Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JK_Status_Bar.Name = "JK_Status_Bar"
        Me.JK_Status_Bar.Size = New System.Drawing.Size(300, 25)
        Me.JK_Status_Bar.Visible = False
        '
        'TS_Lewy
        '
        Me.TS_Lewy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Lewy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Lewy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Konfiguracja, Me.TSL_Status})
        Me.TS_Lewy.Name = "TS_Lewy"
        '
        'TSB_Konfiguracja
        '
        Me.TSB_Konfiguracja.Name = "TSB_Konfiguracja"
        Me.TSB_Konfiguracja.Text = "Konfiguracja"
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Visible = False
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Name = "_Form_Opcje"
        Me._Form_Opcje.Size = New System.Drawing.Size(0, 0)
        '
        'Form_Pusta
        '
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Controls.Add(Me._Form_Opcje)
        Me.Controls.Add(Me.JK_Status_Bar)
        Me.Name = "Form_Pusta"
        Me.TS_Lewy.ResumeLayout(False)
        Me.TS_Lewy.PerformLayout()
        Me.JK_Status_Bar.ResumeLayout(False)
        Me.JK_Status_Bar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents JK_Status_Bar As System.Windows.Forms.Panel
    Public WithEvents TS_Lewy As System.Windows.Forms.ToolStrip
    Public WithEvents TSB_Konfiguracja As System.Windows.Forms.ToolStripButton
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripLabel
    Public WithEvents _Form_Opcje As System.Windows.Forms.Panel
End Class
