<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintImage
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
        Me.txtContrast = New System.Windows.Forms.TextBox()
        Me.trkContrast = New System.Windows.Forms.TrackBar()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.picResult = New System.Windows.Forms.PictureBox()
        Me.picSource = New System.Windows.Forms.PictureBox()
        Me.lblContrast = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.trkContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtContrast
        '
        Me.txtContrast.Location = New System.Drawing.Point(738, 303)
        Me.txtContrast.Name = "txtContrast"
        Me.txtContrast.Size = New System.Drawing.Size(40, 20)
        Me.txtContrast.TabIndex = 7
        '
        'trkContrast
        '
        Me.trkContrast.Location = New System.Drawing.Point(448, 300)
        Me.trkContrast.Maximum = 200
        Me.trkContrast.Name = "trkContrast"
        Me.trkContrast.Size = New System.Drawing.Size(284, 45)
        Me.trkContrast.TabIndex = 8
        Me.trkContrast.TickFrequency = 2
        Me.trkContrast.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.trkContrast.Value = 100
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(156, 302)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 26)
        Me.btnPrint.TabIndex = 9
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'picResult
        '
        Me.picResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picResult.Location = New System.Drawing.Point(398, 1)
        Me.picResult.Name = "picResult"
        Me.picResult.Size = New System.Drawing.Size(390, 293)
        Me.picResult.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picResult.TabIndex = 3
        Me.picResult.TabStop = False
        '
        'picSource
        '
        Me.picSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSource.Location = New System.Drawing.Point(2, 1)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(390, 293)
        Me.picSource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSource.TabIndex = 2
        Me.picSource.TabStop = False
        '
        'lblContrast
        '
        Me.lblContrast.AutoSize = True
        Me.lblContrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContrast.Location = New System.Drawing.Point(355, 310)
        Me.lblContrast.Name = "lblContrast"
        Me.lblContrast.Size = New System.Drawing.Size(97, 13)
        Me.lblContrast.TabIndex = 10
        Me.lblContrast.Text = "Adjust Contrast:"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(44, 302)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmPrintImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 336)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblContrast)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.trkContrast)
        Me.Controls.Add(Me.txtContrast)
        Me.Controls.Add(Me.picResult)
        Me.Controls.Add(Me.picSource)
        Me.Name = "frmPrintImage"
        Me.Text = "PRINT IMAGE"
        CType(Me.trkContrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents picResult As System.Windows.Forms.PictureBox
    Friend WithEvents txtContrast As System.Windows.Forms.TextBox
    Friend WithEvents trkContrast As System.Windows.Forms.TrackBar
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblContrast As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
