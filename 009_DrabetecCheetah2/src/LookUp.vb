' Loads key–value tables from SQLite queries into dictionaries and groups them by name, so a value
' can be translated by table name and key. A lookup that misses returns the key itself, so callers
' get the raw key when no translation exists.
Imports System.Collections.Generic
Imports System.Data
Imports Mono.Data.Sqlite

Public Class LookUp
  Inherits Dictionary(Of Object, Object)

  Public Name As String
  ''' <summary>
  ''' Any failure reading the base dictionary, such as a missing key, returns the key itself instead
  ''' of throwing.
  ''' </summary>
  Default Overloads ReadOnly Property Item(Key As Object) As Object
    Get
      Dim Ret As Object
      Try
        Ret = (MyBase.Item(Key))
      Catch ex As Exception
        Ret = Key
      End Try
      Return Ret
    End Get
  End Property
  Public Sub New(Name As String, Conn As SqliteConnection, Sql As String)
    GetLookUp(Name, Conn, Sql)
  End Sub
  ''' <summary>
  ''' Clears the dictionary, then refills it from the first two columns of each row. A repeated key
  ''' makes Add throw partway through, leaving the earlier rows loaded.
  ''' </summary>
  Public Sub GetLookUp(Name As String, Conn As SqliteConnection, Sql As String)
    Me.Name = Name
    Me.Clear()
    Using Com = New SqliteCommand(Sql, Conn)
      Using Row = Com.ExecuteReader
        While Row.Read
          Me.Add(Row.GetValue(0), Row.GetValue(1))
        End While
      End Using
    End Using
  End Sub
  Public Function ToList() As ArrayList
    Return New ArrayList(Me)
  End Function
  Public Function ToDataTable() As DataTable
    Dim Counter As Integer
    Counter = 0
    ToDataTable = New DataTable
    With ToDataTable
      .Columns.Add("Key")
      .Columns.Add("Value")
      For Each RowItem In Me
        ' Column types are set from the first entry only, before any row exists, because a
        ' column's DataType cannot change once the table holds data.
        If Counter = 0 Then
          .Columns(0).DataType = RowItem.Key.GetType
          .Columns(1).DataType = RowItem.Value.GetType
        End If
        Dim DataRow As DataRow
        DataRow = ToDataTable.NewRow()
        DataRow(0) = RowItem.Key
        DataRow(1) = RowItem.Value
        ToDataTable.Rows.Add(DataRow)
        Counter += 1
      Next
    End With
  End Function
End Class

Public Class LookUps
  Inherits Dictionary(Of String, LookUp)

  ''' <summary>
  ''' An unknown Name throws from the base dictionary; the Nothing check only covers a name stored
  ''' with a Nothing lookup.
  ''' </summary>
  Default Overloads ReadOnly Property Item(Name As String, Key As Object) As Object
    Get
      Dim LookUp As LookUp = (MyBase.Item(Name))
      If LookUp Is Nothing Then Return Nothing
      Return LookUp.Item(Key)
    End Get
  End Property

  ''' <summary>
  ''' Keys each lookup by its own Name; a name already present makes the base Add throw.
  ''' </summary>
  Public Overloads Sub Add(LookUp As LookUp)
    If String.IsNullOrEmpty(LookUp.Name) Then Throw New Exception("A name must be defined for a lookup.")
    MyBase.Add(LookUp.Name, LookUp)
  End Sub
  Public Sub New()

  End Sub
End Class
