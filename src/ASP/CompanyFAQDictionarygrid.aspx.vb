' Renders an ASP.NET grid page for records with FAQID, LanguageID, Question and Answer fields,
' showing them read-only, as inputs for adding or editing several rows at once, or rebuilt from
' posted form values. The constructor loads shared static text and file dependencies once for the
' type, FrameworkInitialize hands them to each instance, and __BuildControlTree routes all output
' through __Render__control1. That method uses CurrentAction, CurrentMode and any posted key_count
' to decide how many rows to draw, loads each row's values, and writes inputs named x{n}_Field and
' o{n}_Field from RowIndex. It then writes a template row and the hidden a_list and key_count
' fields, which the next post reads back, and closes the recordset.
Namespace ASP

    ''' <summary>
    ''' Page class whose shared fields hold data loaded once for the type, while each instance
    ''' renders through the delegate installed in __BuildControlTree; the render method reaches
    ''' CompanyFAQDictionary, CompanyFAQDictionary_grid, ObjForm, Language and Security without
    ''' qualification.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class CompanyFAQDictionarygrid
        Inherits Global.CompanyFAQDictionarygrid

        ''' <summary>
        ''' Set to True by the first instance once the string resource and dependencies are loaded;
        ''' later instances see it and reuse the two shared fields below instead of loading them
        ''' again.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Static page text returned by ReadStringResource and handed to every instance in
        ''' FrameworkInitialize, so that WriteUTF8ResourceString can copy stretches of it into the
        ''' output during rendering.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two dependency paths built in the constructor; FrameworkInitialize
        ''' adds it to every instance, not only to the one that filled it.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the app-relative path on every instance, fills the shared fields only while
        ''' __initialized is False, then sets the script timeout. The shared fields have to be
        ''' filled here, because FrameworkInitialize reads them later in the life of the same
        ''' instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Admin/CompanyFAQDictionarygrid.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' The bound 1 gives exactly two slots, one for the page file and one for its code
                ' file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/CompanyFAQDictionarygrid.aspx"
                dependencies(1) = "~/Admin/CompanyFAQDictionarygrid.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs for every instance, outside the one-time block, so each request gets this
            ' timeout; ScriptTimeout is measured in seconds.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Sets the response code page to 65001, which is UTF-8, runs culture setup before any
        ''' output, and installs __Render__control1 as the render delegate, so the whole page body
        ''' is written by that one method rather than by child controls.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As CompanyFAQDictionarygrid)
            __ctrl.CodePage = 65001
            Me.InitializeCulture()
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the grid in one pass: validation script, title, upper panel, header row, one body
        ''' row per loop step, an optional template row, hidden postback fields, then the lower
        ''' panel. RowType on CompanyFAQDictionary is reassigned for each row and read by every cell
        ''' writer, so RenderRow and the cells must come after it is set. Row values come from the
        ''' recordset, from defaults, or from posted form fields restored by row index.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The validation script is written only when Export is empty, so exported output
            ' carries no JavaScript.
            If AspNetMaker9_Travel_System_Centralized.ew_Empty(CompanyFAQDictionary.Export) Then
                ' Copies a stored block of static text from the shared resource. The block ends
                ' inside a JavaScript message string that the LanguageID caption written next
                ' continues, so these writes must stay together and in this order.
                Me.WriteUTF8ResourceString(__w, 7719, 1180, True)
                ' The caption goes through ew_JsEncode2 because it is written into the middle of a
                ' double-quoted JavaScript string literal.
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyFAQDictionary.LanguageID.FldCaption))
                ' This closes the message string for the LanguageID check and starts the required
                ' check on the row's Question input. "x" + infix + "_Question" must match the x{n}_Question
                ' names written for each row.
                __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Question""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
                ' The Question caption completes the required-field message opened in the write
                ' before, and the next resource block continues the script after it.
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyFAQDictionary.Question.FldCaption))
                Me.WriteUTF8ResourceString(__w, 8899, 1266, True)
                ' Turns on the client-side required checks for the script object
                ' CompanyFAQDictionary_grid.
                __w.Write(vbCrLf & "CompanyFAQDictionary_grid.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
                ' Ends the script element and its HTML comment wrapper; without these lines the
                ' script block opened in the resource text would stay unclosed.
                __w.Write(vbCrLf & "// search highlight properties" & vbCrLf & "CompanyFAQDictionary_grid.ShowHighlightText = ewLanguage.Phrase(""ShowHighlight"");" & vbCrLf & "CompanyFAQDictionary_grid.HideHighlightText = ewLanguage.Phrase(""HideHighlight"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
            End If
            ' Chooses which rows exist. Gridadd without copy draws GridAddRowCount blank rows and
            ' loads no recordset, gridadd in copy mode draws every loaded record as a new row, and
            ' every other action draws every loaded record.
            If CompanyFAQDictionary.CurrentAction = "gridadd" Then
                If CompanyFAQDictionary.CurrentMode = "copy" Then
                    ' Copy mode loads existing records so their values can prefill the new rows;
                    ' DisplayRecs then takes TotalRecs as it stands after LoadRecordset.
                    CompanyFAQDictionary_grid.Recordset = CompanyFAQDictionary_grid.LoadRecordset()
                    CompanyFAQDictionary_grid.StartRec = 1
                    CompanyFAQDictionary_grid.DisplayRecs = CompanyFAQDictionary_grid.TotalRecs
                Else
                    ' As a SQL condition 0=1 holds for no row. No recordset is loaded on this
                    ' path, and the loop below skips reading when the action is plain gridadd.
                    CompanyFAQDictionary.CurrentFilter = "0=1"
                    CompanyFAQDictionary_grid.StartRec = 1
                    ' Example: GridAddRowCount 3 without copy makes DisplayRecs, TotalRecs and
                    ' StopRec all 3, which gives three blank input rows.
                    CompanyFAQDictionary_grid.DisplayRecs = CompanyFAQDictionary.GridAddRowCount
                End If
                ' In both gridadd cases TotalRecs and StopRec are forced to DisplayRecs, so the
                ' row count no longer depends on anything else the recordset reports.
                CompanyFAQDictionary_grid.TotalRecs = CompanyFAQDictionary_grid.DisplayRecs
                CompanyFAQDictionary_grid.StopRec = CompanyFAQDictionary_grid.DisplayRecs
            Else
                ' Every action other than gridadd, including gridedit and "F", loads the recordset
                ' and shows all of it from the first record.
                CompanyFAQDictionary_grid.Recordset = CompanyFAQDictionary_grid.LoadRecordset()
                CompanyFAQDictionary_grid.StartRec = 1
                CompanyFAQDictionary_grid.DisplayRecs = CompanyFAQDictionary_grid.TotalRecs
            End If
            ' The title reads Add in add and copy modes and Edit in edit mode, and it has no verb
            ' in any other mode; the table-type phrase and the table caption follow after a space.
            __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"" style=""white-space: nowrap;"">")
            If CompanyFAQDictionary.CurrentMode = "add" OrElse CompanyFAQDictionary.CurrentMode = "copy" Then
                __w.Write(Language.Phrase("Add"))
            ElseIf CompanyFAQDictionary.CurrentMode = "edit" Then
                __w.Write(Language.Phrase("Edit"))
            End If
            __w.Write("&nbsp;")
            __w.Write(Language.Phrase("TblTypeTABLE"))
            __w.Write(CompanyFAQDictionary.TableCaption)
            __w.Write(vbCrLf & "</p>" & vbCrLf)
            ' The page header and any pending message sit between the title and the grid table.
            CompanyFAQDictionary_grid.ShowPageHeader()
            CompanyFAQDictionary_grid.ShowMessage()
            __w.Write(vbCrLf & "<br />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf)
            ' The upper panel appears only in add, copy or edit mode and is left out when
            ' CurrentAction is "F"; its add-row link also needs AllowAddDeleteRow and
            ' Security.CanAdd to both be true.
            If CompanyFAQDictionary.CurrentMode = "add" OrElse CompanyFAQDictionary.CurrentMode = "copy" OrElse CompanyFAQDictionary.CurrentMode = "edit" Then
                If CompanyFAQDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridUpperPanel"">" & vbCrLf)
                    If CompanyFAQDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            ' The href is javascript:void(0), so clicking only runs ew_AddGridRow
                            ' in the browser and does not navigate or post back.
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            ' The data-rowhighlightclass, data-rowselectclass and data-roweditclass attributes
            ' pass CSS class names for highlighted, selected and edited rows to the browser
            ' script; gmp_CompanyFAQDictionary wraps the data table.
            __w.Write(vbCrLf & "<div id=""gmp_CompanyFAQDictionary"" class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" data-rowhighlightclass=""ewTableHighlightRow"" data-rowselectclass=""ewTableSelectRow"" data-roweditclass=""ewTableEditRow"" class=""ewTable ewTableSeparate"">" & vbCrLf)
            ' TableCustomInnerHtml is written as it is, right after the opening table tag and
            ' before the header.
            __w.Write(CompanyFAQDictionary.TableCustomInnerHtml)
            __w.Write(vbCrLf & "<thead><!-- Table header -->" & vbCrLf & vbTab & "<tr class=""ewTableHeader"">" & vbCrLf)
            ' List options are rendered first, then their left header part, so option cells frame
            ' the captions in the same order as in body rows.
            CompanyFAQDictionary_grid.RenderListOptions()
            CompanyFAQDictionary_grid.ListOptions.Render("header", "left")
            ' Header cells follow the order FAQID, LanguageID, Question, Answer, each only if
            ' Visible. Body and template rows use the same order and the same Visible tests; if
            ' one test changed without the others, cells would shift under the wrong captions.
            If CompanyFAQDictionary.FAQID.Visible Then
                ' SortUrl is only tested here. An empty result gives a plain caption cell; any
                ' other result gives the caption plus a 10-pixel cell holding an arrow image, and
                ' the URL itself is not written.
                If CompanyFAQDictionary.SortUrl(CompanyFAQDictionary.FAQID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyFAQDictionary.FAQID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyFAQDictionary.FAQID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    ' Sort is compared with exactly "ASC" and "DESC"; any other value, empty
                    ' included, leaves the arrow cell blank.
                    If CompanyFAQDictionary.FAQID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyFAQDictionary.FAQID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' LanguageID follows the same header pattern as FAQID, with its own SortUrl and Sort
            ' values.
            If CompanyFAQDictionary.LanguageID.Visible Then
                If CompanyFAQDictionary.SortUrl(CompanyFAQDictionary.LanguageID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyFAQDictionary.LanguageID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyFAQDictionary.LanguageID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyFAQDictionary.LanguageID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyFAQDictionary.LanguageID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' Question uses the same header pattern; its caption also feeds the required-field
            ' message in the validation script.
            If CompanyFAQDictionary.Question.Visible Then
                If CompanyFAQDictionary.SortUrl(CompanyFAQDictionary.Question) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyFAQDictionary.Question.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyFAQDictionary.Question.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyFAQDictionary.Question.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyFAQDictionary.Question.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' Answer is the last header cell before the right list options.
            If CompanyFAQDictionary.Answer.Visible Then
                If CompanyFAQDictionary.SortUrl(CompanyFAQDictionary.Answer) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyFAQDictionary.Answer.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyFAQDictionary.Answer.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyFAQDictionary.Answer.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyFAQDictionary.Answer.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' The right header options close the row, matching the right body options written
            ' after the Answer cell.
            CompanyFAQDictionary_grid.ListOptions.Render("header", "right")
            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf & "</thead>" & vbCrLf & "<tbody><!-- Table body -->" & vbCrLf)
            ' StartRec and StopRec are reset after the loading step above, so StopRec equals
            ' TotalRecs for every action until a posted key_count overrides it.
            CompanyFAQDictionary_grid.StartRec = 1
            CompanyFAQDictionary_grid.StopRec = CompanyFAQDictionary_grid.TotalRecs
            ' ObjForm is Nothing when there is no posted form, and then the row count stays at
            ' TotalRecs.
            If ObjForm IsNot Nothing Then
                ' Index is set to 0 before key_count is read, while row fields are read later with
                ' Index equal to each row's number.
                ObjForm.Index = 0
                If ObjForm.HasValue("key_count") Then
                    If CompanyFAQDictionary.CurrentAction = "gridadd" OrElse CompanyFAQDictionary.CurrentAction = "gridedit" OrElse CompanyFAQDictionary.CurrentAction = "F" Then
                        ' On a grid post the posted row count replaces the recordset count.
                        ' Example: with 3 records loaded and key_count posted as 5, StopRec
                        ' becomes 5 and two rows are drawn past the data.
                        CompanyFAQDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(ObjForm.GetValue("key_count"))
                        CompanyFAQDictionary_grid.StopRec = CompanyFAQDictionary_grid.KeyCount
                    End If
                End If
            End If
            ' StartRec is 1 here, so this skip loop runs zero times; it would only advance the
            ' recordset and RecCnt if StartRec were larger.
            If CompanyFAQDictionary_grid.Recordset IsNot Nothing AndAlso CompanyFAQDictionary_grid.Recordset.HasRows Then
                For i As Integer = 1 To CompanyFAQDictionary_grid.StartRec - 1
                    If CompanyFAQDictionary_grid.Recordset.Read() Then
                        CompanyFAQDictionary_grid.RecCnt += 1
                    End If
                Next
            ElseIf Not CompanyFAQDictionary.AllowAddDeleteRow AndAlso CompanyFAQDictionary_grid.StopRec = 0 Then
                CompanyFAQDictionary_grid.StopRec = CompanyFAQDictionary.GridAddRowCount
            End If
            ' RenderRow runs once with RowType 6 and freshly reset attributes before any body row,
            ' apart from the per-row calls inside the loop.
            CompanyFAQDictionary.RowType = 6
            CompanyFAQDictionary.ResetAttrs()
            CompanyFAQDictionary_grid.RenderRow()
            ' RowCnt counts loop steps from StartRec on and numbers the row anchors. RowIndex is
            ' reset to 0 only for gridadd and gridedit, so the first row of those actions gets
            ' index 1.
            CompanyFAQDictionary_grid.RowCnt = 0
            If CompanyFAQDictionary.CurrentAction = "gridadd" Then CompanyFAQDictionary_grid.RowIndex = 0
            If CompanyFAQDictionary.CurrentAction = "gridedit" Then CompanyFAQDictionary_grid.RowIndex = 0
            ' eof turns True at the first failed Read and stays True, so no further Read is
            ' attempted; steps after that point still draw rows until StopRec is reached.
            Dim eof As Boolean = False
            ' Example: gridedit with StopRec 5 and 3 records reads records 1 to 3, the fourth Read
            ' fails and sets eof, and the fourth and fifth steps draw rows without reading.
            While CompanyFAQDictionary_grid.RecCnt < CompanyFAQDictionary_grid.StopRec
                ' Plain gridadd has no recordset, so reading is skipped; copy mode reads because
                ' its rows are prefilled from records.
                If CompanyFAQDictionary.CurrentAction <> "gridadd" OrElse CompanyFAQDictionary.CurrentMode = "copy" Then
                    If Not eof Then eof = Not CompanyFAQDictionary_grid.Recordset.Read()
                End If
                CompanyFAQDictionary_grid.RecCnt += 1
                ' Only steps whose RecCnt has reached StartRec are drawn; with StartRec 1 that is
                ' every step.
                If CompanyFAQDictionary_grid.RecCnt >= CompanyFAQDictionary_grid.StartRec Then
                    CompanyFAQDictionary_grid.RowCnt += 1
                    ' In grid actions RowIndex counts 1, 2, 3 and so on, and every field of the
                    ' row is named with it, such as x1_Question and o1_Question. ObjForm.Index is moved
                    ' to the same number so that HasValue and GetValue read this row's k_action.
                    ' Without a posted k_action, gridadd rows default to "insert" and other rows
                    ' get an empty action.
                    If CompanyFAQDictionary.CurrentAction = "gridadd" OrElse CompanyFAQDictionary.CurrentAction = "gridedit" OrElse CompanyFAQDictionary.CurrentAction = "F" Then
                        ' RowIndex holds a number inside the loop but the string "$rowindex$" in
                        ' the template row, so it is converted before 1 is added.
                        CompanyFAQDictionary_grid.RowIndex = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyFAQDictionary_grid.RowIndex) + 1
                        ObjForm.Index = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyFAQDictionary_grid.RowIndex)
                        If ObjForm.HasValue("k_action") Then
                            CompanyFAQDictionary_grid.RowAction = CStr(ObjForm.GetValue("k_action"))
                        ElseIf CompanyFAQDictionary.CurrentAction = "gridadd" Then
                            CompanyFAQDictionary_grid.RowAction = "insert"
                        Else
                            CompanyFAQDictionary_grid.RowAction = ""
                        End If
                    End If
                    ' KeyCount follows RowIndex on each drawn step, so after the loop it holds the
                    ' last row number, which is written back as key_count. Example: rows numbered
                    ' 1 to 4 leave KeyCount at 4.
                    CompanyFAQDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyFAQDictionary_grid.RowIndex)
                    ' Attributes and the CSS class are cleared for each row, so settings from the
                    ' previous row do not carry over.
                    CompanyFAQDictionary.ResetAttrs()
                    CompanyFAQDictionary.CssClass = ""
                    ' Gridadd rows take the current record's values in copy mode while records
                    ' remain, and defaults with an empty RowOldKey otherwise; gridedit rows load
                    ' from the recordset. Other actions load nothing here.
                    If CompanyFAQDictionary.CurrentAction = "gridadd" Then
                        If CompanyFAQDictionary.CurrentMode = "copy" AndAlso Not eof Then
                            CompanyFAQDictionary_grid.LoadRowValues(CompanyFAQDictionary_grid.Recordset)
                            CompanyFAQDictionary_grid.SetRecordKey(CompanyFAQDictionary_grid.RowOldKey, CompanyFAQDictionary_grid.Recordset)
                        Else
                            CompanyFAQDictionary_grid.LoadDefaultValues()
                            CompanyFAQDictionary_grid.RowOldKey = ""
                        End If
                    ElseIf CompanyFAQDictionary.CurrentAction = "gridedit" Then
                        CompanyFAQDictionary_grid.LoadRowValues(CompanyFAQDictionary_grid.Recordset)
                    End If
                    ' RowType starts at 1, the view row, and becomes 2 for every gridadd row; in
                    ' gridedit it becomes 2 when the row's action is "insert" and 3 otherwise. The
                    ' cell writers below branch only on 1, 2 and 3.
                    CompanyFAQDictionary.RowType = 1
                    If CompanyFAQDictionary.CurrentAction = "gridadd" Then CompanyFAQDictionary.RowType = 2
                    ' After a cancelled gridadd the posted values are put back into the row,
                    ' except for rows posted with k_blankrow, which keep the defaults loaded
                    ' above.
                    If CompanyFAQDictionary.CurrentAction = "gridadd" AndAlso CompanyFAQDictionary.EventCancelled AndAlso Not ObjForm.HasValue("k_blankrow") Then CompanyFAQDictionary_grid.RestoreCurrentRowFormValues(CompanyFAQDictionary_grid.RowIndex)
                    If CompanyFAQDictionary.CurrentAction = "gridedit" Then
                        If CompanyFAQDictionary.EventCancelled Then CompanyFAQDictionary_grid.RestoreCurrentRowFormValues(CompanyFAQDictionary_grid.RowIndex)
                        ' A gridedit row posted with k_action "insert" is drawn as an insert row
                        ' with RowType 2, so it gets the old-value fields that RowType 3 rows
                        ' lack.
                        If CompanyFAQDictionary_grid.RowAction = "insert" Then
                            CompanyFAQDictionary.RowType = 2
                        Else
                            CompanyFAQDictionary.RowType = 3
                        End If
                    End If
                    If CompanyFAQDictionary.CurrentAction = "gridedit" Then
                        If CompanyFAQDictionary.RowType = 3 OrElse CompanyFAQDictionary.RowType = 2 Then
                            If CompanyFAQDictionary.EventCancelled Then CompanyFAQDictionary_grid.RestoreCurrentRowFormValues(CompanyFAQDictionary_grid.RowIndex)
                        End If
                    End If
                    ' EditRowCnt counts only rows drawn with RowType 3.
                    If CompanyFAQDictionary.RowType = 3 Then
                        CompanyFAQDictionary_grid.EditRowCnt += 1
                    End If
                    ' When CurrentAction is "F", every row takes its values from the posted form;
                    ' this restore runs after all loading above, so it wins over recordset and
                    ' default values.
                    If CompanyFAQDictionary.CurrentAction = "F" Then CompanyFAQDictionary_grid.RestoreCurrentRowFormValues(CompanyFAQDictionary_grid.RowIndex)
                    ' Only rows drawn as inputs get data-rowindex and an id such as
                    ' "r3_CompanyFAQDictionary". Both are left off when RowIndex is empty. The
                    ' ewTableEditRow class is set only when CurrentAction is "edit", not
                    ' "gridedit".
                    If CompanyFAQDictionary.RowType = 2 OrElse CompanyFAQDictionary.RowType = 3 Then
                        If CompanyFAQDictionary.CurrentAction = "edit" Then
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyFAQDictionary.RowAttrs, Nothing)
                            CompanyFAQDictionary.CssClass = "ewTableEditRow"
                        Else
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyFAQDictionary.RowAttrs, Nothing)
                        End If
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyFAQDictionary_grid.RowIndex) Then
                            CompanyFAQDictionary.RowAttrs("data-rowindex") = CompanyFAQDictionary_grid.RowIndex
                            CompanyFAQDictionary.RowAttrs("id") = "r" & CompanyFAQDictionary_grid.RowIndex & "_CompanyFAQDictionary"
                        End If
                    Else
                        AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyFAQDictionary.RowAttrs, Nothing)
                    End If
                    ' RenderRow and RenderListOptions run once this row's RowType, values and
                    ' attributes are settled and before any cell is written, so both act on this
                    ' row and not on the previous one.
                    CompanyFAQDictionary_grid.RenderRow()
                    CompanyFAQDictionary_grid.RenderListOptions()
                    ' Rows posted as delete or insertdelete are not drawn, yet their RowIndex and
                    ' RowCnt were already counted. Example: if row 2 of 3 was deleted, rows 1 and
                    ' 3 are drawn and keep the field names x1_ and x3_.
                    If CompanyFAQDictionary_grid.RowAction <> "delete" AndAlso CompanyFAQDictionary_grid.RowAction <> "insertdelete" Then
                        ' When CurrentAction is "F", an insert row that EmptyRow reports as empty
                        ' is also left out.
                        If Not (CompanyFAQDictionary_grid.RowAction = "insert" AndAlso CompanyFAQDictionary.CurrentAction = "F" AndAlso CompanyFAQDictionary_grid.EmptyRow()) Then
                            ' RowAttributes gives this row's attribute string, including
                            ' data-rowindex and id when they were set above.
                            __w.Write(vbCrLf & vbTab & "<tr")
                            __w.Write(CompanyFAQDictionary.RowAttributes)
                            __w.Write(">" & vbCrLf)
                            ' Left list options come before the first field cell and right options
                            ' after the last, matching the header.
                            CompanyFAQDictionary_grid.ListOptions.Render("body", "left")
                            If CompanyFAQDictionary.FAQID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyFAQDictionary.FAQID.CellAttributes)
                                ' Inserted and edited rows both show FAQID as plain text with a
                                ' hidden x{n}_FAQID when SessionValue is set. Otherwise they
                                ' show a select built from EditValue, where each entry holds the
                                ' option value at 0 and its text at 1.
                                __w.Write(">" & vbCrLf)
                                ' RowType 2 writes the FAQID input followed by o{n}_FAQID; RowType
                                ' 3 writes the same input without it; RowType 1 writes the view
                                ' value with both x{n} and o{n} hidden fields.
                                If CompanyFAQDictionary.RowType = 2 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyFAQDictionary.FAQID.SessionValue) Then
                                        __w.Write(vbCrLf & "<div")
                                        __w.Write(CompanyFAQDictionary.FAQID.ViewAttributes)
                                        __w.Write(">")
                                        __w.Write(CompanyFAQDictionary.FAQID.ListViewValue)
                                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" name=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        ' Each EditValue entry becomes one option with its value
                                        ' HTML-encoded, and the entry matching CurrentValue is
                                        ' marked selected.
                                        __w.Write(vbCrLf & "<select id=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" name=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID""")
                                        __w.Write(CompanyFAQDictionary.FAQID.EditAttributes)
                                        __w.Write(">" & vbCrLf)
                                        emptywrk = True
                                        ' When EditValue is not an ArrayList no options are
                                        ' written and emptywrk stays True, so OldValue is cleared
                                        ' just as when nothing matches.
                                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.FAQID.EditValue) Then
                                            alwrk = CompanyFAQDictionary.FAQID.EditValue
                                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                                odwrk = alwrk(optionIndex)
                                                ' Example: CurrentValue 5 with options 3, 5 and 8
                                                ' selects the second option and sets emptywrk to
                                                ' False; CurrentValue 7 selects none and leaves it
                                                ' True.
                                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.FAQID.CurrentValue) Then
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
                                        ' When no option matches CurrentValue, OldValue is cleared
                                        ' before the o{n}_FAQID hidden field below is written.
                                        ' Moving that field above this line would post the stale
                                        ' old value.
                                        If emptywrk Then CompanyFAQDictionary.FAQID.OldValue = ""
                                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                                    End If
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' Edit rows use the same SessionValue test as insert rows but
                                ' write no o{n}_FAQID field, so an edited row posts only its
                                ' current FAQID.
                                If CompanyFAQDictionary.RowType = 3 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyFAQDictionary.FAQID.SessionValue) Then
                                        __w.Write(vbCrLf & "<div")
                                        __w.Write(CompanyFAQDictionary.FAQID.ViewAttributes)
                                        __w.Write(">")
                                        __w.Write(CompanyFAQDictionary.FAQID.ListViewValue)
                                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" name=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        __w.Write(vbCrLf & "<select id=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID"" name=""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_FAQID""")
                                        __w.Write(CompanyFAQDictionary.FAQID.EditAttributes)
                                        __w.Write(">" & vbCrLf)
                                        emptywrk = True
                                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.FAQID.EditValue) Then
                                            alwrk = CompanyFAQDictionary.FAQID.EditValue
                                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                                odwrk = alwrk(optionIndex)
                                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.FAQID.CurrentValue) Then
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
                                        If emptywrk Then CompanyFAQDictionary.FAQID.OldValue = ""
                                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                                    End If
                                End If
                                ' View rows show ListViewValue and keep both current and old FAQID
                                ' in hidden fields, so a post from a display row still carries its
                                ' values.
                                If CompanyFAQDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyFAQDictionary.FAQID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.FAQID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_FAQID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' The anchor is numbered with RowCnt rather than RowIndex and sits
                                ' inside the FAQID cell, so no row has one when FAQID is hidden.
                                ' Example: the third drawn row is named PageObjName followed by
                                ' _row_3.
                                __w.Write(vbCrLf & "<a name=""")
                                __w.Write(CompanyFAQDictionary_grid.PageObjName & "_row_" & CompanyFAQDictionary_grid.RowCnt)
                                __w.Write(""" id=""")
                                __w.Write(CompanyFAQDictionary_grid.PageObjName & "_row_" & CompanyFAQDictionary_grid.RowCnt)
                                __w.Write("""></a>" & vbCrLf)
                                ' DictionaryID has no column of its own and travels as hidden
                                ' fields in the FAQID cell. Inserted rows carry its old value,
                                ' and edited rows carry the current value as x{n}_DictionaryID. If
                                ' FAQID is not visible, these fields are not written either.
                                If CompanyFAQDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.DictionaryID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyFAQDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.DictionaryID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' LanguageID has no SessionValue branch: insert and edit rows always
                            ' get a select, and only insert rows also get o{n}_LanguageID.
                            If CompanyFAQDictionary.LanguageID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyFAQDictionary.LanguageID.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyFAQDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(CompanyFAQDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.LanguageID.EditValue) Then
                                        alwrk = CompanyFAQDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.LanguageID.CurrentValue) Then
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
                                    ' A LanguageID matching no option clears OldValue before
                                    ' o{n}_LanguageID is written in the same write as the closing
                                    ' select tag.
                                    If emptywrk Then CompanyFAQDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyFAQDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(CompanyFAQDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.LanguageID.EditValue) Then
                                        alwrk = CompanyFAQDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.LanguageID.CurrentValue) Then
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
                                    If emptywrk Then CompanyFAQDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf)
                                End If
                                ' View rows show ListViewValue and carry current and old
                                ' LanguageID in hidden fields.
                                If CompanyFAQDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyFAQDictionary.LanguageID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.LanguageID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.LanguageID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' Question is a single-line text input limited to 500 characters in
                            ' the browser for insert and edit rows.
                            If CompanyFAQDictionary.Question.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyFAQDictionary.Question.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyFAQDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" size=""30"" maxlength=""500"" value=""")
                                    __w.Write(CompanyFAQDictionary.Question.EditValue)
                                    __w.Write("""")
                                    __w.Write(CompanyFAQDictionary.Question.EditAttributes)
                                    __w.Write(" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Question.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' Edited rows get no o{n}_Question field. Only inserted and view rows
                                ' carry an old value.
                                If CompanyFAQDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" size=""30"" maxlength=""500"" value=""")
                                    __w.Write(CompanyFAQDictionary.Question.EditValue)
                                    __w.Write("""")
                                    __w.Write(CompanyFAQDictionary.Question.EditAttributes)
                                    __w.Write(" />" & vbCrLf)
                                End If
                                ' View rows show ListViewValue and carry current and old Question
                                ' values in hidden fields.
                                If CompanyFAQDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyFAQDictionary.Question.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.Question.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Question.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Question"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Question.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' For insert and edit rows Answer is a 35-column, 4-row textarea
                            ' followed by a script that either makes it read-only or queues an
                            ' editor for it.
                            If CompanyFAQDictionary.Answer.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyFAQDictionary.Answer.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyFAQDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyFAQDictionary.Answer.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.Answer.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                                    ' A read-only Answer gets a read-only text area of the
                                    ' same 35 by 4 size, scaled by the page's width and height
                                    ' multipliers, instead of an editor.
                                    If CompanyFAQDictionary.Answer.ReadOnly Then
                                        __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                                    Else
                                        ' Editor creation is wrapped in a function handed to
                                        ' ew_DHTMLEditors rather than called here. With
                                        ' autoUpdateElement false, CKEditor does not copy its
                                        ' content back into the textarea by itself. The id passed
                                        ' to CKEDITOR.replace must equal the textarea id
                                        ' x{n}_Answer.
                                        __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                                    End If
                                    ' Only insert rows get o{n}_Answer after the script; edit rows
                                    ' end with the script alone.
                                    __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Answer.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' Edit rows repeat the insert-row textarea and script for the same
                                ' x{n}_Answer id, without the old-value field.
                                If CompanyFAQDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyFAQDictionary.Answer.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.Answer.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                                    If CompanyFAQDictionary.Answer.ReadOnly Then
                                        __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                                    Else
                                        __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                        __w.Write("_Answer', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                                    End If
                                    __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                                End If
                                ' View rows show ListViewValue with current and old Answer values
                                ' in hidden fields.
                                If CompanyFAQDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyFAQDictionary.Answer.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyFAQDictionary.Answer.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" id=""x")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Answer.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" id=""o")
                                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                                    __w.Write("_Answer"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Answer.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            CompanyFAQDictionary_grid.ListOptions.Render("body", "right")
                            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
                        End If
                    End If
                End If
            End While
            ' The template row, an insert row filled with default values, is written after the
            ' data rows in add, copy and edit modes only.
            If CompanyFAQDictionary.CurrentMode = "add" OrElse CompanyFAQDictionary.CurrentMode = "copy" OrElse CompanyFAQDictionary.CurrentMode = "edit" Then
                ' The template row uses the literal placeholder "$rowindex$" instead of a number.
                ' All its field names read like x$rowindex$_Question, so any copy of this row must
                ' have the placeholder replaced with a real row number before posting. Otherwise
                ' its values arrive under names no row reads.
                CompanyFAQDictionary_grid.RowIndex = "$rowindex$"
                ' Defaults are loaded after the loop so the template holds none of the last data
                ' row's values.
                CompanyFAQDictionary_grid.LoadDefaultValues()
                CompanyFAQDictionary.ResetAttrs()
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyFAQDictionary.RowAttrs, Nothing)
                CompanyFAQDictionary.CssStyle = ""
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyFAQDictionary.RowAttrs, Nothing)
                If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyFAQDictionary_grid.RowIndex) Then
                    CompanyFAQDictionary.RowAttrs("data-rowindex") = CompanyFAQDictionary_grid.RowIndex
                    CompanyFAQDictionary.RowAttrs("id") = "r" & CompanyFAQDictionary_grid.RowIndex & "_CompanyFAQDictionary"
                End If
                ' RowType is set to 2 before RenderRow, so the template is prepared as an insert
                ' row.
                CompanyFAQDictionary.RowType = 2
                CompanyFAQDictionary_grid.RenderRow()
                CompanyFAQDictionary_grid.RenderListOptions()
                ' This overwrites the id "r$rowindex$_CompanyFAQDictionary" set a few lines
                ' above with a fixed id. data-rowindex keeps the placeholder. The class ewTemplate
                ' is appended to whatever class RenderRow left, not substituted for it.
                CompanyFAQDictionary.RowAttrs("id") = "r0_CompanyFAQDictionary"
                CompanyFAQDictionary.RowAttrs("class") = AspNetMaker9_Travel_System_Centralized.ew_AppendClass(Convert.ToString(CompanyFAQDictionary.RowAttrs("class")), "ewTemplate")
                __w.Write(vbCrLf & vbTab & "<tr")
                __w.Write(CompanyFAQDictionary.RowAttributes)
                __w.Write(">" & vbCrLf)
                CompanyFAQDictionary_grid.ListOptions.Render("body", "left")
                ' Template cells are written without CellAttributes. Outside "F" they hold the
                ' same inputs as insert rows; under "F" they show ViewValue, not ListViewValue,
                ' with a hidden current value.
                If CompanyFAQDictionary.FAQID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyFAQDictionary.CurrentAction <> "F" Then
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyFAQDictionary.FAQID.SessionValue) Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyFAQDictionary.FAQID.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyFAQDictionary.FAQID.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" id=""x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_FAQID"" name=""x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_FAQID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.CurrentValue))
                            __w.Write(""">" & vbCrLf)
                        Else
                            __w.Write(vbCrLf & "<select id=""x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_FAQID"" name=""x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_FAQID""")
                            __w.Write(CompanyFAQDictionary.FAQID.EditAttributes)
                            __w.Write(">" & vbCrLf)
                            emptywrk = True
                            If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.FAQID.EditValue) Then
                                alwrk = CompanyFAQDictionary.FAQID.EditValue
                                For optionIndex As Integer = 0 To alwrk.Count - 1
                                    odwrk = alwrk(optionIndex)
                                    If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.FAQID.CurrentValue) Then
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
                            ' As in body rows, an unmatched FAQID clears OldValue before the
                            ' o$rowindex$_FAQID field below is written.
                            If emptywrk Then CompanyFAQDictionary.FAQID.OldValue = ""
                            __w.Write(vbCrLf & "</select>" & vbCrLf)
                        End If
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyFAQDictionary.FAQID.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyFAQDictionary.FAQID.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_FAQID"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_FAQID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    ' Every visible template field ends with its o$rowindex$ old-value field in
                    ' both branches, unlike edit rows in the loop.
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_FAQID"" id=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_FAQID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.FAQID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' Outside "F" the template LanguageID always gets a select, with no SessionValue
                ' test.
                If CompanyFAQDictionary.LanguageID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyFAQDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<select id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_LanguageID""")
                        __w.Write(CompanyFAQDictionary.LanguageID.EditAttributes)
                        __w.Write(">" & vbCrLf)
                        emptywrk = True
                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyFAQDictionary.LanguageID.EditValue) Then
                            alwrk = CompanyFAQDictionary.LanguageID.EditValue
                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                odwrk = alwrk(optionIndex)
                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyFAQDictionary.LanguageID.CurrentValue) Then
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
                        If emptywrk Then CompanyFAQDictionary.LanguageID.OldValue = ""
                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyFAQDictionary.LanguageID.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyFAQDictionary.LanguageID.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.LanguageID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" id=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.LanguageID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' The template always writes o$rowindex$_Question, although edit rows in the loop
                ' have none.
                If CompanyFAQDictionary.Question.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyFAQDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<input type=""text"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Question"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Question"" size=""30"" maxlength=""500"" value=""")
                        __w.Write(CompanyFAQDictionary.Question.EditValue)
                        __w.Write("""")
                        __w.Write(CompanyFAQDictionary.Question.EditAttributes)
                        __w.Write(" />" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyFAQDictionary.Question.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyFAQDictionary.Question.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Question"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Question"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Question.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_Question"" id=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_Question"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Question.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                If CompanyFAQDictionary.Answer.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    ' Outside "F" the template Answer gets the same textarea and editor script as
                    ' body rows, under the id x$rowindex$_Answer.
                    If CompanyFAQDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<textarea name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Answer"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Answer"" cols=""35"" rows=""4""")
                        __w.Write(CompanyFAQDictionary.Answer.EditAttributes)
                        __w.Write(">")
                        __w.Write(CompanyFAQDictionary.Answer.EditValue)
                        __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                        If CompanyFAQDictionary.Answer.ReadOnly Then
                            __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_Answer', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                        Else
                            __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_Answer"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                            __w.Write(CompanyFAQDictionary_grid.RowIndex)
                            __w.Write("_Answer', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyFAQDictionary.Answer.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyFAQDictionary.Answer.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Answer"" id=""x")
                        __w.Write(CompanyFAQDictionary_grid.RowIndex)
                        __w.Write("_Answer"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Answer.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_Answer"" id=""o")
                    __w.Write(CompanyFAQDictionary_grid.RowIndex)
                    __w.Write("_Answer"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyFAQDictionary.Answer.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                CompanyFAQDictionary_grid.ListOptions.Render("body", "right")
                __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
            End If
            __w.Write(vbCrLf & "</tbody>" & vbCrLf & "</table>" & vbCrLf)
            ' a_list names the grid action to post back, gridinsert for add and copy and
            ' gridupdate for edit; in other modes neither a_list nor key_count is written.
            If CompanyFAQDictionary.CurrentMode = "add" OrElse CompanyFAQDictionary.CurrentMode = "copy" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridinsert"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                ' key_count is the last row number from the loop, and the next post reads it in
                ' the key_count check to set StopRec; it covers every numbered row, including rows
                ' that were not drawn.
                __w.Write(CompanyFAQDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                ' MultiSelectKey is written as it is after key_count.
                __w.Write(CompanyFAQDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            If CompanyFAQDictionary.CurrentMode = "edit" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridupdate"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                __w.Write(CompanyFAQDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                __w.Write(CompanyFAQDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            ' detailpage is written in every mode, and the closing div ends the
            ' gmp_CompanyFAQDictionary panel.
            __w.Write(vbCrLf & "<input type=""hidden"" name=""detailpage"" id=""detailpage"" value=""CompanyFAQDictionary_grid"">" & vbCrLf & "</div>" & vbCrLf)
            ' The recordset is closed and disposed once all rows are drawn; it is Nothing on the
            ' plain gridadd path, which this check allows for, and nothing after this point reads
            ' it.
            If CompanyFAQDictionary_grid.Recordset IsNot Nothing Then
                CompanyFAQDictionary_grid.Recordset.Close()
                CompanyFAQDictionary_grid.Recordset.Dispose()
            End If
            ' The lower panel repeats the upper panel's conditions and add-row link below the
            ' grid.
            If CompanyFAQDictionary.CurrentMode = "add" OrElse CompanyFAQDictionary.CurrentMode = "copy" OrElse CompanyFAQDictionary.CurrentMode = "edit" Then
                If CompanyFAQDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridLowerPanel"">" & vbCrLf)
                    If CompanyFAQDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            ' Closes the outer ewGrid table opened before the upper panel, then writes the page
            ' footer.
            __w.Write(vbCrLf & "</td></tr></table>" & vbCrLf)
            CompanyFAQDictionary_grid.ShowPageFooter()
        End Sub

        ''' <summary>
        ''' The base call runs first; then this instance gets the shared resource filled in the
        ''' constructor, so WriteUTF8ResourceString calls during rendering read from it, the control
        ''' tree is built, and the shared dependencies are added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns a fixed constant rather than computing a value, so every instance reports the
        ''' same hash.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1694901112
        End Function

        ''' <summary>
        ''' Passes the request straight to the base page, whose lifecycle ends in the delegate that
        ''' calls __Render__control1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
