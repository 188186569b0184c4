<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkUseColorsOnly = New System.Windows.Forms.CheckBox()
        Me.chkUseNumbers = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudSquares = New System.Windows.Forms.NumericUpDown()
        Me.btnUseColor = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudSeconds = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudColorSquares = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkLogResults = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnLookup = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStorageFolder = New System.Windows.Forms.TextBox()
        Me.FBD1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnDeleteMovie = New System.Windows.Forms.Button()
        Me.btnAddMovie = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(332, 438)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(425, 438)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkUseColorsOnly
        '
        Me.chkUseColorsOnly.AutoSize = True
        Me.chkUseColorsOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseColorsOnly.Location = New System.Drawing.Point(24, 111)
        Me.chkUseColorsOnly.Name = "chkUseColorsOnly"
        Me.chkUseColorsOnly.Size = New System.Drawing.Size(167, 17)
        Me.chkUseColorsOnly.TabIndex = 2
        Me.chkUseColorsOnly.Text = "Use Colors only (No Numbers)"
        Me.chkUseColorsOnly.UseVisualStyleBackColor = True
        '
        'chkUseNumbers
        '
        Me.chkUseNumbers.AutoSize = True
        Me.chkUseNumbers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseNumbers.Location = New System.Drawing.Point(24, 144)
        Me.chkUseNumbers.Name = "chkUseNumbers"
        Me.chkUseNumbers.Size = New System.Drawing.Size(148, 17)
        Me.chkUseNumbers.TabIndex = 3
        Me.chkUseNumbers.Text = "Use Numbers (and colors)"
        Me.chkUseNumbers.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Number of squares across page"
        '
        'nudSquares
        '
        Me.nudSquares.Location = New System.Drawing.Point(213, 13)
        Me.nudSquares.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSquares.Name = "nudSquares"
        Me.nudSquares.Size = New System.Drawing.Size(50, 20)
        Me.nudSquares.TabIndex = 5
        Me.nudSquares.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'btnUseColor
        '
        Me.btnUseColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUseColor.BackColor = System.Drawing.Color.Aqua
        Me.btnUseColor.Location = New System.Drawing.Point(213, 64)
        Me.btnUseColor.Name = "btnUseColor"
        Me.btnUseColor.Size = New System.Drawing.Size(75, 23)
        Me.btnUseColor.TabIndex = 6
        Me.btnUseColor.Text = "Use Color"
        Me.btnUseColor.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Color of background in squares"
        '
        'nudSeconds
        '
        Me.nudSeconds.Location = New System.Drawing.Point(213, 42)
        Me.nudSeconds.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSeconds.Name = "nudSeconds"
        Me.nudSeconds.Size = New System.Drawing.Size(50, 20)
        Me.nudSeconds.TabIndex = 9
        Me.nudSeconds.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Seconds before redraw of squares"
        '
        'nudColorSquares
        '
        Me.nudColorSquares.Location = New System.Drawing.Point(413, 109)
        Me.nudColorSquares.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudColorSquares.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColorSquares.Name = "nudColorSquares"
        Me.nudColorSquares.Size = New System.Drawing.Size(50, 20)
        Me.nudColorSquares.TabIndex = 11
        Me.nudColorSquares.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(221, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(181, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Number of colored squares to display"
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.dgv1.Location = New System.Drawing.Point(100, 245)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(308, 180)
        Me.dgv1.TabIndex = 12
        '
        'Column1
        '
        Me.Column1.HeaderText = "JPEG Picture"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 300
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(184, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Pictures to be displayed"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 275)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(86, 23)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "Add Picture"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(8, 304)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(86, 23)
        Me.btnDelete.TabIndex = 15
        Me.btnDelete.Text = "Delete Picture"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'chkLogResults
        '
        Me.chkLogResults.AutoSize = True
        Me.chkLogResults.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLogResults.Location = New System.Drawing.Point(27, 177)
        Me.chkLogResults.Name = "chkLogResults"
        Me.chkLogResults.Size = New System.Drawing.Size(135, 17)
        Me.chkLogResults.TabIndex = 16
        Me.chkLogResults.Text = "Record results of game"
        Me.chkLogResults.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(289, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(214, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "This folder must have read write permissions"
        '
        'btnLookup
        '
        Me.btnLookup.Location = New System.Drawing.Point(726, 197)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(86, 19)
        Me.btnLookup.TabIndex = 31
        Me.btnLookup.Text = "Select Folder"
        Me.btnLookup.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Folder to store config, pictures and results files"
        '
        'txtStorageFolder
        '
        Me.txtStorageFolder.Location = New System.Drawing.Point(254, 197)
        Me.txtStorageFolder.Name = "txtStorageFolder"
        Me.txtStorageFolder.Size = New System.Drawing.Size(466, 20)
        Me.txtStorageFolder.TabIndex = 29
        '
        'btnDeleteMovie
        '
        Me.btnDeleteMovie.Location = New System.Drawing.Point(415, 306)
        Me.btnDeleteMovie.Name = "btnDeleteMovie"
        Me.btnDeleteMovie.Size = New System.Drawing.Size(83, 23)
        Me.btnDeleteMovie.TabIndex = 36
        Me.btnDeleteMovie.Text = "Delete Movie"
        Me.btnDeleteMovie.UseVisualStyleBackColor = True
        '
        'btnAddMovie
        '
        Me.btnAddMovie.Location = New System.Drawing.Point(415, 277)
        Me.btnAddMovie.Name = "btnAddMovie"
        Me.btnAddMovie.Size = New System.Drawing.Size(83, 23)
        Me.btnAddMovie.TabIndex = 35
        Me.btnAddMovie.Text = "Add Movie"
        Me.btnAddMovie.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(622, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Movies to be displayed"
        '
        'dgv2
        '
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dgv2.Location = New System.Drawing.Point(504, 245)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(308, 180)
        Me.dgv2.TabIndex = 33
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Movie (.wmv, .avi, .mpe, .mpeg, .mpg)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 475)
        Me.Controls.Add(Me.btnDeleteMovie)
        Me.Controls.Add(Me.btnAddMovie)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dgv2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtStorageFolder)
        Me.Controls.Add(Me.chkLogResults)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.nudColorSquares)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudSeconds)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnUseColor)
        Me.Controls.Add(Me.nudSquares)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkUseNumbers)
        Me.Controls.Add(Me.chkUseColorsOnly)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmConfiguration"
        Me.Text = "frmConfiguration"
        CType(Me.nudSquares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColorSquares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkUseColorsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudSquares As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUseColor As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudColorSquares As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkLogResults As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnLookup As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStorageFolder As System.Windows.Forms.TextBox
    Friend WithEvents FBD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDeleteMovie As System.Windows.Forms.Button
    Friend WithEvents btnAddMovie As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
