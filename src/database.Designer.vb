<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class database
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(database))
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.DatabaseMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ZurückToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.print_B = New System.Windows.Forms.Button()
        Me.save_B = New System.Windows.Forms.Button()
        Me.lock_B = New System.Windows.Forms.Button()
        Me.send_B = New System.Windows.Forms.Button()
        Me.unlock_B = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lock_L = New System.Windows.Forms.Label()
        Me.db_name_T = New System.Windows.Forms.TextBox()
        Me.DB_name_L = New System.Windows.Forms.Label()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatabaseMenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(59, 71)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(827, 402)
        Me.dgv.TabIndex = 0
        '
        'DatabaseMenuStrip
        '
        Me.DatabaseMenuStrip.BackColor = System.Drawing.SystemColors.ControlDark
        Me.DatabaseMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZurückToolStripMenuItem})
        Me.DatabaseMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.DatabaseMenuStrip.Name = "DatabaseMenuStrip"
        Me.DatabaseMenuStrip.Size = New System.Drawing.Size(947, 24)
        Me.DatabaseMenuStrip.TabIndex = 10
        Me.DatabaseMenuStrip.Text = "MenuStrip1"
        '
        'ZurückToolStripMenuItem
        '
        Me.ZurückToolStripMenuItem.Name = "ZurückToolStripMenuItem"
        Me.ZurückToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ZurückToolStripMenuItem.Text = "zurück"
        '
        'print_B
        '
        Me.print_B.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.print_B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print_B.Location = New System.Drawing.Point(327, 56)
        Me.print_B.Name = "print_B"
        Me.print_B.Size = New System.Drawing.Size(166, 33)
        Me.print_B.TabIndex = 2
        Me.print_B.Text = "Bericht drucken"
        Me.print_B.UseVisualStyleBackColor = True
        '
        'save_B
        '
        Me.save_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.save_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.save_B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save_B.Location = New System.Drawing.Point(575, 56)
        Me.save_B.Name = "save_B"
        Me.save_B.Size = New System.Drawing.Size(249, 33)
        Me.save_B.TabIndex = 6
        Me.save_B.Text = "Speichern der Datenbank"
        Me.save_B.UseVisualStyleBackColor = False
        '
        'lock_B
        '
        Me.lock_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lock_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lock_B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lock_B.Location = New System.Drawing.Point(3, 56)
        Me.lock_B.Name = "lock_B"
        Me.lock_B.Size = New System.Drawing.Size(247, 33)
        Me.lock_B.TabIndex = 7
        Me.lock_B.Text = "Änderungen übernehmen"
        Me.lock_B.UseVisualStyleBackColor = False
        '
        'send_B
        '
        Me.send_B.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.send_B.BackColor = System.Drawing.Color.Red
        Me.send_B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.send_B.Location = New System.Drawing.Point(575, 3)
        Me.send_B.Name = "send_B"
        Me.send_B.Size = New System.Drawing.Size(249, 35)
        Me.send_B.TabIndex = 9
        Me.send_B.Text = "An Handlesegerät senden"
        Me.send_B.UseVisualStyleBackColor = False
        '
        'unlock_B
        '
        Me.unlock_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.unlock_B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unlock_B.Location = New System.Drawing.Point(3, 3)
        Me.unlock_B.Name = "unlock_B"
        Me.unlock_B.Size = New System.Drawing.Size(247, 35)
        Me.unlock_B.TabIndex = 8
        Me.unlock_B.Text = "Datenbank bearbeiten"
        Me.unlock_B.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lock_L)
        Me.Panel1.Controls.Add(Me.unlock_B)
        Me.Panel1.Controls.Add(Me.print_B)
        Me.Panel1.Controls.Add(Me.send_B)
        Me.Panel1.Controls.Add(Me.save_B)
        Me.Panel1.Controls.Add(Me.lock_B)
        Me.Panel1.Location = New System.Drawing.Point(59, 492)
        Me.Panel1.MinimumSize = New System.Drawing.Size(100, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(827, 100)
        Me.Panel1.TabIndex = 1
        '
        'lock_L
        '
        Me.lock_L.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lock_L.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lock_L.Location = New System.Drawing.Point(299, 3)
        Me.lock_L.Name = "lock_L"
        Me.lock_L.Size = New System.Drawing.Size(235, 35)
        Me.lock_L.TabIndex = 10
        Me.lock_L.Text = "Sperre"
        Me.lock_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'db_name_T
        '
        Me.db_name_T.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.db_name_T.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.db_name_T.Location = New System.Drawing.Point(273, 39)
        Me.db_name_T.Name = "db_name_T"
        Me.db_name_T.Size = New System.Drawing.Size(613, 26)
        Me.db_name_T.TabIndex = 11
        Me.db_name_T.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DB_name_L
        '
        Me.DB_name_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DB_name_L.Location = New System.Drawing.Point(59, 39)
        Me.DB_name_L.Name = "DB_name_L"
        Me.DB_name_L.Size = New System.Drawing.Size(208, 26)
        Me.DB_name_L.TabIndex = 12
        Me.DB_name_L.Text = "DB_Name"
        Me.DB_name_L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(947, 594)
        Me.ControlBox = False
        Me.Controls.Add(Me.DB_name_L)
        Me.Controls.Add(Me.db_name_T)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DatabaseMenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.DatabaseMenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "database"
        Me.Text = "Ansicht der Aktuellen Datenbank"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatabaseMenuStrip.ResumeLayout(False)
        Me.DatabaseMenuStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents DatabaseMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ZurückToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents print_B As System.Windows.Forms.Button
    Friend WithEvents save_B As System.Windows.Forms.Button
    Friend WithEvents lock_B As System.Windows.Forms.Button
    Friend WithEvents send_B As System.Windows.Forms.Button
    Friend WithEvents unlock_B As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lock_L As System.Windows.Forms.Label
    Friend WithEvents db_name_T As System.Windows.Forms.TextBox
    Friend WithEvents DB_name_L As System.Windows.Forms.Label
End Class
