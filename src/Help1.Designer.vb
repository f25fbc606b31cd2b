<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help1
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
        Me.TxtRules = New System.Windows.Forms.TextBox()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtRules
        '
        Me.TxtRules.Location = New System.Drawing.Point(12, 12)
        Me.TxtRules.Multiline = True
        Me.TxtRules.Name = "TxtRules"
        Me.TxtRules.ReadOnly = True
        Me.TxtRules.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtRules.Size = New System.Drawing.Size(416, 300)
        Me.TxtRules.TabIndex = 0
        Me.TxtRules.Text = "How to play Agony" & vbCrLf & vbCrLf & _
            "You are South and play against West, North and East. Each seat is dealt seven cards, " & _
            "and one card is turned face up to start the discard pile." & vbCrLf & vbCrLf & _
            "In turn each seat plays one card on the discard that follows its suit or its value. " & _
            "If you cannot play, take a card from the stock; if you still cannot play, send the turn on." & vbCrLf & vbCrLf & _
            "An ace can be played at any time and names the suit to follow." & vbCrLf & _
            "A 7 makes the next player take two cards for each 7 played, unless they answer with a 7." & vbCrLf & _
            "An 8 makes the next seat miss a turn." & vbCrLf & _
            "A 9 lets the same seat play again." & vbCrLf & vbCrLf & _
            "The first seat to play its last card ends the hand. The cards left in each hand count as points: " & _
            "an ace 1, two to ten their number, jack, queen and king 10." & vbCrLf & vbCrLf & _
            "The game ends when a total reaches 100, and the lowest total wins."
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(353, 320)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 27)
        Me.BtnClose.TabIndex = 1
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'Help1
        '
        Me.AcceptButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(440, 359)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.TxtRules)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agony Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtRules As System.Windows.Forms.TextBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button

End Class
