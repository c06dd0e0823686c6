' Shows one DATEI record from the database file named by Act_DP_Filename, picked by
' Act_Edit_DateiID, and lets the user change some of its values. Load opens its own Jet
' connection, copies each non-null column into a box and then disables the boxes for name, path,
' categories, document type, Strecke and the object fields. cmdUpdate_Click opens a fresh
' connection on the same query and writes back only the fields left enabled, so the disabled ones
' are never changed here. Both methods need Act_DP_Filename, db_pw and Act_Edit_DateiID to be set
' before the form is shown.
Option Strict Off
Option Explicit On
Imports ADODB
Friend Class frmParamDatei
	Inherits System.Windows.Forms.Form

    Private WithEvents adoPrimaryRS As ADODB.Recordset
	
	Private mbChangedByCode As Boolean
	Private mvBookMark As Object
	''' <summary>
	''' While this or mbAddNewFlag is True, KeyDown ignores every key, Escape included.
	''' </summary>
	Private mbEditFlag As Boolean
	Private mbAddNewFlag As Boolean
	Private mbDataChanged As Boolean

    Private Sub frmParamDatei_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim adcnDradaLioDoku As New ADODB.Connection  'Verbindung zur DB der Datei
        ' The cursor location is set before Open so the recordsets opened on this connection use a
        ' client-side cursor.
        adcnDradaLioDoku.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adcnDradaLioDoku.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & Act_DP_Filename & ";Jet OLEDB:Database Password=" & db_pw & ";Persist Security Info=False;")
        Dim adoDATEI As ADODB.Recordset
        ' Str puts a leading space before a non-negative number, so Trim removes it: ID 42 gives "
        ' 42", then "42", and the query ends in "where ID=42".
        Dim Sql As String = "Select DATEI.* from DATEI " &
                  "where ID=" & Trim(Str(Act_Edit_DateiID))
        adoDATEI = New ADODB.Recordset
        adoDATEI.Open(Sql, adcnDradaLioDoku, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The loop normally sees one row for the ID. With no match the boxes keep their designer
        ' values, and with several rows the last row's values remain.
        Do While adoDATEI.EOF = False
            With adoDATEI
                ' Null columns are skipped, so the box keeps its previous text instead of
                ' receiving DBNull.
                If IsDBNull(adoDATEI.Fields("Name").Value) = False Then Name_TBox.Text = adoDATEI.Fields("Name").Value
                If IsDBNull(adoDATEI.Fields("Pfad").Value) = False Then Pfad_TBox.Text = adoDATEI.Fields("Pfad").Value
                If IsDBNull(adoDATEI.Fields("Anlassdatum").Value) = False Then Anlassdatum_TBox.Text = adoDATEI.Fields("Anlassdatum").Value
                If IsDBNull(adoDATEI.Fields("Nummer").Value) = False Then Nummer_TBox.Text = adoDATEI.Fields("Nummer").Value
                If IsDBNull(adoDATEI.Fields("Auftragnehmer").Value) = False Then Auftragnehmer_TBox.Text = adoDATEI.Fields("Auftragnehmer").Value
                If IsDBNull(adoDATEI.Fields("Kategorisierung_NAME").Value) = False Then Kategorie_NAME_TBox.Text = adoDATEI.Fields("Kategorisierung_NAME").Value
                If IsDBNull(adoDATEI.Fields("Subkategorisierung_NAME").Value) = False Then Kategorieart_NAME_TBox.Text = adoDATEI.Fields("Subkategorisierung_NAME").Value
                If IsDBNull(adoDATEI.Fields("Ersteller").Value) = False Then Ersteller_TBox.Text = adoDATEI.Fields("Ersteller").Value
                If IsDBNull(adoDATEI.Fields("Dokumentart").Value) = False Then Dokument_ART_TBox.Text = adoDATEI.Fields("Dokumentart").Value
                If IsDBNull(adoDATEI.Fields("Stichwoerter").Value) = False Then Stichwoerter_TBox.Text = adoDATEI.Fields("Stichwoerter").Value
                If IsDBNull(adoDATEI.Fields("Status").Value) = False Then Status_CBox.Text = adoDATEI.Fields("Status").Value
                If IsDBNull(adoDATEI.Fields("Strecke").Value) = False Then Strecke_TBox.Text = adoDATEI.Fields("Strecke").Value
                If IsDBNull(adoDATEI.Fields("Richtung").Value) = False Then Richtung_CBox.Text = adoDATEI.Fields("Richtung").Value
                ' KM values are shown with three decimals, e.g. 12.5 becomes "12.500", with the
                ' decimal separator of the current culture.
                If IsDBNull(adoDATEI.Fields("KMvon").Value) = False Then KMvon_TBox.Text = Format(adoDATEI.Fields("KMvon").Value, "0.000")
                If IsDBNull(adoDATEI.Fields("KMbis").Value) = False Then KMbis_TBox.Text = Format(adoDATEI.Fields("KMbis").Value, "0.000")
                If IsDBNull(adoDATEI.Fields("Objekttyp_NAME").Value) = False Then Objekttyp_NAME_TBox.Text = adoDATEI.Fields("Objekttyp_NAME").Value
                If IsDBNull(adoDATEI.Fields("Objekt_NAME").Value) = False Then Objekt_NAME_TBox.Text = adoDATEI.Fields("Objekt_NAME").Value
                If IsDBNull(adoDATEI.Fields("Objektdetail_NAME").Value) = False Then Objekttyp_DETAIL_TBox.Text = adoDATEI.Fields("Objektdetail_NAME").Value
            End With
            'Und zum nächsten Datensatz gehen.
            adoDATEI.MoveNext()
        Loop
        ' The recordset and connection are closed after loading. Saving opens its own connection.
        adoDATEI.Close()
        adoDATEI = Nothing
        adcnDradaLioDoku.Close()
        'Eingabefelder sperren
        Name_TBox.Enabled = False
        ' cmdUpdate_Click never writes these fields, so edits to them would not be stored.
        Pfad_TBox.Enabled = False
        Kategorie_NAME_TBox.Enabled = False
        Kategorieart_NAME_TBox.Enabled = False
        Dokument_ART_TBox.Enabled = False
        Strecke_TBox.Enabled = False
        Objekttyp_NAME_TBox.Enabled = False
        Objekt_NAME_TBox.Enabled = False
        Objekttyp_DETAIL_TBox.Enabled = False
    End Sub
	
    Private Sub frmParamDatei_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Restores the default mouse cursor when the form closes.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frmParamDatei_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub

    Private Sub frmParamDatei_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If mbEditFlag Or mbAddNewFlag Then
            Exit Sub
        End If

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                ' Escape takes the same path as the Close button.
                cmdClose_Click(cmdClose, New System.EventArgs())
            Case System.Windows.Forms.Keys.End
            Case System.Windows.Forms.Keys.Home
            Case System.Windows.Forms.Keys.Left
            Case System.Windows.Forms.Keys.Up
            Case System.Windows.Forms.Keys.Right
            Case System.Windows.Forms.Keys.Down
        End Select

    End Sub

    Private Sub adoPrimaryRS_MoveComplete(ByVal adReason As ADODB.EventReasonEnum, ByVal pError As ADODB.Error, ByRef adStatus As ADODB.EventStatusEnum, ByVal pRecordset As ADODB.Recordset)
    End Sub
	
    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        ' Any failure below, such as a failed connection or a date or number that cannot be
        ' parsed, jumps to LocalErr.
        On Error GoTo LocalErr

        Dim adcnDradaLioDoku As New ADODB.Connection  'Verbindung zur DB der Datei
        adcnDradaLioDoku.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        adcnDradaLioDoku.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & Act_DP_Filename & ";Jet OLEDB:Database Password=" & db_pw & ";Persist Security Info=False;")
        Dim adoDATEI As ADODB.Recordset
        Dim Sql As String = "Select DATEI.* from DATEI " &
                  "where ID=" & Trim(Str(Act_Edit_DateiID))
        adoDATEI = New ADODB.Recordset
        adoDATEI.Open(Sql, adcnDradaLioDoku, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Every row that matches the ID gets the same box values and is saved by Update before
        ' MoveNext moves on.
        Do While adoDATEI.EOF = False
            With adoDATEI
                ' An empty date box leaves the stored Anlassdatum as it is. Any other text must
                ' parse with CDate, or the save stops at LocalErr.
                If Anlassdatum_TBox.Text <> "" Then adoDATEI.Fields("Anlassdatum").Value = CDate(Anlassdatum_TBox.Text)
                adoDATEI.Fields("Auftragnehmer").Value = Auftragnehmer_TBox.Text
                adoDATEI.Fields("Nummer").Value = Nummer_TBox.Text
                adoDATEI.Fields("Ersteller").Value = Ersteller_TBox.Text
                adoDATEI.Fields("Stichwoerter").Value = Stichwoerter_TBox.Text
                adoDATEI.Fields("Status").Value = Status_CBox.Text
                adoDATEI.Fields("Richtung").Value = Richtung_CBox.Text
                ' CDbl parses with the current culture: "12,500" is 12.5 under a German locale but
                ' 12500 under an English one. An empty box raises an error before Update, so that
                ' row is not saved.
                adoDATEI.Fields("KMvon").Value = CDbl(KMvon_TBox.Text)
                adoDATEI.Fields("KMbis").Value = CDbl(KMbis_TBox.Text)
            End With
            'Und zum nächsten Datensatz gehen.
            adoDATEI.Update()
            adoDATEI.MoveNext()
        Loop
        adoDATEI.Close()
        adoDATEI = Nothing
        adcnDradaLioDoku.Close()
        Exit Sub

LocalErr:
        ' Only the error text is shown. The form stays open, so the user can correct the input and
        ' save again.
        MsgBox(Err.Description)

    End Sub
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Closing raises FormClosed, which resets the mouse cursor.
        Me.Close()
    End Sub

End Class
