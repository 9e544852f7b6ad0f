' Builds the whole control tree of a page whose form holds a search bar (two date boxes and batch,
' bill and patient number boxes), a repeater of rows that each carry a select checkbox and a lab
' drop-down, a second repeater of batches that starts out not rendered, and a row of action
' buttons. FrameworkInitialize points the page at a shared markup string and then calls
' __BuildControlTree, which nests the builders in this order: form, ScriptManager, UpdateProgress,
' UpdatePanel, and that panel's content template. Repeater templates are kept as builder delegates
' that run for the header, for each row and for the footer. During DataBind, each handler copies
' one column of the row's DataItem into a hidden input or a literal cell. The constructor fills
' the shared markup and dependency fields only once.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' This class is the page that actually runs. It inherits LabResult_OutsideLabDeliveryMarking,
''' whose fields (txtFrmDate, RptOutsideList, btnSave and the rest) the builders below assign.
''' IRequiresSessionState gives it read-write session, so ASP.NET runs requests from one session one
''' at a time.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class labresult_outsidelabdeliverymarking_aspx
    Inherits Global.LabResult_OutsideLabDeliveryMarking
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Becomes True once the first constructor has filled the two shared fields below. Every later
    ''' instance in the same application domain skips that work and reuses those values.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's markup text resource. FrameworkInitialize hands it to
    ''' SetStringResourcePointer, and each CreateResourceBasedLiteralControl call then renders one
    ''' slice of it, chosen by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped form of the two paths listed in the constructor. It is built once and added to every
    ''' request in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Set on every instance, outside the one-time block, because the virtual path is
        ' per-instance state and is not shared.
        Me.AppRelativeVirtualPath = "~/LabResult/OutsideLabDeliveryMarking.aspx"
        ' Only the first instance built in the application domain enters this block. The flag is
        ' set last, after both shared fields hold their values.
        If (labresult_outsidelabdeliverymarking_aspx.__initialized = False) Then
            labresult_outsidelabdeliverymarking_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies() As String
            ' ReDim with an upper bound of 1 gives two slots, indices 0 and 1, one for each path
            ' below. Adding a third path means raising the bound to 2.
            ReDim dependencies(1)
            dependencies(0) = "~/LabResult/OutsideLabDeliveryMarking.aspx"
            dependencies(1) = "~/LabResult/OutsideLabDeliveryMarking.aspx.vb"
            labresult_outsidelabdeliverymarking_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            labresult_outsidelabdeliverymarking_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30,000,000 allows about 347 days (30,000,000 /
        ' 86,400 ≈ 347.2) before a request is stopped. ASP.NET applies this limit only when
        ' compilation debug mode is off.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False turns off wiring handlers by method name. A method called Page_Load
            ' then runs only if it is attached explicitly, for example with Handles.
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim __ctrl As ScriptManager = New ScriptManager()
        ' Stored in ScriptManager1. A page can have only one ScriptManager, and the UpdateProgress
        ' and UpdatePanel in the same form depend on it.
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The progress template is one block of static markup with no server controls. A fresh
        ' copy goes into the container each time the template is instantiated.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim __ctrl As UpdateProgress = New UpdateProgress()
        Me.divLoadMessage = __ctrl
        ' The template is stored as a delegate and is not built here. Because no
        ' AssociatedUpdatePanelID is set, the UpdateProgress shows during an asynchronous postback
        ' from any UpdatePanel on the page.
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "divLoadMessage"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidHideResultRight() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidHideResultRight = __ctrl
        __ctrl.TemplateControl = Me
        ' A hidden input posts its value with the form, so whatever script or server code writes
        ' into hidHideResultRight returns as Value on the next postback. hidStatus below follows
        ' the same pattern.
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidHideResultRight"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidStatus() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidStatus = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidStatus"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFrmDate() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtFrmDate = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Clicking calls the client function FrDate(). The readonly attribute set below stops
        ' typing, so the box only changes when script sets it. Readonly fields, unlike disabled
        ' ones, are still posted, so the chosen value reaches the server.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "FrDate();")
        __ctrl.ID = "txtFrmDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' This style value ends with a line break taken from the markup. Browsers treat it as
        ' whitespace inside the attribute.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;box-sizing:border-box; min-width: 125px;" & vbCrLf)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtToDate() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtToDate = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Works like txtFrmDate: a click calls ToDate(), and readonly blocks typing while still
        ' posting the value.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "ToDate();")
        __ctrl.ID = "txtToDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;box-sizing:border-box; min-width: 125px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTdlblbatchno() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        Me.Tdlblbatchno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
        __ctrl.ID = "Tdlblbatchno"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The cell's entire content is the first markup slice, at offset 0 with length 9. The
        ' class attribute is rendered but empty.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 9, True))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtbatchno() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtbatchno = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
        __ctrl.ID = "txtbatchno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTdTxtbatchno() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        Me.TdTxtbatchno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TdTxtbatchno"
        Dim __ctrl1 As HtmlInputText
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        ' The text box is built inside its cell's builder, so it becomes a child of TdTxtbatchno.
        ' The whitespace literals on each side keep the rendered HTML indented.
        __ctrl1 = Me.__BuildControltxtbatchno()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtBillNo() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtBillNo = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' On blur, the client function GetBIllNumber receives the input element itself as this.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onblur", "GetBIllNumber(this);")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
        __ctrl.ID = "txtBillNo"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTdlTxtptno() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        Me.TdlTxtptno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TdlTxtptno"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The cell's content is the slice at offset 9 with length 11, which starts exactly where
        ' the slice at offset 0 ended.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9, 11, True))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPtNo() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtPtNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Same blur pattern as txtBillNo, passing the element to GetPatientNumber.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onblur", "GetPatientNumber(this);")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
        __ctrl.ID = "txtPtNo"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTdTxtptno() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        Me.TdTxtptno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TdTxtptno"
        Dim __ctrl1 As HtmlInputText
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        ' txtPtNo is the only server control inside TdTxtptno, placed between two whitespace
        ' literals.
        __ctrl1 = Me.__BuildControltxtPtNo()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearch() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnSearch = __ctrl
        __ctrl.TemplateControl = Me
        ' Type "button" renders an input that does not submit the form on its own. No ServerClick
        ' handler is attached anywhere in this class.
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnSearch"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; width: 105px;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Click To Search List")
        ' The caption names a key combination, but no accesskey attribute is set on this input.
        __ctrl.Value = "Search[Alt + R]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivNurseStationSel() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divNurseStationSel = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divNurseStationSel"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow  divNurseStationSel")
        ' display:none still writes the div into the HTML and only hides it in the browser, so
        ' script can show it. DivOutsideLabView differs: with Visible False it is not written at
        ' all.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The div's only child is a whitespace literal, so it renders as an empty hidden box.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNSCode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNSCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnNSCode is built on its own and added after divNurseStationSel in the content
        ' template. Because the div renders its own closing tag, this input ends up beside the
        ' div, not inside it.
        __ctrl.ID = "hdnNSCode"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltblfilter() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        Me.tblfilter = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "tblfilter"
        ' The cell is built empty with a width of 200px. The !important flag lets this width win
        ' over other width rules from stylesheets.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:200px !important")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As CheckBox
        ' chkAll is not stored in any page field. After binding, it can be reached only through
        ' the repeater's header item, for example with FindControl("chkAll") on that item.
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' On a CheckBox, attributes added through IAttributeAccessor go into Attributes, which
        ' render on a span wrapping the input. So this top:-2px style moves the wrapper, and the
        ' CssClass SelAll below also lands on that span.
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "top:-2px")
        __ctrl.ID = "chkAll"
        __ctrl.CssClass = "SelAll"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim __ctrl1 As CheckBox
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The header template is the slice at offset 20 (length 236), then the checkbox, then the
        ' slice at offset 256 (length 40). This places the checkbox between two pieces of header
        ' markup.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20, 236, True))
        __ctrl1 = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(256, 40, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As DataBoundLiteralControl
        ' Three static strings and two bound strings render interleaved as static 0, bound 0,
        ' static 1, bound 1, static 2. That gives the row's opening tr and td, the row number, the
        ' next td, bm_no, and then indentation.
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""padding-left:4px"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control7
        Return __ctrl
    End Function

    Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex starts at zero, so the first row shows 1 and the tenth row shows 10. The
        ' number counts rows within the current binding; it is not a stored key.
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' DataItem is read through a late-bound indexer by column name, so the bound rows must
        ' expose a column named bm_no or binding throws. A DBNull value becomes an empty string.
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("bm_no"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Each row gets its own hdnbmcSlno. RepeaterItem is a naming container, so the rendered id
        ' and name carry the row's prefix and never clash across rows. Server code finds the input
        ' in each item with FindControl.
        __ctrl.ID = "hdnbmcSlno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control8
        Return __ctrl
    End Function

    Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        ' Copies bmc_slno into the hidden value at DataBind time. The value then posts back with
        ' its row, next to that row's checkbox and drop-down.
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("bmc_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPdCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control9
        Return __ctrl
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("pd_code"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnSubPdCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control10
        Return __ctrl
    End Function

    Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("TSC_PDCODESUB"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSccode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control11
        Return __ctrl
    End Function

    Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("Lbc_Sccode"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidIpop"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control12
        Return __ctrl
    End Function

    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("Ipop"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidRccode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return __ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("Rc_Code"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidBmccacr"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return __ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("Bmc_Cacr"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DataBoundLiteralControl
        ' Thirteen static strings and twelve bound strings interleave as s0 b0 through b11 s12.
        ' Static 0 closes the cell that holds bm_no and the hidden inputs. Static 12 opens the
        ' right-aligned cell that the bmn_netamt label then fills.
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(13, 12)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
        ' Static 2 ends inside a title attribute, so bound 2 becomes the cell's tooltip. Static 3
        ' then closes the attribute, and bound 3 becomes the visible text inside a Trimchar div.
        ' The same tooltip-and-text pairing repeats for procedure group, main procedure and sub
        ' procedure.
        __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td title='")
        __ctrl.SetStaticString(3, "'>" & vbCrLf & "                                        <div class=""Trimchar"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(4, vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""padding-left:4px"" title='")
        __ctrl.SetStaticString(6, "'>" & vbCrLf & "                                        <div class=""Trimchar"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(7, vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""white-space: initial; line-height: initial;padding-left:4px"" title='")
        __ctrl.SetStaticString(8, "'>" & vbCrLf & "                                        <div class=""Trimchar"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(9, vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""white-space: initial; line-height: initial;"" title='")
        __ctrl.SetStaticString(10, "'>" & vbCrLf & "                                        <div class=""Trimchar"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(11, vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(12, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""right"" style=""padding-left:4px"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
        Return __ctrl
    End Function

    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' CDate turns bmd_date into a Date, which is formatted on a 12-hour clock, so 14:05:09
        ' renders as 02:05:09 PM. The invariant culture fixes the AM/PM designator. A DBNull in
        ' bmd_date makes CDate throw instead of showing a blank.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("bmd_date")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("pt_no"), CultureInfo.CurrentCulture))
        ' Indexes 2 and 3 both come from ptc_ptname, so the patient name appears once as the
        ' tooltip and once as the visible text.
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("ptc_ptname"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("ptc_ptname"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("age"), CultureInfo.CurrentCulture))
        ' ToUpper without an argument uppercases the procedure group using the current culture's
        ' casing rules. Indexes 5 and 6 carry the same uppercased text, as tooltip and as visible
        ' text.
        target.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("proceduregroup").ToString().ToUpper(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("proceduregroup").ToString().ToUpper(), CultureInfo.CurrentCulture))
        target.SetDataBoundString(7, System.Convert.ToString(Container.DataItem("mainProcedure"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(8, System.Convert.ToString(Container.DataItem("mainProcedure"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(9, System.Convert.ToString(Container.DataItem("SubProcedure"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(10, System.Convert.ToString(Container.DataItem("SubProcedure"), CultureInfo.CurrentCulture))
        ' BillCategory is the last bound string. The static string after it opens the amount cell.
        target.SetDataBoundString(11, System.Convert.ToString(Container.DataItem("BillCategory"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "bmn_netamt"
        ' A Label renders as a span. This Style attribute goes through Attributes onto that span.
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 93%; text-align: right;")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
        Return __ctrl
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As Label = CType(sender, Label)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        ' The amount is converted using the current culture with no fixed number format. So 1234.5
        ' shows as 1234.5 under a culture that uses a point and as 1234,5 under one that uses a
        ' comma.
        dataBindingExpressionBuilderTarget.Text = System.Convert.ToString(Container.DataItem("bmn_netamt"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "")
        ' chkSelect has no binding handler. On postback its Checked state is restored from the
        ' posted form, and code finds it in each item with FindControl("chkSelect").
        __ctrl.ID = "chkSelect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkClass")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidLab"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return __ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        ' The three-argument If evaluates only the branch it picks. A DBNull outlab code therefore
        ' becomes an empty string, and any other value is converted using the current culture.
        ' DataItem is looked up twice here.
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(If(Not IsDBNull(Container.DataItem("PDC_OUTLBCODE")), Container.DataItem("PDC_OUTLBCODE"), ""), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As DropDownList
        Dim __ctrl As DropDownList = New DropDownList()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ddlLab"
        ' ddlLab is built with no items and no DataBinding handler, so nothing in this builder
        ' fills its list. The only per-row value next to it is the bound hidLab input.
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 95%;")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        ' The item template builds one table row per data item. The order of the
        ' AddParsedSubObject calls is the render order, so the literals and controls must stay in
        ' this sequence for the td and tr tags to nest correctly.
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control7()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        ' Seven hidden inputs follow, each bound to one column: hdnbmcSlno to bmc_slno, hdnPdCode
        ' to pd_code, hdnSubPdCode to TSC_PDCODESUB, hidSccode to Lbc_Sccode, hidIpop to Ipop,
        ' hidRccode to Rc_Code, and hidBmccacr to Bmc_Cacr. They all render inside the bm_no cell.
        Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control8()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control9()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control10()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control11()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control12()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl7 As HtmlInputHidden = Me.__BuildControl__control13()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control14()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As DataBoundLiteralControl = Me.__BuildControl__control15()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As Label = Me.__BuildControl__control16()
        __parser.AddParsedSubObject(__ctrl10)
        ' This literal closes the amount cell and opens the checkbox cell. The later literals
        ' close that cell, open the lab cell, and finally close the row.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""padding-left:8px;"">" & vbCrLf & "                                        "))
        Dim __ctrl11 As CheckBox = Me.__BuildControl__control17()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:15% !important;padding-left:2px;"">" & vbCrLf & "                                        "))
        Dim __ctrl12 As HtmlInputHidden = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl13 As DropDownList = Me.__BuildControl__control19()
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The footer writes the closing tbody and table tags for the list. A Repeater renders its
        ' header and footer even when bound to zero rows.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptOutsideList() As Repeater
        Dim __ctrl As Repeater = New Repeater()
        Me.RptOutsideList = __ctrl
        ' The Repeater calls __control4 once for the header, __control6 once per data item and
        ' __control20 once for the footer. This happens each time it is bound or rebuilt from view
        ' state.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
        ' Stored in RptOutsideList. The data source bound to it must supply every column the
        ' handlers above read, from bm_no and bmd_date through BillCategory, bmn_netamt and
        ' PDC_OUTLBCODE.
        __ctrl.ID = "RptOutsideList"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivContentList() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivContentList = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "DivContentList"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;box-sizing:border-box;margin-top:5px;padding:3px;")
        Dim __ctrl1 As Repeater
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        ' RptOutsideList is the only server control inside DivContentList. That div is rendered by
        ' default, unlike DivOutsideLabView.
        __ctrl1 = Me.__BuildControlRptOutsideList()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The header of the batch list is the single slice at offset 296 with length 136.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(296, 136, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        ' Five static strings and four bound strings place the row number, batchDate, outlab and
        ' batchno in the first four cells. Static 4 then opens a narrow cell that the print image
        ' and hidden input fill.
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(5, 4)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 2%;text-align:center"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 14%;"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;text-align:center"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 3%;"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control23
        Return __ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        ' batchDate is converted as-is using the current culture. A Date value here therefore
        ' shows in that culture's default date and time pattern, unlike bmd_date, which is
        ' formatted explicitly.
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("batchDate"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("outlab"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("batchno"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlImage
        Dim __ctrl As HtmlImage = New HtmlImage()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "btnPrint"
        ' HtmlImage resolves the ~ path against the application root when it renders, so the image
        ' URL does not depend on how deep the page sits.
        __ctrl.Src = "~/img/Tool-Print.png"
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Print")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return __ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBindingExpressionBuilderTarget As HtmlImage = CType(sender, HtmlImage)
        Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        ' Writes batchno into a data-batchno attribute on the image. This gives client script a
        ' per-row batch number it can read from the clicked image.
        CType(dataBindingExpressionBuilderTarget, IAttributeAccessor).SetAttribute("data-batchno", System.Convert.ToString(Container.DataItem("batchno"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        ' hdnid is plain markup, not a server control. Its id is written as hdnid on every row
        ' with no naming-container prefix, and its value is batchno again.
        __ctrl.SetStaticString(0, vbCrLf & "                                        <input type=""hidden"" id=""hdnid"" value='")
        ' The closing string ends the hidden input, the cell opened by the previous literal, and
        ' the row.
        __ctrl.SetStaticString(1, "' />" & vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return __ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' batchno is bound three times in each row: as cell text, as data-batchno, and as hdnid's
        ' value.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("batchno"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As Control)
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control23()
        Dim __ctrl2 As HtmlImage
        Dim __ctrl3 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        ' The image is added between the two literals, so it lands inside the cell opened by the
        ' last static string of control23.
        __ctrl2 = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl2)
        __ctrl3 = Me.__BuildControl__control25()
        __parser.AddParsedSubObject(__ctrl3)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptOutLabView() As Repeater
        Dim __ctrl As Repeater = New Repeater()
        Me.RptOutLabView = __ctrl
        ' Same three-template arrangement as RptOutsideList, here using __control21, __control22
        ' and __control26.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26))
        __ctrl.ID = "RptOutLabView"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivOutsideLabView() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivOutsideLabView = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        __ctrl.ID = "DivOutsideLabView"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;padding:3px; box-sizing:border-box;margin-top:3px;")
        ' With Visible False, the div and everything in it, including RptOutLabView, is left out
        ' of the HTML entirely until server code sets Visible to True. Unlike divNurseStationSel,
        ' script cannot reveal it.
        __ctrl.Visible = False
        Dim __ctrl1 As Repeater
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        __ctrl1 = Me.__BuildControlRptOutLabView()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnSave = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnSave"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "top: 0px;width:100px;height:30px;")
        ' Save, View Previous, Close and Back are all type button with no handler attached in this
        ' class. They are stored in btnSave, btnPreview, btnClose and btnCancel.
        __ctrl.Value = "Save[Alt+S]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton ")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPreview() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnPreview = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnPreview"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "top: 0px;width:100px;height:30px;")
        __ctrl.Value = "View Previous"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton ")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClose() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnClose = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnClose"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "top: 0px;width:100px;height:30px;")
        __ctrl.Value = "Close [Alt+O]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton ")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnCancel() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnCancel = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnCancel"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 0px;width:100px; top: 0px;height:30px;")
        __ctrl.Value = "Back"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton ")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' This is UpdatePanel1's content, covering everything from the hidden fields down to the
        ' action buttons. On a partial postback it is re-rendered as one unit.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim __ctrl1 As HtmlInputHidden = Me.__BuildControlhidHideResultRight()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim __ctrl2 As HtmlInputHidden = Me.__BuildControlhidStatus()
        __parser.AddParsedSubObject(__ctrl2)
        ' Markup slices at offsets 432, 549, 577, 599 and 745 are interleaved with the controls
        ' here. Each slice must stay between the same controls it surrounds now.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(432, 117, True))
        Dim __ctrl3 As HtmlInputText = Me.__BuildControltxtFrmDate()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(549, 28, True))
        Dim __ctrl4 As HtmlInputText = Me.__BuildControltxtToDate()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & "                                            "))
        Dim __ctrl5 As HtmlTableCell = Me.__BuildControlTdlblbatchno()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl6 As HtmlTableCell = Me.__BuildControlTdTxtbatchno()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(577, 22, True))
        Dim __ctrl7 As HtmlInputText = Me.__BuildControltxtBillNo()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
        Dim __ctrl8 As HtmlTableCell = Me.__BuildControlTdlTxtptno()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl9 As HtmlTableCell = Me.__BuildControlTdTxtptno()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            " & vbCrLf & "                                            <td style=""width: 15%; text-align: center"">" & vbCrLf & "                                                "))
        Dim __ctrl10 As HtmlInputButton = Me.__BuildControlbtnSearch()
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(599, 146, True))
        Dim __ctrl11 As HtmlGenericControl = Me.__BuildControldivNurseStationSel()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        Dim __ctrl12 As HtmlInputHidden = Me.__BuildControlhdnNSCode()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </div>" & vbCrLf & "                                                </div>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            "))
        Dim __ctrl13 As HtmlTableCell = Me.__BuildControltblfilter()
        __parser.AddParsedSubObject(__ctrl13)
        ' This literal closes the search bar's row, table, cell, outer table and div. As a result,
        ' DivContentList and DivOutsideLabView render below the search bar, not inside it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                </td>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                    "))
        Dim __ctrl14 As HtmlGenericControl = Me.__BuildControlDivContentList()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                    "))
        Dim __ctrl15 As HtmlGenericControl = Me.__BuildControlDivOutsideLabView()
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(745, 22, True))
        Dim __ctrl16 As HtmlInputButton = Me.__BuildControlbtnSave()
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim __ctrl17 As HtmlInputButton = Me.__BuildControlbtnPreview()
        __parser.AddParsedSubObject(__ctrl17)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim __ctrl18 As HtmlInputButton = Me.__BuildControlbtnClose()
        __parser.AddParsedSubObject(__ctrl18)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim __ctrl19 As HtmlInputButton = Me.__BuildControlbtnCancel()
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        ' By default ChildrenAsTriggers is True and UpdateMode is Always, so a postback from any
        ' control inside this panel refreshes its whole content.
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ID = "UpdatePanel1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDischargeRequest() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.DischargeRequest = __ctrl
        __ctrl.ID = "DischargeRequest"
        Dim __ctrl1 As ScriptManager
        Dim __ctrl2 As UpdateProgress
        Dim __ctrl3 As UpdatePanel
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' The ScriptManager is added as the form's first server control, before the UpdateProgress
        ' and UpdatePanel that depend on it. It must render inside the server form.
        __ctrl1 = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "        "))
        __ctrl2 = Me.__BuildControldivLoadMessage()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
        __ctrl3 = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(__ctrl3)
        ' The CallingPage div and its iframe are static HTML hidden with display:none. They are
        ' not server controls and have no page fields.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""CallingPage"" style=""display: none"">" & vbCrLf & "            <iframe id=""CallingPageDiv"" style=""width: 700px; height: 600px; border: 0px; display: none""></iframe>" & vbCrLf & "        </div>" & vbCrLf & "        <!--SummaryDiv""-->" & vbCrLf & "    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As labresult_outsidelabdeliverymarking_aspx)
        ' Runs before any control is built. The culture set here therefore applies to every later
        ' Convert.ToString with CurrentCulture in the binding handlers, and to ToUpper.
        Me.InitializeCulture()
        Dim __ctrl1 As HtmlForm
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Every markup chunk is a slice of one shared string, read as (offset, length). Each slice
        ' starts where the one before it ends: 0+9=9, 9+11=20, 20+236=256, 256+40=296, 296+136=432,
        ' 432+117=549, 549+28=577, 577+22=599, 599+146=745, 745+22=767, and this last one runs
        ' 767+3368=4135. If one length changes, every later offset must shift by the same amount, or
        ' each later chunk cuts into its neighbour. The True argument marks the slice as ASCII-only.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(767, 3368, True))
        __ctrl1 = Me.__BuildControlDischargeRequest()
        ' The form sits between the leading markup slice and the closing body and html tags.
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must run before __BuildControlTree, because every CreateResourceBasedLiteralControl call
        ' in the builders reads slices from the resource set here.
        Me.SetStringResourcePointer(labresult_outsidelabdeliverymarking_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Adds the wrapped .aspx and .vb paths to every request, after the control tree exists.
        Me.AddWrappedFileDependencies(labresult_outsidelabdeliverymarking_aspx.__fileDependencies)
        ' Turns on request validation for this request. Reading Form, QueryString or Cookies
        ' values that look like markup then raises HttpRequestValidationException instead of
        ' returning them.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns the same fixed number for every instance. The page framework uses this hash in
        ' view state MAC validation, so view state posted from a page rendered under a different
        ' value fails validation.
        Return -641958281
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' Hands the HttpContext straight to the base page, which runs the full lifecycle:
        ' FrameworkInitialize, then init, load, postback events and render.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
