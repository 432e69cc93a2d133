Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' The page class inherits PharmacyStore_SupplierBillWiseInvoice, which declares the control
    ''' fields (txtbillno, rptList, hidHospitalRateRound and the rest). The builders here only
    ''' create the controls and assign them to those inherited fields, so base-class code can use
    ''' the fields only after FrameworkInitialize has built the tree.
    ''' </summary>
    Public Class pharmacystore_supplierbillwiseinvoice_aspx
        Inherits Global.PharmacyStore_SupplierBillWiseInvoice

        ''' <summary>
        ''' A Shared one-time setup flag, so it holds one value per application domain. After the
        ''' first instance sets it, every later page instance skips reading the resource and
        ''' building the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the string resource that the first instance reads in the constructor.
        ''' FrameworkInitialize passes it to SetStringResourcePointer so that each
        ''' CreateResourceBasedLiteralControl call can cut its static markup from it.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' The wrapped form of the two file paths built in the constructor. Every instance reuses
        ''' it when FrameworkInitialize registers the page's file dependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' The app-relative path is set before anything else, so framework code that resolves
            ' paths for this page sees it under the PharmacyStore folder.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/SupplierBillWiseInvoice.aspx"
            ' Only the first construction takes this branch. Later instances find both Shared
            ' fields already filled and reuse them.
            If (__initialized = False) Then
                __stringResource = Me.ReadStringResource()
                ' In VB, Dim dependencies(1) gives an upper bound of 1, which makes two slots,
                ' indexes 0 and 1. Adding a third file means raising the bound to 2.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/SupplierBillWiseInvoice.aspx"
                dependencies(1) = "~/PharmacyStore/SupplierBillWiseInvoice.aspx.vb"
                ' These are the markup file and its code file. Wrapping them once here lets every
                ' instance register the same dependency object instead of rebuilding the array.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both Shared fields have been assigned, so it marks
                ' setup as finished rather than merely started.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off the automatic wiring of Page_Load-style methods by name. Any
        ''' handler in the base class must be attached explicitly, for example with a Handles
        ''' clause, or it never runs.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Creates the title element. Its text is added as a parsed literal child, so it renders
        ''' between the opening and closing title tags.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Supplier Bill Wise Invoice"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the meta tag that declares UTF-8 content. http-equiv is set as a raw attribute
        ''' and Content through the typed property, and both render on the same tag.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlMeta
            Dim __ctrl As HtmlMeta = New HtmlMeta()
            CType(__ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            __ctrl.Content = "text/html; charset=utf-8"
            Return __ctrl
        End Function

        ''' <summary>
        ''' This builder and the five that follow each create one stylesheet link. Each href is
        ''' relative to the page's folder, so "../CSS/EMRStyle.css" points to a CSS folder beside
        ''' PharmacyStore rather than inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' This stylesheet is added to the head after EMRStyle.css. Where both set the same
        ''' property with equal specificity, the rule from this later sheet wins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Third stylesheet in head order. It comes before the resource slice and the jQuery UI
        ''' theme link that control2 adds next.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/NSStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The jQuery UI theme stylesheet. control2 adds it just before the literal holding the
        ''' dataTables script tags.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' This stylesheet is added after the dataTables script literal, so it follows the theme
        ''' sheet in cascade order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The last link in the head, placed just before the second resource slice that closes out
        ''' the head content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the head in this order: title, meta, three links, a resource slice, the theme
        ''' link, a script literal, two more links, and a second slice. The order of the
        ''' AddParsedSubObject calls is the render order, so stylesheet precedence and browser
        ''' script load order follow this sequence exactly.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Dim __title As HtmlTitle = Me.__BuildControl__control3()
            Dim __meta As HtmlMeta
            Dim __link1, __link2, __link3, __link4, __link5, __link6 As HtmlLink
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__title)
            __meta = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__meta)
            __link1 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__link1)
            __link2 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__link2)
            __link3 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__link3)
            ' Static markup taken from the resource at offset 0 with length 434, covering
            ' characters 0 to 433. The next slice starts at 434, so no text is skipped or
            ' repeated.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 434, True))
            __link4 = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__link4)
            ' The two script tags render in this order, which is the order the browser loads them.
            ' Any script in a later slice that relies on them must stay after this literal.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      <script src=""../jqueryui/js/jquery.dataTables.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            __link5 = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__link5)
            __link6 = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(__link6)
            ' Offset 434, length 5941, ending at 6375, which is exactly where the rptList header
            ' slice in control13 starts. Changing any slice length means shifting every later
            ' offset: 6375, 8339, 10400, 13582 and 14586.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(434, 5941, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Creates the ScriptManager and stores it in the inherited field before setting its ID.
        ''' The form builder adds it first because the UpdateProgress and UpdatePanel that follow
        ''' depend on it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Body of the progress template, run each time UpdateProgress instantiates its template.
        ''' It holds only the "Working...Please Wait..." div shown during asynchronous postbacks.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this progress display reacts to an asynchronous
        ''' postback from any UpdatePanel on the page. The template is wrapped in a
        ''' CompiledTemplateBuilder and only built when shown.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.updateProgress1 = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ID = "updateProgress1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The bill-number text box. TemplateControl is set before ApplyStyleSheetSkin so any
        ''' stylesheet theme skin resolves against this page, and the width goes out as a raw style
        ''' attribute.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtbillno() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtbillno = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtbillno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 80%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Renders as a type="button" input, which does not submit the form by itself. Its title
        ''' and its visible value both read "Search [Alt+R]".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtndisplay() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btndisplay = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btndisplay"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Search [Alt+R]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.Value = "Search [Alt+R]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height:30px; width:100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' This builder and the six after it (hdnpurslno, hdndocno, hdnitcode, hdntype, hdnitname,
        ''' hdnpdcdoctype) follow the same pattern. An HtmlInputHidden posts its Value back, so
        ''' values set by script or server code carry across round trips. All of them sit inside the
        ''' UpdatePanel, so a partial postback re-renders them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnslno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnslno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnslno"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdnpurslno, built the same way as hdnslno.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnpurslno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnpurslno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpurslno"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdndocno. Its name matches the docno column that rptpurlist
        ''' puts in each row's data-docno attribute.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdndocno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdndocno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdndocno"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdnitcode. Its name matches the IT_CODE column that appears as
        ''' data-itcode on purchase rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnitcode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnitcode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitcode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdntype. Its name matches the PDC_TYPE column rendered as
        ''' data-type on purchase rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdntype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdntype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdntype"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdnitname. Its name matches the data-itname attribute that
        ''' rptList writes from SUC_NAME.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnitname() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnitname = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitname"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field assigned to hdnpdcdoctype. Its name matches the data-pdcdoctype attribute
        ''' that rptpurlist writes from PDC_DOCtype.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnpdcdoctype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnpdcdoctype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpdcdoctype"
            Return __ctrl
        End Function

        ''' <summary>
        ''' control15 and control23 read this field's Value through CInt(Val(...)) as the number of
        ''' decimals for every amount. It must therefore be set before rptList or rptpurindetail is
        ''' data bound. For example, "3" renders 12.5 as "12.500".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidHospitalRateRound() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidHospitalRateRound = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidHospitalRateRound"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Rendered with display: none, so the user never sees it. Any click on it has to be raised
        ''' programmatically, and it sits inside the UpdatePanel with the other hidden inputs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnpurchasedisp() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnpurchasedisp = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnpurchasedisp"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' A second invisible button built like btnpurchasedisp and added right after it in the
        ''' panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnpurchaseindisp() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnpurchaseindisp = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnpurchaseindisp"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The rptList header consists only of a resource slice at offset 6375 with length 1964. It
        ''' ends at 8339, where the rptpurlist header slice begins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6375, 1964, True))
        End Sub

        ''' <summary>
        ''' One row control with 10 static and 9 bound strings, rendered interleaved: static 0,
        ''' bound 0, static 1, and so on up to bound 8, then static 9. There must always be one more
        ''' static string than bound strings, and each index has to match its slot in the markup.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(10, 9)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""TableData"" data-slno='")
            __ctrl.SetStaticString(1, "' data-itname='")
            __ctrl.SetStaticString(2, "'>" & vbCrLf & "                            <td style='text-align: left; font-size: 12px; height: 20px; padding-left:10px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(5, vbCrLf & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(6, vbCrLf & "                                </td>" & vbCrLf & "                                <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(7, vbCrLf & "                                </td>" & vbCrLf & "                                <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(8, vbCrLf & "                                </td>" & vbCrLf & "                                <td style='text-align: right; font-size: 12px; height: 20px; text-align:right;'>" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(9, vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
            ' The Repeater raises DataBinding for this control once per item, and the handler then
            ' fills all nine bound slots for that row.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills one rptList row. Container is the RepeaterItem and DataItem is its source row,
        ''' which is indexed by column name through late binding. A column name missing from the
        ''' data source throws here, while the Repeater is binding.
        ''' </summary>
        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Bound slots 0 and 1 land inside the tr's single-quoted data-slno and data-itname
            ' attributes, not in a visible cell.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PUC_SLNO"), System.Globalization.CultureInfo.CurrentCulture))
            ' StrConv with ProperCase capitalises the first letter of each word and lowercases the
            ' rest, so "CITY MEDICALS" becomes "City Medicals".
            target.SetDataBoundString(1, System.Convert.ToString(StrConv(Container.DataItem("SUC_NAME"), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
            ' ItemIndex is zero-based, so the first row shows 1 and the second shows 2. Numbering
            ' starts again at 1 on every bind.
            target.SetDataBoundString(2, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("PU_NO"), System.Globalization.CultureInfo.CurrentCulture))
            ' CDate parses the column's text under the current culture. The result is then
            ' formatted with InvariantCulture as two-digit day, two-digit month and four-digit
            ' year, separated by slashes. A value that cannot be parsed as a date makes CDate
            ' throw during binding.
            target.SetDataBoundString(4, System.Convert.ToString(CDate(Container.DataItem("PUD_DATE").ToString()).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
            ' SUC_NAME is used a second time for the visible supplier cell, with the same
            ' proper-case conversion as the data-itname attribute.
            target.SetDataBoundString(5, System.Convert.ToString(StrConv(Container.DataItem("SUC_NAME"), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("PUC_BILLNO"), System.Globalization.CultureInfo.CurrentCulture))
            ' The bill date goes through the same CDate parse and dd/MM/yyyy formatting as
            ' PUD_DATE two slots earlier.
            target.SetDataBoundString(7, System.Convert.ToString(CDate(Container.DataItem("PUD_BILLDATE").ToString()).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
            ' The decimal count comes from hidHospitalRateRound, and the last argument,
            ' TriState.False, turns off digit grouping. An amount of 15230.5 with "2" in the field
            ' renders "15230.50" with no thousands separator. CDbl needs a numeric value in
            ' PUN_AMOUNT.
            target.SetDataBoundString(8, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PUN_AMOUNT")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' The item template adds exactly one DataBoundLiteralControl. The template method runs
        ''' once per RepeaterItem, so each row gets its own control and its own binding call.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim __item As DataBoundLiteralControl = Me.__BuildControl__control15()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__item)
        End Sub

        ''' <summary>
        ''' The footer emits only a closing table tag, which ends the table begun in rptList's
        ''' output before the rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Wires the header, item and footer templates for the supplier bill list. No data source
        ''' is set here; binding has to come from the base class through the inherited rptList
        ''' field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrptList() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptList = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            __ctrl.ID = "rptList"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Bordered div that wraps rptList and takes 30% of the panel's height. Its bottom border
        ''' is suppressed with !important so that the dashboard div below supplies the dividing
        ''' line.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivsuppler() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divsuppler = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divsuppler"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 30%;  display: block;border-bottom:none!important;" & vbCrLf & "                 margin-top: 2px;width:100%; box-sizing:border-box;")
            Dim __repeater As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  " & vbCrLf & "                    "))
            __repeater = Me.__BuildControlrptList()
            __parser.AddParsedSubObject(__repeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' The "Purchase Details" heading. It is a server control with an ID stored in purchhead,
        ''' so base-class code can reach it as an object.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlpurchhead() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("h1")
            Me.purchhead = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "purchhead"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align: center;background-color:rgb(109, 105, 98);color:White;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Purchase Details" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' The rptpurlist header is a resource slice at offset 8339 with length 2061, ending at
        ''' 10400, where the rptpurindetail header slice starts.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8339, 2061, True))
        End Sub

        ''' <summary>
        ''' Thirteen static and twelve bound strings, interleaved the same way as in the rptList
        ''' row. The first five bound slots sit inside the tr's data- attributes, and the remaining
        ''' seven fill the visible cells.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(13, 12)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr data-slno='")
            __ctrl.SetStaticString(1, "' data-type='")
            __ctrl.SetStaticString(2, "'" & vbCrLf & "                                    data-docno='")
            __ctrl.SetStaticString(3, "' data-itcode='")
            __ctrl.SetStaticString(4, "'" & vbCrLf & "                                    data-pdcdoctype='")
            __ctrl.SetStaticString(5, "'>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px; padding-left:10px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(9, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(10, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(11, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px; padding-left:1%;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(12, vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills one row of rptpurlist from late-bound columns on the RepeaterItem's DataItem.
        ''' Every listed column name must exist in the bound source.
        ''' </summary>
        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Slots 0 to 4 expose the row's keys (PUC_SLNO, PDC_TYPE, docno, IT_CODE, PDC_DOCtype)
            ' as attributes on the tr, where client script can read them without parsing cell
            ' text.
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PUC_SLNO"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("PDC_TYPE"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("docno"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("PDC_DOCtype"), System.Globalization.CultureInfo.CurrentCulture))
            ' The row number is the zero-based ItemIndex plus one, so the first purchase row shows
            ' 1.
            target.SetDataBoundString(5, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            ' PDC_TYPE and docno appear again here as visible cells, after their earlier use in
            ' the data-type and data-docno attributes.
            target.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("PDC_TYPE"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, System.Convert.ToString(Container.DataItem("docno"), System.Globalization.CultureInfo.CurrentCulture))
            ' PDD_DOCDT goes through the base class's DateNULLcheck before conversion. It is the
            ' only date column on this page that CDate does not parse here.
            target.SetDataBoundString(8, System.Convert.ToString(Me.DateNULLcheck(Container.DataItem("PDD_DOCDT")), System.Globalization.CultureInfo.CurrentCulture))
            ' The item description is proper-cased like the supplier name, so each word is
            ' capitalised and the rest lowercased.
            target.SetDataBoundString(9, System.Convert.ToString(StrConv(Container.DataItem("ITC_DESC"), VbStrConv.ProperCase), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(10, System.Convert.ToString(Container.DataItem("uom"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(11, System.Convert.ToString(Container.DataItem("TXC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Adds one row control per purchase item, built fresh each time the template runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim __item As DataBoundLiteralControl = Me.__BuildControl__control19()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__item)
        End Sub

        ''' <summary>
        ''' The footer closes both tbody and table, so the rptpurlist header slice has to open both.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Wires the three templates for the purchase document list and stores the Repeater in the
        ''' inherited rptpurlist field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrptpurlist() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptpurlist = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            __ctrl.ID = "rptpurlist"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Bordered div holding rptpurlist at 42% height, placed directly under the purchase
        ''' heading inside the dashboard div.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlpurchasedetails() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.purchasedetails = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "purchasedetails"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 42%; display: block;border-right:none;")
            Dim __repeater As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __repeater = Me.__BuildControlrptpurlist()
            __parser.AddParsedSubObject(__repeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' The rptpurindetail header is a resource slice at offset 10400 with length 3182, ending
        ''' at 13582, where the panel's own opening slice in control12 begins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10400, 3182, True))
        End Sub

        ''' <summary>
        ''' Twelve static and eleven bound strings with no data- attributes on the tr. Every bound
        ''' value goes into a visible cell, with numeric cells right-aligned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(12, 11)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px; padding-left:10px;'>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style='text-align: left; font-size: 12px; height: 20px;'>" & vbCrLf & "                                     ")
            __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(3, "  " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                       ")
            __ctrl.SetStaticString(4, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                         ")
            __ctrl.SetStaticString(5, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(6, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(7, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                       ")
            __ctrl.SetStaticString(8, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(9, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; font-size: 12px; height: 20px;"">" & vbCrLf & "                                         ")
            __ctrl.SetStaticString(10, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left; font-size: 12px; height: 20px; padding-left: 5%;"">" & vbCrLf & "                                       ")
            __ctrl.SetStaticString(11, " " & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control23
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills one purchase line row. Eight numeric columns each call FormatNumber with the
        ''' decimal count read again from hidHospitalRateRound, so all amounts in a row share one
        ''' precision.
        ''' </summary>
        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture))
            ' The expiry date is parsed with CDate and printed as dd/MM/yyyy under
            ' InvariantCulture, and it throws if the text is not a date.
            target.SetDataBoundString(1, System.Convert.ToString(CDate(Container.DataItem("ITD_EXPDATE").ToString()).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
            ' With "2" in the rounding field, a quantity of 10 renders as "10.00". Free quantity,
            ' rate, tax, discount, value and both MRPs use the same conversion, and each needs a
            ' value that CDbl can convert.
            target.SetDataBoundString(2, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PDN_QTY")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PDN_FREE")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PDN_RATE")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("PDN_TAXAMT")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("pdn_disamt")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("value")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("ITN_MRP")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(9, System.Convert.ToString(FormatNumber(CDbl(Container.DataItem("ITN_ORIGINALMRP")), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
            ' The barcode is written as is, with no number formatting, so leading zeros in a text
            ' barcode are kept.
            target.SetDataBoundString(10, System.Convert.ToString(Container.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Adds one row control for each purchase line item.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control22(ByVal __ctrl As Control)
            Dim __item As DataBoundLiteralControl = Me.__BuildControl__control23()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__item)
        End Sub

        ''' <summary>
        ''' The footer closes the table that the rptpurindetail header slice opened.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Wires the templates for the line-item Repeater and stores it in the inherited
        ''' rptpurindetail field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlrptpurindetail() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptpurindetail = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            __ctrl.ID = "rptpurindetail"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Bordered div at 40% height that holds the line-item Repeater, with a 5px gap above it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivpurindetail() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divpurindetail = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divpurindetail"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 40%;  display: block; border-right:none;" & vbCrLf & "                        margin-top: 5px;")
            Dim __repeater As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __repeater = Me.__BuildControlrptpurindetail()
            __parser.AddParsedSubObject(__repeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content of the UpdatePanel, in this order: the search row, eight hidden inputs, two
        ''' invisible buttons, the supplier list, and a dashboard div holding the heading and both
        ''' purchase lists. Because all of this lives in the panel's template, a partial postback
        ''' re-renders it as one unit.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __textBox As TextBox
            Dim __hidRateRound As HtmlInputHidden
            Dim __btnPurchase, __btnPurchaseIn As HtmlInputButton
            Dim __divSupplier, __head, __divPurchase, __divPurchaseIn As HtmlGenericControl
            Dim __btnDisplay As HtmlInputButton
            Dim __hidSlno, __hidPurSlno, __hidDocNo, __hidItCode, __hidType, __hidItName, __hidDocType As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' A slice at offset 13582 with length 1004, ending at 14586, where BuildControlTree's
            ' slice starts. The markup it holds must leave a cell open for the text box, because
            ' the literal after the box closes a td.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13582, 1004, True))
            __textBox = Me.__BuildControltxtbillno()
            __parser.AddParsedSubObject(__textBox)
            ' Closes the text box's cell and opens the cell that holds the search button.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "  " & vbCrLf & "                      "))
            __btnDisplay = Me.__BuildControlbtndisplay()
            __parser.AddParsedSubObject(__btnDisplay)
            ' Closes td, tr, table, center and two divs whose opening tags were in the resource
            ' slice above. The slice and this literal have to be edited together.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                        </center>" & vbCrLf & "                   " & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
            __hidSlno = Me.__BuildControlhdnslno()
            __parser.AddParsedSubObject(__hidSlno)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidPurSlno = Me.__BuildControlhdnpurslno()
            __parser.AddParsedSubObject(__hidPurSlno)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidDocNo = Me.__BuildControlhdndocno()
            __parser.AddParsedSubObject(__hidDocNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidItCode = Me.__BuildControlhdnitcode()
            __parser.AddParsedSubObject(__hidItCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidType = Me.__BuildControlhdntype()
            __parser.AddParsedSubObject(__hidType)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidItName = Me.__BuildControlhdnitname()
            __parser.AddParsedSubObject(__hidItName)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidDocType = Me.__BuildControlhdnpdcdoctype()
            __parser.AddParsedSubObject(__hidDocType)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __hidRateRound = Me.__BuildControlhidHospitalRateRound()
            __parser.AddParsedSubObject(__hidRateRound)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __btnPurchase = Me.__BuildControlbtnpurchasedisp()
            __parser.AddParsedSubObject(__btnPurchase)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __btnPurchaseIn = Me.__BuildControlbtnpurchaseindisp()
            __parser.AddParsedSubObject(__btnPurchaseIn)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __divSupplier = Me.__BuildControldivsuppler()
            __parser.AddParsedSubObject(__divSupplier)
            ' Opens DivDashBoardOP as plain markup rather than a server control. Its closing tag
            ' is in the literal after divpurindetail, so the heading and both purchase divs render
            ' inside it.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""DivDashBoardOP"" class=""LGBorder"" style=""width: 100%!important; height:62%; border-left:none; margin:0px; border-bottom:none; box-sizing:border-box;"">" & vbCrLf & "                    "))
            __head = Me.__BuildControlpurchhead()
            __parser.AddParsedSubObject(__head)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __divPurchase = Me.__BuildControlpurchasedetails()
            __parser.AddParsedSubObject(__divPurchase)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __divPurchaseIn = Me.__BuildControldivpurindetail()
            __parser.AddParsedSubObject(__divPurchaseIn)
            ' Closes DivDashBoardOP, which was opened in the literal before purchhead.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' The panel's ContentTemplate wraps control12 and builds the whole search-and-list area
        ''' when the panel instantiates its template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "UpdatePanel1"
            ' The conditional cast sets the style only when the panel exposes IAttributeAccessor.
            ' Otherwise the null-conditional call is skipped without raising an error.
            TryCast(CObj(__ctrl), IAttributeAccessor)?.SetAttribute("style", "width:100%; height:100%; box-sizing:border-box;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The Close button. Unlike the other inputs it is built without a TemplateControl
        ''' assignment. Its accesskey "O" matches the "Close [Alt+O]" caption, though the browser
        ''' decides the exact key combination.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlcmdClose() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.cmdClose = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "cmdClose"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Close [Alt+O]")
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "O")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;  height:30px;  cursor: pointer;")
            __ctrl.Value = "Close [Alt+O]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "14")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the form with children in this order: the ScriptManager first, a hidden
        ''' "Refreshing" div, the progress control, SummaryDiv with a hidden message div and the
        ''' UpdatePanel, and finally a fixed footer bar with the Close button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __scriptManager As ScriptManager
            Dim __progress As UpdateProgress
            Dim __panel As UpdatePanel
            Dim __close As HtmlInputButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            __scriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__scriptManager)
            ' div1 is plain markup hidden with display: none, and no server code in this class
            ' refers to it.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""div1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "        Refreshing....</div>" & vbCrLf & "    "))
            __progress = Me.__BuildControlupdateProgress1()
            __parser.AddParsedSubObject(__progress)
            ' Opens SummaryDiv at a fixed 550px height and nests the hidden divMessage inside it.
            ' SummaryDiv's closing tag is in the literal added after the panel.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style=""height: 550px; width: 100%; box-sizing:border-box; padding:3px;"">" & vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
            __panel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__panel)
            ' Closes SummaryDiv and opens divFooterTools, a bar pinned to the bottom of the window
            ' by position: fixed. The Close button goes inside it, and the next literal closes it.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "         <div id=""divFooterTools"" class=""LGBorder LGShadow"" style=""position: fixed; bottom: -4px;" & vbCrLf & "                left: -23px; background-color: rgb(240,240,240); height:23px; width: 100%; padding: 10px; text-align: right;"">" & vbCrLf & " " & vbCrLf & "        "))
            __close = Me.__BuildControlcmdClose()
            __parser.AddParsedSubObject(__close)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the page itself: the doctype and html opening, the head, a resource slice, the
        ''' form, then the closing body and html tags. The order here is the order in which the
        ''' markup is emitted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_supplierbillwiseinvoice_aspx)
            ' InitializeCulture runs before any control is created, so the culture that the
            ' binding handlers later read through CurrentCulture is already in place.
            Me.InitializeCulture()
            Dim __head As HtmlHead
            Dim __form As HtmlForm
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Declares XHTML 1.0 Transitional, and the html element carries the XHTML namespace.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            __head = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__head)
            ' The final slice, at offset 14586 with length 361, ending at 14947. Since the last
            ' literal closes body, the opening body tag has to be emitted between the head and the
            ' form.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14586, 361, True))
            __form = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__form)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The order of calls matters. The resource pointer must be set before the tree is built,
        ''' because every resource-based literal reads through it. Dependencies and input validation
        ''' follow once the tree exists.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Without this call the CreateResourceBasedLiteralControl calls would have no resource
            ' to slice.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the Shared wrapped dependency list, so the page is tied to its markup and
            ' code files.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of the form, query string and cookie
            ' collections are checked for dangerous input.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed integer that the framework uses to identify this page type, instead of
        ''' computing one at run time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 359246212
        End Function

        ''' <summary>
        ''' Passes the request straight to the base Page implementation, which runs the full page
        ''' life cycle, including FrameworkInitialize above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
