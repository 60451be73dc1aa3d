<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CLB = New System.Windows.Forms.CheckedListBox
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CBAlleBlitzerInEineDatei = New System.Windows.Forms.CheckBox
        Me.CBLoeschen = New System.Windows.Forms.CheckBox
        Me.CBUebertragen = New System.Windows.Forms.CheckBox
        Me.TBDat = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBASC = New System.Windows.Forms.TextBox
        Me.BASCPfad = New System.Windows.Forms.Button
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.GB2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BSchritt1 = New System.Windows.Forms.Button
        Me.GB3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.BSchritt2 = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BNurBlitzer = New System.Windows.Forms.Button
        Me.BKeine = New System.Windows.Forms.Button
        Me.BNurFeste = New System.Windows.Forms.Button
        Me.BAlle = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GB1.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CLB
        '
        Me.CLB.CheckOnClick = True
        Me.CLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CLB.FormattingEnabled = True
        Me.CLB.IntegralHeight = False
        Me.CLB.Location = New System.Drawing.Point(4, 4)
        Me.CLB.Name = "CLB"
        Me.CLB.Size = New System.Drawing.Size(285, 442)
        Me.CLB.TabIndex = 1
        '
        'FBD
        '
        Me.FBD.Description = "Verzeichnis mit den ASC-Dateien wählen"
        '
        'GB1
        '
        Me.GB1.BackColor = System.Drawing.SystemColors.Control
        Me.GB1.Controls.Add(Me.Label5)
        Me.GB1.Controls.Add(Me.CBAlleBlitzerInEineDatei)
        Me.GB1.Controls.Add(Me.CBLoeschen)
        Me.GB1.Controls.Add(Me.CBUebertragen)
        Me.GB1.Controls.Add(Me.TBDat)
        Me.GB1.Controls.Add(Me.Label1)
        Me.GB1.Controls.Add(Me.TBASC)
        Me.GB1.Controls.Add(Me.BASCPfad)
        Me.GB1.Controls.Add(Me.Label2)
        Me.GB1.Location = New System.Drawing.Point(299, 4)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(364, 192)
        Me.GB1.TabIndex = 5
        Me.GB1.TabStop = False
        Me.GB1.Text = "Einstellungen"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(324, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Vorsicht: Bei zu großen Dat-Dateien spinnt Destinator 6 manchmal !"
        '
        'CBAlleBlitzerInEineDatei
        '
        Me.CBAlleBlitzerInEineDatei.AutoSize = True
        Me.CBAlleBlitzerInEineDatei.Location = New System.Drawing.Point(9, 146)
        Me.CBAlleBlitzerInEineDatei.Name = "CBAlleBlitzerInEineDatei"
        Me.CBAlleBlitzerInEineDatei.Size = New System.Drawing.Size(186, 17)
        Me.CBAlleBlitzerInEineDatei.TabIndex = 12
        Me.CBAlleBlitzerInEineDatei.Text = "alle Blitzer in eine Blitzer-Dat-Datei"
        Me.CBAlleBlitzerInEineDatei.UseVisualStyleBackColor = True
        '
        'CBLoeschen
        '
        Me.CBLoeschen.AutoSize = True
        Me.CBLoeschen.Location = New System.Drawing.Point(9, 123)
        Me.CBLoeschen.Name = "CBLoeschen"
        Me.CBLoeschen.Size = New System.Drawing.Size(338, 17)
        Me.CBLoeschen.TabIndex = 11
        Me.CBLoeschen.Text = "vor dem Kopieren alle ""Blitzer*.Dat"" Dateien auf dem PPC löschen"
        Me.CBLoeschen.UseVisualStyleBackColor = True
        '
        'CBUebertragen
        '
        Me.CBUebertragen.AutoSize = True
        Me.CBUebertragen.Location = New System.Drawing.Point(9, 100)
        Me.CBUebertragen.Name = "CBUebertragen"
        Me.CBUebertragen.Size = New System.Drawing.Size(140, 17)
        Me.CBUebertragen.TabIndex = 10
        Me.CBUebertragen.Text = "auf den PPC übertragen"
        Me.CBUebertragen.UseVisualStyleBackColor = True
        '
        'TBDat
        '
        Me.TBDat.Location = New System.Drawing.Point(9, 74)
        Me.TBDat.Name = "TBDat"
        Me.TBDat.Size = New System.Drawing.Size(349, 20)
        Me.TBDat.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Favoritenverzeichnis auf dem Pocket PC"
        '
        'TBASC
        '
        Me.TBASC.Location = New System.Drawing.Point(9, 32)
        Me.TBASC.Name = "TBASC"
        Me.TBASC.ReadOnly = True
        Me.TBASC.Size = New System.Drawing.Size(313, 20)
        Me.TBASC.TabIndex = 7
        '
        'BASCPfad
        '
        Me.BASCPfad.ImageIndex = 2
        Me.BASCPfad.ImageList = Me.IL
        Me.BASCPfad.Location = New System.Drawing.Point(328, 30)
        Me.BASCPfad.Name = "BASCPfad"
        Me.BASCPfad.Size = New System.Drawing.Size(30, 23)
        Me.BASCPfad.TabIndex = 6
        Me.BASCPfad.UseVisualStyleBackColor = True
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Fuchsia
        Me.IL.Images.SetKeyName(0, "Information.bmp")
        Me.IL.Images.SetKeyName(1, "Run.bmp")
        Me.IL.Images.SetKeyName(2, "OpenFolder.bmp")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Verzeichnis der ASC-Dateien"
        '
        'GB2
        '
        Me.GB2.BackColor = System.Drawing.SystemColors.Control
        Me.GB2.Controls.Add(Me.Label3)
        Me.GB2.Controls.Add(Me.BSchritt1)
        Me.GB2.Location = New System.Drawing.Point(299, 202)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(364, 114)
        Me.GB2.TabIndex = 6
        Me.GB2.TabStop = False
        Me.GB2.Text = "Schritt 1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 57)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'BSchritt1
        '
        Me.BSchritt1.ImageIndex = 1
        Me.BSchritt1.ImageList = Me.IL
        Me.BSchritt1.Location = New System.Drawing.Point(321, 76)
        Me.BSchritt1.Name = "BSchritt1"
        Me.BSchritt1.Size = New System.Drawing.Size(37, 32)
        Me.BSchritt1.TabIndex = 0
        Me.BSchritt1.UseVisualStyleBackColor = True
        '
        'GB3
        '
        Me.GB3.BackColor = System.Drawing.SystemColors.Control
        Me.GB3.Controls.Add(Me.Label4)
        Me.GB3.Controls.Add(Me.BSchritt2)
        Me.GB3.Enabled = False
        Me.GB3.Location = New System.Drawing.Point(299, 322)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(364, 114)
        Me.GB3.TabIndex = 7
        Me.GB3.TabStop = False
        Me.GB3.Text = "Schritt 2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(352, 57)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Im zweiten Schritt werden die ASC-Dateien eingelesen und die DAT-Dateien im Unterv" & _
            "erzeichnis ""TempDaten"" erzeugt. Je nach Einstellung werden die Dateien dann auch " & _
            "gleich auf den PPC übertragen."
        '
        'BSchritt2
        '
        Me.BSchritt2.ImageIndex = 1
        Me.BSchritt2.ImageList = Me.IL
        Me.BSchritt2.Location = New System.Drawing.Point(321, 76)
        Me.BSchritt2.Name = "BSchritt2"
        Me.BSchritt2.Size = New System.Drawing.Size(37, 32)
        Me.BSchritt2.TabIndex = 0
        Me.BSchritt2.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(675, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(35, 17)
        Me.StatusLabel.Text = "Bereit"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.CLB)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(293, 488)
        Me.Panel1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(4, 446)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(285, 38)
        Me.Panel2.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BNurBlitzer)
        Me.GroupBox1.Controls.Add(Me.BKeine)
        Me.GroupBox1.Controls.Add(Me.BNurFeste)
        Me.GroupBox1.Controls.Add(Me.BAlle)
        Me.GroupBox1.Location = New System.Drawing.Point(3, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 40)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'BNurBlitzer
        '
        Me.BNurBlitzer.Location = New System.Drawing.Point(184, 11)
        Me.BNurBlitzer.Name = "BNurBlitzer"
        Me.BNurBlitzer.Size = New System.Drawing.Size(68, 23)
        Me.BNurBlitzer.TabIndex = 3
        Me.BNurBlitzer.Text = "nur Blitzer"
        Me.BNurBlitzer.UseVisualStyleBackColor = True
        '
        'BKeine
        '
        Me.BKeine.Location = New System.Drawing.Point(6, 10)
        Me.BKeine.Name = "BKeine"
        Me.BKeine.Size = New System.Drawing.Size(50, 23)
        Me.BKeine.TabIndex = 2
        Me.BKeine.Text = "Keine"
        Me.BKeine.UseVisualStyleBackColor = True
        '
        'BNurFeste
        '
        Me.BNurFeste.Location = New System.Drawing.Point(118, 10)
        Me.BNurFeste.Name = "BNurFeste"
        Me.BNurFeste.Size = New System.Drawing.Size(60, 23)
        Me.BNurFeste.TabIndex = 1
        Me.BNurFeste.Text = "nur Feste"
        Me.BNurFeste.UseVisualStyleBackColor = True
        '
        'BAlle
        '
        Me.BAlle.Location = New System.Drawing.Point(62, 10)
        Me.BAlle.Name = "BAlle"
        Me.BAlle.Size = New System.Drawing.Size(50, 23)
        Me.BAlle.TabIndex = 0
        Me.BAlle.Text = "Alle"
        Me.BAlle.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ImageIndex = 0
        Me.Button1.ImageList = Me.IL
        Me.Button1.Location = New System.Drawing.Point(627, 454)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 25)
        Me.Button1.TabIndex = 10
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(675, 510)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GB3)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.GB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ASC to Desti   (c) 2007 by Priratro"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.GB3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CLB As System.Windows.Forms.CheckedListBox
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GB1 As System.Windows.Forms.GroupBox
    Friend WithEvents TBASC As System.Windows.Forms.TextBox
    Friend WithEvents BASCPfad As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBDat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBUebertragen As System.Windows.Forms.CheckBox
    Friend WithEvents GB2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BSchritt1 As System.Windows.Forms.Button
    Friend WithEvents GB3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BSchritt2 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BNurFeste As System.Windows.Forms.Button
    Friend WithEvents BAlle As System.Windows.Forms.Button
    Friend WithEvents CBLoeschen As System.Windows.Forms.CheckBox
    Friend WithEvents BKeine As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BNurBlitzer As System.Windows.Forms.Button
    Friend WithEvents CBAlleBlitzerInEineDatei As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
