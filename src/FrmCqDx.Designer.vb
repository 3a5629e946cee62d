<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCqDx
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdCqDx = New System.Windows.Forms.DataGridView()
        Me.colCountry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col160 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnMixed = New System.Windows.Forms.Button()
        Me.btnCw = New System.Windows.Forms.Button()
        Me.btnPhone = New System.Windows.Forms.Button()
        Me.btnDigital = New System.Windows.Forms.Button()
        Me.gridTotal = New System.Windows.Forms.DataGridView()
        Me.colTotalWorked = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT160 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdCqDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdCqDx
        '
        Me.grdCqDx.AllowUserToAddRows = False
        Me.grdCqDx.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCqDx.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdCqDx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCqDx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCountry, Me.col160, Me.col80, Me.col40, Me.col30, Me.col20, Me.col17, Me.col15, Me.col12, Me.col10, Me.col6, Me.col2})
        Me.grdCqDx.Location = New System.Drawing.Point(3, 3)
        Me.grdCqDx.Name = "grdCqDx"
        Me.grdCqDx.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCqDx.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdCqDx.RowHeadersVisible = False
        Me.grdCqDx.RowHeadersWidth = 80
        Me.grdCqDx.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.grdCqDx.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdCqDx.Size = New System.Drawing.Size(571, 301)
        Me.grdCqDx.TabIndex = 1
        '
        'colCountry
        '
        Me.colCountry.HeaderText = "Country"
        Me.colCountry.Name = "colCountry"
        Me.colCountry.ReadOnly = True
        Me.colCountry.Width = 220
        '
        'col160
        '
        Me.col160.HeaderText = "160"
        Me.col160.Name = "col160"
        Me.col160.ReadOnly = True
        Me.col160.Width = 30
        '
        'col80
        '
        Me.col80.HeaderText = "80"
        Me.col80.Name = "col80"
        Me.col80.ReadOnly = True
        Me.col80.Width = 30
        '
        'col40
        '
        Me.col40.HeaderText = "40"
        Me.col40.Name = "col40"
        Me.col40.ReadOnly = True
        Me.col40.Width = 30
        '
        'col30
        '
        Me.col30.HeaderText = "30"
        Me.col30.Name = "col30"
        Me.col30.ReadOnly = True
        Me.col30.Width = 30
        '
        'col20
        '
        Me.col20.HeaderText = "20"
        Me.col20.Name = "col20"
        Me.col20.ReadOnly = True
        Me.col20.Width = 30
        '
        'col17
        '
        Me.col17.HeaderText = "17"
        Me.col17.Name = "col17"
        Me.col17.ReadOnly = True
        Me.col17.Width = 30
        '
        'col15
        '
        Me.col15.HeaderText = "15"
        Me.col15.Name = "col15"
        Me.col15.ReadOnly = True
        Me.col15.Width = 30
        '
        'col12
        '
        Me.col12.HeaderText = "12"
        Me.col12.Name = "col12"
        Me.col12.ReadOnly = True
        Me.col12.Width = 30
        '
        'col10
        '
        Me.col10.HeaderText = "10"
        Me.col10.Name = "col10"
        Me.col10.ReadOnly = True
        Me.col10.Width = 30
        '
        'col6
        '
        Me.col6.HeaderText = " 6"
        Me.col6.Name = "col6"
        Me.col6.ReadOnly = True
        Me.col6.Width = 30
        '
        'col2
        '
        Me.col2.HeaderText = " 2"
        Me.col2.Name = "col2"
        Me.col2.ReadOnly = True
        Me.col2.Width = 30
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(499, 343)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnMixed
        '
        Me.btnMixed.Location = New System.Drawing.Point(3, 343)
        Me.btnMixed.Name = "btnMixed"
        Me.btnMixed.Size = New System.Drawing.Size(75, 25)
        Me.btnMixed.TabIndex = 4
        Me.btnMixed.Text = "Mixed"
        Me.btnMixed.UseVisualStyleBackColor = True
        '
        'btnCw
        '
        Me.btnCw.Location = New System.Drawing.Point(84, 343)
        Me.btnCw.Name = "btnCw"
        Me.btnCw.Size = New System.Drawing.Size(75, 25)
        Me.btnCw.TabIndex = 6
        Me.btnCw.Text = "CW"
        Me.btnCw.UseVisualStyleBackColor = True
        '
        'btnPhone
        '
        Me.btnPhone.Location = New System.Drawing.Point(165, 343)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.Size = New System.Drawing.Size(75, 25)
        Me.btnPhone.TabIndex = 7
        Me.btnPhone.Text = "Phone"
        Me.btnPhone.UseVisualStyleBackColor = True
        '
        'btnDigital
        '
        Me.btnDigital.Location = New System.Drawing.Point(246, 343)
        Me.btnDigital.Name = "btnDigital"
        Me.btnDigital.Size = New System.Drawing.Size(75, 25)
        Me.btnDigital.TabIndex = 8
        Me.btnDigital.Text = "Digital"
        Me.btnDigital.UseVisualStyleBackColor = True
        '
        'gridTotal
        '
        Me.gridTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTotal.ColumnHeadersVisible = False
        Me.gridTotal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTotalWorked, Me.colTotal, Me.colT160, Me.colT80, Me.colT40, Me.colT30, Me.colT20, Me.colT17, Me.colT15, Me.colT12, Me.colT10, Me.colT6, Me.colT2})
        Me.gridTotal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.gridTotal.EnableHeadersVisualStyles = False
        Me.gridTotal.Location = New System.Drawing.Point(3, 310)
        Me.gridTotal.Name = "gridTotal"
        Me.gridTotal.RowHeadersVisible = False
        Me.gridTotal.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.gridTotal.Size = New System.Drawing.Size(571, 22)
        Me.gridTotal.TabIndex = 10
        '
        'colTotalWorked
        '
        Me.colTotalWorked.HeaderText = "TOTAL WORKED"
        Me.colTotalWorked.Name = "colTotalWorked"
        Me.colTotalWorked.Width = 95
        '
        'colTotal
        '
        Me.colTotal.HeaderText = "TOTAL"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.Width = 125
        '
        'colT160
        '
        Me.colT160.HeaderText = "T160"
        Me.colT160.Name = "colT160"
        Me.colT160.Width = 30
        '
        'colT80
        '
        Me.colT80.HeaderText = "T80"
        Me.colT80.Name = "colT80"
        Me.colT80.Width = 30
        '
        'colT40
        '
        Me.colT40.HeaderText = "T40"
        Me.colT40.Name = "colT40"
        Me.colT40.Width = 30
        '
        'colT30
        '
        Me.colT30.HeaderText = "T30"
        Me.colT30.Name = "colT30"
        Me.colT30.Width = 30
        '
        'colT20
        '
        Me.colT20.HeaderText = "T20"
        Me.colT20.Name = "colT20"
        Me.colT20.Width = 30
        '
        'colT17
        '
        Me.colT17.HeaderText = "T17"
        Me.colT17.Name = "colT17"
        Me.colT17.Width = 30
        '
        'colT15
        '
        Me.colT15.HeaderText = "T15"
        Me.colT15.Name = "colT15"
        Me.colT15.Width = 30
        '
        'colT12
        '
        Me.colT12.HeaderText = "T12"
        Me.colT12.Name = "colT12"
        Me.colT12.Width = 30
        '
        'colT10
        '
        Me.colT10.HeaderText = "T10"
        Me.colT10.Name = "colT10"
        Me.colT10.Width = 30
        '
        'colT6
        '
        Me.colT6.HeaderText = "T6"
        Me.colT6.Name = "colT6"
        Me.colT6.Width = 30
        '
        'colT2
        '
        Me.colT2.HeaderText = "T2"
        Me.colT2.Name = "colT2"
        Me.colT2.Width = 30
        '
        'frmCqDx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 383)
        Me.Controls.Add(Me.gridTotal)
        Me.Controls.Add(Me.btnDigital)
        Me.Controls.Add(Me.btnPhone)
        Me.Controls.Add(Me.btnCw)
        Me.Controls.Add(Me.btnMixed)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grdCqDx)
        Me.IsMdiContainer = True
        Me.Name = "frmCqDx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AWARD - CQ DX"
        CType(Me.grdCqDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdCqDx As System.Windows.Forms.DataGridView
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents colCountry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col160 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnMixed As System.Windows.Forms.Button
    Friend WithEvents btnCw As System.Windows.Forms.Button
    Friend WithEvents btnPhone As System.Windows.Forms.Button
    Friend WithEvents btnDigital As System.Windows.Forms.Button
    Friend WithEvents gridTotal As System.Windows.Forms.DataGridView
    Friend WithEvents colTotalWorked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT160 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colT2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
