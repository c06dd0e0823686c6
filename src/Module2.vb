''' <summary>
''' Exports a project's document records from a Jet database file to a semicolon-separated CSV file,
''' and builds a folder tree for filing documents, using shared globals for the current database
''' path and project settings. Load_Appl_Param reads an export folder from a parameter file beside
''' the executable. Load_Proj_Param fills ActProjParam from the PROJ_PARAM table of the file named
''' in Act_DP_Filename. Doxis_CSV_Export relies on those project values: it creates the export
''' folder below Ablageordner, copies each listed file there and writes one CSV line per DATEI row.
''' Create_Doxis_Directories combines OBJ_PARAM, BAUM and DOXIS_Kategorisierung rows into folder
''' paths under a root the user picks, and the path helpers at the end serve both flows.
''' </summary>
Module Module2
#Region "structs"
    Structure ObjectParameter
        Dim Id As String
        Dim RL035_Typ_Id As String
        Dim Typ_Id As String
        Dim Typ_Name As String
        Dim Strecke_ID As String
        Dim Strecke As String
        Dim Richtung As String
        Dim KMvon As Single
        Dim KMbis As Single
        Dim Name As String
        Dim KName As String
        Dim Detail As String
        Dim Objekt_ID As String
    End Structure
    ''' <summary>
    ''' Project-wide settings that Load_Proj_Param fills from PROJ_PARAM; the export reads
    ''' Ablageordner, Dateien_kopieren and the text fields from it for every CSV line.
    ''' </summary>
    Structure ProjectParameter
        Dim Id As String
        Dim Bezeichnung As String
        Dim PSP As String
        Dim Ersteller As String
        Dim Abteilung As String
        Dim Bauprojektakte_GZ As String
        Dim Auftragnehmer As String
        Dim Gewerk As String
        Dim ActParamObjID As Integer
        Dim ActParamKatID As Integer
        Dim ActParamKatName As String
        Dim ActParamSubKatID As Integer
        Dim ActParamSubKatName As String
        Dim ActParamSubKatOrdner As String
        Dim ActParamKatOrdner As String
        Dim Ablageordner As String
        ''' <summary>
        ''' When True, the export puts Ablageordner in front of each stored Pfad; when False, Pfad
        ''' is used as it stands.
        ''' </summary>
        Dim Dateien_kopieren As Boolean
    End Structure
    Structure ProfileTreeNode
        Dim Profil_ID As String
        Dim Node As String
        Dim Anzeige As String
        Dim LInfo As String
        Dim Kategorie_ID As String
        Dim Dokument_Art As String
        Dim Objekttyp_Name As String
        Dim Objekttyp_Detail As String
        Dim Stichwoerter As String
        Dim aktiv As Boolean
        Dim fuellbar As Boolean
        Dim Ordner As String
    End Structure
    Structure DoxisParameter
        Dim Category_ID As String
        Dim Dokumentart_ID As String
        Dim Objekt_ID As String
        Dim Objekttyp_ID As String
        Dim Objektdetail_ID As String
        Dim Strecke_ID As String
        Dim Dokumentenklasse As String
    End Structure
#End Region

#Region "globale variable"
    Public Act_DokuProfil As String
    ''' <summary>
    ''' Target folder for the CSV, the error file and the copied documents; set by Load_Appl_Param
    ''' and overwritten by Create_MDI_Path at the start of each export.
    ''' </summary>
    Public MassDokImport_Path As String
    ''' <summary>
    ''' Path of the database file; every connection string in this module opens this file, so it
    ''' must be set before any of the loading, export or folder routines run.
    ''' </summary>
    Public Act_DP_Filename As String
    Public Act_Edit_DateiID As Integer
    ''' <summary>
    ''' Shared project settings that persist between calls: a field whose column is null keeps
    ''' whatever value it held before.
    ''' </summary>
    Public ActProjParam As ProjectParameter
    Public ActObjParam As ObjectParameter
    Public ActNodeParam As ProfileTreeNode
    Public ActDoxisParam As DoxisParameter

#End Region

    ''' <summary>
    ''' Read once from the application's config AppSettings when the module is first used, and put
    ''' into every connection string as the database password; an absent key yields Nothing.
    ''' </summary>
    Public ReadOnly db_pw As String = System.Configuration.ConfigurationManager.AppSettings("db_pw")

#Region "funktion"
    ''' <summary>
    ''' Hands sFile to the Windows shell to run with sVerb, so a document opens in whatever
    ''' application is registered for its type; ShellExecute signals success with a value above 32,
    ''' which becomes True here.
    ''' </summary>
    Public Function OpenWithLinkedApp(ByVal lOwnerHWND As Integer, ByVal sFile As String, _
            Optional ByVal sVerb As String = "open") As Boolean
        OpenWithLinkedApp = ShellExecute(lOwnerHWND, sVerb, sFile, "", "", 1) > 32
    End Function
    ''' <summary>
    ''' Bound to the ANSI entry point, so the strings are marshalled as ANSI text and the window
    ''' handle goes across as a 32-bit Integer.
    ''' </summary>
    Private Declare Ansi Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, _
        ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, _
        ByVal nShowCmd As Int32) As Int32
#End Region
    ''' <summary>
    ''' Load applicationparameter loadbedingte
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Load_Appl_Param()

        Dim par_pfad As String
        Dim feld As String
        Dim daten As String
        Dim fpos As Int16

        ' The parameter file is looked up in the executable's own folder, not in the working
        ' directory.
        par_pfad = get_path(System.Windows.Forms.Application.ExecutablePath) & "\" & "AlroTix.par"
        ' Runs only when Dir finds the parameter file; otherwise MassDokImport_Path keeps its
        ' prior value and only a message is shown.
        If Dir(par_pfad, vbNormal) <> "" Then
            fpos = FreeFile()
            FileOpen(fpos, par_pfad, OpenMode.Input)
            ' Only the first line of the file is read; any further lines are ignored.
            daten = LineInput(fpos)
            feld = UCase("CSV_EXPORT_PATH=")
            If InStr(UCase(daten), feld) > 0 Then
                ' The offset 16 is the length of CSV_EXPORT_PATH=, so the path is everything after
                ' the equals sign up to the end of the line; e.g. a first line
                ' CSV_EXPORT_PATH=D:\Out gives D:\Out. Both sides are upper-cased, so the key
                ' matches in any letter case.
                MassDokImport_Path = Mid(daten, InStr(UCase(daten), feld) + 16)
            Else
                ' Fallback folder used when the first line does not contain the key.
                MassDokImport_Path = "C:\Users\UserA\Documents\Projektablage\95_DokuDoxis"
            End If
            FileClose(fpos) ' close the file.
        Else
            MsgBox("CSV-Zielverzeichnis: " & vbCr & par_pfad & vbCr & " existiert nicht !")
        End If
    End Sub
    ''' <summary>
    ''' Load applparam Projekt
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Load_Proj_Param()
        Dim OBJpar_sqlS As String
        Dim OBJpar_rs As ADODB.Recordset
        Dim OBJpar_cn As ADODB.Connection

        '*** SQL ****
        OBJpar_cn = New ADODB.Connection
        ' A client-side cursor, used by every routine here, gives static recordsets whose
        ' RecordCount is known up front.
        OBJpar_cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        OBJpar_cn.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0" _
                        & ";Data Source=" & Act_DP_Filename _
                        & ";Jet OLEDB:Database Password=" & db_pw & ";" _
                        & "Persist Security Info=False;", "", "")

        ' Only the row with ID 1 is read; if no such row exists, the loop body never runs and
        ' ActProjParam stays as it was.
        OBJpar_sqlS = "Select PROJ_PARAM.* From PROJ_PARAM where ID=1"

        OBJpar_rs = New ADODB.Recordset
        OBJpar_rs.Open(OBJpar_sqlS, OBJpar_cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        Do While OBJpar_rs.EOF = False
            ' Each column is checked for DBNull first, because assigning DBNull to a String,
            ' Integer or Boolean field raises a conversion error.
            If IsDBNull(OBJpar_rs.Fields("Bezeichnung").Value) = False Then
                ActProjParam.Bezeichnung = OBJpar_rs.Fields("Bezeichnung").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("PSP").Value) = False Then
                ActProjParam.PSP = OBJpar_rs.Fields("PSP").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Bauprojektakte_GZ").Value) = False Then
                ActProjParam.Bauprojektakte_GZ = OBJpar_rs.Fields("Bauprojektakte_GZ").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Ersteller").Value) = False Then
                ActProjParam.Ersteller = OBJpar_rs.Fields("Ersteller").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Abteilung").Value) = False Then
                ActProjParam.Abteilung = OBJpar_rs.Fields("Abteilung").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Auftragnehmer").Value) = False Then
                ActProjParam.Auftragnehmer = OBJpar_rs.Fields("Auftragnehmer").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Gewerk").Value) = False Then
                ActProjParam.Gewerk = OBJpar_rs.Fields("Gewerk").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Activ_OBJ_ID").Value) = False Then
                ActProjParam.ActParamObjID = OBJpar_rs.Fields("Activ_OBJ_ID").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Activ_KAT_ID").Value) = False Then
                ActProjParam.ActParamKatID = OBJpar_rs.Fields("Activ_KAT_ID").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Activ_KAT_Name").Value) = False Then
                ActProjParam.ActParamKatName = OBJpar_rs.Fields("Activ_KAT_Name").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Activ_SUBKAT_ID").Value) = False Then
                ActProjParam.ActParamSubKatID = OBJpar_rs.Fields("Activ_SUBKAT_ID").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Activ_SUBKAT_Name").Value) = False Then
                ActProjParam.ActParamSubKatName = OBJpar_rs.Fields("Activ_SUBKAT_Name").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Ablageordner").Value) = False Then
                ActProjParam.Ablageordner = OBJpar_rs.Fields("Ablageordner").Value
            End If
            If IsDBNull(OBJpar_rs.Fields("Dateien_kopieren").Value) = False Then
                ' This flag later decides in Doxis_CSV_Export whether Pfad is joined onto
                ' Ablageordner.
                ActProjParam.Dateien_kopieren = OBJpar_rs.Fields("Dateien_kopieren").Value
            End If
            OBJpar_rs.MoveNext()
        Loop
        OBJpar_rs.Close()
        OBJpar_rs = Nothing
        OBJpar_cn.Close()
        OBJpar_cn = Nothing

    End Sub
    ''' <summary>
    ''' Create Directory <code>MDI_Path</code>
    ''' </summary>
    ''' <remarks>erstellt Verzeichnis zu querver.</remarks>
    Public Sub Create_MDI_Path()
        Dim mdi_path As String
        ' The export folder is always the subfolder 999_CSV_Export of the project's Ablageordner,
        ' so Load_Proj_Param must have filled Ablageordner first; e.g. D:\Proj gives
        ' D:\Proj\999_CSV_Export.
        mdi_path = ActProjParam.Ablageordner & "\999_CSV_Export"
        ' Replaces any value from Load_Appl_Param, so the export writes into this subfolder rather
        ' than into the parameter-file folder.
        MassDokImport_Path = mdi_path
        Dim dir As New System.IO.DirectoryInfo(mdi_path)
        Try
            ' An existing folder is kept as it is; otherwise DirectoryInfo.Create builds it
            ' together with any missing parent folders.
            If dir.Exists Then Exit Sub
            dir.Create()
        Catch ex As Exception
            ' A failure is only reported here; the caller then goes on, and its FileOpen calls
            ' into this folder raise errors of their own.
            MsgBox("The process failed: {0}" & ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' DoxisCSV Export
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Doxis_CSV_Export()
        Dim OBJpar_sqlS As String
        Dim OBJpar_rs As ADODB.Recordset
        Dim OBJpar_cn As ADODB.Connection
        '*****************************************
        Dim line_txt As String
        Dim quell_path As String
        Dim quell_file As String
        Dim csv_file As String
        Dim error_file As String
        Dim fpos As Int16
        Dim fepos As Int16
        ' Current 1-based row number, fed to the progress bar.
        Dim rs_akt_pos As Long
        Dim fld_count As Integer
        Dim exist_flag As Boolean

        ' Must run first, because it sets MassDokImport_Path, which names the CSV, the error file
        ' and the copy target below.
        Create_MDI_Path()

        '*** SQL ****
        OBJpar_cn = New ADODB.Connection
        OBJpar_cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        OBJpar_cn.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0" _
                        & ";Data Source=" & Act_DP_Filename _
                        & ";Jet OLEDB:Database Password=" & db_pw & ";" _
                        & "Persist Security Info=False;", "", "")
        ' Every DATEI row is exported, sorted by Name, so the CSV lines follow file-name order.
        OBJpar_sqlS = "Select DATEI.* From DATEI Order by Name"

        OBJpar_rs = New ADODB.Recordset
        OBJpar_rs.Open(OBJpar_sqlS, OBJpar_cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The output names come from the database file's name; e.g. Act_DP_Filename
        ' D:\Proj\Bahn.mdb gives DT_Bahn.csv and DT_Bahn.err in the export folder.
        csv_file = MassDokImport_Path & "\" & "DT_" & get_filena_no_ext(Act_DP_Filename) & ".csv"
        error_file = MassDokImport_Path & "\" & "DT_" & get_filena_no_ext(Act_DP_Filename) & ".err"
        fpos = FreeFile()
        ' OpenMode.Output replaces any earlier CSV and error file of the same name.
        FileOpen(fpos, csv_file, OpenMode.Output)
        fepos = FreeFile()
        FileOpen(fepos, error_file, OpenMode.Output)
        ' Header of 32 column names; each data line below adds its values in this same order, with
        ' a semicolon after every value except the last.
        PrintLine(fpos, "Dokument_ID;Ablageregister;Kategorisierung;Dokumentname;Dokumentart;" _
                 & "Stichwörter;Objektname;Objekttyp;Objektdetail;Strecke;Richtung;" _
                 & "KM_von;KM_bis;Bezeichnung;PSP;Abteilung;Ersteller;Bauprojektsakte_GZ;Anlassdatum;" _
                 & "Nummer;Auftragnehmer;Gewerk;Verfahren;Standort;Status;Dokumentenklasse;" _
                 & "Kategorisierung_DoxisID;Dokumentart_DoxisID;Objekt_DoxisID;Objekttyp_DoxisID;Objektdetail_DoxisID;Strecke_DoxisID")

        ' PrintLine auf Datei zugreifen
        With MDIParent1
            ' With the static client-side recordset, RecordCount is the real row count, so the bar
            ' runs from 1 up to exactly this maximum.
            .ToolStripProgressBar1.Maximum = OBJpar_rs.RecordCount
            .ToolStripStatusLabel.Text = "CSV-Export Status"
        End With

        ' From here on any runtime error jumps straight to ErrorHandler and the remaining rows are
        ' abandoned; lines already written stay in the CSV.
        On Error GoTo ErrorHandler
        If OBJpar_rs.EOF = False Then
            OBJpar_rs.MoveFirst()

            rs_akt_pos = 1
            Do While Not OBJpar_rs.EOF

                ' The copy step runs only when both Pfad and Name are present; a row missing
                ' either still gets a CSV line, but no file is copied.
                If IsDBNull(OBJpar_rs.Fields("Pfad").Value) = False And IsDBNull(OBJpar_rs.Fields("Name").Value) = False Then

                    ' With copying on, Pfad is relative to the project's Ablageordner and must start
                    ' with "\"; with copying off it holds the source folder.
                    quell_path = IIf(ActProjParam.Dateien_kopieren, ActProjParam.Ablageordner, "") & OBJpar_rs.Fields("Pfad").Value
                    quell_file = OBJpar_rs.Fields("Name").Value

                    ' An existing source file is copied flat into the export folder under its own
                    ' name, without its folder structure.
                    If Dir(quell_path & "\" & quell_file, vbNormal) <> "" Then
                        FileCopy(quell_path & "\" & quell_file, MassDokImport_Path & "\" & quell_file)
                    Else
                        PrintLine(fepos, "Datei nicht vorhanden: " & quell_path & "\" & quell_file)
                        MsgBox("Datei: " & quell_path & "\" & quell_file & "nicht vorhanden!")

                        ' A missing source file is logged to the .err file and announced in a
                        ' message box, and the jump skips building its CSV line, so that row
                        ' appears only in the error file while the progress bar still advances.
                        GoTo Kopie_Zeile_2_Dat
                    End If
                End If

                ' Dokument_ID is always left empty, so every line starts with its separator.
                line_txt = ""
                'Dokument_ID
                line_txt = line_txt & ";"
                'n 1
                'Ablageregister: Ordnerstruktur beachten,Sondezeichen ?
                If IsDBNull(OBJpar_rs.Fields("Pfad").Value) = False Then
                    ' Paths starting with \07_BestDoku, in any letter case, get a register built
                    ' from their folder parts by Create_Register; other rows use the sub-category
                    ' name, untrimmed, or an empty field.
                    If UCase(Mid(OBJpar_rs.Fields("Pfad").Value, 1, 12)) = "\07_BESTDOKU" Then
                        line_txt = line_txt & Create_Register(OBJpar_rs.Fields("Pfad").Value) & ";"
                    Else
                        ' wenn Subkategorie ausgefüllt --> Subkategorie als Register 
                        If IsDBNull(OBJpar_rs.Fields("Subkategorisierung_Name").Value) = False Then
                            line_txt = line_txt & OBJpar_rs.Fields("Subkategorisierung_Name").Value & ";"
                        Else
                            line_txt = line_txt & ";"
                        End If
                    End If
                Else
                    line_txt = line_txt & ";"
                End If
                'n2
                'Kategorisierung
                If IsDBNull(OBJpar_rs.Fields("Kategorisierung_Name").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Kategorisierung_Name").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n3
                'Dokumentname
                If IsDBNull(OBJpar_rs.Fields("Name").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Name").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n4
                'Dokumentart
                If IsDBNull(OBJpar_rs.Fields("Dokumentart").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Dokumentart").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n5
                'Stichwörter
                If IsDBNull(OBJpar_rs.Fields("Stichwoerter").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Stichwoerter").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n6
                'Objektname
                If IsDBNull(OBJpar_rs.Fields("Objekt_Name").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objekt_Name").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n7
                'Objekttyp
                If IsDBNull(OBJpar_rs.Fields("Objekttyp_Name").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objekttyp_Name").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n8
                'Objektdetail
                If IsDBNull(OBJpar_rs.Fields("Objektdetail_Name").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objektdetail_Name").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n9
                'Strecke
                If IsDBNull(OBJpar_rs.Fields("Strecke").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Strecke").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n10
                'Richtung
                If IsDBNull(OBJpar_rs.Fields("Richtung").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Richtung").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n11
                'KM_von
                If IsDBNull(OBJpar_rs.Fields("KMvon").Value) = False Then
                    ' The format 0.000 always gives three decimals and uses the current culture's
                    ' decimal separator; e.g. 12.5 becomes 12.500, or 12,500 under a German
                    ' culture.
                    line_txt = line_txt & Format(OBJpar_rs.Fields("KMvon").Value, "0.000") & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n12
                'KM_bis
                If IsDBNull(OBJpar_rs.Fields("KMbis").Value) = False Then
                    line_txt = line_txt & Format(OBJpar_rs.Fields("KMbis").Value, "0.000") & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n13
                'Bezeichnung
                line_txt = line_txt & Trim(ActProjParam.Bezeichnung) & ";"
                'n14
                'PSP
                line_txt = line_txt & Trim(ActProjParam.PSP) & ";"
                'n15
                'Abteilung
                line_txt = line_txt & Trim(ActProjParam.Abteilung) & ";"
                'n16
                'Ersteller
                If IsDBNull(OBJpar_rs.Fields("Ersteller").Value) = False Then
                    ' Ersteller comes from the DATEI row, while the Bezeichnung, PSP, Abteilung
                    ' and Bauprojektakte_GZ columns around it take the same ActProjParam values
                    ' for every line.
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Ersteller").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n17
                'Bauprojektsakte_GZ
                line_txt = line_txt & Trim(ActProjParam.Bauprojektakte_GZ) & ";"
                'n18
                'Anlassdatum
                If IsDBNull(OBJpar_rs.Fields("Anlassdatum").Value) = False Then
                    ' Anlassdatum is written in its default text form, trimmed and without an
                    ' explicit date format, so how it looks depends on the value's type and on the
                    ' current culture.
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Anlassdatum").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n19
                'Nummer
                If IsDBNull(OBJpar_rs.Fields("Nummer").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Nummer").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n20
                'Auftragnehmer
                line_txt = line_txt & Trim(ActProjParam.Auftragnehmer) & ";"
                'n21
                'Gewerk
                line_txt = line_txt & Trim(ActProjParam.Gewerk) & ";"
                'n22
                'Verfahren
                line_txt = line_txt & ";"
                'n23
                'Standort
                line_txt = line_txt & ";"
                'n24
                'Status
                If IsDBNull(OBJpar_rs.Fields("Status").Value) = False Then
                    ' The Verfahren and Standort columns just before this one are written as empty
                    ' fields for every row.
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Status").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n25
                'Dokumentenklasse
                exist_flag = False
                ' The column is looked up by name, ignoring letter case, before it is read,
                ' because Fields with an unknown name raises an error that On Error would turn
                ' into an aborted export; a DATEI table without Dokumentenklasse still exports.
                For fld_count = 0 To OBJpar_rs.Fields.Count - 1
                    If UCase(OBJpar_rs.Fields(fld_count).Name) = UCase("Dokumentenklasse") Then
                        exist_flag = True
                        Exit For
                    End If
                Next
                If exist_flag = True Then
                    If IsDBNull(OBJpar_rs.Fields("Dokumentenklasse").Value) = False Then
                        line_txt = line_txt & Trim(OBJpar_rs.Fields("Dokumentenklasse").Value) & ";"
                    Else
                        ' A null value and a missing column both fall back to BauBestandsDok.
                        line_txt = line_txt & "BauBestandsDok" & ";"
                    End If
                Else
                    line_txt = line_txt & "BauBestandsDok" & ";"
                End If
                'n26
                'Kategorisierung_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Kategorisierung_DoxisID").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Kategorisierung_DoxisID").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n27
                'Dokumentart_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Dokumentart_DoxisID").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Dokumentart_DoxisID").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n28
                'Objekt_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Objekt_DoxisID").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objekt_DoxisID").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n29
                'Objekttyp_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Objekttyp_DoxisID").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objekttyp_DoxisID").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n30
                'Objektdetail_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Objektdetail_DoxisID").Value) = False Then
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Objektdetail_DoxisID").Value) & ";"
                Else
                    line_txt = line_txt & ";"
                End If
                'n31
                'Strecke_DoxisID
                If IsDBNull(OBJpar_rs.Fields("Strecke_DoxisID").Value) = False Then
                    ' The last column gets no trailing semicolon, so a line holds 31 separators
                    ' and 32 fields, matching the header.
                    line_txt = line_txt & Trim(OBJpar_rs.Fields("Strecke_DoxisID").Value)
                Else
                    line_txt = line_txt
                End If
                PrintLine(fpos, line_txt)
Kopie_Zeile_2_Dat:
                With MDIParent1
                    ' Reached for copied, uncopied and skipped rows alike, because the jump label
                    ' sits after the line is written.
                    .ToolStripProgressBar1.Value = rs_akt_pos
                End With
                rs_akt_pos = rs_akt_pos + 1
                OBJpar_rs.MoveNext()
            Loop
        Else
            ' When DATEI has no rows, the CSV holds only the header line.
            MsgBox("keine Elemente gefunden !", MsgBoxStyle.DefaultButton1, " ")
        End If
        ' After closing, both references are set to Nothing, so on the normal path the checks in
        ' ErrorHandler do not close them a second time.
        OBJpar_rs.Close()
        OBJpar_rs = Nothing
        OBJpar_cn.Close()
        OBJpar_cn = Nothing
' This is reached both after normal completion and through On Error. Either way both output files
' are closed, the end message or the error shown and the status bar reset.
ErrorHandler:
        ' On the error path the recordset and connection may still be open and are closed here.
        If Not OBJpar_rs Is Nothing Then OBJpar_rs.Close()
        If Not OBJpar_cn Is Nothing Then OBJpar_cn.Close()
        ' Both files were opened before On Error was set, so they are open whenever this point is
        ' reached.
        FileClose(fpos) ' close the file.
        FileClose(fepos) ' close the file.
        ' Err.Number is still zero when execution falls through from the normal path, which
        ' selects the completion message.
        If Err.Number <> 0 Then
            MsgBox("CSV-Export abgebrochen: " & Err.Description)
        Else
            MsgBox("CSV-Export beendet !")
        End If
        With MDIParent1
            .ToolStripProgressBar1.Value = 0
            .ToolStripStatusLabel.Text = "Status"
        End With
    End Sub
    ''' <summary>
    ''' erstellt Ordner nach Doxis-Profil
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Create_Doxis_Directories()
        Dim Allg_Path As String
        Dim Doxis_Path As String
        Dim Doxis_Ordner As String
        Dim OBJpar_cn As ADODB.Connection
        Dim pfad_param_sqlS As String
        Dim RS_pfad_param As ADODB.Recordset
        '-------
        Dim doxis_path_sqlS As String
        Dim RS_doxis_path As ADODB.Recordset
        Dim kat_sqlS As String
        Dim RS_kat As ADODB.Recordset

        ' Set only here, before both loops, so a category folder found while handling one
        ' OBJ_PARAM row is still in place when the next object starts.
        Doxis_Ordner = ""

        With MDIParent1
            ' A cancelled dialog creates nothing; its SelectedPath may be empty or an earlier pick.
            If .FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        ' The chosen folder is the root, and every path below is formed by joining strings onto
        ' it.
        Allg_Path = MDIParent1.FolderBrowserDialog1.SelectedPath
        Dim dir As New System.IO.DirectoryInfo(Allg_Path)
        ' Stops unless the folder picked in the dialog exists.
        If dir.Exists = False Then Exit Sub

        '*** OBJ_PARAM ****
        OBJpar_cn = New ADODB.Connection
        OBJpar_cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        OBJpar_cn.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0" _
                        & ";Data Source=" & Act_DP_Filename _
                        & ";Jet OLEDB:Database Password=" & db_pw & ";" _
                        & "Persist Security Info=False;", "", "")
        '--- Objekt selectieren
        pfad_param_sqlS = "Select OBJ_PARAM.* From OBJ_PARAM Order by ID"

        RS_pfad_param = New ADODB.Recordset
        ' Outer loop with one pass per OBJ_PARAM row in ID order; null columns are treated as
        ' empty strings.
        RS_pfad_param.Open(pfad_param_sqlS, OBJpar_cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While RS_pfad_param.EOF = False
            Dim Loc_ObjektTyp_ID As String = ""
            Dim Loc_Name As String = ""
            Dim Loc_KName As String = ""

            If IsDBNull(RS_pfad_param.Fields("RL035_Objekttyp_ID").Value) = False Then
                Loc_ObjektTyp_ID = RS_pfad_param.Fields("RL035_Objekttyp_ID").Value
            End If
            If IsDBNull(RS_pfad_param.Fields("NAME").Value) = False Then
                Loc_Name = RS_pfad_param.Fields("NAME").Value
            End If
            If IsDBNull(RS_pfad_param.Fields("KNAME").Value) = False Then
                Loc_KName = RS_pfad_param.Fields("KNAME").Value
            End If

            '*** DOXIS_profil ****
            '--- Objekt selectieren
            doxis_path_sqlS = "Select BAUM.* From BAUM Order by ID"

            RS_doxis_path = New ADODB.Recordset
            ' The whole BAUM table is queried again for every object, so the work grows with the
            ' product of the two row counts.
            RS_doxis_path.Open(doxis_path_sqlS, OBJpar_cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Do While RS_doxis_path.EOF = False
                Dim Loc_Profil_ID As String = ""
                Dim Loc_Ordner As String = ""
                If IsDBNull(RS_doxis_path.Fields("Profil_ID").Value) = False Then
                    Loc_Profil_ID = RS_doxis_path.Fields("Profil_ID").Value
                End If
                If IsDBNull(RS_doxis_path.Fields("Ordner").Value) = False Then
                    Loc_Ordner = RS_doxis_path.Fields("Ordner").Value
                End If

                '*** Kategorisierung_profil ****
                '--- Objekt selectieren
                kat_sqlS = "Select DOXIS_Kategorisierung.* From DOXIS_Kategorisierung where KAT_ID=? Order by ID"

                Dim kat_cmd As New ADODB.Command
                kat_cmd.ActiveConnection = OBJpar_cn
                kat_cmd.CommandText = kat_sqlS
                ' The lookup key is the first four characters of Profil_ID, passed as a text
                ' parameter of up to 255 characters; e.g. a Profil_ID of ABCD_12 looks up KAT_ID
                ' ABCD.
                kat_cmd.Parameters.Append(kat_cmd.CreateParameter("KAT_ID", ADODB.DataTypeEnum.adVarWChar, _
                                ADODB.ParameterDirectionEnum.adParamInput, 255, Mid(Loc_Profil_ID, 1, 4)))

                RS_kat = New ADODB.Recordset
                ' Opening the recordset from the Command sends the parameterised query, so the
                ' Profil_ID prefix is bound as a value and not pasted into the SQL text.
                RS_kat.Open(kat_cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                With RS_kat
                    ' A missing category row or a null Ordner keeps the folder from the previous
                    ' BAUM row, because Doxis_Ordner is not reset inside the loop.
                    If .EOF = False AndAlso IsDBNull(.Fields("Ordner").Value) = False Then
                        Doxis_Ordner = .Fields("Ordner").Value
                    End If
                End With
                RS_kat.Close()
                RS_kat = Nothing
                ' Mid from position 6 takes the rest of Profil_ID after a five-character prefix,
                ' so with ABCD_12 only objects whose RL035_Objekttyp_ID is 12 get this BAUM row's
                ' folder; BAUM rows that do not match create nothing.
                If Mid(Loc_Profil_ID, 6) = Loc_ObjektTyp_ID Then
                    If Loc_KName = "" Then
                        ' No separators are added between the root, the category folder and the
                        ' BAUM folder, so the stored Ordner values must begin with a backslash to
                        ' form a valid path.
                        Doxis_Path = Allg_Path & Doxis_Ordner & Loc_Ordner
                    Else
                        ' With a short name, the first $ in the BAUM folder is replaced by an
                        ' underscore plus that name; e.g. Ordner \20_Bruecke$ with KName B12
                        ' becomes \20_Bruecke_B12. A folder without $ is used unchanged.
                        If InStr(Loc_Ordner, "$") > 0 Then
                            Doxis_Path = Allg_Path & Doxis_Ordner _
                                        & Mid(Loc_Ordner, 1, InStr(Loc_Ordner, "$") - 1) _
                                        & "_" _
                                        & Loc_KName _
                                        & Mid(Loc_Ordner, InStr(Loc_Ordner, "$") + 1)
                        Else
                            Doxis_Path = Allg_Path & Doxis_Ordner & Loc_Ordner
                        End If
                    End If

                    dir = New System.IO.DirectoryInfo(Doxis_Path)
                    Try
                        ' Exit Try leaves only the Try block, so an existing folder is skipped and
                        ' the loop moves on to the next BAUM row; DirectoryInfo.Create also builds
                        ' missing parent folders.
                        If dir.Exists Then Exit Try
                        dir.Create()
                    Catch ex As Exception
                        ' A folder that fails is reported, and the loops carry on with the
                        ' remaining rows.
                        MsgBox("The process failed: {0}" & ex.ToString())
                    End Try

                End If

                RS_doxis_path.MoveNext()
            Loop
            RS_doxis_path.Close()
            RS_doxis_path = Nothing

            RS_pfad_param.MoveNext()
        Loop
        RS_pfad_param.Close()
        RS_pfad_param = Nothing
        OBJpar_cn.Close()
        OBJpar_cn = Nothing
        ' Shown once the loops end, even when some folders could not be created.
        MsgBox("Ablageorder erstellt !")
    End Sub
    ''' <summary>
    ''' Extrahieren des Ordners
    ''' </summary>
    ''' <param name="T_txt">Pfad &amp; Dateiname (z.B.:  \200_Verfahrenstechnik\250_Planung_Bau\01_Grundlagen\var101_var102.dwg)</param>
    ''' <returns>Registername:  Verfahrenstechnik|Planung_Bau</returns>
    ''' <remarks></remarks>
    Public Function Create_Register(ByRef T_txt As String) As String
        'Extrahieren des Ordners
        'T_txt:     Pfad &   Dateiname\200_Verfahrenstechnik\250_Planung_Bau\01_Grundlagen\var101_var102.dwg
        'return:    Registername:     Verfahrenstechnik|Planung_Bau
        Dim Loc_retval As String
        Dim tarr() As String
        Dim t_loop As Integer

        Loc_retval = ""
        ' Only paths starting with \07_BestDoku, in any letter case, produce a register; any other
        ' input returns an empty string.
        If UCase(Mid(T_txt, 1, 12)) = "\07_BESTDOKU" Then
            ' Splitting on backslashes makes index 0 the empty text before the leading backslash
            ' and index 1 the 07_BestDoku folder, so the register starts at index 2.
            tarr = Split(T_txt, "\")
            For t_loop = 0 To UBound(tarr)
                ' Empty parts from doubled backslashes are skipped, and every later non-empty
                ' part, including the last, is added after a vertical bar; e.g.
                ' \07_BestDoku\Bruecke\Plaene\a.pdf gives Bruecke|Plaene|a.pdf. If index 2 is
                ' itself empty, the result begins with a bar.
                If tarr(t_loop) <> "" Then
                    If t_loop = 2 Then
                        Loc_retval = tarr(t_loop)
                    ElseIf t_loop > 2 Then
                        Loc_retval = Loc_retval & "|" & tarr(t_loop)
                    End If
                End If
            Next
        End If
        Create_Register = Loc_retval
    End Function
    ''' <summary>
    ''' Returns True at the first field whose name equals t_name, and False for an empty field list;
    ''' unlike the check in Doxis_CSV_Export, the names are compared with = and are not upper-cased
    ''' first.
    ''' </summary>
    Public Function RS_Field_Exist_2(ByVal t_rs As ADODB.Recordset, ByVal t_name As String) As Boolean
        Dim i As Long
        RS_Field_Exist_2 = False
        For i = 0 To t_rs.Fields.Count - 1
            If t_rs.Fields(i).Name = t_name Then
                RS_Field_Exist_2 = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Extrahieren von Pfad aus T_txt (File &amp; Pfad)
    ''' </summary>
    ''' <param name="T_txt">File oder Pfad + File</param>
    ''' <returns>Pfad ohne File</returns>
    ''' <remarks></remarks>
    Public Function get_path(ByRef T_txt As String) As String
        ' FileInfo resolves a relative T_txt against the current directory, and DirectoryName
        ' gives the full folder path; e.g. C:\App\Tool.exe gives C:\App, to which Load_Appl_Param
        ' adds its own backslash.
        Dim info As System.IO.FileInfo = New System.IO.FileInfo(T_txt)
        get_path = info.DirectoryName
    End Function
    ''' <summary>
    ''' Extrahieren des Dateinamens ohne Ext aus T_txt (File &amp; Pfad)
    ''' </summary>
    ''' <param name="T_txt">File oder Pfad + File</param>
    ''' <returns>Dateiname ohne Extension &amp; Pfad</returns>
    ''' <remarks></remarks>
    Public Function get_filena_no_ext(ByRef T_txt As String) As String
        Dim info As System.IO.FileInfo = New System.IO.FileInfo(T_txt)

        ' The extension's first position in the name marks where to cut; e.g. Bahn.mdb has
        ' Extension .mdb found at position 5, so characters 1 to 4 give Bahn.
        get_filena_no_ext = Mid(info.Name, 1, InStr(info.Name, info.Extension) - 1)
    End Function
    ''' <summary>
    ''' Extrahieren des Dateinamens mit Ext aus T_txt (File &amp; Pfad)
    ''' </summary>
    ''' <param name="T_txt">File oder Pfad + File</param>
    ''' <returns>Dateiname mit Extension ohne Pfad</returns>
    ''' <remarks></remarks>
    Public Function get_filena(ByRef T_txt As String) As String
        Dim info As System.IO.FileInfo = New System.IO.FileInfo(T_txt)

        ' Name is the last path segment with its extension, e.g. D:\Proj\Bahn.mdb gives Bahn.mdb;
        ' T_txt itself is not changed even though it is passed ByRef.
        get_filena = info.Name
    End Function

End Module
