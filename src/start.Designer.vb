<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Start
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Start))
        Me.StartMenuStrip = New System.Windows.Forms.MenuStrip
        Me.DatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpfangenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.vonPCLadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnsichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerbindungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglischToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FranzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BedienungsanleitungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.StartMenuStrip.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StartMenuStrip
        '
        Me.StartMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenToolStripMenuItem, Me.AnsichtToolStripMenuItem, Me.EinstellungenToolStripMenuItem, Me.HilfeToolStripMenuItem, Me.EndeToolStripMenuItem})
        Me.StartMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.StartMenuStrip.Name = "StartMenuStrip"
        Me.StartMenuStrip.Size = New System.Drawing.Size(733, 24)
        Me.StartMenuStrip.TabIndex = 2
        Me.StartMenuStrip.Text = "MenuStrip1"
        '
        'DatenToolStripMenuItem
        '
        Me.DatenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmpfangenToolStripMenuItem, Me.vonPCLadenToolStripMenuItem})
        Me.DatenToolStripMenuItem.Name = "DatenToolStripMenuItem"
        Me.DatenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.DatenToolStripMenuItem.Text = "Datenbank"
        '
        'EmpfangenToolStripMenuItem
        '
        Me.EmpfangenToolStripMenuItem.Name = "EmpfangenToolStripMenuItem"
        Me.EmpfangenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EmpfangenToolStripMenuItem.Text = "von ELRETRA LC2 Empfangen"
        '
        'vonPCLadenToolStripMenuItem
        '
        Me.vonPCLadenToolStripMenuItem.Name = "vonPCLadenToolStripMenuItem"
        Me.vonPCLadenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.vonPCLadenToolStripMenuItem.Text = "von PC laden"
        '
        'AnsichtToolStripMenuItem
        '
        Me.AnsichtToolStripMenuItem.Name = "AnsichtToolStripMenuItem"
        Me.AnsichtToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.AnsichtToolStripMenuItem.Text = "Ansicht"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerbindungToolStripMenuItem, Me.SpracheToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.EinstellungenToolStripMenuItem.Text = "&Einstellungen"
        '
        'VerbindungToolStripMenuItem
        '
        Me.VerbindungToolStripMenuItem.Name = "VerbindungToolStripMenuItem"
        Me.VerbindungToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.VerbindungToolStripMenuItem.Text = "COM Port auswählen"
        '
        'SpracheToolStripMenuItem
        '
        Me.SpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschToolStripMenuItem, Me.EnglischToolStripMenuItem, Me.FranzToolStripMenuItem})
        Me.SpracheToolStripMenuItem.Name = "SpracheToolStripMenuItem"
        Me.SpracheToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SpracheToolStripMenuItem.Text = "Sprache wählen"
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        Me.DeutschToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DeutschToolStripMenuItem.Text = "Deutsch"
        '
        'EnglischToolStripMenuItem
        '
        Me.EnglischToolStripMenuItem.Name = "EnglischToolStripMenuItem"
        Me.EnglischToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.EnglischToolStripMenuItem.Text = "Englisch"
        '
        'FranzToolStripMenuItem
        '
        Me.FranzToolStripMenuItem.Name = "FranzToolStripMenuItem"
        Me.FranzToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.FranzToolStripMenuItem.Text = "Französisch"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem, Me.BedienungsanleitungToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'BedienungsanleitungToolStripMenuItem
        '
        Me.BedienungsanleitungToolStripMenuItem.Name = "BedienungsanleitungToolStripMenuItem"
        Me.BedienungsanleitungToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.BedienungsanleitungToolStripMenuItem.Text = "Bedienungsanleitung"
        '
        'EndeToolStripMenuItem
        '
        Me.EndeToolStripMenuItem.Name = "EndeToolStripMenuItem"
        Me.EndeToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.EndeToolStripMenuItem.Text = "Ende"
        '
        'PictureBox
        '
        Me.PictureBox.Image = Global.VB_elretraLC_M3_v1101.My.Resources.Resources.IMG_8256_12
        Me.PictureBox.Location = New System.Drawing.Point(0, 24)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(736, 522)
        Me.PictureBox.TabIndex = 3
        Me.PictureBox.TabStop = False
        '
        'Start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 545)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.StartMenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Start"
        Me.Text = "RFID Handlesegerät ELRETRA LC2 "
        Me.StartMenuStrip.ResumeLayout(False)
        Me.StartMenuStrip.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StartMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents DatenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpfangenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vonPCLadenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnsichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerbindungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglischToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BedienungsanleitungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
