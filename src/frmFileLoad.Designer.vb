<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileLoad
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = MDIParent1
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
	Public WithEvents ViewFiles_Button As System.Windows.Forms.Button
	Public WithEvents Kategorieart_CBox As System.Windows.Forms.ComboBox
	Public WithEvents Kategorie_CBox As System.Windows.Forms.ComboBox
	Public WithEvents ObjKMbis_TBox As System.Windows.Forms.TextBox
	Public WithEvents ObjKMvon_TBox As System.Windows.Forms.TextBox
	Public WithEvents Object_CBox As System.Windows.Forms.ComboBox
	Public WithEvents EditFiles_Button As System.Windows.Forms.Button
	Public WithEvents DelFiles_Button As System.Windows.Forms.Button
	Public WithEvents Path_TBox As System.Windows.Forms.TextBox
	Public WithEvents GetFiles_Button As System.Windows.Forms.Button
	Public WithEvents il As System.Windows.Forms.ImageList
	Public WithEvents Strecke_Label As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents DokInfoLabel As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ProjLabel1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFileLoad))
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.ViewFiles_Button = New System.Windows.Forms.Button
      Me.Kategorieart_CBox = New System.Windows.Forms.ComboBox
      Me.Kategorie_CBox = New System.Windows.Forms.ComboBox
      Me.ObjKMbis_TBox = New System.Windows.Forms.TextBox
      Me.ObjKMvon_TBox = New System.Windows.Forms.TextBox
      Me.Object_CBox = New System.Windows.Forms.ComboBox
      Me.EditFiles_Button = New System.Windows.Forms.Button
      Me.DelFiles_Button = New System.Windows.Forms.Button
      Me.Path_TBox = New System.Windows.Forms.TextBox
      Me.GetFiles_Button = New System.Windows.Forms.Button
      Me.il = New System.Windows.Forms.ImageList(Me.components)
      Me.Strecke_Label = New System.Windows.Forms.Label
      Me.Label6 = New System.Windows.Forms.Label
      Me.Label5 = New System.Windows.Forms.Label
      Me.DokInfoLabel = New System.Windows.Forms.Label
      Me.Label4 = New System.Windows.Forms.Label
      Me.Label3 = New System.Windows.Forms.Label
      Me.ProjLabel1 = New System.Windows.Forms.Label
      Me.Label7 = New System.Windows.Forms.Label
      Me.Label2 = New System.Windows.Forms.Label
      Me.Label1 = New System.Windows.Forms.Label
      Me.Label8 = New System.Windows.Forms.Label
      Me.ObjInfoLabel = New System.Windows.Forms.Label
      Me.TreeView1 = New System.Windows.Forms.TreeView
      Me.AddFilesDialog = New System.Windows.Forms.OpenFileDialog
      Me.DateiLBox = New System.Windows.Forms.ListBox
      Me.SuspendLayout()
      '
      'ViewFiles_Button
      '
      Me.ViewFiles_Button.BackColor = System.Drawing.SystemColors.Control
      Me.ViewFiles_Button.Cursor = System.Windows.Forms.Cursors.Default
      Me.ViewFiles_Button.ForeColor = System.Drawing.SystemColors.ControlText
      Me.ViewFiles_Button.Location = New System.Drawing.Point(480, 574)
      Me.ViewFiles_Button.Name = "ViewFiles_Button"
      Me.ViewFiles_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ViewFiles_Button.Size = New System.Drawing.Size(97, 25)
      Me.ViewFiles_Button.TabIndex = 22
      Me.ViewFiles_Button.Text = "Ansicht"
      Me.ViewFiles_Button.UseVisualStyleBackColor = False
      '
      'Kategorieart_CBox
      '
      Me.Kategorieart_CBox.BackColor = System.Drawing.SystemColors.Window
      Me.Kategorieart_CBox.Cursor = System.Windows.Forms.Cursors.Default
      Me.Kategorieart_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.Kategorieart_CBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.Kategorieart_CBox.Location = New System.Drawing.Point(88, 40)
      Me.Kategorieart_CBox.Name = "Kategorieart_CBox"
      Me.Kategorieart_CBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Kategorieart_CBox.Size = New System.Drawing.Size(282, 21)
      Me.Kategorieart_CBox.TabIndex = 19
      '
      'Kategorie_CBox
      '
      Me.Kategorie_CBox.BackColor = System.Drawing.SystemColors.Window
      Me.Kategorie_CBox.Cursor = System.Windows.Forms.Cursors.Default
      Me.Kategorie_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.Kategorie_CBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.Kategorie_CBox.Location = New System.Drawing.Point(88, 8)
      Me.Kategorie_CBox.Name = "Kategorie_CBox"
      Me.Kategorie_CBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Kategorie_CBox.Size = New System.Drawing.Size(282, 21)
      Me.Kategorie_CBox.TabIndex = 17
      '
      'ObjKMbis_TBox
      '
      Me.ObjKMbis_TBox.AcceptsReturn = True
      Me.ObjKMbis_TBox.BackColor = System.Drawing.SystemColors.Window
      Me.ObjKMbis_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.ObjKMbis_TBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.ObjKMbis_TBox.Location = New System.Drawing.Point(400, 121)
      Me.ObjKMbis_TBox.MaxLength = 0
      Me.ObjKMbis_TBox.Name = "ObjKMbis_TBox"
      Me.ObjKMbis_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ObjKMbis_TBox.Size = New System.Drawing.Size(89, 20)
      Me.ObjKMbis_TBox.TabIndex = 14
      '
      'ObjKMvon_TBox
      '
      Me.ObjKMvon_TBox.AcceptsReturn = True
      Me.ObjKMvon_TBox.BackColor = System.Drawing.SystemColors.Window
      Me.ObjKMvon_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.ObjKMvon_TBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.ObjKMvon_TBox.Location = New System.Drawing.Point(248, 121)
      Me.ObjKMvon_TBox.MaxLength = 0
      Me.ObjKMvon_TBox.Name = "ObjKMvon_TBox"
      Me.ObjKMvon_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ObjKMvon_TBox.Size = New System.Drawing.Size(89, 20)
      Me.ObjKMvon_TBox.TabIndex = 13
      '
      'Object_CBox
      '
      Me.Object_CBox.BackColor = System.Drawing.SystemColors.Window
      Me.Object_CBox.Cursor = System.Windows.Forms.Cursors.Default
      Me.Object_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.Object_CBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.Object_CBox.Location = New System.Drawing.Point(88, 81)
      Me.Object_CBox.Name = "Object_CBox"
      Me.Object_CBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Object_CBox.Size = New System.Drawing.Size(401, 21)
      Me.Object_CBox.TabIndex = 9
      '
      'EditFiles_Button
      '
      Me.EditFiles_Button.BackColor = System.Drawing.SystemColors.Control
      Me.EditFiles_Button.Cursor = System.Windows.Forms.Cursors.Default
      Me.EditFiles_Button.ForeColor = System.Drawing.SystemColors.ControlText
      Me.EditFiles_Button.Location = New System.Drawing.Point(583, 543)
      Me.EditFiles_Button.Name = "EditFiles_Button"
      Me.EditFiles_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.EditFiles_Button.Size = New System.Drawing.Size(170, 25)
      Me.EditFiles_Button.TabIndex = 5
      Me.EditFiles_Button.Text = "Beschlagwortung ändern"
      Me.EditFiles_Button.UseVisualStyleBackColor = False
      '
      'DelFiles_Button
      '
      Me.DelFiles_Button.BackColor = System.Drawing.SystemColors.Control
      Me.DelFiles_Button.Cursor = System.Windows.Forms.Cursors.Default
      Me.DelFiles_Button.ForeColor = System.Drawing.SystemColors.ControlText
      Me.DelFiles_Button.Location = New System.Drawing.Point(583, 574)
      Me.DelFiles_Button.Name = "DelFiles_Button"
      Me.DelFiles_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.DelFiles_Button.Size = New System.Drawing.Size(170, 25)
      Me.DelFiles_Button.TabIndex = 4
      Me.DelFiles_Button.Text = "Löschen"
      Me.DelFiles_Button.UseVisualStyleBackColor = False
      '
      'Path_TBox
      '
      Me.Path_TBox.AcceptsReturn = True
      Me.Path_TBox.BackColor = System.Drawing.SystemColors.Window
      Me.Path_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.Path_TBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.Path_TBox.Location = New System.Drawing.Point(480, 605)
      Me.Path_TBox.MaxLength = 0
      Me.Path_TBox.Name = "Path_TBox"
      Me.Path_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Path_TBox.Size = New System.Drawing.Size(273, 20)
      Me.Path_TBox.TabIndex = 3
      '
      'GetFiles_Button
      '
      Me.GetFiles_Button.BackColor = System.Drawing.SystemColors.Control
      Me.GetFiles_Button.Cursor = System.Windows.Forms.Cursors.Default
      Me.GetFiles_Button.ForeColor = System.Drawing.SystemColors.ControlText
      Me.GetFiles_Button.Location = New System.Drawing.Point(480, 543)
      Me.GetFiles_Button.Name = "GetFiles_Button"
      Me.GetFiles_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.GetFiles_Button.Size = New System.Drawing.Size(97, 25)
      Me.GetFiles_Button.TabIndex = 2
      Me.GetFiles_Button.Text = "Hinzufügen"
      Me.GetFiles_Button.UseVisualStyleBackColor = False
      '
      'il
      '
      Me.il.ImageStream = CType(resources.GetObject("il.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.il.TransparentColor = System.Drawing.SystemColors.Window
      Me.il.Images.SetKeyName(0, "imgField.ico")
      Me.il.Images.SetKeyName(1, "dbaseClose.ico")
      Me.il.Images.SetKeyName(2, "dbaseOpen.ico")
      Me.il.Images.SetKeyName(3, "fileClose.ico")
      Me.il.Images.SetKeyName(4, "fileOpen.ico")
      Me.il.Images.SetKeyName(5, "imgField.ico")
      Me.il.Images.SetKeyName(6, "imgRecord.ico")
      '
      'Strecke_Label
      '
      Me.Strecke_Label.BackColor = System.Drawing.SystemColors.Control
      Me.Strecke_Label.Cursor = System.Windows.Forms.Cursors.Default
      Me.Strecke_Label.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Strecke_Label.Location = New System.Drawing.Point(9, 124)
      Me.Strecke_Label.Name = "Strecke_Label"
      Me.Strecke_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Strecke_Label.Size = New System.Drawing.Size(178, 17)
      Me.Strecke_Label.TabIndex = 23
      Me.Strecke_Label.Text = "Strecke"
      '
      'Label6
      '
      Me.Label6.BackColor = System.Drawing.SystemColors.Control
      Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label6.Location = New System.Drawing.Point(8, 40)
      Me.Label6.Name = "Label6"
      Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label6.Size = New System.Drawing.Size(74, 17)
      Me.Label6.TabIndex = 18
      Me.Label6.Text = "Subkategorie:"
      '
      'Label5
      '
      Me.Label5.BackColor = System.Drawing.SystemColors.Control
      Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label5.Location = New System.Drawing.Point(8, 8)
      Me.Label5.Name = "Label5"
      Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label5.Size = New System.Drawing.Size(57, 17)
      Me.Label5.TabIndex = 16
      Me.Label5.Text = "Kategorie:"
      '
      'DokInfoLabel
      '
      Me.DokInfoLabel.BackColor = System.Drawing.SystemColors.Control
      Me.DokInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
      Me.DokInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
      Me.DokInfoLabel.Location = New System.Drawing.Point(64, 164)
      Me.DokInfoLabel.Name = "DokInfoLabel"
      Me.DokInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.DokInfoLabel.Size = New System.Drawing.Size(202, 17)
      Me.DokInfoLabel.TabIndex = 15
      Me.DokInfoLabel.Text = "DokInfo"
      '
      'Label4
      '
      Me.Label4.BackColor = System.Drawing.SystemColors.Control
      Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label4.Location = New System.Drawing.Point(352, 124)
      Me.Label4.Name = "Label4"
      Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label4.Size = New System.Drawing.Size(57, 17)
      Me.Label4.TabIndex = 12
      Me.Label4.Text = "Bis KM:"
      '
      'Label3
      '
      Me.Label3.BackColor = System.Drawing.SystemColors.Control
      Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label3.Location = New System.Drawing.Point(193, 124)
      Me.Label3.Name = "Label3"
      Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label3.Size = New System.Drawing.Size(49, 17)
      Me.Label3.TabIndex = 11
      Me.Label3.Text = "Von KM:"
      '
      'ProjLabel1
      '
      Me.ProjLabel1.BackColor = System.Drawing.SystemColors.Window
      Me.ProjLabel1.Cursor = System.Windows.Forms.Cursors.Default
      Me.ProjLabel1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.ProjLabel1.Location = New System.Drawing.Point(376, 8)
      Me.ProjLabel1.Name = "ProjLabel1"
      Me.ProjLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ProjLabel1.Size = New System.Drawing.Size(377, 49)
      Me.ProjLabel1.TabIndex = 10
      Me.ProjLabel1.Text = "ProjLabel1"
      '
      'Label7
      '
      Me.Label7.BackColor = System.Drawing.SystemColors.Control
      Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label7.Location = New System.Drawing.Point(9, 85)
      Me.Label7.Name = "Label7"
      Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label7.Size = New System.Drawing.Size(49, 17)
      Me.Label7.TabIndex = 8
      Me.Label7.Text = "Objekt:"
      '
      'Label2
      '
      Me.Label2.BackColor = System.Drawing.SystemColors.Control
      Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label2.Location = New System.Drawing.Point(477, 168)
      Me.Label2.Name = "Label2"
      Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label2.Size = New System.Drawing.Size(97, 17)
      Me.Label2.TabIndex = 7
      Me.Label2.Text = "Dateien:"
      '
      'Label1
      '
      Me.Label1.BackColor = System.Drawing.SystemColors.Control
      Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label1.Location = New System.Drawing.Point(8, 164)
      Me.Label1.Name = "Label1"
      Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Label1.Size = New System.Drawing.Size(57, 17)
      Me.Label1.TabIndex = 6
      Me.Label1.Text = "Dokument:"
      '
      'Label8
      '
      Me.Label8.AutoSize = True
      Me.Label8.Location = New System.Drawing.Point(272, 164)
      Me.Label8.Name = "Label8"
      Me.Label8.Size = New System.Drawing.Size(41, 13)
      Me.Label8.TabIndex = 24
      Me.Label8.Text = "Objekt:"
      '
      'ObjInfoLabel
      '
      Me.ObjInfoLabel.BackColor = System.Drawing.SystemColors.Control
      Me.ObjInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
      Me.ObjInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
      Me.ObjInfoLabel.Location = New System.Drawing.Point(319, 164)
      Me.ObjInfoLabel.Name = "ObjInfoLabel"
      Me.ObjInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ObjInfoLabel.Size = New System.Drawing.Size(155, 17)
      Me.ObjInfoLabel.TabIndex = 25
      Me.ObjInfoLabel.Text = "ObjInfo"
      '
      'TreeView1
      '
      Me.TreeView1.HideSelection = False
      Me.TreeView1.ImageIndex = 0
      Me.TreeView1.ImageList = Me.il
      Me.TreeView1.Location = New System.Drawing.Point(11, 184)
      Me.TreeView1.Name = "TreeView1"
      Me.TreeView1.SelectedImageIndex = 0
      Me.TreeView1.Size = New System.Drawing.Size(460, 441)
      Me.TreeView1.TabIndex = 26
      '
      'AddFilesDialog
      '
      Me.AddFilesDialog.FileName = "*.*"
      Me.AddFilesDialog.Multiselect = True
      '
      'DateiLBox
      '
      Me.DateiLBox.AllowDrop = True
      Me.DateiLBox.BackColor = System.Drawing.SystemColors.Window
      Me.DateiLBox.Cursor = System.Windows.Forms.Cursors.Default
      Me.DateiLBox.ForeColor = System.Drawing.SystemColors.WindowText
      Me.DateiLBox.Location = New System.Drawing.Point(480, 184)
      Me.DateiLBox.Name = "DateiLBox"
      Me.DateiLBox.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.DateiLBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
      Me.DateiLBox.Size = New System.Drawing.Size(273, 342)
      Me.DateiLBox.TabIndex = 1
      '
      'frmFileLoad
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.SystemColors.Control
      Me.ClientSize = New System.Drawing.Size(764, 637)
      Me.Controls.Add(Me.TreeView1)
      Me.Controls.Add(Me.ObjInfoLabel)
      Me.Controls.Add(Me.Label8)
      Me.Controls.Add(Me.ViewFiles_Button)
      Me.Controls.Add(Me.Kategorieart_CBox)
      Me.Controls.Add(Me.Kategorie_CBox)
      Me.Controls.Add(Me.ObjKMbis_TBox)
      Me.Controls.Add(Me.ObjKMvon_TBox)
      Me.Controls.Add(Me.Object_CBox)
      Me.Controls.Add(Me.EditFiles_Button)
      Me.Controls.Add(Me.DelFiles_Button)
      Me.Controls.Add(Me.Path_TBox)
      Me.Controls.Add(Me.GetFiles_Button)
      Me.Controls.Add(Me.DateiLBox)
      Me.Controls.Add(Me.Strecke_Label)
      Me.Controls.Add(Me.Label6)
      Me.Controls.Add(Me.Label5)
      Me.Controls.Add(Me.DokInfoLabel)
      Me.Controls.Add(Me.Label4)
      Me.Controls.Add(Me.Label3)
      Me.Controls.Add(Me.ProjLabel1)
      Me.Controls.Add(Me.Label7)
      Me.Controls.Add(Me.Label2)
      Me.Controls.Add(Me.Label1)
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Location = New System.Drawing.Point(10, 29)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "frmFileLoad"
      Me.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Text = "Dokumente zuordnen"
      Me.ResumeLayout(False)
      Me.PerformLayout()

	End Sub
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents ObjInfoLabel As System.Windows.Forms.Label
	Public WithEvents TreeView1 As System.Windows.Forms.TreeView
	Friend WithEvents AddFilesDialog As System.Windows.Forms.OpenFileDialog
	Public WithEvents DateiLBox As System.Windows.Forms.ListBox
#End Region 
End Class
