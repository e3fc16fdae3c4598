Partial Class frmSymbols
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblQueen = New System.Windows.Forms.Label()
        Me.lblRemovedQueen = New System.Windows.Forms.Label()
        Me.lblMark = New System.Windows.Forms.Label()
        Me.lblCheck = New System.Windows.Forms.Label()
        Me.lblSkipped = New System.Windows.Forms.Label()
        Me.lblWasOk = New System.Windows.Forms.Label()
        Me.lblRow = New System.Windows.Forms.Label()
        Me.lblLowUnit = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQueen
        '
        Me.lblQueen.Location = New System.Drawing.Point(8, 8)
        Me.lblQueen.Name = "lblQueen"
        Me.lblQueen.Size = New System.Drawing.Size(320, 16)
        Me.lblQueen.TabIndex = 0
        Me.lblQueen.Text = "Blue queen: the queen placed in that row."
        '
        'lblRemovedQueen
        '
        Me.lblRemovedQueen.Location = New System.Drawing.Point(8, 28)
        Me.lblRemovedQueen.Name = "lblRemovedQueen"
        Me.lblRemovedQueen.Size = New System.Drawing.Size(320, 16)
        Me.lblRemovedQueen.TabIndex = 1
        Me.lblRemovedQueen.Text = "Light blue queen: a queen taken away when backtracking."
        '
        'lblMark
        '
        Me.lblMark.Location = New System.Drawing.Point(8, 48)
        Me.lblMark.Name = "lblMark"
        Me.lblMark.Size = New System.Drawing.Size(320, 32)
        Me.lblMark.TabIndex = 2
        Me.lblMark.Text = "Black number in a square: its mark, the row of the earlier queen that attacked it."
        '
        'lblCheck
        '
        Me.lblCheck.Location = New System.Drawing.Point(8, 84)
        Me.lblCheck.Name = "lblCheck"
        Me.lblCheck.Size = New System.Drawing.Size(320, 16)
        Me.lblCheck.TabIndex = 3
        Me.lblCheck.Text = "Blue shaded square: the square being checked."
        '
        'lblSkipped
        '
        Me.lblSkipped.Location = New System.Drawing.Point(8, 104)
        Me.lblSkipped.Name = "lblSkipped"
        Me.lblSkipped.Size = New System.Drawing.Size(320, 44)
        Me.lblSkipped.TabIndex = 4
        Me.lblSkipped.Text = "X: a square skipped because its mark is below the row's LowUnit (Don't check (will fail) in the log). Each group takes a new random colour."
        '
        'lblWasOk
        '
        Me.lblWasOk.Location = New System.Drawing.Point(8, 152)
        Me.lblWasOk.Name = "lblWasOk"
        Me.lblWasOk.Size = New System.Drawing.Size(320, 44)
        Me.lblWasOk.TabIndex = 5
        Me.lblWasOk.Text = "Triangle over an earlier queen: a row not compared again (don't check against (was ok)). Each group takes a new random colour."
        '
        'lblRow
        '
        Me.lblRow.Location = New System.Drawing.Point(8, 200)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(320, 16)
        Me.lblRow.TabIndex = 6
        Me.lblRow.Text = "Red dot left of the board: the row being searched."
        '
        'lblLowUnit
        '
        Me.lblLowUnit.Location = New System.Drawing.Point(8, 220)
        Me.lblLowUnit.Name = "lblLowUnit"
        Me.lblLowUnit.Size = New System.Drawing.Size(320, 32)
        Me.lblLowUnit.TabIndex = 7
        Me.lblLowUnit.Text = "Low Unit column: for each row, the lowest row whose queen may have moved since it was last scanned."
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdClose.Location = New System.Drawing.Point(248, 260)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "&Close"
        '
        'frmSymbols
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(336, 292)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblQueen, Me.lblRemovedQueen, Me.lblMark, Me.lblCheck, Me.lblSkipped, Me.lblWasOk, Me.lblRow, Me.lblLowUnit, Me.cmdClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSymbols"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Symbols"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblQueen As System.Windows.Forms.Label
    Friend WithEvents lblRemovedQueen As System.Windows.Forms.Label
    Friend WithEvents lblMark As System.Windows.Forms.Label
    Friend WithEvents lblCheck As System.Windows.Forms.Label
    Friend WithEvents lblSkipped As System.Windows.Forms.Label
    Friend WithEvents lblWasOk As System.Windows.Forms.Label
    Friend WithEvents lblRow As System.Windows.Forms.Label
    Friend WithEvents lblLowUnit As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button

End Class
