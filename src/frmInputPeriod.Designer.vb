<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputPeriod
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
        Me.lblStartPeriod = New System.Windows.Forms.Label()
        Me.lblEndPeriod = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.mtbStartPeriod = New System.Windows.Forms.MaskedTextBox()
        Me.mtbEndPeriod = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'lblStartPeriod
        '
        Me.lblStartPeriod.AutoSize = True
        Me.lblStartPeriod.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartPeriod.Location = New System.Drawing.Point(12, 9)
        Me.lblStartPeriod.Name = "lblStartPeriod"
        Me.lblStartPeriod.Size = New System.Drawing.Size(188, 19)
        Me.lblStartPeriod.TabIndex = 0
        Me.lblStartPeriod.Text = "Start Period (dd/mm/yyyy):"
        '
        'lblEndPeriod
        '
        Me.lblEndPeriod.AutoSize = True
        Me.lblEndPeriod.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndPeriod.Location = New System.Drawing.Point(12, 42)
        Me.lblEndPeriod.Name = "lblEndPeriod"
        Me.lblEndPeriod.Size = New System.Drawing.Size(177, 19)
        Me.lblEndPeriod.TabIndex = 1
        Me.lblEndPeriod.Text = "End Period (dd/mm/yyyy):"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(16, 89)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(228, 89)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'mtbStartPeriod
        '
        Me.mtbStartPeriod.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtbStartPeriod.Location = New System.Drawing.Point(195, 3)
        Me.mtbStartPeriod.Mask = "00/00/0000"
        Me.mtbStartPeriod.Name = "mtbStartPeriod"
        Me.mtbStartPeriod.Size = New System.Drawing.Size(108, 30)
        Me.mtbStartPeriod.TabIndex = 8
        Me.mtbStartPeriod.ValidatingType = GetType(Date)
        '
        'mtbEndPeriod
        '
        Me.mtbEndPeriod.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtbEndPeriod.Location = New System.Drawing.Point(195, 36)
        Me.mtbEndPeriod.Mask = "00/00/0000"
        Me.mtbEndPeriod.Name = "mtbEndPeriod"
        Me.mtbEndPeriod.Size = New System.Drawing.Size(108, 30)
        Me.mtbEndPeriod.TabIndex = 9
        Me.mtbEndPeriod.ValidatingType = GetType(Date)
        '
        'frmInputPeriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 125)
        Me.Controls.Add(Me.mtbEndPeriod)
        Me.Controls.Add(Me.mtbStartPeriod)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblEndPeriod)
        Me.Controls.Add(Me.lblStartPeriod)
        Me.Name = "frmInputPeriod"
        Me.Tag = "Cancel"
        Me.Text = "INPUT PERIOD"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStartPeriod As System.Windows.Forms.Label
    Friend WithEvents lblEndPeriod As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents mtbStartPeriod As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbEndPeriod As System.Windows.Forms.MaskedTextBox
End Class
