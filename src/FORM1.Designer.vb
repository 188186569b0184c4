<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tmrTooLong = New System.Windows.Forms.Timer(Me.components)
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chkUseColors = New System.Windows.Forms.CheckBox()
        Me.btnUseColor = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.nudSquares = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblColorSquares = New System.Windows.Forms.Label()
        Me.nudColorSquares = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSeconds = New System.Windows.Forms.TextBox()
        Me.txtlastnumber = New System.Windows.Forms.TextBox()
        Me.lblLastNumber = New System.Windows.Forms.Label()
        Me.gbButtons = New System.Windows.Forms.GroupBox()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowResultsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateShortcutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStop = New System.Windows.Forms.Button()
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbButtons.SuspendLayout()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrTooLong
        '
        Me.tmrTooLong.Interval = 5000
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(1, 548)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(163, 38)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'chkUseColors
        '
        Me.chkUseColors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUseColors.AutoSize = True
        Me.chkUseColors.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseColors.Location = New System.Drawing.Point(168, 563)
        Me.chkUseColors.Name = "chkUseColors"
        Me.chkUseColors.Size = New System.Drawing.Size(101, 17)
        Me.chkUseColors.TabIndex = 1
        Me.chkUseColors.Text = "Use Colors Only"
        Me.chkUseColors.UseVisualStyleBackColor = True
        '
        'btnUseColor
        '
        Me.btnUseColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUseColor.BackColor = System.Drawing.Color.Aqua
        Me.btnUseColor.Location = New System.Drawing.Point(275, 559)
        Me.btnUseColor.Name = "btnUseColor"
        Me.btnUseColor.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor.TabIndex = 2
        Me.btnUseColor.Text = "Use Color"
        Me.btnUseColor.UseVisualStyleBackColor = False
        '
        'nudSquares
        '
        Me.nudSquares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudSquares.Location = New System.Drawing.Point(496, 560)
        Me.nudSquares.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSquares.Name = "nudSquares"
        Me.nudSquares.Size = New System.Drawing.Size(42, 20)
        Me.nudSquares.TabIndex = 4
        Me.nudSquares.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(357, 562)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Number of squares across"
        '
        'lblColorSquares
        '
        Me.lblColorSquares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorSquares.AutoSize = True
        Me.lblColorSquares.Location = New System.Drawing.Point(544, 563)
        Me.lblColorSquares.Name = "lblColorSquares"
        Me.lblColorSquares.Size = New System.Drawing.Size(135, 13)
        Me.lblColorSquares.TabIndex = 7
        Me.lblColorSquares.Text = "Number of Colored squares"
        '
        'nudColorSquares
        '
        Me.nudColorSquares.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudColorSquares.Location = New System.Drawing.Point(684, 561)
        Me.nudColorSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColorSquares.Name = "nudColorSquares"
        Me.nudColorSquares.Size = New System.Drawing.Size(42, 20)
        Me.nudColorSquares.TabIndex = 6
        Me.nudColorSquares.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(757, 564)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Change seconds"
        '
        'txtSeconds
        '
        Me.txtSeconds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSeconds.Location = New System.Drawing.Point(850, 560)
        Me.txtSeconds.Name = "txtSeconds"
        Me.txtSeconds.Size = New System.Drawing.Size(35, 20)
        Me.txtSeconds.TabIndex = 9
        Me.txtSeconds.Text = "5"
        '
        'txtlastnumber
        '
        Me.txtlastnumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtlastnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlastnumber.Location = New System.Drawing.Point(1073, 555)
        Me.txtlastnumber.Name = "txtlastnumber"
        Me.txtlastnumber.Size = New System.Drawing.Size(35, 29)
        Me.txtlastnumber.TabIndex = 12
        '
        'lblLastNumber
        '
        Me.lblLastNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLastNumber.AutoSize = True
        Me.lblLastNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastNumber.Location = New System.Drawing.Point(895, 558)
        Me.lblLastNumber.Name = "lblLastNumber"
        Me.lblLastNumber.Size = New System.Drawing.Size(171, 24)
        Me.lblLastNumber.TabIndex = 11
        Me.lblLastNumber.Text = " Last Number Used"
        '
        'gbButtons
        '
        Me.gbButtons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbButtons.Controls.Add(Me.pb1)
        Me.gbButtons.Location = New System.Drawing.Point(12, 30)
        Me.gbButtons.Name = "gbButtons"
        Me.gbButtons.Size = New System.Drawing.Size(1267, 512)
        Me.gbButtons.TabIndex = 13
        Me.gbButtons.TabStop = False
        '
        'pb1
        '
        Me.pb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb1.InitialImage = CType(resources.GetObject("pb1.InitialImage"), System.Drawing.Image)
        Me.pb1.Location = New System.Drawing.Point(6, 16)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(1260, 475)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb1.TabIndex = 0
        Me.pb1.TabStop = False
        Me.pb1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ShowResultsToolStripMenuItem, Me.CreateShortcutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1298, 24)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ShowResultsToolStripMenuItem
        '
        Me.ShowResultsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowResultsToolStripMenuItem1, Me.ClearResultsToolStripMenuItem})
        Me.ShowResultsToolStripMenuItem.Name = "ShowResultsToolStripMenuItem"
        Me.ShowResultsToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.ShowResultsToolStripMenuItem.Text = "Show Results"
        '
        'ShowResultsToolStripMenuItem1
        '
        Me.ShowResultsToolStripMenuItem1.Name = "ShowResultsToolStripMenuItem1"
        Me.ShowResultsToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.ShowResultsToolStripMenuItem1.Text = "Show Results"
        '
        'ClearResultsToolStripMenuItem
        '
        Me.ClearResultsToolStripMenuItem.Name = "ClearResultsToolStripMenuItem"
        Me.ClearResultsToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ClearResultsToolStripMenuItem.Text = "Clear Results"
        '
        'CreateShortcutToolStripMenuItem
        '
        Me.CreateShortcutToolStripMenuItem.Name = "CreateShortcutToolStripMenuItem"
        Me.CreateShortcutToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.CreateShortcutToolStripMenuItem.Text = "Create Shortcut"
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStop.BackColor = System.Drawing.Color.Red
        Me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(1125, 549)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(163, 38)
        Me.btnStop.TabIndex = 36
        Me.btnStop.Text = "Close Program"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1298, 589)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbButtons)
        Me.Controls.Add(Me.txtlastnumber)
        Me.Controls.Add(Me.lblLastNumber)
        Me.Controls.Add(Me.txtSeconds)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblColorSquares)
        Me.Controls.Add(Me.nudColorSquares)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudSquares)
        Me.Controls.Add(Me.btnUseColor)
        Me.Controls.Add(Me.chkUseColors)
        Me.Controls.Add(Me.btnStart)
        Me.Name = "Form1"
        Me.Text = "Simple Game 1"
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbButtons.ResumeLayout(False)
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrTooLong As System.Windows.Forms.Timer
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents chkUseColors As System.Windows.Forms.CheckBox
    Friend WithEvents btnUseColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents nudSquares As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblColorSquares As System.Windows.Forms.Label
    Friend WithEvents nudColorSquares As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSeconds As System.Windows.Forms.TextBox
    Friend WithEvents txtlastnumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLastNumber As System.Windows.Forms.Label
    Friend WithEvents gbButtons As System.Windows.Forms.GroupBox
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowResultsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateShortcutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStop As System.Windows.Forms.Button

End Class
