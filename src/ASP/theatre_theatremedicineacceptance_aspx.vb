Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Builds the page tree for the theatre medicine acceptance screen. The tree has a head with
    ''' title, icon, stylesheets, and an inline script and style block. The form holds a script
    ''' manager, a progress indicator and one update panel, and the panel content holds two
    ''' repeaters, Save and Close buttons and two hidden fields. FrameworkInitialize calls
    ''' __BuildControlTree, which calls each builder in document order and attaches its result, so
    ''' the order of AddParsedSubObject calls is the render order. Row values reach the markup only
    ''' through DataBinding handlers that read named columns from each RepeaterItem's DataItem, so
    ''' rows appear only after a repeater is data bound. Clicking a data cell in RptMedAcept runs
    ''' LoadDetails in the browser, which clicks that row's hidden View button and posts the row's
    ''' BMC_SLNO back as the command argument.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class theatre_theatremedicineacceptance_aspx
        Inherits Global.Theatre_MedicineAcceptance
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of this page type in the process, so the dependency list is
        ''' built by the first constructor call and reused by every later request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped dependency list built once in the constructor; FrameworkInitialize
        ''' hands this same object to AddWrappedFileDependencies on every request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs for every request because each request gets a fresh page instance. The shared flag
        ''' limits the dependency work to the first instance, while the virtual path and the timeout
        ''' are set every time.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Sub New()
            ' The page's path inside the application, set before FrameworkInitialize runs so the
            ' framework knows where this page lives when it resolves paths.
            Me.AppRelativeVirtualPath = "~/Theatre/TheatreMedicineAcceptance.aspx"
            If Not __initialized Then
                ' Dim dependencies(1) declares an upper bound of 1, so the array has exactly two
                ' slots: the markup file and its code-behind file.
                Dim dependencies(1) As String
                dependencies(0) = "~/Theatre/TheatreMedicineAcceptance.aspx"
                dependencies(1) = "~/Theatre/TheatreMedicineAcceptance.aspx.vb"
                ' Wrapping happens once here, so FrameworkInitialize can reuse the stored object
                ' instead of rebuilding it per request.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after __fileDependencies has been stored, so an instance that sees True
                ' finds the dependency object already filled.
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 lets a request run for about 347
            ' days (30000000 / 86400). The framework enforces this limit only when compilation
            ' debug mode is off.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from wiring methods such as Page_Load by name, so
        ''' page events reach this page only through explicit handlers or overrides.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Empty title element; the head renders no title text unless something sets the page title
        ''' before rendering.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim pageTitle As New HtmlTitle()
            Return pageTitle
        End Function

        ''' <summary>
        ''' Favicon link. The href climbs one folder from the page's folder, so moving the page to a
        ''' different depth changes what it points at.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        ''' <summary>
        ''' First of the stylesheet links. Later sheets win equal-specificity rules, so the order in
        ''' which __BuildControl__control2 adds these links affects how the page looks.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Patient-record stylesheet, linked after the main style sheet so its rules take
        ''' precedence on ties.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Another application stylesheet, linked after the two above so its rules take precedence
        ''' on ties.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' jQuery UI theme stylesheet; it sets no type attribute, which browsers treat as text/css
        ''' by default.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        ''' <summary>
        ''' Pagination stylesheet, serving the ul with id Pagination that the update panel content
        ''' renders under RptMedAcept.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Assembles the head in source order: the title, the icon link, five stylesheet links, and
        ''' then one literal carrying the script includes, the inline script and the inline style
        ''' rules.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim pageHead As New HtmlHead("head")
            Dim pageTitle As HtmlTitle = __BuildControl__control3()
            Dim iconLink, emrStyleLink, patientRecordLink, nsStyleLink, jqueryUiLink, paginationLink As HtmlLink
            Dim parser As IParserAccessor = pageHead
            parser.AddParsedSubObject(pageTitle)
            iconLink = __BuildControl__control4()
            parser.AddParsedSubObject(iconLink)
            emrStyleLink = __BuildControl__control5()
            parser.AddParsedSubObject(emrStyleLink)
            patientRecordLink = __BuildControl__control6()
            parser.AddParsedSubObject(patientRecordLink)
            nsStyleLink = __BuildControl__control7()
            parser.AddParsedSubObject(nsStyleLink)
            jqueryUiLink = __BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            ' Whitespace only; it keeps the rendered head laid out like the source and has no
            ' visual effect.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            paginationLink = __BuildControl__control9()
            parser.AddParsedSubObject(paginationLink)
            ' The inline script needs jQuery from the first script tag, since LoadDetails uses $.
            ' ShowError alerts its two arguments joined by ': ', so ShowError('Save', 'failed')
            ' shows "Save: failed". GridHeader and glbHdrTitleDiv use CSS expression() to offset
            ' by the scroll position of the element with id divMedicineItem, keeping header rows
            ' pinned while that element scrolls. Browsers without expression() support ignore
            ' those two declarations. The collapse class shows Expand.png and the expand class
            ' shows Collapse.png.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "    <script src=""../Script/jquery-1.7.1.min.js""></script>" & vbCrLf &
                "    <script src=""../Script/jquery-ui-1.8.16.custom.min.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                vbCrLf &
                "        $(document).ready(function () {" & vbCrLf &
                vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                "        function ShowError(kind, message) {" & vbCrLf &
                "            alert(kind + ': ' + message);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function LoadDetails(ctrl) {" & vbCrLf &
                "            var slno = $(ctrl).closest('tr').find(""#hidSlno"").val();" & vbCrLf &
                "            var ptno = $(ctrl).closest('tr').find(""#hidPtno"").val();" & vbCrLf &
                "            var bmcSlno = $(ctrl).closest('tr').find(""#hidBmcSlno"").val();" & vbCrLf &
                "            $(ctrl).closest('tr').find(""input[id*='btnViewDetails']"").click();" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                "    </script>" & vbCrLf &
                "    <style type=""text/css"">" & vbCrLf &
                "        .GridHeader" & vbCrLf &
                "        {" & vbCrLf &
                "            position: relative;" & vbCrLf &
                "            top: expression(document.getElementById(""divMedicineItem"").scrollTop -2);" & vbCrLf &
                "            left: auto;" & vbCrLf &
                "        }" & vbCrLf &
                "        .glbHdrTitleDiv" & vbCrLf &
                "        {" & vbCrLf &
                "            position: relative;" & vbCrLf &
                "            top: auto;" & vbCrLf &
                "            left: expression(document.getElementById(""divMedicineItem"").scrollLeft -2);" & vbCrLf &
                "        }" & vbCrLf &
                "        .collapse" & vbCrLf &
                "        {" & vbCrLf &
                "            background: url('../Image/Expand.png') repeat-y left;" & vbCrLf &
                "        }" & vbCrLf &
                "        .expand" & vbCrLf &
                "        {" & vbCrLf &
                "            background: url('../Image/Collapse.png') repeat-y left;" & vbCrLf &
                "        }" & vbCrLf &
                "        #resizable" & vbCrLf &
                "        {" & vbCrLf &
                "            width: 150px;" & vbCrLf &
                "            height: 100px;" & vbCrLf &
                "            padding: 0.5em;" & vbCrLf &
                "        }" & vbCrLf &
                "        #resizable h3" & vbCrLf &
                "        {" & vbCrLf &
                "            text-align: center;" & vbCrLf &
                "            margin: 0;" & vbCrLf &
                "        }" & vbCrLf &
                "    </style>" & vbCrLf))
            Return pageHead
        End Function

        ''' <summary>
        ''' The ScriptManager must come before any UpdatePanel or UpdateProgress in the form, which
        ''' is why __BuildControlform1 adds it first. Storing it in the inherited scripmanager1
        ''' field lets page code reach it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlscripmanager1() As ScriptManager
            Dim manager As New ScriptManager()
            scripmanager1 = manager
            manager.ID = "scripmanager1"
            Return manager
        End Function

        ''' <summary>
        ''' Fills the progress template with a status div. The framework renders it only while the
        ''' associated panel is in an asynchronous postback.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""divLoadStatus"" class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' AssociatedUpdatePanelID ties this indicator to UpdParameter, the only update panel on
        ''' the page, so the "Processing" message shows during that panel's partial postbacks.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            UpdateProgress1 = progress
            ' The template builder calls __BuildControl__control10 each time the template is
            ' instantiated, passing in the container to fill.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            progress.ID = "UpdateProgress1"
            progress.AssociatedUpdatePanelID = "UpdParameter"
            Return progress
        End Function

        ''' <summary>
        ''' Header template of RptMedAcept. It opens the table, writes the thead and leaves tbody
        ''' open, because item rows go between this header and the footer template that closes both.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Nine header cells line up with the nine td cells that __BuildControl__control15 adds
            ' to each row, and the ninth is hidden just like the cell holding the View button. The
            ' checkbox here is plain markup with no name attribute, so its state is never posted
            ' to the server.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        <table class=""table_body_contaner"" style=""border-collapse: collapse;"">" & vbCrLf &
                "                                            <thead>" & vbCrLf &
                "                                                <tr style=""text-align: left;"" class=""GridHeader"">" & vbCrLf &
                "                                                    <th style=""width: 5%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            S.No" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 10%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            BillNo" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 10%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Date" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 25%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            From Store" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 10%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Acc_Date" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 10%; padding-left: 10px;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            PTNO" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 20%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            PTNAME" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 8%;"">" & vbCrLf &
                "                                                        <input type=""checkbox"" id=""ChkConfirm"" />" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""display: none;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            View" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                        &nbsp;" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                </tr>" & vbCrLf &
                "                                            </thead>" & vbCrLf &
                "                                            <tbody>" & vbCrLf &
                "                                    "))
        End Sub

        ''' <summary>
        ''' A DataBoundLiteralControl(2, 1) holds two static strings and one bound slot and renders
        ''' static 0, bound 0, static 1. The serial number therefore sits between two runs of
        ''' whitespace.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control17
            Return boundLiteral
        End Function

        ''' <summary>
        ''' ItemIndex is zero-based, so the first row shows 1 and the tenth shows 10. The numbering
        ''' restarts at 1 on every bind.
        ''' </summary>
        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden field carrying the row's serial number; LoadDetails in the head script reads it
        ''' by looking for #hidSlno within the clicked row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.ID = "hidSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
            Return hidden
        End Function

        ''' <summary>
        ''' Holds the same ItemIndex + 1 value as the visible serial, so script can read a row's
        ''' position without parsing cell text.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Serial-number cell. Every data cell in this row calls LoadDetails on click, while the
        ''' confirmation cell and the hidden View cell do not, so ticking the checkbox never opens
        ''' the details.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            ' LoadDetails climbs to the clicked cell's tr and reads three hidden fields into
            ' locals. It then clicks the row's hidden btnViewDetails button, matching the id with
            ' id*= because server controls inside a repeater item render with a container prefix
            ' on their ids.
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim indexLiteral As DataBoundLiteralControl = __BuildControl__control17()
            Dim slnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(indexLiteral)
            slnoHidden = __BuildControl__control18()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Bill-number literal, with the same two-static, one-bound layout as the serial literal.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control20
            Return boundLiteral
        End Function

        ''' <summary>
        ''' Convert.ToString turns a DBNull column value into an empty string, so a missing bill
        ''' number renders as an empty cell.
        ''' </summary>
        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            ' The DataItem lookup is late-bound by column name, so the bound item must expose a
            ' default indexer taking a string, as a DataRowView does. A column the source lacks
            ' makes binding throw.
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.DataItem("BM_NO"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden field carrying the row's BMC_SLNO, which is the same key the hidden View button
        ''' sends as its CommandArgument.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.ID = "hidBmcSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control21
            Return hidden
        End Function

        ''' <summary>
        ''' Copies BMC_SLNO into the hidden field, where LoadDetails reads it through #hidBmcSlno.
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BMC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden field carrying DR_SLNO for the row; the head script's LoadDetails does not read
        ''' this one.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.ID = "hidDrSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            Return hidden
        End Function

        ''' <summary>
        ''' Copies DR_SLNO as text; a DBNull value becomes an empty string.
        ''' </summary>
        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("DR_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Bill cell. It renders the visible bill number followed by the two hidden keys, so a
        ''' click anywhere in it also runs LoadDetails.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim billLiteral As DataBoundLiteralControl = __BuildControl__control20()
            Dim bmcSlnoHidden, drSlnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(billLiteral)
            bmcSlnoHidden = __BuildControl__control21()
            parser.AddParsedSubObject(bmcSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            drSlnoHidden = __BuildControl__control22()
            parser.AddParsedSubObject(drSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Issue-date literal; its trailing static string closes the cell's content with one less
        ''' indent level than the bill literal.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control24
            Return boundLiteral
        End Function

        ''' <summary>
        ''' CDate requires a value convertible to a date, so a DBNull BMD_DATE makes binding throw.
        ''' InvariantCulture keeps the "/" separators whatever the server culture. The result is
        ''' day/month/year with two-digit day and month, and the outer Convert.ToString returns that
        ''' string unchanged.
        ''' </summary>
        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(CDate(item.DataItem("BMD_DATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Date cell showing only the formatted BMD_DATE, clickable like the other data cells.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim dateLiteral As DataBoundLiteralControl = __BuildControl__control24()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(dateLiteral)
            Return cell
        End Function

        ''' <summary>
        ''' Literal for the store column shown under the From Store header.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control26
            Return boundLiteral
        End Function

        ''' <summary>
        ''' The column name "Pharmecy" must match the bound source's column exactly; a DBNull value
        ''' renders as an empty cell.
        ''' </summary>
        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.DataItem("Pharmecy"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Store cell; at 25% it is the widest column, matching the From Store header width.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 25%;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim storeLiteral As DataBoundLiteralControl = __BuildControl__control26()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(storeLiteral)
            Return cell
        End Function

        ''' <summary>
        ''' Literal for the acceptance timestamp shown under the Acc_Date header.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control28
            Return boundLiteral
        End Function

        ''' <summary>
        ''' "hh:mm tt" uses a 12-hour clock with an AM/PM marker, so 14:05 renders as "02:05 PM".
        ''' InvariantCulture fixes the AM/PM designators. As with BMD_DATE, a DBNull DRD_DATE makes
        ''' CDate throw.
        ''' </summary>
        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(CDate(item.DataItem("DRD_DATE")).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Acceptance-date cell, clickable like the other data cells.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim acceptDateLiteral As DataBoundLiteralControl = __BuildControl__control28()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(acceptDateLiteral)
            Return cell
        End Function

        ''' <summary>
        ''' Patient-number literal; the same PT_NO value also goes into hidPtno below.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control30
            Return boundLiteral
        End Function

        ''' <summary>
        ''' Renders PT_NO as text, and a DBNull value becomes an empty string.
        ''' </summary>
        Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden copy of the patient number, which LoadDetails reads through #hidPtno.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.ID = "hidPtno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control31
            Return hidden
        End Function

        ''' <summary>
        ''' Same PT_NO value as the visible literal, so script does not need to parse cell text.
        ''' </summary>
        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("PT_NO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Patient-number cell; its 10px left padding matches the PTNO header cell so the text
        ''' lines up under the heading.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 10%; padding-left: 10px;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim patientNoLiteral As DataBoundLiteralControl = __BuildControl__control30()
            Dim ptnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(patientNoLiteral)
            ptnoHidden = __BuildControl__control31()
            parser.AddParsedSubObject(ptnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Literal for the patient name shown under the PTNAME header.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.SetStaticString(0, vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control33
            Return boundLiteral
        End Function

        ''' <summary>
        ''' Renders HOC_PTNAME as text; a DBNull name becomes an empty string.
        ''' </summary>
        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.DataItem("HOC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Patient-name cell, clickable like the other data cells.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 20%;")
            CType(cell, IAttributeAccessor).SetAttribute("onclick", "LoadDetails(this);")
            Dim patientNameLiteral As DataBoundLiteralControl = __BuildControl__control33()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(patientNameLiteral)
            Return cell
        End Function

        ''' <summary>
        ''' Per-row server checkbox. Each repeater item is its own naming container, so every row's
        ''' ChkConfirm gets a distinct client id and posted name even though all share the same ID.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As HtmlInputCheckBox
            Dim confirmBox As New HtmlInputCheckBox()
            CType(confirmBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            confirmBox.ID = "ChkConfirm"
            Return confirmBox
        End Function

        ''' <summary>
        ''' Confirmation cell. It has no onclick, so ticking the box does not trigger LoadDetails.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 8%;")
            Dim confirmBox As HtmlInputCheckBox
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            confirmBox = __BuildControl__control35()
            parser.AddParsedSubObject(confirmBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Per-row View button. ApplyStyleSheetSkin runs before the ID and command are set, so
        ''' properties set afterwards override any skin values.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As Button
            Dim viewButton As New Button()
            viewButton.ApplyStyleSheetSkin(Me)
            viewButton.ID = "btnViewDetails"
            ' On click the button posts back, and the Repeater raises ItemCommand with CommandName
            ' "View" and this row's CommandArgument.
            viewButton.CommandName = "View"
            AddHandler viewButton.DataBinding, AddressOf __DataBinding__control37
            Return viewButton
        End Function

        ''' <summary>
        ''' A row whose BMC_SLNO is 42 gets CommandArgument "42", which identifies the record when
        ''' the View command arrives.
        ''' </summary>
        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim viewButton As Button = CType(sender, Button)
            Dim item As RepeaterItem = CType(viewButton.BindingContainer, RepeaterItem)
            viewButton.CommandArgument = Convert.ToString(item.DataItem("BMC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The cell is hidden with display: none rather than the button being made invisible on the
        ''' server. The button therefore still renders, and LoadDetails can click it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim viewButton As Button
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            viewButton = __BuildControl__control37()
            parser.AddParsedSubObject(viewButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the nine cells in column order, matching the nine header cells of RptMedAcept.
        ''' Reordering these calls reorders the columns.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control15(ByVal __ctrl As HtmlTableCellCollection)
            Dim serialCell As HtmlTableCell = __BuildControl__control16()
            __ctrl.Add(serialCell)
            Dim billCell As HtmlTableCell = __BuildControl__control19()
            __ctrl.Add(billCell)
            Dim dateCell As HtmlTableCell = __BuildControl__control23()
            __ctrl.Add(dateCell)
            Dim storeCell As HtmlTableCell = __BuildControl__control25()
            __ctrl.Add(storeCell)
            Dim acceptDateCell As HtmlTableCell = __BuildControl__control27()
            __ctrl.Add(acceptDateCell)
            Dim patientNoCell As HtmlTableCell = __BuildControl__control29()
            __ctrl.Add(patientNoCell)
            Dim patientNameCell As HtmlTableCell = __BuildControl__control32()
            __ctrl.Add(patientNameCell)
            Dim confirmCell As HtmlTableCell = __BuildControl__control34()
            __ctrl.Add(confirmCell)
            Dim viewCell As HtmlTableCell = __BuildControl__control36()
            __ctrl.Add(viewCell)
        End Sub

        ''' <summary>
        ''' One HtmlTableRow per data item, using ID TrRow and class TbRow. Its cells are filled
        ''' through the Cells collection rather than as parsed children.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlTableRow
            Dim row As New HtmlTableRow()
            row.TemplateControl = Me
            row.ID = "TrRow"
            CType(row, IAttributeAccessor).SetAttribute("class", "TbRow")
            __BuildControl__control15(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Item template of RptMedAcept: one server-side row per data item, wrapped in whitespace
        ''' literals.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim row As HtmlTableRow
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            row = __BuildControl__control14()
            parser.AddParsedSubObject(row)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Footer template that closes the tbody and table opened by the header template. A
        ''' repeater renders header and footer even with zero data items, so an empty source still
        ''' yields a well-formed empty table.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control38(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' List repeater; its header, item and footer templates only form valid table markup
        ''' together, so changing one means checking the others.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlRptMedAcept() As Repeater
            Dim acceptRepeater As New Repeater()
            RptMedAcept = acceptRepeater
            acceptRepeater.TemplateControl = Me
            acceptRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            acceptRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            acceptRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control38))
            acceptRepeater.ID = "RptMedAcept"
            Return acceptRepeater
        End Function

        ''' <summary>
        ''' Header template of rptMedDetails. It writes seven header cells, the last one empty, and
        ''' leaves tbody open for the item rows.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control39(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        <table class=""table_body_contaner"" style=""border-collapse: collapse;"">" & vbCrLf &
                "                                            <thead>" & vbCrLf &
                "                                                <tr style=""text-align: left;"" class=""GridHeader"">" & vbCrLf &
                "                                                    <th style=""width: 5%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            S.No" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 25%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Items" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 15%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            BatchNo" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 15%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Expiry" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 15%;"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Quantity" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 15%; text-align: right"">" & vbCrLf &
                "                                                        <label class=""glbHdrTitleDiv"">" & vbCrLf &
                "                                                            Amount" & vbCrLf &
                "                                                        </label>" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                    <th style=""width: 8%; text-align: right;"">" & vbCrLf &
                "                                                    </th>" & vbCrLf &
                "                                                </tr>" & vbCrLf &
                "                                            </thead>" & vbCrLf &
                "                                            <tbody>" & vbCrLf &
                "                                    "))
        End Sub

        ''' <summary>
        ''' Details rows use no server-side row control; this literal writes the opening tr and
        ''' first td as static text, and the serial number fills its bound slot.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(2, 1)
            boundLiteral.TemplateControl = Me
            boundLiteral.SetStaticString(0, vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control41
            Return boundLiteral
        End Function

        ''' <summary>
        ''' Serial number for the details row; ItemIndex 0 renders as 1.
        ''' </summary>
        Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden serial field in each details row. It shares the ID hidSlno with the one in
        ''' RptMedAcept, but each item is a separate naming container, so no server ID clashes.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control42
            Return hidden
        End Function

        ''' <summary>
        ''' Holds the same ItemIndex + 1 value as the visible serial of the details row.
        ''' </summary>
        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' A DataBoundLiteralControl(7, 6) renders static 0, bound 0, static 1 and so on up to
        ''' bound 5 and static 6. Static 0 closes the first td, the six bound values each fill a new
        ''' td, and static 6 closes the last td and the tr.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim boundLiteral As New DataBoundLiteralControl(7, 6)
            boundLiteral.TemplateControl = Me
            boundLiteral.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 25%;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%; text-align: right"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: right;"">" & vbCrLf & "                                                ")
            boundLiteral.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler boundLiteral.DataBinding, AddressOf __DataBind__control43
            Return boundLiteral
        End Function

        ''' <summary>
        ''' Bound slot n lands in the td opened by static string n, so the order of these six calls
        ''' decides which cell shows which column.
        ''' </summary>
        Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(boundLiteral.BindingContainer, RepeaterItem)
            boundLiteral.SetDataBoundString(0, Convert.ToString(item.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
            boundLiteral.SetDataBoundString(1, Convert.ToString(item.DataItem("MCC_ALIAS"), CultureInfo.CurrentCulture))
            boundLiteral.SetDataBoundString(2, Convert.ToString(item.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture))
            ' CDate makes binding throw if ITD_EXPDATE is DBNull; otherwise the date renders as
            ' day/month/year with invariant separators.
            boundLiteral.SetDataBoundString(3, Convert.ToString(CDate(item.DataItem("ITD_EXPDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            boundLiteral.SetDataBoundString(4, Convert.ToString(item.DataItem("BDN_QTY"), CultureInfo.CurrentCulture))
            ' Reads hdndecimalcount at bind time, so its value must be set before rptMedDetails
            ' binds. With "2", an ITN_MRP of 12.5 renders as "12.50"; with the default "0", 12.4
            ' renders as "12". Convert.ToInt32 throws if the field does not hold integer text.
            boundLiteral.SetDataBoundString(5, Convert.ToString(FormatNumber(item.DataItem("ITN_MRP"), Convert.ToInt32(hdndecimalcount.Value)), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template of rptMedDetails. The serial literal, the hidden field and the long
        ''' literal together form one tr, so their order must stay as is.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = __BuildControl__control41()
            Dim slnoHidden As HtmlInputHidden
            Dim detailsLiteral As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(indexLiteral)
            slnoHidden = __BuildControl__control42()
            parser.AddParsedSubObject(slnoHidden)
            detailsLiteral = __BuildControl__control43()
            parser.AddParsedSubObject(detailsLiteral)
        End Sub

        ''' <summary>
        ''' Footer template of rptMedDetails, closing its tbody and table; with zero items the table
        ''' is empty but complete.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control44(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Details repeater, stored in the inherited rptMedDetails field so page code can bind it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlrptMedDetails() As Repeater
            Dim detailsRepeater As New Repeater()
            rptMedDetails = detailsRepeater
            detailsRepeater.TemplateControl = Me
            detailsRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39))
            detailsRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control40))
            detailsRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control44))
            detailsRepeater.ID = "rptMedDetails"
            Return detailsRepeater
        End Function

        ''' <summary>
        ''' Save button with type "button", which does not submit the form by itself, and no server
        ''' click handler is attached here. The accesskey S matches the "[Alt+S]" in its label.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim inputButton As New HtmlInputButton()
            btnSave = inputButton
            inputButton.TemplateControl = Me
            CType(inputButton, IAttributeAccessor).SetAttribute("type", "button")
            inputButton.ID = "btnSave"
            CType(inputButton, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 110px;")
            inputButton.Value = "Save [Alt+S]"
            CType(inputButton, IAttributeAccessor).SetAttribute("title", "Save")
            CType(inputButton, IAttributeAccessor).SetAttribute("class", "NewButton  BtnStyle")
            CType(inputButton, IAttributeAccessor).SetAttribute("accesskey", "S")
            Return inputButton
        End Function

        ''' <summary>
        ''' Close button, built like Save, with accesskey O matching its "[Alt+O]" label.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlCloseButton() As HtmlInputButton
            Dim inputButton As New HtmlInputButton()
            CloseButton = inputButton
            inputButton.TemplateControl = Me
            CType(inputButton, IAttributeAccessor).SetAttribute("type", "button")
            inputButton.ID = "CloseButton"
            CType(inputButton, IAttributeAccessor).SetAttribute("style", " height: 30px; width: 110px;")
            inputButton.Value = "Close [Alt+O]"
            CType(inputButton, IAttributeAccessor).SetAttribute("title", "Close")
            CType(inputButton, IAttributeAccessor).SetAttribute("class", "NewButton  BtnStyle")
            CType(inputButton, IAttributeAccessor).SetAttribute("accesskey", "O")
            Return inputButton
        End Function

        ''' <summary>
        ''' Starts at "0", so amounts show no decimals unless page code or a postback changes the
        ''' value. It is posted with the form and parsed by __DataBind__control43.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdndecimalcount() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdndecimalcount = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdndecimalcount"
            hidden.Value = "0"
            Return hidden
        End Function

        ''' <summary>
        ''' The default value is a jQuery attribute selector string rather than an element id.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnFocus() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnFocus = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnFocus"
            hidden.Value = "input[aria-controls='tblMedAcept']"
            Return hidden
        End Function

        ''' <summary>
        ''' Fills the update panel's content. It holds a heading bar with a search box, RptMedAcept
        ''' with a pagination list on the left, rptMedDetails in a fixed-height panel on the right,
        ''' then the buttons and hidden fields. Because all of these sit inside one panel, a partial
        ''' postback re-renders them together.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim acceptRepeater, detailsRepeater As Repeater
            Dim saveButton, closeInputButton As HtmlInputButton
            Dim decimalHidden, focusHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            ' The search box and the Pagination list are plain markup, not server controls.
            ' txtSearch has no name attribute, so its text is never part of a postback.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                <div>" & vbCrLf &
                "                    <div>" & vbCrLf &
                "                        <div class=""container-fluid-5  bg-color PTop5"">" & vbCrLf &
                "                            <div class=""col-xs-4"">" & vbCrLf &
                "                                <label class=""control-label FontSize12"">" & vbCrLf &
                "                                    <b>Medicine Acceptance</b>" & vbCrLf &
                "                                </label>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            <div class=""col-xs-8 PTop5 PBott3"">" & vbCrLf &
                "                                <input type=""text"" id=""txtSearch"" class=""form_control_AutoSearch"" placeholder=""Search..""" & vbCrLf &
                "                                    ondrop=""return false;"" />" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                        <div class=""container-fluid-5 PD5"">" & vbCrLf &
                "                            <div class=""col-xs-6 bg-light-blue"">" & vbCrLf &
                "                                <div>" & vbCrLf &
                "                                    <div>" & vbCrLf &
                "                                    "))
            ' The list repeater is placed in the left half-width column, ahead of the pagination
            ' list.
            acceptRepeater = __BuildControlRptMedAcept()
            parser.AddParsedSubObject(acceptRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        <div>" & vbCrLf &
                "                                            <div class=""glbSearchFooterCss"">" & vbCrLf &
                "                                                <ul class=""pagination"" id=""Pagination"">" & vbCrLf &
                "                                                </ul>" & vbCrLf &
                "                                            </div>" & vbCrLf &
                "                                        </div>" & vbCrLf &
                "                                    </div>" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            <div class=""col-xs-6 padding-right-0 PL5"">" & vbCrLf &
                "                                <div class=""container-fluid-5"">" & vbCrLf &
                "                                    <div class=""panel panel-default graph"">" & vbCrLf &
                "                                        <div class=""panel-heading tableCaptionCss"">" & vbCrLf &
                "                                            <label>" & vbCrLf &
                "                                                Medicines Details</label>" & vbCrLf &
                "                                        </div>" & vbCrLf &
                "                                        <div class=""panel-body"" style=""height: 350px;"">" & vbCrLf &
                "                                            <div>" & vbCrLf &
                "                                    "))
            ' The details repeater sits in a panel body fixed at 350px high.
            detailsRepeater = __BuildControlrptMedDetails()
            parser.AddParsedSubObject(detailsRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </div>" & vbCrLf &
                "                                        </div>" & vbCrLf &
                "                                    </div>" & vbCrLf &
                "                                </div>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            ' The buttons and hidden fields are inside the update panel, so hdndecimalcount and
            ' hdnFocus are posted with each of its partial postbacks.
            saveButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            closeInputButton = __BuildControlCloseButton()
            parser.AddParsedSubObject(closeInputButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            decimalHidden = __BuildControlhdndecimalcount()
            parser.AddParsedSubObject(decimalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            focusHidden = __BuildControlhdnFocus()
            parser.AddParsedSubObject(focusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' Postbacks from controls in this content, such as each row's View button, become partial
        ''' postbacks because ChildrenAsTriggers defaults to true, and UpdateProgress1 shows while
        ''' they run.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdParameter() As UpdatePanel
            Dim contentPanel As New UpdatePanel()
            UpdParameter = contentPanel
            contentPanel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            contentPanel.ID = "UpdParameter"
            Return contentPanel
        End Function

        ''' <summary>
        ''' Builds the form in order: ScriptManager, progress indicator, then the update panel. The
        ''' ScriptManager has to precede both AJAX controls.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim pageForm As New HtmlForm()
            form1 = pageForm
            pageForm.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim contentPanel As UpdatePanel
            Dim parser As IParserAccessor = pageForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            manager = __BuildControlscripmanager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            progress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            contentPanel = __BuildControlUpdParameter()
            parser.AddParsedSubObject(contentPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return pageForm
        End Function

        ''' <summary>
        ''' Root of the tree. InitializeCulture runs first, so culture settings are in place before
        ''' any control is built. The doctype, the head, and a body holding the form are then added
        ''' in render order.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As theatre_theatremedicineacceptance_aspx)
            InitializeCulture()
            Dim pageHead As HtmlHead
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            pageHead = __BuildControl__control2()
            parser.AddParsedSubObject(pageHead)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The order matters: the base class runs first, then the tree is built, then the file
        ''' dependencies are attached, and request validation is switched on last.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' After this call, reading form, query string or cookie values that contain
            ' potentially dangerous markup throws HttpRequestValidationException when they are
            ' first accessed.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same constant for every instance; the framework folds this value into its
        ''' view state check, so changing it makes view state posted from earlier renders of the
        ''' page fail to load.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1533197678
        End Function

        ''' <summary>
        ''' Forwards straight to the base page. Because the class implements IRequiresSessionState,
        ''' read-write session state is loaded and locked for the request before this runs.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
