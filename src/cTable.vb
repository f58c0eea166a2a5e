' A field of a table: its values in the row being drawn or saved, and how a grid shows it.
Public Class cField
    Public TblVar As String
    Public FldVar As String ' its name in the pages and the form (x{n}_FldVar)
    Public FldName As String ' its column
    Public Visible As Boolean = True
    Public [ReadOnly] As Boolean
    Public Editable As Boolean ' an input of the grid, saved from the form
    Public IsHtml As Boolean ' rich text, shown as it is
    Public IsCheckbox As Boolean ' "1" when ticked, else 0
    Public LookupSql As String ' SELECT value, text FROM ...
    Public DateFormat As Integer ' 0, or the ew_FormatDateTime format of a date
    Public CurrentValue As Object
    Public OldValue As Object
    Public SessionValue As Object
    Public EditValue As Object
    Public ViewValue As Object
    Public Sort As String = ""
    Public FldErrMsg As String = ""
    Public CellAttributes As String = ""
    Public ViewAttributes As String = ""
    Public EditAttributes As String = ""
    Private Lookup As ArrayList

    Public Sub New(tblVar As String, fldVar As String, fldName As String)
        Me.TblVar = tblVar
        Me.FldVar = fldVar
        Me.FldName = fldName
    End Sub

    Public ReadOnly Property FldCaption As String
        Get
            Return AspNetMaker9_Travel_System_Centralized.Language.Phrase(TblVar & "." & FldVar)
        End Get
    End Property

    Public ReadOnly Property ListViewValue As String
        Get
            Return If(AspNetMaker9_Travel_System_Centralized.ew_Empty(ViewValue), "&nbsp;", Convert.ToString(ViewValue))
        End Get
    End Property

    ' The value to store: an empty value is NULL
    Public ReadOnly Property DbValue As Object
        Get
            If IsCheckbox Then Return If(AspNetMaker9_Travel_System_Centralized.ew_SameStr(CurrentValue, "1"), 1, 0)
            Return If(AspNetMaker9_Travel_System_Centralized.ew_Empty(CurrentValue), DBNull.Value, CurrentValue)
        End Get
    End Property

    ' The lookup's options (item 0 the value, item 1 the text), read once, after a "Please select" option
    Public Function LookupList() As ArrayList
        If Lookup Is Nothing Then
            Lookup = New ArrayList From {LookupOption("", AspNetMaker9_Travel_System_Centralized.Language.Phrase("PleaseSelect"))}
            Using conn As DbConnection = AspNetMaker9_Travel_System_Centralized.ew_Connect(), cmd As DbCommand = conn.CreateCommand()
                cmd.CommandText = LookupSql
                Using reader As DbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Lookup.Add(LookupOption(Convert.ToString(reader(0)), AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(reader(1))))
                    End While
                End Using
            End Using
        End If
        Return Lookup
    End Function

    Private Shared Function LookupOption(value As String, text As String) As OrderedDictionary
        Return New OrderedDictionary From {{"value", value}, {"text", text}}
    End Function

    ' Sets ViewValue from CurrentValue and, for an input row, EditValue
    Public Sub Render(input As Boolean)
        ViewValue = CurrentValue
        If LookupSql IsNot Nothing Then
            ViewValue = AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CurrentValue) ' a value that no option matches shows as text
            For Each item As OrderedDictionary In LookupList()
                If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CurrentValue) AndAlso AspNetMaker9_Travel_System_Centralized.ew_SameStr(item(0), CurrentValue) Then ViewValue = item(1)
            Next
        ElseIf DateFormat > 0 Then
            ViewValue = AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CurrentValue, DateFormat)
        ElseIf Not IsHtml Then
            ViewValue = AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CurrentValue)
        End If
        If input Then EditValue = If(LookupSql Is Nothing, CObj(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CurrentValue)), LookupList())
    End Sub
End Class

' A table of the database: its fields, the state of the grid action and the row being drawn, and
' the SQL that reads and saves its rows.
Public Class cTable
    Public TableVar As String
    Public Fields As New List(Of cField)
    Public KeyField As cField
    Public MasterKey As cField
    Public CurrentAction As String = "" ' "gridadd", "gridedit", "F" (confirm), or "" (view)
    Public CurrentMode As String = "" ' "add", "copy", "edit", or "" (view)
    Public CurrentFilter As String = ""
    Public Export As String = ""
    Public RowType As Integer ' 1 view, 2 add, 3 edit
    Public RowAttrs As New ListDictionary
    Public CssClass As String = ""
    Public CssStyle As String = ""
    Public AllowAddDeleteRow As Boolean = True
    Public GridAddRowCount As Integer = 3
    Public EventCancelled As Boolean
    Public TableCustomInnerHtml As String = ""

    Public Sub New(tableVar As String)
        Me.TableVar = tableVar
    End Sub

    Protected Function AddField(fldVar As String, Optional fldName As String = Nothing) As cField
        Dim fld As New cField(TableVar, fldVar, If(fldName, fldVar))
        Fields.Add(fld)
        Return fld
    End Function

    Public Function FieldByName(fldName As String) As cField
        Return Fields.Find(Function(fld) fld.FldName = fldName)
    End Function

    Public ReadOnly Property TableCaption As String
        Get
            Return AspNetMaker9_Travel_System_Centralized.Language.Phrase(TableVar)
        End Get
    End Property

    ' The grids are not sortable: no sort link for any field
    Public Function SortUrl(fld As cField) As String
        Return ""
    End Function

    Public Sub ResetAttrs()
        RowAttrs.Clear()
    End Sub

    Public ReadOnly Property RowAttributes As String
        Get
            Dim html As String = ""
            Dim cls As String = AspNetMaker9_Travel_System_Centralized.ew_AppendClass(CssClass, Convert.ToString(RowAttrs("class")))
            If cls <> "" Then html &= " class=""" & cls & """"
            If CssStyle <> "" Then html &= " style=""" & CssStyle & """"
            For Each key As String In RowAttrs.Keys
                If key <> "class" Then html &= " " & key & "=""" & AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(RowAttrs(key)) & """"
            Next
            Return html
        End Get
    End Property

    ' The rows of the master record, in the order they were added
    Public Function SelectCommand(conn As DbConnection) As DbCommand
        Dim where As String = "[" & MasterKey.FldName & "] = @p0"
        If CurrentFilter <> "" Then where &= " AND (" & CurrentFilter & ")"
        Return Command(conn, "SELECT * FROM [" & TableVar & "] WHERE " & where & " ORDER BY [" & KeyField.FldName & "]", New Object() {MasterKey.SessionValue})
    End Function

    ' Inserts the row in CurrentValue under the master key, with Date_Add/UserID_Add where the table has them
    Public Sub Insert(conn As DbConnection, tx As DbTransaction)
        Dim columns As New List(Of String), values As New List(Of Object)
        AddSavedColumns(columns, values, "_Add")
        columns.Add(MasterKey.FldName) : values.Add(MasterKey.SessionValue)
        Dim names As String = String.Join(", ", columns.Select(Function(c) "[" & c & "]"))
        Dim params As String = String.Join(", ", columns.Select(Function(c, i) "@p" & i))
        Execute(conn, tx, "INSERT INTO [" & TableVar & "] (" & names & ") VALUES (" & params & ")", values)
    End Sub

    ' Updates the row whose key is in KeyField.CurrentValue when one of its inputs changed, with
    ' Date_Edit/UserID_Edit where the table has them
    Public Sub Update(conn As DbConnection, tx As DbTransaction)
        Dim columns As New List(Of String), values As New List(Of Object)
        AddSavedColumns(columns, values, "_Edit")
        Dim sets As String = String.Join(", ", columns.Select(Function(c, i) "[" & c & "] = @p" & i))
        Dim unchanged As String = String.Join(" AND ", Fields.Where(Function(fld) fld.Editable).Select(Function(fld, i) "[" & fld.FldName & "] IS @p" & i))
        values.Add(KeyField.CurrentValue) : values.Add(MasterKey.SessionValue)
        Execute(conn, tx, "UPDATE [" & TableVar & "] SET " & sets & " WHERE [" & KeyField.FldName & "] = @p" & columns.Count & " AND [" & MasterKey.FldName & "] = @p" & (columns.Count + 1) & " AND NOT (" & unchanged & ")", values)
    End Sub

    Public Sub Delete(conn As DbConnection, tx As DbTransaction)
        Execute(conn, tx, "DELETE FROM [" & TableVar & "] WHERE [" & KeyField.FldName & "] = @p0 AND [" & MasterKey.FldName & "] = @p1", New List(Of Object) From {KeyField.CurrentValue, MasterKey.SessionValue})
    End Sub

    ' The inputs of the row, then Date{suffix} and UserID{suffix} where the table has them
    Private Sub AddSavedColumns(columns As List(Of String), values As List(Of Object), suffix As String)
        For Each fld As cField In Fields
            If fld.Editable Then columns.Add(fld.FldName) : values.Add(fld.DbValue)
        Next
        If FieldByName("Date" & suffix) IsNot Nothing Then columns.Add("Date" & suffix) : values.Add(DateTime.Now)
        If FieldByName("UserID" & suffix) IsNot Nothing Then columns.Add("UserID" & suffix) : values.Add(AspNetMaker9_Travel_System_Centralized.Security.CurrentUserID)
    End Sub

    Private Shared Sub Execute(conn As DbConnection, tx As DbTransaction, sql As String, values As List(Of Object))
        Using cmd As DbCommand = Command(conn, sql, values.ToArray())
            cmd.Transaction = tx
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' A command whose values are the parameters @p0, @p1, ...
    Private Shared Function Command(conn As DbConnection, sql As String, values As Object()) As DbCommand
        Dim cmd As DbCommand = conn.CreateCommand()
        cmd.CommandText = sql
        For i As Integer = 0 To values.Length - 1
            Dim param As DbParameter = cmd.CreateParameter()
            param.ParameterName = "@p" & i
            param.Value = If(values(i), DBNull.Value)
            cmd.Parameters.Add(param)
        Next
        Return cmd
    End Function
End Class

' A dictionary table: the texts of one master record, a row per language, with the key DictionaryID
Public Class cDictionaryTable
    Inherits cTable
    Public DictionaryID As cField
    Public LanguageID As cField

    Public Sub New(tableVar As String, masterKey As String, masterLookupSql As String)
        MyBase.New(tableVar)
        DictionaryID = AddField("DictionaryID")
        KeyField = DictionaryID
        Me.MasterKey = AddField(masterKey)
        Me.MasterKey.LookupSql = masterLookupSql
        LanguageID = AddText("LanguageID")
        LanguageID.LookupSql = "SELECT LanguageID, Name FROM Languages ORDER BY LanguageID"
    End Sub

    ' An input of the grid
    Protected Function AddText(fldVar As String, Optional fldName As String = Nothing) As cField
        Dim fld As cField = AddField(fldVar, fldName)
        fld.Editable = True
        Return fld
    End Function

    ' A date column shown as dd/mm/yyyy hh:mm:ss
    Protected Function AddDate(fldVar As String) As cField
        Dim fld As cField = AddField(fldVar)
        fld.DateFormat = 11
        Return fld
    End Function
End Class
