<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamProjekt
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MdiParent = MDIParent1
		MDIParent1.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Gewerk_TBox As System.Windows.Forms.TextBox
	Public WithEvents Auftragnehmer_TBox As System.Windows.Forms.TextBox
	Public WithEvents GZ_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Abteilung_TBox As System.Windows.Forms.TextBox
	Public WithEvents Ersteller_TBox As System.Windows.Forms.TextBox
	Public WithEvents Bezeichnung_TBox As System.Windows.Forms.TextBox
	Public WithEvents PSP_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents picButtons As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Gewerk_TBox = New System.Windows.Forms.TextBox
		Me.Auftragnehmer_TBox = New System.Windows.Forms.TextBox
		Me.GZ_TBox = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Abteilung_TBox = New System.Windows.Forms.TextBox
		Me.Ersteller_TBox = New System.Windows.Forms.TextBox
		Me.Bezeichnung_TBox = New System.Windows.Forms.TextBox
		Me.PSP_TBox = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.picButtons = New System.Windows.Forms.Panel
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdUpdate = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Ablageordner_TBox = New System.Windows.Forms.TextBox
		Me.Ablageordner_Button = New System.Windows.Forms.Button
		Me.SelFileCopy_ChkBox = New System.Windows.Forms.CheckBox
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.picButtons.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Gewerk_TBox)
		Me.Frame2.Controls.Add(Me.Auftragnehmer_TBox)
		Me.Frame2.Controls.Add(Me.GZ_TBox)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 128)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(353, 89)
		Me.Frame2.TabIndex = 10
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Default-Einstellungen"
		'
		'Gewerk_TBox
		'
		Me.Gewerk_TBox.AcceptsReturn = True
		Me.Gewerk_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.Gewerk_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Gewerk_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Gewerk_TBox.Location = New System.Drawing.Point(120, 64)
		Me.Gewerk_TBox.MaxLength = 0
		Me.Gewerk_TBox.Name = "Gewerk_TBox"
		Me.Gewerk_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Gewerk_TBox.Size = New System.Drawing.Size(225, 20)
		Me.Gewerk_TBox.TabIndex = 17
		Me.Gewerk_TBox.Tag = ""
		'
		'Auftragnehmer_TBox
		'
		Me.Auftragnehmer_TBox.AcceptsReturn = True
		Me.Auftragnehmer_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.Auftragnehmer_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Auftragnehmer_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Auftragnehmer_TBox.Location = New System.Drawing.Point(120, 40)
		Me.Auftragnehmer_TBox.MaxLength = 0
		Me.Auftragnehmer_TBox.Name = "Auftragnehmer_TBox"
		Me.Auftragnehmer_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Auftragnehmer_TBox.Size = New System.Drawing.Size(225, 20)
		Me.Auftragnehmer_TBox.TabIndex = 13
		Me.Auftragnehmer_TBox.Tag = ""
		'
		'GZ_TBox
		'
		Me.GZ_TBox.AcceptsReturn = True
		Me.GZ_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.GZ_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.GZ_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.GZ_TBox.Location = New System.Drawing.Point(120, 13)
		Me.GZ_TBox.MaxLength = 0
		Me.GZ_TBox.Name = "GZ_TBox"
		Me.GZ_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GZ_TBox.Size = New System.Drawing.Size(225, 20)
		Me.GZ_TBox.TabIndex = 11
		Me.GZ_TBox.Tag = ""
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(16, 64)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(97, 17)
		Me.Label7.TabIndex = 18
		Me.Label7.Text = "Gewerk"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 40)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(105, 17)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "Auftragnehmer"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(105, 17)
		Me.Label4.TabIndex = 12
		Me.Label4.Text = "GZ - Bauprojektakte"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Abteilung_TBox)
		Me.Frame1.Controls.Add(Me.Ersteller_TBox)
		Me.Frame1.Controls.Add(Me.Bezeichnung_TBox)
		Me.Frame1.Controls.Add(Me.PSP_TBox)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(353, 113)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Projekt"
		'
		'Abteilung_TBox
		'
		Me.Abteilung_TBox.AcceptsReturn = True
		Me.Abteilung_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.Abteilung_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Abteilung_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Abteilung_TBox.Location = New System.Drawing.Point(120, 88)
		Me.Abteilung_TBox.MaxLength = 0
		Me.Abteilung_TBox.Name = "Abteilung_TBox"
		Me.Abteilung_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Abteilung_TBox.Size = New System.Drawing.Size(225, 20)
		Me.Abteilung_TBox.TabIndex = 15
		'
		'Ersteller_TBox
		'
		Me.Ersteller_TBox.AcceptsReturn = True
		Me.Ersteller_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.Ersteller_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Ersteller_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Ersteller_TBox.Location = New System.Drawing.Point(120, 64)
		Me.Ersteller_TBox.MaxLength = 0
		Me.Ersteller_TBox.Name = "Ersteller_TBox"
		Me.Ersteller_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Ersteller_TBox.Size = New System.Drawing.Size(225, 20)
		Me.Ersteller_TBox.TabIndex = 9
		Me.Ersteller_TBox.Tag = ""
		'
		'Bezeichnung_TBox
		'
		Me.Bezeichnung_TBox.AcceptsReturn = True
		Me.Bezeichnung_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.Bezeichnung_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Bezeichnung_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Bezeichnung_TBox.Location = New System.Drawing.Point(120, 16)
		Me.Bezeichnung_TBox.MaxLength = 0
		Me.Bezeichnung_TBox.Name = "Bezeichnung_TBox"
		Me.Bezeichnung_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Bezeichnung_TBox.Size = New System.Drawing.Size(225, 20)
		Me.Bezeichnung_TBox.TabIndex = 6
		Me.Bezeichnung_TBox.Tag = ""
		'
		'PSP_TBox
		'
		Me.PSP_TBox.AcceptsReturn = True
		Me.PSP_TBox.BackColor = System.Drawing.SystemColors.Window
		Me.PSP_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PSP_TBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PSP_TBox.Location = New System.Drawing.Point(120, 40)
		Me.PSP_TBox.MaxLength = 0
		Me.PSP_TBox.Name = "PSP_TBox"
		Me.PSP_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PSP_TBox.Size = New System.Drawing.Size(225, 20)
		Me.PSP_TBox.TabIndex = 5
		Me.PSP_TBox.Tag = ""
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 88)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(89, 17)
		Me.Label6.TabIndex = 16
		Me.Label6.Text = "Abteilung"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 64)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(114, 20)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Projektleiter/Ersteller"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Bezeichnung"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(97, 20)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "PSP/Kostenstelle"
		'
		'picButtons
		'
		Me.picButtons.BackColor = System.Drawing.SystemColors.Control
		Me.picButtons.Controls.Add(Me.cmdClose)
		Me.picButtons.Controls.Add(Me.cmdUpdate)
		Me.picButtons.Cursor = System.Windows.Forms.Cursors.Default
		Me.picButtons.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.picButtons.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picButtons.Location = New System.Drawing.Point(0, 323)
		Me.picButtons.Name = "picButtons"
		Me.picButtons.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picButtons.Size = New System.Drawing.Size(369, 20)
		Me.picButtons.TabIndex = 0
		Me.picButtons.TabStop = True
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(194, 0)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(114, 20)
		Me.cmdClose.TabIndex = 2
		Me.cmdClose.Text = "S&chließen"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdUpdate
		'
		Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUpdate.Location = New System.Drawing.Point(74, 0)
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUpdate.Size = New System.Drawing.Size(114, 20)
		Me.cmdUpdate.TabIndex = 1
		Me.cmdUpdate.Text = "&Inhalte speichern"
		Me.cmdUpdate.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me.Ablageordner_TBox)
		Me.Frame3.Controls.Add(Me.Ablageordner_Button)
		Me.Frame3.Controls.Add(Me.SelFileCopy_ChkBox)
		Me.Frame3.Location = New System.Drawing.Point(8, 223)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(352, 90)
		Me.Frame3.TabIndex = 11
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Ablageordner für DVD-Erstellung und Endlieferung"
		'
		'Ablageordner_TBox
		'
		Me.Ablageordner_TBox.Location = New System.Drawing.Point(6, 43)
		Me.Ablageordner_TBox.Name = "Ablageordner_TBox"
		Me.Ablageordner_TBox.Size = New System.Drawing.Size(338, 20)
		Me.Ablageordner_TBox.TabIndex = 2
		'
		'Ablageordner_Button
		'
		Me.Ablageordner_Button.Location = New System.Drawing.Point(6, 18)
		Me.Ablageordner_Button.Name = "Ablageordner_Button"
		Me.Ablageordner_Button.Size = New System.Drawing.Size(339, 26)
		Me.Ablageordner_Button.TabIndex = 1
		Me.Ablageordner_Button.Text = "Ablageordner auswählen"
		Me.Ablageordner_Button.UseVisualStyleBackColor = True
		'
		'SelFileCopy_ChkBox
		'
		Me.SelFileCopy_ChkBox.AutoSize = True
		Me.SelFileCopy_ChkBox.Checked = True
		Me.SelFileCopy_ChkBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.SelFileCopy_ChkBox.Enabled = False
		Me.SelFileCopy_ChkBox.Location = New System.Drawing.Point(6, 67)
		Me.SelFileCopy_ChkBox.Name = "SelFileCopy_ChkBox"
		Me.SelFileCopy_ChkBox.Size = New System.Drawing.Size(170, 17)
		Me.SelFileCopy_ChkBox.TabIndex = 0
		Me.SelFileCopy_ChkBox.Text = "ausgewählte Dateien kopieren"
		Me.SelFileCopy_ChkBox.UseVisualStyleBackColor = True
		'
		'frmParamProjekt
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(369, 343)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.picButtons)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(73, 25)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmParamProjekt"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Projektparameter bearbeiten"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.picButtons.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents SelFileCopy_ChkBox As System.Windows.Forms.CheckBox
	Friend WithEvents Ablageordner_Button As System.Windows.Forms.Button
	Friend WithEvents Ablageordner_TBox As System.Windows.Forms.TextBox
#End Region 
End Class
