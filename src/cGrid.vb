' The page object of a dictionary grid: it reads the master key and the mode from the request,
' handles a post of its own grid (confirm, save, cancel) and gives the compiled page the rows.
Public Class cGrid
    Public Page As AspNetMaker9_Travel_System_Centralized
    Public Table As cTable
    Public PageObjName As String
    Public RowIndex As Object = ""
    Public RowAction As String = ""
    Public RowOldKey As String = ""
    Public Recordset As DbDataReader
    Public StartRec, StopRec, DisplayRecs, TotalRecs, KeyCount, RowCnt, RecCnt, EditRowCnt As Integer
    Public ListOptions As New cListOptions
    Public SuccessMessage As String = ""
    Public FailureMessage As String = ""
    ' Hidden key and action of the rows that the page draws without them (action "F", deleted rows)
    Private ReadOnly HiddenKeys As New StringBuilder

    Public Sub New(page As AspNetMaker9_Travel_System_Centralized, table As cTable)
        Me.Page = page
        Me.Table = table
        PageObjName = table.TableVar & "_grid"
    End Sub

    Public Sub Page_Init()
        Page.ObjForm = New cFormObj
        ' The hosting page shows the buttons that fit this grid's action
        Dim host As DictionaryGridHost = TryCast(AspNetMaker9_Travel_System_Centralized.MasterPage, DictionaryGridHost)
        If host IsNot Nothing Then host.Grid = Me
    End Sub

    ' The master key and the mode come from the query string (?{master key}=..&mode=add|copy|edit).
    ' A post of this grid is first shown to confirm ("F"); "confirm" saves it and "cancel" returns
    ' to the editable grid with the posted values.
    Public Sub Page_Main()
        Dim query As NameValueCollection = HttpContext.Current.Request.QueryString
        Table.MasterKey.SessionValue = query(Table.MasterKey.FldVar)
        Table.CurrentMode = If(query("mode"), "")
        Select Case Table.CurrentMode
            Case "add", "copy"
                Table.CurrentAction = "gridadd"
            Case "edit"
                Table.CurrentAction = "gridedit"
            Case Else
                Table.CurrentMode = ""
        End Select
        Dim form As cFormObj = Page.ObjForm
        If Table.CurrentAction = "" OrElse Convert.ToString(form.GetValue("detailpage")) <> PageObjName Then Return
        Select Case Convert.ToString(form.GetValue("a_confirm"))
            Case "confirm"
                If SaveGrid(Convert.ToString(form.GetValue("a_list")) = "gridupdate") Then
                    Table.CurrentAction = ""
                    Table.CurrentMode = ""
                Else
                    Table.EventCancelled = True
                End If
            Case "cancel"
                Table.EventCancelled = True
            Case Else
                Table.CurrentAction = "F"
        End Select
    End Sub

    ' Saves the posted rows in one transaction: inserts the new rows that are not blank, and for
    ' an update grid updates the others and deletes those marked "delete".
    Private Function SaveGrid(update As Boolean) As Boolean
        Dim form As cFormObj = Page.ObjForm
        Using conn As DbConnection = AspNetMaker9_Travel_System_Centralized.ew_Connect(), tx As DbTransaction = conn.BeginTransaction()
            Try
                Dim rows As Integer = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(form.GetValue("key_count"))
                For i As Integer = 1 To rows
                    RestoreCurrentRowFormValues(i)
                    Dim action As String = Convert.ToString(form.GetValue("k_action"))
                    If action = "delete" AndAlso update Then
                        Table.Delete(conn, tx)
                    ElseIf action = "insert" OrElse (action = "" AndAlso Not update) Then
                        If Not form.HasValue("k_blankrow") AndAlso Not EmptyRow() Then Table.Insert(conn, tx)
                    ElseIf action <> "delete" AndAlso action <> "insertdelete" Then
                        Table.Update(conn, tx)
                    End If
                Next
                tx.Commit()
                SuccessMessage = AspNetMaker9_Travel_System_Centralized.Language.Phrase(If(update, "UpdateSuccess", "InsertSuccess"))
                Return True
            Catch ex As DbException
                tx.Rollback()
                FailureMessage = AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(ex.Message)
                Return False
            End Try
        End Using
    End Function

    ' The rows of the master record; TotalRecs is their count
    Public Function LoadRecordset() As DbDataReader
        Dim rows As New DataTable
        Using conn As DbConnection = AspNetMaker9_Travel_System_Centralized.ew_Connect(), cmd As DbCommand = Table.SelectCommand(conn)
            rows.Load(cmd.ExecuteReader())
        End Using
        TotalRecs = rows.Rows.Count
        Return rows.CreateDataReader()
    End Function

    ' Takes the row's values from the current record; a row past the last record gets the defaults
    Public Sub LoadRowValues(rs As DbDataReader)
        If rs Is Nothing OrElse RecCnt > TotalRecs Then
            LoadDefaultValues()
            Return
        End If
        For Each fld As cField In Table.Fields
            fld.CurrentValue = rs(fld.FldName)
            fld.OldValue = fld.CurrentValue
        Next
    End Sub

    Public Sub LoadDefaultValues()
        For Each fld As cField In Table.Fields
            fld.CurrentValue = Nothing
            fld.OldValue = Nothing
        Next
        Table.MasterKey.CurrentValue = Table.MasterKey.SessionValue
        Table.MasterKey.OldValue = Table.MasterKey.SessionValue
    End Sub

    Public Sub SetRecordKey(ByRef key As String, rs As DbDataReader)
        key = Convert.ToString(rs(Table.KeyField.FldName))
    End Sub

    ' Takes the row's values from the posted x{n}_ and o{n}_ fields
    Public Sub RestoreCurrentRowFormValues(index As Object)
        Dim form As cFormObj = Page.ObjForm
        form.Index = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(index)
        For Each fld As cField In Table.Fields
            fld.CurrentValue = form.GetValue("x_" & fld.FldVar)
            fld.OldValue = form.GetValue("o_" & fld.FldVar)
        Next
    End Sub

    ' True when none of the row's inputs was posted with a value
    Public Function EmptyRow() As Boolean
        Return Not Table.Fields.Exists(Function(fld) fld.Editable AndAlso AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Page.ObjForm.GetValue("x_" & fld.FldVar)))
    End Function

    ' Sets the view values of the row and, for a row of inputs, the edit values. A view row outside
    ' action "F" shows the current record.
    Public Sub RenderRow()
        If Table.RowType = 1 AndAlso Table.CurrentAction <> "F" Then LoadRowValues(Recordset)
        For Each fld As cField In Table.Fields
            fld.Render(Table.RowType = 2 OrElse Table.RowType = 3)
        Next
    End Sub

    ' In grid add and grid edit each row gets a cell with its k{n}_action and the delete link
    Public Sub RenderListOptions()
        ListOptions.Visible = Table.CurrentAction = "gridadd" OrElse Table.CurrentAction = "gridedit"
        Dim action As String = If(Table.RowType = 2, "insert", RowAction)
        ListOptions.Body = HiddenField("k" & RowIndex & "_action", action)
        If Table.AllowAddDeleteRow Then ListOptions.Body &= "<a href=""javascript:void(0);"" onclick=""ew_DeleteGridRow(this);"">" & AspNetMaker9_Travel_System_Centralized.Language.Phrase("DeleteLink") & "</a>"
        If IsNumeric(RowIndex) AndAlso (Table.CurrentAction = "F" OrElse RowAction = "delete" OrElse RowAction = "insertdelete") Then
            HiddenKeys.Append(HiddenField("k" & RowIndex & "_action", RowAction)).Append(HiddenField("x" & RowIndex & "_" & Table.KeyField.FldVar, Table.KeyField.CurrentValue))
        End If
    End Sub

    Private Shared Function HiddenField(name As String, value As Object) As String
        Return "<input type=""hidden"" name=""" & name & """ id=""" & name & """ value=""" & AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(value) & """ />"
    End Function

    ' The keys and actions of the rows that the page draws without them, so that a post keeps them
    Public ReadOnly Property MultiSelectKey As String
        Get
            Return HiddenKeys.ToString()
        End Get
    End Property

    ' This application shows no page header or footer text
    Public Sub ShowPageHeader()
    End Sub

    Public Sub ShowPageFooter()
    End Sub

    Public Sub ShowMessage()
        If SuccessMessage <> "" Then HttpContext.Current.Response.Write("<p class=""ewMessage"">" & SuccessMessage & "</p>")
        If FailureMessage <> "" Then HttpContext.Current.Response.Write("<p class=""ewErrorMessage"">" & FailureMessage & "</p>")
    End Sub

    Public Sub Dispose()
        If Recordset IsNot Nothing Then Recordset.Dispose()
    End Sub
End Class

' The option cells of a grid row: one cell on the left, with the row's hidden action and delete link
Public Class cListOptions
    Public Visible As Boolean
    Public Body As String = ""

    Public Sub Render(part As String, pos As String)
        If Visible AndAlso pos = "left" Then HttpContext.Current.Response.Write("<td>" & If(part = "header", "&nbsp;", Body) & "</td>")
    End Sub
End Class
