Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Mono.Data.Sqlite

''' <summary>
''' The program's texts in the user's language (setting Language). The lexicon is the table
''' tLexicon of the fan database: a row per text, keyed by fDesktopLabel ("form.control", or
''' "form" for a form's caption, or a dialog key such as "dlgNewLicenceKey"), with the design
''' text in fWord and one column per language, named by tLexiconLanguage.fExportColumnName.
''' A text with no entry for the language keeps the text the form was designed with.
''' </summary>
Public Class clsLanguageEngine

    Private Const FromDesign As String = "+|+"
    Private Const SpreadsheetNs As String = "urn:schemas-microsoft-com:office:spreadsheet"

    Private Shared Lexicon As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>The design text of every key met so far, kept across language changes.</summary>
    Private Shared ReadOnly DesignTexts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Set when the language has changed and the open forms still show the old one.</summary>
    Public Shared LanguageUpdate As Boolean = False

    ''' <summary>Loads the lexicon of the language in the settings.</summary>
    Public Shared Sub InitialiseLanguageEngine()
        Dim texts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using connection As SqliteConnection = OpenDatabase()
            Dim column As String = LanguageColumn(connection, My.Settings.Language)
            If column IsNot Nothing AndAlso LexiconColumns(connection).Contains(column) Then
                Using command As New SqliteCommand("SELECT fDesktopLabel, """ & column & """ FROM tLexicon", connection)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            If Not reader.IsDBNull(0) AndAlso Not reader.IsDBNull(1) AndAlso reader.GetString(1) <> "" Then texts(reader.GetString(0)) = reader.GetString(1)
                        End While
                    End Using
                End Using
            End If
        End Using
        Lexicon = texts
    End Sub

    ''' <summary>
    ''' The text of a key in the current language, else Default; the default "+|+" stands for the
    ''' design text of the control the key names (recorded by ProcessLanguage).
    ''' </summary>
    Public Shared Function Lang(ByVal Key As String, ByVal [Default] As String) As String
        Dim text As String = Nothing
        If Lexicon.TryGetValue(Key, text) Then Return text
        If [Default] = FromDesign AndAlso DesignTexts.TryGetValue(Key, text) Then Return text
        Return [Default]
    End Function

    ''' <summary>Puts a form's (or report's) controls, menu items, columns and LangText fields in the current language.</summary>
    Public Shared Sub ProcessLanguage(ByVal Target As Object)
        For Each item As LanguageItem In Items(Target)
            If Not DesignTexts.ContainsKey(item.Key) Then DesignTexts(item.Key) = item.Text
            item.Text = Lang(item.Key, DesignTexts(item.Key))
        Next
    End Sub

    ''' <summary>Puts every open form in the current language, through its own UpdateLanguages where it has one.</summary>
    Public Shared Sub UpdateForms()
        For Each form As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            Dim update As MethodInfo = form.GetType().GetMethod("UpdateLanguages", Type.EmptyTypes)
            If update IsNot Nothing Then
                update.Invoke(form, Nothing)
            Else
                ProcessLanguage(form)
            End If
        Next
        LanguageUpdate = False
    End Sub

    ''' <summary>
    ''' Writes the texts of the given forms and reports as an XML Excel spreadsheet: a row per key
    ''' with its design text (fWord) and its text in each language of tLexiconLanguage.
    ''' </summary>
    Public Shared Sub CreateLanguageExport(ByVal Objects() As Object, ByVal FileName As String)
        Using connection As SqliteConnection = OpenDatabase()
            Dim languages As List(Of String) = LanguageColumns(connection)
            Dim present As List(Of String) = LexiconColumns(connection)
            Dim stored As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
            For Each language As String In languages
                stored(language) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                If Not present.Contains(language) Then Continue For
                Using command As New SqliteCommand("SELECT fDesktopLabel, """ & language & """ FROM tLexicon", connection)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            If Not reader.IsDBNull(0) AndAlso Not reader.IsDBNull(1) Then stored(language)(reader.GetString(0)) = reader.GetString(1)
                        End While
                    End Using
                End Using
            Next

            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            Using writer As XmlWriter = XmlWriter.Create(FileName, settings)
                writer.WriteStartDocument()
                writer.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                writer.WriteStartElement("Workbook", SpreadsheetNs)
                writer.WriteAttributeString("xmlns", "ss", Nothing, SpreadsheetNs)
                writer.WriteStartElement("Worksheet", SpreadsheetNs)
                writer.WriteAttributeString("Name", SpreadsheetNs, "Lexicon")
                writer.WriteStartElement("Table", SpreadsheetNs)
                Dim header As New List(Of String)({"fDesktopLabel", "fWord"})
                header.AddRange(languages)
                WriteRow(writer, header)
                Dim written As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each target As Object In Objects
                    For Each item As LanguageItem In Items(target)
                        If Not written.Add(item.Key) Then Continue For
                        Dim design As String = Nothing
                        If Not DesignTexts.TryGetValue(item.Key, design) Then design = item.Text
                        Dim row As New List(Of String)({item.Key, design})
                        For Each language As String In languages
                            Dim text As String = Nothing
                            stored(language).TryGetValue(item.Key, text)
                            row.Add(text)
                        Next
                        WriteRow(writer, row)
                    Next
                Next
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads a spreadsheet written by CreateLanguageExport (and filled in) into the lexicon: each
    ''' row's design text and its text in every language column the spreadsheet holds. The
    ''' lexicon is then reloaded and the open forms updated.
    ''' </summary>
    Public Shared Sub ImportLanguages(ByVal FileName As String)
        Dim document As New XmlDocument()
        document.Load(FileName)
        Dim names As New XmlNamespaceManager(document.NameTable)
        names.AddNamespace("ss", SpreadsheetNs)
        Dim rows As New List(Of List(Of String))
        For Each rowNode As XmlNode In document.SelectNodes("//ss:Worksheet[1]/ss:Table/ss:Row", names)
            Dim row As New List(Of String)
            For Each cell As XmlElement In rowNode.SelectNodes("ss:Cell", names)
                ' A cell may skip empty columns by giving its own column number.
                Dim index As String = cell.GetAttribute("Index", SpreadsheetNs)
                If index <> "" Then
                    While row.Count < CInt(index) - 1
                        row.Add(Nothing)
                    End While
                End If
                row.Add(cell.InnerText)
            Next
            rows.Add(row)
        Next
        If rows.Count = 0 Then Return

        Using connection As SqliteConnection = OpenDatabase()
            Dim header As List(Of String) = rows(0)
            Dim languages As List(Of String) = LanguageColumns(connection)
            Dim present As List(Of String) = LexiconColumns(connection)
            Using transaction As SqliteTransaction = connection.BeginTransaction()
                ' Only the language columns tLexiconLanguage names are taken from the sheet.
                Dim columns As New List(Of Integer)
                For i As Integer = 0 To header.Count - 1
                    If languages.Contains(header(i)) Then
                        columns.Add(i)
                        If Not present.Contains(header(i)) Then
                            Using command As New SqliteCommand("ALTER TABLE tLexicon ADD COLUMN """ & header(i) & """ NVARCHAR(255)", connection, transaction)
                                command.ExecuteNonQuery()
                            End Using
                        End If
                    End If
                Next
                Dim keyColumn As Integer = header.IndexOf("fDesktopLabel")
                Dim wordColumn As Integer = header.IndexOf("fWord")
                For r As Integer = 1 To rows.Count - 1
                    Dim row As List(Of String) = rows(r)
                    Dim key As String = Cell(row, keyColumn)
                    If String.IsNullOrEmpty(key) Then Continue For
                    Using command As New SqliteCommand("SELECT COUNT(*) FROM tLexicon WHERE fDesktopLabel = ?", connection, transaction)
                        command.Parameters.Add(New SqliteParameter With {.Value = key})
                        If CLng(command.ExecuteScalar()) = 0 Then
                            Using insert As New SqliteCommand("INSERT INTO tLexicon (fDesktopLabel) VALUES (?)", connection, transaction)
                                insert.Parameters.Add(New SqliteParameter With {.Value = key})
                                insert.ExecuteNonQuery()
                            End Using
                        End If
                    End Using
                    Dim assignments As New List(Of String)
                    Dim values As New List(Of Object)
                    If wordColumn >= 0 Then
                        assignments.Add("fWord = ?")
                        values.Add(If(CObj(Cell(row, wordColumn)), DBNull.Value))
                    End If
                    For Each c As Integer In columns
                        assignments.Add("""" & header(c) & """ = ?")
                        values.Add(If(CObj(Cell(row, c)), DBNull.Value))
                    Next
                    If assignments.Count = 0 Then Continue For
                    Using command As New SqliteCommand("UPDATE tLexicon SET " & String.Join(", ", assignments) & " WHERE fDesktopLabel = ?", connection, transaction)
                        For Each value As Object In values
                            command.Parameters.Add(New SqliteParameter With {.Value = value})
                        Next
                        command.Parameters.Add(New SqliteParameter With {.Value = key})
                        command.ExecuteNonQuery()
                    End Using
                Next
                transaction.Commit()
            End Using
        End Using
        InitialiseLanguageEngine()
        UpdateForms()
    End Sub

#Region "Helpers"

    Private Shared Function OpenDatabase() As SqliteConnection
        Dim connection As New SqliteConnection(Global.Drabetec.Cheetah2.ObnoNia.My.MySettings.Default.ConnectionString)
        connection.Open()
        Return connection
    End Function

    ''' <summary>The lexicon column of a language, or Nothing for an unknown language.</summary>
    Private Shared Function LanguageColumn(ByVal Connection As SqliteConnection, ByVal LanguageKey As Integer) As String
        Using command As New SqliteCommand("SELECT fExportColumnName FROM tLexiconLanguage WHERE fLanguageKey = ?", Connection)
            command.Parameters.Add(New SqliteParameter With {.Value = LanguageKey})
            Dim result As Object = command.ExecuteScalar()
            If result Is Nothing OrElse IsDBNull(result) Then Return Nothing
            Return CStr(result)
        End Using
    End Function

    Private Shared Function LanguageColumns(ByVal Connection As SqliteConnection) As List(Of String)
        Dim columns As New List(Of String)
        Using command As New SqliteCommand("SELECT fExportColumnName FROM tLexiconLanguage ORDER BY fLanguageKey", Connection)
            Using reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    If Not reader.IsDBNull(0) Then columns.Add(reader.GetString(0))
                End While
            End Using
        End Using
        Return columns
    End Function

    Private Shared Function LexiconColumns(ByVal Connection As SqliteConnection) As List(Of String)
        Dim columns As New List(Of String)
        Using command As New SqliteCommand("PRAGMA table_info(tLexicon)", Connection)
            Using reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    columns.Add(CStr(reader("name")))
                End While
            End Using
        End Using
        Return columns
    End Function

    Private Shared Function Cell(ByVal Row As List(Of String), ByVal Index As Integer) As String
        If Index < 0 OrElse Index >= Row.Count Then Return Nothing
        Return Row(Index)
    End Function

    Private Shared Sub WriteRow(ByVal Writer As XmlWriter, ByVal Values As List(Of String))
        Writer.WriteStartElement("Row", SpreadsheetNs)
        For Each value As String In Values
            Writer.WriteStartElement("Cell", SpreadsheetNs)
            Writer.WriteStartElement("Data", SpreadsheetNs)
            Writer.WriteAttributeString("Type", SpreadsheetNs, "String")
            Writer.WriteString(If(value, ""))
            Writer.WriteEndElement()
            Writer.WriteEndElement()
        Next
        Writer.WriteEndElement()
    End Sub

    ''' <summary>A text of a form or report that the lexicon can replace.</summary>
    Private Class LanguageItem
        Public Key As String
        Public Target As Object
        Public [Property] As PropertyInfo
        Public Property Text() As String
            Get
                Return CStr([Property].GetValue(Target, Nothing))
            End Get
            Set(ByVal value As String)
                [Property].SetValue(Target, value, Nothing)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The texts of a form or report: its caption, the Caption of its menu items and columns, the
    ''' caption of its check boxes, the Text of its labels, buttons, groups and pages (not of
    ''' editors, whose text is their value), and its public LangText fields, all non-empty.
    ''' </summary>
    Private Shared Function Items(ByVal Target As Object) As List(Of LanguageItem)
        Dim result As New List(Of LanguageItem)
        Dim formName As String = CStr(CallByName(Target, "Name", CallType.Get))
        If String.IsNullOrEmpty(formName) Then formName = Target.GetType().Name
        If TypeOf Target Is Form Then AddItem(result, formName, Target, "Text")
        Dim type As Type = Target.GetType()
        While type IsNot Nothing AndAlso type.Assembly Is GetType(clsLanguageEngine).Assembly
            For Each field As FieldInfo In type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                Dim value As Object = field.GetValue(Target)
                If value Is Nothing OrElse value Is Target OrElse TypeOf value Is Form Then Continue For
                If TypeOf value Is LangText Then
                    AddItem(result, formName & "." & DirectCast(value, LangText).Name, value, "Text")
                    Continue For
                End If
                Dim nameProperty As PropertyInfo = value.GetType().GetProperty("Name", GetType(String))
                If nameProperty Is Nothing Then Continue For
                Dim name As String = CStr(nameProperty.GetValue(value, Nothing))
                If String.IsNullOrEmpty(name) Then name = field.Name.TrimStart("_"c)
                Dim key As String = formName & "." & name
                If AddItem(result, key, value, "Caption") Then Continue For
                Dim properties As PropertyInfo = value.GetType().GetProperty("Properties")
                If properties IsNot Nothing AndAlso properties.GetIndexParameters().Length = 0 AndAlso AddItem(result, key, properties.GetValue(value, Nothing), "Caption") Then Continue For
                If value.GetType().GetProperty("EditValue") IsNot Nothing OrElse TypeOf value Is TextBoxBase OrElse TypeOf value Is ListControl OrElse TypeOf value Is UpDownBase Then Continue For
                AddItem(result, key, value, "Text")
            Next
            type = type.BaseType
        End While
        Return result
    End Function

    Private Shared Function AddItem(ByVal Items As List(Of LanguageItem), ByVal Key As String, ByVal Target As Object, ByVal PropertyName As String) As Boolean
        If Target Is Nothing Then Return False
        Dim [property] As PropertyInfo = Nothing
        Try
            [property] = Target.GetType().GetProperty(PropertyName, GetType(String))
        Catch ex As AmbiguousMatchException
            [property] = Target.GetType().GetProperty(PropertyName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
        End Try
        If [property] Is Nothing OrElse Not [property].CanWrite OrElse [property].GetIndexParameters().Length > 0 Then Return False
        Dim item As New LanguageItem With {.Key = Key, .Target = Target, .[Property] = [property]}
        If String.IsNullOrEmpty(item.Text) Then Return False
        Items.Add(item)
        Return True
    End Function

#End Region

End Class
