<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblNotice = New System.Windows.Forms.Label()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblNotice
        '
        Me.LblNotice.Location = New System.Drawing.Point(12, 12)
        Me.LblNotice.Name = "LblNotice"
        Me.LblNotice.Size = New System.Drawing.Size(296, 40)
        Me.LblNotice.TabIndex = 0
        Me.LblNotice.Text = "This copy of Agony is not registered."
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(233, 60)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 27)
        Me.BtnClose.TabIndex = 1
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'Register
        '
        Me.AcceptButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(320, 99)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.LblNotice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agony - not registered"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblNotice As System.Windows.Forms.Label
    Friend WithEvents BtnClose As System.Windows.Forms.Button

End Class
