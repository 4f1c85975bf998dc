<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class man_com_wahl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(man_com_wahl))
        Me.COM_Wahl_CB = New System.Windows.Forms.ComboBox
        Me.COM_selected_L = New System.Windows.Forms.Label
        Me.ok_B = New System.Windows.Forms.Button
        Me.cancel_B = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'COM_Wahl_CB
        '
        Me.COM_Wahl_CB.FormattingEnabled = True
        Me.COM_Wahl_CB.Location = New System.Drawing.Point(164, 23)
        Me.COM_Wahl_CB.Name = "COM_Wahl_CB"
        Me.COM_Wahl_CB.Size = New System.Drawing.Size(168, 21)
        Me.COM_Wahl_CB.TabIndex = 0
        '
        'COM_selected_L
        '
        Me.COM_selected_L.AutoSize = True
        Me.COM_selected_L.Location = New System.Drawing.Point(25, 26)
        Me.COM_selected_L.Name = "COM_selected_L"
        Me.COM_selected_L.Size = New System.Drawing.Size(133, 13)
        Me.COM_selected_L.TabIndex = 1
        Me.COM_selected_L.Text = "Seriellen COM Port wählen"
        '
        'ok_B
        '
        Me.ok_B.Location = New System.Drawing.Point(67, 90)
        Me.ok_B.Name = "ok_B"
        Me.ok_B.Size = New System.Drawing.Size(75, 23)
        Me.ok_B.TabIndex = 2
        Me.ok_B.Text = "OK"
        Me.ok_B.UseVisualStyleBackColor = True
        '
        'cancel_B
        '
        Me.cancel_B.Location = New System.Drawing.Point(191, 90)
        Me.cancel_B.Name = "cancel_B"
        Me.cancel_B.Size = New System.Drawing.Size(75, 23)
        Me.cancel_B.TabIndex = 3
        Me.cancel_B.Text = "Abbrechen"
        Me.cancel_B.UseVisualStyleBackColor = True
        '
        'man_com_wahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(365, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.cancel_B)
        Me.Controls.Add(Me.ok_B)
        Me.Controls.Add(Me.COM_selected_L)
        Me.Controls.Add(Me.COM_Wahl_CB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "man_com_wahl"
        Me.Text = "COM Port wählen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents COM_Wahl_CB As System.Windows.Forms.ComboBox
    Friend WithEvents COM_selected_L As System.Windows.Forms.Label
    Friend WithEvents ok_B As System.Windows.Forms.Button
    Friend WithEvents cancel_B As System.Windows.Forms.Button
End Class
