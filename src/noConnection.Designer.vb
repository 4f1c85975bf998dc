<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(noConnection))
        Me.error_L = New System.Windows.Forms.Label
        Me.again_L = New System.Windows.Forms.Label
        Me.ok_B = New System.Windows.Forms.Button
        Me.cancel_B = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'error_L
        '
        Me.error_L.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.error_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.error_L.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.error_L.ForeColor = System.Drawing.Color.Red
        Me.error_L.Location = New System.Drawing.Point(29, 32)
        Me.error_L.Name = "error_L"
        Me.error_L.Size = New System.Drawing.Size(331, 32)
        Me.error_L.TabIndex = 0
        Me.error_L.Text = "---"
        Me.error_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'again_L
        '
        Me.again_L.BackColor = System.Drawing.SystemColors.ControlLight
        Me.again_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.again_L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.again_L.Location = New System.Drawing.Point(29, 86)
        Me.again_L.Name = "again_L"
        Me.again_L.Size = New System.Drawing.Size(331, 27)
        Me.again_L.TabIndex = 1
        Me.again_L.Text = "---"
        Me.again_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ok_B
        '
        Me.ok_B.Location = New System.Drawing.Point(105, 137)
        Me.ok_B.Name = "ok_B"
        Me.ok_B.Size = New System.Drawing.Size(75, 23)
        Me.ok_B.TabIndex = 2
        Me.ok_B.Text = "ja"
        Me.ok_B.UseVisualStyleBackColor = True
        '
        'cancel_B
        '
        Me.cancel_B.Location = New System.Drawing.Point(205, 137)
        Me.cancel_B.Name = "cancel_B"
        Me.cancel_B.Size = New System.Drawing.Size(75, 23)
        Me.cancel_B.TabIndex = 3
        Me.cancel_B.Text = "abbrechen"
        Me.cancel_B.UseVisualStyleBackColor = True
        '
        'noConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(392, 189)
        Me.ControlBox = False
        Me.Controls.Add(Me.cancel_B)
        Me.Controls.Add(Me.ok_B)
        Me.Controls.Add(Me.again_L)
        Me.Controls.Add(Me.error_L)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "noConnection"
        Me.Text = "Hinweis Empfangen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents error_L As System.Windows.Forms.Label
    Friend WithEvents again_L As System.Windows.Forms.Label
    Friend WithEvents ok_B As System.Windows.Forms.Button
    Friend WithEvents cancel_B As System.Windows.Forms.Button
End Class
