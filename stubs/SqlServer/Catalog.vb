' Stand-in for Microsoft SQL Server, for tests and local runs: what the stand-in knows of the
' database's objects. Tables keep their declared T-SQL column types in the side table
' __tsql_columns; procedures, functions, views, synonyms and table types keep their T-SQL text in __tsql_modules.
Imports Microsoft.Data.Sqlite

Public Class ColumnInfo
    Public Name As String
    Public Type As TType
    Public IsIdentity As Boolean
End Class

Public Class TableInfo
    Public Name As String              ' the SQLite table name ("Foo", "rh.Foo", "#tmp")
    Public Columns As New List(Of ColumnInfo)
    Public IdentityIsRowid As Boolean
    Public IsTemp As Boolean
    Public Function Find(col As String) As ColumnInfo
        For Each c In Columns
            If String.Equals(c.Name, col, StringComparison.OrdinalIgnoreCase) Then Return c
        Next
        Return Nothing
    End Function
    Public ReadOnly Property Identity As ColumnInfo
        Get
            Return Columns.FirstOrDefault(Function(c) c.IsIdentity)
        End Get
    End Property
End Class

Public Class ModuleInfo
    Public Name As String
    Public Kind As String   ' P procedure, FN function, TT table type, V view, SN synonym
    Public Text As String
    Public Parsed As Object
End Class

Public Module Catalog
    Private ReadOnly Tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Modules As New Dictionary(Of String, ModuleInfo)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Gate As New Object()
    Public DbPath As String

    ''' <summary>T-SQL object name as the stand-in keeps it: dbo. dropped, other schemas kept as part of the name.</summary>
    Public Function ObjectName(schema As String, name As String) As String
        If String.IsNullOrEmpty(schema) OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase) Then Return name
        Return schema & "." & name
    End Function

    ''' <summary>Parses "[dbo].[x]", "rh.x", "db.dbo.x" into the kept name.</summary>
    Public Function NameOf2(text As String) As String
        Dim parts = New List(Of String)
        For Each p In text.Split("."c)
            parts.Add(p.Trim().Trim("["c, "]"c, """"c))
        Next
        If parts.Count = 1 Then Return parts(0)
        Return ObjectName(parts(parts.Count - 2), parts(parts.Count - 1))
    End Function

    Public Sub EnsureSideTables(c As SqliteConnection)
        Using cmd = c.CreateCommand()
            cmd.CommandText = "CREATE TABLE IF NOT EXISTS __tsql_columns (tbl TEXT COLLATE NOCASE, ord INTEGER, col TEXT, type TEXT, ident INTEGER, rowid_ident INTEGER, PRIMARY KEY (tbl, ord));" &
                              "CREATE TABLE IF NOT EXISTS __tsql_modules (name TEXT COLLATE NOCASE PRIMARY KEY, kind TEXT, body TEXT);"
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Load(c As SqliteConnection)
        SyncLock Gate
            Tables.Clear() : Modules.Clear()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "SELECT tbl, col, type, ident, rowid_ident FROM __tsql_columns ORDER BY tbl, ord"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim t As TableInfo = Nothing
                        If Not Tables.TryGetValue(r.GetString(0), t) Then
                            t = New TableInfo With {.Name = r.GetString(0)}
                            Tables(t.Name) = t
                        End If
                        t.Columns.Add(New ColumnInfo With {.Name = r.GetString(1), .Type = TType.Parse(r.GetString(2)), .IsIdentity = r.GetInt64(3) <> 0})
                        If r.GetInt64(4) <> 0 Then t.IdentityIsRowid = True
                    End While
                End Using
                cmd.CommandText = "SELECT name, kind, body FROM __tsql_modules"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Modules(r.GetString(0)) = New ModuleInfo With {.Name = r.GetString(0), .Kind = r.GetString(1), .Text = r.GetString(2)}
                    End While
                End Using
            End Using
        End SyncLock
    End Sub

    Public Function GetTable(name As String) As TableInfo
        SyncLock Gate
            Dim t As TableInfo = Nothing
            Tables.TryGetValue(name, t)
            Return t
        End SyncLock
    End Function

    Public Sub SaveTable(s As SqlSession, t As TableInfo)
        If t.IsTemp Then Return
        SyncLock Gate
            Tables(t.Name) = t
        End SyncLock
        s.Exec("DELETE FROM __tsql_columns WHERE tbl = ?1", t.Name)
        For i = 0 To t.Columns.Count - 1
            Dim c = t.Columns(i)
            s.Exec("INSERT INTO __tsql_columns VALUES (?1, ?2, ?3, ?4, ?5, ?6)", t.Name, CLng(i), c.Name, c.Type.ToString(), If(c.IsIdentity, 1L, 0L), If(c.IsIdentity AndAlso t.IdentityIsRowid, 1L, 0L))
        Next
    End Sub

    Public Sub DropTable(s As SqlSession, name As String)
        SyncLock Gate
            Tables.Remove(name)
        End SyncLock
        s.Exec("DELETE FROM __tsql_columns WHERE tbl = ?1", name)
    End Sub

    ''' <summary>Rolls the in-memory catalog back to what the file holds (after a ROLLBACK).</summary>
    Public Sub Reload(s As SqlSession)
        Load(s.Conn)
    End Sub

    Public Function GetModule(name As String) As ModuleInfo
        SyncLock Gate
            Dim m As ModuleInfo = Nothing
            Modules.TryGetValue(name, m)
            Return m
        End SyncLock
    End Function

    ''' <summary>The object a synonym (kind SN, its text the target's kept name) stands for; other names as they are.</summary>
    Public Function Resolve(name As String) As String
        Dim m = GetModule(name)
        Return If(m IsNot Nothing AndAlso m.Kind = "SN", m.Text, name)
    End Function

    Public Sub SaveModule(s As SqlSession, name As String, kind As String, text As String)
        s.Exec("INSERT OR REPLACE INTO __tsql_modules VALUES (?1, ?2, ?3)", name, kind, text)
        SyncLock Gate
            Modules(name) = New ModuleInfo With {.Name = name, .Kind = kind, .Text = text}
        End SyncLock
    End Sub

    Public Sub DropModule(s As SqlSession, name As String)
        s.Exec("DELETE FROM __tsql_modules WHERE name = ?1", name)
        SyncLock Gate
            Modules.Remove(name)
        End SyncLock
    End Sub
End Module
