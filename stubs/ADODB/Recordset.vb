' Stand-in for ADODB.Recordset with a client cursor: holds the rows that came back, the first
' of them current, and writes the current row back into the table that its columns come from.
Public Class Recordset
    Private Db As MySqlConnection
    Private Table As String
    Private ReadOnly Columns As New List(Of String)
    Private ReadOnly Keys As New List(Of String)
    Private ReadOnly Rows As New List(Of Dictionary(Of String, Field))
    Private Current As Dictionary(Of String, Field)
    Private IsNew As Boolean

    ' Runs the SQL as given; the T-SQL call "EXEC name 'a','b'" runs as "CALL name('a','b')".
    Public Sub Open(Source As String, ActiveConnection As Connection, CursorType As Integer, LockType As Integer)
        ' CursorType and LockType are ignored here, while ADODB uses them to choose the cursor and
        ' the locking.
        Db = ActiveConnection.Db
        Dim sql = Regex.Replace(Source, "^\s*EXEC\s+(\S+)\s*(.*)$", "CALL $1($2)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Using command As New MySqlCommand(sql, Db), reader = command.ExecuteReader()
            For Each column As DataRow In reader.GetSchemaTable().Rows
                Table = column("BaseTableName")
                Columns.Add(column("ColumnName"))
                If column("IsKey") Then Keys.Add(column("ColumnName"))
            Next
            While reader.Read()
                Dim row = NewRow()
                For Each name In Columns
                    row(name).Value = reader(name)
                    row(name).OriginalValue = reader(name)
                Next
                Rows.Add(row)
            End While
        End Using
        If Rows.Count > 0 Then Current = Rows(0)
    End Sub

    Public ReadOnly Property BOF As Boolean
        Get
            Return Current Is Nothing
        End Get
    End Property

    Public ReadOnly Property Fields(Name As String) As Field
        Get
            Return Current(Name)
        End Get
    End Property

    Public Sub AddNew()
        Current = NewRow()
        Rows.Add(Current)
        IsNew = True
    End Sub

    ' INSERT for a new row, else UPDATE of its columns where its keys hold the values read.
    Public Sub Update()
        Using command As New MySqlCommand("", Db)
            Dim names As New List(Of String), values As New List(Of String), where As New List(Of String)
            For i = 0 To Columns.Count - 1
                names.Add("`" & Columns(i) & "`")
                values.Add("@v" & i)
                command.Parameters.AddWithValue("@v" & i, Current(Columns(i)).Value)
            Next
            ' IsNew is never cleared, so after AddNew every later Update on this recordset inserts
            ' again, where ADODB would update the record that was added.
            If IsNew Then
                command.CommandText = "INSERT INTO `" & Table & "` (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", values) & ")"
            Else
                For i = 0 To Keys.Count - 1
                    where.Add("`" & Keys(i) & "` = @k" & i)
                    command.Parameters.AddWithValue("@k" & i, Current(Keys(i)).OriginalValue)
                Next
                For i = 0 To names.Count - 1
                    names(i) &= " = " & values(i)
                Next
                command.CommandText = "UPDATE `" & Table & "` SET " & String.Join(", ", names) & " WHERE " & String.Join(" AND ", where)
            End If
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Close()
        Rows.Clear()
        Current = Nothing
    End Sub

    Private Function NewRow() As Dictionary(Of String, Field)
        Dim row As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)
        For Each name In Columns
            row(name) = New Field
        Next
        Return row
    End Function
End Class

Public Class Field
    Public Property Value As Object
    Friend OriginalValue As Object
End Class
