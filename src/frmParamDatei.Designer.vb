<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamDatei
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = MDIParent1
        MDIParent1.Show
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
	Public WithEvents Stichwoerter_TBox As System.Windows.Forms.TextBox
	Public WithEvents Dokument_ART_TBox As System.Windows.Forms.TextBox
	Public WithEvents Kategorieart_NAME_TBox As System.Windows.Forms.TextBox
	Public WithEvents Kategorie_NAME_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Anlassdatum_TBox As System.Windows.Forms.TextBox
	Public WithEvents Auftragnehmer_TBox As System.Windows.Forms.TextBox
	Public WithEvents Pfad_TBox As System.Windows.Forms.TextBox
	Public WithEvents Name_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Objekttyp_DETAIL_TBox As System.Windows.Forms.TextBox
	Public WithEvents Objekt_NAME_TBox As System.Windows.Forms.TextBox
	Public WithEvents Objekttyp_NAME_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents picButtons As System.Windows.Forms.Panel
	Public WithEvents KMbis_TBox As System.Windows.Forms.TextBox
	Public WithEvents KMvon_TBox As System.Windows.Forms.TextBox
	Public WithEvents Strecke_TBox As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Ersteller_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Status_CBox As System.Windows.Forms.ComboBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Nummer_TBox As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Richtung_CBox As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Status_CBox = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Ersteller_TBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Stichwoerter_TBox = New System.Windows.Forms.TextBox
        Me.Dokument_ART_TBox = New System.Windows.Forms.TextBox
        Me.Kategorieart_NAME_TBox = New System.Windows.Forms.TextBox
        Me.Kategorie_NAME_TBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Nummer_TBox = New System.Windows.Forms.TextBox
        Me.Anlassdatum_TBox = New System.Windows.Forms.TextBox
        Me.Auftragnehmer_TBox = New System.Windows.Forms.TextBox
        Me.Pfad_TBox = New System.Windows.Forms.TextBox
        Me.Name_TBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Objekttyp_DETAIL_TBox = New System.Windows.Forms.TextBox
        Me.Objekt_NAME_TBox = New System.Windows.Forms.TextBox
        Me.Objekttyp_NAME_TBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picButtons = New System.Windows.Forms.Panel
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Richtung_CBox = New System.Windows.Forms.ComboBox
        Me.KMbis_TBox = New System.Windows.Forms.TextBox
        Me.KMvon_TBox = New System.Windows.Forms.TextBox
        Me.Strecke_TBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.picButtons.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Status_CBox)
        Me.Frame4.Controls.Add(Me.Label14)
        Me.Frame4.Controls.Add(Me.Ersteller_TBox)
        Me.Frame4.Controls.Add(Me.Label16)
        Me.Frame4.Controls.Add(Me.Label11)
        Me.Frame4.Controls.Add(Me.Stichwoerter_TBox)
        Me.Frame4.Controls.Add(Me.Dokument_ART_TBox)
        Me.Frame4.Controls.Add(Me.Kategorieart_NAME_TBox)
        Me.Frame4.Controls.Add(Me.Kategorie_NAME_TBox)
        Me.Frame4.Controls.Add(Me.Label13)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 150)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(361, 173)
        Me.Frame4.TabIndex = 21
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Dokument"
        '
        'Status_CBox
        '
        Me.Status_CBox.AutoCompleteCustomSource.AddRange(New String() {"Entwurf", "freigegeben", "in Prüfung", "ungültig"})
        Me.Status_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Status_CBox.FormattingEnabled = True
        Me.Status_CBox.Items.AddRange(New Object() {"Entwurf", "freigegeben", "in Prüfung", "ungültig"})
        Me.Status_CBox.Location = New System.Drawing.Point(105, 144)
        Me.Status_CBox.Name = "Status_CBox"
        Me.Status_CBox.Size = New System.Drawing.Size(223, 21)
        Me.Status_CBox.TabIndex = 45
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(16, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(65, 17)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Status"
        '
        'Ersteller_TBox
        '
        Me.Ersteller_TBox.Location = New System.Drawing.Point(104, 95)
        Me.Ersteller_TBox.Name = "Ersteller_TBox"
        Me.Ersteller_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Ersteller_TBox.TabIndex = 43
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Ersteller"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Subkategorie"
        '
        'Stichwoerter_TBox
        '
        Me.Stichwoerter_TBox.AcceptsReturn = True
        Me.Stichwoerter_TBox.BackColor = System.Drawing.SystemColors.Window
        Me.Stichwoerter_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Stichwoerter_TBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Stichwoerter_TBox.Location = New System.Drawing.Point(104, 120)
        Me.Stichwoerter_TBox.MaxLength = 0
        Me.Stichwoerter_TBox.Name = "Stichwoerter_TBox"
        Me.Stichwoerter_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stichwoerter_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Stichwoerter_TBox.TabIndex = 37
        '
        'Dokument_ART_TBox
        '
        Me.Dokument_ART_TBox.AcceptsReturn = True
        Me.Dokument_ART_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Dokument_ART_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Dokument_ART_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Dokument_ART_TBox.Location = New System.Drawing.Point(104, 72)
        Me.Dokument_ART_TBox.MaxLength = 0
        Me.Dokument_ART_TBox.Name = "Dokument_ART_TBox"
        Me.Dokument_ART_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Dokument_ART_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Dokument_ART_TBox.TabIndex = 32
        '
        'Kategorieart_NAME_TBox
        '
        Me.Kategorieart_NAME_TBox.AcceptsReturn = True
        Me.Kategorieart_NAME_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Kategorieart_NAME_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Kategorieart_NAME_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Kategorieart_NAME_TBox.Location = New System.Drawing.Point(104, 46)
        Me.Kategorieart_NAME_TBox.MaxLength = 0
        Me.Kategorieart_NAME_TBox.Name = "Kategorieart_NAME_TBox"
        Me.Kategorieart_NAME_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Kategorieart_NAME_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Kategorieart_NAME_TBox.TabIndex = 31
        '
        'Kategorie_NAME_TBox
        '
        Me.Kategorie_NAME_TBox.AcceptsReturn = True
        Me.Kategorie_NAME_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Kategorie_NAME_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Kategorie_NAME_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Kategorie_NAME_TBox.Location = New System.Drawing.Point(104, 24)
        Me.Kategorie_NAME_TBox.MaxLength = 0
        Me.Kategorie_NAME_TBox.Name = "Kategorie_NAME_TBox"
        Me.Kategorie_NAME_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Kategorie_NAME_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Kategorie_NAME_TBox.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(65, 17)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Stichwörter"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Dokumentart"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Kategorie"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.Nummer_TBox)
        Me.Frame3.Controls.Add(Me.Anlassdatum_TBox)
        Me.Frame3.Controls.Add(Me.Auftragnehmer_TBox)
        Me.Frame3.Controls.Add(Me.Pfad_TBox)
        Me.Frame3.Controls.Add(Me.Name_TBox)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(361, 136)
        Me.Frame3.TabIndex = 20
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Datei"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 90)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(82, 19)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "Nummer"
        '
        'Nummer_TBox
        '
        Me.Nummer_TBox.Location = New System.Drawing.Point(104, 87)
        Me.Nummer_TBox.Name = "Nummer_TBox"
        Me.Nummer_TBox.Size = New System.Drawing.Size(224, 20)
        Me.Nummer_TBox.TabIndex = 37
        '
        'Anlassdatum_TBox
        '
        Me.Anlassdatum_TBox.AcceptsReturn = True
        Me.Anlassdatum_TBox.BackColor = System.Drawing.SystemColors.Window
        Me.Anlassdatum_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Anlassdatum_TBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Anlassdatum_TBox.Location = New System.Drawing.Point(104, 64)
        Me.Anlassdatum_TBox.MaxLength = 0
        Me.Anlassdatum_TBox.Name = "Anlassdatum_TBox"
        Me.Anlassdatum_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Anlassdatum_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Anlassdatum_TBox.TabIndex = 35
        '
        'Auftragnehmer_TBox
        '
        Me.Auftragnehmer_TBox.AcceptsReturn = True
        Me.Auftragnehmer_TBox.BackColor = System.Drawing.SystemColors.Window
        Me.Auftragnehmer_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Auftragnehmer_TBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Auftragnehmer_TBox.Location = New System.Drawing.Point(103, 110)
        Me.Auftragnehmer_TBox.MaxLength = 0
        Me.Auftragnehmer_TBox.Name = "Auftragnehmer_TBox"
        Me.Auftragnehmer_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Auftragnehmer_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Auftragnehmer_TBox.TabIndex = 28
        '
        'Pfad_TBox
        '
        Me.Pfad_TBox.AcceptsReturn = True
        Me.Pfad_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Pfad_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Pfad_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Pfad_TBox.Location = New System.Drawing.Point(104, 40)
        Me.Pfad_TBox.MaxLength = 0
        Me.Pfad_TBox.Name = "Pfad_TBox"
        Me.Pfad_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pfad_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Pfad_TBox.TabIndex = 25
        '
        'Name_TBox
        '
        Me.Name_TBox.AcceptsReturn = True
        Me.Name_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Name_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Name_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Name_TBox.Location = New System.Drawing.Point(104, 16)
        Me.Name_TBox.MaxLength = 0
        Me.Name_TBox.Name = "Name_TBox"
        Me.Name_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Name_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Name_TBox.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(73, 20)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Anlassdatum"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(82, 19)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Auftragnehmer"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(41, 17)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Pfad"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Name"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Objekttyp_DETAIL_TBox)
        Me.Frame2.Controls.Add(Me.Objekt_NAME_TBox)
        Me.Frame2.Controls.Add(Me.Objekttyp_NAME_TBox)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 461)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(361, 97)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Objektbezug"
        '
        'Objekttyp_DETAIL_TBox
        '
        Me.Objekttyp_DETAIL_TBox.AcceptsReturn = True
        Me.Objekttyp_DETAIL_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Objekttyp_DETAIL_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Objekttyp_DETAIL_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Objekttyp_DETAIL_TBox.Location = New System.Drawing.Point(104, 72)
        Me.Objekttyp_DETAIL_TBox.MaxLength = 0
        Me.Objekttyp_DETAIL_TBox.Name = "Objekttyp_DETAIL_TBox"
        Me.Objekttyp_DETAIL_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Objekttyp_DETAIL_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Objekttyp_DETAIL_TBox.TabIndex = 42
        '
        'Objekt_NAME_TBox
        '
        Me.Objekt_NAME_TBox.AcceptsReturn = True
        Me.Objekt_NAME_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Objekt_NAME_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Objekt_NAME_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Objekt_NAME_TBox.Location = New System.Drawing.Point(104, 48)
        Me.Objekt_NAME_TBox.MaxLength = 0
        Me.Objekt_NAME_TBox.Name = "Objekt_NAME_TBox"
        Me.Objekt_NAME_TBox.ReadOnly = True
        Me.Objekt_NAME_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Objekt_NAME_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Objekt_NAME_TBox.TabIndex = 18
        '
        'Objekttyp_NAME_TBox
        '
        Me.Objekttyp_NAME_TBox.AcceptsReturn = True
        Me.Objekttyp_NAME_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Objekttyp_NAME_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Objekttyp_NAME_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Objekttyp_NAME_TBox.Location = New System.Drawing.Point(104, 24)
        Me.Objekttyp_NAME_TBox.MaxLength = 0
        Me.Objekttyp_NAME_TBox.Name = "Objekttyp_NAME_TBox"
        Me.Objekttyp_NAME_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Objekttyp_NAME_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Objekttyp_NAME_TBox.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(65, 17)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Detail"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Objekt"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Typ/Subtyp"
        '
        'picButtons
        '
        Me.picButtons.BackColor = System.Drawing.SystemColors.Control
        Me.picButtons.Controls.Add(Me.cmdClose)
        Me.picButtons.Controls.Add(Me.cmdUpdate)
        Me.picButtons.Cursor = System.Windows.Forms.Cursors.Default
        Me.picButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.picButtons.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picButtons.Location = New System.Drawing.Point(0, 564)
        Me.picButtons.Name = "picButtons"
        Me.picButtons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picButtons.Size = New System.Drawing.Size(376, 20)
        Me.picButtons.TabIndex = 4
        Me.picButtons.TabStop = True
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(186, 0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 20)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "S&chließen"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(97, 0)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(83, 20)
        Me.cmdUpdate.TabIndex = 5
        Me.cmdUpdate.Text = "&Aktualisieren"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Richtung_CBox)
        Me.Frame1.Controls.Add(Me.KMbis_TBox)
        Me.Frame1.Controls.Add(Me.KMvon_TBox)
        Me.Frame1.Controls.Add(Me.Strecke_TBox)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 329)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(361, 126)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Ortsbezug"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(16, 46)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(65, 17)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Richtung"
        '
        'Richtung_CBox
        '
        Me.Richtung_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Richtung_CBox.FormattingEnabled = True
        Me.Richtung_CBox.Items.AddRange(New Object() {"unabhängig", "km absteigend", "km aufsteigend"})
        Me.Richtung_CBox.Location = New System.Drawing.Point(104, 46)
        Me.Richtung_CBox.Name = "Richtung_CBox"
        Me.Richtung_CBox.Size = New System.Drawing.Size(225, 21)
        Me.Richtung_CBox.TabIndex = 46
        '
        'KMbis_TBox
        '
        Me.KMbis_TBox.AcceptsReturn = True
        Me.KMbis_TBox.BackColor = System.Drawing.SystemColors.Window
        Me.KMbis_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KMbis_TBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KMbis_TBox.Location = New System.Drawing.Point(104, 99)
        Me.KMbis_TBox.MaxLength = 0
        Me.KMbis_TBox.Name = "KMbis_TBox"
        Me.KMbis_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KMbis_TBox.Size = New System.Drawing.Size(225, 20)
        Me.KMbis_TBox.TabIndex = 14
        '
        'KMvon_TBox
        '
        Me.KMvon_TBox.AcceptsReturn = True
        Me.KMvon_TBox.BackColor = System.Drawing.SystemColors.Window
        Me.KMvon_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KMvon_TBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.KMvon_TBox.Location = New System.Drawing.Point(104, 73)
        Me.KMvon_TBox.MaxLength = 0
        Me.KMvon_TBox.Name = "KMvon_TBox"
        Me.KMvon_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KMvon_TBox.Size = New System.Drawing.Size(225, 20)
        Me.KMvon_TBox.TabIndex = 13
        '
        'Strecke_TBox
        '
        Me.Strecke_TBox.AcceptsReturn = True
        Me.Strecke_TBox.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Strecke_TBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Strecke_TBox.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Strecke_TBox.Location = New System.Drawing.Point(104, 24)
        Me.Strecke_TBox.MaxLength = 0
        Me.Strecke_TBox.Name = "Strecke_TBox"
        Me.Strecke_TBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Strecke_TBox.Size = New System.Drawing.Size(225, 20)
        Me.Strecke_TBox.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "bis KM"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "von KM"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Straßenzug"
        '
        'frmParamDatei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(376, 584)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.picButtons)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(73, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParamDatei"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Beschlagwortung bearbeiten"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.picButtons.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
