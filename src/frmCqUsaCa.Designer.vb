<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCqUsaCa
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
        Me.grdCqUsaCa = New System.Windows.Forms.DataGridView()
        Me.colStateId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWorked = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCounties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.grdCqUsaCa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdCqUsaCa
        '
        Me.grdCqUsaCa.AllowUserToAddRows = False
        Me.grdCqUsaCa.AllowUserToDeleteRows = False
        Me.grdCqUsaCa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCqUsaCa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStateId, Me.colState, Me.colWorked, Me.colCounties})
        Me.grdCqUsaCa.Location = New System.Drawing.Point(3, 3)
        Me.grdCqUsaCa.Name = "grdCqUsaCa"
        Me.grdCqUsaCa.ReadOnly = True
        Me.grdCqUsaCa.RowHeadersVisible = False
        Me.grdCqUsaCa.Size = New System.Drawing.Size(400, 301)
        Me.grdCqUsaCa.TabIndex = 1
        '
        'colStateId
        '
        Me.colStateId.HeaderText = "State ID"
        Me.colStateId.Name = "colStateId"
        Me.colStateId.ReadOnly = True
        Me.colStateId.Width = 60
        '
        'colState
        '
        Me.colState.HeaderText = "State"
        Me.colState.Name = "colState"
        Me.colState.ReadOnly = True
        Me.colState.Width = 180
        '
        'colWorked
        '
        Me.colWorked.HeaderText = "Worked"
        Me.colWorked.Name = "colWorked"
        Me.colWorked.ReadOnly = True
        Me.colWorked.Width = 70
        '
        'colCounties
        '
        Me.colCounties.HeaderText = "Counties"
        Me.colCounties.Name = "colCounties"
        Me.colCounties.ReadOnly = True
        Me.colCounties.Width = 70
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(3, 315)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(100, 13)
        Me.lblTotal.TabIndex = 3
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(328, 343)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmCqUsaCa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 383)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grdCqUsaCa)
        Me.Name = "frmCqUsaCa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AWARD - CQ USA-CA"
        CType(Me.grdCqUsaCa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdCqUsaCa As System.Windows.Forms.DataGridView
    Friend WithEvents colStateId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWorked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCounties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
