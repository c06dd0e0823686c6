' Edits the single PROJ_PARAM row with ID=1 in a Jet database through a client-side ADO connection
' that lives as long as the form. On load it opens the connection and copies the row's fields into
' text boxes and a check box. The update button re-reads the same row and writes the control
' values both to the database and to ActProjParam. Closing the form, directly or with Escape,
' closes the connection. The folder button only fills Ablageordner_TBox; nothing reaches the
' database until update is pressed.
Imports VB = Microsoft.VisualBasic

Friend Class frmParamProjekt
	Inherits System.Windows.Forms.Form
    Private WithEvents adoPrimaryRS As ADODB.Recordset

    Private mbChangedByCode As Boolean 'used to test for programatic vs. user change
    Private mvBookMark As Object
    Private mbEditFlag As Boolean 'indicates edit mode
    Private mbAddNewFlag As Boolean 'indicates Addnew

    Private mbDataChanged As Boolean 'used for change log




    ''' <summary>
    ''' Opened in Load and closed in FormClosed; both the initial read and cmdUpdate_Click query
    ''' through it, so they must run between those two events.
    ''' </summary>
    Dim db As ADODB.Connection

	Private Sub frmParamProjekt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		db = New ADODB.Connection
        db.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The connection must be open before Load_Data_to_Form runs, because that method queries
        ' through db.
        db.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & Act_DP_Filename & ";Jet OLEDB:Database Password=" & db_pw & ";Persist Security Info=False;")

		Load_Data_to_Form()
		
	End Sub
	
	Private Sub frmParamProjekt_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		db.Close()
		db = Nothing
	End Sub

	Private Sub Load_Data_to_Form()
        Dim Tabelle As ADODB.Recordset
		Dim SQL As String
		
        ' The ID=1 filter means the loop below normally sees zero or one row; with no matching
        ' row, every control keeps the value it had in the designer.
        SQL = "Select PROJ_PARAM.* From PROJ_PARAM where ID=1"
		
		Tabelle = New ADODB.Recordset
        Tabelle.Open(SQL, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

		While Tabelle.EOF = False
            With Tabelle
                ' A field is copied only when it is not DBNull, so a NULL column leaves its
                ' control unchanged rather than cleared; for example, a NULL Gewerk keeps
                ' Gewerk_TBox's current text.
                If IsDBNull(.Fields("Bezeichnung").Value) = False Then : Bezeichnung_TBox.Text = .Fields("Bezeichnung").Value : End If
                If IsDBNull(.Fields("PSP").Value) = False Then : PSP_TBox.Text = .Fields("PSP").Value : End If
                If IsDBNull(.Fields("Ersteller").Value) = False Then : Ersteller_TBox.Text = .Fields("Ersteller").Value : End If
                If IsDBNull(.Fields("Abteilung").Value) = False Then : Abteilung_TBox.Text = .Fields("Abteilung").Value : End If
                If IsDBNull(.Fields("Bauprojektakte_GZ").Value) = False Then : GZ_TBox.Text = .Fields("Bauprojektakte_GZ").Value : End If
                If IsDBNull(.Fields("Auftragnehmer").Value) = False Then : Auftragnehmer_TBox.Text = .Fields("Auftragnehmer").Value : End If
                If IsDBNull(.Fields("Gewerk").Value) = False Then : Gewerk_TBox.Text = .Fields("Gewerk").Value : End If

                If IsDBNull(.Fields("Ablageordner").Value) = False Then : Ablageordner_TBox.Text = .Fields("Ablageordner").Value : End If
                ' The stored value is converted implicitly to Boolean for Checked.
                If IsDBNull(.Fields("Dateien_kopieren").Value) = False Then : SelFileCopy_ChkBox.Checked = .Fields("Dateien_kopieren").Value : End If

            End With

            Tabelle.MoveNext()
		End While
		
		Tabelle.Close()
		
		Tabelle = Nothing
		
	End Sub


    Private Sub frmParamProjekt_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

	Private Sub frmParamProjekt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' While either flag is set, every key is ignored, so Escape cannot close the form.
		If mbEditFlag Or mbAddNewFlag Then Return
		
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape
				' Escape reuses the Close button's handler, so both paths end in the same
				' FormClosed cleanup.
				cmdClose_Click(cmdClose, New System.EventArgs())
			Case System.Windows.Forms.Keys.End
			Case System.Windows.Forms.Keys.Home
			Case System.Windows.Forms.Keys.Left
			Case System.Windows.Forms.Keys.Up
			Case System.Windows.Forms.Keys.Right
			Case System.Windows.Forms.Keys.Down
		End Select
	End Sub
	
	Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        ' Any error jumps to LocalErr, and its description is shown in a message box.
        On Error GoTo LocalErr

        Dim Tabelle As ADODB.Recordset
        Dim SQL As String

        SQL = "Select PROJ_PARAM.* From PROJ_PARAM where ID=1"

        Tabelle = New ADODB.Recordset
        ' Optimistic locking on an updatable cursor lets Tabelle.Update below write the edited
        ' fields back to the table.
        Tabelle.Open(SQL, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        While Tabelle.EOF = False
            With Tabelle

                'Update with DB
                .Fields("Bezeichnung").Value = Bezeichnung_TBox.Text
                .Fields("PSP").Value = PSP_TBox.Text
                .Fields("Ersteller").Value = Ersteller_TBox.Text
                .Fields("Abteilung").Value = Abteilung_TBox.Text
                .Fields("Bauprojektakte_GZ").Value = GZ_TBox.Text
                .Fields("Auftragnehmer").Value = Auftragnehmer_TBox.Text
                .Fields("Gewerk").Value = Gewerk_TBox.Text

                .Fields("Ablageordner").Value = Ablageordner_TBox.Text
                .Fields("Dateien_kopieren").Value = SelFileCopy_ChkBox.Checked

                'Update with RAM
                ActProjParam.Bezeichnung = Bezeichnung_TBox.Text
                ActProjParam.PSP = PSP_TBox.Text
                ActProjParam.Ersteller = Ersteller_TBox.Text
                ActProjParam.Abteilung = Abteilung_TBox.Text
                ActProjParam.Bauprojektakte_GZ = GZ_TBox.Text
                ActProjParam.Auftragnehmer = Auftragnehmer_TBox.Text
                ActProjParam.Gewerk = Gewerk_TBox.Text

                ActProjParam.Ablageordner = Ablageordner_TBox.Text
                ActProjParam.Dateien_kopieren = SelFileCopy_ChkBox.Checked

            End With

            ' The ActProjParam assignments above run before this call, so an error raised here
            ' still leaves ActProjParam holding the new values while the row keeps the old ones.
            Tabelle.Update()

            Tabelle.MoveNext()
        End While

        Tabelle.Close()

        Tabelle = Nothing
        Exit Sub
LocalErr:
        ' Every error in the handler ends here, and Tabelle.Close is then skipped.
        MsgBox(Err.Description)

	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
	End Sub

    Private Sub Ablageordner_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ablageordner_Button.Click
        Dim oBrowser As New FolderBrowserDialog
        If oBrowser.ShowDialog() = DialogResult.OK Then
            ' On Cancel the box keeps its previous path.
            Ablageordner_TBox.Text = oBrowser.SelectedPath
        End If
    End Sub
End Class
