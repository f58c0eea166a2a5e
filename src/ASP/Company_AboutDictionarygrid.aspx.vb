' Renders an HTML grid for Company_AboutDictionary rows (AboutID, LanguageID, Title, Description)
' as a read-only list, as editable rows for grid add or grid edit, or as a confirm pass when
' CurrentAction is "F". The constructor fills the shared string resource and file dependencies on
' first use. FrameworkInitialize points the page at that resource and installs __Render__control1
' as the page's only render method. That method reads CurrentAction and CurrentMode on the
' Company_AboutDictionary table object and the record counters on Company_AboutDictionary_grid to
' decide how many rows to write and how each is shown. It ends with a placeholder row and the
' hidden a_list and key_count fields that the next postback reads back.
Namespace ASP

    ''' <summary>
    ''' The page class extends Global.Company_AboutDictionarygrid, and the render method reads its
    ''' table object, grid object, form reader and work variables without declaring them, so this
    ''' class holds only wiring and markup output.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class Company_AboutDictionarygrid
        Inherits Global.Company_AboutDictionarygrid

        ''' <summary>
        ''' Shared flag, so it is per type and not per request. The first instance runs the one-time
        ''' setup in the constructor, and every later instance reuses the two shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds what ReadStringResource returned. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and WriteUTF8ResourceString then copies byte ranges out of it
        ''' during rendering.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two file paths set in the constructor. AddWrappedFileDependencies
        ''' registers them on each instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the page's virtual path, runs the one-time shared setup and sets the script
        ''' timeout. The setup must finish before FrameworkInitialize reads __stringResource and
        ''' __fileDependencies.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' The app-relative path is under ~/Admin, so relative URLs such as the aspximages sort
            ' icons and the ckeditor base path resolve from that folder.
            Me.AppRelativeVirtualPath = "~/Admin/Company_AboutDictionarygrid.aspx"
            ' Only the first construction reads the resource and builds the dependency list.
            ' __initialized is set last, so an exception earlier in the block leaves it False and
            ' the next instance retries.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A VB array bound of 1 gives two slots, indices 0 and 1: one for the markup file
                ' and one for the code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/Company_AboutDictionarygrid.aspx"
                dependencies(1) = "~/Admin/Company_AboutDictionarygrid.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Server.ScriptTimeout is in seconds and is set again on every instance, because it
            ' applies to the current request and not to the shared state.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Builds no child controls. It sets the code page, calls InitializeCulture so
        ''' culture-dependent phrases and formats are fixed before any output, and installs the
        ''' render delegate, so everything the page writes comes from __Render__control1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As Company_AboutDictionarygrid)
            __ctrl.CodePage = 65001
            Me.InitializeCulture()
            ' The RenderMethod delegate is given the HtmlTextWriter at render time, so every
            ' __w.Write below goes straight to the response in the order written.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes, in order: the client validation script, the title line, the upper panel, the
        ''' header row, one row per record or blank slot, an optional placeholder row, the hidden
        ''' postback fields, the lower panel and the footer. Most branches test CurrentAction
        ''' (gridadd, gridedit, F) or CurrentMode (add, copy, edit), so both must be set before
        ''' rendering starts.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The client script is written only when Export is empty. In export output the grid
            ' rows still render, but the validation script does not.
            If AspNetMaker9_Travel_System_Centralized.ew_Empty(Company_AboutDictionary.Export) Then
                Me.WriteUTF8ResourceString(__w, 2475, 1214, True)
                ' ew_JsEncode2 escapes the caption for the JavaScript string it is written into,
                ' so a quote in a caption cannot end the literal early.
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(Company_AboutDictionary.LanguageID.FldCaption))
                ' Adds the client check for Title: it looks up the element named "x" plus the row
                ' infix plus "_Title" and, when the element has no value, returns ew_OnError with
                ' the EnterRequiredField phrase and a separator. The string left open here
                ' receives the Title caption next.
                __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Title""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(Company_AboutDictionary.Title.FldCaption))
                ' A second fixed resource range continues the script right after the Title
                ' caption. The two resource calls and these Write calls must stay in this order or
                ' the script text breaks apart.
                Me.WriteUTF8ResourceString(__w, 3689, 1351, True)
                __w.Write(vbCrLf & "Company_AboutDictionary_grid.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
                ' Sets the show and hide highlight labels from the client phrase table and closes
                ' the script block that the resource text opened.
                __w.Write(vbCrLf & "// search highlight properties" & vbCrLf & "Company_AboutDictionary_grid.ShowHighlightText = ewLanguage.Phrase(""ShowHighlight"");" & vbCrLf & "Company_AboutDictionary_grid.HideHighlightText = ewLanguage.Phrase(""HideHighlight"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
            End If
            ' Sets the record counters for three cases. For gridadd with copy, the existing
            ' records are loaded and all shown. For a plain gridadd, no records are loaded and
            ' GridAddRowCount blank rows are planned. For any other action, all loaded records are
            ' shown. Example: a plain gridadd with GridAddRowCount 5 gives StartRec 1 and
            ' DisplayRecs, TotalRecs and StopRec all 5.
            If Company_AboutDictionary.CurrentAction = "gridadd" Then
                If Company_AboutDictionary.CurrentMode = "copy" Then
                    ' DisplayRecs is copied from TotalRecs right after LoadRecordset, so that
                    ' count must already reflect the loaded records when this line runs.
                    Company_AboutDictionary_grid.Recordset = Company_AboutDictionary_grid.LoadRecordset()
                    Company_AboutDictionary_grid.StartRec = 1
                    Company_AboutDictionary_grid.DisplayRecs = Company_AboutDictionary_grid.TotalRecs
                Else
                    ' The filter "0=1" matches no rows, so nothing already stored is read as a
                    ' source row during a plain grid add.
                    Company_AboutDictionary.CurrentFilter = "0=1"
                    Company_AboutDictionary_grid.StartRec = 1
                    Company_AboutDictionary_grid.DisplayRecs = Company_AboutDictionary.GridAddRowCount
                End If
                Company_AboutDictionary_grid.TotalRecs = Company_AboutDictionary_grid.DisplayRecs
                Company_AboutDictionary_grid.StopRec = Company_AboutDictionary_grid.DisplayRecs
            Else
                ' For every action other than gridadd, including gridedit, F and plain listing,
                ' the rows come from the recordset. The loop below reads it once per row.
                Company_AboutDictionary_grid.Recordset = Company_AboutDictionary_grid.LoadRecordset()
                Company_AboutDictionary_grid.StartRec = 1
                Company_AboutDictionary_grid.DisplayRecs = Company_AboutDictionary_grid.TotalRecs
            End If
            ' The title shows "Add" for add and copy modes and "Edit" for edit mode. In list mode
            ' the verb is left out and only the table-type phrase and the table caption follow the
            ' non-breaking space.
            __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"" style=""white-space: nowrap;"">")
            If Company_AboutDictionary.CurrentMode = "add" OrElse Company_AboutDictionary.CurrentMode = "copy" Then
                __w.Write(Language.Phrase("Add"))
            ElseIf Company_AboutDictionary.CurrentMode = "edit" Then
                __w.Write(Language.Phrase("Edit"))
            End If
            __w.Write("&nbsp;")
            __w.Write(Language.Phrase("TblTypeTABLE"))
            __w.Write(Company_AboutDictionary.TableCaption)
            __w.Write(vbCrLf & "</p>" & vbCrLf)
            ' The page header and any pending message are written between the title and the grid
            ' wrapper, so moving these calls moves that text on the page.
            Company_AboutDictionary_grid.ShowPageHeader()
            Company_AboutDictionary_grid.ShowMessage()
            __w.Write(vbCrLf & "<br />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf)
            ' The upper panel appears only in add, copy or edit mode and not in the confirm pass
            ' F. Inside it, the add-blank-row link also needs AllowAddDeleteRow and
            ' Security.CanAdd. The same three tests guard the lower panel, so both panels appear
            ' together.
            If Company_AboutDictionary.CurrentMode = "add" OrElse Company_AboutDictionary.CurrentMode = "copy" OrElse Company_AboutDictionary.CurrentMode = "edit" Then
                If Company_AboutDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridUpperPanel"">" & vbCrLf)
                    If Company_AboutDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            __w.Write(vbCrLf & "<div id=""gmp_Company_AboutDictionary"" class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" data-rowhighlightclass=""ewTableHighlightRow"" data-rowselectclass=""ewTableSelectRow"" data-roweditclass=""ewTableEditRow"" class=""ewTable ewTableSeparate"">" & vbCrLf)
            ' TableCustomInnerHtml is written unencoded straight after the opening table tag, so
            ' it must already be valid markup.
            __w.Write(Company_AboutDictionary.TableCustomInnerHtml)
            __w.Write(vbCrLf & "<thead><!-- Table header -->" & vbCrLf & vbTab & "<tr class=""ewTableHeader"">" & vbCrLf)
            ' RenderListOptions runs before either ListOptions.Render call, so the option cells on
            ' the left and right of the header are built for the current state before they are
            ' written.
            Company_AboutDictionary_grid.RenderListOptions()
            Company_AboutDictionary_grid.ListOptions.Render("header", "left")
            ' Each header cell follows one pattern. When SortUrl is empty, only the caption is
            ' written. Otherwise the caption sits in a small nested table with a 10px slot that
            ' shows the up or down icon for Sort "ASC" or "DESC". Any other Sort value leaves the
            ' slot empty. SortUrl only chooses the layout here and is not written as a link.
            If Company_AboutDictionary.AboutID.Visible Then
                If Company_AboutDictionary.SortUrl(Company_AboutDictionary.AboutID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(Company_AboutDictionary.AboutID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(Company_AboutDictionary.AboutID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If Company_AboutDictionary.AboutID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf Company_AboutDictionary.AboutID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' LanguageID's header uses the same sortable or plain layout as AboutID and is written
            ' only when the column is visible. This keeps the header cells aligned with the body
            ' cells written under the same Visible tests.
            If Company_AboutDictionary.LanguageID.Visible Then
                If Company_AboutDictionary.SortUrl(Company_AboutDictionary.LanguageID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(Company_AboutDictionary.LanguageID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(Company_AboutDictionary.LanguageID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If Company_AboutDictionary.LanguageID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf Company_AboutDictionary.LanguageID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If Company_AboutDictionary.Title.Visible Then
                If Company_AboutDictionary.SortUrl(Company_AboutDictionary.Title) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(Company_AboutDictionary.Title.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(Company_AboutDictionary.Title.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If Company_AboutDictionary.Title.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf Company_AboutDictionary.Title.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' Description is the last field column. The right-hand list options follow, so any
            ' column added here must also get a body cell in both the loop and the placeholder row
            ' in the same position.
            If Company_AboutDictionary.Description.Visible Then
                If Company_AboutDictionary.SortUrl(Company_AboutDictionary.Description) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(Company_AboutDictionary.Description.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(Company_AboutDictionary.Description.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If Company_AboutDictionary.Description.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf Company_AboutDictionary.Description.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            Company_AboutDictionary_grid.ListOptions.Render("header", "right")
            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf & "</thead>" & vbCrLf & "<tbody><!-- Table body -->" & vbCrLf)
            Company_AboutDictionary_grid.StartRec = 1
            Company_AboutDictionary_grid.StopRec = Company_AboutDictionary_grid.TotalRecs
            ' On a postback that carries key_count during gridadd, gridedit or F, StopRec becomes
            ' the posted count, so the redrawn grid has as many rows as the browser sent,
            ' including rows added on the client. Example: key_count "7" gives StopRec 7. Index 0
            ' reads the unprefixed key_count field.
            If ObjForm IsNot Nothing Then
                ObjForm.Index = 0
                If ObjForm.HasValue("key_count") Then
                    If Company_AboutDictionary.CurrentAction = "gridadd" OrElse Company_AboutDictionary.CurrentAction = "gridedit" OrElse Company_AboutDictionary.CurrentAction = "F" Then
                        Company_AboutDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(ObjForm.GetValue("key_count"))
                        Company_AboutDictionary_grid.StopRec = Company_AboutDictionary_grid.KeyCount
                    End If
                End If
            End If
            ' StartRec is 1 at this point, so the skip loop runs from 1 to 0 and reads nothing. It
            ' would advance the reader and RecCnt only if StartRec were raised.
            If Company_AboutDictionary_grid.Recordset IsNot Nothing AndAlso Company_AboutDictionary_grid.Recordset.HasRows Then
                For i As Integer = 1 To Company_AboutDictionary_grid.StartRec - 1
                    If Company_AboutDictionary_grid.Recordset.Read() Then
                        Company_AboutDictionary_grid.RecCnt += 1
                    End If
                Next
            ElseIf Not Company_AboutDictionary.AllowAddDeleteRow AndAlso Company_AboutDictionary_grid.StopRec = 0 Then
                Company_AboutDictionary_grid.StopRec = Company_AboutDictionary.GridAddRowCount
            End If
            ' RenderRow is called once with RowType 6 and freshly reset attributes before any data
            ' row. RowCnt is cleared afterwards, so that call does not count as a written row.
            Company_AboutDictionary.RowType = 6
            Company_AboutDictionary.ResetAttrs()
            Company_AboutDictionary_grid.RenderRow()
            Company_AboutDictionary_grid.RowCnt = 0
            If Company_AboutDictionary.CurrentAction = "gridadd" Then Company_AboutDictionary_grid.RowIndex = 0
            If Company_AboutDictionary.CurrentAction = "gridedit" Then Company_AboutDictionary_grid.RowIndex = 0
            ' eof turns true on the first failed Read and stays true, so the reader is never read
            ' again once it is exhausted. In copy mode, any rows after that point get default
            ' values instead of record values.
            Dim eof As Boolean = False
            ' RecCnt counts every pass, including blank rows with no Read, so a plain gridadd with
            ' StopRec 5 runs exactly five times without touching the recordset.
            While Company_AboutDictionary_grid.RecCnt < Company_AboutDictionary_grid.StopRec
                ' The reader is advanced only when rows are backed by records, which means any
                ' action except gridadd, or gridadd in copy mode. This matches the earlier setup,
                ' where a plain gridadd never loads a recordset.
                If Company_AboutDictionary.CurrentAction <> "gridadd" OrElse Company_AboutDictionary.CurrentMode = "copy" Then
                    If Not eof Then eof = Not Company_AboutDictionary_grid.Recordset.Read()
                End If
                Company_AboutDictionary_grid.RecCnt += 1
                ' With StartRec fixed at 1, every pass reaches the row body. The test matters only
                ' if StartRec is raised above 1.
                If Company_AboutDictionary_grid.RecCnt >= Company_AboutDictionary_grid.StartRec Then
                    Company_AboutDictionary_grid.RowCnt += 1
                    ' In the grid actions, each row gets the next RowIndex (1, 2, 3 and so on),
                    ' and ObjForm.Index is set to it so that form reads use that row's prefixed
                    ' fields. A posted k_action sets RowAction. Without one, RowAction is "insert"
                    ' in gridadd and empty otherwise.
                    If Company_AboutDictionary.CurrentAction = "gridadd" OrElse Company_AboutDictionary.CurrentAction = "gridedit" OrElse Company_AboutDictionary.CurrentAction = "F" Then
                        Company_AboutDictionary_grid.RowIndex = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(Company_AboutDictionary_grid.RowIndex) + 1
                        ObjForm.Index = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(Company_AboutDictionary_grid.RowIndex)
                        If ObjForm.HasValue("k_action") Then
                            Company_AboutDictionary_grid.RowAction = CStr(ObjForm.GetValue("k_action"))
                        ElseIf Company_AboutDictionary.CurrentAction = "gridadd" Then
                            Company_AboutDictionary_grid.RowAction = "insert"
                        Else
                            Company_AboutDictionary_grid.RowAction = ""
                        End If
                    End If
                    Company_AboutDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(Company_AboutDictionary_grid.RowIndex)
                    Company_AboutDictionary.ResetAttrs()
                    Company_AboutDictionary.CssClass = ""
                    ' Row values are loaded before RowType is chosen. Gridadd copy rows take the
                    ' record's values and store its key in RowOldKey. Other gridadd rows take
                    ' defaults and clear RowOldKey. Gridedit rows take the current record's
                    ' values.
                    If Company_AboutDictionary.CurrentAction = "gridadd" Then
                        If Company_AboutDictionary.CurrentMode = "copy" AndAlso Not eof Then
                            Company_AboutDictionary_grid.LoadRowValues(Company_AboutDictionary_grid.Recordset)
                            Company_AboutDictionary_grid.SetRecordKey(Company_AboutDictionary_grid.RowOldKey, Company_AboutDictionary_grid.Recordset)
                        Else
                            Company_AboutDictionary_grid.LoadDefaultValues()
                            Company_AboutDictionary_grid.RowOldKey = ""
                        End If
                    ElseIf Company_AboutDictionary.CurrentAction = "gridedit" Then
                        Company_AboutDictionary_grid.LoadRowValues(Company_AboutDictionary_grid.Recordset)
                    End If
                    ' RowType defaults to 1. Gridadd sets it to 2. Gridedit sets 2 when RowAction
                    ' is "insert" and 3 otherwise. Example: a gridedit row posted with k_action
                    ' "insert" becomes type 2 and gets the add-style cells below.
                    Company_AboutDictionary.RowType = 1
                    If Company_AboutDictionary.CurrentAction = "gridadd" Then Company_AboutDictionary.RowType = 2
                    If Company_AboutDictionary.CurrentAction = "gridadd" AndAlso Company_AboutDictionary.EventCancelled AndAlso Not ObjForm.HasValue("k_blankrow") Then Company_AboutDictionary_grid.RestoreCurrentRowFormValues(Company_AboutDictionary_grid.RowIndex)
                    If Company_AboutDictionary.CurrentAction = "gridedit" Then
                        If Company_AboutDictionary.EventCancelled Then Company_AboutDictionary_grid.RestoreCurrentRowFormValues(Company_AboutDictionary_grid.RowIndex)
                        If Company_AboutDictionary_grid.RowAction = "insert" Then
                            Company_AboutDictionary.RowType = 2
                        Else
                            Company_AboutDictionary.RowType = 3
                        End If
                    End If
                    If Company_AboutDictionary.CurrentAction = "gridedit" Then
                        If Company_AboutDictionary.RowType = 3 OrElse Company_AboutDictionary.RowType = 2 Then
                            If Company_AboutDictionary.EventCancelled Then Company_AboutDictionary_grid.RestoreCurrentRowFormValues(Company_AboutDictionary_grid.RowIndex)
                        End If
                    End If
                    ' EditRowCnt counts only rows given RowType 3, which in this loop are the
                    ' gridedit rows whose action is not "insert".
                    If Company_AboutDictionary.RowType = 3 Then
                        Company_AboutDictionary_grid.EditRowCnt += 1
                    End If
                    ' In the confirm pass F, every row redisplays the values posted for its
                    ' RowIndex. The row keeps RowType 1, so those values come out as read-only
                    ' text plus hidden fields.
                    If Company_AboutDictionary.CurrentAction = "F" Then Company_AboutDictionary_grid.RestoreCurrentRowFormValues(Company_AboutDictionary_grid.RowIndex)
                    ' For rows of type 2 or 3, the row gets data-rowindex and an id built from
                    ' RowIndex whenever RowIndex is not empty. Example: RowIndex 2 gives id
                    ' "r2_Company_AboutDictionary". Other row types only have their attributes
                    ' reset.
                    If Company_AboutDictionary.RowType = 2 OrElse Company_AboutDictionary.RowType = 3 Then
                        If Company_AboutDictionary.CurrentAction = "edit" Then
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(Company_AboutDictionary.RowAttrs, Nothing)
                            Company_AboutDictionary.CssClass = "ewTableEditRow"
                        Else
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(Company_AboutDictionary.RowAttrs, Nothing)
                        End If
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Company_AboutDictionary_grid.RowIndex) Then
                            Company_AboutDictionary.RowAttrs("data-rowindex") = Company_AboutDictionary_grid.RowIndex
                            Company_AboutDictionary.RowAttrs("id") = "r" & Company_AboutDictionary_grid.RowIndex & "_Company_AboutDictionary"
                        End If
                    Else
                        AspNetMaker9_Travel_System_Centralized.ew_SetAttr(Company_AboutDictionary.RowAttrs, Nothing)
                    End If
                    ' RenderRow and RenderListOptions run only after RowType and the row values
                    ' are settled, and before any cell is written, because the cells below read
                    ' field values and attributes from the same shared table object.
                    Company_AboutDictionary_grid.RenderRow()
                    Company_AboutDictionary_grid.RenderListOptions()
                    ' Rows marked "delete" or "insertdelete" are not written, and neither are
                    ' empty inserted rows in the F pass. RowIndex and RowCnt were already
                    ' advanced, so later rows keep their form prefixes aligned with the posted
                    ' data.
                    If Company_AboutDictionary_grid.RowAction <> "delete" AndAlso Company_AboutDictionary_grid.RowAction <> "insertdelete" Then
                        If Not (Company_AboutDictionary_grid.RowAction = "insert" AndAlso Company_AboutDictionary.CurrentAction = "F" AndAlso Company_AboutDictionary_grid.EmptyRow()) Then
                            __w.Write(vbCrLf & vbTab & "<tr")
                            ' RowAttributes is written unencoded into the open tr tag, so it
                            ' carries the id, data-rowindex and class set above.
                            __w.Write(Company_AboutDictionary.RowAttributes)
                            __w.Write(">" & vbCrLf)
                            Company_AboutDictionary_grid.ListOptions.Render("body", "left")
                            ' AboutID cell. For types 2 and 3, a non-empty SessionValue locks the
                            ' field: it is shown read-only with its value in a hidden x field.
                            ' Otherwise a select is built. Type 2 also writes the o field holding
                            ' OldValue. Type 1 writes the view text plus both hidden fields.
                            If Company_AboutDictionary.AboutID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(Company_AboutDictionary.AboutID.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If Company_AboutDictionary.RowType = 2 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Company_AboutDictionary.AboutID.SessionValue) Then
                                        __w.Write(vbCrLf & "<div")
                                        __w.Write(Company_AboutDictionary.AboutID.ViewAttributes)
                                        __w.Write(">")
                                        __w.Write(Company_AboutDictionary.AboutID.ListViewValue)
                                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" name=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        __w.Write(vbCrLf & "<select id=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" name=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID""")
                                        __w.Write(Company_AboutDictionary.AboutID.EditAttributes)
                                        __w.Write(">" & vbCrLf)
                                        ' emptywrk stays True until some option matches
                                        ' CurrentValue through ew_SameStr. Example: options
                                        ' (1,"A") and (2,"B") with CurrentValue "2" mark the
                                        ' second option selected. If nothing matches, or EditValue
                                        ' is not an ArrayList and the select is empty, OldValue is
                                        ' cleared.
                                        emptywrk = True
                                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.AboutID.EditValue) Then
                                            alwrk = Company_AboutDictionary.AboutID.EditValue
                                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                                odwrk = alwrk(optionIndex)
                                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.AboutID.CurrentValue) Then
                                                    selwrk = " selected=""selected"""
                                                    emptywrk = False
                                                Else
                                                    selwrk = ""
                                                End If
                                                __w.Write(vbCrLf & "<option value=""")
                                                ' Each option's value, item 0, is HTML-encoded. Its
                                                ' label, item 1, is written unchanged, so labels
                                                ' must already be markup-ready.
                                                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                                __w.Write("""")
                                                __w.Write(selwrk)
                                                __w.Write(">" & vbCrLf)
                                                __w.Write(odwrk(1))
                                                __w.Write(vbCrLf & "</option>" & vbCrLf)
                                            Next
                                        End If
                                        If emptywrk Then Company_AboutDictionary.AboutID.OldValue = ""
                                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                                    End If
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 3 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Company_AboutDictionary.AboutID.SessionValue) Then
                                        __w.Write(vbCrLf & "<div")
                                        __w.Write(Company_AboutDictionary.AboutID.ViewAttributes)
                                        __w.Write(">")
                                        __w.Write(Company_AboutDictionary.AboutID.ListViewValue)
                                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" name=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        __w.Write(vbCrLf & "<select id=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID"" name=""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_AboutID""")
                                        __w.Write(Company_AboutDictionary.AboutID.EditAttributes)
                                        __w.Write(">" & vbCrLf)
                                        emptywrk = True
                                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.AboutID.EditValue) Then
                                            alwrk = Company_AboutDictionary.AboutID.EditValue
                                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                                odwrk = alwrk(optionIndex)
                                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.AboutID.CurrentValue) Then
                                                    selwrk = " selected=""selected"""
                                                    emptywrk = False
                                                Else
                                                    selwrk = ""
                                                End If
                                                __w.Write(vbCrLf & "<option value=""")
                                                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                                __w.Write("""")
                                                __w.Write(selwrk)
                                                __w.Write(">" & vbCrLf)
                                                __w.Write(odwrk(1))
                                                __w.Write(vbCrLf & "</option>" & vbCrLf)
                                            Next
                                        End If
                                        If emptywrk Then Company_AboutDictionary.AboutID.OldValue = ""
                                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                                    End If
                                End If
                                ' Type 1 rows show ListViewValue and also carry x and o hidden
                                ' fields, so a read-only row still posts both its current and old
                                ' values.
                                If Company_AboutDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(Company_AboutDictionary.AboutID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.AboutID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_AboutID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' The anchor name joins PageObjName, "_row_" and RowCnt. RowCnt
                                ' also counts skipped rows, so anchor numbers can have gaps.
                                ' Example: if row 2 is skipped, the anchors go 1, 3, and so on.
                                __w.Write(vbCrLf & "<a name=""")
                                __w.Write(Company_AboutDictionary_grid.PageObjName & "_row_" & Company_AboutDictionary_grid.RowCnt)
                                __w.Write(""" id=""")
                                __w.Write(Company_AboutDictionary_grid.PageObjName & "_row_" & Company_AboutDictionary_grid.RowCnt)
                                __w.Write("""></a>" & vbCrLf)
                                ' DictionaryID has no column of its own and travels as a hidden
                                ' field: the old value on type 2 rows and the current value on
                                ' type 3 rows. It is written only inside the AboutID cell, so it
                                ' disappears when AboutID is not visible.
                                If Company_AboutDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.DictionaryID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.DictionaryID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' LanguageID has no locked variant: types 2 and 3 always get a select
                            ' built by the same option-matching loop. Only type 2 adds the o
                            ' field.
                            If Company_AboutDictionary.LanguageID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(Company_AboutDictionary.LanguageID.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If Company_AboutDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(Company_AboutDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.LanguageID.EditValue) Then
                                        alwrk = Company_AboutDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.LanguageID.CurrentValue) Then
                                                selwrk = " selected=""selected"""
                                                emptywrk = False
                                            Else
                                                selwrk = ""
                                            End If
                                            __w.Write(vbCrLf & "<option value=""")
                                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                            __w.Write("""")
                                            __w.Write(selwrk)
                                            __w.Write(">" & vbCrLf)
                                            __w.Write(odwrk(1))
                                            __w.Write(vbCrLf & "</option>" & vbCrLf)
                                        Next
                                    End If
                                    ' When no option matches, OldValue is cleared, and the o field
                                    ' written right after posts it empty.
                                    If emptywrk Then Company_AboutDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(Company_AboutDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.LanguageID.EditValue) Then
                                        alwrk = Company_AboutDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.LanguageID.CurrentValue) Then
                                                selwrk = " selected=""selected"""
                                                emptywrk = False
                                            Else
                                                selwrk = ""
                                            End If
                                            __w.Write(vbCrLf & "<option value=""")
                                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                            __w.Write("""")
                                            __w.Write(selwrk)
                                            __w.Write(">" & vbCrLf)
                                            __w.Write(odwrk(1))
                                            __w.Write(vbCrLf & "</option>" & vbCrLf)
                                        Next
                                    End If
                                    If emptywrk Then Company_AboutDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(Company_AboutDictionary.LanguageID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.LanguageID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.LanguageID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' Title is a single-line input 30 characters wide that accepts at most
                            ' 500 characters. Type 2 adds an o field with OldValue, type 3 writes
                            ' only the input, and type 1 shows the view text plus both hidden
                            ' fields.
                            If Company_AboutDictionary.Title.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(Company_AboutDictionary.Title.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If Company_AboutDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" size=""30"" maxlength=""500"" value=""")
                                    ' EditValue goes into the value attribute as it is, while the
                                    ' hidden fields go through ew_HtmlEncode, so any encoding of
                                    ' EditValue must already be done by the time RenderRow
                                    ' returns.
                                    __w.Write(Company_AboutDictionary.Title.EditValue)
                                    __w.Write("""")
                                    __w.Write(Company_AboutDictionary.Title.EditAttributes)
                                    __w.Write(" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Title.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" size=""30"" maxlength=""500"" value=""")
                                    __w.Write(Company_AboutDictionary.Title.EditValue)
                                    __w.Write("""")
                                    __w.Write(Company_AboutDictionary.Title.EditAttributes)
                                    __w.Write(" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(Company_AboutDictionary.Title.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.Title.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Title.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Title"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Title.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' Description uses a 35-column, 4-row textarea followed by a script. A
                            ' read-only field gets ew_ReadOnlyTextArea. An editable one pushes an
                            ' ew_DHTMLEditor whose callback replaces the textarea with a CKEditor
                            ' instance sized by the page's width and height multipliers.
                            If Company_AboutDictionary.Description.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(Company_AboutDictionary.Description.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If Company_AboutDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" cols=""35"" rows=""4""")
                                    __w.Write(Company_AboutDictionary.Description.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.Description.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                                    If Company_AboutDictionary.Description.ReadOnly Then
                                        __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                                    Else
                                        ' The CKEditor setup is wrapped in a function pushed onto
                                        ' ew_DHTMLEditors, so the editor is created when that
                                        ' callback runs rather than while the markup is parsed.
                                        ' autoUpdateElement false means the editor does not write
                                        ' its content back into the textarea automatically.
                                        __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                                    End If
                                    __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Description.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If Company_AboutDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" cols=""35"" rows=""4""")
                                    __w.Write(Company_AboutDictionary.Description.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.Description.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                                    If Company_AboutDictionary.Description.ReadOnly Then
                                        __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                                    Else
                                        __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                                        __w.Write("_Description', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                                    End If
                                    __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                                End If
                                ' Type 1 rows show the Description view value and carry the
                                ' current and old text in hidden x and o fields, the same as the
                                ' other columns.
                                If Company_AboutDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(Company_AboutDictionary.Description.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(Company_AboutDictionary.Description.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" id=""x")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Description.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" id=""o")
                                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                                    __w.Write("_Description"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Description.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' The right-hand list options close the row, matching the header,
                            ' which puts option cells on both sides of the field columns.
                            Company_AboutDictionary_grid.ListOptions.Render("body", "right")
                            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
                        End If
                    End If
                End If
            End While
            ' In add, copy and edit modes, one more row is built from default values with RowIndex
            ' set to the text "$rowindex$", so its field names read x$rowindex$_Title and so on.
            ' This is the row marked ewTemplate below.
            If Company_AboutDictionary.CurrentMode = "add" OrElse Company_AboutDictionary.CurrentMode = "copy" OrElse Company_AboutDictionary.CurrentMode = "edit" Then
                Company_AboutDictionary_grid.RowIndex = "$rowindex$"
                ' RowIndex now holds text instead of a number. The loop above converts RowIndex
                ' with ew_ConvertToInt, and this row is written after it, so the text value never
                ' reaches that conversion.
                Company_AboutDictionary_grid.LoadDefaultValues()
                Company_AboutDictionary.ResetAttrs()
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(Company_AboutDictionary.RowAttrs, Nothing)
                Company_AboutDictionary.CssStyle = ""
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(Company_AboutDictionary.RowAttrs, Nothing)
                If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Company_AboutDictionary_grid.RowIndex) Then
                    Company_AboutDictionary.RowAttrs("data-rowindex") = Company_AboutDictionary_grid.RowIndex
                    Company_AboutDictionary.RowAttrs("id") = "r" & Company_AboutDictionary_grid.RowIndex & "_Company_AboutDictionary"
                End If
                ' The placeholder row is always type 2 and is rendered after its attributes are
                ' set. The id and ewTemplate class are changed only after RenderRow, so nothing
                ' RenderRow does can overwrite them.
                Company_AboutDictionary.RowType = 2
                Company_AboutDictionary_grid.RenderRow()
                Company_AboutDictionary_grid.RenderListOptions()
                Company_AboutDictionary.RowAttrs("id") = "r0_Company_AboutDictionary"
                ' ew_AppendClass adds ewTemplate to whatever class RenderRow left, converting a
                ' missing value to an empty string first.
                Company_AboutDictionary.RowAttrs("class") = AspNetMaker9_Travel_System_Centralized.ew_AppendClass(Convert.ToString(Company_AboutDictionary.RowAttrs("class")), "ewTemplate")
                __w.Write(vbCrLf & vbTab & "<tr")
                __w.Write(Company_AboutDictionary.RowAttributes)
                __w.Write(">" & vbCrLf)
                Company_AboutDictionary_grid.ListOptions.Render("body", "left")
                ' The placeholder cells are plain td elements without CellAttributes. Outside the
                ' F pass they hold editors. In F they show ViewValue, not ListViewValue, with an x
                ' hidden field. Every visible field then gets an o hidden field, whichever branch
                ' ran.
                If Company_AboutDictionary.AboutID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If Company_AboutDictionary.CurrentAction <> "F" Then
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(Company_AboutDictionary.AboutID.SessionValue) Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(Company_AboutDictionary.AboutID.ViewAttributes)
                            __w.Write(">")
                            __w.Write(Company_AboutDictionary.AboutID.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_AboutID"" name=""x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_AboutID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.CurrentValue))
                            __w.Write(""">" & vbCrLf)
                        Else
                            __w.Write(vbCrLf & "<select id=""x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_AboutID"" name=""x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_AboutID""")
                            __w.Write(Company_AboutDictionary.AboutID.EditAttributes)
                            __w.Write(">" & vbCrLf)
                            emptywrk = True
                            If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.AboutID.EditValue) Then
                                alwrk = Company_AboutDictionary.AboutID.EditValue
                                For optionIndex As Integer = 0 To alwrk.Count - 1
                                    odwrk = alwrk(optionIndex)
                                    If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.AboutID.CurrentValue) Then
                                        selwrk = " selected=""selected"""
                                        emptywrk = False
                                    Else
                                        selwrk = ""
                                    End If
                                    __w.Write(vbCrLf & "<option value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                    __w.Write("""")
                                    __w.Write(selwrk)
                                    __w.Write(">" & vbCrLf)
                                    __w.Write(odwrk(1))
                                    __w.Write(vbCrLf & "</option>" & vbCrLf)
                                Next
                            End If
                            If emptywrk Then Company_AboutDictionary.AboutID.OldValue = ""
                            __w.Write(vbCrLf & "</select>" & vbCrLf)
                        End If
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(Company_AboutDictionary.AboutID.ViewAttributes)
                        __w.Write(">")
                        __w.Write(Company_AboutDictionary.AboutID.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_AboutID"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_AboutID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_AboutID"" id=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_AboutID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.AboutID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' LanguageID in the placeholder row is a select outside the F pass and a view plus
                ' hidden field in it. The shared o field follows in both cases.
                If Company_AboutDictionary.LanguageID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If Company_AboutDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<select id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_LanguageID""")
                        __w.Write(Company_AboutDictionary.LanguageID.EditAttributes)
                        __w.Write(">" & vbCrLf)
                        emptywrk = True
                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(Company_AboutDictionary.LanguageID.EditValue) Then
                            alwrk = Company_AboutDictionary.LanguageID.EditValue
                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                odwrk = alwrk(optionIndex)
                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), Company_AboutDictionary.LanguageID.CurrentValue) Then
                                    selwrk = " selected=""selected"""
                                    emptywrk = False
                                Else
                                    selwrk = ""
                                End If
                                __w.Write(vbCrLf & "<option value=""")
                                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                __w.Write("""")
                                __w.Write(selwrk)
                                __w.Write(">" & vbCrLf)
                                __w.Write(odwrk(1))
                                __w.Write(vbCrLf & "</option>" & vbCrLf)
                            Next
                        End If
                        If emptywrk Then Company_AboutDictionary.LanguageID.OldValue = ""
                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(Company_AboutDictionary.LanguageID.ViewAttributes)
                        __w.Write(">")
                        __w.Write(Company_AboutDictionary.LanguageID.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.LanguageID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" id=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.LanguageID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' Title in the placeholder row reuses the size and maxlength of the body rows, so
                ' a row added on the client behaves like the server-rendered ones.
                If Company_AboutDictionary.Title.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If Company_AboutDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<input type=""text"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Title"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Title"" size=""30"" maxlength=""500"" value=""")
                        __w.Write(Company_AboutDictionary.Title.EditValue)
                        __w.Write("""")
                        __w.Write(Company_AboutDictionary.Title.EditAttributes)
                        __w.Write(" />" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(Company_AboutDictionary.Title.ViewAttributes)
                        __w.Write(">")
                        __w.Write(Company_AboutDictionary.Title.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Title"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Title"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Title.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_Title"" id=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_Title"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Title.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' Description in the placeholder row writes the same read-only or CKEditor script
                ' as the body rows, with "$rowindex$" inside the element id used by
                ' CKEDITOR.replace.
                If Company_AboutDictionary.Description.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If Company_AboutDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<textarea name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Description"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Description"" cols=""35"" rows=""4""")
                        __w.Write(Company_AboutDictionary.Description.EditAttributes)
                        __w.Write(">")
                        __w.Write(Company_AboutDictionary.Description.EditValue)
                        __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                        If Company_AboutDictionary.Description.ReadOnly Then
                            __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_Description', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                        Else
                            __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_Description"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                            __w.Write(Company_AboutDictionary_grid.RowIndex)
                            __w.Write("_Description', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(Company_AboutDictionary.Description.ViewAttributes)
                        __w.Write(">")
                        __w.Write(Company_AboutDictionary.Description.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Description"" id=""x")
                        __w.Write(Company_AboutDictionary_grid.RowIndex)
                        __w.Write("_Description"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Description.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_Description"" id=""o")
                    __w.Write(Company_AboutDictionary_grid.RowIndex)
                    __w.Write("_Description"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(Company_AboutDictionary.Description.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                Company_AboutDictionary_grid.ListOptions.Render("body", "right")
                __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
            End If
            __w.Write(vbCrLf & "</tbody>" & vbCrLf & "</table>" & vbCrLf)
            ' Add and copy modes post a_list "gridinsert", and edit mode posts "gridupdate". Both
            ' post key_count, the row count from the loop, followed by MultiSelectKey. List mode
            ' writes neither field.
            If Company_AboutDictionary.CurrentMode = "add" OrElse Company_AboutDictionary.CurrentMode = "copy" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridinsert"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                __w.Write(Company_AboutDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                __w.Write(Company_AboutDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            If Company_AboutDictionary.CurrentMode = "edit" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridupdate"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                __w.Write(Company_AboutDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                __w.Write(Company_AboutDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            __w.Write(vbCrLf & "<input type=""hidden"" name=""detailpage"" id=""detailpage"" value=""Company_AboutDictionary_grid"">" & vbCrLf & "</div>" & vbCrLf)
            ' The recordset is closed and disposed only when one was loaded. A plain gridadd skips
            ' loading one, which is why the check is needed.
            If Company_AboutDictionary_grid.Recordset IsNot Nothing Then
                Company_AboutDictionary_grid.Recordset.Close()
                Company_AboutDictionary_grid.Recordset.Dispose()
            End If
            ' The lower panel repeats the upper panel's tests and link, so a blank-row link
            ' appears both above and below the grid.
            If Company_AboutDictionary.CurrentMode = "add" OrElse Company_AboutDictionary.CurrentMode = "copy" OrElse Company_AboutDictionary.CurrentMode = "edit" Then
                If Company_AboutDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridLowerPanel"">" & vbCrLf)
                    If Company_AboutDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            __w.Write(vbCrLf & "</td></tr></table>" & vbCrLf)
            Company_AboutDictionary_grid.ShowPageFooter()
        End Sub

        ''' <summary>
        ''' The order matters: the base initialization runs first, then the string resource pointer
        ''' is set at offset 0 before the control tree installs the render delegate that reads from
        ''' it, and finally the file dependencies are added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns a fixed integer for this page type. The page framework compares type hash codes
        ''' when it checks view state, so the value must stay the same between the request that
        ''' renders the page and its postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1694901111
        End Function

        ''' <summary>
        ''' Hands the request straight to the base page pipeline, which runs the lifecycle that ends
        ''' in __Render__control1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
