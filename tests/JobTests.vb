Imports System.IO

''' <summary>One test a job, each through the main window, the forms and Module2 as the program joins them.</summary>
Public Class JobTests
    <Fact>
    Sub Start_ShowsSplashThenMainWindow()
        ' The poll timer on the ui thread writes these three results, and they are read only after
        ' Join returns.
        Dim splash As String = Nothing
        Dim main As Form = Nothing
        Dim messages As List(Of String) = Nothing
        ' A thread of its own, so that the program's forms are new, as at a real start.
        Dim ui As New Threading.Thread(
            Sub()
                ' The timer polls on the ui thread's message loop, which Run starts. While the
                ' splash is visible it records the splash texts. Once the splash is gone and a
                ' main window is visible, it keeps that window and closes it, so Run returns and
                ' the thread ends.
                Dim poll As New Timer With {.Interval = 50}
                AddHandler poll.Tick, Sub()
                                          Dim s As FENREVO_SplashScreen = Application.OpenForms.OfType(Of FENREVO_SplashScreen)().FirstOrDefault()
                                          ' OpenForms spans all threads, so InvokeRequired keeps
                                          ' only a window made on this thread, not one another
                                          ' test showed on its own thread.
                                          Dim m As MDIParent1 = Application.OpenForms.OfType(Of MDIParent1)().FirstOrDefault(Function(f) Not f.InvokeRequired)
                                          If s IsNot Nothing AndAlso s.Visible Then
                                              splash = String.Join("|", s.ApplicationTitle.Text, s.Version.Text, s.Copyright.Text)
                                          ElseIf s Is Nothing AndAlso splash IsNot Nothing AndAlso m IsNot Nothing AndAlso m.Visible Then
                                              ' The splash has gone and the main window stands.
                                              main = m
                                              poll.Stop()
                                              m.Close()
                                          End If
                                      End Sub
                poll.Start()
                ' The closer collects and closes the message about the missing AlroTix.par that
                ' the start shows, so the start goes on.
                Using closer As New ModalCloser()
                    Call New Global.AlroTix.My.MyApplication().Run({})
                    messages = closer.Messages
                End Using
            End Sub)
        ' Windows Forms needs a single-threaded apartment for its dialogs and for drag and drop.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        Assert.StartsWith("DradaLioDoku-Builder|Version 1.00 (c) er 2012", splash)
        Assert.EndsWith("|Beispiel-Team-Max Mustermann", splash)
        Assert.True(main.IsMdiContainer)
        ' The test host's folder has no AlroTix.par.
        Assert.Contains(messages, Function(m) m.Contains("AlroTix.par") And m.Contains("existiert nicht"))
    End Sub

    <Fact>
    Sub OpenProject_FromMenu_LoadsProjectParameters()
        ' Cleared so that the values below can only come from the project the menu opens.
        ActProjParam = Nothing
        Dim db As String = NewProject()
        ' The closer hands the modal open dialog to Choose, which types db into the name box and
        ' presses Open, so ShowDialog returns OK.
        Using New ModalCloser(Choose(MainWindow().OpenFileDialog, db))
            MainWindow().ProjektOeffnenMenuItem.PerformClick()
        End Using
        Assert.Equal(db, Act_DP_Filename)
        Assert.Equal("Neubau Nordbahn", ActProjParam.Bezeichnung)
        Assert.Equal("Abt. B", ActProjParam.Abteilung)
        Assert.Equal("GZ-1", ActProjParam.Bauprojektakte_GZ)
        Assert.True(ActProjParam.Dateien_kopieren)
    End Sub

    <Fact>
    Sub ProjectParameters_SavedToDatabaseAndProgram()
        Dim db As String = OpenProject()
        MainWindow().ProjektparameterMenuItem.PerformClick()
        ' Last, because all tests share the main window and it may still hold children of earlier
        ' tests.
        Dim f As frmParamProjekt = MainWindow().MdiChildren.OfType(Of frmParamProjekt)().Last()
        Assert.Equal("Neubau Nordbahn", f.Bezeichnung_TBox.Text)
        Assert.Equal("Abt. B", f.Abteilung_TBox.Text)
        f.Abteilung_TBox.Text = "Abt. C"
        f.SelFileCopy_ChkBox.Checked = False
        f.cmdUpdate.PerformClick()
        ' Read through a connection of its own, so the row shows what cmdUpdate committed to the
        ' file, not what the form holds.
        Assert.Equal({"Abt. C", CObj(False)}, Rows(db, "SELECT Abteilung, Dateien_kopieren FROM PROJ_PARAM")(0))
        Assert.Equal("Abt. C", ActProjParam.Abteilung)
        Assert.False(ActProjParam.Dateien_kopieren)
        ' Raise calls the private key handler directly, as an Escape press would, and the form
        ' must be disposed afterwards.
        Raise(f, "frmParamProjekt_KeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub DocumentTree_FollowsCategoryAndObject()
        OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        Assert.Contains("P-4711 - Neubau Nordbahn", f.ProjLabel1.Text)
        Assert.Equal({"01_Planung", "02_Bestand"}, f.Kategorie_CBox.Items.Cast(Of String)())
        Assert.Equal({"Entwurf", "Genehmigung/Bescheid"}, f.Kategorieart_CBox.Items.Cast(Of String)())
        Assert.Equal("Bruecke : Bruecke A", f.Object_CBox.Text)
        ' Find matches node names, here the key, at any depth because of True.
        Assert.Equal("Lageplan", f.TreeView1.Nodes.Find("ID,1,1", True)(0).Text)
        ClickNode(f, "ID,1,1")
        Assert.Equal("Lageplan", f.DokInfoLabel.Text)
        Assert.Equal("Bruecke | Ueberbau", f.ObjInfoLabel.Text)
        ' Setting SelectedIndex raises the same change events a user's pick would, so the tree is
        ' rebuilt for the second category and object.
        f.Kategorie_CBox.SelectedIndex = 1
        f.Object_CBox.SelectedIndex = 1
        Assert.Equal("Bauwerksbuch", f.TreeView1.Nodes(0).Text)
        f.Close()
    End Sub

    <Fact>
    Sub AddFiles_CopiedToNodeFolderAndRecorded()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ' Selects the second object, whose ids OBJ-2, OT-2 and S-2 must reach the row read below.
        f.Object_CBox.SelectedIndex = 1
        ClickNode(f, "ID,1")
        DropFiles(f, "a.pdf")
        ' b.pdf lies beside the database, not in the Quelle folder that DropFiles uses, so it can
        ' only arrive through the dialog.
        Dim b As String = Path.Combine(Path.GetDirectoryName(db), "b.pdf")
        File.WriteAllText(b, "b")
        Using New ModalCloser(Choose(f.AddFilesDialog, b))
            f.GetFiles_Button.PerformClick()
        End Using
        Dim ablage As String = Path.Combine(Path.GetDirectoryName(db), "Ablage")
        ' Both files are copied below Ablage into the selected node's folder, whichever way they
        ' came.
        Assert.True(File.Exists(ablage & "/01_Entwurf/20_Lage_K1/a.pdf"))
        Assert.True(File.Exists(ablage & "/01_Entwurf/20_Lage_K1/b.pdf"))
        Assert.Equal({"a.pdf", "b.pdf"}, f.DateiLBox.Items.Cast(Of String)())
        ' Index 1 is b.pdf with ID 2, since a.pdf was dropped first. Pfad is stored relative to
        ' Ablage, with backslashes.
        Dim row() As Object = Rows(db, "SELECT ID, Baum_Key, Pfad, Kategorisierung_DoxisID, Dokumentart_DoxisID, Objekt_DoxisID, Objekttyp_DoxisID, Strecke_DoxisID, Dokumentenklasse FROM DATEI ORDER BY ID")(1)
        Assert.Equal({CObj(2L), "1|01|TU|02|1", "\01_Entwurf\20_Lage_K1\", "CAT-11", "DA-1", "OBJ-2", "OT-2", "S-2", "Planunterlage"}, row)
        ' A Dokumentart row without Dokumentenklasse serves too.
        f.Kategorie_CBox.SelectedIndex = 1
        ClickNode(f, "ID,1")
        DropFiles(f, "c.pdf")
        Assert.True(File.Exists(ablage & "/07_BestDoku/Buch_K1/c.pdf"))
        ' The missing Dokumentenklasse is written as an empty string, not NULL.
        Assert.Equal({"CAT-21", "DA-2", ""}, Rows(db, "SELECT Kategorisierung_DoxisID, Dokumentart_DoxisID, Dokumentenklasse FROM DATEI WHERE Name='c.pdf'")(0))
        f.Close()
    End Sub

    <Fact>
    Sub RemoveFiles_ButtonDeletesFileAndRow_DeleteKeyRowOnly()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf", "b.pdf", "c.pdf")
        Dim folder As String = Path.GetDirectoryName(db) & "/Ablage/01_Entwurf/10_Plaene/11_Lage$/"
        f.DateiLBox.SetSelected(0, True)
        f.DateiLBox.SetSelected(2, True)
        ' One message per deleted file, in list order.
        Using closer As New ModalCloser()
            f.DelFiles_Button.PerformClick()
            Assert.Equal({"a.pdf wurde gelöscht !", "c.pdf wurde gelöscht !"}, closer.Messages)
        End Using
        Assert.Equal({"b.pdf"}, f.DateiLBox.Items.Cast(Of String)())
        Assert.False(File.Exists(folder & "a.pdf"))
        f.DateiLBox.SetSelected(0, True)
        ' The Delete key removes only the list entry and the row. b.pdf stays on disk, as the
        ' asserts below show.
        Raise(f, "DateiLBox_KeyUp", New KeyEventArgs(Keys.Delete))
        Assert.Empty(f.DateiLBox.Items)
        Assert.Empty(Rows(db, "SELECT * FROM DATEI"))
        Assert.True(File.Exists(folder & "b.pdf"))
        f.Close()
    End Sub

    <Fact>
    Sub ViewFiles_OpensEachSelectedFileWithLinkedApp()
        Dim db As String = OpenProject()
        ' From here on, the program's requests to open a file reach the recording xdg-open instead
        ' of a real viewer.
        Dim record As String = RecordOpenedFiles()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf", "b.pdf", "c.pdf")
        ' Nothing is selected yet, so this click must open nothing; otherwise the record would
        ' hold more than the two files expected.
        f.ViewFiles_Button.PerformClick()
        f.DateiLBox.SetSelected(0, True)
        f.DateiLBox.SetSelected(2, True)
        f.ViewFiles_Button.PerformClick()
        ' The doubled slash is part of the path the program passes, so the expected strings carry
        ' it too.
        Dim folder As String = Path.GetDirectoryName(db) & "/Ablage/01_Entwurf/10_Plaene/11_Lage$//"
        ' Sorted, because each open runs in its own process and may append in any order.
        Assert.Equal({folder & "a.pdf", folder & "c.pdf"}, OpenedFiles(record, 2))
        f.Close()
    End Sub

    <Fact>
    Sub EditTags_WritesTheFileRow()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf", "b.pdf")
        f.DateiLBox.SetSelected(1, True)
        f.EditFiles_Button.PerformClick()
        Dim edit As frmParamDatei = MainWindow().MdiChildren.OfType(Of frmParamDatei)().Single()
        Assert.Equal("b.pdf", edit.Name_TBox.Text)
        Assert.Equal("Bruecke A", edit.Objekt_NAME_TBox.Text)
        edit.Anlassdatum_TBox.Text = "2025-12-24"
        edit.Nummer_TBox.Text = "N-7"
        edit.Stichwoerter_TBox.Text = "Plan, Bruecke"
        edit.Status_CBox.Text = "Entwurf"
        edit.KMvon_TBox.Text = "3"
        edit.cmdUpdate.PerformClick()
        ' The typed text 3 is stored as the number 3.0. KMbis was left as the form showed it and
        ' must read 13.25.
        Assert.Equal({CObj(#12/24/2025#), "N-7", "Plan, Bruecke", "Entwurf", 3.0, 13.25},
                     Rows(db, "SELECT Anlassdatum, Nummer, Stichwoerter, Status, KMvon, KMbis FROM DATEI WHERE Name='b.pdf'")(0))
        edit.Close()
        f.Close()
    End Sub

    <Fact>
    Sub ClosingFileLoad_KeepsTheSelection()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        f.Kategorie_CBox.SelectedIndex = 1
        f.Object_CBox.SelectedIndex = 1
        ' Closing writes the chosen category, subcategory and object to PROJ_PARAM, which is read
        ' back below through a separate connection.
        f.Close()
        Assert.Equal({CObj(2L), "02_Bestand", 1L, "Bauwerke", 2L}, Rows(db, "SELECT Activ_KAT_ID, Activ_KAT_Name, Activ_SUBKAT_ID, Activ_SUBKAT_Name, Activ_OBJ_ID FROM PROJ_PARAM")(0))
        ' Cleared so that the reopened form can take the selection only from those saved columns.
        ActProjParam = Nothing
        f = OpenFileLoad()
        Assert.Equal("02_Bestand", f.Kategorie_CBox.Text)
        Assert.Equal("Tunnel : Tunnel B", f.Object_CBox.Text)
        Assert.Equal("Bauwerksbuch", f.TreeView1.Nodes(0).Text)
        f.Close()
    End Sub

    <Fact>
    Sub CsvExport_WritesHeaderRowsAndCopies()
        Dim db As String = OpenProject()
        Dim f As frmFileLoad = OpenFileLoad()
        ClickNode(f, "ID,1,1")
        DropFiles(f, "a.pdf")
        f.Close()
        Using closer As New ModalCloser()
            MainWindow().CsvExportMenuItem.PerformClick()
            Assert.Equal({"CSV-Export beendet !"}, closer.Messages)
        End Using
        Dim export As String = Path.GetDirectoryName(db) & "/Ablage/999_CSV_Export/"
        Assert.True(File.Exists(export & "a.pdf"))
        ' Read with the platform's default encoding, the one the export is expected to write.
        Dim lines() As String = File.ReadAllLines(export & "DT_Projekt.csv", Text.Encoding.Default)
        Assert.Equal(2, lines.Length)
        ' The header and the data row alike must have 32 fields separated by semicolons.
        Assert.All(lines, Sub(l) Assert.Equal(32, l.Split(";"c).Length))
        Dim row() As String = lines(1).Split(";"c)
        ' Fields 0 to 4, 11 to 17 and 25 to 31 are checked; the rest are left open.
        Assert.Equal({"", "Entwurf", "Planung", "a.pdf", "Lageplan"}, row.Take(5))
        Assert.Equal({"12.500", "13.250", "Neubau Nordbahn", "P-4711", "Abt. B", "M. Muster", "GZ-1"}, row.Skip(11).Take(7))
        Assert.Equal({"Planunterlage", "CAT-11", "DA-1", "OBJ-1", "OT-1", "OD-1", "S-1"}, row.Skip(25))
        Assert.Empty(File.ReadAllLines(export & "DT_Projekt.err"))
        ' After the export the status label is reset, and the progress bar's maximum equals the
        ' number of DATEI rows, here one.
        Assert.Equal("Status", MainWindow().ToolStripStatusLabel.Text)
        Assert.Equal(1, MainWindow().ToolStripProgressBar1.Maximum)
        ' An error in the loop, here a column missing from DATEI, is reported instead of the end.
        Execute(db, "ALTER TABLE DATEI DROP COLUMN Strecke_DoxisID")
        Using closer As New ModalCloser()
            Doxis_CSV_Export()
            Assert.StartsWith("CSV-Export abgebrochen: ", Assert.Single(closer.Messages))
        End Using
    End Sub

    <Fact>
    Sub StorageFolders_OnePerObjectAndTreeRow()
        OpenProject()
        Dim target As String = Path.Combine(Path.GetDirectoryName(Act_DP_Filename), "Ziel")
        Directory.CreateDirectory(target)
        ' A tree row whose category has no DOXIS_Kategorisierung row stops nothing.
        Execute(Act_DP_Filename, "INSERT INTO BAUM (ID, Profil_ID, Node, Ordner) VALUES (5, '3|01|XX', '1', '\Ohne\')")
        ' Preset so that the closer's answer only has to confirm with OK.
        MainWindow().FolderBrowserDialog1.SelectedPath = target
        Using closer As New ModalCloser(Sub(dialog) dialog.DialogResult = DialogResult.OK)
            MainWindow().AblageordnerErstellenMenuItem.PerformClick()
            Assert.Equal({"Ablageorder erstellt !"}, closer.Messages)
        End Using
        ' Ordinal sorting gives a fixed order to compare. No Ohne folder appears, so the extra
        ' BAUM row yields no folder.
        Assert.Equal({"/01_Entwurf", "/01_Entwurf/10_Plaene", "/01_Entwurf/10_Plaene/11_Lage$", "/01_Entwurf/20_Lage_K1", "/07_BestDoku", "/07_BestDoku/Buch_K1"},
                     Directory.GetDirectories(target, "*", SearchOption.AllDirectories).Select(Function(d) d.Substring(target.Length)).OrderBy(Function(d) d, StringComparer.Ordinal))
    End Sub
End Class
