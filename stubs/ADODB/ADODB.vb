' Stand-in for ADODB (Microsoft ActiveX Data Objects, a Windows COM library) with the Jet OLE DB
' provider. It holds only the members AlroTix calls and does their work on a SQLite file through
' Mono.Data.Sqlite, as ADO does with a client-side cursor: a recordset holds all rows of its query.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum
Public Enum CursorTypeEnum
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum
Public Enum LockTypeEnum
    adLockOptimistic = 3
End Enum
Public Enum DataTypeEnum
    adVarWChar = 202
End Enum
Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum
Public Enum EventReasonEnum
    adRsnMove = 10
End Enum
Public Enum EventStatusEnum
    adStatusOK = 1
End Enum

''' <summary>
''' Empty here; ADO's Error object carries members such as Number, Description and Source.
''' </summary>
Public Class [Error]
End Class

Public Class Connection
    Public Property CursorLocation As CursorLocationEnum
    Friend Db As SqliteConnection

    ''' <summary>Opens the file named by Data Source; provider and password parts are not used.</summary>
    Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "")
        Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        ' As with Jet, a missing file is an error, not a new empty database.
        If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Datei '" & file & "' nicht gefunden.", file)
        Db = New SqliteConnection("Data Source=" & file)
        Db.Open()
    End Sub

    Public Sub Close()
        Db.Close()
        Db = Nothing
    End Sub
End Class

Public Class Parameter
    Friend Value As Object
End Class

Public Class Parameters
    Friend ReadOnly Items As New List(Of Parameter)
    Public Sub Append(ByVal Item As Parameter)
        Items.Add(Item)
    End Sub
End Class

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
        ' Only the value is kept; the name, type, direction and size, which ADO stores on the
        ' Parameter, are ignored.
        Return New Parameter With {.Value = Value}
    End Function
End Class

Public Class Field
    Private ReadOnly rs As Recordset
    Private ReadOnly index As Integer
    Public ReadOnly Property Name As String

    Friend Sub New(ByVal rs As Recordset, ByVal index As Integer, ByVal name As String)
        Me.rs = rs
        Me.index = index
        Me.Name = name
    End Sub

    Public Property Value As Object
        Get
            Return rs.CurrentRow()(index)
        End Get
        Set(ByVal value As Object)
            rs.CurrentRow()(index) = If(value, DBNull.Value)
            rs.Changed.Add(index)
        End Set
    End Property
End Class

Public Class Fields
    Private ReadOnly list As New List(Of Field)
    Private ReadOnly byName As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

    Friend Sub Add(ByVal f As Field)
        list.Add(f)
        byName(f.Name) = f
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    ''' <summary>A field by position or by name; names match without regard to case.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                If Not byName.ContainsKey(Index) Then Throw New IndexOutOfRangeException("Feld '" & Index & "' nicht in der Auflistung.")
                Return byName(Index)
            End If
            Return list(CInt(Index))
        End Get
    End Property
End Class

Public Class Recordset
    Private db As SqliteConnection
    Private table As String
    Private rows As New List(Of Object())
    Private rowIds As New List(Of Object)
    Private position As Integer
    Friend ReadOnly Changed As New HashSet(Of Integer)
    Public ReadOnly Property Fields As New Fields

    ''' <summary>Runs the query (SQL text, or a Command with its connection and parameters) and keeps all its rows.</summary>
    Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenStatic, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockOptimistic)
        ' CursorType and LockType are ignored and the rows are read once into memory. So, unlike
        ' an ADO dynamic cursor, later changes made through other recordsets or connections do not
        ' show.
        Dim sql As String
        Dim values As New List(Of Object)
        If TypeOf Source Is Command Then
            sql = Source.CommandText
            ActiveConnection = Source.ActiveConnection
            For Each p As Parameter In CType(Source, Command).Parameters.Items
                values.Add(p.Value)
            Next
        Else
            sql = Source
        End If
        db = CType(ActiveConnection, Connection).Db
        ' The row's rowid is read along, so that Update and Delete find the row in the table.
        Dim m As Match = Regex.Match(sql, "^\s*select\s.*?\sfrom\s+(\w+)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        table = m.Groups(1).Value
        sql = Regex.Replace(sql, "^\s*select\s", "SELECT " & table & ".rowid, ", RegexOptions.IgnoreCase)
        Using cmd As SqliteCommand = NewCommand(sql, values), reader As SqliteDataReader = cmd.ExecuteReader()
            For i As Integer = 1 To reader.FieldCount - 1
                Fields.Add(New Field(Me, i - 1, reader.GetName(i)))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 2) As Object
                For i As Integer = 1 To reader.FieldCount - 1
                    row(i - 1) = reader.GetValue(i)
                Next
                rowIds.Add(reader.GetValue(0))
                rows.Add(row)
            End While
        End Using
        position = 0
    End Sub

    Private Function NewCommand(ByVal sql As String, ByVal values As IEnumerable(Of Object)) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, db)
        For Each v As Object In values
            cmd.Parameters.Add(New SqliteParameter With {.Value = If(v, DBNull.Value)})
        Next
        Return cmd
    End Function

    Private Sub Execute(ByVal sql As String, ByVal values As IEnumerable(Of Object))
        Using cmd As SqliteCommand = NewCommand(sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Friend Function CurrentRow() As Object()
        If EOF Then Throw New InvalidOperationException("BOF oder EOF ist True, oder der aktuelle Datensatz wurde gelöscht.")
        Return rows(position)
    End Function

    Public ReadOnly Property EOF As Boolean
        Get
            Return position >= rows.Count
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            Return rows.Count
        End Get
    End Property

    Public Sub MoveFirst()
        If rows.Count = 0 Then Throw New InvalidOperationException("BOF oder EOF ist True.")
        MoveTo(0)
    End Sub

    Public Sub MoveNext()
        CurrentRow()
        MoveTo(position + 1)
    End Sub

    Public Sub MoveLast()
        If rows.Count = 0 Then Throw New InvalidOperationException("BOF oder EOF ist True.")
        MoveTo(rows.Count - 1)
    End Sub

    Private Sub MoveTo(ByVal index As Integer)
        ' Pending field changes are dropped on any move, AddNew included. ADO instead saves them
        ' by calling Update itself when an edited record is left.
        Changed.Clear()
        position = index
    End Sub

    ''' <summary>Starts a new, empty row at the end; Update inserts it.</summary>
    Public Sub AddNew()
        Dim row(Fields.Count - 1) As Object
        For i As Integer = 0 To row.Length - 1
            row(i) = DBNull.Value
        Next
        rows.Add(row)
        rowIds.Add(Nothing)
        MoveTo(rows.Count - 1)
    End Sub

    ''' <summary>Writes the values set on the current row to the table the query reads.</summary>
    Public Sub Update()
        If Changed.Count = 0 Then Exit Sub
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        For Each i As Integer In Changed
            names.Add("[" & Fields(i).Name & "]")
            values.Add(rows(position)(i))
        Next
        If rowIds(position) Is Nothing Then
            Execute("INSERT INTO " & table & " (" & String.Join(",", names) & ") VALUES (" & String.Join(",", names.ConvertAll(Function(n) "?")) & ")", values)
            rowIds(position) = New SqliteCommand("SELECT last_insert_rowid()", db).ExecuteScalar()
        Else
            values.Add(rowIds(position))
            Execute("UPDATE " & table & " SET " & String.Join(",", names.ConvertAll(Function(n) n & "=?")) & " WHERE rowid=?", values)
        End If
        Changed.Clear()
    End Sub

    ''' <summary>Removes the current row from the table; MoveNext goes on to the next one.</summary>
    Public Sub Delete()
        ' The row stays in the list and its values stay readable until the next move, whereas ADO
        ' reports an error when a deleted current record is read.
        CurrentRow()
        Execute("DELETE FROM " & table & " WHERE rowid=?", {rowIds(position)})
        Changed.Clear()
    End Sub

    Public Sub Close()
        rows.Clear()
        rowIds.Clear()
        db = Nothing
    End Sub
End Class
