<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class print_report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(print_report))
        Me.header = New System.Windows.Forms.Label()
        Me.header_T = New System.Windows.Forms.TextBox()
        Me.print_B = New System.Windows.Forms.Button()
        Me.author_L = New System.Windows.Forms.Label()
        Me.author_T = New System.Windows.Forms.TextBox()
        Me.PrintMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ZurückToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'header
        '
        Me.header.AutoSize = True
        Me.header.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.header.Location = New System.Drawing.Point(35, 58)
        Me.header.Name = "header"
        Me.header.Size = New System.Drawing.Size(73, 15)
        Me.header.TabIndex = 0
        Me.header.Text = "Überschrift :"
        '
        'header_T
        '
        Me.header_T.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.header_T.Location = New System.Drawing.Point(160, 52)
        Me.header_T.Name = "header_T"
        Me.header_T.Size = New System.Drawing.Size(485, 21)
        Me.header_T.TabIndex = 1
        '
        'print_B
        '
        Me.print_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.print_B.Location = New System.Drawing.Point(271, 172)
        Me.print_B.Name = "print_B"
        Me.print_B.Size = New System.Drawing.Size(216, 35)
        Me.print_B.TabIndex = 2
        Me.print_B.Text = "Bericht drucken"
        Me.print_B.UseVisualStyleBackColor = False
        '
        'author_L
        '
        Me.author_L.AutoSize = True
        Me.author_L.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.author_L.Location = New System.Drawing.Point(35, 102)
        Me.author_L.Name = "author_L"
        Me.author_L.Size = New System.Drawing.Size(84, 15)
        Me.author_L.TabIndex = 3
        Me.author_L.Text = "erstellt durch :"
        '
        'author_T
        '
        Me.author_T.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.author_T.Location = New System.Drawing.Point(160, 98)
        Me.author_T.Name = "author_T"
        Me.author_T.Size = New System.Drawing.Size(485, 21)
        Me.author_T.TabIndex = 4
        '
        'PrintMenuStrip
        '
        Me.PrintMenuStrip.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PrintMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZurückToolStripMenuItem})
        Me.PrintMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.PrintMenuStrip.Name = "PrintMenuStrip"
        Me.PrintMenuStrip.Size = New System.Drawing.Size(695, 24)
        Me.PrintMenuStrip.TabIndex = 5
        Me.PrintMenuStrip.Text = "MenuStrip1"
        '
        'ZurückToolStripMenuItem
        '
        Me.ZurückToolStripMenuItem.Name = "ZurückToolStripMenuItem"
        Me.ZurückToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ZurückToolStripMenuItem.Text = "zurück"
        '
        'print_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 257)
        Me.ControlBox = False
        Me.Controls.Add(Me.author_T)
        Me.Controls.Add(Me.author_L)
        Me.Controls.Add(Me.print_B)
        Me.Controls.Add(Me.header_T)
        Me.Controls.Add(Me.header)
        Me.Controls.Add(Me.PrintMenuStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.PrintMenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "print_report"
        Me.Text = "Bericht drucken"
        Me.PrintMenuStrip.ResumeLayout(False)
        Me.PrintMenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents header As System.Windows.Forms.Label
    Friend WithEvents header_T As System.Windows.Forms.TextBox
    Friend WithEvents print_B As System.Windows.Forms.Button
    Friend WithEvents author_L As System.Windows.Forms.Label
    Friend WithEvents author_T As System.Windows.Forms.TextBox
    Friend WithEvents PrintMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ZurückToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
