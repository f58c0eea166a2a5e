' Renders an editable HTML grid of records with the columns BranchID, LanguageID, zName, Address,
' UserID_Add, Date_Add, UserID_Edit and Date_Edit. The emitted markup includes a client-side
' required-field script, read-only or editable data rows, an optional template row, and hidden
' fields that carry current and old values back on post. The constructor caches the string
' resource and file dependencies once in shared fields. FrameworkInitialize then points the page
' at that resource and builds the control tree, which registers __Render__control1 as the render
' delegate. At render time that method works entirely through shared state on
' CompanyBranchDictionary, CompanyBranchDictionary_grid and ObjForm. It decides the record range,
' writes the header, loops over records or blank rows, writes the template row and posting fields,
' and finally closes the recordset.
Namespace ASP

    ''' <summary>
    ''' Page class that layers rendering on Global.CompanyBranchDictionarygrid. All field, recordset
    ''' and form state it reads comes from inherited members, so the renderer below depends on the
    ''' base class having prepared CurrentAction, CurrentMode, the recordset loader and ObjForm
    ''' before rendering starts.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class CompanyBranchDictionarygrid
        Inherits Global.CompanyBranchDictionarygrid

        ''' <summary>
        ''' Shared across every instance in the application domain. It is set to True once the first
        ''' constructor has filled __stringResource and __fileDependencies, so later constructions
        ''' skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the value returned by ReadStringResource on first construction.
        ''' FrameworkInitialize hands it to SetStringResourcePointer, and the
        ''' WriteUTF8ResourceString calls in the render method copy stretches of it to the output by
        ''' offset and length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two dependency paths built in the constructor. It is built once and
        ''' then re-attached to every instance in FrameworkInitialize through
        ''' AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Constructor: sets the page's virtual path, performs the one-time shared setup on the
        ''' first construction only, and on every construction sets the request time-out.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The virtual path points under ~/Admin. The same path is listed as a dependency
            ' below, so the two strings need to stay in step if the page moves.
            Me.AppRelativeVirtualPath = "~/Admin/CompanyBranchDictionarygrid.aspx"
            ' The first construction reads the string resource and wraps the dependencies. Later
            ' constructions reuse the shared values, because the flag is only set after both are
            ' stored.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' In Visual Basic an array declared with upper bound 1 has two slots, indexes 0
                ' and 1, which the next two lines fill with the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/CompanyBranchDictionarygrid.aspx"
                dependencies(1) = "~/Admin/CompanyBranchDictionarygrid.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs on every construction, not only the first. ScriptTimeout is measured in
            ' seconds, so 30000000 gives requests about 347 days before the runtime may abort
            ' them.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Sets up the page itself rather than child controls. It fixes the output code page and
        ''' culture, then routes all rendering through __Render__control1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As CompanyBranchDictionarygrid)
            ' Code page 65001 is UTF-8. The response is therefore encoded as UTF-8, matching the
            ' UTF-8 resource text written by WriteUTF8ResourceString.
            __ctrl.CodePage = 65001
            ' The culture is initialised here, before the render delegate is attached. Captions
            ' and phrases looked up during rendering therefore use the request's culture.
            Me.InitializeCulture()
            ' With a render delegate in place, the page's whole body is produced by
            ' __Render__control1 writing directly to the HtmlTextWriter instead of by child
            ' controls.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the complete grid markup in a fixed order: validation script, record-range setup,
        ''' title, upper panel, header row, data rows, template row, posting fields, recordset
        ''' clean-up, lower panel and footer. Rows and cells are chosen per CurrentAction
        ''' ("gridadd", "gridedit", "F", "edit") and CurrentMode ("add", "copy", "edit"). Values
        ''' flow from the grid's RenderRow into the field objects and are then written into cells.
        ''' The method relies on the base class having prepared the grid objects and, on post-back,
        ''' ObjForm.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The validation script is written only when ew_Empty reports Export as empty. Any
            ' other Export value leaves the page without the client-side required-field checks.
            If AspNetMaker9_Travel_System_Centralized.ew_Empty(CompanyBranchDictionary.Export) Then
                ' Copies a block of the stored static text to the output. The caption written next
                ' lands inside the JavaScript string that this block leaves open, and the literal
                ' after it closes that string.
                Me.WriteUTF8ResourceString(__w, 10165, 1214, True)
                ' ew_JsEncode2 encodes the LanguageID caption before it goes into a JavaScript
                ' string literal. This keeps quotes or line breaks in a caption from ending the
                ' script's string early.
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchDictionary.LanguageID.FldCaption))
                ' Closes the previous error call and starts the required check for zName. The
                ' script finds the element "x" + infix + "_zName". That matches the
                ' x{RowIndex}_zName names the rows below emit, so renaming an input here means
                ' renaming it in the cells too.
                __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_zName""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchDictionary.zName.FldCaption))
                ' Same required check for Address, reading x{infix}_Address. An element that is
                ' missing or has a value passes. An element without a value returns ew_OnError
                ' with the EnterRequiredField phrase and the caption.
                __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Address""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchDictionary.Address.FldCaption))
                ' A second stored text block follows the Address caption and completes the
                ' validation script up to the property assignments written next.
                Me.WriteUTF8ResourceString(__w, 11379, 1348, True)
                ' Turns on the client-side required-field validation for the grid's script object.
                __w.Write(vbCrLf & "CompanyBranchDictionary_grid.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
                ' Assigns the highlight toggle labels from ewLanguage phrases and closes the
                ' script block opened by the stored text.
                __w.Write(vbCrLf & "// search highlight properties" & vbCrLf & "CompanyBranchDictionary_grid.ShowHighlightText = ewLanguage.Phrase(""ShowHighlight"");" & vbCrLf & "CompanyBranchDictionary_grid.HideHighlightText = ewLanguage.Phrase(""HideHighlight"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
            End If
            ' Chooses which rows to show. gridadd in copy mode loads the records and shows all of
            ' them. gridadd otherwise sets the filter "0=1", which matches no row, and shows
            ' GridAddRowCount blank rows without loading a recordset. For example, GridAddRowCount
            ' 5 gives DisplayRecs, TotalRecs and StopRec all equal to 5.
            If CompanyBranchDictionary.CurrentAction = "gridadd" Then
                If CompanyBranchDictionary.CurrentMode = "copy" Then
                    CompanyBranchDictionary_grid.Recordset = CompanyBranchDictionary_grid.LoadRecordset()
                    CompanyBranchDictionary_grid.StartRec = 1
                    CompanyBranchDictionary_grid.DisplayRecs = CompanyBranchDictionary_grid.TotalRecs
                Else
                    CompanyBranchDictionary.CurrentFilter = "0=1"
                    CompanyBranchDictionary_grid.StartRec = 1
                    CompanyBranchDictionary_grid.DisplayRecs = CompanyBranchDictionary.GridAddRowCount
                End If
                ' For gridadd, TotalRecs is forced to the display count. Later code resets StopRec
                ' from TotalRecs, so this assignment is what carries the blank-row count into the
                ' loop.
                CompanyBranchDictionary_grid.TotalRecs = CompanyBranchDictionary_grid.DisplayRecs
                CompanyBranchDictionary_grid.StopRec = CompanyBranchDictionary_grid.DisplayRecs
            Else
                ' Any action other than gridadd loads the recordset and shows every record from
                ' the first. There is no paging: DisplayRecs takes TotalRecs as it stands after
                ' LoadRecordset.
                CompanyBranchDictionary_grid.Recordset = CompanyBranchDictionary_grid.LoadRecordset()
                CompanyBranchDictionary_grid.StartRec = 1
                CompanyBranchDictionary_grid.DisplayRecs = CompanyBranchDictionary_grid.TotalRecs
            End If
            __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"" style=""white-space: nowrap;"">")
            ' The title is prefixed with the Add phrase for add and copy modes, the Edit phrase
            ' for edit mode, and nothing for any other mode. The table type phrase and the caption
            ' follow.
            If CompanyBranchDictionary.CurrentMode = "add" OrElse CompanyBranchDictionary.CurrentMode = "copy" Then
                __w.Write(Language.Phrase("Add"))
            ElseIf CompanyBranchDictionary.CurrentMode = "edit" Then
                __w.Write(Language.Phrase("Edit"))
            End If
            __w.Write("&nbsp;")
            __w.Write(Language.Phrase("TblTypeTABLE"))
            __w.Write(CompanyBranchDictionary.TableCaption)
            __w.Write(vbCrLf & "</p>" & vbCrLf)
            ' The page header and any pending message are written by the grid object before the
            ' outer grid table opens.
            CompanyBranchDictionary_grid.ShowPageHeader()
            CompanyBranchDictionary_grid.ShowMessage()
            __w.Write(vbCrLf & "<br />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf)
            ' The upper panel appears only in add, copy or edit mode and only when CurrentAction
            ' is not "F". In "F" the page is non-editable, so no add-row link is offered.
            If CompanyBranchDictionary.CurrentMode = "add" OrElse CompanyBranchDictionary.CurrentMode = "copy" OrElse CompanyBranchDictionary.CurrentMode = "edit" Then
                If CompanyBranchDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridUpperPanel"">" & vbCrLf)
                    ' The add-row link needs both the table's AllowAddDeleteRow flag and the
                    ' user's add permission. Without either, the panel is written empty. The link
                    ' calls the client function ew_AddGridRow.
                    If CompanyBranchDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            ' The data- attributes name the CSS classes the client script uses for highlighted,
            ' selected and edited rows. The gmp_CompanyBranchDictionary div stays open until after
            ' the detailpage field near the end.
            __w.Write(vbCrLf & "<div id=""gmp_CompanyBranchDictionary"" class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" data-rowhighlightclass=""ewTableHighlightRow"" data-rowselectclass=""ewTableSelectRow"" data-roweditclass=""ewTableEditRow"" class=""ewTable ewTableSeparate"">" & vbCrLf)
            ' TableCustomInnerHtml is written unencoded directly inside the table element, before
            ' the thead.
            __w.Write(CompanyBranchDictionary.TableCustomInnerHtml)
            __w.Write(vbCrLf & "<thead><!-- Table header -->" & vbCrLf & vbTab & "<tr class=""ewTableHeader"">" & vbCrLf)
            ' List options are rendered before the header cells so that ListOptions can write its
            ' header columns on the left and, after the field columns, on the right.
            CompanyBranchDictionary_grid.RenderListOptions()
            CompanyBranchDictionary_grid.ListOptions.Render("header", "left")
            ' Each visible field gets a header cell. If SortUrl is empty, the cell holds the
            ' caption alone. Otherwise it holds a small nested table with the caption and an arrow
            ' image: sortup for "ASC", sortdown for "DESC", and none for any other Sort value.
            ' SortUrl is only tested here, not written.
            If CompanyBranchDictionary.BranchID.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.BranchID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.BranchID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.BranchID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.BranchID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.BranchID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' LanguageID header follows the same caption and arrow pattern. Column order in the
            ' header must match the order of the cells written for each row below.
            If CompanyBranchDictionary.LanguageID.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.LanguageID) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.LanguageID.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.LanguageID.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.LanguageID.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.LanguageID.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If CompanyBranchDictionary.zName.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.zName) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.zName.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.zName.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.zName.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.zName.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If CompanyBranchDictionary.Address.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.Address) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.Address.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.Address.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.Address.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.Address.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' The four audit columns (UserID_Add, Date_Add, UserID_Edit, Date_Edit) keep the same
            ' header pattern. Their body cells, unlike these headers, hold no editing widgets.
            If CompanyBranchDictionary.UserID_Add.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.UserID_Add) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.UserID_Add.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.UserID_Add.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.UserID_Add.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.UserID_Add.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If CompanyBranchDictionary.Date_Add.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.Date_Add) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.Date_Add.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.Date_Add.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.Date_Add.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.Date_Add.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If CompanyBranchDictionary.UserID_Edit.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.UserID_Edit) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.UserID_Edit.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.UserID_Edit.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.UserID_Edit.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.UserID_Edit.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            If CompanyBranchDictionary.Date_Edit.Visible Then
                If CompanyBranchDictionary.SortUrl(CompanyBranchDictionary.Date_Edit) = "" Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                    __w.Write(CompanyBranchDictionary.Date_Edit.FldCaption)
                    __w.Write("</td>" & vbCrLf & vbTab)
                Else
                    __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                    __w.Write(CompanyBranchDictionary.Date_Edit.FldCaption)
                    __w.Write("</td><td style=""width: 10px;"">")
                    If CompanyBranchDictionary.Date_Edit.Sort = "ASC" Then
                        __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                    ElseIf CompanyBranchDictionary.Date_Edit.Sort = "DESC" Then
                        __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                    End If
                    __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
                End If
            End If
            ' The right-hand list option header cells close the header row. These must pair with
            ' the body's right-hand options so each row has as many cells as the header.
            CompanyBranchDictionary_grid.ListOptions.Render("header", "right")
            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf & "</thead>" & vbCrLf & "<tbody><!-- Table body -->" & vbCrLf)
            ' Resets the range. StartRec is 1, so nothing is skipped, and StopRec is TotalRecs.
            ' For gridadd without copy, TotalRecs was set to GridAddRowCount above, so StopRec
            ' keeps the blank-row count.
            CompanyBranchDictionary_grid.StartRec = 1
            CompanyBranchDictionary_grid.StopRec = CompanyBranchDictionary_grid.TotalRecs
            ' On post-back, Index 0 is set so that the form-level key_count is read rather than a
            ' per-row value. In gridadd, gridedit or "F", the posted key_count becomes StopRec.
            ' For example, a grid that had 3 rows plus 2 added in the browser posts key_count 5,
            ' and all 5 rows are re-rendered.
            If ObjForm IsNot Nothing Then
                ObjForm.Index = 0
                If ObjForm.HasValue("key_count") Then
                    If CompanyBranchDictionary.CurrentAction = "gridadd" OrElse CompanyBranchDictionary.CurrentAction = "gridedit" OrElse CompanyBranchDictionary.CurrentAction = "F" Then
                        CompanyBranchDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(ObjForm.GetValue("key_count"))
                        CompanyBranchDictionary_grid.StopRec = CompanyBranchDictionary_grid.KeyCount
                    End If
                End If
            End If
            ' With StartRec at 1, the skip loop runs from 1 to 0 and reads nothing. When there is
            ' no recordset or it has no rows, and rows cannot be added or deleted, a StopRec of 0
            ' is raised to GridAddRowCount so blank rows are still shown.
            If CompanyBranchDictionary_grid.Recordset IsNot Nothing AndAlso CompanyBranchDictionary_grid.Recordset.HasRows Then
                For skipIndex As Integer = 1 To CompanyBranchDictionary_grid.StartRec - 1
                    If CompanyBranchDictionary_grid.Recordset.Read() Then
                        CompanyBranchDictionary_grid.RecCnt += 1
                    End If
                Next
            ElseIf Not CompanyBranchDictionary.AllowAddDeleteRow AndAlso CompanyBranchDictionary_grid.StopRec = 0 Then
                CompanyBranchDictionary_grid.StopRec = CompanyBranchDictionary.GridAddRowCount
            End If
            ' Row type 6 is set, attributes are cleared and RenderRow is called once before any
            ' data row. The per-row row types below replace it.
            CompanyBranchDictionary.RowType = 6
            CompanyBranchDictionary.ResetAttrs()
            CompanyBranchDictionary_grid.RenderRow()
            ' RowCnt counts rows reached by the loop. For gridadd and gridedit, RowIndex starts at
            ' 0 and is raised before each row, so the first row's inputs are named x1_..., the
            ' second x2_... and so on.
            CompanyBranchDictionary_grid.RowCnt = 0
            If CompanyBranchDictionary.CurrentAction = "gridadd" Then CompanyBranchDictionary_grid.RowIndex = 0
            If CompanyBranchDictionary.CurrentAction = "gridedit" Then CompanyBranchDictionary_grid.RowIndex = 0
            ' Once a Read returns False, the flag stays True. This stops further Read calls on an
            ' exhausted recordset while the loop goes on producing rows up to StopRec.
            Dim endOfRecords As Boolean = False
            ' One iteration per record or blank row until RecCnt reaches StopRec. For example, in
            ' gridedit with 4 records and a posted key_count of 6, iterations 1 to 4 read records,
            ' the 5th Read fails and sets endOfRecords, and iterations 5 and 6 read nothing.
            While CompanyBranchDictionary_grid.RecCnt < CompanyBranchDictionary_grid.StopRec
                ' Plain gridadd rows never touch the recordset, which is not loaded in that case.
                ' All other actions, and gridadd in copy mode, read the next record until
                ' endOfRecords is set.
                If CompanyBranchDictionary.CurrentAction <> "gridadd" OrElse CompanyBranchDictionary.CurrentMode = "copy" Then
                    If Not endOfRecords Then endOfRecords = Not CompanyBranchDictionary_grid.Recordset.Read()
                End If
                CompanyBranchDictionary_grid.RecCnt += 1
                ' StartRec was fixed at 1, so any count of 1 or more reaches this block. The test
                ' only matters if StartRec is later given a higher value.
                If CompanyBranchDictionary_grid.RecCnt >= CompanyBranchDictionary_grid.StartRec Then
                    CompanyBranchDictionary_grid.RowCnt += 1
                    ' In grid actions the row index is raised through ew_ConvertToInt, because
                    ' RowIndex can also hold text, as with "$rowindex$" below. ObjForm.Index is
                    ' then moved to that row so the following HasValue and GetValue calls read
                    ' this row's posted fields.
                    If CompanyBranchDictionary.CurrentAction = "gridadd" OrElse CompanyBranchDictionary.CurrentAction = "gridedit" OrElse CompanyBranchDictionary.CurrentAction = "F" Then
                        CompanyBranchDictionary_grid.RowIndex = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchDictionary_grid.RowIndex) + 1
                        ObjForm.Index = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchDictionary_grid.RowIndex)
                        ' A posted k_action for the row decides RowAction. Without one, gridadd
                        ' rows default to "insert" and gridedit or "F" rows to an empty action.
                        If ObjForm.HasValue("k_action") Then
                            CompanyBranchDictionary_grid.RowAction = CStr(ObjForm.GetValue("k_action"))
                        ElseIf CompanyBranchDictionary.CurrentAction = "gridadd" Then
                            CompanyBranchDictionary_grid.RowAction = "insert"
                        Else
                            CompanyBranchDictionary_grid.RowAction = ""
                        End If
                    End If
                    ' KeyCount follows the current row index. After the loop it holds the last
                    ' index written, which becomes the key_count hidden value the next post-back
                    ' uses as StopRec.
                    CompanyBranchDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchDictionary_grid.RowIndex)
                    CompanyBranchDictionary.ResetAttrs()
                    CompanyBranchDictionary.CssClass = ""
                    ' In gridadd copy mode, each row takes a record's values and key while records
                    ' remain. Any extra rows, and every row in plain gridadd, get default values
                    ' and an empty old key. For example, copying 2 records with key_count 3 gives
                    ' the third row defaults.
                    If CompanyBranchDictionary.CurrentAction = "gridadd" Then
                        If CompanyBranchDictionary.CurrentMode = "copy" AndAlso Not endOfRecords Then
                            CompanyBranchDictionary_grid.LoadRowValues(CompanyBranchDictionary_grid.Recordset)
                            CompanyBranchDictionary_grid.SetRecordKey(CompanyBranchDictionary_grid.RowOldKey, CompanyBranchDictionary_grid.Recordset)
                        Else
                            CompanyBranchDictionary_grid.LoadDefaultValues()
                            CompanyBranchDictionary_grid.RowOldKey = ""
                        End If
                    ElseIf CompanyBranchDictionary.CurrentAction = "gridedit" Then
                        CompanyBranchDictionary_grid.LoadRowValues(CompanyBranchDictionary_grid.Recordset)
                    End If
                    ' Row type comes from the action. Anything other than gridadd or gridedit
                    ' starts as 1. gridadd gives 2. gridedit gives 2 when RowAction is "insert"
                    ' and 3 otherwise. The cell code below writes different widgets for types 1, 2
                    ' and 3.
                    CompanyBranchDictionary.RowType = 1
                    If CompanyBranchDictionary.CurrentAction = "gridadd" Then CompanyBranchDictionary.RowType = 2
                    ' After a cancelled gridadd, a row without a posted k_blankrow flag is
                    ' refilled from the posted form. The user's entries then reappear instead of
                    ' the defaults.
                    If CompanyBranchDictionary.CurrentAction = "gridadd" AndAlso CompanyBranchDictionary.EventCancelled AndAlso Not ObjForm.HasValue("k_blankrow") Then CompanyBranchDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchDictionary_grid.RowIndex)
                    ' In gridedit, a cancelled event also refills the row from the posted form
                    ' before the row type is decided from RowAction.
                    If CompanyBranchDictionary.CurrentAction = "gridedit" Then
                        If CompanyBranchDictionary.EventCancelled Then CompanyBranchDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchDictionary_grid.RowIndex)
                        If CompanyBranchDictionary_grid.RowAction = "insert" Then
                            CompanyBranchDictionary.RowType = 2
                        Else
                            CompanyBranchDictionary.RowType = 3
                        End If
                    End If
                    If CompanyBranchDictionary.CurrentAction = "gridedit" Then
                        If CompanyBranchDictionary.RowType = 3 OrElse CompanyBranchDictionary.RowType = 2 Then
                            If CompanyBranchDictionary.EventCancelled Then CompanyBranchDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchDictionary_grid.RowIndex)
                        End If
                    End If
                    ' EditRowCnt counts rows written with row type 3.
                    If CompanyBranchDictionary.RowType = 3 Then
                        CompanyBranchDictionary_grid.EditRowCnt += 1
                    End If
                    ' In "F", every row is rebuilt from the posted form values rather than from
                    ' the recordset or defaults.
                    If CompanyBranchDictionary.CurrentAction = "F" Then CompanyBranchDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchDictionary_grid.RowIndex)
                    ' Rows of type 2 or 3 get data-rowindex and an id built from the row index
                    ' when it is not empty; index 2 gives "r2_CompanyBranchDictionary". The
                    ' ewTableEditRow class is set only when CurrentAction is "edit". Type 1 rows
                    ' only have their attributes cleared.
                    If CompanyBranchDictionary.RowType = 2 OrElse CompanyBranchDictionary.RowType = 3 Then
                        If CompanyBranchDictionary.CurrentAction = "edit" Then
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchDictionary.RowAttrs, Nothing)
                            CompanyBranchDictionary.CssClass = "ewTableEditRow"
                        Else
                            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchDictionary.RowAttrs, Nothing)
                        End If
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchDictionary_grid.RowIndex) Then
                            CompanyBranchDictionary.RowAttrs("data-rowindex") = CompanyBranchDictionary_grid.RowIndex
                            CompanyBranchDictionary.RowAttrs("id") = "r" & CompanyBranchDictionary_grid.RowIndex & "_CompanyBranchDictionary"
                        End If
                    Else
                        AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchDictionary.RowAttrs, Nothing)
                    End If
                    ' RenderRow prepares the field values and attributes for the chosen row type,
                    ' and RenderListOptions the option cells. Both must run after RowType and
                    ' RowIndex are set and before the cells are written.
                    CompanyBranchDictionary_grid.RenderRow()
                    CompanyBranchDictionary_grid.RenderListOptions()
                    ' Rows marked "delete" or "insertdelete" are not written. In "F", an "insert"
                    ' row that EmptyRow reports as empty is also left out, though the loop still
                    ' counts it in RecCnt and RowCnt.
                    If CompanyBranchDictionary_grid.RowAction <> "delete" AndAlso CompanyBranchDictionary_grid.RowAction <> "insertdelete" Then
                        If Not (CompanyBranchDictionary_grid.RowAction = "insert" AndAlso CompanyBranchDictionary.CurrentAction = "F" AndAlso CompanyBranchDictionary_grid.EmptyRow()) Then
                            __w.Write(vbCrLf & vbTab & "<tr")
                            __w.Write(CompanyBranchDictionary.RowAttributes)
                            __w.Write(">" & vbCrLf)
                            CompanyBranchDictionary_grid.ListOptions.Render("body", "left")
                            ' Field inputs follow a naming convention: x{RowIndex}_{Field} carries
                            ' the current value and o{RowIndex}_{Field} the old value, so row 3
                            ' posts x3_BranchID and o3_BranchID. For type 2 rows, a non-empty
                            ' BranchID SessionValue turns the input into a hidden field holding
                            ' CurrentValue. Otherwise a text box shows EditValue.
                            If CompanyBranchDictionary.BranchID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.BranchID.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchDictionary.BranchID.SessionValue) Then
                                        __w.Write(vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" name=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        __w.Write(vbCrLf & "<input type=""text"" name=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" id=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" size=""30"" value=""")
                                        __w.Write(CompanyBranchDictionary.BranchID.EditValue)
                                        __w.Write("""")
                                        __w.Write(CompanyBranchDictionary.BranchID.EditAttributes)
                                        __w.Write(" />" & vbCrLf)
                                    End If
                                    ' Type 2 rows always carry the encoded old BranchID value,
                                    ' whichever input form was chosen above.
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' For type 3 rows, both branches write a hidden x field with the
                                ' encoded CurrentValue and differ only in how the tag is closed.
                                ' BranchID therefore cannot be changed in an edited row.
                                If CompanyBranchDictionary.RowType = 3 Then
                                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchDictionary.BranchID.SessionValue) Then
                                        __w.Write(vbCrLf & "<input type=""hidden"" id=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" name=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                                        __w.Write(""">" & vbCrLf)
                                    Else
                                        __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" id=""x")
                                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                        __w.Write("_BranchID"" value=""")
                                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                                        __w.Write(""" />" & vbCrLf)
                                    End If
                                End If
                                ' Type 1 rows show ListViewValue inside a div with ViewAttributes
                                ' and carry the current and old values in hidden x and o fields.
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.BranchID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.BranchID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_BranchID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' The anchor name joins PageObjName, "_row_" and RowCnt, so the
                                ' third row reached gets the suffix "_row_3".
                                __w.Write(vbCrLf & "<a name=""")
                                __w.Write(CompanyBranchDictionary_grid.PageObjName & "_row_" & CompanyBranchDictionary_grid.RowCnt)
                                __w.Write(""" id=""")
                                __w.Write(CompanyBranchDictionary_grid.PageObjName & "_row_" & CompanyBranchDictionary_grid.RowCnt)
                                __w.Write("""></a>" & vbCrLf)
                                ' DictionaryID has no column of its own. Its hidden fields are
                                ' written inside the BranchID cell: the old value for type 2 rows
                                ' and the current value as an x field for type 3 rows. If BranchID
                                ' is not visible, none of these DictionaryID fields are written.
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.DictionaryID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_DictionaryID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.DictionaryID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' For type 2 rows, LanguageID is a select list. When EditValue is an
                            ' ArrayList, each entry's item 0 becomes the encoded option value and
                            ' item 1 the option text. The option whose value ew_SameStr matches to
                            ' CurrentValue is marked selected.
                            If CompanyBranchDictionary.LanguageID.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.LanguageID.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(CompanyBranchDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchDictionary.LanguageID.EditValue) Then
                                        alwrk = CompanyBranchDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchDictionary.LanguageID.CurrentValue) Then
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
                                    ' When no option matched CurrentValue, emptywrk is still True
                                    ' and OldValue is cleared before the o field is written. A row
                                    ' whose value is absent from the list therefore posts an empty
                                    ' old value.
                                    If emptywrk Then CompanyBranchDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' Type 3 rows get the same select built from EditValue. OldValue
                                ' is still cleared when nothing matched, but no o field is written
                                ' for LanguageID here.
                                If CompanyBranchDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<select id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID""")
                                    __w.Write(CompanyBranchDictionary.LanguageID.EditAttributes)
                                    __w.Write(">" & vbCrLf)
                                    emptywrk = True
                                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchDictionary.LanguageID.EditValue) Then
                                        alwrk = CompanyBranchDictionary.LanguageID.EditValue
                                        For optionIndex As Integer = 0 To alwrk.Count - 1
                                            odwrk = alwrk(optionIndex)
                                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchDictionary.LanguageID.CurrentValue) Then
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
                                    If emptywrk Then CompanyBranchDictionary.LanguageID.OldValue = ""
                                    __w.Write(vbCrLf & "</select>" & vbCrLf)
                                End If
                                ' Type 1 rows show ListViewValue and carry the current and old
                                ' LanguageID values as hidden fields.
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.LanguageID.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.LanguageID.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.LanguageID.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_LanguageID"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.LanguageID.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' zName is edited in a 35-column, 4-row textarea holding EditValue.
                            ' Type 2 rows add the hidden old value. Type 3 rows write only the
                            ' textarea.
                            If CompanyBranchDictionary.zName.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.zName.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyBranchDictionary.zName.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.zName.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.zName.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyBranchDictionary.zName.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.zName.EditValue)
                                    __w.Write("</textarea>" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.zName.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.zName.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.zName.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_zName"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.zName.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' Address uses the same textarea layout as zName: the old value is
                            ' posted for type 2 rows only, and type 3 rows write the textarea
                            ' alone.
                            If CompanyBranchDictionary.Address.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.Address.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyBranchDictionary.Address.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.Address.EditValue)
                                    __w.Write("</textarea>" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Address.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 3 Then
                                    __w.Write(vbCrLf & "<textarea name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" cols=""35"" rows=""4""")
                                    __w.Write(CompanyBranchDictionary.Address.EditAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.Address.EditValue)
                                    __w.Write("</textarea>" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.Address.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.Address.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Address.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Address"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Address.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' UserID_Add has no input in any row type. Type 2 rows carry only its
                            ' old value, type 3 rows leave the cell empty, and type 1 rows show it
                            ' with hidden current and old values.
                            If CompanyBranchDictionary.UserID_Add.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.UserID_Add.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Add.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.UserID_Add.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.UserID_Add.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Add.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Add.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' For type 2 rows, Date_Add posts its old value twice: once through
                            ' ew_FormatDateTime with format code 11 in an fo field, and once
                            ' unformatted in the o field.
                            If CompanyBranchDictionary.Date_Add.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.Date_Add.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""fo")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" id=""fo")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchDictionary.Date_Add.OldValue, 11)))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Add.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                ' Type 1 rows write Date_Add's current value unformatted in the
                                ' hidden x field, unlike the formatted copy written in the
                                ' template row under "F".
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.Date_Add.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.Date_Add.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Add.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Add"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Add.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' UserID_Edit follows the UserID_Add rules: type 2 rows carry only the
                            ' old value, type 3 rows nothing, and type 1 rows the view plus hidden
                            ' fields.
                            If CompanyBranchDictionary.UserID_Edit.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.UserID_Edit.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Edit.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.UserID_Edit.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.UserID_Edit.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Edit.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_UserID_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Edit.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' Date_Edit mirrors Date_Add, with formatted fo and raw o old values
                            ' for type 2 rows and view plus hidden values for type 1 rows.
                            If CompanyBranchDictionary.Date_Edit.Visible Then
                                __w.Write(vbCrLf & vbTab & vbTab & "<td")
                                __w.Write(CompanyBranchDictionary.Date_Edit.CellAttributes)
                                __w.Write(">" & vbCrLf)
                                If CompanyBranchDictionary.RowType = 2 Then
                                    __w.Write(vbCrLf & "<input type=""hidden"" name=""fo")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" id=""fo")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchDictionary.Date_Edit.OldValue, 11)))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Edit.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                If CompanyBranchDictionary.RowType = 1 Then
                                    __w.Write(vbCrLf & "<div")
                                    __w.Write(CompanyBranchDictionary.Date_Edit.ViewAttributes)
                                    __w.Write(">")
                                    __w.Write(CompanyBranchDictionary.Date_Edit.ListViewValue)
                                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" id=""x")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Edit.CurrentValue))
                                    __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" id=""o")
                                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                                    __w.Write("_Date_Edit"" value=""")
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Edit.OldValue))
                                    __w.Write(""" />" & vbCrLf)
                                End If
                                __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                            End If
                            ' The right-hand body options close the row, so every written row has
                            ' the same cell layout as the header.
                            CompanyBranchDictionary_grid.ListOptions.Render("body", "right")
                            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
                        End If
                    End If
                End If
            End While
            ' In add, copy or edit mode, one extra row is written after the data rows. Its
            ' RowIndex is the text "$rowindex$", so its inputs are named like x$rowindex$_zName.
            ' It is loaded with default values and rendered as row type 2.
            If CompanyBranchDictionary.CurrentMode = "add" OrElse CompanyBranchDictionary.CurrentMode = "copy" OrElse CompanyBranchDictionary.CurrentMode = "edit" Then
                CompanyBranchDictionary_grid.RowIndex = "$rowindex$"
                CompanyBranchDictionary_grid.LoadDefaultValues()
                CompanyBranchDictionary.ResetAttrs()
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchDictionary.RowAttrs, Nothing)
                CompanyBranchDictionary.CssStyle = ""
                AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchDictionary.RowAttrs, Nothing)
                ' ew_NotEmpty is checked on the placeholder text, which sets data-rowindex to
                ' "$rowindex$" and a provisional id. Both are written later through RowAttributes.
                If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchDictionary_grid.RowIndex) Then
                    CompanyBranchDictionary.RowAttrs("data-rowindex") = CompanyBranchDictionary_grid.RowIndex
                    CompanyBranchDictionary.RowAttrs("id") = "r" & CompanyBranchDictionary_grid.RowIndex & "_CompanyBranchDictionary"
                End If
                CompanyBranchDictionary.RowType = 2
                CompanyBranchDictionary_grid.RenderRow()
                CompanyBranchDictionary_grid.RenderListOptions()
                ' The id set above is replaced with "r0_CompanyBranchDictionary", and ewTemplate
                ' is appended to any existing class. This marks the row as the template rather
                ' than a data row.
                CompanyBranchDictionary.RowAttrs("id") = "r0_CompanyBranchDictionary"
                CompanyBranchDictionary.RowAttrs("class") = AspNetMaker9_Travel_System_Centralized.ew_AppendClass(Convert.ToString(CompanyBranchDictionary.RowAttrs("class")), "ewTemplate")
                __w.Write(vbCrLf & vbTab & "<tr")
                __w.Write(CompanyBranchDictionary.RowAttributes)
                __w.Write(">" & vbCrLf)
                CompanyBranchDictionary_grid.ListOptions.Render("body", "left")
                ' Template cells use a plain td without CellAttributes. When CurrentAction is not
                ' "F", they hold the same editing widgets as type 2 rows. In "F" they hold hidden
                ' x fields. The o field with the old value is written in both cases.
                If CompanyBranchDictionary.BranchID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction <> "F" Then
                        If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchDictionary.BranchID.SessionValue) Then
                            __w.Write(vbCrLf & "<input type=""hidden"" id=""x")
                            __w.Write(CompanyBranchDictionary_grid.RowIndex)
                            __w.Write("_BranchID"" name=""x")
                            __w.Write(CompanyBranchDictionary_grid.RowIndex)
                            __w.Write("_BranchID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                            __w.Write(""">" & vbCrLf)
                        Else
                            __w.Write(vbCrLf & "<input type=""text"" name=""x")
                            __w.Write(CompanyBranchDictionary_grid.RowIndex)
                            __w.Write("_BranchID"" id=""x")
                            __w.Write(CompanyBranchDictionary_grid.RowIndex)
                            __w.Write("_BranchID"" size=""30"" value=""")
                            __w.Write(CompanyBranchDictionary.BranchID.EditValue)
                            __w.Write("""")
                            __w.Write(CompanyBranchDictionary.BranchID.EditAttributes)
                            __w.Write(" />" & vbCrLf)
                        End If
                    Else
                        __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_BranchID"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_BranchID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_BranchID"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_BranchID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.BranchID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' In the template row, LanguageID under "F" shows ViewValue, not ListViewValue,
                ' and the select otherwise follows the data-row rules, including clearing OldValue
                ' when no option matches.
                If CompanyBranchDictionary.LanguageID.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<select id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_LanguageID""")
                        __w.Write(CompanyBranchDictionary.LanguageID.EditAttributes)
                        __w.Write(">" & vbCrLf)
                        emptywrk = True
                        If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchDictionary.LanguageID.EditValue) Then
                            alwrk = CompanyBranchDictionary.LanguageID.EditValue
                            For optionIndex As Integer = 0 To alwrk.Count - 1
                                odwrk = alwrk(optionIndex)
                                If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchDictionary.LanguageID.CurrentValue) Then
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
                        If emptywrk Then CompanyBranchDictionary.LanguageID.OldValue = ""
                        __w.Write(vbCrLf & "</select>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.LanguageID.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.LanguageID.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_LanguageID"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.LanguageID.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.LanguageID.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' zName and Address in the template row write a textarea unless CurrentAction is
                ' "F". Under "F" they write a view div with a hidden current value, and the old
                ' value is posted either way.
                If CompanyBranchDictionary.zName.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<textarea name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_zName"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_zName"" cols=""35"" rows=""4""")
                        __w.Write(CompanyBranchDictionary.zName.EditAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.zName.EditValue)
                        __w.Write("</textarea>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.zName.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.zName.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_zName"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_zName"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.zName.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_zName"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_zName"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.zName.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                If CompanyBranchDictionary.Address.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction <> "F" Then
                        __w.Write(vbCrLf & "<textarea name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Address"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Address"" cols=""35"" rows=""4""")
                        __w.Write(CompanyBranchDictionary.Address.EditAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.Address.EditValue)
                        __w.Write("</textarea>" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.Address.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.Address.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Address"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Address"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Address.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Address"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Address"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Address.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' The audit columns in the template row show a value only under "F". In every case
                ' they write the old value as a hidden o field.
                If CompanyBranchDictionary.UserID_Add.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction = "F" Then
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.UserID_Add.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.UserID_Add.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_UserID_Add"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_UserID_Add"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Add.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_UserID_Add"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_UserID_Add"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Add.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' Under "F", the template's Date_Add x field holds the current value passed
                ' through ew_FormatDateTime with format 11, while the o field holds the raw old
                ' value.
                If CompanyBranchDictionary.Date_Add.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction = "F" Then
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.Date_Add.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.Date_Add.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Date_Add"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Date_Add"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchDictionary.Date_Add.CurrentValue, 11)))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Date_Add"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Date_Add"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Add.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                If CompanyBranchDictionary.UserID_Edit.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction = "F" Then
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.UserID_Edit.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.UserID_Edit.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_UserID_Edit"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_UserID_Edit"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Edit.CurrentValue))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_UserID_Edit"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_UserID_Edit"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.UserID_Edit.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                ' Date_Edit in the template row mirrors Date_Add: a formatted current value under
                ' "F" and a raw old value always.
                If CompanyBranchDictionary.Date_Edit.Visible Then
                    __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                    If CompanyBranchDictionary.CurrentAction = "F" Then
                        __w.Write(vbCrLf & "<div")
                        __w.Write(CompanyBranchDictionary.Date_Edit.ViewAttributes)
                        __w.Write(">")
                        __w.Write(CompanyBranchDictionary.Date_Edit.ViewValue)
                        __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Date_Edit"" id=""x")
                        __w.Write(CompanyBranchDictionary_grid.RowIndex)
                        __w.Write("_Date_Edit"" value=""")
                        __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchDictionary.Date_Edit.CurrentValue, 11)))
                        __w.Write(""" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Date_Edit"" id=""o")
                    __w.Write(CompanyBranchDictionary_grid.RowIndex)
                    __w.Write("_Date_Edit"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchDictionary.Date_Edit.OldValue))
                    __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
                End If
                CompanyBranchDictionary_grid.ListOptions.Render("body", "right")
                __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
            End If
            __w.Write(vbCrLf & "</tbody>" & vbCrLf & "</table>" & vbCrLf)
            ' Add and copy modes post a_list "gridinsert" and edit mode "gridupdate". Each posts
            ' key_count with the last row index and the grid's MultiSelectKey markup. Other modes
            ' write none of these fields.
            If CompanyBranchDictionary.CurrentMode = "add" OrElse CompanyBranchDictionary.CurrentMode = "copy" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridinsert"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                __w.Write(CompanyBranchDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                __w.Write(CompanyBranchDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            If CompanyBranchDictionary.CurrentMode = "edit" Then
                __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridupdate"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
                __w.Write(CompanyBranchDictionary_grid.KeyCount)
                __w.Write(""" />" & vbCrLf)
                __w.Write(CompanyBranchDictionary_grid.MultiSelectKey)
                __w.Write(vbCrLf)
            End If
            ' detailpage names the grid on post, and this line closes the
            ' gmp_CompanyBranchDictionary div opened before the table.
            __w.Write(vbCrLf & "<input type=""hidden"" name=""detailpage"" id=""detailpage"" value=""CompanyBranchDictionary_grid"">" & vbCrLf & "</div>" & vbCrLf)
            ' The recordset is closed and disposed only after the row loop has finished reading
            ' it. It can be Nothing when plain gridadd never loaded it, hence the check.
            If CompanyBranchDictionary_grid.Recordset IsNot Nothing Then
                CompanyBranchDictionary_grid.Recordset.Close()
                CompanyBranchDictionary_grid.Recordset.Dispose()
            End If
            ' The lower panel repeats the upper panel's rules: add, copy or edit mode,
            ' CurrentAction not "F", AllowAddDeleteRow and the add permission.
            If CompanyBranchDictionary.CurrentMode = "add" OrElse CompanyBranchDictionary.CurrentMode = "copy" OrElse CompanyBranchDictionary.CurrentMode = "edit" Then
                If CompanyBranchDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<div class=""ewGridLowerPanel"">" & vbCrLf)
                    If CompanyBranchDictionary.AllowAddDeleteRow Then
                        If Security.CanAdd Then
                            __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                            __w.Write(Language.Phrase("AddBlankRow"))
                            __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                        End If
                    End If
                    __w.Write(vbCrLf & "</div>" & vbCrLf)
                End If
            End If
            ' Closes the outer ewGrid table opened before the upper panel, after which the grid
            ' writes its page footer.
            __w.Write(vbCrLf & "</td></tr></table>" & vbCrLf)
            CompanyBranchDictionary_grid.ShowPageFooter()
        End Sub

        ''' <summary>
        ''' Order matters: the base initialisation runs first, then the string resource pointer is
        ''' set before the control tree attaches the render delegate that reads it, and finally the
        ''' shared file dependencies are added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns a fixed integer as this page type's hash code, which the page framework reads
        ''' through this override.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 741874859
        End Function

        ''' <summary>
        ''' Request processing is passed straight to the base page, which drives the life cycle that
        ''' ends in the render delegate.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
