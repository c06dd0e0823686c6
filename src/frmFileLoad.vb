' Lets the user attach files to folders of a document tree and keeps the file records in a
' password-protected Jet database. The tree depends on the chosen main category, subcategory and
' object. It is rebuilt by the combo box handlers, which refill each other in cascade through the
' shared ActProjParam, ActObjParam, ActNodeParam and ActDoxisParam structures. Clicking a tree
' node loads that node's settings and lists its DATEI rows. Adding files resolves the
' classification IDs first, then optionally copies each file below Ablageordner and writes one
' DATEI row. Deleting, editing and viewing match list box positions to DATEI rows in ID order.
Option Strict Off
Option Explicit On
Friend Class frmFileLoad
   Inherits System.Windows.Forms.Form
   ''' <summary>
   ''' Opened on form load and closed on form closing. Every query in the form runs on this one
   ''' connection, so no method here may run before the form has loaded.
   ''' </summary>
   Private db As ADODB.Connection

   Private Sub frmFileLoad_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

      '*** Verbindung zur Datanbank herstellen ***

      db = New ADODB.Connection
      ' With a client-side cursor, ADO can report an accurate RecordCount. Save_Datei_To_DB relies
      ' on that when it picks the next file ID.
      db.CursorLocation = ADODB.CursorLocationEnum.adUseClient
      ' Verbindung zur Datenbank herstellen
      db.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & Act_DP_Filename & ";Jet OLEDB:Database Password=" & db_pw & ";Persist Security Info=False;")

      ' Must come after the connection is open. Setting the combo boxes in here fires their
      ' SelectedIndexChanged handlers, which query the database themselves.
      Call Load_ProjParam_to_Form()
   End Sub

   Private Sub frmFileLoad_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' Saves the current selections to PROJ_PARAM before the connection closes, because
      ' Save_ProjParam needs the open connection.
      Call Save_ProjParam()

      db.Close()
      db = Nothing
   End Sub


   ''' <summary>
   ''' Deletes each selected file from disk, if it is there, and removes its DATEI row. List box
   ''' position i is taken to be the i-th DATEI row of the same BAUM_KEY in ID order, which is the
   ''' order UpdateDateiLBox used to fill the list.
   ''' </summary>
   Private Sub DelFiles_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DelFiles_Button.Click

      Dim i As Integer
      Dim rs_Baum As ADODB.Recordset
      Dim RsString As String
      Dim sTemp, sPath, sFile As String

      rs_Baum = New ADODB.Recordset

      ' Pads the subcategory ID to two digits. Str(7) gives " 7", which trims to "7" and becomes
      ' "07"; 12 stays "12". The key then matches the Baum_Key format written by Save_Datei_To_DB.
      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If
      
      ' Example: category 2, subcategory 7, object type "A", object ID "04" and node "1,3" give
      ' "2|07|A|04|1,3".
      Dim TempKey As String = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

       ' Single quotes in the key are doubled so the value stays inside the SQL string literal.
       RsString = "Select DATEI.* From DATEI where BAUM_KEY='" & Replace(TempKey, "'", "''") & "' Order by ID"

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      If Not rs_Baum.EOF Then
         rs_Baum.MoveFirst()
         i = 0
         Do While Not rs_Baum.EOF
            With rs_Baum
               ' i counts every row, selected or not, so that it stays aligned with the list box
               ' index.
               If DateiLBox.GetSelected(i) Then
                  sFile = ""
                  sPath = ""
                  If Not IsDBNull(.Fields("Pfad").Value) Then
                     sPath = .Fields("Pfad").Value
                  End If
                  If Not IsDBNull(.Fields("Name").Value) Then
                     sFile = .Fields("Name").Value
                  End If
                  ' Dir returns "" when nothing exists at the path, so only a file that is present
                  ' is deleted. The database row is removed either way.
                  If Dir(ActProjParam.Ablageordner & sPath & sFile) <> "" Then
                     System.IO.File.Delete(ActProjParam.Ablageordner & sPath & sFile)
                  End If
                  ' The message appears for each selected entry, even when no file existed on
                  ' disk.
                  MsgBox(DateiLBox.Items(i) & " wurde gelöscht !")
                  ' Update commits the deletion. MoveNext then leaves the deleted row, and the
                  ' loop carries on with the next one.
                  .Delete()
                  .Update()
               End If
               i = i + 1
            End With
            rs_Baum.MoveNext()
         Loop
      End If
      rs_Baum.Close()
      rs_Baum = Nothing
      ' Selections are cleared before refilling, because the old indices no longer match the
      ' remaining rows.
      DateiLBox.ClearSelected()
      ' The argument is built in the same "ID,<node>" form as a tree node name.
      UpdateDateiLBox("ID," & ActNodeParam.Node)
   End Sub

   ''' <summary>
   ''' Opens one frmParamDatei window for each selected list entry, again pairing list index i with
   ''' the i-th DATEI row in ID order.
   ''' </summary>
   Private Sub EditFiles_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditFiles_Button.Click
      Dim j, i As Integer
      Dim rs_Baum As ADODB.Recordset
      Dim RsString As String
      Dim sTemp, TempKey As String

      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      TempKey = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

      RsString = "Select DATEI.* From DATEI where BAUM_KEY='" & Replace(TempKey, "'", "''") & "' Order by ID"

      rs_Baum = New ADODB.Recordset

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' The array runs from 0 to Count, and instances are created for 1 to Count. j starts at 1,
      ' so each selected row gets its own instance.
      Dim EditDatei(DateiLBox.SelectedItems.Count) As frmParamDatei
      For i = 1 To DateiLBox.SelectedItems.Count
         EditDatei(i) = New frmParamDatei
      Next i
      If Not rs_Baum.EOF Then
         rs_Baum.MoveFirst()
         i = 0
         j = 1
         Do While Not rs_Baum.EOF
            With rs_Baum
               If DateiLBox.GetSelected(i) = True Then
                  ' Set right before each Show, so the value is current at the moment that window
                  ' is shown.
                  Act_Edit_DateiID = .Fields("Id").Value
                  EditDatei(j).Show()
                  j = j + 1
               End If
               i = i + 1
            End With
            rs_Baum.MoveNext()
         Loop
      End If
      rs_Baum.Close()
      rs_Baum = Nothing
   End Sub

   ''' <summary>
   ''' Adds files picked in an open-file dialog to the selected tree node. It uses the same steps as
   ''' a drag-and-drop onto the list.
   ''' </summary>
   Private Sub GetFiles_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetFiles_Button.Click

      Dim DateiDatum As Date
      Dim AllFiles, DateiName, DateiPfad As String

      ' A node must be selected, because Save_Datei_To_DB builds both the key and the target
      ' folder from ActNodeParam.
      If IsNothing(TreeView1.SelectedNode) = True Then
         MsgBox("Kein Ordner zur Dateienablage ausgewählt !")
         Exit Sub
      End If

      ' Resolves the classification IDs from the current node and object before any file is saved,
      ' because Save_Datei_To_DB writes them unchanged.
      Call Get_ActDoxisParameter()

      ' Dokument_Art comes from the node's BAUM row. A value of "-" or an empty value marks a
      ' folder that takes no files.
      If ActNodeParam.Dokument_Art = "-" Or ActNodeParam.Dokument_Art = "" Then
         MsgBox("Dateienablage in diesem Ordner nicht zulässig !")
         Exit Sub
      End If

      ' FileName is cleared first so that a cancelled dialog leaves it empty, which is the exit
      ' test below.
      AddFilesDialog.FileName = ""
      AddFilesDialog.Multiselect = True
      AddFilesDialog.AddExtension = True
      AddFilesDialog.ShowDialog()

      AllFiles = AddFilesDialog.FileName()
      If AllFiles = "" Then Exit Sub

      Dim x, k As Integer
      ' FileNames holds every file picked when Multiselect is on; FileName alone is only the first
      ' one.
      For x = 0 To UBound(AddFilesDialog.FileNames)
         DateiPfad = get_path(AddFilesDialog.FileNames(x))
         DateiName = get_filena(AddFilesDialog.FileNames(x))
         DateiDatum = System.IO.File.GetLastWriteTime(AddFilesDialog.FileNames(x)).Date
         ''DateiName verifizieren ob exist. !!!
         Dim AlreadyIn As Boolean = False
         ' The duplicate check is case-insensitive and only looks at names already listed for the
         ' current node. Save_Datei_To_DB appends each saved name, so the same name picked twice
         ' in one batch is caught the second time.
         For k = 0 To DateiLBox.Items.Count - 1
            If UCase$(DateiLBox.Items(k)) = UCase$(DateiName) Then
               AlreadyIn = True
            End If
         Next k
         If AlreadyIn = False Then
            Call Save_Datei_To_DB(DateiPfad, DateiName, DateiDatum)
         Else
            MsgBox("Datei: " & DateiName & " schon eingetragen !")
         End If
      Next x
   End Sub

   Private Sub Kategorie_CBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Kategorie_CBox.SelectedIndexChanged

      ' The category ID is the 1-based position in the list, which is filled from HAUPTKATEGORIE
      ' in ID order. Index 0 gives ID 1.
      ActProjParam.ActParamKatID = Kategorie_CBox.SelectedIndex + 1
      ActProjParam.ActParamKatName = Kategorie_CBox.Text

      ' Order matters. Subcategories load first, which sets the subcategory ID. Objects come next,
      ' which sets RL035_Typ_Id. Only then is the tree built, because its profile key needs all
      ' three.
      Load_SubKategorie_from_DB()
      Load_ObjParam_to_Form()
      Load_ObjParam_from_DB()
      Load_Baum_to_Form()
   End Sub

   Private Sub Kategorieart_CBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Kategorieart_CBox.SelectedIndexChanged

      ActProjParam.ActParamSubKatName = Kategorieart_CBox.Text
      ' The subcategory ID is likewise the 1-based position in the list.
      ActProjParam.ActParamSubKatID = Kategorieart_CBox.SelectedIndex + 1
      Get_ActSubKatOrdner()
      Load_Baum_to_Form()
      ' The file list is emptied because the previously clicked node belonged to the old tree.
      DateiLBox.Items.Clear()
   End Sub

   Private Sub Object_CBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Object_CBox.SelectedIndexChanged

      Call Load_ObjParam_from_DB()
      Load_Baum_to_Form()
      DateiLBox.Items.Clear()
   End Sub

   ''' <summary>
   ''' Copies the current node's object detail into the object parameters. It has no Handles clause.
   ''' </summary>
   Private Sub Objektart_CBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

      ActObjParam.Detail = ActNodeParam.Objekttyp_Detail
   End Sub

   ''' <summary>
   ''' Fills the list box with the Name of every DATEI row for the current key, in ID order. The
   ''' delete, edit and view handlers depend on that order when they match list positions to rows.
   ''' The key is rebuilt from ActNodeParam.Node, not taken from sKeyNode.
   ''' </summary>
   Public Sub UpdateDateiLBox(ByRef sKeyNode As String)

      Dim rs_Doc As ADODB.Recordset
      Dim RsString As String
      Dim sTemp As String

      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      Dim TempKey As String = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

      RsString = "Select DATEI.* From DATEI where BAUM_KEY='" & Replace(TempKey, "'", "''") & "' Order by ID"

      rs_Doc = New ADODB.Recordset

      rs_Doc.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' Cleared before filling, so a key with no rows leaves an empty list.
      DateiLBox.Items.Clear()
      If Not rs_Doc.EOF Then
         rs_Doc.MoveFirst()
         Do While Not rs_Doc.EOF
            With rs_Doc
               DateiLBox.Items.Add(.Fields("Name").Value)
            End With
            rs_Doc.MoveNext()
         Loop
      End If
      rs_Doc.Close()
      rs_Doc = Nothing

      DateiLBox.Refresh()
   End Sub
   ''' <summary>
   ''' Restores the project settings from PROJ_PARAM row 1, then fills the category and object combo
   ''' boxes and selects the stored entries. Null columns leave the earlier value in ActProjParam
   ''' unchanged.
   ''' </summary>
   Public Sub Load_ProjParam_to_Form()

      Dim rs_Proj As ADODB.Recordset
      Dim RsString As String
      Dim KatIndex As Short
      Dim TempIndex As Integer
      Dim temp As String

      ' Only the row with ID 1 holds project settings. The loop therefore runs at most once.
      RsString = "Select PROJ_PARAM.* From PROJ_PARAM where ID=1"
      rs_Proj = New ADODB.Recordset

      rs_Proj.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      If Not rs_Proj.EOF Then
         rs_Proj.MoveFirst()
         Do While Not rs_Proj.EOF
            With rs_Proj
               If Not IsDBNull(.Fields("Bezeichnung").Value) Then
                  ActProjParam.Bezeichnung = .Fields("Bezeichnung").Value
               End If
               If Not IsDBNull(.Fields("PSP").Value) Then
                  ActProjParam.PSP = .Fields("PSP").Value
               End If
               If Not IsDBNull(.Fields("Ersteller").Value) Then
                  ActProjParam.Ersteller = .Fields("Ersteller").Value
               End If
               If Not IsDBNull(.Fields("Abteilung").Value) Then
                  ActProjParam.Abteilung = .Fields("Abteilung").Value
               End If
               If Not IsDBNull(.Fields("Bauprojektakte_GZ").Value) Then
                  ActProjParam.Bauprojektakte_GZ = .Fields("Bauprojektakte_GZ").Value
               End If
               If Not IsDBNull(.Fields("Auftragnehmer").Value) Then
                  ActProjParam.Auftragnehmer = .Fields("Auftragnehmer").Value
               End If
               If Not IsDBNull(.Fields("Gewerk").Value) Then
                  ActProjParam.Gewerk = .Fields("Gewerk").Value
               End If
               If Not IsDBNull(.Fields("Activ_OBJ_ID").Value) Then
                  ActProjParam.ActParamObjID = .Fields("Activ_OBJ_ID").Value
               End If

               If Not IsDBNull(.Fields("Activ_KAT_ID").Value) Then
                  ActProjParam.ActParamKatID = .Fields("Activ_KAT_ID").Value
               End If
               If Not IsDBNull(.Fields("Activ_KAT_Name").Value) Then
                  ActProjParam.ActParamKatName = .Fields("Activ_KAT_Name").Value
               End If

               If Not IsDBNull(.Fields("Activ_SUBKAT_ID").Value) Then
                  ActProjParam.ActParamSubKatID = .Fields("Activ_SUBKAT_ID").Value
               End If
               If Not IsDBNull(.Fields("Activ_SUBKAT_Name").Value) Then
                  ActProjParam.ActParamSubKatName = .Fields("Activ_SUBKAT_Name").Value
               End If
               If Not IsDBNull(.Fields("Activ_SUBKAT_Ordner").Value) Then
                  ActProjParam.ActParamSubKatOrdner = .Fields("Activ_SUBKAT_Ordner").Value
               End If


               ' The label text is rebuilt inside the loop, using whatever values the fields above
               ' have set.
               ProjLabel1.Text = "Projekt: " & ActProjParam.PSP & " - " & ActProjParam.Bezeichnung & vbCrLf & "Ersteller/PL: " & ActProjParam.Ersteller
            End With
            rs_Proj.MoveNext()
         Loop
      End If

      rs_Proj.Close()
      rs_Proj = Nothing

      ' Categories are listed in ID order, which keeps list position plus 1 equal to the category
      ' ID used across the form.
      RsString = "Select HAUPTKATEGORIE.* From HAUPTKATEGORIE Order by ID"
      rs_Proj = New ADODB.Recordset
      rs_Proj.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      Kategorie_CBox.Items.Clear()

      If Not rs_Proj.EOF Then
         rs_Proj.MoveFirst()
         KatIndex = 1
         Do While Not rs_Proj.EOF
            With rs_Proj
               Kategorie_CBox.Items.Add(.Fields("Name").Value)
               ' KatIndex counts from 1. The stored category ID 3 therefore selects list index 2.
               ' If no position matches, TempIndex stays 0 and the first category is selected, so
               ' HAUPTKATEGORIE needs at least one row.
               If KatIndex = ActProjParam.ActParamKatID Then
                  TempIndex = KatIndex - 1
               End If
            End With
            KatIndex = KatIndex + 1
            rs_Proj.MoveNext()
         Loop
      End If
      ' The list was just cleared, so this always changes the index and fires
      ' Kategorie_CBox_SelectedIndexChanged. That handler reloads subcategories, objects and the
      ' tree, and the subcategory ID becomes that of the first entry.
      Kategorie_CBox.SelectedIndex = TempIndex

      rs_Proj.Close()
      rs_Proj = Nothing


      ' Objects are matched by their 1-based position in ID order, not by the ID column. Only the
      ' row whose position equals Activ_OBJ_ID fills ActObjParam.
      RsString = "Select OBJ_PARAM.* From OBJ_PARAM Order by ID"
      rs_Proj = New ADODB.Recordset
      rs_Proj.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      Object_CBox.Items.Clear()
      If Not rs_Proj.EOF Then
         rs_Proj.MoveFirst()
         Do While Not rs_Proj.EOF
            With rs_Proj
               temp = ""
               If Not IsDBNull(.Fields("Objekttyp_Name").Value) Then
                  temp = .Fields("Objekttyp_Name").Value
               End If
               If Not IsDBNull(.Fields("NAME").Value) Then
                  temp = temp & " : " & .Fields("NAME").Value
               End If
               Object_CBox.Items.Add(temp)

               If Object_CBox.Items.Count = ActProjParam.ActParamObjID Then
                  If Not IsDBNull(.Fields("ID").Value) Then
                     ActObjParam.Id = .Fields("ID").Value
                  End If
                  If Not IsDBNull(.Fields("RL035_Objekttyp_ID").Value) Then
                     ActObjParam.RL035_Typ_Id = .Fields("RL035_Objekttyp_ID").Value
                  End If
                  If Not IsDBNull(.Fields("Objekttyp_NAME").Value) Then
                     ActObjParam.Typ_Name = .Fields("Objekttyp_NAME").Value
                  End If
                  If Not IsDBNull(.Fields("Strecke_ID").Value) Then
                     ActObjParam.Strecke_ID = .Fields("Strecke_ID").Value
                  End If
                  If Not (IsDBNull(.Fields("Streckenzug").Value) Or IsDBNull(.Fields("Strecke_NAME").Value)) Then
                     ActObjParam.Strecke = .Fields("Streckenzug").Value & " " & .Fields("Strecke_NAME").Value
                  End If
                  If Not IsDBNull(.Fields("Richtung").Value) Then
                     ActObjParam.Richtung = .Fields("Richtung").Value
                  End If
                  If Not IsDBNull(.Fields("KMvon").Value) Then
                     ActObjParam.KMvon = .Fields("KMvon").Value
                  End If
                  If Not IsDBNull(.Fields("KMvon").Value) Then
                     ' Format with "000.000" pads the kilometre value to three integer and three
                     ' decimal places. For example, 12.5 is shown as "012.500".
                     ObjKMvon_TBox.Text = Format(.Fields("KMvon").Value, "000.000")
                  End If
                  If Not IsDBNull(.Fields("KMbis").Value) Then
                     ActObjParam.KMbis = .Fields("KMbis").Value
                  End If
                  If Not IsDBNull(.Fields("KMbis").Value) Then
                     ObjKMbis_TBox.Text = Format(.Fields("KMbis").Value, "000.000")
                  End If
                  If Not IsDBNull(.Fields("Name").Value) Then
                     ActObjParam.Name = .Fields("Name").Value
                  End If

                  If Not IsDBNull(.Fields("KName").Value) Then
                     ActObjParam.KName = .Fields("KName").Value
                  End If
                  If Not IsDBNull(.Fields("Objekt_ID").Value) Then
                     ActObjParam.Objekt_ID = .Fields("Objekt_ID").Value
                  End If
               End If
            End With
            rs_Proj.MoveNext()
         Loop
      End If

      Strecke_Label.Text = ActObjParam.Strecke & " - " & ActObjParam.Name

      ' An index of 0 or lower gives -1 for no selection. A changed index fires
      ' Object_CBox_SelectedIndexChanged, which reloads the object row and the tree.
      Object_CBox.SelectedIndex = ActProjParam.ActParamObjID - 1

   End Sub

   ''' <summary>
   ''' Writes the current selections back to PROJ_PARAM row 1. Auftragnehmer and Gewerk are read on
   ''' load but not written here, so their stored values stay as they are.
   ''' </summary>
   Public Sub Save_ProjParam()
      Dim rs_Proj As ADODB.Recordset
      Dim RsString As String

      RsString = "Select PROJ_PARAM.* From PROJ_PARAM where ID=1"
      rs_Proj = New ADODB.Recordset

      rs_Proj.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      If Not rs_Proj.EOF Then
         rs_Proj.MoveFirst()
         Do While Not rs_Proj.EOF
            With rs_Proj
               .Fields("Bezeichnung").Value = ActProjParam.Bezeichnung
               .Fields("PSP").Value = ActProjParam.PSP
               .Fields("Abteilung").Value = ActProjParam.Abteilung
               .Fields("Ersteller").Value = ActProjParam.Ersteller
               .Fields("Bauprojektakte_GZ").Value = ActProjParam.Bauprojektakte_GZ

               ' These IDs are list positions plus 1. On the next load, Load_ProjParam_to_Form
               ' turns them back into list indices.
               .Fields("Activ_KAT_ID").Value = ActProjParam.ActParamKatID
               .Fields("Activ_KAT_Name").Value = ActProjParam.ActParamKatName

               .Fields("Activ_SUBKAT_ID").Value = ActProjParam.ActParamSubKatID
               .Fields("Activ_SUBKAT_Name").Value = ActProjParam.ActParamSubKatName
               .Fields("Activ_SUBKAT_Ordner").Value = ActProjParam.ActParamSubKatOrdner
               .Fields("Activ_OBJ_ID").Value = ActProjParam.ActParamObjID

            End With
            ' Update is called for each row, so an empty result writes nothing and leaves the
            ' table unchanged.
            rs_Proj.Update()
            rs_Proj.MoveNext()
         Loop
      End If

      rs_Proj.Close()
      rs_Proj = Nothing

   End Sub

   ''' <summary>
   ''' Rebuilds the tree from the BAUM rows of the current profile "category|subcategory|object
   ''' type". The TreeView node key is "ID," plus the comma-separated Node path, and the key nests
   ''' up to four levels.
   ''' </summary>
   Public Sub Load_Baum_to_Form()

      Dim rs_Baum As ADODB.Recordset
      Dim Baum As ProfileTreeNode
      Dim RsString As String
      Dim sTemp, Temp As String
      Dim xTemp() As String
      Dim ParentKey, NodeKey As String

      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      ' Uses the same two-digit subcategory padding as the DATEI key. Category 2, subcategory 7
      ' and type "A" give "2|07|A".
      Temp = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id
      RsString = "Select Node,Anzeige From BAUM where PROFIL_ID='" & Replace(Temp, "'", "''") & "' Order by ID"
      rs_Baum = New ADODB.Recordset

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      TreeView1.Nodes.Clear()

      ' Parents must appear before their children in ID order, because a child looks its parent up
      ' by key among nodes that are already in the tree.
      Do While Not rs_Baum.EOF
         Baum.Profil_ID = Act_DokuProfil
         Baum.Node = rs_Baum.Fields(0).Value
         Baum.Anzeige = rs_Baum.Fields(1).Value

         ' The number of commas gives the depth. "4" is a root, "4,2" is a child of "ID,4", and
         ' "4,2,1" is a child of "ID,4,2". A path with four or more commas matches no Case and is
         ' skipped.
         xTemp = Split(Baum.Node, ",")

         Select Case UBound(xTemp)
            Case 0
               NodeKey = "ID," & (xTemp(0))
               TreeView1.Nodes.Add(NodeKey, Baum.Anzeige, 3)
            Case 1
               ParentKey = "ID," & (xTemp(0))
               NodeKey = "ID," & (xTemp(0)) & "," & xTemp(1)
               ' Find with searchAllChildren True searches the whole tree. The first match becomes
               ' the parent, and the new node starts with image 3, the same image a collapsed node
               ' gets.
               TreeView1.Nodes.Find(ParentKey, True)(0).Nodes.Add(NodeKey, Baum.Anzeige, 3)
            Case 2
               ParentKey = "ID," & (xTemp(0)) & "," & xTemp(1)
               NodeKey = "ID," & (xTemp(0)) & "," & xTemp(1) & "," & xTemp(2)
               TreeView1.Nodes.Find(ParentKey, True)(0).Nodes.Add(NodeKey, Baum.Anzeige, 3)
            Case 3
               ParentKey = "ID," & (xTemp(0)) & "," & xTemp(1) & "," & xTemp(2)
               NodeKey = "ID," & (xTemp(0)) & "," & xTemp(1) & "," & xTemp(2) & "," & xTemp(3)
               TreeView1.Nodes.Find(ParentKey, True)(0).Nodes.Add(NodeKey, Baum.Anzeige, 3)
         End Select

         rs_Baum.MoveNext()
      Loop
      rs_Baum.Close()
      rs_Baum = Nothing
   End Sub
   ''' <summary>
   ''' Loads the BAUM row of the clicked node into ActNodeParam and shows its document type and
   ''' object type. If no row matches, the error jump skips the field reads and labels, and only
   ''' Node and Profil_ID are updated.
   ''' </summary>
   Public Sub Load_NodeData_fromDB(ByRef sKeyNode As String)

      Dim rs_Doc As ADODB.Recordset
      Dim RsString As String
      Dim sTemp As String

      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      ' The same "category|subcategory|object type" profile key that Load_Baum_to_Form used to
      ' build the tree.
      ActNodeParam.Profil_ID = ActProjParam.ActParamKatID & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id

      ' Node names start with "ID,", so dropping the first three characters gives the BAUM Node
      ' path. For example, "ID,4,2" becomes "4,2".
      ActNodeParam.Node = Mid$(sKeyNode, 4)

      RsString = "Select BAUM.* From BAUM where (PROFIL_ID='" & Replace(ActNodeParam.Profil_ID, "'", "''") & "' and NODE='" & Replace(ActNodeParam.Node, "'", "''") & "') Order by ID"

      rs_Doc = New ADODB.Recordset

      rs_Doc.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' From here, any error goes to LocalErr. That includes MoveFirst on an empty result. Fields
      ' read before the error keep their new values.
      On Error GoTo LocalErr
      ' Only the first matching row is read.
      rs_Doc.MoveFirst()
      With rs_Doc
         If IsDBNull(.Fields("Anzeige").Value) Then
            ActNodeParam.Anzeige = ""
         Else
            ActNodeParam.Anzeige = .Fields("Anzeige").Value
         End If

         If IsDBNull(.Fields("LInfo").Value) Then
            ActNodeParam.LInfo = ""
         Else
            ActNodeParam.LInfo = .Fields("LInfo").Value
         End If

         If IsDBNull(.Fields("Kategorisierung_DoxisID").Value) Then
            ActNodeParam.Kategorie_ID = ""
         Else
            ActNodeParam.Kategorie_ID = .Fields("Kategorisierung_DoxisID").Value
         End If

         If IsDBNull(.Fields("Dokumentart").Value) Then
            ActNodeParam.Dokument_Art = ""
         Else
            ActNodeParam.Dokument_Art = .Fields("Dokumentart").Value
         End If

         If IsDBNull(.Fields("Objekttyp_Name").Value) Then
            ActNodeParam.Objekttyp_Name = ""
         Else
            ActNodeParam.Objekttyp_Name = .Fields("Objekttyp_Name").Value
         End If

         If IsDBNull(.Fields("Objekttyp_Detail").Value) Then
            ActNodeParam.Objekttyp_Detail = ""
         Else
            ActNodeParam.Objekttyp_Detail = .Fields("Objekttyp_Detail").Value
         End If

         If IsDBNull(.Fields("aktiv").Value) Then
            ActNodeParam.aktiv = False
         Else
            ActNodeParam.aktiv = .Fields("aktiv").Value
         End If

         If IsDBNull(.Fields("fuellbar").Value) Then
            ActNodeParam.fuellbar = False
         Else
            ActNodeParam.fuellbar = .Fields("fuellbar").Value
         End If

         If IsDBNull(.Fields("Ordner").Value) Then
            ActNodeParam.Ordner = ""
         Else
            ActNodeParam.Ordner = .Fields("Ordner").Value
         End If

         If IsDBNull(.Fields("Stichwoerter").Value) Then
            ActNodeParam.Stichwoerter = ""
         Else
            ActNodeParam.Stichwoerter = .Fields("Stichwoerter").Value
         End If
      End With

      rs_Doc.Close()
      rs_Doc = Nothing

      ' Dokument_Art shown here is also the value that the add handlers test for "-" or an empty
      ' string.
      DokInfoLabel.Text = ActNodeParam.Dokument_Art

      ObjInfoLabel.Text = ActNodeParam.Objekttyp_Name & " | " & ActNodeParam.Objekttyp_Detail

' On the normal path, rs_Doc was already closed and set to Nothing, so the check skips a second
' Close. After an error, it closes the still-open recordset.
LocalErr:
      If Not rs_Doc Is Nothing Then rs_Doc.Close()
   End Sub
	
	''' <summary>
	''' Fills the subcategory list for the current category name and selects the first entry.
	''' </summary>
	Public Sub Load_SubKategorie_from_DB()
		
		Dim rs_Sub As ADODB.Recordset
		Dim RsString, sTemp As String
		
		' Subcategories are matched by category name, not by ID.
		RsString = "Select DOXIS_Kategorisierung.* From DOXIS_Kategorisierung " & "Where Hauptkategorie='" & Replace(ActProjParam.ActParamKatName, "'", "''") & "' " & "Order by ID"
		
		rs_Sub = New ADODB.Recordset
		
		rs_Sub.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic
		
      Kategorieart_CBox.Items.Clear()
		Do While Not rs_Sub.EOF
			With rs_Sub
				sTemp = ""
				
				' Columns holding the text "NULL" are skipped. For example, "A" with "B" gives
				' "A/B", and "NULL" with "B" gives "/B".
				If .Fields("Subkategorie_1").Value <> "NULL" Then
					sTemp = .Fields("Subkategorie_1").Value
				End If
				If .Fields("Subkategorie_2").Value <> "NULL" Then
					sTemp = sTemp & "/" & .Fields("Subkategorie_2").Value
				End If
				
				Kategorieart_CBox.Items.Add(sTemp)
				
			End With
			rs_Sub.MoveNext()
		Loop 
		
		
		' The list was cleared above, so selecting index 0 fires
		' Kategorieart_CBox_SelectedIndexChanged, which also loads the tree. The lines after it
		' set the same name and ID 1 again. With no subcategories, the previous name and ID
		' remain.
		If Kategorieart_CBox.Items.Count > 0 Then
			Kategorieart_CBox.SelectedIndex = 0
			ActProjParam.ActParamSubKatName = Kategorieart_CBox.Text
         ActProjParam.ActParamSubKatID = 1
      End If

      rs_Sub.Close()
      rs_Sub = Nothing
   End Sub

   ''' <summary>
   ''' Opens each selected file with the application linked to it, pairing list index i with the
   ''' i-th DATEI row in ID order.
   ''' </summary>
   Private Sub ViewFiles_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewFiles_Button.Click

      Dim i As Integer
      Dim rs_Baum As ADODB.Recordset
      Dim RsString, sDateiPath, sTemp, TempKey As String

      If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      TempKey = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

      RsString = "Select DATEI.* From DATEI where BAUM_KEY='" & Replace(TempKey, "'", "''") & "' Order by ID"

      rs_Baum = New ADODB.Recordset
      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      If Not rs_Baum.EOF Then
            rs_Baum.MoveFirst()
         i = 0
         Do While Not rs_Baum.EOF
            With rs_Baum
               ' In copy mode, the stored path is relative to Ablageordner, because
               ' Save_Datei_To_DB stores TempPfad without that prefix.
               If DateiLBox.GetSelected(i) = True Then
                  ' Without copying, Pfad holds the source folder itself, as Save_Datei_To_DB writes it.
                  sDateiPath = IIf(ActProjParam.Dateien_kopieren, ActProjParam.Ablageordner, "") & .Fields("Pfad").Value & "\" & .Fields("Name").Value
                  Call OpenWithLinkedApp(0, sDateiPath, "open")
               End If
               i = i + 1
            End With
            rs_Baum.MoveNext()
         Loop
      End If
      rs_Baum.Close()
      rs_Baum = Nothing
   End Sub

	''' <summary>
	''' Lists all objects in ID order and fills ActObjParam from the row whose 1-based position
	''' equals ActParamObjID. Unlike Load_ProjParam_to_Form, it sets most missing text fields to ""
	''' rather than leaving old values.
	''' </summary>
	Public Sub Load_ObjParam_to_Form()
		
		Dim rs_Baum As ADODB.Recordset
		Dim RsString, sText As String
		
		RsString = "Select OBJ_PARAM.* From OBJ_PARAM Order by ID"
		
		rs_Baum = New ADODB.Recordset
		
      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic
		
      Object_CBox.Items.Clear()
		Do While Not rs_Baum.EOF
			With rs_Baum
				sText = ""
				If Not IsDBNull(.Fields("Objekttyp_Name").Value) Then
					sText = .Fields("Objekttyp_Name").Value
				End If
				If Not IsDBNull(.Fields("NAME").Value) Then
					sText = sText & " : " & .Fields("NAME").Value
				End If
            Object_CBox.Items.Add(sText)

            ' Items.Count equals the 1-based position of the row just added, so position 3 matches
            ' ActParamObjID 3.
            If Object_CBox.Items.Count = ActProjParam.ActParamObjID Then
               If Not IsDBNull(.Fields("ID").Value) Then
                  ActObjParam.Id = .Fields("ID").Value
               Else
                  ActObjParam.Id = ""
               End If

               If Not IsDBNull(.Fields("RL035_Objekttyp_ID").Value) Then
                  ActObjParam.RL035_Typ_Id = .Fields("RL035_Objekttyp_ID").Value
               Else
                  ActObjParam.RL035_Typ_Id = ""
               End If
               If Not IsDBNull(.Fields("Objekttyp_NAME").Value) Then
                  ActObjParam.Typ_Name = .Fields("Objekttyp_NAME").Value
					Else
                  ActObjParam.Typ_Name = ""
               End If
               If Not IsDBNull(.Fields("Strecke_ID").Value) Then
                  ActObjParam.Strecke_ID = .Fields("Strecke_ID").Value
               Else
                  ActObjParam.Strecke_ID = ""
               End If


					'*** DAMIT die Strecke aus der DB gelesen wird ****

               If Not (IsDBNull(.Fields("Streckenzug").Value) Or IsDBNull(.Fields("Strecke_NAME").Value)) Then
                  ActObjParam.Strecke = .Fields("Streckenzug").Value & " " & .Fields("Strecke_NAME").Value
               End If
               If Not (IsDBNull(.Fields("Richtung").Value) Or IsDBNull(.Fields("Richtung").Value)) Then
                  ActObjParam.Richtung = .Fields("Richtung").Value
               End If
               If Not IsDBNull(.Fields("KMvon").Value) Then
                  ActObjParam.KMvon = .Fields("KMvon").Value
					End If
               If Not IsDBNull(.Fields("KMvon").Value) Then
                  ObjKMvon_TBox.Text = Format(.Fields("KMvon").Value, "000.000")
					End If
               If Not IsDBNull(.Fields("KMbis").Value) Then
                  ActObjParam.KMbis = .Fields("KMbis").Value
					End If
               If Not IsDBNull(.Fields("KMbis").Value) Then
                  ObjKMbis_TBox.Text = Format(.Fields("KMbis").Value, "000.000")
					End If
               If Not IsDBNull(.Fields("Name").Value) Then
                  ActObjParam.Name = .Fields("Name").Value
               Else
                  ActObjParam.Name = ""
               End If

               If Not IsDBNull(.Fields("KName").Value) Then
                  ActObjParam.KName = .Fields("KName").Value
               Else
                  ActObjParam.KName = ""
               End If

               If Not IsDBNull(.Fields("Objekt_ID").Value) Then
                  ActObjParam.Objekt_ID = .Fields("Objekt_ID").Value
               Else
                  ActObjParam.Objekt_ID = ""
					End If
				End If
			End With
			rs_Baum.MoveNext()
		Loop 
      Strecke_Label.Text = ActObjParam.Strecke & " - " & ActObjParam.Name

      ' The list was just cleared, so this fires Object_CBox_SelectedIndexChanged, which reloads
      ' the object row and the tree.
      Object_CBox.SelectedIndex = ActProjParam.ActParamObjID - 1
      rs_Baum.Close()
      rs_Baum = Nothing

   End Sub

   ''' <summary>
   ''' Reads one OBJ_PARAM row, chosen by the combo box selection, into ActObjParam, and stores the
   ''' selection as ActParamObjID.
   ''' </summary>
   Public Sub Load_ObjParam_from_DB()

      Dim rs_Baum As ADODB.Recordset
      Dim RsString As String
      Dim Temp As String

      ' The ID is compared as two-digit text. Index 0 gives "01", and index 11 gives "12". Index
      ' 99 gives "100", because padding only applies to one digit. No selection (-1) gives "00".
      Temp = Trim(Str(Object_CBox.SelectedIndex + 1))
      If Len(Temp) = 1 Then
         Temp = "0" & Temp
      End If
      ActProjParam.ActParamObjID = Object_CBox.SelectedIndex + 1

      RsString = "Select OBJ_PARAM.* From OBJ_PARAM where ID='" & Temp & "'"

      rs_Baum = New ADODB.Recordset

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' If no row matches, ActObjParam keeps its earlier values.
      Do While Not rs_Baum.EOF
         With rs_Baum
            If Not IsDBNull(.Fields("ID").Value) Then
               ActObjParam.Id = .Fields("ID").Value
            Else
               ActObjParam.Id = ""
            End If

            If Not IsDBNull(.Fields("RL035_Objekttyp_ID").Value) Then
               ActObjParam.RL035_Typ_Id = .Fields("RL035_Objekttyp_ID").Value
            Else
               ActObjParam.RL035_Typ_Id = ""
            End If
            If Not IsDBNull(.Fields("Objekttyp_NAME").Value) Then
               ActObjParam.Typ_Name = .Fields("Objekttyp_NAME").Value
            Else
               ActObjParam.Typ_Name = ""
            End If
            If Not IsDBNull(.Fields("Strecke_ID").Value) Then
               ActObjParam.Strecke_ID = .Fields("Strecke_ID").Value
            Else
               ActObjParam.Strecke_ID = ""
            End If
            If Not (IsDBNull(.Fields("Streckenzug").Value) Or IsDBNull(.Fields("Strecke_NAME").Value)) Then
               ActObjParam.Strecke = .Fields("Streckenzug").Value & " " & .Fields("Strecke_NAME").Value
            End If
               If Not IsDBNull(.Fields("Richtung").Value) Then
                  ActObjParam.Richtung = .Fields("Richtung").Value
               End If
               If Not IsDBNull(.Fields("KMvon").Value) Then
                  ActObjParam.KMvon = .Fields("KMvon").Value
				End If
            If Not IsDBNull(.Fields("KMvon").Value) Then
               ObjKMvon_TBox.Text = Format(.Fields("KMvon").Value, "000.000")
            End If
            If Not IsDBNull(.Fields("KMbis").Value) Then
               ActObjParam.KMbis = .Fields("KMbis").Value
				End If
            If Not IsDBNull(.Fields("KMbis").Value) Then
               ObjKMbis_TBox.Text = Format(.Fields("KMbis").Value, "000.000")
				End If

            If Not IsDBNull(.Fields("Name").Value) Then
               ActObjParam.Name = .Fields("Name").Value
            Else
               ActObjParam.Name = ""
            End If

            If Not IsDBNull(.Fields("KName").Value) Then
               ActObjParam.KName = .Fields("KName").Value
            Else
               ActObjParam.KName = ""
            End If

            If Not IsDBNull(.Fields("Objekt_ID").Value) Then
               ActObjParam.Objekt_ID = .Fields("Objekt_ID").Value
            Else
               ActObjParam.Objekt_ID = ""
            End If

         End With
         rs_Baum.MoveNext()
		Loop 
      ' Shows only the route here. The load methods show the route and the object name.
      Strecke_Label.Text = ActObjParam.Strecke

      rs_Baum.Close()
      rs_Baum = Nothing
   End Sub

   Private Sub TreeView1_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
      Dim Node As TreeNode = e.Node
      ' A collapsed node shows image 3 and an expanded one shows image 4. New nodes start with 3.
      Node.ImageIndex = 3
   End Sub

   Private Sub TreeView1_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
      Dim Node As TreeNode = e.Node
      Node.ImageIndex = 4
   End Sub

   Private Sub TreeView1_NodeMouseClick(ByVal sender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
      Dim Node As TreeNode = eventArgs.Node
      ' Node.Name is the key given in Load_Baum_to_Form. Node data loads first because
      ' UpdateDateiLBox builds its key from ActNodeParam.Node, which is set here.
      Call Load_NodeData_fromDB((Node.Name))

      Call UpdateDateiLBox((Node.Name))
   End Sub

   ''' <summary>
   ''' Looks up the storage folder of the current category and subcategory in DOXIS_Kategorisierung
   ''' and stores it in ActParamSubKatOrdner, which Save_Datei_To_DB puts in front of the node
   ''' folder.
   ''' </summary>
   Public Sub Get_ActSubKatOrdner()

      Dim rs_Baum As ADODB.Recordset
      Dim RsString As String
      Dim sTemp As String

      ' The search key drops the first three characters of the category name and adds " / " and
      ' the subcategory name when there is one.
      If ActProjParam.ActParamSubKatName = "" Then
         sTemp = Mid$(ActProjParam.ActParamKatName, 4)
      Else
         sTemp = Mid$(ActProjParam.ActParamKatName, 4) & " / " & ActProjParam.ActParamSubKatName
      End If
      RsString = "Select DOXIS_Kategorisierung.* From DOXIS_Kategorisierung Where SuchKey='" & Replace(sTemp, "'", "''") & "' Order by Id"
      rs_Baum = New ADODB.Recordset
      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' With no match, ActParamSubKatOrdner keeps its earlier value and only Category_ID is
      ' cleared.
      If rs_Baum.EOF Then
         ActDoxisParam.Category_ID = ""
      Else
         rs_Baum.MoveFirst()
         Do While Not rs_Baum.EOF
            With rs_Baum
               ' When several rows match, the last one in ID order wins, because each row
               ' overwrites the value.
               ActProjParam.ActParamSubKatOrdner = .Fields("Ordner").Value
            End With
            rs_Baum.MoveNext()
         Loop
      End If
      rs_Baum.Close()
      rs_Baum = Nothing
	End Sub
	
	
	''' <summary>
	''' Resolves the classification IDs that Save_Datei_To_DB writes: document class and type,
	''' object type and object detail. It uses the current node, category and object, so
	''' Load_NodeData_fromDB and an object load must have run first.
	''' </summary>
	Public Sub Get_ActDoxisParameter()
		
		Dim rs_Baum As ADODB.Recordset
		Dim RsString As String
		Dim sTemp As String
		
		'*** Kategorie_ID holen : *#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*

		If ActNodeParam.Kategorie_ID = "" Then
			If ActProjParam.ActParamSubKatName = "" Then
				' Without a stored category ID, the document type is found by search key: the
				' category name without its first three characters, then " / subcategory" if
				' present, then "_" and the document type.
				sTemp = Mid(ActProjParam.ActParamKatName, 4) & "_" & ActNodeParam.Dokument_Art 
			Else 
				sTemp = Mid(ActProjParam.ActParamKatName, 4) & " / " & ActProjParam.ActParamSubKatName & "_" & ActNodeParam.Dokument_Art
			End If
			RsString = "Select DOXIS_Dokumentart.* From DOXIS_Dokumentart Where SuchKey='" & Replace(sTemp, "'", "''") & "' Order by Id"
      Else
         ' When the node has a category ID, it is used with the document type directly.
         RsString = "Select DOXIS_Dokumentart.* From DOXIS_Dokumentart Where Category_ID='" & Replace(ActNodeParam.Kategorie_ID, "'", "''") & "' and Dokumentart='" & Replace(ActNodeParam.Dokument_Art, "'", "''") & "' Order by Id"
      End If

      rs_Baum = New ADODB.Recordset

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' With no match, all three document values are cleared, so old values from another node are
      ' not carried over.
      If rs_Baum.EOF Then
         ActDoxisParam.Category_ID = ""
         ActDoxisParam.Dokumentart_ID = ""
         ActDoxisParam.Dokumentenklasse = ""
      Else
         rs_Baum.MoveFirst()
         Do While Not rs_Baum.EOF
            With rs_Baum
               ' Each matching row overwrites the values, so the last row in ID order wins.
               ActDoxisParam.Category_ID = .Fields("Category_ID").Value
               ActDoxisParam.Dokumentart_ID = .Fields("Dokumentart_ID").Value
               If IsDBNull(.Fields("Dokumentenklasse").Value) Then
                  ActDoxisParam.Dokumentenklasse = ""
               Else
                  ActDoxisParam.Dokumentenklasse = .Fields("Dokumentenklasse").Value
               End If
					End With
				rs_Baum.MoveNext()
			Loop 
		End If
		rs_Baum.Close()
		rs_Baum = Nothing
		
		' The route and object IDs come straight from the object loaded earlier, with no lookup.
		ActDoxisParam.Strecke_ID = ActObjParam.Strecke_ID
		
		ActDoxisParam.Objekt_ID = ActObjParam.Objekt_ID
		
		
		'*** Objekttyp_ID holen : *#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*
		sTemp = ActObjParam.Typ_Name
		' The object type is searched in three columns in turn: SubObjekttyp_2, then
		' SubObjekttyp_1, then Objekttyp. The first query that returns rows decides, and within it
		' the last row in ID order wins.
		RsString = "Select DOXIS_Objekttyp.* From DOXIS_Objekttyp Where SubObjekttyp_2='" & Replace(sTemp, "'", "''") & "' Order by Id"
		
		rs_Baum = New ADODB.Recordset
		
		rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic
		
		' Each empty result is closed before the next query reuses the variable.
		If rs_Baum.EOF Then
			rs_Baum.Close()
			RsString = "Select DOXIS_Objekttyp.* From DOXIS_Objekttyp Where SubObjekttyp_1='" & Replace(sTemp, "'", "''") & "' Order by Id"
			
			rs_Baum = New ADODB.Recordset
			
            rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

            If rs_Baum.EOF Then
					rs_Baum.Close()
					RsString = "Select DOXIS_Objekttyp.* From DOXIS_Objekttyp Where Objekttyp='" & Replace(sTemp, "'", "''") & "' Order by Id"
					
					rs_Baum = New ADODB.Recordset
					
               rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

               ' If no column matches, Objekttyp_ID is "", and the detail lookup below then
               ' searches for an empty type ID.
               If rs_Baum.EOF Then
						ActDoxisParam.Objekttyp_ID = ""
					Else
						rs_Baum.MoveFirst()
						
						Do While Not rs_Baum.EOF
							With rs_Baum
								ActDoxisParam.Objekttyp_ID = .Fields("Objekttyp_ID").Value
							End With
							rs_Baum.MoveNext()
						Loop 
					End If
				Else
					rs_Baum.MoveFirst()
					
					Do While Not rs_Baum.EOF
						With rs_Baum
							ActDoxisParam.Objekttyp_ID = .Fields("Objekttyp_ID").Value
						End With
						rs_Baum.MoveNext()
					Loop 
				End If
			Else
				rs_Baum.MoveFirst()
				
				Do While Not rs_Baum.EOF
					With rs_Baum
						ActDoxisParam.Objekttyp_ID = .Fields("Objekttyp_ID").Value
					End With
					rs_Baum.MoveNext()
				Loop 
			End If
			
			rs_Baum.Close()
			rs_Baum = Nothing
			
			'*** Objektdetail_ID holen : *#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*#*
            RsString = "Select DOXIS_Objektdetail.* From DOXIS_Objektdetail Where Objekttyp_ID='" & Replace(ActDoxisParam.Objekttyp_ID, "'", "''") & "' and Objektdetail='" & Replace(ActNodeParam.Objekttyp_Detail, "'", "''") & "' Order by Id"
			
			rs_Baum = New ADODB.Recordset
			
            rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic
			
			' The detail ID needs both the resolved object type and the node's object detail. If
			' no row matches, it is "".
			If rs_Baum.EOF Then
				ActDoxisParam.Objektdetail_ID = ""
			Else
				rs_Baum.MoveFirst()
				
				Do While Not rs_Baum.EOF
					With rs_Baum
						ActDoxisParam.Objektdetail_ID = .Fields("Objektdetail_ID").Value
					End With
					rs_Baum.MoveNext()
				Loop 
			End If
			
			rs_Baum.Close()
      rs_Baum = Nothing
   End Sub

   ''' <summary>
   ''' Stores one file for the current node. In copy mode, the file is first copied below
   ''' Ablageordner. Then a DATEI row is added with the next free ID and the current classification.
   ''' If the copy fails or the path is not a file, nothing is written.
   ''' </summary>
   Public Sub Save_Datei_To_DB(ByRef DateiPfad As String, ByRef DateiName As String, ByRef DateiDatum As Date)

      Dim rs_Baum As ADODB.Recordset
      Dim RsString As String
      Dim DocKey As Integer
      Dim sTemp, TempPfad As String


      ' In copy mode, Pfad holds the target folder relative to Ablageordner. Otherwise it holds
      ' the source folder.
      If ActProjParam.Dateien_kopieren = True Then

         If ActObjParam.KName = "" Then
            TempPfad = ActProjParam.ActParamSubKatOrdner & ActNodeParam.Ordner
         Else ' ActObjParam.KName
            ' A "$" in the node folder is replaced by "_" plus the object's KName. With Ordner
            ' "Doc$\" and KName "K7", the result is "Doc_K7\". Without a KName, the "$" stays as
            ' it is.
            If InStr(ActNodeParam.Ordner, "$") > 0 Then
               TempPfad = ActProjParam.ActParamSubKatOrdner & Mid(ActNodeParam.Ordner, 1, InStr(ActNodeParam.Ordner, "$") - 1) & "_" & ActObjParam.KName & Mid(ActNodeParam.Ordner, InStr(ActNodeParam.Ordner, "$") + 1)
            Else
               TempPfad = ActProjParam.ActParamSubKatOrdner & ActNodeParam.Ordner
            End If
         End If

            ' With FileAttribute.Normal, Dir only finds normal files. A dropped folder therefore
            ' returns "" and leads to the message below.
            If Dir(DateiPfad & "\" & DateiName, FileAttribute.Normal) <> "" Then

            ' Missing folders are created. Any exception from creating or copying shows the
            ' message and exits before a DATEI row is written.
            Dim di As New IO.DirectoryInfo(ActProjParam.Ablageordner & TempPfad)
            Try
               If di.Exists = True Then
               Else
                  di.Create()
               End If

               ' No separator is inserted here, so Ablageordner, the subcategory folder and the
               ' node folder must carry their own trailing separators.
               FileCopy(DateiPfad & "\" & DateiName, ActProjParam.Ablageordner & TempPfad & DateiName)
            Catch ex As Exception
               MsgBox("AblagePfad: " & Chr(13) & ActProjParam.Ablageordner & TempPfad & Chr(13) & " existiert nicht !" & Chr(13) & _
                      "unter Menü: 'Daten -> Projektparameter -> Zielpfad' den Ablageordner neu eintragen !")
               Exit Sub
            End Try

         Else
            MsgBox("Es ist nur zur Zuordnung von Dateien möglich !" & Chr(13) & _
             "Ausgewählte Verzeichnisse können nicht verarbeitet werden.")
            Exit Sub
            End If
         Else
         ' Without copying, the source folder is stored. The view handler adds "\" and the file
         ' name to it.
         TempPfad = DateiPfad
         End If

      '** DateiID **

      RsString = "Select DATEI.* From DATEI Order by Id"
      ' Reads the whole DATEI table in ID order, so the last row holds the highest ID.
      rs_Baum = New ADODB.Recordset

      rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

      ' RecordCount is reliable thanks to the client-side cursor. A last ID of 41 gives 42, and an
      ' empty table gives 1.
      If rs_Baum.RecordCount > 0 Then
         rs_Baum.MoveLast()
         With rs_Baum
            DocKey = .Fields("Id").Value + 1
         End With
      Else
         DocKey = 1
      End If

      If Len(Trim$(Str$(ActProjParam.ActParamSubKatID))) = 1 Then
         sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
      Else
         sTemp = CStr(ActProjParam.ActParamSubKatID)
      End If

      ' AddNew on the same recordset writes the new row. Update commits it below.
      rs_Baum.AddNew()
      With rs_Baum
         .Fields("Id").Value = DocKey
         ' Same key format as the queries in the list, delete, edit and view methods, so the new
         ' row appears under the current node.
         .Fields("Baum_Key").Value = ActProjParam.ActParamKatID & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

         .Fields("Name").Value = DateiName
         .Fields("Pfad").Value = TempPfad
         .Fields("Datum").Value = DateiDatum
         .Fields("Kategorisierung_Name").Value = Mid(ActProjParam.ActParamKatName, 4)
         .Fields("Subkategorisierung_Name").Value = ActProjParam.ActParamSubKatName
         .Fields("Ersteller").Value = ActProjParam.Ersteller

         .Fields("Strecke").Value = ActObjParam.Strecke
         .Fields("Richtung").Value = ActObjParam.Richtung
         .Fields("KMvon").Value = ActObjParam.KMvon
         .Fields("KMbis").Value = ActObjParam.KMbis

         .Fields("Dokumentenklasse").Value = ActDoxisParam.Dokumentenklasse
         .Fields("Dokumentart").Value = ActNodeParam.Dokument_Art

         ' Every new file starts with this fixed status.
         .Fields("Status").Value = "freigegeben"

         .Fields("Objekt_Name").Value = ActObjParam.Name
         .Fields("Objekttyp_Name").Value = ActNodeParam.Objekttyp_Name
         .Fields("Objektdetail_Name").Value = ActNodeParam.Objekttyp_Detail
         .Fields("Stichwoerter").Value = ActNodeParam.Stichwoerter

         .Fields("Auftragnehmer").Value = ActProjParam.Auftragnehmer
         .Fields("Anlassdatum").Value = DateiDatum

         .Fields("Kategorisierung_DoxisID").Value = ActDoxisParam.Category_ID
         .Fields("Dokumentart_DoxisID").Value = ActDoxisParam.Dokumentart_ID
         .Fields("Objekt_DoxisId").Value = ActDoxisParam.Objekt_ID
         .Fields("Objekttyp_DoxisId").Value = ActDoxisParam.Objekttyp_ID
         .Fields("Objektdetail_DoxisId").Value = ActDoxisParam.Objektdetail_ID
         .Fields("Strecke_DoxisID").Value = ActDoxisParam.Strecke_ID

         .Update()
      End With
      ' The name is added straight to the list, so later duplicate checks in the same batch see it
      ' without a reload.
      DateiLBox.Items.Add(DateiName)
      rs_Baum.Close()
      rs_Baum = Nothing

   End Sub

   Private Sub DateiLBox_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DateiLBox.DragEnter

      ' Only file drops get an effect. Other data keeps the default of no effect, and no drop
      ' follows.
      If e.Data.GetDataPresent(DataFormats.FileDrop) Then
         e.Effect = DragDropEffects.All
      End If
   End Sub

   ''' <summary>
   ''' Same steps as adding through the file dialog, but for files dropped onto the list.
   ''' </summary>
   Private Sub DateiLBox_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DateiLBox.DragDrop

      Dim x, k As Integer
      Dim FileList() As String

      If IsNothing(TreeView1.SelectedNode) = True Then
         MsgBox("Kein Ordner zur Dateienablage ausgewählt!")
         Exit Sub
      End If

      Call Get_ActDoxisParameter()

      If ActNodeParam.Dokument_Art = "-" Or ActNodeParam.Dokument_Art = "" Then
         MsgBox("Dateienablage in diesem Ordner nicht zulässig !")
            Exit Sub
         End If

      Dim DateiPfad, DateiName As String
      Dim DateiDatum As Date

      If e.Data.GetDataPresent(DataFormats.FileDrop) Then
         ' For FileDrop, GetData returns a string array of full paths.
         FileList = e.Data.GetData(DataFormats.FileDrop)

         For x = 0 To FileList.Length - 1
            DateiPfad = get_path(FileList(x))
            DateiName = get_filena(FileList(x))
            DateiDatum = IO.File.GetLastWriteTime(FileList(x)).Date
            ''DateiName verifizieren ob exist. !!!
            Dim AlreadyIn As Boolean = False
            For k = 0 To DateiLBox.Items.Count - 1
               ' Same case-insensitive duplicate check against the current node's list.
               If UCase$(DateiLBox.Items(k)) = UCase$(DateiName) Then
                  AlreadyIn = True
               End If
            Next k
            If AlreadyIn = False Then
               Call Save_Datei_To_DB(DateiPfad, DateiName, DateiDatum)
            Else
               MsgBox("Datei: " & DateiName & " schon eingetragen !")
            End If
         Next x
      End If
   End Sub

   Private Sub DateiLBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateiLBox.KeyUp

      ' The Delete key removes the selected DATEI rows, matched by position in ID order. Unlike
      ' the delete button, it leaves files on disk and shows no message.
      If e.KeyCode = Keys.Delete Then
         Dim i As Integer
         Dim rs_Baum As ADODB.Recordset
         Dim RsString As String
         Dim sTemp, TempKey As String

         If Len(Trim(Str(ActProjParam.ActParamSubKatID))) = 1 Then
            sTemp = "0" & CStr(ActProjParam.ActParamSubKatID)
         Else
            sTemp = CStr(ActProjParam.ActParamSubKatID)
         End If

         TempKey = CStr(ActProjParam.ActParamKatID) & "|" & sTemp & "|" & ActObjParam.RL035_Typ_Id & "|" & ActObjParam.Id & "|" & ActNodeParam.Node

         RsString = "Select DATEI.* From DATEI where BAUM_KEY='" & Replace(TempKey, "'", "''") & "' Order by ID"

         rs_Baum = New ADODB.Recordset
         rs_Baum.Open(RsString, db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic) 'adLockOptimistic

         If Not rs_Baum.EOF Then
            rs_Baum.MoveFirst()
            i = 0
            Do While Not rs_Baum.EOF
               With rs_Baum
                  If DateiLBox.GetSelected(i) Then
                     .Delete()
                     .Update()
                  End If
                  i = i + 1
               End With
               rs_Baum.MoveNext()
            Loop
         End If
            rs_Baum.Close()
         rs_Baum = Nothing
         DateiLBox.ClearSelected()

         ' Refills the list from the remaining rows of the same node.
         UpdateDateiLBox("ID," & ActNodeParam.Node)
      End If
   End Sub
End Class
