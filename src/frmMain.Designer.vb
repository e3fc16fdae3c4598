Partial Class frmMain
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
        Me.panData = New System.Windows.Forms.Panel()
        Me.cmdSymbols = New System.Windows.Forms.Button()
        Me.nudSpeed = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSpacePruned = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblConstraintChecks = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.panBoard = New System.Windows.Forms.Panel()
        Me.picBoard = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.panData.SuspendLayout()
        CType(Me.nudSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBoard.SuspendLayout()
        Me.SuspendLayout()
        '
        'panData
        '
        Me.panData.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdSymbols, Me.nudSpeed, Me.Label3, Me.lblSpacePruned, Me.Label4, Me.lblConstraintChecks, Me.Label2, Me.Label1, Me.txtLog, Me.cmdStart})
        Me.panData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panData.Location = New System.Drawing.Point(424, 0)
        Me.panData.Name = "panData"
        Me.panData.Size = New System.Drawing.Size(184, 390)
        Me.panData.TabIndex = 4
        '
        'cmdSymbols
        '
        Me.cmdSymbols.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdSymbols.Location = New System.Drawing.Point(0, 326)
        Me.cmdSymbols.Name = "cmdSymbols"
        Me.cmdSymbols.Size = New System.Drawing.Size(184, 24)
        Me.cmdSymbols.TabIndex = 14
        Me.cmdSymbols.Text = "&Symbols"
        '
        'nudSpeed
        '
        Me.nudSpeed.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.nudSpeed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudSpeed.Location = New System.Drawing.Point(136, 296)
        Me.nudSpeed.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSpeed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSpeed.Name = "nudSpeed"
        Me.nudSpeed.ReadOnly = True
        Me.nudSpeed.Size = New System.Drawing.Size(40, 20)
        Me.nudSpeed.TabIndex = 13
        Me.nudSpeed.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Label3.Location = New System.Drawing.Point(16, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Speed:"
        '
        'lblSpacePruned
        '
        Me.lblSpacePruned.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.lblSpacePruned.Location = New System.Drawing.Point(112, 280)
        Me.lblSpacePruned.Name = "lblSpacePruned"
        Me.lblSpacePruned.Size = New System.Drawing.Size(64, 16)
        Me.lblSpacePruned.TabIndex = 11
        Me.lblSpacePruned.Text = "0"
        Me.lblSpacePruned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Label4.Location = New System.Drawing.Point(16, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Checks saved:"
        '
        'lblConstraintChecks
        '
        Me.lblConstraintChecks.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.lblConstraintChecks.Location = New System.Drawing.Point(112, 264)
        Me.lblConstraintChecks.Name = "lblConstraintChecks"
        Me.lblConstraintChecks.Size = New System.Drawing.Size(64, 16)
        Me.lblConstraintChecks.TabIndex = 9
        Me.lblConstraintChecks.Text = "0"
        Me.lblConstraintChecks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.Label2.Location = New System.Drawing.Point(16, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Constraint checks:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Log:"
        '
        'txtLog
        '
        Me.txtLog.Anchor = (CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.txtLog.BackColor = System.Drawing.SystemColors.Window
        Me.txtLog.Location = New System.Drawing.Point(16, 24)
        Me.txtLog.MaxLength = 65000
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(160, 240)
        Me.txtLog.TabIndex = 5
        Me.txtLog.Text = ""
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdStart.Location = New System.Drawing.Point(0, 350)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(184, 40)
        Me.cmdStart.TabIndex = 6
        Me.cmdStart.Text = "&Start"
        '
        'panBoard
        '
        Me.panBoard.AutoScroll = True
        Me.panBoard.Controls.AddRange(New System.Windows.Forms.Control() {Me.picBoard})
        Me.panBoard.Dock = System.Windows.Forms.DockStyle.Left
        Me.panBoard.Name = "panBoard"
        Me.panBoard.Size = New System.Drawing.Size(424, 390)
        Me.panBoard.TabIndex = 3
        '
        'picBoard
        '
        Me.picBoard.Name = "picBoard"
        Me.picBoard.Size = New System.Drawing.Size(424, 420)
        Me.picBoard.TabIndex = 1
        Me.picBoard.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Location = New System.Drawing.Point(424, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 390)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(608, 390)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Splitter1, Me.panData, Me.panBoard})
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "8-Queens [BackMarking]"
        Me.panData.ResumeLayout(False)
        CType(Me.nudSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBoard.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdSymbols As System.Windows.Forms.Button
    Friend WithEvents panData As System.Windows.Forms.Panel
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents nudSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents panBoard As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picBoard As System.Windows.Forms.PictureBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents lblSpacePruned As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lblConstraintChecks As System.Windows.Forms.Label

End Class
