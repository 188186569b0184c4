<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResults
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
        Me.dgvResults = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSeconds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colColorsOnly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSquares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colColorSquares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSecondsSetting = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvResults
        '
        Me.dgvResults.AllowUserToAddRows = False
        Me.dgvResults.AllowUserToDeleteRows = False
        Me.dgvResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colDate, Me.colSeconds, Me.colColorsOnly, Me.colColor, Me.colSquares, Me.colColorSquares, Me.colSecondsSetting})
        Me.dgvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResults.Location = New System.Drawing.Point(0, 0)
        Me.dgvResults.Name = "dgvResults"
        Me.dgvResults.ReadOnly = True
        Me.dgvResults.RowHeadersVisible = False
        Me.dgvResults.Size = New System.Drawing.Size(832, 450)
        Me.dgvResults.TabIndex = 0
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.Width = 150
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date and time"
        Me.colDate.Name = "colDate"
        Me.colDate.Width = 140
        '
        'colSeconds
        '
        Me.colSeconds.HeaderText = "Seconds taken"
        Me.colSeconds.Name = "colSeconds"
        '
        'colColorsOnly
        '
        Me.colColorsOnly.HeaderText = "Colors only"
        Me.colColorsOnly.Name = "colColorsOnly"
        Me.colColorsOnly.Width = 70
        '
        'colColor
        '
        Me.colColor.HeaderText = "Color"
        Me.colColor.Name = "colColor"
        Me.colColor.Width = 80
        '
        'colSquares
        '
        Me.colSquares.HeaderText = "Squares across"
        Me.colSquares.Name = "colSquares"
        Me.colSquares.Width = 90
        '
        'colColorSquares
        '
        Me.colColorSquares.HeaderText = "Colored squares"
        Me.colColorSquares.Name = "colColorSquares"
        Me.colColorSquares.Width = 90
        '
        'colSecondsSetting
        '
        Me.colSecondsSetting.HeaderText = "Seconds before redraw"
        Me.colSecondsSetting.Name = "colSecondsSetting"
        '
        'frmResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 450)
        Me.Controls.Add(Me.dgvResults)
        Me.Name = "frmResults"
        Me.Text = "Results"
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvResults As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeconds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colColorsOnly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSquares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colColorSquares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSecondsSetting As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
