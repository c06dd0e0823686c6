Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Test helpers: a project database made from the shipped schema and the rows in testdata.sql, and
''' a closer for the modal boxes the code opens.
''' </summary>
Module TestProject
    ''' <summary>Makes a project in a new folder with its Ablageordner below it; returns the database file.</summary>
    Function NewProject() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "alrotix-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim db As String = Path.Combine(dir, "Projekt.mdb")
        Execute(db, File.ReadAllText("schema.sql") & File.ReadAllText("testdata.sql"))
        Execute(db, "UPDATE PROJ_PARAM SET Ablageordner=?", Path.Combine(dir, "Ablage"))
        Return db
    End Function

    ''' <summary>Opens a new project as the main window does, with the program's state reset.</summary>
    Function OpenProject() As String
        ActProjParam = Nothing
        ActObjParam = Nothing
        ActNodeParam = Nothing
        ActDoxisParam = Nothing
        Act_DP_Filename = NewProject()
        Load_Proj_Param()
        Return Act_DP_Filename
    End Function

    ''' <summary>The main window, shown; the test host's folder has no AlroTix.par, so its load says so.</summary>
    Function MainWindow() As MDIParent1
        Dim main As MDIParent1 = Global.AlroTix.My.MyProject.Forms.MDIParent1
        If Not main.Visible Then
            Using New ModalCloser()
                main.Show()
            End Using
        End If
        Return main
    End Function

    ''' <summary>Opens "Dokumente zuordnen" from the menu.</summary>
    Function OpenFileLoad() As frmFileLoad
        MainWindow().DokumenteZuordnenMenuItem.PerformClick()
        Return MainWindow().MdiChildren.OfType(Of frmFileLoad)().Last()
    End Function

    ''' <summary>Selects and clicks a node of the tree, as the user does.</summary>
    Sub ClickNode(ByVal f As frmFileLoad, ByVal key As String)
        Dim node As TreeNode = f.TreeView1.Nodes.Find(key, True)(0)
        f.TreeView1.SelectedNode = node
        Raise(f, "TreeView1_NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>Makes source files in a folder beside the database and drops them onto the file list.</summary>
    Sub DropFiles(ByVal f As frmFileLoad, ParamArray names() As String)
        Dim source As String = Path.Combine(Path.GetDirectoryName(Act_DP_Filename), "Quelle")
        Directory.CreateDirectory(source)
        Dim files() As String = names.Select(Function(n) Path.Combine(source, n)).ToArray()
        For Each file As String In files
            IO.File.WriteAllText(file, "Inhalt " & file)
        Next
        Raise(f, "DateiLBox_DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
    End Sub

    ''' <summary>Puts an xdg-open first on PATH that notes each file it is given; returns that list's file.</summary>
    Function RecordOpenedFiles() As String
        Dim bin As String = Path.Combine(Path.GetDirectoryName(Act_DP_Filename), "bin")
        Dim record As String = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & record & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return record
    End Function

    ''' <summary>The files xdg-open was given, sorted, once there are as many as expected (10 s at most).</summary>
    Function OpenedFiles(ByVal record As String, ByVal count As Integer) As IEnumerable(Of String)
        Dim deadline As Date = Now.AddSeconds(10)
        While (Not File.Exists(record) OrElse File.ReadAllLines(record).Length < count) And Now < deadline
            Threading.Thread.Sleep(50)
        End While
        Return File.ReadAllLines(record).OrderBy(Function(l) l)
    End Function

    ''' <summary>An answer to a file dialog: types the file's name and presses Open, as a user does.</summary>
    Function Choose(ByVal dialog As FileDialog, ByVal file As String) As Action(Of Form)
        Return Sub(form)
                   CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = file
                   PressOpen(form)
               End Sub
    End Function

    Private Sub PressOpen(ByVal parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = "Open" Then CType(c, Button).PerformClick()
            PressOpen(c)
        Next
    End Sub

    Sub Execute(ByVal db As String, ByVal sql As String, ParamArray values() As Object)
        Using cn As New SqliteConnection("Data Source=" & db)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The rows of a query, each as an array of its values.</summary>
    Function Rows(ByVal db As String, ByVal sql As String) As List(Of Object())
        Dim result As New List(Of Object())
        Using cn As New SqliteConnection("Data Source=" & db)
            cn.Open()
            Using reader As SqliteDataReader = New SqliteCommand(sql, cn).ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    result.Add(row)
                End While
            End Using
        End Using
        Return result
    End Function

    ''' <summary>Calls a private handler of a form, as a click or key press would.</summary>
    Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, e})
    End Sub
End Module

''' <summary>
''' While it lives, closes every modal box the code opens and keeps the message texts. A dialog is
''' handed to the answer given, if any, else cancelled.
''' </summary>
Class ModalCloser
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private ReadOnly answer As Action(Of Form)

    Sub New(Optional ByVal answer As Action(Of Form) = Nothing)
        Me.answer = answer
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(f))
                f.Close()
            ElseIf answer IsNot Nothing Then
                answer(f)
            Else
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
