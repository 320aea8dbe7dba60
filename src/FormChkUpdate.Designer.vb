<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChkUpdate
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelChecking = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelChecking
        '
        Me.LabelChecking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelChecking.Name = "LabelChecking"
        Me.LabelChecking.TabIndex = 0
        Me.LabelChecking.Text = "Checking for updates..."
        Me.LabelChecking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormChkUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 60)
        Me.Controls.Add(Me.LabelChecking)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormChkUpdate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "One Day Smile Player"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelChecking As System.Windows.Forms.Label
End Class
