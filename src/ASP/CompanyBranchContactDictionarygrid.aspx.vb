' Renders an editable grid of dictionary entries (language, title, details, a sort number, a show
' flag and add/edit audit fields) as one HTML stream, with no child controls. The constructor
' fills three shared fields once. FrameworkInitialize points the page at the string resource and
' installs __Render__control1 through __BuildControlTree, and at render time that delegate
' produces all output. It reads state prepared on CompanyBranchContactDictionary and
' CompanyBranchContactDictionary_grid (CurrentAction, CurrentMode, the recordset, row counters)
' and rewrites the counters as it goes. Posted fields named x{row}_{field} and o{row}_{field},
' plus key_count and a_list, link one render to the next request.
Imports System.Web
Imports System.Web.UI

Namespace ASP
''' <summary>
''' Page class deriving from the code-behind type of the same name. Members used while rendering but
''' not declared here, such as ObjForm, Language, Security, emptywrk, alwrk, odwrk and selwrk, come
''' from outside this class.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class CompanyBranchContactDictionarygrid
    Inherits Global.CompanyBranchContactDictionarygrid

    ''' <summary>
    ''' Shared, so it is one flag per application domain rather than per request. It stays False
    ''' until the first constructor has filled both fields below, and later instances then skip that
    ''' setup.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds what ReadStringResource returned. FrameworkInitialize hands it to
    ''' SetStringResourcePointer for every instance so the WriteUTF8ResourceString calls in
    ''' rendering have a resource to copy blocks from.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the page's two source paths, built once and registered again through
    ''' AddWrappedFileDependencies in each FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Every new instance sets its app-relative path. Only the first reads the string resource and
    ''' builds the dependency list, then marks the shared state ready.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/CompanyBranchContactDictionarygrid.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) creates indexes 0 and 1, which exactly matches the two paths assigned
            ' next.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/Admin/CompanyBranchContactDictionarygrid.aspx"
            dependencies(1) = "~/Admin/CompanyBranchContactDictionarygrid.aspx.vb"
            ' The wrapped form is stored rather than the raw array, because FrameworkInitialize
            ' passes it straight to AddWrappedFileDependencies.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared fields hold values, so a False flag means neither is
            ' ready yet.
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Called from FrameworkInitialize with the page itself. It fixes the response code page,
    ''' applies culture before any text is written, and swaps normal child rendering for a single
    ''' delegate.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As CompanyBranchContactDictionarygrid)
        ' 65001 is the UTF-8 code page, which matches the UTF-8 resource blocks written during
        ' rendering.
        __ctrl.CodePage = 65001
        ' Culture is set here, before rendering, so the Language.Phrase lookups and formatting in
        ' __Render__control1 see it.
        Me.InitializeCulture()
        ' No controls are added to the tree, so everything the page emits comes from
        ' __Render__control1 when the page renders.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the whole page body in order: optional client validation script, title, header row,
    ''' one row per record or blank slot, a template row in add, copy and edit modes, the hidden
    ''' fields that drive the next post, and the lower panel. The row counters StartRec, StopRec,
    ''' RecCnt, RowCnt, RowIndex and KeyCount live on CompanyBranchContactDictionary_grid. They are
    ''' rewritten here, so after the call they describe the last row written.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' The script block is gated on ew_Empty(Export), so any export value leaves the page
        ' without client validation.
        If AspNetMaker9_Travel_System_Centralized.ew_Empty(CompanyBranchContactDictionary.Export) Then
            ' Copies a stored block of script from the page's string resource. The write that
            ' follows continues a JavaScript string the block leaves open, and the next literal
            ' closes it with ");.
            Me.WriteUTF8ResourceString(__w, 5040, 1263, True)
            ' The LanguageID caption completes the required-field message. It passes through
            ' ew_JsEncode2 because it lands inside a JavaScript string literal.
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchContactDictionary.LanguageID.FldCaption))
            ' Closes the LanguageID message, then looks up this row's Title input as "x" + infix +
            ' "_Title". This matches the body inputs named x{RowIndex}_Title, so with infix 3 it
            ' reads x3_Title, and an empty value fails with the required-field phrase plus the
            ' Title caption.
            __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Title""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchContactDictionary.Title.FldCaption))
            ' Same required check for the row's Sort input, with the Sort caption appended to the
            ' message.
            __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Sort""];" & vbCrLf & vbTab & vbTab & "if (elm && !ew_HasValue(elm))" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, ewLanguage.Phrase(""EnterRequiredField"") + "" - ")
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchContactDictionary.Sort.FldCaption))
            ' A second check on the same Sort element. A value that ew_CheckInteger rejects fails
            ' with the field's own error text, but an element of type hidden is not checked.
            __w.Write(""");" & vbCrLf & vbTab & vbTab & "elm = fobj.elements[""x"" + infix + ""_Sort""];" & vbCrLf & vbTab & vbTab & "if (elm && elm.type != ""hidden"" && !ew_CheckInteger(elm.value)) // skip hidden field" & vbCrLf & vbTab & vbTab & vbTab & "return ew_OnError(this, elm, """)
            ' FldErrMsg is encoded the same way as the captions because it also ends up inside a
            ' script string.
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(CompanyBranchContactDictionary.Sort.FldErrMsg))
            ' Writes the next stored block, which must directly follow the Sort error text so the
            ' open literal is closed.
            Me.WriteUTF8ResourceString(__w, 6303, 1416, True)
            ' Sets ValidateRequired on the client object named
            ' CompanyBranchContactDictionary_grid, the same name written later into the detailpage
            ' hidden field.
            __w.Write(vbCrLf & "CompanyBranchContactDictionary_grid.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
            ' The highlight labels are taken from client-side ewLanguage phrases. The script
            ' element closes here, so everything written afterwards belongs to the page body.
            __w.Write(vbCrLf & "// search highlight properties" & vbCrLf & "CompanyBranchContactDictionary_grid.ShowHighlightText = ewLanguage.Phrase(""ShowHighlight"");" & vbCrLf & "CompanyBranchContactDictionary_grid.HideHighlightText = ewLanguage.Phrase(""HideHighlight"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
        End If
        ' Chooses the record window. gridadd in copy mode loads existing records to duplicate,
        ' plain gridadd loads nothing and shows GridAddRowCount blank slots, and every other
        ' action loads the recordset and shows all of it.
        If CompanyBranchContactDictionary.CurrentAction = "gridadd" Then
            If CompanyBranchContactDictionary.CurrentMode = "copy" Then
                ' Copy mode reads real records so each blank slot can start from an existing row's
                ' values.
                CompanyBranchContactDictionary_grid.Recordset = CompanyBranchContactDictionary_grid.LoadRecordset()
                CompanyBranchContactDictionary_grid.StartRec = 1
                ' DisplayRecs takes TotalRecs as it stands after LoadRecordset, so copy mode shows
                ' every counted record.
                CompanyBranchContactDictionary_grid.DisplayRecs = CompanyBranchContactDictionary_grid.TotalRecs
            Else
                ' 0=1 is a condition no row meets, so the table's current filter matches nothing.
                ' Recordset is not loaded on this path and keeps whatever value it already had.
                CompanyBranchContactDictionary.CurrentFilter = "0=1"
                CompanyBranchContactDictionary_grid.StartRec = 1
                ' Example: with GridAddRowCount 3 this gives StartRec 1 and DisplayRecs 3, and
                ' then TotalRecs 3 and StopRec 3 just below.
                CompanyBranchContactDictionary_grid.DisplayRecs = CompanyBranchContactDictionary.GridAddRowCount
            End If
            ' In both gridadd modes the total is forced to the displayed count, so StopRec equals
            ' the number of slots to draw.
            CompanyBranchContactDictionary_grid.TotalRecs = CompanyBranchContactDictionary_grid.DisplayRecs
            CompanyBranchContactDictionary_grid.StopRec = CompanyBranchContactDictionary_grid.DisplayRecs
        Else
            ' Covers gridedit, F and any other action. StopRec is not set on this path; it is
            ' assigned from TotalRecs further down.
            CompanyBranchContactDictionary_grid.Recordset = CompanyBranchContactDictionary_grid.LoadRecordset()
            CompanyBranchContactDictionary_grid.StartRec = 1
            CompanyBranchContactDictionary_grid.DisplayRecs = CompanyBranchContactDictionary_grid.TotalRecs
        End If
        ' The title shows Add for add or copy mode, Edit for edit mode and no verb in any other
        ' mode. It is followed by a non-breaking space, the table-type phrase and the table
        ' caption.
        __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"" style=""white-space: nowrap;"">")
        If CompanyBranchContactDictionary.CurrentMode = "add" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" Then
            __w.Write(Language.Phrase("Add"))
        ElseIf CompanyBranchContactDictionary.CurrentMode = "edit" Then
            __w.Write(Language.Phrase("Edit"))
        End If
        __w.Write("&nbsp;")
        __w.Write(Language.Phrase("TblTypeTABLE"))
        __w.Write(CompanyBranchContactDictionary.TableCaption)
        __w.Write(vbCrLf & "</p>" & vbCrLf)
        ' Page header and message output come after the title paragraph and before the grid's
        ' outer table opens.
        CompanyBranchContactDictionary_grid.ShowPageHeader()
        CompanyBranchContactDictionary_grid.ShowMessage()
        ' This outer table holds the panels and the grid. It is closed by the "</td></tr></table>"
        ' write near the end of the method, so the two must stay paired.
        __w.Write(vbCrLf & "<br />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf)
        ' The upper panel appears only in add, copy or edit mode and never when CurrentAction is
        ' F. The link inside it also needs AllowAddDeleteRow and Security.CanAdd, the same test
        ' the lower panel uses.
        If CompanyBranchContactDictionary.CurrentMode = "add" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" OrElse CompanyBranchContactDictionary.CurrentMode = "edit" Then
            If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                __w.Write(vbCrLf & "<div class=""ewGridUpperPanel"">" & vbCrLf)
                If CompanyBranchContactDictionary.AllowAddDeleteRow AndAlso Security.CanAdd Then
                    ' The link calls the client function ew_AddGridRow with the link element and
                    ' does not navigate, because its href is javascript:void(0).
                    __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                    __w.Write(Language.Phrase("AddBlankRow"))
                    __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                End If
                __w.Write(vbCrLf & "</div>" & vbCrLf)
            End If
        End If
        ' gmp_CompanyBranchContactDictionary wraps the inner grid table and is closed after the
        ' detailpage field. The data-row*class attributes carry the CSS class names for
        ' highlighted, selected and edited rows.
        __w.Write(vbCrLf & "<div id=""gmp_CompanyBranchContactDictionary"" class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" data-rowhighlightclass=""ewTableHighlightRow"" data-rowselectclass=""ewTableSelectRow"" data-roweditclass=""ewTableEditRow"" class=""ewTable ewTableSeparate"">" & vbCrLf)
        ' TableCustomInnerHtml is written as is, directly after the opening table tag and before
        ' thead.
        __w.Write(CompanyBranchContactDictionary.TableCustomInnerHtml)
        __w.Write(vbCrLf & "<thead><!-- Table header -->" & vbCrLf & vbTab & "<tr class=""ewTableHeader"">" & vbCrLf)
        ' RenderListOptions runs before ListOptions.Render so the option cells are prepared for
        ' the header. Left options precede the field columns and right options follow them, in the
        ' same way as each body row.
        CompanyBranchContactDictionary_grid.RenderListOptions()
        CompanyBranchContactDictionary_grid.ListOptions.Render("header", "left")
        ' Header columns follow a fixed order (LanguageID, Title, Details, Sort, Show, UserID_Add,
        ' Date_Add, UserID_Edit, Date_Edit). Body rows and the template row repeat it with the
        ' same Visible tests, so changing the order or a condition in only one place shifts cells
        ' under the wrong headers.
        If CompanyBranchContactDictionary.LanguageID.Visible Then
            ' An empty SortUrl gives a plain caption cell. Any other value puts the caption in a
            ' small table with a 10px slot for an arrow. SortUrl is only tested here; its text is
            ' not written into the markup.
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.LanguageID) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.LanguageID.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.LanguageID.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                ' ASC shows sortup.gif and DESC shows sortdown.gif. Any other value, including
                ' empty, leaves the arrow slot blank.
                If CompanyBranchContactDictionary.LanguageID.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.LanguageID.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Title header, chosen by the same empty-SortUrl rule and arrow test as LanguageID.
        If CompanyBranchContactDictionary.Title.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Title) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Title.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Title.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Title.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Title.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Details header. Its body cell holds a textarea or rich editor, but the header is the
        ' same caption-and-arrow markup.
        If CompanyBranchContactDictionary.Details.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Details) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Details.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Details.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Details.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Details.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Sort here is a data field of the table. Sort.Sort is that field's own direction and is
        ' compared with ASC and DESC like the others.
        If CompanyBranchContactDictionary.Sort.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Sort) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Sort.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Sort.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Sort.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Sort.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Show is the checkbox column. Its header follows the same plain-or-sortable layout.
        If CompanyBranchContactDictionary.Show.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Show) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Show.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Show.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Show.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Show.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' The four audit columns get ordinary headers, although no body row gives them an editable
        ' input.
        If CompanyBranchContactDictionary.UserID_Add.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.UserID_Add) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.UserID_Add.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.UserID_Add.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.UserID_Add.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.UserID_Add.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Date_Add header. Its body cell carries both a formatted fo field and a raw o field for
        ' new rows.
        If CompanyBranchContactDictionary.Date_Add.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Date_Add) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Date_Add.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Date_Add.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Date_Add.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Date_Add.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' UserID_Edit header. Like UserID_Add, its cell stays empty for existing rows being
        ' edited.
        If CompanyBranchContactDictionary.UserID_Edit.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.UserID_Edit) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.UserID_Edit.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.UserID_Edit.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.UserID_Edit.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.UserID_Edit.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Last field column of the header, followed by the right-hand option cells.
        If CompanyBranchContactDictionary.Date_Edit.Visible Then
            If CompanyBranchContactDictionary.SortUrl(CompanyBranchContactDictionary.Date_Edit) = "" Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>")
                __w.Write(CompanyBranchContactDictionary.Date_Edit.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab)
            Else
                __w.Write(vbCrLf & vbTab & vbTab & "<td><div>" & vbCrLf & vbTab & vbTab & vbTab & "<table cellspacing=""0"" class=""ewTableHeaderBtn""><thead><tr><td>")
                __w.Write(CompanyBranchContactDictionary.Date_Edit.FldCaption)
                __w.Write("</td><td style=""width: 10px;"">")
                If CompanyBranchContactDictionary.Date_Edit.Sort = "ASC" Then
                    __w.Write("<img src=""aspximages/sortup.gif"" width=""10"" height=""9"" border=""0"">")
                ElseIf CompanyBranchContactDictionary.Date_Edit.Sort = "DESC" Then
                    __w.Write("<img src=""aspximages/sortdown.gif"" width=""10"" height=""9"" border=""0"">")
                End If
                __w.Write("</td></tr></thead></table>" & vbCrLf & vbTab & vbTab & "</div></td>" & vbCrLf & vbTab)
            End If
        End If
        ' Right-hand option header cells close the header row and match the Render("body",
        ' "right") call in each row.
        CompanyBranchContactDictionary_grid.ListOptions.Render("header", "right")
        __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf & "</thead>" & vbCrLf & "<tbody><!-- Table body -->" & vbCrLf)
        ' The window is reset whatever was set above: start at record 1 and stop at TotalRecs,
        ' which in gridadd equals DisplayRecs.
        CompanyBranchContactDictionary_grid.StartRec = 1
        CompanyBranchContactDictionary_grid.StopRec = CompanyBranchContactDictionary_grid.TotalRecs
        ' ObjForm Index 0 is used to read key_count, while rows later switch Index to their own
        ' RowIndex.
        If ObjForm IsNot Nothing Then
            ObjForm.Index = 0
            ' On a grid post (gridadd, gridedit or F) the posted key_count replaces StopRec, so
            ' the loop runs as many slots as the previous render numbered. Example: a form whose
            ' rows ran 1 to 4 posts key_count 4, giving StopRec 4 even if TotalRecs differs.
            If ObjForm.HasValue("key_count") AndAlso (CompanyBranchContactDictionary.CurrentAction = "gridadd" OrElse CompanyBranchContactDictionary.CurrentAction = "gridedit" OrElse CompanyBranchContactDictionary.CurrentAction = "F") Then
                CompanyBranchContactDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(ObjForm.GetValue("key_count"))
                CompanyBranchContactDictionary_grid.StopRec = CompanyBranchContactDictionary_grid.KeyCount
            End If
        End If
        ' Skips records before StartRec. StartRec was just set to 1, so the body runs zero times,
        ' and RecCnt only grows here if StartRec is raised above 1.
        If CompanyBranchContactDictionary_grid.Recordset IsNot Nothing AndAlso CompanyBranchContactDictionary_grid.Recordset.HasRows Then
            For i As Integer = 1 To CompanyBranchContactDictionary_grid.StartRec - 1
                If CompanyBranchContactDictionary_grid.Recordset.Read() Then
                    CompanyBranchContactDictionary_grid.RecCnt += 1
                End If
            Next
        ElseIf Not CompanyBranchContactDictionary.AllowAddDeleteRow AndAlso CompanyBranchContactDictionary_grid.StopRec = 0 Then
            CompanyBranchContactDictionary_grid.StopRec = CompanyBranchContactDictionary.GridAddRowCount
        End If
        ' RowType 6 is set, attributes are reset and RenderRow runs once before any data row. The
        ' per-row types 1, 2 and 3 are assigned inside the loop.
        CompanyBranchContactDictionary.RowType = 6
        CompanyBranchContactDictionary.ResetAttrs()
        CompanyBranchContactDictionary_grid.RenderRow()
        ' RowCnt counts slots that reach the drawing stage and feeds the anchor names. RowIndex
        ' numbers form fields and is reset only for gridadd and gridedit, so their first row
        ' becomes 1.
        CompanyBranchContactDictionary_grid.RowCnt = 0
        If CompanyBranchContactDictionary.CurrentAction = "gridadd" Then CompanyBranchContactDictionary_grid.RowIndex = 0
        If CompanyBranchContactDictionary.CurrentAction = "gridedit" Then CompanyBranchContactDictionary_grid.RowIndex = 0
        ' Latches once the reader is exhausted, so Read is not called again after it has returned
        ' False.
        Dim eof As Boolean = False
        ' One pass per slot until RecCnt reaches StopRec. Each pass adds 1 to RecCnt even when no
        ' record is read, so plain gridadd with StopRec 3 draws exactly three blank rows.
        While CompanyBranchContactDictionary_grid.RecCnt < CompanyBranchContactDictionary_grid.StopRec
            ' Plain gridadd has no reader to advance. Copy mode and every other action move to the
            ' next record.
            If CompanyBranchContactDictionary.CurrentAction <> "gridadd" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" Then
                If Not eof Then eof = Not CompanyBranchContactDictionary_grid.Recordset.Read()
            End If
            CompanyBranchContactDictionary_grid.RecCnt += 1
            ' Only slots at or after StartRec are drawn; with StartRec 1 every slot qualifies.
            If CompanyBranchContactDictionary_grid.RecCnt >= CompanyBranchContactDictionary_grid.StartRec Then
                CompanyBranchContactDictionary_grid.RowCnt += 1
                ' For grid posts the row index advances first and ObjForm.Index is pointed at it,
                ' so k_action is read from this row's posted fields. RowIndex can hold text, as
                ' with $rowindex$ below, so it goes through ew_ConvertToInt.
                If CompanyBranchContactDictionary.CurrentAction = "gridadd" OrElse CompanyBranchContactDictionary.CurrentAction = "gridedit" OrElse CompanyBranchContactDictionary.CurrentAction = "F" Then
                    CompanyBranchContactDictionary_grid.RowIndex = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchContactDictionary_grid.RowIndex) + 1
                    ObjForm.Index = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchContactDictionary_grid.RowIndex)
                    ' A posted k_action takes precedence. Without one, gridadd rows default to
                    ' insert and other grid actions get an empty action.
                    If ObjForm.HasValue("k_action") Then
                        CompanyBranchContactDictionary_grid.RowAction = CStr(ObjForm.GetValue("k_action"))
                    ElseIf CompanyBranchContactDictionary.CurrentAction = "gridadd" Then
                        CompanyBranchContactDictionary_grid.RowAction = "insert"
                    Else
                        CompanyBranchContactDictionary_grid.RowAction = ""
                    End If
                End If
                ' KeyCount follows the latest RowIndex, so after the loop it is the value written
                ' into the hidden key_count field. Three numbered rows under gridedit leave
                ' KeyCount 3.
                CompanyBranchContactDictionary_grid.KeyCount = AspNetMaker9_Travel_System_Centralized.ew_ConvertToInt(CompanyBranchContactDictionary_grid.RowIndex)
                ' Attributes and CSS class are cleared for every row so nothing from the previous
                ' row's RenderRow carries over.
                CompanyBranchContactDictionary.ResetAttrs()
                CompanyBranchContactDictionary.CssClass = ""
                If CompanyBranchContactDictionary.CurrentAction = "gridadd" Then
                    ' Copy mode takes values and the old key from the current record while records
                    ' remain. Past the end, or in plain gridadd, default values are loaded and
                    ' RowOldKey is emptied, so no old key is carried.
                    If CompanyBranchContactDictionary.CurrentMode = "copy" AndAlso Not eof Then
                        CompanyBranchContactDictionary_grid.LoadRowValues(CompanyBranchContactDictionary_grid.Recordset)
                        CompanyBranchContactDictionary_grid.SetRecordKey(CompanyBranchContactDictionary_grid.RowOldKey, CompanyBranchContactDictionary_grid.Recordset)
                    Else
                        CompanyBranchContactDictionary_grid.LoadDefaultValues()
                        CompanyBranchContactDictionary_grid.RowOldKey = ""
                    End If
                ElseIf CompanyBranchContactDictionary.CurrentAction = "gridedit" Then
                    ' gridedit loads the current record into the fields. Other actions load no
                    ' record values at this point.
                    CompanyBranchContactDictionary_grid.LoadRowValues(CompanyBranchContactDictionary_grid.Recordset)
                End If
                ' RowType selects the cell markup below. 1 writes read-only values with hidden x
                ' and o fields, 2 writes inputs plus old-value fields, and 3 writes inputs alone.
                ' Every gridadd row is type 2.
                CompanyBranchContactDictionary.RowType = 1
                If CompanyBranchContactDictionary.CurrentAction = "gridadd" Then CompanyBranchContactDictionary.RowType = 2
                ' When the gridadd submission was cancelled, the row is filled again through
                ' RestoreCurrentRowFormValues for its index, unless k_blankrow was posted.
                If CompanyBranchContactDictionary.CurrentAction = "gridadd" AndAlso CompanyBranchContactDictionary.EventCancelled AndAlso Not ObjForm.HasValue("k_blankrow") Then
                    CompanyBranchContactDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchContactDictionary_grid.RowIndex)
                End If
                ' In gridedit a cancelled event also calls RestoreCurrentRowFormValues. The row
                ' type then follows RowAction: 2 for insert, 3 for anything else.
                If CompanyBranchContactDictionary.CurrentAction = "gridedit" Then
                    If CompanyBranchContactDictionary.EventCancelled Then
                        CompanyBranchContactDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchContactDictionary_grid.RowIndex)
                    End If
                    If CompanyBranchContactDictionary_grid.RowAction = "insert" Then
                        CompanyBranchContactDictionary.RowType = 2
                    Else
                        CompanyBranchContactDictionary.RowType = 3
                    End If
                End If
                If CompanyBranchContactDictionary.CurrentAction = "gridedit" Then
                    If CompanyBranchContactDictionary.RowType = 3 OrElse CompanyBranchContactDictionary.RowType = 2 Then
                        If CompanyBranchContactDictionary.EventCancelled Then
                            CompanyBranchContactDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchContactDictionary_grid.RowIndex)
                        End If
                    End If
                End If
                ' EditRowCnt counts the rows drawn as type 3.
                If CompanyBranchContactDictionary.RowType = 3 Then
                    CompanyBranchContactDictionary_grid.EditRowCnt += 1
                End If
                ' Under action F every row goes through RestoreCurrentRowFormValues with its own
                ' RowIndex, whatever its type.
                If CompanyBranchContactDictionary.CurrentAction = "F" Then
                    CompanyBranchContactDictionary_grid.RestoreCurrentRowFormValues(CompanyBranchContactDictionary_grid.RowIndex)
                End If
                ' Types 2 and 3 have their attributes cleared. ewTableEditRow is set only when
                ' CurrentAction is edit, not gridedit. Other types only have their attributes
                ' cleared.
                If CompanyBranchContactDictionary.RowType = 2 OrElse CompanyBranchContactDictionary.RowType = 3 Then
                    If CompanyBranchContactDictionary.CurrentAction = "edit" Then
                        AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchContactDictionary.RowAttrs, Nothing)
                        CompanyBranchContactDictionary.CssClass = "ewTableEditRow"
                    Else
                        AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchContactDictionary.RowAttrs, Nothing)
                    End If
                    ' A non-empty RowIndex tags the row with data-rowindex and an id, so RowIndex
                    ' 4 gives id r4_CompanyBranchContactDictionary. Type 1 rows never receive
                    ' these two attributes.
                    If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchContactDictionary_grid.RowIndex) Then
                        CompanyBranchContactDictionary.RowAttrs("data-rowindex") = CompanyBranchContactDictionary_grid.RowIndex
                        CompanyBranchContactDictionary.RowAttrs("id") = "r" & CompanyBranchContactDictionary_grid.RowIndex & "_CompanyBranchContactDictionary"
                    End If
                Else
                    AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchContactDictionary.RowAttrs, Nothing)
                End If
                ' RenderRow and RenderListOptions run only after RowType and the row attributes
                ' are final for this row.
                CompanyBranchContactDictionary_grid.RenderRow()
                CompanyBranchContactDictionary_grid.RenderListOptions()
                ' Rows marked delete or insertdelete produce no markup. Their RowIndex and RowCnt
                ' were already counted, so later rows keep the indexes they were posted with.
                If CompanyBranchContactDictionary_grid.RowAction <> "delete" AndAlso CompanyBranchContactDictionary_grid.RowAction <> "insertdelete" Then
                    ' Under action F an insert row that EmptyRow reports as empty is skipped.
                    ' RecCnt was already incremented, so the loop still reaches StopRec.
                    If CompanyBranchContactDictionary_grid.RowAction = "insert" AndAlso CompanyBranchContactDictionary.CurrentAction = "F" AndAlso CompanyBranchContactDictionary_grid.EmptyRow() Then
                        Continue While
                    End If
                    __w.Write(vbCrLf & vbTab & "<tr")
                    ' RowAttributes is written inside the opening tr tag, so it carries the id and
                    ' data-rowindex set above.
                    __w.Write(CompanyBranchContactDictionary.RowAttributes)
                    __w.Write(">" & vbCrLf)
                    CompanyBranchContactDictionary_grid.ListOptions.Render("body", "left")
                    If CompanyBranchContactDictionary.LanguageID.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.LanguageID.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' A type 2 row gets a select named x{RowIndex}_LanguageID and a hidden
                        ' o{RowIndex}_LanguageID. With RowIndex 2 these are x2_LanguageID and
                        ' o2_LanguageID.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<select id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID""")
                            __w.Write(CompanyBranchContactDictionary.LanguageID.EditAttributes)
                            __w.Write(">" & vbCrLf)
                            ' emptywrk stays True unless some option matches the current value.
                            emptywrk = True
                            ' Options come only from an ArrayList EditValue; any other EditValue
                            ' gives an empty select. In each entry, element 0 is the option value
                            ' and element 1 the shown text.
                            If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchContactDictionary.LanguageID.EditValue) Then
                                alwrk = CompanyBranchContactDictionary.LanguageID.EditValue
                                For optionIndex As Integer = 0 To alwrk.Count - 1
                                    odwrk = alwrk(optionIndex)
                                    ' ew_SameStr compares each option value with CurrentValue, and
                                    ' every match is marked selected.
                                    If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchContactDictionary.LanguageID.CurrentValue) Then
                                        selwrk = " selected=""selected"""
                                        emptywrk = False
                                    Else
                                        selwrk = ""
                                    End If
                                    __w.Write(vbCrLf & "<option value=""")
                                    ' The option value is HTML-encoded, while the shown text at
                                    ' element 1 is written as it comes.
                                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(odwrk(0)))
                                    __w.Write("""")
                                    __w.Write(selwrk)
                                    __w.Write(">" & vbCrLf)
                                    __w.Write(odwrk(1))
                                    __w.Write(vbCrLf & "</option>" & vbCrLf)
                                Next
                            End If
                            ' When no option matched, OldValue is cleared before it goes into the
                            ' hidden o field, so the post carries an empty old value.
                            If emptywrk Then CompanyBranchContactDictionary.LanguageID.OldValue = ""
                            __w.Write(vbCrLf & "</select>" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.LanguageID.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        ' A type 3 row gets the same select but no hidden old-value field for
                        ' LanguageID.
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            __w.Write(vbCrLf & "<select id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID""")
                            __w.Write(CompanyBranchContactDictionary.LanguageID.EditAttributes)
                            __w.Write(">" & vbCrLf)
                            emptywrk = True
                            If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchContactDictionary.LanguageID.EditValue) Then
                                alwrk = CompanyBranchContactDictionary.LanguageID.EditValue
                                For optionIndex As Integer = 0 To alwrk.Count - 1
                                    odwrk = alwrk(optionIndex)
                                    If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchContactDictionary.LanguageID.CurrentValue) Then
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
                            ' OldValue is cleared here as well, although this row type writes no o
                            ' field for LanguageID in this cell.
                            If emptywrk Then CompanyBranchContactDictionary.LanguageID.OldValue = ""
                            __w.Write(vbCrLf & "</select>" & vbCrLf)
                        End If
                        ' A type 1 row shows the list value in a div and sends both current and
                        ' old values as hidden x and o fields, so a post still carries them.
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.LanguageID.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.LanguageID.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.LanguageID.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_LanguageID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.LanguageID.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        ' Anchor named {PageObjName}_row_{RowCnt}; the third drawn row gets the
                        ' suffix _row_3. It sits in the LanguageID cell and is missing whenever
                        ' that column is hidden.
                        __w.Write(vbCrLf & "<a name=""")
                        __w.Write(CompanyBranchContactDictionary_grid.PageObjName & "_row_" & CompanyBranchContactDictionary_grid.RowCnt)
                        __w.Write(""" id=""")
                        __w.Write(CompanyBranchContactDictionary_grid.PageObjName & "_row_" & CompanyBranchContactDictionary_grid.RowCnt)
                        __w.Write("""></a>" & vbCrLf)
                        ' DictionaryID has no column. Type 2 rows carry its old value as
                        ' o{RowIndex}_DictionaryID, type 3 rows carry its current value as
                        ' x{RowIndex}_DictionaryID, and both sit inside the LanguageID cell.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_DictionaryID"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_DictionaryID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.DictionaryID.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_DictionaryID"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_DictionaryID"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.DictionaryID.CurrentValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Title.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Title.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' Type 2 rows get a text box of size 30 plus a hidden old value. Type 3
                        ' rows get only the text box.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""text"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" size=""30"" value=""")
                            __w.Write(CompanyBranchContactDictionary.Title.EditValue)
                            __w.Write("""")
                            __w.Write(CompanyBranchContactDictionary.Title.EditAttributes)
                            __w.Write(" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Title.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            __w.Write(vbCrLf & "<input type=""text"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" size=""30"" value=""")
                            __w.Write(CompanyBranchContactDictionary.Title.EditValue)
                            __w.Write("""")
                            __w.Write(CompanyBranchContactDictionary.Title.EditAttributes)
                            __w.Write(" />" & vbCrLf)
                        End If
                        ' Type 1 rows show ListViewValue and keep current and old values in hidden
                        ' fields for the next post.
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.Title.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Title.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Title.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Title"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Title.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Details.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Details.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' Details becomes a textarea of 35 columns and 4 rows followed by an
                        ' inline script. A read-only field gets ew_ReadOnlyTextArea, and any other
                        ' field is pushed onto ew_DHTMLEditors as an ew_DHTMLEditor.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<textarea name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" cols=""35"" rows=""4""")
                            __w.Write(CompanyBranchContactDictionary.Details.EditAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Details.EditValue)
                            __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                            If CompanyBranchContactDictionary.Details.ReadOnly Then
                                __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                            Else
                                ' The CKEDITOR.replace call sits inside the function handed to
                                ' ew_DHTMLEditor, not at the top of the script. It is sized
                                ' 35*_width_multiplier by 4*_height_multiplier with
                                ' autoUpdateElement false.
                                __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                            End If
                            __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Details.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        ' Type 3 Details uses the same textarea and script as type 2 but writes no
                        ' o field.
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            __w.Write(vbCrLf & "<textarea name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" cols=""35"" rows=""4""")
                            __w.Write(CompanyBranchContactDictionary.Details.EditAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Details.EditValue)
                            __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                            If CompanyBranchContactDictionary.Details.ReadOnly Then
                                __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                            Else
                                __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                                __w.Write("_Details', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                            End If
                            __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                        End If
                        ' A type 1 Details cell shows ListViewValue in a div with hidden x and o
                        ' fields, and no editor script.
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.Details.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Details.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Details.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Details"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Details.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Sort.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Sort.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' Sort is a text box of size 6. Its required and integer checks are the
                        ' client script written at the top of this method.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""text"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" size=""6"" value=""")
                            __w.Write(CompanyBranchContactDictionary.Sort.EditValue)
                            __w.Write("""")
                            __w.Write(CompanyBranchContactDictionary.Sort.EditAttributes)
                            __w.Write(" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Sort.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            __w.Write(vbCrLf & "<input type=""text"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" size=""6"" value=""")
                            __w.Write(CompanyBranchContactDictionary.Sort.EditValue)
                            __w.Write("""")
                            __w.Write(CompanyBranchContactDictionary.Sort.EditAttributes)
                            __w.Write(" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.Sort.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Sort.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Sort.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Sort"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Sort.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Show.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Show.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' Show is a checkbox with value 1, checked when ew_SameStr finds
                        ' CurrentValue equal to "1". An unchecked box posts nothing for its x
                        ' field, while the o field still posts the old value.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(CompanyBranchContactDictionary.Show.CurrentValue, "1") Then
                                selwrk = " checked=""checked"""
                            Else
                                selwrk = ""
                            End If
                            __w.Write(vbCrLf & "<input type=""checkbox"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" value=""1""")
                            __w.Write(selwrk)
                            __w.Write(CompanyBranchContactDictionary.Show.EditAttributes)
                            __w.Write(" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Show.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        ' Type 3 rows get the same checkbox without the o field.
                        If CompanyBranchContactDictionary.RowType = 3 Then
                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(CompanyBranchContactDictionary.Show.CurrentValue, "1") Then
                                selwrk = " checked=""checked"""
                            Else
                                selwrk = ""
                            End If
                            __w.Write(vbCrLf & "<input type=""checkbox"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" value=""1""")
                            __w.Write(selwrk)
                            __w.Write(CompanyBranchContactDictionary.Show.EditAttributes)
                            __w.Write(" />" & vbCrLf)
                        End If
                        ' A type 1 row draws a disabled checkbox whose onclick resets the form.
                        ' Its checked state uses Convert.ToString(...) = "1", and the actual value
                        ' travels in hidden x and o fields.
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            If Convert.ToString(CompanyBranchContactDictionary.Show.CurrentValue) = "1" Then
                                __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                                __w.Write(CompanyBranchContactDictionary.Show.ListViewValue)
                                __w.Write(""" checked onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
                            Else
                                __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                                __w.Write(CompanyBranchContactDictionary.Show.ListViewValue)
                                __w.Write(""" onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
                            End If
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Show.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Show"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Show.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    ' Audit fields have no input. Type 2 rows get only the hidden o field, type 3
                    ' rows get an empty cell, and type 1 rows show the value with hidden x and o
                    ' fields.
                    If CompanyBranchContactDictionary.UserID_Add.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.UserID_Add.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Add.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.UserID_Add.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.UserID_Add.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Add.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Add.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Date_Add.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Date_Add.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            ' On type 2 rows the date also carries fo{RowIndex}_Date_Add, which is
                            ' the old value passed through ew_FormatDateTime with format 11,
                            ' alongside the raw o value.
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""fo")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" id=""fo")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchContactDictionary.Date_Add.OldValue, 11)))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Add.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        ' Type 1 Date_Add keeps the unformatted current value in its hidden x
                        ' field.
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.Date_Add.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Date_Add.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Add.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Add"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Add.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.UserID_Edit.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.UserID_Edit.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' UserID_Edit matches UserID_Add: an o field only for type 2 rows and
                        ' nothing for type 3 rows.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Edit.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.UserID_Edit.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.UserID_Edit.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Edit.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_UserID_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Edit.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    If CompanyBranchContactDictionary.Date_Edit.Visible Then
                        __w.Write(vbCrLf & vbTab & vbTab & "<td")
                        __w.Write(CompanyBranchContactDictionary.Date_Edit.CellAttributes)
                        __w.Write(">" & vbCrLf)
                        ' Same pair of old-value fields as Date_Add: a formatted fo field and a
                        ' raw o field.
                        If CompanyBranchContactDictionary.RowType = 2 Then
                            __w.Write(vbCrLf & "<input type=""hidden"" name=""fo")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" id=""fo")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchContactDictionary.Date_Edit.OldValue, 11)))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Edit.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        If CompanyBranchContactDictionary.RowType = 1 Then
                            __w.Write(vbCrLf & "<div")
                            __w.Write(CompanyBranchContactDictionary.Date_Edit.ViewAttributes)
                            __w.Write(">")
                            __w.Write(CompanyBranchContactDictionary.Date_Edit.ListViewValue)
                            __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" id=""x")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Edit.CurrentValue))
                            __w.Write(""" />" & vbCrLf & "<input type=""hidden"" name=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" id=""o")
                            __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                            __w.Write("_Date_Edit"" value=""")
                            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Edit.OldValue))
                            __w.Write(""" />" & vbCrLf)
                        End If
                        __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab)
                    End If
                    ' Right-hand options end each row, matching the header's right-hand cells.
                    CompanyBranchContactDictionary_grid.ListOptions.Render("body", "right")
                    __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
                End If
            End If
        End While
        ' In add, copy and edit modes one more row follows the data rows. It is built from default
        ' values with RowIndex set to the text $rowindex$, so its inputs get names such as
        ' x$rowindex$_Title.
        If CompanyBranchContactDictionary.CurrentMode = "add" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" OrElse CompanyBranchContactDictionary.CurrentMode = "edit" Then
            CompanyBranchContactDictionary_grid.RowIndex = "$rowindex$"
            CompanyBranchContactDictionary_grid.LoadDefaultValues()
            CompanyBranchContactDictionary.ResetAttrs()
            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchContactDictionary.RowAttrs, Nothing)
            CompanyBranchContactDictionary.CssStyle = ""
            AspNetMaker9_Travel_System_Centralized.ew_SetAttr(CompanyBranchContactDictionary.RowAttrs, Nothing)
            ' $rowindex$ is not empty, so data-rowindex becomes $rowindex$ and the id becomes
            ' r$rowindex$_CompanyBranchContactDictionary until that id is replaced below.
            If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(CompanyBranchContactDictionary_grid.RowIndex) Then
                CompanyBranchContactDictionary.RowAttrs("data-rowindex") = CompanyBranchContactDictionary_grid.RowIndex
                CompanyBranchContactDictionary.RowAttrs("id") = "r" & CompanyBranchContactDictionary_grid.RowIndex & "_CompanyBranchContactDictionary"
            End If
            ' This row is always type 2, even in edit mode.
            CompanyBranchContactDictionary.RowType = 2
            CompanyBranchContactDictionary_grid.RenderRow()
            CompanyBranchContactDictionary_grid.RenderListOptions()
            ' After rendering, the id is fixed to r0_CompanyBranchContactDictionary, and
            ' ew_AppendClass adds ewTemplate to whatever class RenderRow left.
            CompanyBranchContactDictionary.RowAttrs("id") = "r0_CompanyBranchContactDictionary"
            CompanyBranchContactDictionary.RowAttrs("class") = AspNetMaker9_Travel_System_Centralized.ew_AppendClass(Convert.ToString(CompanyBranchContactDictionary.RowAttrs("class")), "ewTemplate")
            __w.Write(vbCrLf & vbTab & "<tr")
            __w.Write(CompanyBranchContactDictionary.RowAttributes)
            __w.Write(">" & vbCrLf)
            CompanyBranchContactDictionary_grid.ListOptions.Render("body", "left")
            ' Cells in this row are written without CellAttributes. Outside action F they hold the
            ' same inputs as a type 2 row; under F they show ViewValue with a hidden x field. The
            ' o field is written in both cases.
            If CompanyBranchContactDictionary.LanguageID.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<select id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_LanguageID""")
                    __w.Write(CompanyBranchContactDictionary.LanguageID.EditAttributes)
                    __w.Write(">" & vbCrLf)
                    ' Same option loop as in the data rows. With defaults loaded, an unmatched
                    ' value clears OldValue before the o field below is written.
                    emptywrk = True
                    If AspNetMaker9_Travel_System_Centralized.ew_IsArrayList(CompanyBranchContactDictionary.LanguageID.EditValue) Then
                        alwrk = CompanyBranchContactDictionary.LanguageID.EditValue
                        For optionIndex As Integer = 0 To alwrk.Count - 1
                            odwrk = alwrk(optionIndex)
                            If AspNetMaker9_Travel_System_Centralized.ew_SameStr(odwrk(0), CompanyBranchContactDictionary.LanguageID.CurrentValue) Then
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
                    If emptywrk Then CompanyBranchContactDictionary.LanguageID.OldValue = ""
                    __w.Write(vbCrLf & "</select>" & vbCrLf)
                Else
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.LanguageID.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.LanguageID.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_LanguageID"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.LanguageID.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_LanguageID"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_LanguageID"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.LanguageID.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            ' Title in this row: a size 30 text box outside F, and a div plus hidden x field under
            ' F.
            If CompanyBranchContactDictionary.Title.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Title"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Title"" size=""30"" value=""")
                    __w.Write(CompanyBranchContactDictionary.Title.EditValue)
                    __w.Write("""")
                    __w.Write(CompanyBranchContactDictionary.Title.EditAttributes)
                    __w.Write(" />" & vbCrLf)
                Else
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.Title.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Title.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Title"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Title"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Title.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Title"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Title"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Title.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            If CompanyBranchContactDictionary.Details.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                ' Outside F, Details gets the same textarea and editor script as the data rows,
                ' with $rowindex$ inside the element names and script strings.
                If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<textarea name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Details"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Details"" cols=""35"" rows=""4""")
                    __w.Write(CompanyBranchContactDictionary.Details.EditAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Details.EditValue)
                    __w.Write("</textarea>" & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf)
                    If CompanyBranchContactDictionary.Details.ReadOnly Then
                        __w.Write(vbCrLf & "new ew_ReadOnlyTextArea('x")
                        __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                        __w.Write("_Details', 35*_width_multiplier, 4*_height_multiplier);" & vbCrLf)
                    Else
                        __w.Write("ew_DHTMLEditors.push(new ew_DHTMLEditor(""x")
                        __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                        __w.Write("_Details"", function() {" & vbCrLf & vbTab & "var oCKeditor = CKEDITOR.replace('x")
                        __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                        __w.Write("_Details', { width: 35*_width_multiplier, height: 4*_height_multiplier, autoUpdateElement: false, baseHref: 'ckeditor/'});" & vbCrLf & vbTab & "this.active = true;" & vbCrLf & "}));" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "-->" & vbCrLf & "</script>" & vbCrLf)
                Else
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.Details.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Details.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Details"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Details"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Details.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Details"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Details"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Details.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            ' Sort in this row follows the Title pattern, with a size 6 box.
            If CompanyBranchContactDictionary.Sort.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                    __w.Write(vbCrLf & "<input type=""text"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Sort"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Sort"" size=""6"" value=""")
                    __w.Write(CompanyBranchContactDictionary.Sort.EditValue)
                    __w.Write("""")
                    __w.Write(CompanyBranchContactDictionary.Sort.EditAttributes)
                    __w.Write(" />" & vbCrLf)
                Else
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.Sort.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Sort.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Sort"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Sort"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Sort.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Sort"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Sort"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Sort.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            ' Outside F the checkbox is checked only if the default CurrentValue matches "1".
            ' Under F a disabled checkbox shows ViewValue.
            If CompanyBranchContactDictionary.Show.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                    If AspNetMaker9_Travel_System_Centralized.ew_SameStr(CompanyBranchContactDictionary.Show.CurrentValue, "1") Then
                        selwrk = " checked=""checked"""
                    Else
                        selwrk = ""
                    End If
                    __w.Write(vbCrLf & "<input type=""checkbox"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Show"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Show"" value=""1""")
                    __w.Write(selwrk)
                    __w.Write(CompanyBranchContactDictionary.Show.EditAttributes)
                    __w.Write(" />" & vbCrLf)
                Else
                    If Convert.ToString(CompanyBranchContactDictionary.Show.CurrentValue) = "1" Then
                        __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                        __w.Write(CompanyBranchContactDictionary.Show.ViewValue)
                        __w.Write(""" checked onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
                    Else
                        __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                        __w.Write(CompanyBranchContactDictionary.Show.ViewValue)
                        __w.Write(""" onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
                    End If
                    __w.Write(vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Show"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Show"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Show.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Show"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Show"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Show.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            ' In this row the audit fields show a value only under F; otherwise the cell holds
            ' just the o field.
            If CompanyBranchContactDictionary.UserID_Add.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction = "F" Then
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.UserID_Add.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.UserID_Add.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_UserID_Add"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_UserID_Add"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Add.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_UserID_Add"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_UserID_Add"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Add.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            If CompanyBranchContactDictionary.Date_Add.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction = "F" Then
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.Date_Add.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Date_Add.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Date_Add"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Date_Add"" value=""")
                    ' Under F the hidden Date_Add x field carries the value formatted with
                    ' ew_FormatDateTime format 11, while data rows send it raw.
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchContactDictionary.Date_Add.CurrentValue, 11)))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Date_Add"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Date_Add"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Add.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            If CompanyBranchContactDictionary.UserID_Edit.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction = "F" Then
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.UserID_Edit.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.UserID_Edit.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_UserID_Edit"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_UserID_Edit"" value=""")
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Edit.CurrentValue))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_UserID_Edit"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_UserID_Edit"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.UserID_Edit.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            If CompanyBranchContactDictionary.Date_Edit.Visible Then
                __w.Write(vbCrLf & vbTab & vbTab & "<td>" & vbCrLf)
                If CompanyBranchContactDictionary.CurrentAction = "F" Then
                    __w.Write(vbCrLf & "<div")
                    __w.Write(CompanyBranchContactDictionary.Date_Edit.ViewAttributes)
                    __w.Write(">")
                    __w.Write(CompanyBranchContactDictionary.Date_Edit.ViewValue)
                    __w.Write("</div>" & vbCrLf & "<input type=""hidden"" name=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Date_Edit"" id=""x")
                    __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                    __w.Write("_Date_Edit"" value=""")
                    ' Date_Edit under F is formatted the same way as Date_Add.
                    __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(AspNetMaker9_Travel_System_Centralized.ew_FormatDateTime(CompanyBranchContactDictionary.Date_Edit.CurrentValue, 11)))
                    __w.Write(""" />" & vbCrLf)
                End If
                __w.Write(vbCrLf & "<input type=""hidden"" name=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Date_Edit"" id=""o")
                __w.Write(CompanyBranchContactDictionary_grid.RowIndex)
                __w.Write("_Date_Edit"" value=""")
                __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CompanyBranchContactDictionary.Date_Edit.OldValue))
                __w.Write(""" />" & vbCrLf & "</td>" & vbCrLf & vbTab)
            End If
            CompanyBranchContactDictionary_grid.ListOptions.Render("body", "right")
            __w.Write(vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' Closes the grid body and the inner table before the hidden fields that describe the
        ' post.
        __w.Write(vbCrLf & "</tbody>" & vbCrLf & "</table>" & vbCrLf)
        ' a_list tells the next request how to treat the post: gridinsert for add or copy,
        ' gridupdate for edit. key_count is the KeyCount left by the loop, for example 3 after
        ' three numbered rows, and the next render reads it back to set StopRec.
        If CompanyBranchContactDictionary.CurrentMode = "add" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" Then
            __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridinsert"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
            __w.Write(CompanyBranchContactDictionary_grid.KeyCount)
            __w.Write(""" />" & vbCrLf)
            ' MultiSelectKey is written as is, right after key_count.
            __w.Write(CompanyBranchContactDictionary_grid.MultiSelectKey)
            __w.Write(vbCrLf)
        End If
        If CompanyBranchContactDictionary.CurrentMode = "edit" Then
            __w.Write(vbCrLf & "<input type=""hidden"" name=""a_list"" id=""a_list"" value=""gridupdate"" />" & vbCrLf & "<input type=""hidden"" name=""key_count"" id=""key_count"" value=""")
            __w.Write(CompanyBranchContactDictionary_grid.KeyCount)
            __w.Write(""" />" & vbCrLf)
            __w.Write(CompanyBranchContactDictionary_grid.MultiSelectKey)
            __w.Write(vbCrLf)
        End If
        ' detailpage is written in every mode. The closing div ends
        ' gmp_CompanyBranchContactDictionary.
        __w.Write(vbCrLf & "<input type=""hidden"" name=""detailpage"" id=""detailpage"" value=""CompanyBranchContactDictionary_grid"">" & vbCrLf & "</div>" & vbCrLf)
        ' The reader is closed and disposed once all rows are written. On the plain gridadd path
        ' Recordset is whatever was already assigned, and nothing is closed when it is Nothing.
        If CompanyBranchContactDictionary_grid.Recordset IsNot Nothing Then
            CompanyBranchContactDictionary_grid.Recordset.Close()
            CompanyBranchContactDictionary_grid.Recordset.Dispose()
        End If
        ' The lower panel repeats the upper panel's conditions and link.
        If CompanyBranchContactDictionary.CurrentMode = "add" OrElse CompanyBranchContactDictionary.CurrentMode = "copy" OrElse CompanyBranchContactDictionary.CurrentMode = "edit" Then
            If CompanyBranchContactDictionary.CurrentAction <> "F" Then
                __w.Write(vbCrLf & "<div class=""ewGridLowerPanel"">" & vbCrLf)
                If CompanyBranchContactDictionary.AllowAddDeleteRow AndAlso Security.CanAdd Then
                    __w.Write(vbCrLf & "<span class=""aspnetmaker"">" & vbCrLf & "<a href=""javascript:void(0);"" onclick=""ew_AddGridRow(this);"">")
                    __w.Write(Language.Phrase("AddBlankRow"))
                    __w.Write("</a>&nbsp;&nbsp;" & vbCrLf & "</span>" & vbCrLf)
                End If
                __w.Write(vbCrLf & "</div>" & vbCrLf)
            End If
        End If
        ' Closes the outer table opened before the upper panel.
        __w.Write(vbCrLf & "</td></tr></table>" & vbCrLf)
        ' Page footer output comes last, after the outer table.
        CompanyBranchContactDictionary_grid.ShowPageFooter()
    End Sub

    ''' <summary>
    ''' Order matters here: base initialisation first, then the string resource pointer, then the
    ''' control tree that installs the render delegate, then the file dependencies, so the resource
    ''' is in place before anything renders from it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    ''' <summary>
    ''' Returns a fixed value for this page type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -620903811
    End Function

    ''' <summary>
    ''' Passes request processing straight to the base page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
