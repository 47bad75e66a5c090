<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelParentControl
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_Main = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnl_Main
        '
        Me.pnl_Main.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_Main.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Main.Name = "pnl_Main"
        Me.pnl_Main.Size = New System.Drawing.Size(166, 431)
        Me.pnl_Main.TabIndex = 0
        '
        'MainControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(168, 431)
        Me.Controls.Add(Me.pnl_Main)
        Me.Name = "MainControl"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Main As System.Windows.Forms.Panel
End Class
