<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class send_data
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(send_data))
        Me.header = New System.Windows.Forms.Label
        Me.SendMenuStrip = New System.Windows.Forms.MenuStrip
        Me.ZurückToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.connect_L = New System.Windows.Forms.Label
        Me.selected_show_L = New System.Windows.Forms.Label
        Me.selected_L = New System.Windows.Forms.Label
        Me.connect_B = New System.Windows.Forms.Button
        Me.sendProgress = New System.Windows.Forms.ProgressBar
        Me.SendMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'header
        '
        Me.header.BackColor = System.Drawing.SystemColors.ControlLight
        Me.header.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.header.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.header.Location = New System.Drawing.Point(28, 43)
        Me.header.Name = "header"
        Me.header.Size = New System.Drawing.Size(696, 72)
        Me.header.TabIndex = 8
        Me.header.Text = "---"
        Me.header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SendMenuStrip
        '
        Me.SendMenuStrip.BackColor = System.Drawing.SystemColors.GrayText
        Me.SendMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZurückToolStripMenuItem})
        Me.SendMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.SendMenuStrip.Name = "SendMenuStrip"
        Me.SendMenuStrip.Size = New System.Drawing.Size(761, 24)
        Me.SendMenuStrip.TabIndex = 9
        Me.SendMenuStrip.Text = "MenuStrip1"
        '
        'ZurückToolStripMenuItem
        '
        Me.ZurückToolStripMenuItem.Name = "ZurückToolStripMenuItem"
        Me.ZurückToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ZurückToolStripMenuItem.Text = "zurück"
        '
        'connect_L
        '
        Me.connect_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.connect_L.Location = New System.Drawing.Point(258, 172)
        Me.connect_L.Name = "connect_L"
        Me.connect_L.Size = New System.Drawing.Size(272, 19)
        Me.connect_L.TabIndex = 36
        Me.connect_L.Text = "Verbindungsstatus:"
        '
        'selected_show_L
        '
        Me.selected_show_L.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.selected_show_L.BackColor = System.Drawing.SystemColors.ControlLight
        Me.selected_show_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selected_show_L.Location = New System.Drawing.Point(480, 138)
        Me.selected_show_L.Name = "selected_show_L"
        Me.selected_show_L.Size = New System.Drawing.Size(70, 19)
        Me.selected_show_L.TabIndex = 35
        Me.selected_show_L.Text = "---"
        Me.selected_show_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'selected_L
        '
        Me.selected_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selected_L.Location = New System.Drawing.Point(258, 138)
        Me.selected_L.Name = "selected_L"
        Me.selected_L.Size = New System.Drawing.Size(188, 19)
        Me.selected_L.TabIndex = 34
        Me.selected_L.Text = "ausgewählter COM Port:"
        '
        'connect_B
        '
        Me.connect_B.BackColor = System.Drawing.Color.Red
        Me.connect_B.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.connect_B.Location = New System.Drawing.Point(28, 132)
        Me.connect_B.Name = "connect_B"
        Me.connect_B.Size = New System.Drawing.Size(201, 28)
        Me.connect_B.TabIndex = 33
        Me.connect_B.Text = "Datei an  ELRETRA LC2 senden"
        Me.connect_B.UseVisualStyleBackColor = False
        '
        'sendProgress
        '
        Me.sendProgress.Location = New System.Drawing.Point(261, 204)
        Me.sendProgress.Name = "sendProgress"
        Me.sendProgress.Size = New System.Drawing.Size(289, 23)
        Me.sendProgress.TabIndex = 39
        '
        'send_data
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(761, 253)
        Me.ControlBox = False
        Me.Controls.Add(Me.sendProgress)
        Me.Controls.Add(Me.connect_L)
        Me.Controls.Add(Me.selected_show_L)
        Me.Controls.Add(Me.selected_L)
        Me.Controls.Add(Me.connect_B)
        Me.Controls.Add(Me.header)
        Me.Controls.Add(Me.SendMenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.SendMenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "send_data"
        Me.Text = "Datenbank senden"
        Me.SendMenuStrip.ResumeLayout(False)
        Me.SendMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents header As System.Windows.Forms.Label
    Friend WithEvents SendMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ZurückToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents connect_L As System.Windows.Forms.Label
    Friend WithEvents selected_show_L As System.Windows.Forms.Label
    Friend WithEvents selected_L As System.Windows.Forms.Label
    Friend WithEvents connect_B As System.Windows.Forms.Button
    Friend WithEvents sendProgress As System.Windows.Forms.ProgressBar
End Class
