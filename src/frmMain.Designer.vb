<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gridQso = New System.Windows.Forms.DataGridView()
        Me.colCall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUtc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotaleQsl = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.MainMenù = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintQsl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileToUpper = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBackupLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCqDx = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCqUsaCa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbCall = New System.Windows.Forms.ComboBox()
        Me.cmbDate = New System.Windows.Forms.ComboBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmbMode = New System.Windows.Forms.ComboBox()
        Me.cmbBand = New System.Windows.Forms.ComboBox()
        Me.grpFilter = New System.Windows.Forms.GroupBox()
        Me.lblCountryFi = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblBand = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblCallsign = New System.Windows.Forms.Label()
        Me.Monitor = New System.Windows.Forms.PictureBox()
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ssLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCountryEt = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.grpAward = New System.Windows.Forms.GroupBox()
        Me.txtIota = New System.Windows.Forms.TextBox()
        Me.txtCq = New System.Windows.Forms.TextBox()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.lblIota = New System.Windows.Forms.Label()
        Me.lblPrefix = New System.Windows.Forms.Label()
        Me.lblCQ = New System.Windows.Forms.Label()
        Me.cmbCounties = New System.Windows.Forms.ComboBox()
        Me.cmbStateId = New System.Windows.Forms.ComboBox()
        Me.lblCounty = New System.Windows.Forms.Label()
        Me.lblStateId = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblCallEt = New System.Windows.Forms.Label()
        Me.lblCall = New System.Windows.Forms.Label()
        Me.lblUsaStateEt = New System.Windows.Forms.Label()
        Me.lblUsaState = New System.Windows.Forms.Label()
        CType(Me.gridQso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenù.SuspendLayout()
        Me.grpFilter.SuspendLayout()
        CType(Me.Monitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status.SuspendLayout()
        Me.grpAward.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridQso
        '
        Me.gridQso.AllowUserToAddRows = False
        Me.gridQso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridQso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCall, Me.colDate, Me.colUtc, Me.colBand, Me.colMode})
        Me.gridQso.Location = New System.Drawing.Point(12, 193)
        Me.gridQso.MultiSelect = False
        Me.gridQso.Name = "gridQso"
        Me.gridQso.RowHeadersVisible = False
        Me.gridQso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridQso.Size = New System.Drawing.Size(342, 337)
        Me.gridQso.TabIndex = 0
        '
        'colCall
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCall.DefaultCellStyle = DataGridViewCellStyle11
        Me.colCall.HeaderText = "CALLSIGN"
        Me.colCall.Name = "colCall"
        '
        'colDate
        '
        Me.colDate.HeaderText = "DATE"
        Me.colDate.Name = "colDate"
        Me.colDate.Width = 80
        '
        'colUtc
        '
        Me.colUtc.HeaderText = "UTC"
        Me.colUtc.Name = "colUtc"
        Me.colUtc.Width = 40
        '
        'colBand
        '
        Me.colBand.HeaderText = "BAND"
        Me.colBand.Name = "colBand"
        Me.colBand.Width = 40
        '
        'colMode
        '
        Me.colMode.HeaderText = "MODE"
        Me.colMode.Name = "colMode"
        Me.colMode.Width = 60
        '
        'lblTotaleQsl
        '
        Me.lblTotaleQsl.AutoSize = True
        Me.lblTotaleQsl.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotaleQsl.Location = New System.Drawing.Point(6, 49)
        Me.lblTotaleQsl.Name = "lblTotaleQsl"
        Me.lblTotaleQsl.Size = New System.Drawing.Size(144, 27)
        Me.lblTotaleQsl.TabIndex = 2
        Me.lblTotaleQsl.Text = "TOTAL eQSL:"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(156, 49)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(24, 27)
        Me.lblTotal.TabIndex = 3
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenù
        '
        Me.MainMenù.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuSetup, Me.mnuAward, Me.mnuInfo})
        Me.MainMenù.Location = New System.Drawing.Point(0, 0)
        Me.MainMenù.Name = "MainMenù"
        Me.MainMenù.Size = New System.Drawing.Size(903, 24)
        Me.MainMenù.TabIndex = 4
        Me.MainMenù.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSync, Me.mnuPrintQsl, Me.mnuFileToUpper, Me.ToolStripSeparator3, Me.mnuBackupLoad, Me.mnuBackupSave})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuSync
        '
        Me.mnuSync.Name = "mnuSync"
        Me.mnuSync.Size = New System.Drawing.Size(195, 22)
        Me.mnuSync.Text = "Sync eQsl.cc"
        '
        'mnuPrintQsl
        '
        Me.mnuPrintQsl.Name = "mnuPrintQsl"
        Me.mnuPrintQsl.Size = New System.Drawing.Size(195, 22)
        Me.mnuPrintQsl.Text = "Print Qsl..."
        '
        'mnuFileToUpper
        '
        Me.mnuFileToUpper.Name = "mnuFileToUpper"
        Me.mnuFileToUpper.Size = New System.Drawing.Size(195, 22)
        Me.mnuFileToUpper.Text = "Qsl file name To Upper"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'mnuBackupLoad
        '
        Me.mnuBackupLoad.Name = "mnuBackupLoad"
        Me.mnuBackupLoad.Size = New System.Drawing.Size(195, 22)
        Me.mnuBackupLoad.Text = "Backup Load"
        '
        'mnuBackupSave
        '
        Me.mnuBackupSave.Name = "mnuBackupSave"
        Me.mnuBackupSave.Size = New System.Drawing.Size(195, 22)
        Me.mnuBackupSave.Text = "Backup Save"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.mnuOptions})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(49, 20)
        Me.mnuSetup.Text = "Setup"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(125, 22)
        Me.mnuOptions.Text = "Options..."
        '
        'mnuAward
        '
        Me.mnuAward.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCqDx, Me.mnuCqUsaCa})
        Me.mnuAward.Name = "mnuAward"
        Me.mnuAward.Size = New System.Drawing.Size(58, 20)
        Me.mnuAward.Text = "Awards"
        '
        'mnuCqDx
        '
        Me.mnuCqDx.Name = "mnuCqDx"
        Me.mnuCqDx.Size = New System.Drawing.Size(141, 22)
        Me.mnuCqDx.Text = "CQ DX..."
        '
        'mnuCqUsaCa
        '
        Me.mnuCqUsaCa.Name = "mnuCqUsaCa"
        Me.mnuCqUsaCa.Size = New System.Drawing.Size(141, 22)
        Me.mnuCqUsaCa.Text = "CQ USACA..."
        '
        'mnuInfo
        '
        Me.mnuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(40, 20)
        Me.mnuInfo.Text = "Info"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(116, 22)
        Me.mnuAbout.Text = "About..."
        '
        'cmbCall
        '
        Me.cmbCall.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCall.FormattingEnabled = True
        Me.cmbCall.Location = New System.Drawing.Point(75, 38)
        Me.cmbCall.Name = "cmbCall"
        Me.cmbCall.Size = New System.Drawing.Size(121, 26)
        Me.cmbCall.TabIndex = 5
        '
        'cmbDate
        '
        Me.cmbDate.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDate.FormattingEnabled = True
        Me.cmbDate.Location = New System.Drawing.Point(202, 38)
        Me.cmbDate.Name = "cmbDate"
        Me.cmbDate.Size = New System.Drawing.Size(98, 26)
        Me.cmbDate.TabIndex = 6
        '
        'cmdReset
        '
        Me.cmdReset.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Location = New System.Drawing.Point(6, 38)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(63, 26)
        Me.cmdReset.TabIndex = 7
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmbMode
        '
        Me.cmbMode.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMode.FormattingEnabled = True
        Me.cmbMode.Location = New System.Drawing.Point(366, 38)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(58, 26)
        Me.cmbMode.TabIndex = 8
        '
        'cmbBand
        '
        Me.cmbBand.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBand.FormattingEnabled = True
        Me.cmbBand.Location = New System.Drawing.Point(306, 38)
        Me.cmbBand.Name = "cmbBand"
        Me.cmbBand.Size = New System.Drawing.Size(54, 26)
        Me.cmbBand.TabIndex = 9
        '
        'grpFilter
        '
        Me.grpFilter.Controls.Add(Me.lblCountryFi)
        Me.grpFilter.Controls.Add(Me.cmbCountry)
        Me.grpFilter.Controls.Add(Me.lblMode)
        Me.grpFilter.Controls.Add(Me.lblBand)
        Me.grpFilter.Controls.Add(Me.lblDate)
        Me.grpFilter.Controls.Add(Me.lblCallsign)
        Me.grpFilter.Controls.Add(Me.cmbCall)
        Me.grpFilter.Controls.Add(Me.cmdReset)
        Me.grpFilter.Controls.Add(Me.cmbMode)
        Me.grpFilter.Controls.Add(Me.cmbBand)
        Me.grpFilter.Controls.Add(Me.cmbDate)
        Me.grpFilter.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFilter.Location = New System.Drawing.Point(269, 27)
        Me.grpFilter.Name = "grpFilter"
        Me.grpFilter.Size = New System.Drawing.Size(621, 74)
        Me.grpFilter.TabIndex = 10
        Me.grpFilter.TabStop = False
        Me.grpFilter.Text = "Filter"
        '
        'lblCountryFi
        '
        Me.lblCountryFi.AutoSize = True
        Me.lblCountryFi.Location = New System.Drawing.Point(475, 12)
        Me.lblCountryFi.Name = "lblCountryFi"
        Me.lblCountryFi.Size = New System.Drawing.Size(69, 23)
        Me.lblCountryFi.TabIndex = 15
        Me.lblCountryFi.Text = "Country"
        '
        'cmbCountry
        '
        Me.cmbCountry.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(430, 38)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(183, 26)
        Me.cmbCountry.TabIndex = 14
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Location = New System.Drawing.Point(362, 14)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(50, 23)
        Me.lblMode.TabIndex = 13
        Me.lblMode.Text = "Mode"
        '
        'lblBand
        '
        Me.lblBand.AutoSize = True
        Me.lblBand.Location = New System.Drawing.Point(302, 14)
        Me.lblBand.Name = "lblBand"
        Me.lblBand.Size = New System.Drawing.Size(46, 23)
        Me.lblBand.TabIndex = 12
        Me.lblBand.Text = "Band"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(222, 14)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(48, 23)
        Me.lblDate.TabIndex = 11
        Me.lblDate.Text = "Date"
        '
        'lblCallsign
        '
        Me.lblCallsign.AutoSize = True
        Me.lblCallsign.Location = New System.Drawing.Point(97, 12)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(66, 23)
        Me.lblCallsign.TabIndex = 10
        Me.lblCallsign.Text = "Callsign"
        '
        'Monitor
        '
        Me.Monitor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Monitor.Location = New System.Drawing.Point(358, 193)
        Me.Monitor.Name = "Monitor"
        Me.Monitor.Size = New System.Drawing.Size(532, 338)
        Me.Monitor.TabIndex = 1
        Me.Monitor.TabStop = False
        '
        'Status
        '
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar, Me.ssLabel})
        Me.Status.Location = New System.Drawing.Point(0, 543)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(903, 22)
        Me.Status.TabIndex = 14
        Me.Status.Text = "StatusStrip1"
        '
        'ProgressBar
        '
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'ssLabel
        '
        Me.ssLabel.Name = "ssLabel"
        Me.ssLabel.Size = New System.Drawing.Size(39, 17)
        Me.ssLabel.Text = "Ready"
        '
        'lblCountryEt
        '
        Me.lblCountryEt.AutoSize = True
        Me.lblCountryEt.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountryEt.Location = New System.Drawing.Point(7, 116)
        Me.lblCountryEt.Name = "lblCountryEt"
        Me.lblCountryEt.Size = New System.Drawing.Size(85, 19)
        Me.lblCountryEt.TabIndex = 15
        Me.lblCountryEt.Text = "COUNTRY: "
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(85, 116)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(33, 19)
        Me.lblCountry.TabIndex = 16
        Me.lblCountry.Text = "    "
        '
        'grpAward
        '
        Me.grpAward.Controls.Add(Me.txtIota)
        Me.grpAward.Controls.Add(Me.txtCq)
        Me.grpAward.Controls.Add(Me.txtPrefix)
        Me.grpAward.Controls.Add(Me.lblIota)
        Me.grpAward.Controls.Add(Me.lblPrefix)
        Me.grpAward.Controls.Add(Me.lblCQ)
        Me.grpAward.Controls.Add(Me.cmbCounties)
        Me.grpAward.Controls.Add(Me.cmbStateId)
        Me.grpAward.Controls.Add(Me.lblCounty)
        Me.grpAward.Controls.Add(Me.lblStateId)
        Me.grpAward.Controls.Add(Me.btnSave)
        Me.grpAward.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAward.Location = New System.Drawing.Point(269, 107)
        Me.grpAward.Name = "grpAward"
        Me.grpAward.Size = New System.Drawing.Size(621, 80)
        Me.grpAward.TabIndex = 17
        Me.grpAward.TabStop = False
        Me.grpAward.Text = "Awards"
        '
        'txtIota
        '
        Me.txtIota.Location = New System.Drawing.Point(528, 35)
        Me.txtIota.Name = "txtIota"
        Me.txtIota.Size = New System.Drawing.Size(75, 30)
        Me.txtIota.TabIndex = 22
        '
        'txtCq
        '
        Me.txtCq.Location = New System.Drawing.Point(456, 35)
        Me.txtCq.Name = "txtCq"
        Me.txtCq.Size = New System.Drawing.Size(66, 30)
        Me.txtCq.TabIndex = 21
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(384, 35)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(66, 30)
        Me.txtPrefix.TabIndex = 20
        '
        'lblIota
        '
        Me.lblIota.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIota.Location = New System.Drawing.Point(528, 16)
        Me.lblIota.Name = "lblIota"
        Me.lblIota.Size = New System.Drawing.Size(76, 19)
        Me.lblIota.TabIndex = 19
        Me.lblIota.Text = "Iota"
        Me.lblIota.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPrefix
        '
        Me.lblPrefix.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrefix.Location = New System.Drawing.Point(384, 16)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(66, 19)
        Me.lblPrefix.TabIndex = 17
        Me.lblPrefix.Text = "Prefix"
        Me.lblPrefix.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCQ
        '
        Me.lblCQ.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCQ.Location = New System.Drawing.Point(456, 16)
        Me.lblCQ.Name = "lblCQ"
        Me.lblCQ.Size = New System.Drawing.Size(66, 16)
        Me.lblCQ.TabIndex = 15
        Me.lblCQ.Text = "Zone CQ"
        Me.lblCQ.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbCounties
        '
        Me.cmbCounties.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCounties.FormattingEnabled = True
        Me.cmbCounties.Location = New System.Drawing.Point(153, 35)
        Me.cmbCounties.Name = "cmbCounties"
        Me.cmbCounties.Size = New System.Drawing.Size(225, 26)
        Me.cmbCounties.TabIndex = 14
        '
        'cmbStateId
        '
        Me.cmbStateId.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStateId.FormattingEnabled = True
        Me.cmbStateId.Location = New System.Drawing.Point(75, 35)
        Me.cmbStateId.Name = "cmbStateId"
        Me.cmbStateId.Size = New System.Drawing.Size(72, 26)
        Me.cmbStateId.TabIndex = 13
        '
        'lblCounty
        '
        Me.lblCounty.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounty.Location = New System.Drawing.Point(153, 16)
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Size = New System.Drawing.Size(225, 24)
        Me.lblCounty.TabIndex = 12
        Me.lblCounty.Text = "County"
        Me.lblCounty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStateId
        '
        Me.lblStateId.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStateId.Location = New System.Drawing.Point(75, 21)
        Me.lblStateId.Name = "lblStateId"
        Me.lblStateId.Size = New System.Drawing.Size(72, 19)
        Me.lblStateId.TabIndex = 11
        Me.lblStateId.Text = "State ID"
        Me.lblStateId.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(6, 35)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 26)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblCallEt
        '
        Me.lblCallEt.AutoSize = True
        Me.lblCallEt.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallEt.Location = New System.Drawing.Point(8, 142)
        Me.lblCallEt.Name = "lblCallEt"
        Me.lblCallEt.Size = New System.Drawing.Size(89, 19)
        Me.lblCallEt.TabIndex = 18
        Me.lblCallEt.Text = "CALLSIGN: "
        '
        'lblCall
        '
        Me.lblCall.AutoSize = True
        Me.lblCall.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCall.Location = New System.Drawing.Point(85, 138)
        Me.lblCall.Name = "lblCall"
        Me.lblCall.Size = New System.Drawing.Size(38, 23)
        Me.lblCall.TabIndex = 19
        Me.lblCall.Text = "    "
        '
        'lblUsaStateEt
        '
        Me.lblUsaStateEt.AutoSize = True
        Me.lblUsaStateEt.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsaStateEt.Location = New System.Drawing.Point(8, 168)
        Me.lblUsaStateEt.Name = "lblUsaStateEt"
        Me.lblUsaStateEt.Size = New System.Drawing.Size(66, 19)
        Me.lblUsaStateEt.TabIndex = 20
        Me.lblUsaStateEt.Text = "STATE: "
        '
        'lblUsaState
        '
        Me.lblUsaState.AutoSize = True
        Me.lblUsaState.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsaState.Location = New System.Drawing.Point(85, 164)
        Me.lblUsaState.Name = "lblUsaState"
        Me.lblUsaState.Size = New System.Drawing.Size(38, 23)
        Me.lblUsaState.TabIndex = 21
        Me.lblUsaState.Text = "    "
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 565)
        Me.Controls.Add(Me.lblUsaState)
        Me.Controls.Add(Me.lblUsaStateEt)
        Me.Controls.Add(Me.lblCall)
        Me.Controls.Add(Me.lblCallEt)
        Me.Controls.Add(Me.grpAward)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblCountryEt)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.grpFilter)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotaleQsl)
        Me.Controls.Add(Me.Monitor)
        Me.Controls.Add(Me.gridQso)
        Me.Controls.Add(Me.MainMenù)
        Me.MainMenuStrip = Me.MainMenù
        Me.Name = "frmMain"
        Me.Text = "eQSL SHOW"
        CType(Me.gridQso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenù.ResumeLayout(False)
        Me.MainMenù.PerformLayout()
        Me.grpFilter.ResumeLayout(False)
        Me.grpFilter.PerformLayout()
        CType(Me.Monitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.grpAward.ResumeLayout(False)
        Me.grpAward.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridQso As System.Windows.Forms.DataGridView
    Friend WithEvents Monitor As System.Windows.Forms.PictureBox
    Friend WithEvents lblTotaleQsl As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents MainMenù As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbCall As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDate As System.Windows.Forms.ComboBox
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBand As System.Windows.Forms.ComboBox
    Friend WithEvents grpFilter As System.Windows.Forms.GroupBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblBand As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblCallsign As System.Windows.Forms.Label
    Friend WithEvents lblCountryFi As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ssLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuPrintQsl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCountryEt As System.Windows.Forms.Label
    Friend WithEvents mnuAward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCqDx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCqUsaCa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents colCall As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUtc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpAward As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbCounties As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStateId As System.Windows.Forms.ComboBox
    Friend WithEvents lblCounty As System.Windows.Forms.Label
    Friend WithEvents lblStateId As System.Windows.Forms.Label
    Friend WithEvents lblIota As System.Windows.Forms.Label
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents lblCQ As System.Windows.Forms.Label
    Friend WithEvents lblCallEt As System.Windows.Forms.Label
    Friend WithEvents lblCall As System.Windows.Forms.Label
    Friend WithEvents txtIota As System.Windows.Forms.TextBox
    Friend WithEvents txtCq As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents mnuFileToUpper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUsaStateEt As System.Windows.Forms.Label
    Friend WithEvents lblUsaState As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBackupLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackupSave As System.Windows.Forms.ToolStripMenuItem

End Class
