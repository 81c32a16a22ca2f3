Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class emr_drugscheduleapproval_aspx
    Inherits Global.EMR_DrugScheduleApproval
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Set by the first instance of the page once the two shared fields below are filled. Every
    ''' later instance sees True and skips that work, so the values are shared by all requests in
    ''' the application domain.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's string resource, read in the constructor. CreateResourceBasedLiteralControl
    ''' cuts the large static markup blocks of the templates out of it instead of keeping them as
    ''' string literals here.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' The page's file dependencies, wrapped once for the whole class from the markup file and code
    ''' file listed in the constructor.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Sets the page's app-relative path on every instance but fills the shared resource and
    ''' dependency fields only on the first run. Because those fields are Shared and never reset
    ''' here, a change to the dependency list takes effect only in a fresh application domain.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/EMR/DrugScheduleApproval.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Dim dependencies(1) gives two slots, 0 and 1, one for each path assigned below.
            Dim dependencies(1) As String
            dependencies(0) = "~/EMR/DrugScheduleApproval.aspx"
            dependencies(1) = "~/EMR/DrugScheduleApproval.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' False turns off wiring of page event handlers by method name, so a handler such as a
    ''' Page_Load runs only if it is attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Creates the page's script manager and stores it in the ScriptManager1 field so the
    ''' code-behind can reach it; no other setting is made.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlScriptManager1() As Global.System.Web.UI.ScriptManager
        Dim __ctrl As Global.System.Web.UI.ScriptManager = New Global.System.Web.UI.ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each hidden-input builder below follows one pattern: create the input and store it in the
    ''' page field of the same name so the code-behind can read and set it. It is then tied to this
    ''' page as template control, given its ID and rendered as type hidden.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnDoCode() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDoCode = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnDoCode"
        ' The type attribute is set through IAttributeAccessor, so it appears in the rendered tag
        ' exactly as written.
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnIpNo() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnIpNo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnIpNo"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnPatientNo() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnPatientNo = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnPatientNo"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    ''' <summary>
    ''' The hidden field starts at "N" each time the page is built. On a postback the browser's
    ''' posted value replaces it when post data is loaded, so "N" stands only when nothing else was
    ''' posted.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnfreqType() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnfreqType = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnfreqType"
        __ctrl.Value = "N"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same default of "N" as hdnfreqType, with the same rule that a posted value takes over on
    ''' postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhdnListDisplay() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnListDisplay = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnListDisplay"
        __ctrl.Value = "N"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the repeater's header from a single literal taken from the page's string resource,
    ''' with no server controls, so this markup can change only through that resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1767, True))
    End Sub

    ''' <summary>
    ''' Opens each repeater row. The control holds 4 static strings and 3 data-bound strings and
    ''' renders them interleaved: static 0, bound 0, static 1, bound 1, static 2, bound 2, static 3.
    ''' That yields the row's first three cells (row number, request date, nurse station) and leaves
    ''' a fourth cell open for the hidden inputs that follow.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control5() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 3%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 12%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%; white-space: normal;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(3, vbCrLf & "                                            ")
        ' The three bound strings stay empty until DataBinding fires for the row, which happens
        ' when the repeater is data-bound.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control5
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the three slots of the row opener from the current RepeaterItem. BindingContainer is
    ''' the item created for this data row, so the cast holds only while the control sits in the
    ''' item template.
    ''' </summary>
    Public Sub __DataBind__control5(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex counts from 0, so the first row shows 1, the second 2, and so on; numbering
        ' restarts at 1 on each bind.
        target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture))
        ' Convert.ToString with CurrentCulture passes text through unchanged, while a date or
        ' number value would be formatted by the server's culture.
        target.SetDataBoundString(1, Convert.ToString(Container.DataItem("ReqDate"), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(Container.DataItem("nurstation"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input repeated in each row that carries the row's doctor code. It is not stored in a
    ''' page field, so the code-behind must find it inside each RepeaterItem; the item's naming
    ''' container keeps the repeated ID unique in the rendered page.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control6() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidDoctorCode"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control6
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the row's do_code into the hidden value when the row binds, so the bound data must
    ''' carry a do_code column.
    ''' </summary>
    Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("do_code"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Same per-row pattern as hidDoctorCode, here for the admission number.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control7() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidIpno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control7
        Return __ctrl
    End Function

    ''' <summary>
    ''' Reads ip_no, the same field that leads the view button's command argument.
    ''' </summary>
    Public Sub __DataBinding__control7(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ip_no"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden input for the request date value used by the code-behind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control8() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidReqDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control8
        Return __ctrl
    End Function

    ''' <summary>
    ''' Takes PDD_DATE, a field separate from the ReqDate shown in the visible cell and in the
    ''' command argument, so changing one does not change the other.
    ''' </summary>
    Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("PDD_DATE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden input for the patient number. Its ID differs from the page-level
    ''' hdnPatientNo, and each row keeps its own copy.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control9() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnPtno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control9
        Return __ctrl
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("pt_no"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden input that holds the patient name for the code-behind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control10() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "HdnPtname"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control10
        Return __ctrl
    End Function

    Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Patname"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the hidden-input cell and writes the patient cells. With the same interleaving of 4
    ''' static and 3 bound strings, this gives the patient number, the name in bold and the age in
    ''' bold, then opens a narrow last cell for the view button.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control11() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""font-weight: bold; width: 40%; white-space: normal;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""font-weight: bold; width: 10%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control11
        Return __ctrl
    End Function

    Public Sub __DataBind__control11(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("pt_no"), Global.System.Globalization.CultureInfo.CurrentCulture))
        ' The name is HTML-encoded, so characters such as < or & in it show as text rather than
        ' being read as markup.
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Patname"), Global.System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, Convert.ToString(Container.DataItem("PtAge"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the per-row view button. Clicking it posts back a repeater ItemCommand with
    ''' CommandName "ShowList" and the row's CommandArgument, which is how the code-behind learns
    ''' which row was chosen.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control12() As ImageButton
        Dim __ctrl As ImageButton = New ImageButton()
        __ctrl.TemplateControl = Me
        ' Any theme skin for ImageButton is applied first, so the properties set after it take
        ' precedence over the skin.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "../Img/view.png"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px;")
        __ctrl.CommandName = "ShowList"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "ImgEditApproval"
        __ctrl.ToolTip = "View drug List"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control12
        Return __ctrl
    End Function

    ''' <summary>
    ''' Joins five row fields with underscores in a fixed order (ip_no, Patname, do_code, pt_no,
    ''' ReqDate), so a handler splitting the argument must expect that order. For example, ip_no
    ''' "12", Patname "Ann", do_code "D1", pt_no "7" and ReqDate "R" give "12_Ann_D1_7_R".
    ''' </summary>
    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        Container = CType(target.BindingContainer, RepeaterItem)
        ' The + operator on these Object values is resolved at run time; with string data it
        ' concatenates, and the result is then passed through Convert.ToString.
        target.CommandArgument = Convert.ToString(Container.DataItem("ip_no") + "_" + Container.DataItem("Patname") + "_" + Container.DataItem("do_code") + "_" + Container.DataItem("pt_no") + "_" + Container.DataItem("ReqDate"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds one repeater item: the row opener, five per-row hidden inputs separated by whitespace
    ''' literals, the patient cells, the view button, and then the closing cell and row. The order
    ''' of the AddParsedSubObject calls is the rendered order, so reordering them moves markup and
    ''' can leave cells unclosed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim literalStart As DataBoundLiteralControl = Me.__BuildControl__control5()
        Dim hiddenDoctorCode, hiddenIpNo, hiddenReqDate, hiddenPtNo, hiddenPtName As HtmlInputHidden
        Dim literalPatient As DataBoundLiteralControl
        Dim imageEdit As ImageButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literalStart)
        hiddenDoctorCode = Me.__BuildControl__control6()
        parser.AddParsedSubObject(hiddenDoctorCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hiddenIpNo = Me.__BuildControl__control7()
        parser.AddParsedSubObject(hiddenIpNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hiddenReqDate = Me.__BuildControl__control8()
        parser.AddParsedSubObject(hiddenReqDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hiddenPtNo = Me.__BuildControl__control9()
        parser.AddParsedSubObject(hiddenPtNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        hiddenPtName = Me.__BuildControl__control10()
        parser.AddParsedSubObject(hiddenPtName)
        literalPatient = Me.__BuildControl__control11()
        parser.AddParsedSubObject(literalPatient)
        imageEdit = Me.__BuildControl__control12()
        parser.AddParsedSubObject(imageEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Footer template, which closes the table with a plain literal.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>"))
    End Sub

    ''' <summary>
    ''' Creates the pending-list repeater and hooks up its three templates. Each template delegate
    ''' runs for the header, for every data item and for the footer when the repeater builds its
    ''' items during binding.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlrptPendingList() As Repeater
        Dim __ctrl As Repeater = New Repeater()
        Me.rptPendingList = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
        __ctrl.ID = "rptPendingList"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label element styled as a blue box; its content is left for the code-behind to fill.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblid() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblid = __ctrl
        __ctrl.ID = "lblid"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BlueRoundBox")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label element styled as a red box, also filled by the code-behind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblname() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblname = __ctrl
        __ctrl.ID = "lblname"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "RedRoundBox")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each th builder below creates a header cell with a fixed width, a caption and an ID, so the
    ''' code-behind can address a single column heading on its own.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control15() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; text-align: left")
        __ctrl.ID = "thGenericName"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Generic Name" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control16() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 15%; text-align: left")
        __ctrl.ID = "thBrandName"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Brand Name" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control17() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: left; padding-left: 5px;")
        __ctrl.ID = "thStrength"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Strength" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: left; padding-right: 4px")
        __ctrl.ID = "thDosage"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Dosage" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control19() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: left")
        __ctrl.ID = "thUOM"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        UOM" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control20() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: left; padding-left: 5px;")
        __ctrl.ID = "thPeriod"
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Period" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a drug table header from resource literals and six th cells separated by whitespace
    ''' literals. Two more resource literals sit before and after the Period cell, and the call
    ''' order is the render order.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As Control)
        Dim thGeneric, thBrand, thStrength, thDosage, thUom, thPeriod As HtmlTableCell
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1767, 715, True))
        thGeneric = Me.__BuildControl__control15()
        parser.AddParsedSubObject(thGeneric)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        thBrand = Me.__BuildControl__control16()
        parser.AddParsedSubObject(thBrand)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        thStrength = Me.__BuildControl__control17()
        parser.AddParsedSubObject(thStrength)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        thDosage = Me.__BuildControl__control18()
        parser.AddParsedSubObject(thDosage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        thUom = Me.__BuildControl__control19()
        parser.AddParsedSubObject(thUom)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2482, 1002, True))
        thPeriod = Me.__BuildControl__control20()
        parser.AddParsedSubObject(thPeriod)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3484, 2437, True))
    End Sub

    ''' <summary>
    ''' Per-row hidden input for an item id; its value comes from the DataBinding handler attached
    ''' below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItemId"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return __ctrl
    End Function

End Class
End Namespace
