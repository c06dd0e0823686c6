<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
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
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjektOeffnenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjektparameterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumenteZuordnenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AblageordnerErstellenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CsvExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.DateiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjektOeffnenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjektparameterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DokumenteZuordnenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AblageordnerErstellenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsvExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiMenu, Me.DatenMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip.TabIndex = 5
        '
        'DateiMenu
        '
        Me.DateiMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjektOeffnenMenuItem})
        Me.DateiMenu.Name = "DateiMenu"
        Me.DateiMenu.Text = "&Datei"
        '
        'ProjektOeffnenMenuItem
        '
        Me.ProjektOeffnenMenuItem.Name = "ProjektOeffnenMenuItem"
        Me.ProjektOeffnenMenuItem.Text = "Projekt &öffnen..."
        '
        'DatenMenu
        '
        Me.DatenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjektparameterMenuItem, Me.DokumenteZuordnenMenuItem, Me.AblageordnerErstellenMenuItem, Me.CsvExportMenuItem})
        Me.DatenMenu.Name = "DatenMenu"
        Me.DatenMenu.Text = "Da&ten"
        '
        'ProjektparameterMenuItem
        '
        Me.ProjektparameterMenuItem.Name = "ProjektparameterMenuItem"
        Me.ProjektparameterMenuItem.Text = "&Projektparameter"
        '
        'DokumenteZuordnenMenuItem
        '
        Me.DokumenteZuordnenMenuItem.Name = "DokumenteZuordnenMenuItem"
        Me.DokumenteZuordnenMenuItem.Text = "&Dokumente zuordnen"
        '
        'AblageordnerErstellenMenuItem
        '
        Me.AblageordnerErstellenMenuItem.Name = "AblageordnerErstellenMenuItem"
        Me.AblageordnerErstellenMenuItem.Text = "&Ablageordner erstellen"
        '
        'CsvExportMenuItem
        '
        Me.CsvExportMenuItem.Name = "CsvExportMenuItem"
        Me.CsvExportMenuItem.Text = "&CSV-Export"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripProgressBar1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip.TabIndex = 7
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "Projektdatenbank (*.mdb)|*.mdb|Alle Dateien (*.*)|*.*"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.Text = "AlroTix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
