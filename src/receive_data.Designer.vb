<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class receive_data
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(receive_data))
        Me.header = New System.Windows.Forms.Label
        Me.connect_B = New System.Windows.Forms.Button
        Me.selected_L = New System.Windows.Forms.Label
        Me.selected_show_L = New System.Windows.Forms.Label
        Me.connect_L = New System.Windows.Forms.Label
        Me.filename_L = New System.Windows.Forms.Label
        Me.ReceiveMenuStrip = New System.Windows.Forms.MenuStrip
        Me.ZurückToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.bytecount_show_L = New System.Windows.Forms.Label
        Me.bytecount_L = New System.Windows.Forms.Label
        Me.data_L = New System.Windows.Forms.Label
        Me.filename_show_L = New System.Windows.Forms.Label
        Me.received_data_T = New System.Windows.Forms.TextBox
        Me.transfercount_L = New System.Windows.Forms.Label
        Me.headercount_L = New System.Windows.Forms.Label
        Me.header_L = New System.Windows.Forms.Label
        Me.header_T = New System.Windows.Forms.TextBox
        Me.crc_t_L = New System.Windows.Forms.Label
        Me.crc_L = New System.Windows.Forms.Label
        Me.crc_error_L = New System.Windows.Forms.Label
        Me.debug_L = New System.Windows.Forms.Label
        Me.receiveProgress = New System.Windows.Forms.ProgressBar
        Me.ReceiveMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'header
        '
        Me.header.BackColor = System.Drawing.SystemColors.ControlLight
        Me.header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.header.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.header.Location = New System.Drawing.Point(32, 40)
        Me.header.Name = "header"
        Me.header.Size = New System.Drawing.Size(682, 74)
        Me.header.TabIndex = 7
        Me.header.Text = "---"
        Me.header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'connect_B
        '
        Me.connect_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.connect_B.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.connect_B.Location = New System.Drawing.Point(32, 130)
        Me.connect_B.Name = "connect_B"
        Me.connect_B.Size = New System.Drawing.Size(201, 27)
        Me.connect_B.TabIndex = 13
        Me.connect_B.Text = "Datei von  ELRETRA LC2 empfangen"
        Me.connect_B.UseVisualStyleBackColor = False
        '
        'selected_L
        '
        Me.selected_L.AutoSize = True
        Me.selected_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selected_L.Location = New System.Drawing.Point(308, 135)
        Me.selected_L.Name = "selected_L"
        Me.selected_L.Size = New System.Drawing.Size(150, 16)
        Me.selected_L.TabIndex = 14
        Me.selected_L.Text = "ausgewählter COM Port:"
        '
        'selected_show_L
        '
        Me.selected_show_L.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.selected_show_L.BackColor = System.Drawing.SystemColors.ControlLight
        Me.selected_show_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selected_show_L.Location = New System.Drawing.Point(560, 135)
        Me.selected_show_L.Name = "selected_show_L"
        Me.selected_show_L.Size = New System.Drawing.Size(95, 16)
        Me.selected_show_L.TabIndex = 15
        Me.selected_show_L.Text = "---"
        Me.selected_show_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'connect_L
        '
        Me.connect_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.connect_L.Location = New System.Drawing.Point(308, 236)
        Me.connect_L.Name = "connect_L"
        Me.connect_L.Size = New System.Drawing.Size(300, 19)
        Me.connect_L.TabIndex = 16
        Me.connect_L.Text = "Verbindungsstatus:"
        '
        'filename_L
        '
        Me.filename_L.AutoSize = True
        Me.filename_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filename_L.Location = New System.Drawing.Point(308, 170)
        Me.filename_L.Name = "filename_L"
        Me.filename_L.Size = New System.Drawing.Size(113, 15)
        Me.filename_L.TabIndex = 17
        Me.filename_L.Text = "Empfangene Datei:"
        '
        'ReceiveMenuStrip
        '
        Me.ReceiveMenuStrip.BackColor = System.Drawing.SystemColors.GrayText
        Me.ReceiveMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZurückToolStripMenuItem})
        Me.ReceiveMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.ReceiveMenuStrip.Name = "ReceiveMenuStrip"
        Me.ReceiveMenuStrip.Size = New System.Drawing.Size(756, 24)
        Me.ReceiveMenuStrip.TabIndex = 19
        Me.ReceiveMenuStrip.Text = "MenuStrip1"
        '
        'ZurückToolStripMenuItem
        '
        Me.ZurückToolStripMenuItem.Name = "ZurückToolStripMenuItem"
        Me.ZurückToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ZurückToolStripMenuItem.Text = "zurück"
        '
        'bytecount_show_L
        '
        Me.bytecount_show_L.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bytecount_show_L.BackColor = System.Drawing.SystemColors.ControlLight
        Me.bytecount_show_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bytecount_show_L.Location = New System.Drawing.Point(560, 203)
        Me.bytecount_show_L.Name = "bytecount_show_L"
        Me.bytecount_show_L.Size = New System.Drawing.Size(95, 15)
        Me.bytecount_show_L.TabIndex = 28
        Me.bytecount_show_L.Text = "---"
        Me.bytecount_show_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bytecount_L
        '
        Me.bytecount_L.AutoSize = True
        Me.bytecount_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bytecount_L.Location = New System.Drawing.Point(308, 203)
        Me.bytecount_L.Name = "bytecount_L"
        Me.bytecount_L.Size = New System.Drawing.Size(102, 15)
        Me.bytecount_L.TabIndex = 29
        Me.bytecount_L.Text = "Dateilänge [Byte]:"
        '
        'data_L
        '
        Me.data_L.AutoSize = True
        Me.data_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.data_L.Location = New System.Drawing.Point(39, 427)
        Me.data_L.Name = "data_L"
        Me.data_L.Size = New System.Drawing.Size(34, 15)
        Me.data_L.TabIndex = 30
        Me.data_L.Text = "data:"
        '
        'filename_show_L
        '
        Me.filename_show_L.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.filename_show_L.BackColor = System.Drawing.SystemColors.ControlLight
        Me.filename_show_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filename_show_L.Location = New System.Drawing.Point(560, 170)
        Me.filename_show_L.Name = "filename_show_L"
        Me.filename_show_L.Size = New System.Drawing.Size(95, 15)
        Me.filename_show_L.TabIndex = 31
        Me.filename_show_L.Text = "---"
        Me.filename_show_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'received_data_T
        '
        Me.received_data_T.Location = New System.Drawing.Point(140, 427)
        Me.received_data_T.Multiline = True
        Me.received_data_T.Name = "received_data_T"
        Me.received_data_T.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.received_data_T.Size = New System.Drawing.Size(514, 177)
        Me.received_data_T.TabIndex = 34
        '
        'transfercount_L
        '
        Me.transfercount_L.AutoSize = True
        Me.transfercount_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.transfercount_L.Location = New System.Drawing.Point(39, 461)
        Me.transfercount_L.Name = "transfercount_L"
        Me.transfercount_L.Size = New System.Drawing.Size(19, 15)
        Me.transfercount_L.TabIndex = 35
        Me.transfercount_L.Text = "---"
        '
        'headercount_L
        '
        Me.headercount_L.AutoSize = True
        Me.headercount_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headercount_L.Location = New System.Drawing.Point(39, 369)
        Me.headercount_L.Name = "headercount_L"
        Me.headercount_L.Size = New System.Drawing.Size(19, 15)
        Me.headercount_L.TabIndex = 36
        Me.headercount_L.Text = "---"
        '
        'header_L
        '
        Me.header_L.AutoSize = True
        Me.header_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.header_L.Location = New System.Drawing.Point(39, 344)
        Me.header_L.Name = "header_L"
        Me.header_L.Size = New System.Drawing.Size(49, 15)
        Me.header_L.TabIndex = 37
        Me.header_L.Text = "file info:"
        '
        'header_T
        '
        Me.header_T.Location = New System.Drawing.Point(140, 344)
        Me.header_T.Multiline = True
        Me.header_T.Name = "header_T"
        Me.header_T.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.header_T.Size = New System.Drawing.Size(514, 69)
        Me.header_T.TabIndex = 38
        '
        'crc_t_L
        '
        Me.crc_t_L.AutoSize = True
        Me.crc_t_L.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.crc_t_L.Location = New System.Drawing.Point(39, 499)
        Me.crc_t_L.Name = "crc_t_L"
        Me.crc_t_L.Size = New System.Drawing.Size(16, 13)
        Me.crc_t_L.TabIndex = 39
        Me.crc_t_L.Text = "---"
        '
        'crc_L
        '
        Me.crc_L.AutoSize = True
        Me.crc_L.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.crc_L.Location = New System.Drawing.Point(39, 554)
        Me.crc_L.Name = "crc_L"
        Me.crc_L.Size = New System.Drawing.Size(16, 13)
        Me.crc_L.TabIndex = 40
        Me.crc_L.Text = "---"
        '
        'crc_error_L
        '
        Me.crc_error_L.AutoSize = True
        Me.crc_error_L.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crc_error_L.ForeColor = System.Drawing.Color.Red
        Me.crc_error_L.Location = New System.Drawing.Point(85, 215)
        Me.crc_error_L.Name = "crc_error_L"
        Me.crc_error_L.Size = New System.Drawing.Size(0, 19)
        Me.crc_error_L.TabIndex = 41
        '
        'debug_L
        '
        Me.debug_L.AutoSize = True
        Me.debug_L.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.debug_L.ForeColor = System.Drawing.Color.Red
        Me.debug_L.Location = New System.Drawing.Point(309, 312)
        Me.debug_L.Name = "debug_L"
        Me.debug_L.Size = New System.Drawing.Size(138, 17)
        Me.debug_L.TabIndex = 42
        Me.debug_L.Text = "debug information"
        '
        'receiveProgress
        '
        Me.receiveProgress.Location = New System.Drawing.Point(311, 267)
        Me.receiveProgress.Name = "receiveProgress"
        Me.receiveProgress.Size = New System.Drawing.Size(344, 23)
        Me.receiveProgress.TabIndex = 43
        '
        'receive_data
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(756, 302)
        Me.ControlBox = False
        Me.Controls.Add(Me.receiveProgress)
        Me.Controls.Add(Me.debug_L)
        Me.Controls.Add(Me.crc_error_L)
        Me.Controls.Add(Me.crc_L)
        Me.Controls.Add(Me.crc_t_L)
        Me.Controls.Add(Me.header_T)
        Me.Controls.Add(Me.header_L)
        Me.Controls.Add(Me.headercount_L)
        Me.Controls.Add(Me.transfercount_L)
        Me.Controls.Add(Me.received_data_T)
        Me.Controls.Add(Me.filename_show_L)
        Me.Controls.Add(Me.data_L)
        Me.Controls.Add(Me.bytecount_L)
        Me.Controls.Add(Me.bytecount_show_L)
        Me.Controls.Add(Me.filename_L)
        Me.Controls.Add(Me.connect_L)
        Me.Controls.Add(Me.selected_show_L)
        Me.Controls.Add(Me.selected_L)
        Me.Controls.Add(Me.connect_B)
        Me.Controls.Add(Me.header)
        Me.Controls.Add(Me.ReceiveMenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.ReceiveMenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "receive_data"
        Me.Text = "Datenbank lesen"
        Me.ReceiveMenuStrip.ResumeLayout(False)
        Me.ReceiveMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents header As System.Windows.Forms.Label
    Friend WithEvents connect_B As System.Windows.Forms.Button
    Friend WithEvents selected_L As System.Windows.Forms.Label
    Friend WithEvents selected_show_L As System.Windows.Forms.Label
    Friend WithEvents connect_L As System.Windows.Forms.Label
    Friend WithEvents filename_L As System.Windows.Forms.Label
    Friend WithEvents ReceiveMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ZurückToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bytecount_show_L As System.Windows.Forms.Label
    Friend WithEvents bytecount_L As System.Windows.Forms.Label
    Friend WithEvents data_L As System.Windows.Forms.Label
    Friend WithEvents filename_show_L As System.Windows.Forms.Label
    Friend WithEvents received_data_T As System.Windows.Forms.TextBox
    Friend WithEvents transfercount_L As System.Windows.Forms.Label
    Friend WithEvents headercount_L As System.Windows.Forms.Label
    Friend WithEvents header_L As System.Windows.Forms.Label
    Friend WithEvents header_T As System.Windows.Forms.TextBox
    Friend WithEvents crc_t_L As System.Windows.Forms.Label
    Friend WithEvents crc_L As System.Windows.Forms.Label
    Friend WithEvents crc_error_L As System.Windows.Forms.Label
    Friend WithEvents debug_L As System.Windows.Forms.Label
    Friend WithEvents receiveProgress As System.Windows.Forms.ProgressBar
End Class
