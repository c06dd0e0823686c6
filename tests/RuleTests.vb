Imports System.IO

''' <summary>The rules, branches and error paths the jobs rest on.</summary>
Public Class RuleTests
    <Fact>
    Sub AddFiles_RefusedWithoutNode_ForDashDocumentType_AndForListedName_UnknownTypeGetsNoIds()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ' One closer takes all four messages. They come from GetFiles and a drop with no node, a
        ' drop on node 1, which is refused for its Dokumentart, and A.PDF after a.pdf, since names
        ' match without regard to case.
        Using closer As New ModalCloser()
            f.GetFiles_Button.PerformClick()
            DropFiles(f, "a.pdf")
            ClickNode(f, "ID,1")
            DropFiles(f, "a.pdf")
            ClickNode(f, "ID,1,1")
            DropFiles(f, "a.pdf")
            DropFiles(f, "A.PDF")
            Assert.Equal({"Kein Ordner zur Dateienablage ausgewählt !", "Kein Ordner zur Dateienablage ausgewählt!",
                          "Dateienablage in diesem Ordner nicht zulässig !", "Datei: A.PDF schon eingetragen !"}, closer.Messages)
        End Using
        ' Only a.pdf, dropped on node 1,1, was recorded.
        Assert.Single(Rows(db, "SELECT * FROM DATEI"))
        ' A Dokumentart that DOXIS_Dokumentart lacks gets empty IDs, not those of the node before.
        Execute(db, "UPDATE BAUM SET Dokumentart='Skizze' WHERE ID=1")
        ' Node 1 now takes files, since its Dokumentart changed.
        ClickNode(f, "ID,1")
        DropFiles(f, "b.pdf")
        Assert.Equal({"", ""}, Rows(db, "SELECT Dokumentart_DoxisID, Dokumentenklasse FROM DATEI WHERE Name='b.pdf'")(0))
        f.Close()
    End Sub

    <Fact>
    Sub EditTags_BadDateOrKm_ShowsErrorAndWritesNothing()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf")
        f.DateiLBox.SetSelected(0, True)
        f.EditFiles_Button.PerformClick()
        Dim edit As frmParamDatei = MainWindow().MdiChildren.OfType(Of frmParamDatei)().Single()
        edit.Nummer_TBox.Text = "N-1"
        ' The first click fails on the date and the second on KMbis, and each shows one message.
        Using closer As New ModalCloser()
            edit.Anlassdatum_TBox.Text = "kein Datum"
            edit.cmdUpdate.PerformClick()
            edit.Anlassdatum_TBox.Text = "2025-01-02"
            edit.KMbis_TBox.Text = "km 3"
            edit.cmdUpdate.PerformClick()
            Assert.Equal(2, closer.Messages.Count)
        End Using
        ' Nummer was set before both clicks and is still NULL, so neither click wrote any field.
        Assert.Equal(DBNull.Value, Rows(db, "SELECT Nummer FROM DATEI")(0)(0))
        edit.Close()
        f.Close()
    End Sub

    <Fact>
    Sub CsvExport_MissingFileGoesToErrList_BestDokuPathGivesRegister()
        Dim db As String = OpenProject()
        Dim ablage As String = ActProjParam.Ablageordner
        Directory.CreateDirectory(ablage & "/07_BestDoku/Buch_K1")
        File.WriteAllText(ablage & "/07_BestDoku/Buch_K1/buch.pdf", "x")
        ' The rows are put straight into DATEI: buch.pdf has its file under 07_BestDoku, while
        ' fehlt.pdf has none.
        Execute(db, "INSERT INTO DATEI (ID, Name, Pfad, Subkategorisierung_Name) VALUES (1, 'buch.pdf', '\07_BestDoku\Buch_K1\', 'Bauwerke'), (2, 'fehlt.pdf', '\01_Entwurf\', 'Entwurf')")
        Using closer As New ModalCloser()
            Doxis_CSV_Export()
            ' The missing file is reported by a message, and the export still ends normally.
            Assert.Equal({"Datei: " & ablage & "\01_Entwurf\\fehlt.pdfnicht vorhanden!", "CSV-Export beendet !"}, closer.Messages)
        End Using
        Dim lines() As String = File.ReadAllLines(ablage & "/999_CSV_Export/DT_Projekt.csv")
        Assert.Equal(2, lines.Length)
        ' Only buch.pdf gets a data line. Its second field is the register that Create_Register
        ' makes from the BestDoku path.
        Assert.StartsWith(";Buch_K1;;buch.pdf;", lines(1))
        Assert.Equal({"Datei nicht vorhanden: " & ablage & "\01_Entwurf\\fehlt.pdf"}, File.ReadAllLines(ablage & "/999_CSV_Export/DT_Projekt.err"))
    End Sub

    <Fact>
    Sub CsvExport_EmptyDatei_SaysNothingFound()
        OpenProject()
        Using closer As New ModalCloser()
            Doxis_CSV_Export()
            Assert.Equal({"keine Elemente gefunden !", "CSV-Export beendet !"}, closer.Messages)
        End Using
        ' Only the header line is written.
        Assert.Single(File.ReadAllLines(ActProjParam.Ablageordner & "/999_CSV_Export/DT_Projekt.csv"))
    End Sub

    <Fact>
    Sub CopyingOff_ViewAndExportTakeTheFileFromItsSourceFolder()
        Dim db As String = OpenProject()
        ' Set in memory only, so it governs the drop and the view below without any database
        ' change.
        ActProjParam.Dateien_kopieren = False
        Dim record As String = RecordOpenedFiles()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf")
        f.DateiLBox.SetSelected(0, True)
        f.ViewFiles_Button.PerformClick()
        f.Close()
        ' The viewer is given the file in Quelle, where DropFiles made it, not a copy under
        ' Ablage.
        Assert.Equal({Path.GetDirectoryName(db) & "/Quelle/a.pdf"}, OpenedFiles(record, 1))
        Using closer As New ModalCloser()
            Doxis_CSV_Export()
            Assert.Equal({"CSV-Export beendet !"}, closer.Messages)
        End Using
        ' The export still copies the file, taking it from that source folder.
        Assert.True(File.Exists(ActProjParam.Ablageordner & "/999_CSV_Export/a.pdf"))
    End Sub

    <Fact>
    Sub StorageFolders_CancelledDialogMakesNothing()
        OpenProject()
        Dim target As String = Path.GetDirectoryName(Act_DP_Filename)
        Dim main As MDIParent1 = MainWindow()
        Using closer As New ModalCloser()
            ' With an empty earlier path and with a real one alike, the cancelled dialog must
            ' create no folder and show no message.
            For Each earlier As String In {"", target}
                main.FolderBrowserDialog1.SelectedPath = earlier
                main.AblageordnerErstellenMenuItem.PerformClick()
            Next
            Assert.Empty(closer.Messages)
        End Using
        Assert.Empty(Directory.GetDirectories(target))
    End Sub

    <Fact>
    Sub TwoDigitSubCategory_KeysTheTreeWithoutPadding()
        Dim db As String = OpenProject()
        Execute(db, "INSERT INTO BAUM (ID, Profil_ID, Node, Anzeige) VALUES (9, '1|12|BR', '1', 'Zwoelf')")
        Dim f As frmFileLoad = OpenFileLoad()
        ' Set after the form has loaded, then the tree is rebuilt by a direct call.
        ActProjParam.ActParamSubKatID = 12
        f.Load_Baum_to_Form()
        ' 12 finds the row keyed 1|12|. With 2 the tree is empty, so 2 does not reach that row.
        Assert.Equal("Zwoelf", f.TreeView1.Nodes(0).Text)
        ActProjParam.ActParamSubKatID = 2
        f.Load_Baum_to_Form()
        Assert.Empty(f.TreeView1.Nodes)
        f.Close()
    End Sub

    <Fact>
    Sub PathHelpers()
        ' The segments after 07_BestDoku are joined by bars, skipping the empty one left by the
        ' doubled backslash. The match ignores case, and other paths give an empty string.
        Assert.Equal("Bauwerke|Buch_K1", Create_Register("\07_BestDoku\Bauwerke\\Buch_K1\"))
        Assert.Equal("Plaene", Create_Register("\07_bestdoku\Plaene"))
        Assert.Equal("", Create_Register("\01_Entwurf\Plaene\"))
        ' Only the last extension is removed.
        Assert.Equal("Proj", get_filena_no_ext("/p/Proj.mdb"))
        Assert.Equal("Proj.v1", get_filena_no_ext("/p/Proj.v1.mdb"))
    End Sub
End Class
