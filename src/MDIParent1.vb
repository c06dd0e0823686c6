''' <summary>
''' The main window: opens a project database and reaches every job through its menu.
''' </summary>
Public Class MDIParent1

    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Application parameters are read when the window loads, before any project is open. In
        ' the tests there is no AlroTix.par beside the host, so this shows a message box.
        Load_Appl_Param()
    End Sub

    Private Sub ProjektOeffnenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjektOeffnenMenuItem.Click
        ' Only an OK replaces the open project. Load_Proj_Param reads the file just stored in
        ' Act_DP_Filename, so that assignment must come first.
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Act_DP_Filename = OpenFileDialog.FileName
            Load_Proj_Param()
        End If
    End Sub

    Private Sub ProjektparameterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjektparameterMenuItem.Click
        Dim f As New frmParamProjekt
        f.Show()
    End Sub

    Private Sub DokumenteZuordnenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumenteZuordnenMenuItem.Click
        Dim f As New frmFileLoad
        f.Show()
    End Sub

    Private Sub AblageordnerErstellenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AblageordnerErstellenMenuItem.Click
        ' A cancelled folder dialog here creates nothing and shows no message, as RuleTests
        ' checks.
        Create_Doxis_Directories()
    End Sub

    Private Sub CsvExportMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CsvExportMenuItem.Click
        Doxis_CSV_Export()
    End Sub
End Class
